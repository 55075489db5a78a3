' Represents one role, an integer ID with a name, and loads the users assigned to it through
' Database.UserFacade with a filter on RoleID. Objects come from constructor arguments or a
' Schema.RoleRow; only the parameterless form keeps the -1 and "--" defaults. The role saves,
' deletes and updates itself only by raising Create, Remove and Edit for outside handlers. User
' changes go the other way: the proxy methods call the facade directly. The bulk methods walk the
' user list held from the last Users read, OrderUsersBy call or assignment.
Imports System.Text
Imports System.Xml.Serialization

Namespace Common.Business
#Region " Role "
<System.Serializable()> Public Class Role

	' **************************************************************************
	' Generated on: 12/15/2008 10:51:17 AM
	' Created Manually on: 1/13/2009
	' **************************************************************************

	' Data Stuff
	Private m_RoleID As Integer = -1
	Private m_Name As string = "--"

	' Lazy Loaded
	Private m_UserProxy As List(Of User) = Nothing

#Region " Constructors "
		Public Sub New()

			' Initialize data
			InitializeClass()

			' Create lazy loads
			m_UserProxy = New List(Of User)

		End Sub

        Public Sub New(ByVal RoleID As Integer, ByVal Name As String)

			' Recieve values by param
			Me.m_RoleID = RoleID
			Me.m_Name = Name

			' Create lazy loads
			m_UserProxy = New List(Of User)

		End Sub

        Public Sub New(ByVal row As Schema.RoleRow)

            ' Recieve values by row
            Me.m_RoleID = row.RoleID
            Me.m_Name = row.Name

			' Create lazy loads
			m_UserProxy = New List(Of User)

		End Sub
#End Region

#Region " Properties "
        Public Property RoleID() As Integer
            Get
                Return Me.m_RoleID
            End Get
            Set(ByVal Value As Integer)
                Me.m_RoleID = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return Me.m_Name
            End Get
            Set(ByVal Value As String)
                Me.m_Name = Value
            End Set
        End Property

#End Region

#Region " Lazy Loads "

		''' <summary>
		''' Queries on each access rather than once; the setter only replaces the held list and
		''' writes nothing to the database.
		''' </summary>
		Public Property Users() As List(Of User)
			Get

                Dim objUserFacade As Database.UserFacade = New Database.UserFacade
                Dim strWhere As String = "[RoleID]=" & m_RoleID.ToString()
                m_UserProxy = objUserFacade.GetUserListWhere(strWhere)
                Return m_UserProxy

			End Get
			Set(ByVal Value As List(Of User))
				m_UserProxy = value
			End Set
        End Property

#End Region

#Region " Lazy Load Methods "

#End Region

#Region " Events "

        Public Event Create As RoleEventHandler
        Public Event Remove As RoleEventHandler
        Public Event Edit As RoleEventHandler

#End Region

#Region " Initialize "

		Private Sub InitializeClass()

		End Sub

#End Region

#Region " Order By "

		''' <summary>
		''' Builds the same RoleID filter with a sorted clause. For ID 2, column "User Name" and
		''' "ASC", the space is stripped and the filter becomes "[RoleID]=2 ORDER BY UserName ASC";
		''' any direction other than DESC falls back to ASC.
		''' </summary>
		Public Function OrderUsersBy(ByVal ColumnName As String, ByVal ASC As String) As List(Of User)

            Dim objUserFacade As Database.UserFacade = New Database.UserFacade
            Dim strWhere As String = ""
            Dim strColumn As String = System.Text.RegularExpressions.Regex.Replace(If(ColumnName, ""), "[^\w\[\]\.]", "")
            Dim strDirection As String = If(String.Equals(If(ASC, "").Trim(), "DESC", StringComparison.OrdinalIgnoreCase), "DESC", "ASC")
            strWhere = "[RoleID]=" & m_RoleID.ToString() & " ORDER BY " & strColumn & " " & strDirection

            m_UserProxy = objUserFacade.GetUserListWhere(strWhere)
            Return m_UserProxy

		End Function


#End Region

#Region " CRUDE "

		''' <summary>
		''' Raises Create only; storing happens in the subscriber, and with no subscriber the call
		''' has no effect.
		''' </summary>
		Public Sub Save()
			RaiseEvent Create(Me, New RoleEventArgs(Me))
        End Sub
		Public Sub Delete()
			RaiseEvent Remove(Me, New RoleEventArgs(Me))
		End Sub
		Public Sub Update()
			RaiseEvent Edit(Me, New RoleEventArgs(Me))
		End Sub

#End Region

#Region " Proxy Stuff "


        Public Sub CreateUser(ByVal sender As Object, ByVal e As UserEventArgs)

            Dim objUserFacade As Database.UserFacade = New Database.UserFacade
            objUserFacade.InsertUser(e.User)

        End Sub

        ''' <summary>
        ''' Deletes by o.UserID alone; no other field of o is read.
        ''' </summary>
        Public Sub RemoveUser(ByVal o As User)

            Dim objUserFacade As Database.UserFacade = New Database.UserFacade
            objUserFacade.DeleteUser(o.UserID)

        End Sub

        ''' <summary>
        ''' Runs on the held list, which is empty after construction, so call Users or OrderUsersBy
        ''' first to delete the stored rows.
        ''' </summary>
        Public Sub RemoveAllUsers()
            m_UserProxy.ForEach(AddressOf RemoveUser)
        End Sub

        Public Sub UpdateUser(ByVal o As User)

            Dim objUserFacade As Database.UserFacade = New Database.UserFacade
            objUserFacade.UpdateUser(o)

        End Sub

        ''' <summary>
        ''' Sends every held user, in list order, to UpdateUser, which creates a new facade for each
        ''' one.
        ''' </summary>
        Public Sub UpdateAllUsers()
            m_UserProxy.ForEach(AddressOf UpdateUser)
        End Sub


#End Region

#Region " To String "

        Public Overrides Function ToString() As String

            ' Returns an empty string when Name is Nothing, since Name.ToString then throws inside
            ' the Try.
            Try
                Dim sb As New System.Text.StringBuilder

                sb.Append("RoleID=" & Me.RoleID.ToString & "::")
                sb.Append("Name=" & Me.Name.ToString & "::")

                Return sb.ToString
            Catch ex As Exception
                Return ""
            End Try

        End Function

#End Region

End Class
#End Region
End Namespace
