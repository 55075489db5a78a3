' Holds one annual row tying an account and an employee to a value, a residual and a timestamp.
' The Account and Employee properties fetch their related rows through the database facades on
' first read and keep them, with AccountID and EmployeeID only deciding what that first read
' loads. Save, Delete and Update raise Create, Remove or Edit carrying the object in
' AnnualEventArgs and write nothing themselves, so attached handlers do the persistence.
Option Strict On
Option Explicit On
Imports System.Text

Namespace Common.Business

#Region " Annual "

'''<summary>
''' An object representation of the Annual table in the Accrued01 database.
'''</summary>
<Serializable()> _
Public Class Annual

#Region " Constructors "

	Public Sub New()
        MyBase.New()

		InitializeClass()

	End Sub

    ''' <summary>
    ''' Copies every value as given with no checks, so any residual, value or ID is accepted.
    ''' </summary>
    Public Sub New(ByVal AnnualID As Int32, ByVal AccountID As Int32, ByVal DateStamp As DateTime, ByVal EmployeeID As Int32, ByVal Residual As Double, ByVal Value As Double)
        MyBase.New()
        m_AnnualID = AnnualID
        m_AccountID = AccountID
        m_DateStamp = DateStamp
        m_EmployeeID = EmployeeID
        m_Residual = Residual
        m_Value = Value
    End Sub

	'''<summary>
	''' This constructor will initialize a Annual object from a Annual table DataRow.
	'''</summary>
    Public Sub New(ByVal row As Schema.AnnualRow)
        MyBase.New()
        m_AnnualID = row.AnnualID

        m_AccountID = row.AccountID

        m_DateStamp = row.DateStamp

        m_EmployeeID = row.EmployeeID

        m_Residual = row.Residual

        m_Value = row.Value

    End Sub

#End Region

#Region " Public Properties "

    Public Property AnnualID() As Int32
        Get
            Return m_AnnualID
        End Get
        Set(ByVal value As Int32)
            m_AnnualID = value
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

    Public Property Residual() As Double
        Get
            Return m_Residual
        End Get
        Set(ByVal value As Double)
            m_Residual = value
        End Set
    End Property

    Public Property Value() As Double
        Get
            Return m_Value
        End Get
        Set(ByVal value As Double)
            m_Value = value
        End Set
    End Property
    ''' <summary>
    ''' -1 fails the positive-ID test in LazyLoadAccount and LazyLoadEmployee, so an unset ID never
    ''' reaches a query.
    ''' </summary>
    Private m_AnnualID As Int32 = -1
    ''' <summary>
    ''' A new Annual refers to no account until set, so its Account property returns Nothing.
    ''' </summary>
    Private m_AccountID As Int32 = -1
    ''' <summary>
    ''' Now is read when each instance is built, so the parameterless constructor stamps the current
    ''' local time, which the other constructors then overwrite.
    ''' </summary>
    Private m_DateStamp As DateTime = Now
    ''' <summary>
    ''' This default is 0 rather than -1, but the loader's positive-ID test treats both alike, so
    ''' Employee still returns Nothing until a positive ID is set.
    ''' </summary>
    Private m_EmployeeID As Int32 = 0
    Private m_Residual As Double = 0.0
    Private m_Value As Double = 0.0

#End Region

#Region " LazyLoad Methods "

    '''<summary>
    ''' Gets the Account of this annual record, loading it on first use.
    '''</summary>
    '####################################################################
    '#  Account() As Account 
    '####################################################################
    Public Property Account() As Account
        Get
            ' Loads only while m_Account is Nothing: a found account is kept, an empty result is
            ' retried on the next read, and changing AccountID after a load does not refresh it.
            If m_Account Is Nothing Then LazyLoadAccount()
                Return m_Account
            End Get
            Set(ByVal value As Account)
                m_Account = value
        End Set
    End Property

    '''<summary>
    ''' Gets the Employee of this annual record, loading it on first use.
    '''</summary>
    '####################################################################
    '#  Employee() As Employee 
    '####################################################################
    Public Property Employee() As Employee
        Get
            ' Uses the same rule for the employee; assigning Employee neither changes EmployeeID
            ' nor is checked against it.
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

 	Public Event Create As AnnualEventHandler

    Public Event Remove As AnnualEventHandler

    Public Event Edit As AnnualEventHandler

#End Region

#Region " Private Methods "

    Private Sub InitializeClass()

    End Sub


#End Region

#Region " Shared Methods "

    Public Sub Save()
        RaiseEvent Create(Me, New AnnualEventArgs(Me))
    End Sub

    Public Sub Delete()
        RaiseEvent Remove(Me, New AnnualEventArgs(Me))
    End Sub

    Public Sub Update()
        RaiseEvent Edit(Me, New AnnualEventArgs(Me))
    End Sub

#End Region

 #Region " LazyLoad Methods "
    Private Sub LazyLoadAccount()
        ' Loads only for a positive ID and takes the first match. If nothing matches, Account
        ' stays Nothing.
        If m_AccountID > 0 Then
            Dim fac As New Database.AccountFacade
            ' AccountID 4 gives the filter "[AccountID]=4".
            Dim where As String = "[AccountID]=" + m_AccountID.ToString
            ' FirstOrDefault yields Nothing for an empty list and ignores any matches after the
            ' first.
            m_Account = System.Linq.Enumerable.FirstOrDefault(fac.GetAccountListWhere(where))
        End If
    End Sub

    Private Sub LazyLoadEmployee()
        ' Zero, the default here, and negative IDs skip the query entirely.
        If m_EmployeeID > 0 Then
            Dim fac As New Database.EmployeeFacade
            ' EmployeeID 9 gives the filter "[EmployeeID]=9", and only the first match is kept.
            Dim where As String = "[EmployeeID]=" + m_EmployeeID.ToString
            m_Employee = System.Linq.Enumerable.FirstOrDefault(fac.GetEmployeeListWhere(where))
        End If
    End Sub
#End Region

#Region " String "

    '''<summary>
    ''' Dumps the contents of the Annual object in a "::" separated string.
    '''</summary>
    Public Overrides Function ToString() As String
        ' Every field is a number or date, formatted with the current culture, so a residual of
        ' 1.5 may appear as "1,5" under some locales.
        Try
            Dim aStringBuilder As StringBuilder = New StringBuilder()
            aStringBuilder.Append("AnnualID=" + AnnualID.ToString + "::")
            aStringBuilder.Append("AccountID=" + AccountID.ToString + "::")
            aStringBuilder.Append("DateStamp=" + DateStamp.ToString + "::")
            aStringBuilder.Append("EmployeeID=" + EmployeeID.ToString + "::")
            aStringBuilder.Append("Residual=" + Residual.ToString + "::")
            ' Value 10.0 appends "Value=10::", since a whole Double prints without decimals.
            aStringBuilder.Append("Value=" + Value.ToString + "::")
            Return aStringBuilder.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

End Class

#End Region

End Namespace
