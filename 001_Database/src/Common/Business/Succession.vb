' Holds one succession record in memory. Its plain ID, date and integer fields are filled from
' constructor arguments or a Schema.SuccessionRow. Its department, employee, location and position
' objects are fetched through the database facades the first time their properties are read. Save,
' Delete and Update only raise the Create, Remove and Edit events with the object wrapped in
' SuccessionEventArgs, so any storing is done by whatever handlers are attached. ToString flattens
' the scalar fields into name=value pairs.
Namespace Common.Business

''' <summary>
''' This object represents the properties and methods of a Succession.
''' </summary>
<Serializable()> _
Public Class Succession

#Region "Member Variables"

    ''' <summary>
    ''' Starts at -1, and the other IDs start at 0, when the parameterless constructor is used. The
    ''' lazy loaders only query for IDs greater than zero, so a zero ID leaves the related object
    ''' Nothing.
    ''' </summary>
    Private m_SuccessionID As Integer = -1
    ''' <summary>
    ''' Fixed default date for both DateStamp and EligibilityDate until a constructor or setter
    ''' replaces it.
    ''' </summary>
    Private m_DateStamp As DateTime = #1/1/2007#
    Private m_DepartmentID As Integer = 0
    Private m_EligibilityDate As DateTime = #1/1/2007#
    Private m_EmployeeID As Integer = 0
    Private m_LocationID As Integer = 0
    Private m_PositionID As Integer = 0
    Private m_Probability As Integer = 0
    Private m_Risk As Integer = 0

    ''' <summary>
    ''' Cached related objects, filled on the first property read from the matching ID field. Once
    ''' loaded, they are not reloaded when that ID is changed later, so the ID and the cached object
    ''' can disagree.
    ''' </summary>
    Private m_Department As Department
    Private m_Employee As Employee
    Private m_Location As Location
    Private m_Position As Position

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Only this constructor calls InitializeClass, whose body is empty, so every field keeps its
    ''' declared default.
    ''' </summary>
    Public Sub New()
        ' Nothing for now.
        InitializeClass()
    End Sub

    ''' <summary>
    ''' Copies each scalar argument straight into its field with no range or sign checks. The
    ''' related objects stay Nothing until their properties are read.
    ''' </summary>
    Public Sub New(ByVal SuccessionID As Integer, ByVal DateStamp As DateTime, ByVal DepartmentID As Integer, ByVal EligibilityDate As DateTime, ByVal EmployeeID As Integer, ByVal LocationID As Integer, ByVal PositionID As Integer, ByVal Probability As Integer, ByVal Risk As Integer)
        m_SuccessionID = SuccessionID
        m_DateStamp = DateStamp
        m_DepartmentID = DepartmentID
        m_EligibilityDate = EligibilityDate
        m_EmployeeID = EmployeeID
        m_LocationID = LocationID
        m_PositionID = PositionID
        m_Probability = Probability
        m_Risk = Risk

    End Sub

    ''' <summary>
    ''' Builds the object from a typed schema row, copying each column into the matching field.
    ''' Related objects are not taken from the row and load lazily later.
    ''' </summary>
    Public Sub New(ByVal row As Schema.SuccessionRow)
        m_SuccessionID = row.SuccessionID
        m_DateStamp = row.DateStamp
        m_DepartmentID = row.DepartmentID
        m_EligibilityDate = row.EligibilityDate
        m_EmployeeID = row.EmployeeID
        m_LocationID = row.LocationID
        m_PositionID = row.PositionID
        m_Probability = row.Probability
        m_Risk = row.Risk

    End Sub

#End Region

#Region "Public Properties"
    Public Property SuccessionID() As Integer
        Get
            Return m_SuccessionID
        End Get
        Set(ByVal Value As Integer)
            m_SuccessionID = Value
        End Set
    End Property

    Public Property DateStamp() As DateTime
        Get
            Return m_DateStamp
        End Get
        Set(ByVal Value As DateTime)
            m_DateStamp = Value
        End Set
    End Property

    Public Property DepartmentID() As Integer
        Get
            Return m_DepartmentID
        End Get
        Set(ByVal Value As Integer)
            m_DepartmentID = Value
        End Set
    End Property

    Public Property EligibilityDate() As DateTime
        Get
            Return m_EligibilityDate
        End Get
        Set(ByVal Value As DateTime)
            m_EligibilityDate = Value
        End Set
    End Property

    Public Property EmployeeID() As Integer
        Get
            Return m_EmployeeID
        End Get
        Set(ByVal Value As Integer)
            m_EmployeeID = Value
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

    Public Property PositionID() As Integer
        Get
            Return m_PositionID
        End Get
        Set(ByVal Value As Integer)
            m_PositionID = Value
        End Set
    End Property

    Public Property Probability() As Integer
        Get
            Return m_Probability
        End Get
        Set(ByVal Value As Integer)
            m_Probability = Value
        End Set
    End Property

    Public Property Risk() As Integer
        Get
            Return m_Risk
        End Get
        Set(ByVal Value As Integer)
            m_Risk = Value
        End Set
    End Property


    ''' <summary>
    ''' Reading this can query the database. When the cache is Nothing it calls LazyLoadDepartment.
    ''' Because an ID of zero or a missing record leaves the cache Nothing, every later read queries
    ''' again. Setting it does not change DepartmentID.
    ''' </summary>
    Public Property Department() As Department
        Get
            If m_Department Is Nothing Then
                LazyLoadDepartment()
            End If
            Return m_Department
        End Get
        Set(ByVal Value As Department)
            m_Department = Value
        End Set
    End Property

    Public Property Employee() As Employee
        Get
            If m_Employee Is Nothing Then
                LazyLoadEmployee()
            End If
            Return m_Employee
        End Get
        Set(ByVal Value As Employee)
            m_Employee = Value
        End Set
    End Property

    Public Property Location() As Location
        Get
            If m_Location Is Nothing Then
                LazyLoadLocation()
            End If
            Return m_Location
        End Get
        Set(ByVal Value As Location)
            m_Location = Value
        End Set
    End Property

    Public Property Position() As Position
        Get
            If m_Position Is Nothing Then
                LazyLoadPosition()
            End If
            Return m_Position
        End Get
        Set(ByVal Value As Position)
            m_Position = Value
        End Set
    End Property

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised by Save, Delete and Update with this object inside SuccessionEventArgs. When no
    ''' handler is attached, RaiseEvent does nothing and those calls have no effect.
    ''' </summary>
    Public Event Create As SuccessionEventHandler
    Public Event Remove As SuccessionEventHandler
    Public Event Edit As SuccessionEventHandler

