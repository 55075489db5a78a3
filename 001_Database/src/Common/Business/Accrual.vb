' Holds one accrual row: an account, an employee, a start and end date, an amount taken, a comment
' and a timestamp. The Account and Employee properties fetch their related rows through the
' database facades on first read and keep them, while AccountID and EmployeeID only decide what
' that first read loads. Save, Delete and Update write nothing; they raise Create, Remove or Edit
' with the object wrapped in AccrualEventArgs, leaving the work to attached handlers.
Option Strict On
Option Explicit On
Imports System.Text

Namespace Common.Business

#Region " Accrual "

'''<summary>
''' An object representation of the Accrual table in the Accrued01 database.
'''</summary>
<Serializable()> _
Public Class Accrual

#Region " Constructors "

	Public Sub New()
        MyBase.New()

		InitializeClass()

	End Sub

    ''' <summary>
    ''' Copies every value as given with no range or date-order checks, so an EndDate before
    ''' StartDate or a negative Taken is stored unchanged.
    ''' </summary>
    Public Sub New(ByVal AccrualID As Int32, ByVal AccountID As Int32, ByVal Comment As String, ByVal DateStamp As DateTime, ByVal EmployeeID As Int32, ByVal EndDate As DateTime, ByVal StartDate As DateTime, ByVal Taken As Double)
        MyBase.New()
        m_AccrualID = AccrualID
        m_AccountID = AccountID
        m_Comment = Comment
        m_DateStamp = DateStamp
        m_EmployeeID = EmployeeID
        m_EndDate = EndDate
        m_StartDate = StartDate
        m_Taken = Taken
    End Sub

	'''<summary>
	''' This constructor will initialize a Accrual object from a Accrual table DataRow.
	'''</summary>
    Public Sub New(ByVal row As Schema.AccrualRow)
        MyBase.New()
        m_AccrualID = row.AccrualID

        m_AccountID = row.AccountID

        m_Comment = row.Comment

        m_DateStamp = row.DateStamp

        m_EmployeeID = row.EmployeeID

        m_EndDate = row.EndDate

        m_StartDate = row.StartDate

        m_Taken = row.Taken

    End Sub

#End Region

#Region " Public Properties "

    Public Property AccrualID() As Int32
        Get
            Return m_AccrualID
        End Get
        Set(ByVal value As Int32)
            m_AccrualID = value
        End Set
    End Property

    Public Property AccountID() As Int32
        Get
            Return m_AccountID
        End Get
        Set(ByVal value As Int32)
            m_AccountID = value
        End Set
    End Property

    Public Property Comment() As String
        Get
            Return m_Comment
        End Get
        Set(ByVal value As String)
            m_Comment = value
        End Set
    End Property

    Public Property DateStamp() As DateTime
        Get
            Return m_DateStamp
        End Get
        Set(ByVal value As DateTime)
            m_DateStamp = value
        End Set
    End Property

    Public Property EmployeeID() As Int32
        Get
            Return m_EmployeeID
        End Get
        Set(ByVal value As Int32)
            m_EmployeeID = value
        End Set
    End Property

    Public Property EndDate() As DateTime
        Get
            Return m_EndDate
        End Get
        Set(ByVal value As DateTime)
            m_EndDate = value
        End Set
    End Property

    Public Property StartDate() As DateTime
        Get
            Return m_StartDate
        End Get
        Set(ByVal value As DateTime)
            m_StartDate = value
        End Set
    End Property

    Public Property Taken() As Double
        Get
            Return m_Taken
        End Get
        Set(ByVal value As Double)
            m_Taken = value
        End Set
    End Property
    ''' <summary>
    ''' Like the other ID defaults, -1 fails the positive-ID test in the lazy loaders, so an unset
    ''' ID never reaches a query.
    ''' </summary>
    Private m_AccrualID As Int32 = -1
    ''' <summary>
    ''' A new Accrual refers to no account until set, so its Account property returns Nothing.
    ''' </summary>
    Private m_AccountID As Int32 = -1
    Private m_Comment As String = "--"
    ''' <summary>
    ''' The date fields share one fixed default until a constructor or setter supplies real values.
    ''' </summary>
    Private m_DateStamp As DateTime = #1/1/2007#
    ''' <summary>
    ''' With -1 here, Employee returns Nothing until a positive EmployeeID is set or an Employee is
    ''' assigned.
    ''' </summary>
    Private m_EmployeeID As Int32 = -1
    Private m_EndDate As DateTime = #1/1/2007#
    Private m_StartDate As DateTime = #1/1/2007#
    Private m_Taken As Double = 0.0

