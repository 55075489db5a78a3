' Forwards ReviewType lookups by ID or where clause, inserts, updates, deletes and counts to one
' ReviewTypeDAO held by the facade. No logic is added, and the only stored value is the count
' refreshed on each read.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class ReviewTypeFacade
	Private m_ReviewTypeDAO As New ReviewTypeDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_ReviewTypeDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetReviewType(ByVal ReviewTypeID As Integer) As ReviewType
		Return m_ReviewTypeDAO.GetByPrimaryKey(ReviewTypeID)
	End Function

	Public Function GetReviewTypeListWhere(ByVal sql As String) As List(Of ReviewType)
		Return m_ReviewTypeDAO.GetReviewTypesWhere(sql)
	End Function

	Public Function GetReviewTypeTableWhere(ByVal sql As String) As ReviewTypeTable
		' Same clause as the list method, but the DAO returns it as a ReviewTypeTable instead of a
		' List.
		Return m_ReviewTypeDAO.GetReviewTypeTableWhere(sql)
	End Function

	Public Function InsertReviewType(ByVal biz As ReviewType) As Integer
		Return m_ReviewTypeDAO.Insert(biz)
	End Function

	Public Sub UpdateReviewType(ByVal biz As ReviewType)
		m_ReviewTypeDAO.Update(biz)
	End Sub

	Public Sub DeleteReviewType(ByVal ID As Integer)
		m_ReviewTypeDAO.Delete(ID)
	End Sub

	Public Function GetAllReviewTypes() As List(Of ReviewType)
		Return m_ReviewTypeDAO.GetAllReviewTypes()
	End Function
End Class
End Namespace
