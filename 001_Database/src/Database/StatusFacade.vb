' Handles status records through one StatusDAO. Lookups, writes and counts are passed through
' unchanged, and filtering by status type is done by building a where clause for the DAO's list
' query. Nothing is stored except that DAO and the count field.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class StatusFacade
	Private m_StatusDAO As New StatusDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_StatusDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetStatus(ByVal StatusID As Integer) As Status
		Return m_StatusDAO.GetByPrimaryKey(StatusID)
	End Function

	Public Function GetStatusListWhere(ByVal sql As String) As List(Of Status)
		Return m_StatusDAO.GetStatusesWhere(sql)
	End Function

	Public Function GetStatusTableWhere(ByVal sql As String) As StatusTable
		Return m_StatusDAO.GetStatusTableWhere(sql)
	End Function

	Public Function InsertStatus(ByVal biz As Status) As Integer
		Return m_StatusDAO.Insert(biz)
	End Function

	Public Sub UpdateStatus(ByVal biz As Status)
		m_StatusDAO.Update(biz)
	End Sub

	Public Sub DeleteStatus(ByVal ID As Integer)
		m_StatusDAO.Delete(ID)
	End Sub

	Public Function GetAllStatuses() As List(Of Status)
		Return m_StatusDAO.GetAllStatuses()
	End Function

	Public Function GetStatusesByStatusTypeID(ByVal StatusTypeID As Integer) As List(Of Status)
		' StatusTypeID 2 becomes "[StatusTypeID]=2", which is then run by the same
		' GetStatusesWhere call as GetStatusListWhere.
		Dim Searchsql As String = "[StatusTypeID]=" + StatusTypeID.ToString()
		Return m_StatusDAO.GetStatusesWhere(Searchsql)
	End Function

End Class
End Namespace
