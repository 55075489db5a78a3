' Maps one row of the [Grant] table, tying a grant number, value, notes, enrollment flag and two
' dates to an employee through EmployeeID. The Employee property loads the matching employee
' through EmployeeFacade on first read and keeps it. Nothing in this class keeps EmployeeID and
' the loaded Employee in step with each other. Save, Delete and Update only raise the Create,
' Remove and Edit events with this object as the argument, and do nothing else when no handler is
' attached.
Imports Database
Imports Schema

Namespace Common.Business


    ' Represents the Grants of each Employee stored in the [Grant] Table.  
    ' Each Grant has the GrantID (PK), the EmployeeID (FK), Notes, IsEnrolled, Number, Value, etc.
    <Serializable()> _
    Public Class Grant
        'Represents the PK of Table
        Private m_GrantID As Integer = -1
        ''' <summary>
        ''' Set when the object is created, so a Grant built with the parameterless constructor
        ''' records its construction time. The other two constructors overwrite it.
        ''' </summary>
        Private m_DateStamp As Date = Now
        ''' <summary>
        ''' A fixed default, kept only when neither the parameterized constructor nor the row
        ''' constructor sets it.
        ''' </summary>
        Private m_EligibilityDate As Date = #1/1/2007#
        ''' <summary>
        ''' Zero counts as no employee, since LazyLoadEmployee queries only when this value is above
        ''' zero.
        ''' </summary>
        Private m_EmployeeID As Integer = 0
        Private m_IsEnrolled As Boolean = False
        Private m_Notes As String = "--"
        Private m_Number As String = "--"
        Private m_Value As Double = 0
        ''' <summary>
        ''' Cached result of LazyLoadEmployee, filled either on the first Employee read or by the
        ''' setter.
        ''' </summary>
        Private m_Employee As Employee


#Region " Constructors "

        Public Sub New()
            Call InitializeClass()
        End Sub

        ''' <summary>
        ''' Stores each argument as given, with no checks. A Nothing Notes or Number passed here
        ''' later makes ToString return an empty string.
        ''' </summary>
        Public Sub New(ByVal GrantID As Integer, ByVal DateStamp As Date, ByVal EligibilityDate As Date, ByVal EmployeeID As Integer, ByVal IsEnrolled As Boolean, ByVal Notes As String, ByVal Number As String, ByVal Value As Double)
            m_GrantID = GrantID
            m_DateStamp = DateStamp
            m_EligibilityDate = EligibilityDate
            m_EmployeeID = EmployeeID
            m_IsEnrolled = IsEnrolled
            m_Notes = Notes
            m_Number = Number
            m_Value = Value
        End Sub


        ''' <summary>
        ''' Copies every column of the GrantRow. The Employee object is not loaded here but on the
        ''' first read of Employee.
        ''' </summary>
        Public Sub New(ByVal row As GrantRow)
            m_GrantID = row.GrantID
            m_DateStamp = row.DateStamp
            m_EligibilityDate = row.EligibilityDate
            m_EmployeeID = row.EmployeeID
            m_IsEnrolled = row.IsEnrolled
            m_Notes = row.Notes
            m_Number = row.Number
            m_Value = row.Value
        End Sub

#End Region

#Region " Properties "


        Public Property GrantID() As Integer
            Get
                Return m_GrantID
            End Get
            Set(ByVal Value As Integer)
                m_GrantID = Value
            End Set
        End Property

        Public Property DateStamp() As Date
            Get
                Return m_DateStamp
            End Get
            Set(ByVal Value As Date)
                m_DateStamp = Value
            End Set
        End Property

        Public Property EligibilityDate() As Date
            Get
                Return m_EligibilityDate
            End Get
            Set(ByVal Value As Date)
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

        Public Property IsEnrolled() As Boolean
            Get
                Return m_IsEnrolled
            End Get
            Set(ByVal Value As Boolean)
                m_IsEnrolled = Value
            End Set
        End Property

        Public Property Notes() As String
            Get
                Return m_Notes
            End Get
            Set(ByVal Value As String)
                m_Notes = Value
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

        Public Property Value() As Double
            Get
                Return m_Value
            End Get
            Set(ByVal Value As Double)
                m_Value = Value
            End Set
        End Property

        ' One-To-One navigation property (lazy load)
        Public Property Employee() As Employee
            Get
                ' Only a Nothing cache triggers a load, so after one load a change to EmployeeID
                ' still returns the old employee. When no employee was found, every later read
                ' tries the load again.
                If m_Employee Is Nothing Then
                    LazyLoadEmployee()
                End If
                Return m_Employee
            End Get
            Set(ByVal Value As Employee)
                ' Setting an Employee leaves EmployeeID unchanged, so the two can refer to
                ' different records.
                m_Employee = Value
            End Set
        End Property


#End Region

#Region " Events "

        Public Event Create As GrantEventHandler
        Public Event Remove As GrantEventHandler
        Public Event Edit As GrantEventHandler

#End Region

#Region " Dispose Logic "

        Private Sub InitializeClass()
        End Sub

#End Region

#Region " Business Methods "

        Public Sub Save()
            ' Passes this same instance into GrantEventArgs, so a handler sees the current field
            ' values, including any Employee already loaded.
            RaiseEvent Create(Me, New GrantEventArgs(Me))
        End Sub


        Public Sub Delete()
            RaiseEvent Remove(Me, New GrantEventArgs(Me))
        End Sub

        Public Sub Update()
            RaiseEvent Edit(Me, New GrantEventArgs(Me))
        End Sub


#End Region

#Region " Lazy Load Queries "
        ' Lazy Load Employee record when called
        Private Sub LazyLoadEmployee()
            ' Lazy Load Child Object based on FK in this object
            If m_EmployeeID > 0 Then
                ' Get Employee Object based on FK
                Dim facade As New EmployeeFacade
                ' With EmployeeID 7, the facade receives the filter "[EmployeeID]=7".
                Dim sWhere As String = "[EmployeeID]=" & m_EmployeeID.ToString
                ' Only the first match is kept; with none, Employee stays Nothing.
                m_Employee = System.Linq.Enumerable.FirstOrDefault(facade.GetEmployeeListWhere(sWhere))
            End If
        End Sub

#End Region


#Region " ToString "

        Public Overrides Function ToString() As String

            Try
                Dim str As New System.Text.StringBuilder

                str.Append("GrantID=" + GrantID.ToString + "::")
                ' Dates and Value use their default ToString, so the text follows the current
                ' culture. A Nothing Notes or Number throws further down, and the Catch returns an
                ' empty string.
                str.Append("DateStamp=" + DateStamp.ToString + "::")
                str.Append("EligibilityDate=" + EligibilityDate.ToString + "::")
                str.Append("EmployeeID=" + EmployeeID.ToString + "::")
                str.Append("IsEnrolled=" + IsEnrolled.ToString + "::")
                str.Append("Notes=" + Notes.ToString + "::")
                str.Append("Number=" + Number.ToString + "::")
                str.Append("Value=" + Value.ToString + "::")

                Return str.ToString

            Catch ex As Exception
                Return ""
            End Try

        End Function

#End Region

    End Class

End Namespace
