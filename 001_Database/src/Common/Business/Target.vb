' Holds one target record for an employee: ID, stamp date, eligibility flag, name, value and year.
' These come from constructor arguments or a Schema.TargetRow. The Employee object is fetched
' through EmployeeFacade the first time it is read. Save, Delete and Update only raise Create,
' Remove and Edit with TargetEventArgs, leaving storage to any attached handlers. ToString
' flattens the scalar fields into name=value pairs.
Namespace Common.Business

''' <summary>
''' This object represents the properties and methods of a Target.
''' </summary>
<Serializable()> _
Public Class Target

#Region "Member Variables"

    ''' <summary>
    ''' Defaults of -1 and 0 apply only to the parameterless constructor. LazyLoadEmployee skips the
    ''' query unless EmployeeID is above zero.
    ''' </summary>
    Private m_TargetID As Integer = -1
    Private m_DateStamp As DateTime = #1/1/2007#
    Private m_EmployeeID As Integer = 0
    Private m_IsEligible As Boolean = False
    ''' <summary>
    ''' Defaults to "--" rather than Nothing, so ToString works on a default-built object. The other
    ''' two constructors can still set it to Nothing.
    ''' </summary>
    Private m_Name As String = "--"
    Private m_Value As Integer = 0
    Private m_Year As Integer = 0

    Private m_Employee As Employee

#End Region

#Region "Constructors"

    Public Sub New()
        ' Nothing for now.
        InitializeClass()
    End Sub

    ''' <summary>
    ''' Copies each argument as given, including a Nothing Name. Employee stays Nothing until its
    ''' property is read.
    ''' </summary>
    Public Sub New(ByVal TargetID As Integer, ByVal DateStamp As DateTime, ByVal EmployeeID As Integer, ByVal IsEligible As Boolean, ByVal Name As String, ByVal Value As Integer, ByVal Year As Integer)
        m_TargetID = TargetID
        m_DateStamp = DateStamp
        m_EmployeeID = EmployeeID
        m_IsEligible = IsEligible
        m_Name = Name
        m_Value = Value
        m_Year = Year

    End Sub

    ''' <summary>
    ''' Copies each column of the typed row into its field. The employee object is not taken from
    ''' the row.
    ''' </summary>
    Public Sub New(ByVal row As Schema.TargetRow)
        m_TargetID = row.TargetID
        m_DateStamp = row.DateStamp
        m_EmployeeID = row.EmployeeID
        m_IsEligible = row.IsEligible
        m_Name = row.Name
        m_Value = row.Value
        m_Year = row.Year

    End Sub

#End Region

#Region "Public Properties"
    Public Property TargetID() As Integer
        Get
            Return m_TargetID
        End Get
        Set(ByVal Value As Integer)
            m_TargetID = Value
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

    Public Property EmployeeID() As Integer
        Get
            Return m_EmployeeID
        End Get
        Set(ByVal Value As Integer)
            m_EmployeeID = Value
        End Set
    End Property

    Public Property IsEligible() As Boolean
        Get
            Return m_IsEligible
        End Get
        Set(ByVal Value As Boolean)
            m_IsEligible = Value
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

    Public Property Value() As Integer
        Get
            Return m_Value
        End Get
        Set(ByVal Value As Integer)
            m_Value = Value
        End Set
    End Property

    Public Property Year() As Integer
        Get
            Return m_Year
        End Get
        Set(ByVal Value As Integer)
            m_Year = Value
        End Set
    End Property


    ''' <summary>
    ''' When the cache is Nothing, each read calls LazyLoadEmployee. With an ID of zero or no
    ''' matching record it stays Nothing and queries again next time. Setting it leaves EmployeeID
    ''' unchanged.
    ''' </summary>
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

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised by Save, Delete and Update with TargetEventArgs wrapping this object. With no handler
    ''' attached, those calls have no effect.
    ''' </summary>
    Public Event Create As TargetEventHandler
    Public Event Remove As TargetEventHandler
    Public Event Edit As TargetEventHandler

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
        RaiseEvent Create(Me, New TargetEventArgs(Me))
    End Sub

    Public Sub Delete()
        'used for removing this object to the database
        RaiseEvent Remove(Me, New TargetEventArgs(Me))
    End Sub

    Public Sub Update()
        'used for updating to the database
        RaiseEvent Edit(Me, New TargetEventArgs(Me))
    End Sub

    ' Lazy load classes to avoid skeleton key trap
    Private Sub LazyLoadEmployee()
        ' Example: m_EmployeeID = 7 builds the filter [EmployeeID]=7. FirstOrDefault then yields
        ' the first employee returned, or Nothing for an empty list.
        If (m_EmployeeID > 0) Then
            Dim facade As New Database.EmployeeFacade()
            Dim strWhere As String = "[EmployeeID]=" + m_EmployeeID.ToString()
            m_Employee = System.Linq.Enumerable.FirstOrDefault(facade.GetEmployeeListWhere(strWhere))
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Reads only scalar properties, so it never loads the employee.
    ''' </summary>
    Public Overrides Function ToString() As String
        Try
            Dim objStringBuilder As New System.Text.StringBuilder()

            objStringBuilder.Append("TargetID=" + TargetID.ToString() + "::")
            objStringBuilder.Append("DateStamp=" + DateStamp.ToString() + "::")
            objStringBuilder.Append("EmployeeID=" + EmployeeID.ToString() + "::")
            objStringBuilder.Append("IsEligible=" + IsEligible.ToString() + "::")
            ' If Name is Nothing, Name.ToString() throws. The catch below then returns an empty
            ' string for the whole result.
            objStringBuilder.Append("Name=" + Name.ToString() + "::")
            objStringBuilder.Append("Value=" + Value.ToString() + "::")
            ' Every pair ends with "::". Example: TargetID=3::...::Year=2010::
            objStringBuilder.Append("Year=" + Year.ToString() + "::")

            Return objStringBuilder.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class


End Namespace
