' Manages succession records through one SuccessionDAO. Besides forwarding ID lookups,
' where-clause queries, writes and counts, it offers four filters, by department, employee,
' location and position, and each one writes a single bracketed equality clause and sends it
' through the same where query. No method combines filters, so matching on two columns at once
' needs a hand-written clause passed to GetSuccessionListWhere.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class SuccessionFacade
	Private m_SuccessionDAO As New SuccessionDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_SuccessionDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetSuccession(ByVal SuccessionID As Integer) As Succession
		Return m_SuccessionDAO.GetByPrimaryKey(SuccessionID)
	End Function

	Public Function GetSuccessionListWhere(ByVal sql As String) As List(Of Succession)
		Return m_SuccessionDAO.GetSuccessionsWhere(sql)
	End Function

	Public Function GetSuccessionTableWhere(ByVal sql As String) As SuccessionTable
		Return m_SuccessionDAO.GetSuccessionTableWhere(sql)
	End Function

	Public Function InsertSuccession(ByVal biz As Succession) As Integer
		Return m_SuccessionDAO.Insert(biz)
	End Function

	Public Sub UpdateSuccession(ByVal biz As Succession)
		m_SuccessionDAO.Update(biz)
	End Sub

	Public Sub DeleteSuccession(ByVal ID As Integer)
		m_SuccessionDAO.Delete(ID)
	End Sub

	Public Function GetAllSuccessions() As List(Of Succession)
		Return m_SuccessionDAO.GetAllSuccessions()
	End Function

	Public Function GetSuccessionsByDepartmentID(ByVal DepartmentID As Integer) As List(Of Succession)
		' DepartmentID 5 becomes "[DepartmentID]=5"; the other three filters below follow the same
		' column-equals-integer form.
		Dim Searchsql As String = "[DepartmentID]=" + DepartmentID.ToString()
		Return m_SuccessionDAO.GetSuccessionsWhere(Searchsql)
	End Function

	Public Function GetSuccessionsByEmployeeID(ByVal EmployeeID As Integer) As List(Of Succession)
		Dim Searchsql As String = "[EmployeeID]=" + EmployeeID.ToString()
		' EmployeeID 19 gives "[EmployeeID]=19", which selects succession rows tied to that
		' employee value.
		Return m_SuccessionDAO.GetSuccessionsWhere(Searchsql)
	End Function

	Public Function GetSuccessionsByLocationID(ByVal LocationID As Integer) As List(Of Succession)
		Dim Searchsql As String = "[LocationID]=" + LocationID.ToString()
		' LocationID 3 gives "[LocationID]=3", and the integer is written without quotes.
		Return m_SuccessionDAO.GetSuccessionsWhere(Searchsql)
	End Function

	Public Function GetSuccessionsByPositionID(ByVal PositionID As Integer) As List(Of Succession)
		Dim Searchsql As String = "[PositionID]=" + PositionID.ToString()
		' PositionID 8 gives "[PositionID]=8"; to combine it with another filter, join the clauses
		' by hand and use GetSuccessionListWhere.
		Return m_SuccessionDAO.GetSuccessionsWhere(Searchsql)
	End Function

End Class
End Namespace
