' Forwards position lookups, where-clause queries, writes and the record count to one PositionDAO
' created with each facade. Results come back exactly as the DAO returns them, and nothing is
' cached between calls.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class PositionFacade
	Private m_PositionDAO As New PositionDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_PositionDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetPosition(ByVal PositionID As Integer) As Position
		' What comes back for an ID with no matching row is decided by the DAO; this method adds
		' no check of its own.
		Return m_PositionDAO.GetByPrimaryKey(PositionID)
	End Function

	Public Function GetPositionListWhere(ByVal sql As String) As List(Of Position)
		Return m_PositionDAO.GetPositionsWhere(sql)
	End Function

	Public Function GetPositionTableWhere(ByVal sql As String) As PositionTable
		Return m_PositionDAO.GetPositionTableWhere(sql)
	End Function

	Public Function InsertPosition(ByVal biz As Position) As Integer
		Return m_PositionDAO.Insert(biz)
	End Function

	Public Sub UpdatePosition(ByVal biz As Position)
		m_PositionDAO.Update(biz)
	End Sub

	Public Sub DeletePosition(ByVal ID As Integer)
		m_PositionDAO.Delete(ID)
	End Sub

	Public Function GetAllPositions() As List(Of Position)
		Return m_PositionDAO.GetAllPositions()
	End Function
End Class
End Namespace
