' Wraps a CodeTable row with typed access to its two columns, an Integer ID and a String name,
' indexed by the column objects of the table cached in the constructor. Both getters throw on
' DBNull, so each read pairs with its Is...ColumnNull check, and the Set...ColumnNull methods
' store a missing value.
Imports System.Data

Namespace Schema
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CodeRow
	Inherits DataRow

	Private m_CodeTable As CodeTable

	Friend Sub New(ByVal rb As DataRowBuilder)
		MyBase.New(rb)

		Me.m_CodeTable = CType(Me.Table, CodeTable)
	End Sub


	Public Property CodeID() As Integer
		Get
			Return CType(Me(Me.m_CodeTable.CodeIDColumn), Integer)
		End Get
		Set(ByVal Value As Integer)
			Me(Me.m_CodeTable.CodeIDColumn) = Value
		End Set
	End Property

	Public Property Name() As String
		Get
			Return CType(Me(Me.m_CodeTable.NameColumn), String)
		End Get
		Set(ByVal Value As String)
			Me(Me.m_CodeTable.NameColumn) = Value
		End Set
	End Property

	Public Function IsCodeIDColumnNull() As Boolean
		Return Me.IsNull(Me.m_CodeTable.CodeIDColumn)
	End Function

	Public Function IsNameColumnNull() As Boolean
		Return Me.IsNull(Me.m_CodeTable.NameColumn)
	End Function

	Public Sub SetCodeIDColumnNull()
		Me(Me.m_CodeTable.CodeIDColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetNameColumnNull()
		Me(Me.m_CodeTable.NameColumn) = System.Convert.DBNull
	End Sub

End Class
End Namespace
