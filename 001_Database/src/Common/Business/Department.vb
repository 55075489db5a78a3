' Holds one department (name, description, location ID, parent ID) and links it to its location,
' its parent department and three child lists: applications, employees and successions. Location
' and Parent load lazily through their facades and are then kept. Each child-list getter and each
' Order...By method re-queries on every call with a [DepartmentID] filter and stores the result in
' that list's cache field. The RemoveAll and UpdateAll methods walk those caches, so a list must
' be fetched or assigned before they have anything to act on. Save, Delete and Update only raise
' events for attached handlers.
Imports DisplayMember = System.ComponentModel.DisplayNameAttribute
Imports System.ComponentModel
Imports System
Imports System.Runtime.Serialization.Formatters.Binary
Imports Database

Namespace Common.Business
	''' <summary>
    ''' The Department business object.
	''' </summary>
	<Serializable()> _
	Public Class Department

		''' <summary>
		''' Defaults for the parameterless constructor. With ParentID and LocationID at 0, the lazy
		''' loaders never query, so Parent and Location stay Nothing.
		''' </summary>
		Private m_DepartmentID As Integer = -1
		Private m_Description As String = "--"
		Private m_LocationID As Integer = 0
		Private m_Name As String = "--"
		Private m_ParentID As Integer = 0
		Private m_Location As Location
		Private m_Parent As Department

		#Region "Build List Storage"
		''' <summary>
		''' Cache of the last list fetched or assigned for each relation. Each constructor swaps
		''' Nothing for an empty list, so the bulk methods iterate nothing on a fresh object.
		''' </summary>
		Private m_ApplicationProxy As List(Of Application)	= Nothing
		Private m_EmployeeProxy As List(Of Employee)	= Nothing
		Private m_SuccessionProxy As List(Of Succession)	= Nothing
		#End Region

		#Region "Events"
		Public Event Create As DepartmentEventHandler
		Public Event Remove As DepartmentEventHandler
		Public Event Edit As DepartmentEventHandler
		#End Region

		#Region "Constructors"
		''' <summary>
		''' Default Constructor.
		''' </summary>
        Public Sub New()
            InitializeClass()

#Region "Build List Construction"
            m_ApplicationProxy = New List(Of Application)
            m_EmployeeProxy = New List(Of Employee)
            m_SuccessionProxy = New List(Of Succession)
#End Region
        End Sub

		''' <summary>
		''' Constructor.
		''' </summary>
		Public Sub New(ByVal DepartmentID As Integer, ByVal Description As String, ByVal LocationID As Integer, ByVal Name As String, ByVal ParentID As Integer)
			m_DepartmentID = DepartmentID
			m_Description = Description
			m_LocationID = LocationID
			m_Name = Name
			m_ParentID = ParentID

#Region "Build List Construction"
            m_ApplicationProxy = New List(Of Application)
            m_EmployeeProxy = New List(Of Employee)
            m_SuccessionProxy = New List(Of Succession)
#End Region
        End Sub

		''' <summary>
		''' Constructor using Schema.
		''' </summary>
		Public Sub New(ByVal row As Schema.DepartmentRow)
			m_DepartmentID = row.DepartmentID
			m_Description = row.Description
			m_LocationID = row.LocationID
			m_Name = row.Name
			m_ParentID = row.ParentID

#Region "Build List Construction"
            m_ApplicationProxy = New List(Of Application)
            m_EmployeeProxy = New List(Of Employee)
            m_SuccessionProxy = New List(Of Succession)
