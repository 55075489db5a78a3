Namespace Common.Business

''' <summary>
''' This object represents the properties and methods of a User.
''' </summary>
<Serializable()> _
Public Class User

#Region "Member Variables"

    Private m_UserID As Integer = -1
    Private m_DateStamp As DateTime = #1/1/2007#
    Private m_IsDisabled As Boolean = False
    Private m_Name As String = "--"
    Private m_PermissionID As Integer = 0
    Private m_RoleID As Integer = 0

    Private m_Permission As Permission
    Private m_Role As Role

    ''' <summary>
    ''' The constructors always replace these with empty lists. On a new User, the RemoveAll and
    ''' UpdateAll methods therefore touch nothing until Logins, Logs or an OrderBy method has been
    ''' read.
    ''' </summary>
    Private m_LoginProxy As List(Of Login) = Nothing
    Private m_LogProxy As List(Of Log) = Nothing

#End Region

#Region "Constructors"

    Public Sub New()
        ' Nothing for now.
        InitializeClass()
        m_LoginProxy = New List(Of Login)()
        m_LogProxy = New List(Of Log)()

    End Sub

    Public Sub New(ByVal UserID As Integer, ByVal DateStamp As DateTime, ByVal IsDisabled As Boolean, ByVal Name As String, ByVal PermissionID As Integer, ByVal RoleID As Integer)
        m_UserID = UserID
        m_DateStamp = DateStamp
        m_IsDisabled = IsDisabled
        m_Name = Name
        m_PermissionID = PermissionID
        m_RoleID = RoleID

        'Replace null reference with empty list of child type
        m_LoginProxy = New List(Of Login)()
        m_LogProxy = New List(Of Log)()

    End Sub

    Public Sub New(ByVal row As Schema.UserRow)
        m_UserID = row.UserID
        m_DateStamp = row.DateStamp
        m_IsDisabled = row.IsDisabled
        m_Name = row.Name
        m_PermissionID = row.PermissionID
        m_RoleID = row.RoleID

        'Replace null reference with empty list of child type
        m_LoginProxy = New List(Of Login)()
        m_LogProxy = New List(Of Log)()

    End Sub

#End Region

#Region "Public Properties"
    Public Property UserID() As Integer
        Get
            Return m_UserID
        End Get
        Set(ByVal Value As Integer)
            m_UserID = Value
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

    Public Property IsDisabled() As Boolean
        Get
            Return m_IsDisabled
        End Get
        Set(ByVal Value As Boolean)
            m_IsDisabled = Value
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

    Public Property PermissionID() As Integer
        Get
            Return m_PermissionID
        End Get
        Set(ByVal Value As Integer)
            m_PermissionID = Value
        End Set
    End Property

    Public Property RoleID() As Integer
        Get
            Return m_RoleID
        End Get
        Set(ByVal Value As Integer)
            m_RoleID = Value
        End Set
    End Property


    ''' <summary>
    ''' Cached after the first load. Changing PermissionID later does not reload it, and a
    ''' PermissionID of 0 or less leaves it Nothing.
    ''' </summary>
    Public Property Permission() As Permission
        Get
            If m_Permission Is Nothing Then
                LazyLoadPermission()
            End If
            Return m_Permission
        End Get
        Set(ByVal Value As Permission)
            m_Permission = Value
        End Set
    End Property

    Public Property Role() As Role
        Get
            If m_Role Is Nothing Then
                LazyLoadRole()
            End If
            Return m_Role
        End Get
        Set(ByVal Value As Role)
            m_Role = Value
        End Set
    End Property

    'Load this only upon property access.
    Public Property Logins() As List(Of Login)
        Get
            'Instantiate a LoginFacade to get the list based on GetLoginListWhere.
            Dim facade As New Database.LoginFacade()

            'Need the contraints in string format.
            Dim strWhere As String = "[UserID]=" + m_UserID.ToString()

            'Property access only:  then Retrieve the bound list.
            m_LoginProxy = facade.GetLoginListWhere(strWhere)


            'Return the list for this object.
            Return m_LoginProxy
        End Get
        Set(ByVal Value As List(Of Login))
            ' The next read of Logins re-queries and overwrites whatever is assigned here. Until
            ' then, RemoveAllLogins and UpdateAllLogins act on this list. Assigning Nothing makes
            ' both of them throw until Logins is read again.
            m_LoginProxy = Value
        End Set
    End Property

    'Load this only upon property access.
    Public Property Logs() As List(Of Log)
        Get
            'Instantiate a LogFacade to get the list based on GetLogListWhere.
            Dim facade As New Database.LogFacade()

            'Need the contraints in string format.
            Dim strWhere As String = "[UserID]=" + m_UserID.ToString()

            'Property access only:  then Retrieve the bound list.
            m_LogProxy = facade.GetLogListWhere(strWhere)


            'Return the list for this object.
            Return m_LogProxy
        End Get
        Set(ByVal Value As List(Of Log))
            ' Same rules as the Logins setter: the next read of Logs overwrites this value, and
            ' Nothing makes RemoveAllLogs and UpdateAllLogs throw.
            m_LogProxy = Value
        End Set
    End Property

