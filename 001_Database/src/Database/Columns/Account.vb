' Publishes the column names of the Account table as shared read-only strings. Each column, except
' Deleted, comes in two forms. The "...Column" property returns the name in square brackets, the
' same form the business classes write into filters such as "[EmployeeID]=". The plain property
' returns the bare name. The backing fields are private and are only read through these getters,
' so the values are fixed for the life of the process.
#Region "Namespaces"

Imports System
Imports System.Data.Sql
Imports System.ComponentModel

#End Region 'Namespaces


Namespace Database.Columns
	
	''' <summary>
	''' All members are Shared, so callers use Account.NameColumn directly and an instance carries
	''' nothing.
	''' </summary>
	Public class Account
		
#Region " Constructors "
		
		''' <summary>
		''' Empty, since there is no instance state to set up.
		''' </summary>
		Public Sub New()
			
		End Sub
		
#End Region
		
#Region " Members "
		
		''' <summary>
		''' The bracketed form, "[AccountID]", is meant to be placed directly in SQL text.
		''' </summary>
		Private Shared m_AccountIDColumn As String = "[AccountID]"
		Public Shared ReadOnly Property AccountIDColumn() As String
			Get
				Return m_AccountIDColumn
			End Get
		End Property
		
		''' <summary>
		''' The bare form, "AccountID", is the same name without brackets.
		''' </summary>
		Private Shared m_AccountID As String = "AccountID"
		Public Shared ReadOnly Property AccountID() As String
			Get
				Return m_AccountID
			End Get
		End Property
		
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
		
		Private Shared m_ActiveColumn As String = "[Active]"
		Public Shared ReadOnly Property ActiveColumn() As String
			Get
				Return m_ActiveColumn
			End Get
		End Property
		
		Private Shared m_Active As String = "Active"
		Public Shared ReadOnly Property Active() As String
			Get
				Return m_Active
			End Get
		End Property
		
		Private Shared m_AlphaPartColumn As String = "[AlphaPart]"
		Public Shared ReadOnly Property AlphaPartColumn() As String
			Get
				Return m_AlphaPartColumn
			End Get
		End Property
		
		Private Shared m_AlphaPart As String = "AlphaPart"
		Public Shared ReadOnly Property AlphaPart() As String
			Get
				Return m_AlphaPart
			End Get
		End Property
		
		Private Shared m_DateStampColumn As String = "[DateStamp]"
		Public Shared ReadOnly Property DateStampColumn() As String
			Get
				Return m_DateStampColumn
			End Get
		End Property
		
		Private Shared m_DateStamp As String = "DateStamp"
		Public Shared ReadOnly Property DateStamp() As String
			Get
				Return m_DateStamp
			End Get
		End Property
		
		Private Shared m_IntegerPartColumn As String = "[IntegerPart]"
		Public Shared ReadOnly Property IntegerPartColumn() As String
			Get
				Return m_IntegerPartColumn
			End Get
		End Property
		
		Private Shared m_IntegerPart As String = "IntegerPart"
		Public Shared ReadOnly Property IntegerPart() As String
			Get
				Return m_IntegerPart
			End Get
		End Property
		
		Private Shared m_IsValidColumn As String = "[IsValid]"
		Public Shared ReadOnly Property IsValidColumn() As String
			Get
				Return m_IsValidColumn
			End Get
		End Property
		
		Private Shared m_IsValid As String = "IsValid"
		Public Shared ReadOnly Property IsValid() As String
			Get
				Return m_IsValid
			End Get
		End Property
		
		Private Shared m_LastModifiedColumn As String = "[LastModified]"
		Public Shared ReadOnly Property LastModifiedColumn() As String
			Get
				Return m_LastModifiedColumn
			End Get
		End Property
		
		Private Shared m_LastModified As String = "LastModified"
		Public Shared ReadOnly Property LastModified() As String
			Get
				Return m_LastModified
			End Get
		End Property
		
		Private Shared m_ModifiedByUserIDColumn As String = "[ModifiedByUserID]"
		Public Shared ReadOnly Property ModifiedByUserIDColumn() As String
			Get
				Return m_ModifiedByUserIDColumn
			End Get
		End Property
		
		Private Shared m_ModifiedByUserID As String = "ModifiedByUserID"
		Public Shared ReadOnly Property ModifiedByUserID() As String
			Get
				Return m_ModifiedByUserID
			End Get
		End Property
		
		''' <summary>
		''' Brackets around Name keep the column name separate from the rest of the SQL text.
		''' </summary>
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
		
		Private Shared m_NumberColumn As String = "[Number]"
		Public Shared ReadOnly Property NumberColumn() As String
			Get
				Return m_NumberColumn
			End Get
		End Property
		
		Private Shared m_Number As String = "Number"
		Public Shared ReadOnly Property Number() As String
			Get
				Return m_Number
			End Get
		End Property
		
		Private Shared m_OpeningBalanceColumn As String = "[OpeningBalance]"
		Public Shared ReadOnly Property OpeningBalanceColumn() As String
			Get
				Return m_OpeningBalanceColumn
			End Get
		End Property
		
		Private Shared m_OpeningBalance As String = "OpeningBalance"
		Public Shared ReadOnly Property OpeningBalance() As String
			Get
				Return m_OpeningBalance
			End Get
		End Property
		
		''' <summary>
		''' Has only a bare form. There is no DeletedColumn property with brackets.
		''' </summary>
		Private Shared m_Deleted As String = "Deleted"
		Public Shared ReadOnly Property Deleted() As String
			Get
				Return m_Deleted
			End Get
		End Property
		
#End Region
		
	End Class
	
End Namespace
