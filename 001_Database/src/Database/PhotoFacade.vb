' Handles photo records through one PhotoDAO: general lookups and writes are forwarded unchanged,
' and the employee lookup turns an ID into a where clause for the same DAO query that
' GetPhotoListWhere uses. The DAO and a count field are the only state.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class PhotoFacade
	Private m_PhotoDAO As New PhotoDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_PhotoDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetPhoto(ByVal PhotoID As Integer) As Photo
		Return m_PhotoDAO.GetByPrimaryKey(PhotoID)
	End Function

	Public Function GetPhotoListWhere(ByVal sql As String) As List(Of Photo)
		Return m_PhotoDAO.GetPhotosWhere(sql)
	End Function

	Public Function GetPhotoTableWhere(ByVal sql As String) As PhotoTable
		Return m_PhotoDAO.GetPhotoTableWhere(sql)
	End Function

	Public Function InsertPhoto(ByVal biz As Photo) As Integer
		Return m_PhotoDAO.Insert(biz)
	End Function

	Public Sub UpdatePhoto(ByVal biz As Photo)
		m_PhotoDAO.Update(biz)
	End Sub

	Public Sub DeletePhoto(ByVal ID As Integer)
		m_PhotoDAO.Delete(ID)
	End Sub

	Public Function GetAllPhotos() As List(Of Photo)
		Return m_PhotoDAO.GetAllPhotos()
	End Function

	Public Function GetPhotosByEmployeeID(ByVal EmployeeID As Integer) As List(Of Photo)
		' For EmployeeID 42 this builds "[EmployeeID]=42", and for -5 it builds "[EmployeeID]=-5";
		' the result is the same kind of clause a caller could pass to GetPhotoListWhere.
		Dim Searchsql As String = "[EmployeeID]=" + EmployeeID.ToString()
		Return m_PhotoDAO.GetPhotosWhere(Searchsql)
	End Function

End Class
End Namespace
