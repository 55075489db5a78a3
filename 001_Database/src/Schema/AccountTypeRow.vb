' Gives typed read and write access to an account type row's ID and name. Each accessor indexes
' the row by a column object taken from the owning table, which the constructor caches. The null
' test and null setter for each column guard the typed getters, which fail on DBNull.
Imports System
Imports System.Data

Namespace Schema
	<System.Diagnostics.DebuggerStepThrough()> Public Class AccountTypeRow
		Inherits DataRow

		Private m_AccountTypeTable As AccountTypeTable

		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)

			' The cast throws InvalidCastException if the row was built for any other table type.
			Me.m_AccountTypeTable = CType(Me.Table, AccountTypeTable)
		End Sub

		Public Property [AccountTypeID]() As Integer
			Get
				Return CInt(Me(Me.m_AccountTypeTable.AccountTypeIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_AccountTypeTable.AccountTypeIDColumn) = Value
			End Set
		End Property

		Public Property [Name]() As String
			Get
				Return CStr(Me(Me.m_AccountTypeTable.NameColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_AccountTypeTable.NameColumn) = Value
			End Set
		End Property

		Public Function IsAccountTypeIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTypeTable.AccountTypeIDColumn)
		End Function

		Public Function IsNameColumnNull() As Boolean
			Return Me.IsNull(Me.m_AccountTypeTable.NameColumn)
		End Function

		Public Sub SetAccountTypeIDColumnNull()
			Me(Me.m_AccountTypeTable.AccountTypeIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetNameColumnNull()
			Me(Me.m_AccountTypeTable.NameColumn) = System.Convert.DBNull
		End Sub
	End Class
End Namespace
