' Holds one county row (ID, active flag, name, number, tax) and reaches its companies through
' CompanyFacade, filtering on [CountyID]. Save, Delete and Update only raise the Create, Remove
' and Edit events, so persistence happens in whatever handlers the caller attaches; with none
' attached they do nothing. The company list is cached in m_CompanyProxy. The Companies getter and
' OrderCompaniesBy overwrite that cache on each call, and RemoveAllCompanies and
' UpdateAllCompanies walk it, so those bulk methods act on whichever list was fetched or assigned
' last.
Imports DisplayMember = System.ComponentModel.DisplayNameAttribute
Imports System.ComponentModel
Imports System
Imports System.Runtime.Serialization.Formatters.Binary
Imports Database

Namespace Common.Business
	''' <summary>
    ''' The County business object.
	''' </summary>
	<Serializable()> _
	Public Class County

		Private m_CountyID As Integer = -1
		Private m_IsActive As Boolean = True
		Private m_Name As String = "--"
		Private m_Number As String = "--"
		Private m_Tax As Double = 0

		#Region "Build List Storage"
		''' <summary>
		''' Last company list fetched or assigned. Each constructor replaces the Nothing with an
		''' empty list, so the bulk methods find no items on a fresh object.
		''' </summary>
		Private m_CompanyProxy As List(Of Company)	= Nothing
		#End Region

		#Region "Events"
		Public Event Create As CountyEventHandler
		Public Event Remove As CountyEventHandler
		Public Event Edit As CountyEventHandler
		#End Region

		#Region "Constructors"
		''' <summary>
		''' Default Constructor.
		''' </summary>
        Public Sub New()
            InitializeClass()

#Region "Build List Construction"
            m_CompanyProxy = New List(Of Company)
#End Region
        End Sub
		''' <summary>
		''' Constructor.
		''' </summary>
		Public Sub New(ByVal CountyID As Integer, ByVal IsActive As Boolean, ByVal Name As String, ByVal Number As String, ByVal Tax As Double)
			m_CountyID = CountyID
			m_IsActive = IsActive
			m_Name = Name
			m_Number = Number
			m_Tax = Tax

#Region "Build List Construction"
            m_CompanyProxy = New List(Of Company)
#End Region
		End Sub
		''' <summary>
		''' Constructor using Schema.
		''' </summary>
		Public Sub New(ByVal row As Schema.CountyRow)
			m_CountyID = row.CountyID
			m_IsActive = row.IsActive
			m_Name = row.Name
			m_Number = row.Number
			m_Tax = row.Tax

#Region "Build List Construction"
            m_CompanyProxy = New List(Of Company)
