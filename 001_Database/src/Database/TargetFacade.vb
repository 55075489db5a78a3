' Forwards target lookups, writes and counts to one TargetDAO, and adds a per-employee lookup that
' builds its where clause from an integer ID. All methods share the same DAO, and the only other
' state is the count field.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class TargetFacade
	Private m_TargetDAO As New TargetDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_TargetDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetTarget(ByVal TargetID As Integer) As Target
		Return m_TargetDAO.GetByPrimaryKey(TargetID)
	End Function

	Public Function GetTargetListWhere(ByVal sql As String) As List(Of Target)
		Return m_TargetDAO.GetTargetsWhere(sql)
	End Function

	Public Function GetTargetTableWhere(ByVal sql As String) As TargetTable
		Return m_TargetDAO.GetTargetTableWhere(sql)
	End Function

	Public Function InsertTarget(ByVal biz As Target) As Integer
		Return m_TargetDAO.Insert(biz)
	End Function

	Public Sub UpdateTarget(ByVal biz As Target)
		m_TargetDAO.Update(biz)
	End Sub

	Public Sub DeleteTarget(ByVal ID As Integer)
		m_TargetDAO.Delete(ID)
	End Sub

	Public Function GetAllTargets() As List(Of Target)
		Return m_TargetDAO.GetAllTargets()
	End Function

	Public Function GetTargetsByEmployeeID(ByVal EmployeeID As Integer) As List(Of Target)
		' EmployeeID 42 produces "[EmployeeID]=42", so the result matches what GetTargetListWhere
		' returns for that clause.
		Dim Searchsql As String = "[EmployeeID]=" + EmployeeID.ToString()
		Return m_TargetDAO.GetTargetsWhere(Searchsql)
	End Function

End Class
End Namespace
