' Routes every Role operation to one RoleDAO created together with the facade and returns the
' DAO's results as they are. There is no shared state apart from that DAO and the count field.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class RoleFacade
	Private m_RoleDAO As New RoleDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_RoleDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetRole(ByVal RoleID As Integer) As Role
		Return m_RoleDAO.GetByPrimaryKey(RoleID)
	End Function

	Public Function GetRoleListWhere(ByVal sql As String) As List(Of Role)
		Return m_RoleDAO.GetRolesWhere(sql)
	End Function

	Public Function GetRoleTableWhere(ByVal sql As String) As RoleTable
		Return m_RoleDAO.GetRoleTableWhere(sql)
	End Function

	Public Function InsertRole(ByVal biz As Role) As Integer
		Return m_RoleDAO.Insert(biz)
	End Function

	Public Sub UpdateRole(ByVal biz As Role)
		m_RoleDAO.Update(biz)
	End Sub

	Public Sub DeleteRole(ByVal ID As Integer)
		' The ID goes straight to the DAO, and the facade does not first check that the role
		' exists.
		m_RoleDAO.Delete(ID)
	End Sub

	Public Function GetAllRoles() As List(Of Role)
		Return m_RoleDAO.GetAllRoles()
	End Function
End Class
End Namespace
