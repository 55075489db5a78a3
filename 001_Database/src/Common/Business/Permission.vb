Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports System.Collections

Namespace Common.Business
    ''' <summary>
    ''' Business object for one named set of rights and the Users assigned to it. The Users list is
    ''' read fresh from the database on every get and on every OrderUsersBy call. RemoveAllUsers and
    ''' UpdateAllUsers act only on the list held at that moment.
    ''' </summary>
    <Serializable()> _
    Public Class Permission

        'member variables
        Private m_PermissionID As Integer = -1
        ''' <summary>
        ''' All five rights start as False, so a Permission made with the parameterless constructor
        ''' allows nothing until they are set.
        ''' </summary>
        Private m_AllowCreate As Boolean = False
        Private m_AllowDelete As Boolean = False
        Private m_AllowReports As Boolean = False
        Private m_AllowRetrieve As Boolean = False
        Private m_AllowUpdate As Boolean = False
        ''' <summary>
        ''' Until they are set, the ID is -1 and the Name is "--". With ID -1, Users queries
        ''' "[PermissionID]=-1".
        ''' </summary>
        Private m_Name As String = "--"

        Private m_UserProxy As List(Of User) = Nothing

        'constructors
        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the Permission
        ''' class.
        ''' </remarks>
        Public Sub New()
            Me.InitializeClass()
            ' An empty list here lets RemoveAllUsers and UpdateAllUsers run without error, and
            ' without effect, before Users is read.
            m_UserProxy = New List(Of User)
        End Sub


        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the Permission
        ''' class using the passed values.
        ''' </remarks>
        Public Sub New(ByVal PermissionID As Integer, ByVal AllowCreate As Boolean, ByVal AllowDelete As Boolean, ByVal AllowReports As Boolean, ByVal AllowRetrieve As Boolean, ByVal AllowUpdate As Boolean, ByVal Name As String)
            ' The five Booleans are positional in the order Create, Delete, Reports, Retrieve,
            ' Update. Swapping two of them at a call site still compiles and silently grants the
            ' wrong right.
            m_PermissionID = PermissionID
            m_AllowCreate = AllowCreate
            m_AllowDelete = AllowDelete
            m_AllowReports = AllowReports
            m_AllowRetrieve = AllowRetrieve
            m_AllowUpdate = AllowUpdate
            m_Name = Name
            m_UserProxy = New List(Of User)
        End Sub

        ''' <summary>
        ''' New
        ''' </summary>
        ''' <remarks>
        ''' Creates a new instance of the Permission
        ''' class using the values from a Schema.PermissionRow
        ''' </remarks>
        Public Sub New(ByVal row As Schema.PermissionRow)
            m_PermissionID = row.PermissionID
            ' The row columns map one to one onto the flags. A flag added to the class has to be
            ' added here as well as in the other constructor and in ToString.
            m_AllowCreate = row.AllowCreate
            m_AllowDelete = row.AllowDelete
            m_AllowReports = row.AllowReports
            m_AllowRetrieve = row.AllowRetrieve
            m_AllowUpdate = row.AllowUpdate
            m_Name = row.Name
            m_UserProxy = New List(Of User)
        End Sub

        ''' <summary>
        ''' PermissionID
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the PermissionID field.
        ''' </remarks>
        Public Property PermissionID() As Integer
            Get
                Return m_PermissionID
            End Get
            Set(ByVal value As Integer)
                m_PermissionID = value
            End Set
        End Property
        ''' <summary>
        ''' AllowCreate
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the AllowCreate field.
        ''' </remarks>
        Public Property AllowCreate() As Boolean
            Get
                Return m_AllowCreate
            End Get
            Set(ByVal value As Boolean)
                m_AllowCreate = value
            End Set
        End Property
        ''' <summary>
        ''' AllowDelete
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the AllowDelete field.
        ''' </remarks>
        Public Property AllowDelete() As Boolean
            Get
                Return m_AllowDelete
            End Get
            Set(ByVal value As Boolean)
                m_AllowDelete = value
            End Set
        End Property
        ''' <summary>
        ''' AllowReports
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the AllowReports field.
        ''' </remarks>
        Public Property AllowReports() As Boolean
            Get
                Return m_AllowReports
            End Get
            Set(ByVal value As Boolean)
                m_AllowReports = value
            End Set
        End Property
        ''' <summary>
        ''' AllowRetrieve
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the AllowRetrieve field.
        ''' </remarks>
        Public Property AllowRetrieve() As Boolean
            Get
                Return m_AllowRetrieve
            End Get
            Set(ByVal value As Boolean)
                m_AllowRetrieve = value
            End Set
        End Property
        ''' <summary>
        ''' AllowUpdate
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the AllowUpdate field.
        ''' </remarks>
        Public Property AllowUpdate() As Boolean
            Get
                Return m_AllowUpdate
            End Get
            Set(ByVal value As Boolean)
                m_AllowUpdate = value
            End Set
        End Property
        ''' <summary>
        ''' Name
        ''' </summary>
        ''' <remarks>
        ''' Gets or sets the value for the Name field.
        ''' </remarks>
        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
            End Set
        End Property

        ''' <summary>
        ''' Users
        ''' </summary>
        ''' <remarks>
        ''' Gets a List(Of User) of related Users.
        ''' </remarks>
        ''' <value>List(Of User)</value>
        ''' <returns>List(Of User)</returns>
        Public Property Users() As List(Of User)
            Get

                ' Each read runs a new query and overwrites the held list. A list given to the
                ' setter lasts only until the next get, so call UpdateAllUsers or RemoveAllUsers
                ' before reading Users again.
                Dim objUserFacade As New Database.UserFacade
                ' For PermissionID 4 the criteria is "[PermissionID]=4".
                Dim sCriteria As String = "[PermissionID]=" + m_PermissionID.ToString()

                m_UserProxy = objUserFacade.GetUserListWhere(sCriteria)
                Return m_UserProxy
            End Get
            Set(ByVal value As List(Of User))
                m_UserProxy = value
            End Set
        End Property

        ''' <summary>
        ''' Create
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' saved to the database.
        ''' </remarks>
        Public Event Create As PermissionEventHandler

        ''' <summary>
        ''' Remove
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' removed from the database.
        ''' </remarks>
        Public Event Remove As PermissionEventHandler

        ''' <summary>
        ''' Edit
        ''' </summary>
        ''' <remarks>
        ''' Raised when the object is ready to be 
        ''' edited in the database.
        ''' </remarks>
        Public Event Edit As PermissionEventHandler

        'private methods

        ''' <summary>
        ''' InitializeClass
        ''' </summary>
        ''' <remarks>
        ''' An empty method set up for any
        ''' initialization code that needs to be called.
        ''' </remarks>
        Private Sub InitializeClass()
        End Sub

        'public methods        

        ''' <summary>
        ''' OrderUsersBy
        ''' </summary>
        ''' <remarks>
        ''' Returns a Generic List of Users ordered by the column name specified.
        ''' </remarks>
        ''' <returns>List(Of User)</returns>
        Public Function OrderUsersBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of User)
            Dim objUserFacade As New Database.UserFacade
            Dim sCriteria As String = ""
            ' Both arguments are concatenated into the SQL text, so this check has to stay ahead
            ' of that step. It allows only letters, digits, underscores, square brackets, dots,
            ' commas and spaces, and Nothing counts as an empty string. ColumnName "[UserName]"
            ' with ASC "DESC" gives "[PermissionID]=4 ORDER BY [UserName] DESC".
            If Not Regex.IsMatch(If(ColumnName, ""), "^[\w\[\]\., ]*$") OrElse Not Regex.IsMatch(If(ASC, ""), "^[\w\[\]\., ]*$") Then
                Throw New ArgumentException("Invalid sort expression.")
            End If
            'This allows the user to specify multiple columns to sort by
            sCriteria += "[PermissionID]=" + m_PermissionID.ToString() + " ORDER BY " + ColumnName + " " + ASC

            ' The ordered result becomes the list used by the bulk update and delete methods.
            m_UserProxy = objUserFacade.GetUserListWhere(sCriteria)
            Return m_UserProxy
        End Function

        ''' <summary>
        ''' Save
        ''' </summary>
        ''' <remarks>
        ''' Raises the Create Event. 
        ''' </remarks>
        Public Sub Save()
            ' RaiseEvent does nothing when no handler is attached, so Save, Delete and Update only
            ' take effect once a handler has been added.
            RaiseEvent Create(Me, New PermissionEventArgs(Me))
        End Sub


        ''' <summary>
        ''' Delete
        ''' </summary>
        ''' <remarks>
        ''' Raises the Remove Event. 
        ''' </remarks>
        Public Sub Delete()

            RaiseEvent Remove(Me, New PermissionEventArgs(Me))
        End Sub


        ''' <summary>
        ''' Update
        ''' </summary>
        ''' <remarks>
        ''' Raises the Edit Event. 
        ''' </remarks>
        Public Sub Update()

            RaiseEvent Edit(Me, New PermissionEventArgs(Me))
        End Sub

        'COLLECTION RELATION METHODS


        ''' <summary>
        ''' CreateUser
        ''' </summary>
        ''' <remarks>
        ''' This handles the create event for 
        ''' a related User and inserts it into the database.
        ''' </remarks>
        Public Sub CreateUser(ByVal sender As Object, ByVal e As UserEventArgs)
            Dim objUserFacade As New Database.UserFacade
            ' Matches the event handler signature so it can be attached to a User's Create event.
            ' e.User is inserted as it is, and its PermissionID is not assigned here.
            objUserFacade.InsertUser(e.User)
        End Sub

        ''' <summary>
        ''' RemoveUser
        ''' </summary>
        ''' <remarks>
        ''' Deletes a related User from the database.
        ''' </remarks>
        Public Sub RemoveUser(ByVal o As User)
            'delete the record
            Dim objUserFacade As New Database.UserFacade
            ' This removes the User record itself by UserID, and does not just unlink it from this
            ' Permission.
            objUserFacade.DeleteUser(o.UserID)
        End Sub

        ''' <summary>
        ''' RemoveAllUsers
        ''' </summary>
        ''' <remarks>
        ''' Deletes all loaded related Users 
        ''' from the database.
        ''' </remarks>
        Public Sub RemoveAllUsers()
            ' Deletes the loaded Users one by one. An exception stops the loop, and the Users
            ' already deleted stay deleted.
            m_UserProxy.ForEach(AddressOf RemoveUser)
        End Sub

        ''' <summary>
        ''' UpdateUser
        ''' </summary>
        ''' <remarks>
        ''' Saves a related User to the database.
        ''' </remarks>
        Public Sub UpdateUser(ByVal o As User)
            Dim objUserFacade As New Database.UserFacade
            objUserFacade.UpdateUser(o)
        End Sub

        ''' <summary>
        ''' UpdateAllUsers
        ''' </summary>
        ''' <remarks>
        ''' Saves all loaded related Users 
        ''' to the database.
        ''' </remarks>
        Public Sub UpdateAllUsers()
            m_UserProxy.ForEach(AddressOf UpdateUser)
        End Sub

        ''' <summary>
        ''' ToString
        ''' </summary>
        ''' <remarks>
        ''' Returns a string that represents the Permission.
        ''' </remarks>
        ''' <returns>System.String</returns>
        Public Overrides Function ToString() As String
            Dim sValue As String
            ' If Name is Nothing its ToString() throws and the result is "". For ID 4, only
            ' AllowRetrieve set and Name "Viewer", the result is
            ' "PermissionID=4::AllowCreate=False::AllowDelete=False::AllowReports=False::AllowRetrieve=True::AllowUpdate=False::Name=Viewer::".
            Try
                Dim sb As New System.Text.StringBuilder
                sb.Append("PermissionID=" + PermissionID.ToString() + "::")
                sb.Append("AllowCreate=" + AllowCreate.ToString() + "::")
                sb.Append("AllowDelete=" + AllowDelete.ToString() + "::")
                sb.Append("AllowReports=" + AllowReports.ToString() + "::")
                sb.Append("AllowRetrieve=" + AllowRetrieve.ToString() + "::")
                sb.Append("AllowUpdate=" + AllowUpdate.ToString() + "::")
                sb.Append("Name=" + Name.ToString() + "::")
                sValue = sb.ToString()
            Catch ex As System.Exception
                sValue = ""
            End Try
            Return sValue
        End Function

    End Class

End Namespace
