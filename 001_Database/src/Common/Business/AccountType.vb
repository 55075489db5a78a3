' Wraps one account type row, an ID and a name, and reaches the Account table through
' Database.AccountFacade. Reading Accounts or calling OrderAccountsBy queries accounts by this
' type's ID and stores the result in m_AccountProxy. RemoveAllAccounts and UpdateAllAccounts then
' walk that stored list, so one of those reads should come first or they walk the empty list the
' constructors set, or whatever was assigned through the setter. Save, Delete and Update write
' nothing themselves; they raise Create, Remove or Edit and leave persistence to the attached
' handlers.
Option Strict On
Option Explicit On
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Common.Business

#Region " AccountType "

''' <summary>
''' An object representation of the AccountType table in the Accrued01 database.
''' </summary>
<Serializable()> _
Public Class AccountType

#Region " Constructors "

    Public Sub New()
        MyBase.New()

        InitializeClass()

        ' All three constructors replace the field's Nothing default with an empty list, so
        ' RemoveAllAccounts and UpdateAllAccounts do nothing, rather than throw, before any load.
        m_AccountProxy = New List(Of Account)
    End Sub

    Public Sub New(ByVal AccountTypeID As Int32, ByVal Name As String)
        MyBase.New()
        m_AccountTypeID = AccountTypeID
        m_Name = Name
        m_AccountProxy = New List(Of Account)
    End Sub

    '''<summary>
    ''' This constructor will initialize a AccountType object from a AccountType table DataRow.
    '''</summary>
    Public Sub New(ByVal row As Schema.AccountTypeRow)
        MyBase.New()
        m_AccountTypeID = row.AccountTypeID

        m_Name = row.Name

        m_AccountProxy = New List(Of Account)
    End Sub

#End Region

#Region " Public Properties "

    Public Property AccountTypeID() As Int32
        Get
            Return m_AccountTypeID
        End Get
        Set(ByVal value As Int32)
            m_AccountTypeID = value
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
    ''' <summary>
    ''' The -1 and "--" defaults stay until a constructor or setter replaces them; reading Accounts
    ''' with ID -1 still queries, as "[AccountTypeID]=-1".
    ''' </summary>
    Private m_AccountTypeID As Int32 = -1
    Private m_Name As String = "--"
    Private m_AccountProxy As List(Of Account) = Nothing

#End Region

#Region " Public LazyLoad Properties "
    '####################################################################
    '#  Accounts() As List(Of Account) 
    '####################################################################
    Public Property Accounts() As List(Of Account)
        Get
            ' The getter queries on every read and overwrites the stored list, so a list assigned
            ' through the setter is replaced on the next read; for ID 3 the filter is
            ' "[AccountTypeID]=3".
            Dim fac As New Database.AccountFacade
            Dim where As String = "[AccountTypeID]=" + m_AccountTypeID.ToString
            m_AccountProxy = fac.GetAccountListWhere(where)
            Return m_AccountProxy
        End Get
        Set(ByVal value As List(Of Account))
            m_AccountProxy = value
        End Set
    End Property

#End Region

#Region " Events "

    Public Event Create As AccountTypeEventHandler

    Public Event Remove As AccountTypeEventHandler

    Public Event Edit As AccountTypeEventHandler

#End Region

#Region " Private Methods "

    Private Sub InitializeClass()

    End Sub

#End Region

#Region " Shared Methods "

    Public Function OrderAccountsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Account)
        Dim fac As New Database.AccountFacade
        Dim where As String = ""
        ' Every character except word characters, square brackets and dots is removed, so "[Name]"
        ' or "dbo.Account.Name" pass through while "Name; x" becomes "Namex"; Nothing becomes an
        ' empty name.
        ColumnName = Regex.Replace(If(ColumnName, ""), "[^\w\[\]\.]", "")
        Dim direction As String = If(ASC, "").Trim()
        ' Only "ASC" or "DESC" in any letter case survives after trimming, so " desc " is kept as
        ' "desc" and "up" becomes empty, which leaves the database's default ascending order.
        If Not String.Equals(direction, "ASC", StringComparison.OrdinalIgnoreCase) AndAlso Not String.Equals(direction, "DESC", StringComparison.OrdinalIgnoreCase) Then
            direction = ""
        End If
        ASC = direction
        ' For ID 3, column "Name" and "DESC" this builds "[AccountTypeID]=3 ORDER BY Name DESC",
        ' and the sorted list also replaces the stored proxy.
        where = "[AccountTypeID]=" + m_AccountTypeID.ToString + " ORDER BY " + ColumnName + " " + ASC
        m_AccountProxy = fac.GetAccountListWhere(where)
        Return m_AccountProxy
    End Function

    Public Sub Save()
        RaiseEvent Create(Me, New AccountTypeEventArgs(Me))
    End Sub

    Public Sub Delete()
        RaiseEvent Remove(Me, New AccountTypeEventArgs(Me))
    End Sub

    Public Sub Update()
        RaiseEvent Edit(Me, New AccountTypeEventArgs(Me))
    End Sub
#End Region

#Region " Event Methods "

    ''' <summary>
    ''' Has the (sender, AccountEventArgs) handler shape and inserts the account carried in the
    ''' event arguments straight through the facade.
    ''' </summary>
    Public Sub CreateAccount(ByVal sender As Object, ByVal e As AccountEventArgs)
        'Bind My proxy to the persistence layer
        Dim fac As New Database.AccountFacade
        fac.InsertAccount(e.Account)
    End Sub

    ''' <summary>
    ''' Deletes by AccountID alone, so only the ID of the passed account matters.
    ''' </summary>
    Public Sub RemoveAccount(ByVal o As Account)
        'Bind My proxy to the persistence layer
        Dim fac As New Database.AccountFacade
        fac.DeleteAccount(o.AccountID)
    End Sub

    Public Sub RemoveAllAccounts()
        ' Issues one delete per account in the stored list but does not clear the list, which
        ' still holds the deleted accounts afterwards.
        m_AccountProxy.ForEach(AddressOf RemoveAccount)
    End Sub


    Public Sub UpdateAccount(ByVal o As Account)
        'Bind My proxy to the persistence layer
        Dim fac As New Database.AccountFacade
        fac.UpdateAccount(o)
    End Sub

    Public Sub UpdateAllAccounts()
        ' Sends one update per account in the stored list, writing each object's current in-memory
        ' values.
        m_AccountProxy.ForEach(AddressOf UpdateAccount)
    End Sub

#End Region

#Region " String "

    '''<summary>
    ''' Dumps the contents of the AccountType object in a "::" separated string.
    '''</summary>
    Public Overrides Function ToString() As String
        ' A Nothing name makes Name.ToString throw, and the Catch then returns an empty string;
        ' otherwise ID 3 named "Sick" gives "AccountTypeID=3::Name=Sick::".
        Try
            Dim aStringBuilder As StringBuilder = New StringBuilder()
            aStringBuilder.Append("AccountTypeID=" + AccountTypeID.ToString + "::")
            aStringBuilder.Append("Name=" + Name.ToString + "::")
            Return aStringBuilder.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

End Class

#End Region

End Namespace
