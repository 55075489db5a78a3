' Holds one account record and the links to its related rows. An instance starts with default
' values, an argument list or a copy of a schema row. AccountType and ModifiedBy are loaded once,
' on first read, through facades keyed by the ID fields, and then kept. Accruals and Annuals run a
' new query on every read, filtered by m_AccountID, and store the result in the proxy fields. The
' RemoveAll and UpdateAll methods work only on those stored lists, so a list must be read or set
' before them. Save, Delete and Update only raise events, so the account row is written by
' whatever handlers are attached.
Imports System
Imports System.Text

Namespace Common
Namespace Business

''' <summary>
''' Binary serialization covers every field, including the cached related objects and lists, so
''' those types must be serializable as well.
''' </summary>
<Serializable()> _
Public Class Account
#Region " Class Members "

    ''' <summary>
    ''' An ID of -1 stops both lazy loads, which only query for IDs above zero. Accruals and Annuals
    ''' still query with it, for example "[AccountID]=-1".
    ''' </summary>
    Private m_AccountID As Integer = -1
    Private m_AccountTypeID As Integer = -1
    Private m_Active As Boolean = False
    Private m_AlphaPart As String = "--"
    Private m_DateStamp As DateTime = #1/1/2007 12:00:00 AM#
    Private m_IntegerPart As Double = 0
    Private m_IsValid As Boolean = False
    Private m_LastModified As DateTime = #1/1/2007 12:00:00 AM#
    Private m_ModifiedByUserID As Integer = 0
    Private m_Name As String = "--"
    Private m_Number As String = "--"
    Private m_OpeningBalance As Double = 0
    ''' <summary>
    ''' Cached by the lazy loads or by the setters. Later changes to AccountTypeID or
    ''' ModifiedByUserID do not clear these, so an object cached earlier stays.
    ''' </summary>
    Private m_AccountType As AccountType
    Private m_ModifiedBy As User
    ''' <summary>
    ''' Hold the list last fetched or assigned. RemoveAll and UpdateAll iterate these lists, so
    ''' setting one to Nothing makes those calls throw.
    ''' </summary>
    Private m_AccrualProxy As List(Of Accrual) = Nothing
    Private m_AnnualProxy As List(Of Annual) = Nothing

#End Region

#Region " Constructors "

    ''' <summary>
    ''' IDs stay at -1 and both lists start empty, so RemoveAllAccruals or UpdateAllAccruals does
    ''' nothing until a list is loaded.
    ''' </summary>
    Public Sub New()
        InitializeClass()

        m_AccrualProxy = New List(Of Accrual)
        m_AnnualProxy = New List(Of Annual)
    End Sub

    ''' <summary>
    ''' Arguments are positional and several share a type, so swapping two Integers or two Strings
    ''' compiles and stores the wrong values. Related objects are left unset, to be loaded later.
    ''' </summary>
    Public Sub New(ByVal AccountID As Integer, ByVal AccountTypeID As Integer, ByVal Active As Boolean, ByVal AlphaPart As String, ByVal DateStamp As DateTime, ByVal IntegerPart As Double, ByVal IsValid As Boolean, ByVal LastModified As DateTime, ByVal ModifiedByUserID As Integer, ByVal Name As String, ByVal Number As String, ByVal OpeningBalance As Double)
        m_AccountID = AccountID
        m_AccountTypeID = AccountTypeID
        m_Active = Active
        m_AlphaPart = AlphaPart
        m_DateStamp = DateStamp
        m_IntegerPart = IntegerPart
        m_IsValid = IsValid
        m_LastModified = LastModified
        m_ModifiedByUserID = ModifiedByUserID
        m_Name = Name
        m_Number = Number
        m_OpeningBalance = OpeningBalance

        m_AccrualProxy = New List(Of Accrual)
        m_AnnualProxy = New List(Of Annual)
    End Sub

    ''' <summary>
    ''' Copies each column value into a field. The row is not kept, so later edits to the row do not
    ''' reach this object.
    ''' </summary>
    Public Sub New(ByVal row As Schema.AccountRow)
        m_AccountID = row.AccountID
        m_AccountTypeID = row.AccountTypeID
        m_Active = row.Active
        m_AlphaPart = row.AlphaPart
        m_DateStamp = row.DateStamp
        m_IntegerPart = row.IntegerPart
        m_IsValid = row.IsValid
        m_LastModified = row.LastModified
        m_ModifiedByUserID = row.ModifiedByUserID
        m_Name = row.Name
        m_Number = row.Number
        m_OpeningBalance = row.OpeningBalance

        m_AccrualProxy = New List(Of Accrual)
        m_AnnualProxy = New List(Of Annual)
    End Sub

