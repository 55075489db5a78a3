' Holds one city with its active flag, number and tax rate. It reaches the companies and employees
' linked to the city by running [CityID] filters through the Database company and employee
' facades. Each list has its own stored field, refreshed by its property getter or its ordering
' method, and that list's bulk remove and update methods walk only that stored field. The
' CreateCompany and CreateEmployee methods have event-handler signatures and insert the entity
' carried in the args. Save, Delete and Update raise events and leave storing the city to
' subscribers.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports Database


Namespace Common.Business
	<Serializable()> _
	Public Class City
	    
#Region " Private Members "
    
		Private m_CityID As Integer = -1
		''' <summary>
		''' New cities are active by default.
		''' </summary>
		Private m_IsActive As Boolean = True
		Private m_Name As String = "--"
		Private m_Number As String = "--"
		''' <summary>
		''' Stored as given, with no range enforced here.
		''' </summary>
		Private m_Tax As Double = 0.0
		''' <summary>
		''' Filled only by Companies, OrderCompaniesBy or a direct set; every constructor starts it
		''' as an empty list.
		''' </summary>
		Private m_CompanyProxy As List(Of Company) = Nothing
		Private m_EmployeeProxy As List(Of Employee) = Nothing

#End Region


#Region " Public Properties "
    
		Public Property CityID() As Integer
			Get
				Return m_CityID
			End Get
			Set(ByVal value As Integer)
				m_CityID = value
			End Set
		End Property
		Public Property IsActive() As Boolean
			Get
				Return m_IsActive
			End Get
			Set(ByVal value As Boolean)
				m_IsActive = value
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
		Public Property Number() As String
			Get
				Return m_Number
			End Get
			Set(ByVal value As String)
				m_Number = value
			End Set
		End Property
	    
		Public Property Tax() As Double
			Get
				Return m_Tax
			End Get
			Set(ByVal value As Double)
				m_Tax = value
			End Set
		End Property
		Public Property Companies() As List(Of Company)
			Get
				Dim dao As New Database.CompanyFacade
				Dim wc As String = "[CityID]=" + m_CityID.ToString
				' Each read replaces the stored list, so edits made to a list returned earlier are
				' no longer what UpdateAllCompanies walks.
				m_CompanyProxy = dao.GetCompanyListWhere(wc)
				Return m_CompanyProxy
			End Get
			Set(ByVal value As List(Of Company))
				m_CompanyProxy = value
			End Set
		End Property
		Public Property Employees() As List(Of Employee)
			Get
				Dim dao As New Database.EmployeeFacade
				Dim wc As String = "[CityID]=" + m_CityID.ToString
				m_EmployeeProxy = dao.GetEmployeeListWhere(wc)
				Return m_EmployeeProxy
			End Get
			Set(ByVal value As List(Of Employee))
				m_EmployeeProxy = value
			End Set
		End Property
#End Region


#Region " Constructors "

		''' <summary>
		''' Only this constructor runs InitializeClass; all three constructors set both lists to
		''' empty, so the bulk methods meet Nothing only if a setter assigns it.
		''' </summary>
		Public Sub New()
			InitializeClass()
			m_CompanyProxy = New List(Of Company)
			m_EmployeeProxy = New List(Of Employee)
		End Sub

		Public Sub New(ByVal CityID As Integer, ByVal IsActive As Boolean, ByVal Name As String, ByVal Number As String, ByVal Tax As Double)
			m_CityID = CityID
			m_IsActive = IsActive
			m_Name = Name
			m_Number = Number
			m_Tax = Tax
			m_CompanyProxy = New List(Of Company)
			m_EmployeeProxy = New List(Of Employee)
		End Sub

		Public Sub New(ByVal row As Schema.CityRow)
			m_CityID = row.CityID
			m_IsActive = row.IsActive
			m_Name = row.Name
			m_Number = row.Number
			m_Tax = row.Tax
			m_CompanyProxy = New List(Of Company)
			m_EmployeeProxy = New List(Of Employee)
		End Sub
#End Region


#Region " Public Methods "
    
		Private Sub InitializeClass()
		End Sub

		Public Function OrderCompaniesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Company)
			Dim dao As New Database.CompanyFacade
			Dim wc As String = ""
			' For city 7, column "[Name]" and ASC "DESC", the filter is [CityID]=7 ORDER BY [Name]
			' DESC.
			wc = "[CityID]=" + m_CityID.ToString + OrderByClause(ColumnName, ASC)
			m_CompanyProxy = dao.GetCompanyListWhere(wc)
			Return m_CompanyProxy
		End Function
		Public Function OrderEmployeesBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Employee)
			Dim dao As New Database.EmployeeFacade
			Dim wc As String = ""
			' Follows the same pattern for employees; a column such as "Name desc" fails the
			' identifier check, so no ordering is added at all.
			wc = "[CityID]=" + m_CityID.ToString + OrderByClause(ColumnName, ASC)
			m_EmployeeProxy = dao.GetEmployeeListWhere(wc)
			Return m_EmployeeProxy
		End Function
		Public Event Create As CityEventHandler
		Public Event Remove As CityEventHandler
		Public Event Edit As CityEventHandler

		Public Sub Save()
			RaiseEvent Create(Me, New CityEventArgs(Me))
		End Sub
		Public Sub Delete()
			RaiseEvent Remove(Me, New CityEventArgs(Me))
		End Sub
		Public Sub Update()
			RaiseEvent Edit(Me, New CityEventArgs(Me))
		End Sub

		Public Sub CreateCompany(ByVal sender As Object, ByVal e As CompanyEventArgs)
			Dim dao As New Database.CompanyFacade
			dao.InsertCompany(e.Company)
		End Sub
		Public Sub RemoveCompany(ByVal o As Company)
			Dim dao As New Database.CompanyFacade
			dao.DeleteCompany(o.CompanyID)
		End Sub
		Public Sub RemoveAllCompanies()
			' Deletes each stored company by CompanyID; an exception from one delete ends the
			' ForEach, and the remaining items are not processed.
			m_CompanyProxy.ForEach(AddressOf RemoveCompany)
		End Sub
		Public Sub UpdateCompany(ByVal o As Company)
			Dim dao As New Database.CompanyFacade
			dao.UpdateCompany(o)
		End Sub
		Public Sub UpdateAllCompanies()
			m_CompanyProxy.ForEach(AddressOf UpdateCompany)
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
			' Walks only the stored employee list, so read Employees first to act on the current
			' rows.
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
			' Accepts letters, digits and underscores, not starting with a digit, with optional
			' brackets; "1Name" or "a.b" give an empty string.
			If ColumnName Is Nothing OrElse Not Regex.IsMatch(ColumnName, "^\[?[A-Za-z_][A-Za-z0-9_]*\]?$") Then Return ""
			Dim direction As String = If(ASC, "").Trim().ToUpperInvariant()
			If direction <> "ASC" AndAlso direction <> "DESC" Then direction = ""
			Return " ORDER BY " + ColumnName + " " + direction
		End Function
#End Region


#Region " Standard Methods "
    
		Public Overrides Function ToString() As String
			Try
				Dim str As New System.Text.StringBuilder

				str.Append("CityID=" + CityID.ToString + "::")
				str.Append("IsActive=" + IsActive.ToString + "::")
				str.Append("Name=" + Name.ToString + "::")
				str.Append("Number=" + Number.ToString + "::")
				' Tax is formatted with the current culture's number format.
				str.Append("Tax=" + Tax.ToString + "::")

				Return str.ToString
			Catch oException As Exception
				Return ""
			End Try
			
		End Function
#End Region


	End Class '/City
End Namespace '/Common.Business