#End Region
        End Sub
		#End Region

		#Region "Properties"
		Public Property DepartmentID() As Integer
			Get
				Return m_DepartmentID
			End Get
			Set(ByVal Value As Integer)
				m_DepartmentID = Value
			End Set
		End Property
		
		Public Property Description() As String
			Get
				Return m_Description
			End Get
			Set(ByVal Value As String)
				m_Description = Value
			End Set
		End Property
		
		Public Property LocationID() As Integer
			Get
				Return m_LocationID
			End Get
			Set(ByVal Value As Integer)
				m_LocationID = Value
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
		
		Public Property ParentID() As Integer
			Get
				Return m_ParentID
			End Get
			Set(ByVal Value As Integer)
				m_ParentID = Value
			End Set
		End Property
		#End Region

        #Region "Add Relationship Properties"

        ''' <summary>
        ''' Loaded at most once while a match exists; a later change to LocationID leaves the cached
        ''' Location as it is.
        ''' </summary>
        Public Property Location() As Location
            Get
                If m_Location Is Nothing Then LazyLoadLocation()
                Return m_Location
            End Get
            Set(ByVal Value As Location)
                m_Location = Value
            End Set
        End Property
        ''' <summary>
        ''' Each ancestor is its own Department with its own lazy Parent, so walking up n levels
        ''' costs up to n queries. The walk ends where a ParentID is 0 or below or no row matches.
        ''' </summary>
        Public Property Parent() As Department
            Get
                If m_Parent Is Nothing Then LazyLoadParent()
                Return m_Parent
            End Get
            Set(ByVal Value As Department)
                m_Parent = Value
            End Set
        End Property
        ''' <summary>
        ''' Re-queries on every get and overwrites m_ApplicationProxy, discarding any list given
        ''' through the setter; for DepartmentID 4 the filter is "[DepartmentID]=4".
        ''' </summary>
        Public Property Applications() As List(Of Application)
		Get
			Dim facade As ApplicationFacade = New ApplicationFacade()
			Dim criteria As String = "[DepartmentID]=" & m_DepartmentID.ToString
			m_ApplicationProxy = facade.GetApplicationListWhere(criteria)
			Return m_ApplicationProxy
		End Get
		Set(ByVal Value As List(Of Application))
			m_ApplicationProxy = Value
		End Set
		End Property
        ''' <summary>
        ''' Same as Applications: one query per read, and the result becomes the cache that
        ''' RemoveAllEmployees and UpdateAllEmployees walk.
        ''' </summary>
        Public Property Employees() As List(Of Employee)
		Get
			Dim facade As EmployeeFacade = New EmployeeFacade()
			Dim criteria As String = "[DepartmentID]=" & m_DepartmentID.ToString
			m_EmployeeProxy = facade.GetEmployeeListWhere(criteria)
			Return m_EmployeeProxy
		End Get
		Set(ByVal Value As List(Of Employee))
			m_EmployeeProxy = Value
		End Set
		End Property
        ''' <summary>
        ''' Refreshes m_SuccessionProxy on every read, so the bulk succession methods then act on
        ''' this result.
        ''' </summary>
        Public Property Successions() As List(Of Succession)
		Get
			Dim facade As SuccessionFacade = New SuccessionFacade()
			Dim criteria As String = "[DepartmentID]=" & m_DepartmentID.ToString
			m_SuccessionProxy = facade.GetSuccessionListWhere(criteria)
			Return m_SuccessionProxy
		End Get
		Set(ByVal Value As List(Of Succession))
			m_SuccessionProxy = Value
		End Set
		End Property
        #End Region

		''' <summary>
		''' A custom method to initialize this class.
		''' </summary>
		Private Sub InitializeClass()
		End Sub

		''' <summary>
		''' OrderApplicationsBy
		''' </summary>
		Public function OrderApplicationsBy(ByVal ColumnName As string, ByVal ASC As string) As List(Of Application)
			Dim facade As ApplicationFacade = New ApplicationFacade()

			' Strips every character other than word characters, brackets, dots and spaces, and
			' maps Nothing to an empty string; e.g. "[Name]),x" becomes "[Name]x".
			ColumnName = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^\w\[\]\. ]", "")
			' Direction is "ASC" unless the argument equals "DESC" ignoring case; Nothing or any
			' other text falls back to "ASC".
			If String.Compare(ASC, "DESC", True) <> 0 Then ASC = "ASC"
	
			Dim criteria As String = ""
			' For DepartmentID 4, column "Name" and "DESC", the criteria is "[DepartmentID]=4
			' ORDER BY Name DESC".
			criteria = "[DepartmentID]=" & m_DepartmentID.ToString & " ORDER BY " & _
						ColumnName & " " & ASC

			m_ApplicationProxy = facade.GetApplicationListWhere(criteria)
			
			Return m_ApplicationProxy
		End Function
		''' <summary>
		''' OrderEmployeesBy
		''' </summary>
		Public function OrderEmployeesBy(ByVal ColumnName As string, ByVal ASC As string) As List(Of Employee)
			Dim facade As EmployeeFacade = New EmployeeFacade()

			' Same sanitising as OrderApplicationsBy; the sorted result replaces m_EmployeeProxy.
			ColumnName = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^\w\[\]\. ]", "")
			If String.Compare(ASC, "DESC", True) <> 0 Then ASC = "ASC"
	
			Dim criteria As String = ""
			criteria = "[DepartmentID]=" & m_DepartmentID.ToString & " ORDER BY " & _
						ColumnName & " " & ASC
					
			m_EmployeeProxy = facade.GetEmployeeListWhere(criteria)
			
			Return m_EmployeeProxy
		End Function
		''' <summary>
		''' OrderSuccessionsBy
		''' </summary>
		Public function OrderSuccessionsBy(ByVal ColumnName As string, ByVal ASC As string) As List(Of Succession)
			Dim facade As SuccessionFacade = New SuccessionFacade()

			' Sanitised the same way; the sorted list also becomes the cache for the bulk
			' succession methods.
			ColumnName = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^\w\[\]\. ]", "")
			If String.Compare(ASC, "DESC", True) <> 0 Then ASC = "ASC"
	
			Dim criteria As String = ""
			criteria = "[DepartmentID]=" & m_DepartmentID.ToString & " ORDER BY " & _
						ColumnName & " " & ASC

			m_SuccessionProxy = facade.GetSuccessionListWhere(criteria)
			
			Return m_SuccessionProxy
		End Function

		''' <summary>
		''' Saves a Department.
		''' </summary>
		Public Sub Save()
			' The event arguments carry this same instance, so handlers read its field values as
			' they are at the moment of raising.
			RaiseEvent Create(Me, New DepartmentEventArgs(Me))
		End Sub
		''' <summary>
		''' Deletes a Department.
		''' </summary>
		Public Sub Delete()
			RaiseEvent Remove(Me, New DepartmentEventArgs(Me))
		End Sub
		''' <summary>
		''' Updates a Department.
		''' </summary>
		Public Sub Update()
			RaiseEvent Edit(Me, New DepartmentEventArgs(Me))
		End Sub

        #Region "Add Relationship Private Methods"
	''' <summary>
	''' The signature matches an event handler for ApplicationEventArgs, so it can be attached with
	''' AddHandler to an application's Create event; it inserts e.Application.
	''' </summary>
	Public Sub CreateApplication(ByVal sender As Object, ByVal e As ApplicationEventArgs)
		Dim facade As ApplicationFacade = New ApplicationFacade()
		facade.InsertApplication(e.Application)
	End Sub
	''' <summary>
	''' Deletes by ApplicationID only; the object stays in m_ApplicationProxy.
	''' </summary>
	Public Sub RemoveApplication(ByVal o As Application)
		Dim facade As ApplicationFacade = New ApplicationFacade()
		facade.DeleteApplication(o.ApplicationID)
	End Sub
	Public Sub RemoveAllApplications()
		' Makes one delete call per cached application; the cache still holds the deleted items
		' afterwards.
		m_ApplicationProxy.ForEach(AddressOf RemoveApplication)
	End Sub
	Public Sub UpdateApplication(ByVal o As Application)
		Dim facade As ApplicationFacade = New ApplicationFacade()
		facade.UpdateApplication(o)
	End Sub
	Public Sub UpdateAllApplications()
		' Writes back each cached application, e.g. after editing items read from Applications.
		m_ApplicationProxy.ForEach(AddressOf UpdateApplication)
	End Sub
	''' <summary>
	''' Same handler shape as CreateApplication, for EmployeeEventArgs.
	''' </summary>
	Public Sub CreateEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
		Dim facade As EmployeeFacade = New EmployeeFacade()
		facade.InsertEmployee(e.Employee)
	End Sub
	Public Sub RemoveEmployee(ByVal o As Employee)
		Dim facade As EmployeeFacade = New EmployeeFacade()
		facade.DeleteEmployee(o.EmployeeID)
	End Sub
	Public Sub RemoveAllEmployees()
		' Deletes each cached employee; Employees or OrderEmployeesBy must have been read, or the
		' list set, first.
		m_EmployeeProxy.ForEach(AddressOf RemoveEmployee)
	End Sub
	Public Sub UpdateEmployee(ByVal o As Employee)
		Dim facade As EmployeeFacade = New EmployeeFacade()
		facade.UpdateEmployee(o)
	End Sub
	Public Sub UpdateAllEmployees()
		m_EmployeeProxy.ForEach(AddressOf UpdateEmployee)
	End Sub
	Public Sub CreateSuccession(ByVal sender As Object, ByVal e As SuccessionEventArgs)
		Dim facade As SuccessionFacade = New SuccessionFacade()
		facade.InsertSuccession(e.Succession)
	End Sub
	Public Sub RemoveSuccession(ByVal o As Succession)
		Dim facade As SuccessionFacade = New SuccessionFacade()
		facade.DeleteSuccession(o.SuccessionID)
	End Sub
	Public Sub RemoveAllSuccessions()
		' Deletes each cached succession by SuccessionID, leaving the list itself unchanged.
		m_SuccessionProxy.ForEach(AddressOf RemoveSuccession)
	End Sub
	Public Sub UpdateSuccession(ByVal o As Succession)
		Dim facade As SuccessionFacade = New SuccessionFacade()
		facade.UpdateSuccession(o)
	End Sub
	Public Sub UpdateAllSuccessions()
		m_SuccessionProxy.ForEach(AddressOf UpdateSuccession)
	End Sub
	Private Sub LazyLoadLocation()
		If m_LocationID > 0 Then
			Dim facade As LocationFacade = New LocationFacade()
			Dim criteria As String = "[LocationID]=" & m_LocationID.ToString()
			m_Location = System.Linq.Enumerable.FirstOrDefault(facade.GetLocationListWhere(criteria))
		End If
	End Sub
	''' <summary>
	''' Looks up the parent in the same table by DepartmentID; e.g. ParentID 2 gives
	''' "[DepartmentID]=2". A ParentID of 0 or below means no query.
	''' </summary>
	Private Sub LazyLoadParent()
		If m_ParentID > 0 Then
			Dim facade As DepartmentFacade = New DepartmentFacade()
			Dim criteria As String = "[DepartmentID]=" & m_ParentID.ToString()
			m_Parent = System.Linq.Enumerable.FirstOrDefault(facade.GetDepartmentListWhere(criteria))
		End If
	End Sub
        #End Region

		''' <summary>
		''' A custom method to output the state of this object.
		''' </summary>
		Public Overrides Function ToString() As String
			Try
				Dim builder As New System.Text.StringBuilder()
				builder.Append("DepartmentID=" & DepartmentID.ToString & "::")
				' If Description or Name is Nothing, ToString on it throws, and the Catch returns
				' an empty string rather than partial text.
				builder.Append("Description=" & Description.ToString & "::")
				builder.Append("LocationID=" & LocationID.ToString & "::")
				builder.Append("Name=" & Name.ToString & "::")
				builder.Append("ParentID=" & ParentID.ToString & "::")
				Return builder.ToString()
			Catch ex As Exception
				Return ""
			End Try
		End Function

	End Class
End Namespace