#End Region

#Region "Events"

    Public Event Create As UserEventHandler
    Public Event Remove As UserEventHandler
    Public Event Edit As UserEventHandler

#End Region

#Region "Private Functions and Methods"

    Private Sub InitializeClass()
        ' Add code here to instaniate member objects for your "has a" relationships
        ' If you code top to bottom, then these should be instaniated just 
        ' below your member variables.
    End Sub

    ' Child-list methods (one-to-many only)
    Public Function OrderLoginsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Login)
        ' This also replaces m_LoginProxy, so later RemoveAllLogins and UpdateAllLogins act on
        ' this sorted result.
        Dim facade As New Database.LoginFacade()
        Dim strWhere As String = ""

        'A little invalid characters injection protection.
        Dim strColumn As String = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^A-Za-z0-9_ ]", "")
        ' Any value other than DESC (trimmed, any case) sorts ascending, including Nothing. For
        ' example, " desc " gives DESC and "down" gives ASC.
        Dim strDirection As String = If(String.Equals(Trim(ASC), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
        ' The column is cut to letters, digits, "_" and space, then wrapped in brackets, so
        ' "Date]; x" becomes [Date x]. A Nothing or fully stripped name leaves "ORDER BY []". An
        ' unsaved user gives "[UserID]=-1".
        strWhere = "[UserID]=" + m_UserID.ToString() + " ORDER BY [" + strColumn + "] " + strDirection
        m_LoginProxy = facade.GetLoginListWhere(strWhere)
        Return m_LoginProxy
    End Function

    Public Function OrderLogsBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of Log)
        Dim facade As New Database.LogFacade()
        Dim strWhere As String = ""

        'A little invalid characters injection protection.
        Dim strColumn As String = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^A-Za-z0-9_ ]", "")
        Dim strDirection As String = If(String.Equals(Trim(ASC), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
        strWhere = "[UserID]=" + m_UserID.ToString() + " ORDER BY [" + strColumn + "] " + strDirection
        ' Same column filtering and direction rules as OrderLoginsBy. The sorted list replaces
        ' m_LogProxy.
        m_LogProxy = facade.GetLogListWhere(strWhere)
        Return m_LogProxy
    End Function

    ' Parent CRUD (Create, Read, Update, Delete) operations.
    Public Sub Save()
        'used for adding this object to the database
        RaiseEvent Create(Me, New UserEventArgs(Me))
    End Sub

    ''' <summary>
    ''' Raising Remove does not touch this user's Logins or Logs. RemoveAllLogins and RemoveAllLogs
    ''' are separate calls.
    ''' </summary>
    Public Sub Delete()
        'used for removing this object to the database
        RaiseEvent Remove(Me, New UserEventArgs(Me))
    End Sub

    Public Sub Update()
        'used for updating to the database
        RaiseEvent Edit(Me, New UserEventArgs(Me))
    End Sub

    'This handles all the create events fired from Login objects in 
    '   the m_LoginProxy collection.
    Public Sub CreateLogin(ByVal sender As Object, ByVal e As LoginEventArgs)
        'Instantiate a LoginFacade to insert the Login.
        Dim facade As New Database.LoginFacade()
        ' The signature matches the Login event handler, so this can be attached to a Login's
        ' Create event. The inserted Login is not added to m_LoginProxy.
        facade.InsertLogin(e.Login)

    End Sub

    'This removes a Login from the database.
    Public Sub RemoveLogin(ByVal o As Login)
        'Instantiate a LoginFacade to delete the Login.
        Dim facade As New Database.LoginFacade()
        ' Deletes by LoginID only. The Login stays in m_LoginProxy afterwards, so a second
        ' RemoveAllLogins deletes the same IDs again.
        facade.DeleteLogin(o.LoginID)

    End Sub

    'This ensures that all children are gone from their parent.
    Public Sub RemoveAllLogins()

        'For each element of the list (collection) the elements in the 
        '   m_LoginProxy are deleted from the database.
        m_LoginProxy.ForEach(AddressOf RemoveLogin)
    End Sub

    'This updates all the Login objects contained in their
    '   m_LoginProxy collection.
    Public Sub UpdateLogin(ByVal o As Login)
        'Instantiate a LoginFacade to update the Login.
        Dim facade As New Database.LoginFacade()
        ' UpdateAllLogins calls this for each item in m_LoginProxy, so only Logins fetched or
        ' assigned earlier are written.
        facade.UpdateLogin(o)

    End Sub

    'This updates all the Login objects in the m_LoginProxy collection.
    Public Sub UpdateAllLogins()

        'For each element of the list (collection) the elements in the 
        '   m_LoginProxy are updated by way of the database.
        m_LoginProxy.ForEach(AddressOf UpdateLogin)
    End Sub

    'This handles all the create events fired from Log objects in 
    '   the m_LogProxy collection.
    Public Sub CreateLog(ByVal sender As Object, ByVal e As LogEventArgs)
        'Instantiate a LogFacade to insert the Log.
        Dim facade As New Database.LogFacade()
        facade.InsertLog(e.Log)

    End Sub

    'This removes a Log from the database.
    Public Sub RemoveLog(ByVal o As Log)
        'Instantiate a LogFacade to delete the Log.
        Dim facade As New Database.LogFacade()
        ' Deletes by LogID only. The Log remains in m_LogProxy.
        facade.DeleteLog(o.LogID)

    End Sub

    'This ensures that all children are gone from their parent.
    Public Sub RemoveAllLogs()

        'For each element of the list (collection) the elements in the 
        '   m_LogProxy are deleted from the database.
        m_LogProxy.ForEach(AddressOf RemoveLog)
    End Sub

    'This updates all the Log objects contained in their
    '   m_LogProxy collection.
    Public Sub UpdateLog(ByVal o As Log)
        'Instantiate a LogFacade to update the Log.
        Dim facade As New Database.LogFacade()
        facade.UpdateLog(o)

    End Sub

    'This updates all the Log objects in the m_LogProxy collection.
    Public Sub UpdateAllLogs()

        'For each element of the list (collection) the elements in the 
        '   m_LogProxy are updated by way of the database.
        m_LogProxy.ForEach(AddressOf UpdateLog)
    End Sub

    ' Lazy load classes to avoid skeleton key trap
    Private Sub LazyLoadPermission()
        If (m_PermissionID > 0) Then
            Dim facade As New Database.PermissionFacade()
            Dim strWhere As String = "[PermissionID]=" + m_PermissionID.ToString()
            m_Permission = System.Linq.Enumerable.FirstOrDefault(facade.GetPermissionListWhere(strWhere))
        End If

    End Sub

    Private Sub LazyLoadRole()
        If (m_RoleID > 0) Then
            Dim facade As New Database.RoleFacade()
            Dim strWhere As String = "[RoleID]=" + m_RoleID.ToString()
            m_Role = System.Linq.Enumerable.FirstOrDefault(facade.GetRoleListWhere(strWhere))
        End If

    End Sub


#End Region

    ''' <summary>
    ''' If Name has been set to Nothing, Name.ToString() throws and the whole result is an empty
    ''' string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Try
            Dim objStringBuilder As New System.Text.StringBuilder()

            objStringBuilder.Append("UserID=" + UserID.ToString() + "::")
            objStringBuilder.Append("DateStamp=" + DateStamp.ToString() + "::")
            objStringBuilder.Append("IsDisabled=" + IsDisabled.ToString() + "::")
            objStringBuilder.Append("Name=" + Name.ToString() + "::")
            objStringBuilder.Append("PermissionID=" + PermissionID.ToString() + "::")
            objStringBuilder.Append("RoleID=" + RoleID.ToString() + "::")

            Return objStringBuilder.ToString()
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class


End Namespace