#End Region

#Region " Public Properties "

    Public Property AccountID() As Integer
        Get
            Return m_AccountID
        End Get
        Set(ByVal Value As Integer)
            m_AccountID = Value
        End Set
    End Property

    Public Property AccountTypeID() As Integer
        Get
            Return m_AccountTypeID
        End Get
        Set(ByVal Value As Integer)
            m_AccountTypeID = Value
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Return m_Active
        End Get
        Set(ByVal Value As Boolean)
            m_Active = Value
        End Set
    End Property

    Public Property AlphaPart() As String
        Get
            Return m_AlphaPart
        End Get
        Set(ByVal Value As String)
            m_AlphaPart = Value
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

    Public Property IntegerPart() As Double
        Get
            Return m_IntegerPart
        End Get
        Set(ByVal Value As Double)
            m_IntegerPart = Value
        End Set
    End Property

    Public Property IsValid() As Boolean
        Get
            Return m_IsValid
        End Get
        Set(ByVal Value As Boolean)
            m_IsValid = Value
        End Set
    End Property

    Public Property LastModified() As DateTime
        Get
            Return m_LastModified
        End Get
        Set(ByVal Value As DateTime)
            m_LastModified = Value
        End Set
    End Property

    Public Property ModifiedByUserID() As Integer
        Get
            Return m_ModifiedByUserID
        End Get
        Set(ByVal Value As Integer)
            m_ModifiedByUserID = Value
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

    Public Property OpeningBalance() As Double
        Get
            Return m_OpeningBalance
        End Get
        Set(ByVal Value As Double)
            m_OpeningBalance = Value
        End Set
    End Property

    Public Property AccountType() As AccountType
        Get
            ' With AccountTypeID at or below zero this stays Nothing, and every Get repeats the
            ' check. With a positive ID that matches no row, it stays Nothing too.
            If (m_AccountType Is Nothing) Then
                LazyLoadAccountType()
            End If
            Return m_AccountType
        End Get
        Set(ByVal Value As AccountType)
            ' Setting the object does not change m_AccountTypeID, so the ID and the cached object
            ' can refer to different rows.
            m_AccountType = Value
        End Set
    End Property

    'NOTE: This is a lazy load!
    'You must Set ModifiedByUserID to a valid integer to 
    'Get the associated ModifiedBy
    Public Property ModifiedBy() As User
        Get
            ' Same rule as AccountType: a non-positive ModifiedByUserID yields Nothing, and an
            ' unmatched positive ID yields Nothing too.
            If (m_ModifiedBy Is Nothing) Then
                LazyLoadModifiedBy()
            End If
            Return m_ModifiedBy
        End Get
        Set(ByVal Value As User)
            m_ModifiedBy = Value
        End Set
    End Property

#End Region