#End Region
		End Sub
		#End Region

		#Region "Properties"
		Public Property CountyID() As Integer
			Get
				Return m_CountyID
			End Get
			Set(ByVal Value As Integer)
				m_CountyID = Value
			End Set
		End Property
		
		Public Property IsActive() As Boolean
			Get
				Return m_IsActive
			End Get
			Set(ByVal Value As Boolean)
				m_IsActive = Value
			End Set
		End Property
		
		Public Property Name() As String
			Get
				Return m_Name
			End Get
			Set(ByVal Value As String)
				m_Name = Value
			End Set
		End Property
		
		Public Property Number() As String
			Get
				Return m_Number
			End Get
			Set(ByVal Value As String)
				m_Number = Value
			End Set
		End Property
		
		Public Property Tax() As Double
			Get
				Return m_Tax
			End Get
			Set(ByVal Value As Double)
				m_Tax = Value
			End Set
		End Property
		#End Region

        #Region "Add Relationship Properties"
        ''' <summary>
        ''' Each get runs a new query and replaces the cache, so reading Companies twice costs two
        ''' queries and discards any list given through the setter.
        ''' </summary>
        Public Property Companies() As List(Of Company)
		Get
			Dim facade As CompanyFacade = New CompanyFacade()
			Dim criteria As String = "[CountyID]=" & m_CountyID.ToString
			m_CompanyProxy = facade.GetCompanyListWhere(criteria)
			Return m_CompanyProxy
		End Get
		Set(ByVal Value As List(Of Company))
			m_CompanyProxy = Value
		End Set
		End Property
        #End Region

		''' <summary>
		''' A custom method to initialize this class.
		''' </summary>
		Private Sub InitializeClass()
		End Sub

		''' <summary>
		''' OrderCompaniesBy
		''' </summary>
		Public function OrderCompaniesBy(ByVal ColumnName As string, ByVal ASC As string) As List(Of Company)
			Dim facade As CompanyFacade = New CompanyFacade()

			' Keeps only word characters, brackets, dots and spaces, and turns Nothing into an
			' empty string; e.g. "Name--" becomes "Name" and "[Name]; x" becomes "[Name] x".
			ColumnName = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^\w\[\]\. ]", "")
			' Any value other than "DESC" in any letter case, Nothing included, becomes "ASC";
			' "desc" is kept as typed.
			If String.Compare(ASC, "DESC", True) <> 0 Then ASC = "ASC"
	
			Dim criteria As String = ""
			' For CountyID 7, column "Name" and "desc", the criteria is "[CountyID]=7 ORDER BY
			' Name desc".
			criteria = "[CountyID]=" & m_CountyID.ToString & " ORDER BY " & _
						ColumnName & " " & ASC

			m_CompanyProxy = facade.GetCompanyListWhere(criteria)
			
			Return m_CompanyProxy
		End Function

		''' <summary>
		''' Saves a County.
		''' </summary>
		Public Sub Save()
			RaiseEvent Create(Me, New CountyEventArgs(Me))
		End Sub
		''' <summary>
		''' Deletes a County.
		''' </summary>
		Public Sub Delete()
			RaiseEvent Remove(Me, New CountyEventArgs(Me))
		End Sub
		''' <summary>
		''' Updates a County.
		''' </summary>
		Public Sub Update()
			RaiseEvent Edit(Me, New CountyEventArgs(Me))
		End Sub

        #Region "Add Relationship Private Methods"
	''' <summary>
	''' Shaped as an event handler taking CompanyEventArgs, so it can be attached to a Company's
	''' Create event; it inserts the company carried in the arguments.
	''' </summary>
	Public Sub CreateCompany(ByVal sender As Object, ByVal e As CompanyEventArgs)
		Dim facade As CompanyFacade = New CompanyFacade()
		facade.InsertCompany(e.Company)
	End Sub
	Public Sub RemoveCompany(ByVal o As Company)
		Dim facade As CompanyFacade = New CompanyFacade()
		facade.DeleteCompany(o.CompanyID)
	End Sub
	Public Sub RemoveAllCompanies()
		' Deletes each company in the cached list by CompanyID; the list is not cleared
		' afterwards.
		m_CompanyProxy.ForEach(AddressOf RemoveCompany)
	End Sub
	Public Sub UpdateCompany(ByVal o As Company)
		Dim facade As CompanyFacade = New CompanyFacade()
		facade.UpdateCompany(o)
	End Sub
	Public Sub UpdateAllCompanies()
		m_CompanyProxy.ForEach(AddressOf UpdateCompany)
	End Sub
        #End Region

		''' <summary>
		''' A custom method to output the state of this object.
		''' </summary>
		Public Overrides Function ToString() As String
			Try
				Dim builder As New System.Text.StringBuilder()
				builder.Append("CountyID=" & CountyID.ToString & "::")
				builder.Append("IsActive=" & IsActive.ToString & "::")
				' If Name or Number is Nothing, ToString on it throws and the Catch returns an
				' empty string instead of partial text.
				builder.Append("Name=" & Name.ToString & "::")
				builder.Append("Number=" & Number.ToString & "::")
				builder.Append("Tax=" & Tax.ToString & "::")
				Return builder.ToString()
			Catch ex As Exception
				Return ""
			End Try
		End Function

	End Class
End Namespace
