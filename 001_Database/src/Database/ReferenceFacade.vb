' Puts a thin layer over one ReferenceDAO: every public method hands its argument to the matching
' DAO call and returns the DAO's result. The facade's only state is that DAO and the count field
' updated by Count.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class ReferenceFacade
	Private m_ReferenceDAO As New ReferenceDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_ReferenceDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetReference(ByVal ReferenceID As Integer) As Reference
		Return m_ReferenceDAO.GetByPrimaryKey(ReferenceID)
	End Function

	Public Function GetReferenceListWhere(ByVal sql As String) As List(Of Reference)
		Return m_ReferenceDAO.GetReferencesWhere(sql)
	End Function

	Public Function GetReferenceTableWhere(ByVal sql As String) As ReferenceTable
		Return m_ReferenceDAO.GetReferenceTableWhere(sql)
	End Function

	Public Function InsertReference(ByVal biz As Reference) As Integer
		' The integer returned is whatever the DAO's Insert yields; the facade itself neither
		' reads nor changes biz.
		Return m_ReferenceDAO.Insert(biz)
	End Function

	Public Sub UpdateReference(ByVal biz As Reference)
		m_ReferenceDAO.Update(biz)
	End Sub

	Public Sub DeleteReference(ByVal ID As Integer)
		m_ReferenceDAO.Delete(ID)
	End Sub

	Public Function GetAllReferences() As List(Of Reference)
		Return m_ReferenceDAO.GetAllReferences()
	End Function
End Class
End Namespace
