' Publishes the AccountType table's two column names, AccountTypeID and Name. Each comes both
' bracketed for SQL text and bare, through shared read-only properties over private shared fields.
#Region "Namespaces"

Imports System
Imports System.Data.Sql
Imports System.ComponentModel

#End Region 'Namespaces


Namespace Database.Columns
	
	Public class AccountType
		
#Region " Constructors "
		
		Public Sub New()
			
		End Sub
		
#End Region
		
#Region " Members "
		
		Private Shared m_AccountTypeIDColumn As String = "[AccountTypeID]"
		Public Shared ReadOnly Property AccountTypeIDColumn() As String
			Get
				Return m_AccountTypeIDColumn
			End Get
		End Property
		
		Private Shared m_AccountTypeID As String = "AccountTypeID"
		Public Shared ReadOnly Property AccountTypeID() As String
			Get
				Return m_AccountTypeID
			End Get
		End Property
		
		Private Shared m_NameColumn As String = "[Name]"
		Public Shared ReadOnly Property NameColumn() As String
			Get
				Return m_NameColumn
			End Get
		End Property
		
		Private Shared m_Name As String = "Name"
		Public Shared ReadOnly Property Name() As String
			Get
				Return m_Name
			End Get
		End Property
		
#End Region
		
	End Class
	
End Namespace
