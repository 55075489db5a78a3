' Gives access to review records through one ReviewDAO. Generic lookups and writes go to the DAO
' unchanged, while the employee and review type lookups each build a one-column equality clause
' and run it through the same where-query the list method uses. The DAO and a count field are
' shared by all methods.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class ReviewFacade
	Private m_ReviewDAO As New ReviewDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_ReviewDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetReview(ByVal ReviewID As Integer) As Review
		Return m_ReviewDAO.GetByPrimaryKey(ReviewID)
	End Function

	Public Function GetReviewListWhere(ByVal sql As String) As List(Of Review)
		Return m_ReviewDAO.GetReviewsWhere(sql)
	End Function

	Public Function GetReviewTableWhere(ByVal sql As String) As ReviewTable
		Return m_ReviewDAO.GetReviewTableWhere(sql)
	End Function

	Public Function InsertReview(ByVal biz As Review) As Integer
		Return m_ReviewDAO.Insert(biz)
	End Function

	Public Sub UpdateReview(ByVal biz As Review)
		m_ReviewDAO.Update(biz)
	End Sub

	Public Sub DeleteReview(ByVal ID As Integer)
		m_ReviewDAO.Delete(ID)
	End Sub

	Public Function GetAllReviews() As List(Of Review)
		Return m_ReviewDAO.GetAllReviews()
	End Function

	Public Function GetReviewsByEmployeeID(ByVal EmployeeID As Integer) As List(Of Review)
		' With EmployeeID 7 the clause becomes "[EmployeeID]=7" and is passed to the same
		' GetReviewsWhere call as GetReviewListWhere.
		Dim Searchsql As String = "[EmployeeID]=" + EmployeeID.ToString()
		Return m_ReviewDAO.GetReviewsWhere(Searchsql)
	End Function

	Public Function GetReviewsByReviewTypeID(ByVal ReviewTypeID As Integer) As List(Of Review)
		' This follows the same pattern on a different column: ReviewTypeID 3 gives
		' "[ReviewTypeID]=3", so only reviews with that type value are matched.
		Dim Searchsql As String = "[ReviewTypeID]=" + ReviewTypeID.ToString()
		Return m_ReviewDAO.GetReviewsWhere(Searchsql)
	End Function

End Class
End Namespace
