' Publishes the Accrual table's column names as shared read-only strings. Each column has a
' bracketed "...Column" form for SQL text and a bare form. AccountIDColumn and EmployeeIDColumn
' use the same bracketed spellings as the matching properties in Account and in Wage's employee
' filter. The backing fields are private and only read, so the values do not change at run time.
#Region "Namespaces"

Imports System
Imports System.Data.Sql
Imports System.ComponentModel

#End Region 'Namespaces


Namespace Database.Columns
	
	Public class Accrual
		
#Region " Constructors "
		
		Public Sub New()
			
		End Sub
		
#End Region
		
#Region " Members "
		
		''' <summary>
		''' "[AccrualID]" is the bracketed id, in the same form as the other id columns here.
		''' </summary>
		Private Shared m_AccrualIDColumn As String = "[AccrualID]"
		Public Shared ReadOnly Property AccrualIDColumn() As String
			Get
				Return m_AccrualIDColumn
			End Get
		End Property
		
		Private Shared m_AccrualID As String = "AccrualID"
		Public Shared ReadOnly Property AccrualID() As String
			Get
				Return m_AccrualID
			End Get
		End Property
		
		Private Shared m_AccountIDColumn As String = "[AccountID]"
		Public Shared ReadOnly Property AccountIDColumn() As String
			Get
				Return m_AccountIDColumn
			End Get
		End Property
		
		Private Shared m_AccountID As String = "AccountID"
		Public Shared ReadOnly Property AccountID() As String
			Get
				Return m_AccountID
			End Get
		End Property
		
		Private Shared m_CommentColumn As String = "[Comment]"
		Public Shared ReadOnly Property CommentColumn() As String
			Get
				Return m_CommentColumn
			End Get
		End Property
		
		Private Shared m_Comment As String = "Comment"
		Public Shared ReadOnly Property Comment() As String
			Get
				Return m_Comment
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
		
		''' <summary>
		''' "[EmployeeID]" matches the text Wage.LazyLoadEmployee puts before its "=" filter.
		''' </summary>
		Private Shared m_EmployeeIDColumn As String = "[EmployeeID]"
		Public Shared ReadOnly Property EmployeeIDColumn() As String
			Get
				Return m_EmployeeIDColumn
			End Get
		End Property
		
		Private Shared m_EmployeeID As String = "EmployeeID"
		Public Shared ReadOnly Property EmployeeID() As String
			Get
				Return m_EmployeeID
			End Get
		End Property
		
		Private Shared m_EndDateColumn As String = "[EndDate]"
		Public Shared ReadOnly Property EndDateColumn() As String
			Get
				Return m_EndDateColumn
			End Get
		End Property
		
		Private Shared m_EndDate As String = "EndDate"
		Public Shared ReadOnly Property EndDate() As String
			Get
				Return m_EndDate
			End Get
		End Property
		
		Private Shared m_StartDateColumn As String = "[StartDate]"
		Public Shared ReadOnly Property StartDateColumn() As String
			Get
				Return m_StartDateColumn
			End Get
		End Property
		
		Private Shared m_StartDate As String = "StartDate"
		Public Shared ReadOnly Property StartDate() As String
			Get
				Return m_StartDate
			End Get
		End Property
		
		''' <summary>
		''' Taken is exposed in both forms like the other columns. Its type is not given here.
		''' </summary>
		Private Shared m_TakenColumn As String = "[Taken]"
		Public Shared ReadOnly Property TakenColumn() As String
			Get
				Return m_TakenColumn
			End Get
		End Property
		
		Private Shared m_Taken As String = "Taken"
		Public Shared ReadOnly Property Taken() As String
			Get
				Return m_Taken
			End Get
		End Property
		
#End Region
		
	End Class
	
End Namespace
