' Gives typed Integer and String access to the two columns of a CategoryTypeTable row, indexing by
' the column objects of the table cached in the constructor. Both getters throw on DBNull, so the
' Is...Null and Set...Null pairs handle missing values.
Imports System.Data

Namespace Schema
<System.Diagnostics.DebuggerStepThrough()> _
Public Class CategoryTypeRow
	Inherits DataRow

	Private m_CategoryTypeTable As CategoryTypeTable

	Friend Sub New(ByVal rb As DataRowBuilder)
		MyBase.New(rb)

		Me.m_CategoryTypeTable = CType(Me.Table, CategoryTypeTable)
	End Sub


	Public Property CategoryTypeID() As Integer
		Get
			' Throws InvalidCastException when the column is DBNull; call
			' IsCategoryTypeIDColumnNull before reading.
			Return CType(Me(Me.m_CategoryTypeTable.CategoryTypeIDColumn), Integer)
		End Get
		Set(ByVal Value As Integer)
			Me(Me.m_CategoryTypeTable.CategoryTypeIDColumn) = Value
		End Set
	End Property

	Public Property Name() As String
		Get
			Return CType(Me(Me.m_CategoryTypeTable.NameColumn), String)
		End Get
		Set(ByVal Value As String)
			Me(Me.m_CategoryTypeTable.NameColumn) = Value
		End Set
	End Property

	Public Function IsCategoryTypeIDColumnNull() As Boolean
		Return Me.IsNull(Me.m_CategoryTypeTable.CategoryTypeIDColumn)
	End Function

	Public Function IsNameColumnNull() As Boolean
		Return Me.IsNull(Me.m_CategoryTypeTable.NameColumn)
	End Function

	Public Sub SetCategoryTypeIDColumnNull()
		' Stores DBNull; the indexer rejects it if the column does not allow nulls.
		Me(Me.m_CategoryTypeTable.CategoryTypeIDColumn) = System.Convert.DBNull
	End Sub

	Public Sub SetNameColumnNull()
		Me(Me.m_CategoryTypeTable.NameColumn) = System.Convert.DBNull
	End Sub

End Class
End Namespace
