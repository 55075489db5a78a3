' Wraps one PermissionDAO so that callers reach permission records by ID, by where clause, as a
' list or a table, and by insert, update and delete, with each call handed to the DAO as is. Apart
' from that DAO, the only shared state is a count field refreshed on each read.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class PermissionFacade
	Private m_PermissionDAO As New PermissionDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_PermissionDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetPermission(ByVal PermissionID As Integer) As Permission
		Return m_PermissionDAO.GetByPrimaryKey(PermissionID)
	End Function

	Public Function GetPermissionListWhere(ByVal sql As String) As List(Of Permission)
		' The clause text reaches the DAO unchanged, so its column names and syntax must suit
		' whatever the DAO builds around it.
		Return m_PermissionDAO.GetPermissionsWhere(sql)
	End Function

	Public Function GetPermissionTableWhere(ByVal sql As String) As PermissionTable
		Return m_PermissionDAO.GetPermissionTableWhere(sql)
	End Function

	Public Function InsertPermission(ByVal biz As Permission) As Integer
		Return m_PermissionDAO.Insert(biz)
	End Function

	Public Sub UpdatePermission(ByVal biz As Permission)
		m_PermissionDAO.Update(biz)
	End Sub

	Public Sub DeletePermission(ByVal ID As Integer)
		m_PermissionDAO.Delete(ID)
	End Sub

	Public Function GetAllPermissions() As List(Of Permission)
		Return m_PermissionDAO.GetAllPermissions()
	End Function
End Class
End Namespace