#End Region

#Region " LazyLoad Methods "

    '''<summary>
    ''' Gets the Account of this accrual, loading it on first use.
    '''</summary>
    '####################################################################
    '#  Account() As Account 
    '####################################################################
    Public Property Account() As Account
        Get
            ' Loads at most while m_Account is Nothing: a found account is kept for later reads,
            ' but an empty result leaves Nothing, so each later read queries again. Changing
            ' AccountID after a load does not reload, and assigning Account does not change
            ' AccountID.
            If m_Account Is Nothing Then LazyLoadAccount()
                Return m_Account
            End Get
            Set(ByVal value As Account)
                m_Account = value
        End Set
    End Property

    '''<summary>
    ''' Gets the Employee of this accrual, loading it on first use.
    '''</summary>
    '####################################################################
    '#  Employee() As Employee 
    '####################################################################
    Public Property Employee() As Employee
        Get
            ' Follows the same caching rule as Account: a found employee is kept, an empty result
            ' is retried on the next read, and later changes to EmployeeID do not reload it.
            If m_Employee Is Nothing Then LazyLoadEmployee()
                Return m_Employee
            End Get
            Set(ByVal value As Employee)
                m_Employee = value
        End Set
    End Property
    Private m_Account As Account = Nothing
    Private m_Employee As Employee = Nothing

#End Region

#Region " Events "

 	Public Event Create As AccrualEventHandler

    Public Event Remove As AccrualEventHandler

    Public Event Edit As AccrualEventHandler

#End Region

#Region " Private Methods "

    Private Sub InitializeClass()

    End Sub


#End Region

#Region " Shared Methods "

    Public Sub Save()
        RaiseEvent Create(Me, New AccrualEventArgs(Me))
    End Sub

    Public Sub Delete()
        RaiseEvent Remove(Me, New AccrualEventArgs(Me))
    End Sub

    Public Sub Update()
        RaiseEvent Edit(Me, New AccrualEventArgs(Me))
    End Sub

#End Region

 #Region " LazyLoad Methods "
    Private Sub LazyLoadAccount()
        ' Loads only for a positive ID and takes the first matching row. When no row matches,
        ' Account stays Nothing.
        If m_AccountID > 0 Then
            Dim fac As New Database.AccountFacade
            ' AccountID 12 gives the filter "[AccountID]=12".
            Dim where As String = "[AccountID]=" + m_AccountID.ToString
            ' FirstOrDefault returns Nothing for an empty list; if several rows matched, all but
            ' the first are dropped.
            m_Account = System.Linq.Enumerable.FirstOrDefault(fac.GetAccountListWhere(where))
        End If
    End Sub

    Private Sub LazyLoadEmployee()
        ' Zero or negative IDs skip the query, leaving m_Employee as it was, which is Nothing when
        ' called from the getter.
        If m_EmployeeID > 0 Then
            Dim fac As New Database.EmployeeFacade
            ' EmployeeID 7 gives the filter "[EmployeeID]=7", and the first matching employee is
            ' kept.
            Dim where As String = "[EmployeeID]=" + m_EmployeeID.ToString
            m_Employee = System.Linq.Enumerable.FirstOrDefault(fac.GetEmployeeListWhere(where))
        End If
    End Sub
#End Region

#Region " String "

    '''<summary>
    ''' Dumps the contents of the Accrual object in a "::" separated string.
    '''</summary>
    Public Overrides Function ToString() As String
        ' A Nothing Comment makes Comment.ToString throw, so the Catch returns an empty string
        ' rather than a partial dump; dates and Taken are formatted with the current culture.
        Try
            Dim aStringBuilder As StringBuilder = New StringBuilder()
            aStringBuilder.Append("AccrualID=" + AccrualID.ToString + "::")
            aStringBuilder.Append("AccountID=" + AccountID.ToString + "::")
            aStringBuilder.Append("Comment=" + Comment.ToString + "::")
            aStringBuilder.Append("DateStamp=" + DateStamp.ToString + "::")
            aStringBuilder.Append("EmployeeID=" + EmployeeID.ToString + "::")
            aStringBuilder.Append("EndDate=" + EndDate.ToString + "::")
            aStringBuilder.Append("StartDate=" + StartDate.ToString + "::")
            ' Taken 2.5 appends "Taken=2.5::", with a trailing "::" after the last field too.
            aStringBuilder.Append("Taken=" + Taken.ToString + "::")
            Return aStringBuilder.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

End Class

#End Region

End Namespace
