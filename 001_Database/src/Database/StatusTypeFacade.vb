' Sends StatusType reads, writes and counts to one StatusTypeDAO owned by each facade instance,
' and returns whatever the DAO returns. Callers may use the methods in any order, since the only
' state is that DAO and the count field.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class StatusTypeFacade
	Private m_StatusTypeDAO As New StatusTypeDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			' The count is fetched fresh on each access, and the field keeps only the most recent
			' value.
			m_Count = m_StatusTypeDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetStatusType(ByVal StatusTypeID As Integer) As StatusType
		Return m_StatusTypeDAO.GetByPrimaryKey(StatusTypeID)
	End Function

	Public Function GetStatusTypeListWhere(ByVal sql As String) As List(Of StatusType)
		Return m_StatusTypeDAO.GetStatusTypesWhere(sql)
	End Function

	Public Function GetStatusTypeTableWhere(ByVal sql As String) As StatusTypeTable
		Return m_StatusTypeDAO.GetStatusTypeTableWhere(sql)
	End Function

	Public Function InsertStatusType(ByVal biz As StatusType) As Integer
		Return m_StatusTypeDAO.Insert(biz)
	End Function

	Public Sub UpdateStatusType(ByVal biz As StatusType)
		m_StatusTypeDAO.Update(biz)
	End Sub

	Public Sub DeleteStatusType(ByVal ID As Integer)
		m_StatusTypeDAO.Delete(ID)
	End Sub

	Public Function GetAllStatusTypes() As List(Of StatusType)
		Return m_StatusTypeDAO.GetAllStatusTypes()
	End Function
End Class
End Namespace
