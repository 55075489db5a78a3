' Serves score records through one ScoreDAO. Most methods forward directly to it, while the
' category and review lookups turn an integer into a bracketed equality clause for the DAO's where
' query. The DAO and count field are the only state the methods share.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class ScoreFacade
	Private m_ScoreDAO As New ScoreDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_ScoreDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetScore(ByVal ScoreID As Integer) As Score
		Return m_ScoreDAO.GetByPrimaryKey(ScoreID)
	End Function

	Public Function GetScoreListWhere(ByVal sql As String) As List(Of Score)
		Return m_ScoreDAO.GetScoresWhere(sql)
	End Function

	Public Function GetScoreTableWhere(ByVal sql As String) As ScoreTable
		Return m_ScoreDAO.GetScoreTableWhere(sql)
	End Function

	Public Function InsertScore(ByVal biz As Score) As Integer
		Return m_ScoreDAO.Insert(biz)
	End Function

	Public Sub UpdateScore(ByVal biz As Score)
		m_ScoreDAO.Update(biz)
	End Sub

	Public Sub DeleteScore(ByVal ID As Integer)
		m_ScoreDAO.Delete(ID)
	End Sub

	Public Function GetAllScores() As List(Of Score)
		Return m_ScoreDAO.GetAllScores()
	End Function

	Public Function GetScoresByCategoryID(ByVal CategoryID As Integer) As List(Of Score)
		' CategoryID 12 gives "[CategoryID]=12"; the column name is bracketed and the value is
		' written as an unquoted integer.
		Dim Searchsql As String = "[CategoryID]=" + CategoryID.ToString()
		Return m_ScoreDAO.GetScoresWhere(Searchsql)
	End Function

	Public Function GetScoresByReviewID(ByVal ReviewID As Integer) As List(Of Score)
		' ReviewID 40 gives "[ReviewID]=40", the same where query used by GetScoreListWhere, so
		' this returns the scores whose ReviewID column holds that value.
		Dim Searchsql As String = "[ReviewID]=" + ReviewID.ToString()
		Return m_ScoreDAO.GetScoresWhere(Searchsql)
	End Function

End Class
End Namespace