#Region " Public Collections "

    ''' <summary>
    ''' Each Get queries again and replaces the proxy; with AccountID 12 the filter is
    ''' "[AccountID]=12". The setter only replaces the proxy and writes nothing to the database.
    ''' </summary>
    Public Property Accruals() As List(Of Accrual)
        Get
            Dim fac As New Database.AccrualFacade
            Dim WhereSQL As String = "[AccountID]=" & m_AccountID.ToString
            m_AccrualProxy = fac.GetAccrualListWhere(WhereSQL)
            Return m_AccrualProxy
        End Get
        Set(ByVal value As List(Of Accrual))
            m_AccrualProxy = value
        End Set
    End Property

    ''' <summary>
    ''' Works like Accruals, querying again and replacing the proxy on each Get.
    ''' </summary>
    Public Property Annuals() As List(Of Annual)
        Get
            Dim fac As New Database.AnnualFacade
            Dim WhereSQL As String = "[AccountID]=" & m_AccountID.ToString
            m_AnnualProxy = fac.GetAnnualListWhere(WhereSQL)
            Return m_AnnualProxy
        End Get
        Set(ByVal value As List(Of Annual))
            m_AnnualProxy = value
        End Set
    End Property

#End Region

#Region " Private Methods "

    Private Sub InitializeClass()
    End Sub

    ''' <summary>
    ''' Builds a bracketed ORDER BY term. For example, ("[Name]", "desc") gives "[Name] DESC", and
    ''' (" Name ", Nothing) gives "[Name] " with an empty direction. Outer brackets are stripped
    ''' once, so "[]" becomes empty and is rejected. Any bracket left inside the name, as in "A]B",
    ''' also throws.
    ''' </summary>
    Private Shared Function OrderByClause(ByVal ColumnName As String, ByVal Direction As String) As String
        Dim col As String = If(ColumnName, "").Trim()
        If col.Length >= 2 AndAlso col.StartsWith("[") AndAlso col.EndsWith("]") Then
            col = col.Substring(1, col.Length - 2)
        End If
        If col.Length = 0 OrElse col.IndexOfAny(New Char() {"["c, "]"c}) >= 0 Then
            Throw New ArgumentException("Invalid column name.", "ColumnName")
        End If
        ' Only "", ASC or DESC are accepted, in any letter case, after trimming.
        Dim dir As String = If(Direction, "").Trim().ToUpperInvariant()
        If dir <> "" AndAlso dir <> "ASC" AndAlso dir <> "DESC" Then
            Throw New ArgumentException("Invalid sort direction.", "ASC")
        End If
        Return "[" & col & "] " & dir
    End Function

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Appends the ORDER BY after the filter. For AccountID 7 with ("Name", "ASC") the text is
    ''' "[AccountID]=7 ORDER BY [Name] ASC". The proxy is then replaced, so later RemoveAll and
    ''' UpdateAll calls use this sorted list.
    ''' </summary>
    Public Function OrderAccrualsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Accrual)
        Dim fac As New Database.AccrualFacade
        Dim WhereSQL As String = ""
        WhereSQL = "[AccountID]=" & m_AccountID.ToString & " ORDER BY " & OrderByClause(ColumnName, ASC)
        m_AccrualProxy = fac.GetAccrualListWhere(WhereSQL)
        Return m_AccrualProxy
    End Function

    Public Function OrderAnnualsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Annual)
        Dim fac As New Database.AnnualFacade
        Dim WhereSQL As String = ""
        WhereSQL = "[AccountID]=" & m_AccountID.ToString & " ORDER BY " & OrderByClause(ColumnName, ASC)
        m_AnnualProxy = fac.GetAnnualListWhere(WhereSQL)
        Return m_AnnualProxy
    End Function

    Public Event Create As AccountEventHandler
    ''' <summary>
    ''' With no handler attached, RaiseEvent does nothing and nothing is saved. The event arguments
    ''' carry this instance.
    ''' </summary>
    Public Sub Save()
        RaiseEvent Create(Me, New AccountEventArgs(Me))
    End Sub

    Public Event Remove As AccountEventHandler
    Public Sub Delete()
        RaiseEvent Remove(Me, New AccountEventArgs(Me))
    End Sub

    Public Event Edit As AccountEventHandler
    Public Sub Update()
        RaiseEvent Edit(Me, New AccountEventArgs(Me))
    End Sub

    ''' <summary>
    ''' Has the (sender, e) shape of an event handler, so it can be attached to an event that
    ''' supplies AccrualEventArgs. It inserts the accrual carried in e.
    ''' </summary>
    Public Sub CreateAccrual(ByVal sender As Object, ByVal e As AccrualEventArgs)
        Dim fac As New Database.AccrualFacade
        fac.InsertAccrual(e.Accrual())
    End Sub

    ''' <summary>
    ''' Deletes by AccrualID only. The object stays in m_AccrualProxy.
    ''' </summary>
    Public Sub RemoveAccrual(ByVal o As Accrual)
        Dim fac As New Database.AccrualFacade
        fac.DeleteAccrual(o.AccrualID)
    End Sub

    ''' <summary>
    ''' Deletes every accrual in the stored list, which is the result of the last Accruals read, the
    ''' last OrderAccrualsBy call or the last setter value. RemoveAccrual does not change the list,
    ''' so iterating it with ForEach is not disturbed.
    ''' </summary>
    Public Sub RemoveAllAccruals()
        m_AccrualProxy.ForEach(AddressOf RemoveAccrual)
    End Sub

    Public Sub UpdateAccrual(ByVal o As Accrual)
        Dim fac As New Database.AccrualFacade
        fac.UpdateAccrual(o)
    End Sub

    ''' <summary>
    ''' Writes each accrual in the stored list back to the database. Items changed through a newer
    ''' Accruals read are in a different list and are not written.
    ''' </summary>
    Public Sub UpdateAllAccruals()
        m_AccrualProxy.ForEach(AddressOf UpdateAccrual)
    End Sub

    Public Sub CreateAnnual(ByVal sender As Object, ByVal e As AnnualEventArgs)
        Dim fac As New Database.AnnualFacade
        fac.InsertAnnual(e.Annual())
    End Sub

    Public Sub RemoveAnnual(ByVal o As Annual)
        Dim fac As New Database.AnnualFacade
        fac.DeleteAnnual(o.AnnualID)
    End Sub

    ''' <summary>
    ''' Same rule as RemoveAllAccruals, applied to the stored annual list.
    ''' </summary>
    Public Sub RemoveAllAnnuals()
        m_AnnualProxy.ForEach(AddressOf RemoveAnnual)
    End Sub

    Public Sub UpdateAnnual(ByVal o As Annual)
        Dim fac As New Database.AnnualFacade
        fac.UpdateAnnual(o)
    End Sub

    Public Sub UpdateAllAnnuals()
        m_AnnualProxy.ForEach(AddressOf UpdateAnnual)
    End Sub

    ''' <summary>
    ''' FirstOrDefault takes the first matching row, or Nothing when no row matches. A non-positive
    ''' ID skips the query and leaves the cache Nothing.
    ''' </summary>
    Private Sub LazyLoadAccountType()
        If (m_AccountTypeID > 0) Then
            Dim fac As New Database.AccountTypeFacade
            Dim WhereSQL As String = "[AccountTypeID]=" & m_AccountTypeID.ToString
            m_AccountType = System.Linq.Enumerable.FirstOrDefault(fac.GetAccountTypeListWhere(WhereSQL))
        End If
    End Sub

    Private Sub LazyLoadModifiedBy()
        If (m_ModifiedByUserID > 0) Then
            Dim fac As New Database.UserFacade
            Dim WhereSQL As String = "[UserID]=" & m_ModifiedByUserID.ToString
            m_ModifiedBy = System.Linq.Enumerable.FirstOrDefault(fac.GetUserListWhere(WhereSQL))
        End If
    End Sub

    ''' <summary>
    ''' Output looks like "AccountID=5::AccountTypeID=2::...::OpeningBalance=0::", with a trailing
    ''' separator. If AlphaPart, Name or Number is Nothing, calling .ToString on it throws, and the
    ''' Catch returns "".
    ''' </summary>
    Public Overrides Function ToString() As String
        Try
            Dim sb As New StringBuilder
            sb.Append("AccountID=" & AccountID.ToString & "::")
            sb.Append("AccountTypeID=" & AccountTypeID.ToString & "::")
            sb.Append("Active=" & Active.ToString & "::")
            sb.Append("AlphaPart=" & AlphaPart.ToString & "::")
            sb.Append("DateStamp=" & DateStamp.ToString & "::")
            sb.Append("IntegerPart=" & IntegerPart.ToString & "::")
            sb.Append("IsValid=" & IsValid.ToString & "::")
            sb.Append("LastModified=" & LastModified.ToString & "::")
            sb.Append("ModifiedByUserID=" & ModifiedByUserID.ToString & "::")
            sb.Append("Name=" & Name.ToString & "::")
            sb.Append("Number=" & Number.ToString & "::")
            sb.Append("OpeningBalance=" & OpeningBalance.ToString & "::")
            Return sb.ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

End Class

End Namespace
End Namespace
