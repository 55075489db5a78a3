' Holds one code record and finds the applicants and employees that carry its ID, using [CodeID]
' filters run through the Database applicant and employee facades. The Applicants and Employees
' getters and the two ordering methods query on every call and overwrite the matching stored list.
' The remove-all and update-all methods walk those stored lists, so a query must run first for
' them to act on stored rows. Save, Delete and Update raise events with this instance, and storing
' the code itself is left to subscribers.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports Database


Namespace Common.Business
	<Serializable()> _
	Public Class Code
	    
#Region " Private Members "
    
		''' <summary>
		''' -1 until assigned, so queries built from this default use [CodeID]=-1.
		''' </summary>
		Private m_CodeID As Integer = -1
		Private m_Name As String = "--"
		Private m_ApplicantProxy As List(Of Applicant) = Nothing
		Private m_EmployeeProxy As List(Of Employee) = Nothing

#End Region


#Region " Public Properties "
    
		Public Property CodeID() As Integer
			Get
				Return m_CodeID
			End Get
			Set(ByVal value As Integer)
				m_CodeID = value
			End Set
		End Property
		Public Property Name() As String
			Get
				Return m_Name
			End Get
			Set(ByVal value As String)
				m_Name = value
			End Set
		End Property
		Public Property Applicants() As List(Of Applicant)
			Get
				Dim dao As New Database.ApplicantFacade
				' Runs a fresh query on each read; for example, CodeID 3 gives [CodeID]=3.
				Dim wc As String = "[CodeID]=" + m_CodeID.ToString
				m_ApplicantProxy = dao.GetApplicantListWhere(wc)
				Return m_ApplicantProxy
			End Get
			Set(ByVal value As List(Of Applicant))
				m_ApplicantProxy = value
			End Set
		End Property
		Public Property Employees() As List(Of Employee)
			Get
				Dim dao As New Database.EmployeeFacade
				Dim wc As String = "[CodeID]=" + m_CodeID.ToString
				m_EmployeeProxy = dao.GetEmployeeListWhere(wc)
				Return m_EmployeeProxy
			End Get
			Set(ByVal value As List(Of Employee))
				m_EmployeeProxy = value
			End Set
		End Property
#End Region


#Region " Constructors "

		Public Sub New()
			InitializeClass()
			m_ApplicantProxy = New List(Of Applicant)
			m_EmployeeProxy = New List(Of Employee)
		End Sub

		Public Sub New(ByVal CodeID As Integer, ByVal Name As String)
			m_CodeID = CodeID
			m_Name = Name
			m_ApplicantProxy = New List(Of Applicant)
			m_EmployeeProxy = New List(Of Employee)
		End Sub

		''' <summary>
		''' Copies the row's two columns, and both stored lists start empty.
		''' </summary>
		Public Sub New(ByVal row As Schema.CodeRow)
			m_CodeID = row.CodeID
			m_Name = row.Name
			m_ApplicantProxy = New List(Of Applicant)
			m_EmployeeProxy = New List(Of Employee)
		End Sub
#End Region


#Region " Public Methods "
    
		Private Sub InitializeClass()
		End Sub

		Public Function OrderApplicantsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Applicant)
			Dim dao As New Database.ApplicantFacade
			Dim wc As String = ""
			' A ColumnName that is not accepted leaves only the [CodeID] filter; a valid column
			' with an unknown direction is appended with no ASC or DESC.
			wc = "[CodeID]=" + m_CodeID.ToString + OrderByClause(ColumnName, ASC)
			m_ApplicantProxy = dao.GetApplicantListWhere(wc)
			Return m_ApplicantProxy
		End Function
		Public Function OrderEmployeesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Employee)
			Dim dao As New Database.EmployeeFacade
			Dim wc As String = ""
			wc = "[CodeID]=" + m_CodeID.ToString + OrderByClause(ColumnName, ASC)
			m_EmployeeProxy = dao.GetEmployeeListWhere(wc)
			Return m_EmployeeProxy
		End Function
		Public Event Create As CodeEventHandler
		Public Event Remove As CodeEventHandler
		Public Event Edit As CodeEventHandler

		Public Sub Save()
			RaiseEvent Create(Me, New CodeEventArgs(Me))
		End Sub
		Public Sub Delete()
			RaiseEvent Remove(Me, New CodeEventArgs(Me))
		End Sub
		Public Sub Update()
			RaiseEvent Edit(Me, New CodeEventArgs(Me))
		End Sub

		''' <summary>
		''' Can be subscribed to an event carrying ApplicantEventArgs; it inserts e.Applicant and
		''' ignores sender.
		''' </summary>
		Public Sub CreateApplicant(ByVal sender As Object, ByVal e As ApplicantEventArgs)
			Dim dao As New Database.ApplicantFacade
			dao.InsertApplicant(e.Applicant)
		End Sub
		Public Sub RemoveApplicant(ByVal o As Applicant)
			Dim dao As New Database.ApplicantFacade
			' Only ApplicantID is passed to the facade.
			dao.DeleteApplicant(o.ApplicantID)
		End Sub
		Public Sub RemoveAllApplicants()
			m_ApplicantProxy.ForEach(AddressOf RemoveApplicant)
		End Sub
		Public Sub UpdateApplicant(ByVal o As Applicant)
			Dim dao As New Database.ApplicantFacade
			dao.UpdateApplicant(o)
		End Sub
		Public Sub UpdateAllApplicants()
			' Sends each stored applicant to UpdateApplicant in list order.
			m_ApplicantProxy.ForEach(AddressOf UpdateApplicant)
		End Sub
		Public Sub CreateEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
			Dim dao As New Database.EmployeeFacade
			dao.InsertEmployee(e.Employee)
		End Sub
		Public Sub RemoveEmployee(ByVal o As Employee)
			Dim dao As New Database.EmployeeFacade
			dao.DeleteEmployee(o.EmployeeID)
		End Sub
		Public Sub RemoveAllEmployees()
			' Deletes the stored employees, and the list is not cleared afterwards.
			m_EmployeeProxy.ForEach(AddressOf RemoveEmployee)
		End Sub
		Public Sub UpdateEmployee(ByVal o As Employee)
			Dim dao As New Database.EmployeeFacade
			dao.UpdateEmployee(o)
		End Sub
		Public Sub UpdateAllEmployees()
			m_EmployeeProxy.ForEach(AddressOf UpdateEmployee)
		End Sub
#End Region


#Region " Private Methods "

		Private Shared Function OrderByClause(ByVal ColumnName As String, ByVal ASC As String) As String
			If ColumnName Is Nothing OrElse Not Regex.IsMatch(ColumnName, "^\[?[A-Za-z_][A-Za-z0-9_]*\]?$") Then Return ""
			' Trimming and upper-casing let " Desc" match, and null becomes empty.
			Dim direction As String = If(ASC, "").Trim().ToUpperInvariant()
			If direction <> "ASC" AndAlso direction <> "DESC" Then direction = ""
			Return " ORDER BY " + ColumnName + " " + direction
		End Function
#End Region


#Region " Standard Methods "
    
		Public Overrides Function ToString() As String
			Try
				Dim str As New System.Text.StringBuilder

				' Name set to Nothing makes Name.ToString throw, and the method returns an empty
				' string.
				str.Append("CodeID=" + CodeID.ToString + "::")
				str.Append("Name=" + Name.ToString + "::")

				Return str.ToString
			Catch oException As Exception
				Return ""
			End Try
			
		End Function
#End Region


	End Class '/Code
End Namespace '/Common.Business
