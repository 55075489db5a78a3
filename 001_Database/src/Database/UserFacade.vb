' Gives access to user records through one UserDAO. General lookups and writes are forwarded
' unchanged, while the permission and role filters each build a single equality clause for the
' DAO's where query. Only the DAO and a count field are kept between calls.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class UserFacade
	Private m_UserDAO As New UserDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_UserDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetUser(ByVal UserID As Integer) As User
		Return m_UserDAO.GetByPrimaryKey(UserID)
	End Function

	Public Function GetUserListWhere(ByVal sql As String) As List(Of User)
		Return m_UserDAO.GetUsersWhere(sql)
	End Function

	Public Function GetUserTableWhere(ByVal sql As String) As UserTable
		Return m_UserDAO.GetUserTableWhere(sql)
	End Function

	Public Function InsertUser(ByVal biz As User) As Integer
		Return m_UserDAO.Insert(biz)
	End Function

	Public Sub UpdateUser(ByVal biz As User)
		m_UserDAO.Update(biz)
	End Sub

	Public Sub DeleteUser(ByVal ID As Integer)
		m_UserDAO.Delete(ID)
	End Sub

	Public Function GetAllUsers() As List(Of User)
		Return m_UserDAO.GetAllUsers()
	End Function

	Public Function GetUsersByPermissionID(ByVal PermissionID As Integer) As List(Of User)
		' PermissionID 4 gives "[PermissionID]=4", which is passed to the same GetUsersWhere call
		' as GetUserListWhere.
		Dim Searchsql As String = "[PermissionID]=" + PermissionID.ToString()
		Return m_UserDAO.GetUsersWhere(Searchsql)
	End Function

	Public Function GetUsersByRoleID(ByVal RoleID As Integer) As List(Of User)
		' RoleID 1 gives "[RoleID]=1"; users are matched on that one column only, and permission
		' is not considered.
		Dim Searchsql As String = "[RoleID]=" + RoleID.ToString()
		Return m_UserDAO.GetUsersWhere(Searchsql)
	End Function

End Class
End Namespace
