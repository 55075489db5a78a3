' Sends each Plan operation, including lookup by ID or where clause, insert, update, delete and
' count, to a single PlanDAO owned by the facade. It holds no data besides that DAO and the count
' field.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class PlanFacade
	Private m_PlanDAO As New PlanDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			' Counting always goes back to the DAO, so two reads can differ if rows change between
			' them.
			m_Count = m_PlanDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetPlan(ByVal PlanID As Integer) As Plan
		Return m_PlanDAO.GetByPrimaryKey(PlanID)
	End Function

	Public Function GetPlanListWhere(ByVal sql As String) As List(Of Plan)
		Return m_PlanDAO.GetPlansWhere(sql)
	End Function

	Public Function GetPlanTableWhere(ByVal sql As String) As PlanTable
		Return m_PlanDAO.GetPlanTableWhere(sql)
	End Function

	Public Function InsertPlan(ByVal biz As Plan) As Integer
		Return m_PlanDAO.Insert(biz)
	End Function

	Public Sub UpdatePlan(ByVal biz As Plan)
		m_PlanDAO.Update(biz)
	End Sub

	Public Sub DeletePlan(ByVal ID As Integer)
		m_PlanDAO.Delete(ID)
	End Sub

	Public Function GetAllPlans() As List(Of Plan)
		Return m_PlanDAO.GetAllPlans()
	End Function
End Class
End Namespace
