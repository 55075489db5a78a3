' Holds one application record that links an applicant to a department and a position. Its fields
' come from defaults, explicit values or a schema row. Each related object is loaded on first read
' through its database facade. Save, Delete and Update only raise events, and attached handlers
' such as Applicant.CreateApplication do the storage.
Option Explicit On
Imports System.Text

Namespace Common.Business
<Serializable()> _
Public Class Application

    'Wrapper of TypeSafe Strongly Typed ApplicationRow DataTable
    Private m_ApplicationID As Integer = -1
    ''' <summary>
    ''' Foreign keys default to 0, which the lazy loaders treat as no related row, so their getters
    ''' return Nothing.
    ''' </summary>
    Private m_ApplicantID As Integer = 0
    ''' <summary>
    ''' The DateStamp defaults to the fixed literal 1 January 2007, not the creation time as in
    ''' Applicant.
    ''' </summary>
    Private m_DateStamp As DateTime = #1/1/2007#
    Private m_DepartmentID As Integer = 0
    Private m_PositionID As Integer = 0

    'Foreign Key Object Properties (.NET Lazy Loaded)
    Private m_Applicant As Business.Applicant
    Private m_Department As Business.Department
    Private m_Position As Business.Position

#Region "Constructors"

    ''' <summary>
    ''' Only the field defaults apply here, so ApplicationID stays -1 and every related getter
    ''' returns Nothing.
    ''' </summary>
    Public Sub New()
        InitializeClass()
    End Sub

    ''' <summary>
    ''' Values are stored as given, with no checks, and related objects are left for lazy loading.
    ''' </summary>
    Public Sub New(ByVal ApplicationID As Integer, ByVal ApplicantID As Integer, ByVal DateStamp As DateTime, ByVal DepartmentID As Integer, ByVal PositionID As Integer)
        m_ApplicationID = ApplicationID
        m_ApplicantID = ApplicantID
        m_DateStamp = DateStamp
        m_DepartmentID = DepartmentID
        m_PositionID = PositionID
    End Sub

    ''' <summary>
    ''' Copies the five columns of the row; the row itself is not kept.
    ''' </summary>
    Public Sub New(ByVal row As Schema.ApplicationRow)
        m_ApplicationID = row.ApplicationID
        m_ApplicantID = row.ApplicantID
        m_DateStamp = row.DateStamp
        m_DepartmentID = row.DepartmentID
        m_PositionID = row.PositionID
    End Sub

#End Region

#Region "Public Properties"

    Public Property ApplicationID() As Integer
        Get
            Return m_ApplicationID
        End Get
        Set(ByVal Value As Integer)
            m_ApplicationID = Value
        End Set
    End Property

    Public Property ApplicantID() As Integer
        Get
            Return m_ApplicantID
        End Get
        Set(ByVal Value As Integer)
            m_ApplicantID = Value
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

    Public Property PositionID() As Integer
        Get
            Return m_PositionID
        End Get
        Set(ByVal Value As Integer)
            m_PositionID = Value
        End Set
    End Property

    ''' <summary>
    ''' On first read with ApplicantID 3, LazyLoadApplicant fetches a new Applicant through its
    ''' facade. It is a separate object from any Applicant the caller already holds, so changes to
    ''' one do not appear in the other.
    ''' </summary>
    Public Property Applicant() As Business.Applicant
        Get
            If m_Applicant Is Nothing Then
                LazyLoadApplicant()
            End If
            Return m_Applicant
        End Get
        Set(ByVal Value As Business.Applicant)
            m_Applicant = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads in the same way, keyed on DepartmentID. Changing the ID later does not clear an object
    ''' already loaded.
    ''' </summary>
    Public Property Department() As Business.Department
        Get
            If m_Department Is Nothing Then
                LazyLoadDepartment()
            End If
            Return m_Department
        End Get
        Set(ByVal Value As Business.Department)
            m_Department = Value
        End Set
    End Property

    Public Property Position() As Business.Position
        Get
            If m_Position Is Nothing Then
                LazyLoadPosition()
            End If
            Return m_Position
        End Get
        Set(ByVal Value As Business.Position)
            m_Position = Value
        End Set
    End Property

#End Region

#Region "Custom Events"

    'CRUD Events
    Public Event Create As ApplicationEventHandler
    Public Event Remove As ApplicationEventHandler
    Public Event Edit As ApplicationEventHandler

#End Region

#Region "Class Methods"

    ' Any initialization
    Private Sub InitializeClass()
    End Sub

    'Save Application
    Public Sub Save()
        ' Applicant.CreateApplication can be attached to this event with AddHandler, and then it
        ' inserts this instance.
        RaiseEvent Create(Me, New ApplicationEventArgs(Me))
    End Sub

    'Delete Application
    Public Sub Delete()
        RaiseEvent Remove(Me, New ApplicationEventArgs(Me))
    End Sub

    'Update Application
    Public Sub Update()
        RaiseEvent Edit(Me, New ApplicationEventArgs(Me))
    End Sub

#Region "LazyLoad Methods"

    ''' <summary>
    ''' Loads only for an ID above 0 and takes the first match. When there is no match, m_Applicant
    ''' stays Nothing and the next read queries again.
    ''' </summary>
    Private Sub LazyLoadApplicant()
        ' Load Business Instance if corresponding FK is present
        If m_ApplicantID > 0 Then
            Dim facade As Database.ApplicantFacade = New Database.ApplicantFacade()
            Dim qualifier As String = "[ApplicantID]=" + m_ApplicantID.ToString()
            m_Applicant = System.Linq.Enumerable.FirstOrDefault(facade.GetApplicantListWhere(qualifier))
        End If
    End Sub

    Private Sub LazyLoadDepartment()
        ' Load Business Instance if corresponding FK is present
        If m_DepartmentID > 0 Then
            Dim facade As Database.DepartmentFacade = New Database.DepartmentFacade()
            Dim qualifier As String = "[DepartmentID]=" + m_DepartmentID.ToString()
            m_Department = System.Linq.Enumerable.FirstOrDefault(facade.GetDepartmentListWhere(qualifier))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, keyed on PositionID.
    ''' </summary>
    Private Sub LazyLoadPosition()
        ' Load Business Instance if corresponding FK is present
        If m_PositionID > 0 Then
            Dim facade As Database.PositionFacade = New Database.PositionFacade()
            Dim qualifier As String = "[PositionID]=" + m_PositionID.ToString()
            m_Position = System.Linq.Enumerable.FirstOrDefault(facade.GetPositionListWhere(qualifier))
        End If
    End Sub

#End Region

    ' Allows the Business to be displayed as String in Debugger & ListBox controls
    Public Overrides Function ToString() As String
        ' Every value here is an Integer or a DateTime, so the Catch is rarely reached. Dates use
        ' the current culture.
        Try
            Dim s As StringBuilder = New StringBuilder()

            s.Append("ApplicationID=" + ApplicationID.ToString() + "::")
            s.Append("ApplicantID=" + ApplicantID.ToString() + "::")
            s.Append("DateStamp=" + DateStamp.ToString() + "::")
            s.Append("DepartmentID=" + DepartmentID.ToString() + "::")
            s.Append("PositionID=" + PositionID.ToString() + "::")

            Return s.ToString()

        Catch ex As Exception
            'Trap error here
        End Try
        ' Reached only after a caught exception, and it returns an empty string instead of a
        ' partial one.
        Return ""
    End Function

#End Region

End Class
End Namespace