#End Region

#Region "Private Functions and Methods"

    Private Sub InitializeClass()
        ' Add code here to instaniate member objects for your "has a" relationships
        ' If you code top to bottom, then these should be instaniated just 
        ' below your member variables.
    End Sub

    ' Parent CRUD (Create, Read, Update, Delete) operations.
    Public Sub Save()
        'used for adding this object to the database
        RaiseEvent Create(Me, New SuccessionEventArgs(Me))
    End Sub

    Public Sub Delete()
        'used for removing this object to the database
        RaiseEvent Remove(Me, New SuccessionEventArgs(Me))
    End Sub

    Public Sub Update()
        'used for updating to the database
        RaiseEvent Edit(Me, New SuccessionEventArgs(Me))
    End Sub

    ' Lazy load classes to avoid skeleton key trap
    Private Sub LazyLoadDepartment()
        ' IDs of zero or below skip the query entirely, leaving m_Department Nothing.
        If (m_DepartmentID > 0) Then
            Dim facade As New Database.DepartmentFacade()
            ' Example: m_DepartmentID = 12 gives the filter [DepartmentID]=12.
            Dim strWhere As String = "[DepartmentID]=" + m_DepartmentID.ToString()
            ' FirstOrDefault returns the first department in the facade's list, or Nothing when
            ' the list is empty.
            m_Department = System.Linq.Enumerable.FirstOrDefault(facade.GetDepartmentListWhere(strWhere))
        End If

    End Sub

    Private Sub LazyLoadEmployee()
        If (m_EmployeeID > 0) Then
            Dim facade As New Database.EmployeeFacade()
            Dim strWhere As String = "[EmployeeID]=" + m_EmployeeID.ToString()
            m_Employee = System.Linq.Enumerable.FirstOrDefault(facade.GetEmployeeListWhere(strWhere))
        End If

    End Sub

    Private Sub LazyLoadLocation()
        If (m_LocationID > 0) Then
            Dim facade As New Database.LocationFacade()
            Dim strWhere As String = "[LocationID]=" + m_LocationID.ToString()
            m_Location = System.Linq.Enumerable.FirstOrDefault(facade.GetLocationListWhere(strWhere))
        End If

    End Sub

    Private Sub LazyLoadPosition()
        If (m_PositionID > 0) Then
            Dim facade As New Database.PositionFacade()
            Dim strWhere As String = "[PositionID]=" + m_PositionID.ToString()
            ' Unlike the other loaders, this indexes element 0 directly. The facade must therefore
            ' return at least one position for the stored ID; an empty list raises an exception
            ' out of the Position getter.
            m_Position = facade.GetPositionListWhere(strWhere)(0)
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Reads only scalar properties, so it never triggers a lazy load or a database call. Any
    ''' exception is swallowed and an empty string is returned instead.
    ''' </summary>
    Public Overrides Function ToString() As String
        Try
            Dim objStringBuilder As New System.Text.StringBuilder()

            ' Each pair ends with "::", including the last. Example:
            ' SuccessionID=5::DateStamp=...::Risk=2::. Dates use the current culture's default
            ' format.
            objStringBuilder.Append("SuccessionID=" + SuccessionID.ToString() + "::")
            objStringBuilder.Append("DateStamp=" + DateStamp.ToString() + "::")
            objStringBuilder.Append("DepartmentID=" + DepartmentID.ToString() + "::")
            objStringBuilder.Append("EligibilityDate=" + EligibilityDate.ToString() + "::")
            objStringBuilder.Append("EmployeeID=" + EmployeeID.ToString() + "::")
            objStringBuilder.Append("LocationID=" + LocationID.ToString() + "::")
            objStringBuilder.Append("PositionID=" + PositionID.ToString() + "::")
            objStringBuilder.Append("Probability=" + Probability.ToString() + "::")
            objStringBuilder.Append("Risk=" + Risk.ToString() + "::")

            Return objStringBuilder.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class


End Namespace
