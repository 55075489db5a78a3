' Handles wage records through one WageDAO. Direct lookups and writes are forwarded as they are,
' and the employee and wage type filters turn an integer into a bracketed equality clause for the
' DAO's where query. The DAO and a count field make up all of the facade's state.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class WageFacade
	Private m_WageDAO As New WageDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_WageDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetWage(ByVal WageID As Integer) As Wage
		Return m_WageDAO.GetByPrimaryKey(WageID)
	End Function

	Public Function GetWageListWhere(ByVal sql As String) As List(Of Wage)
		Return m_WageDAO.GetWagesWhere(sql)
	End Function

	Public Function GetWageTableWhere(ByVal sql As String) As WageTable
		Return m_WageDAO.GetWageTableWhere(sql)
	End Function

	Public Function InsertWage(ByVal biz As Wage) As Integer
		Return m_WageDAO.Insert(biz)
	End Function

	Public Sub UpdateWage(ByVal biz As Wage)
		m_WageDAO.Update(biz)
	End Sub

	Public Sub DeleteWage(ByVal ID As Integer)
		m_WageDAO.Delete(ID)
	End Sub

	Public Function GetAllWages() As List(Of Wage)
		Return m_WageDAO.GetAllWages()
	End Function

	Public Function GetWagesByEmployeeID(ByVal EmployeeID As Integer) As List(Of Wage)
		' EmployeeID 42 gives "[EmployeeID]=42", so the result is the same as calling
		' GetWageListWhere with that text.
		Dim Searchsql As String = "[EmployeeID]=" + EmployeeID.ToString()
		Return m_WageDAO.GetWagesWhere(Searchsql)
	End Function

	Public Function GetWagesByWageTypeID(ByVal WageTypeID As Integer) As List(Of Wage)
		' WageTypeID 6 gives "[WageTypeID]=6", which filters on the wage type column alone.
		Dim Searchsql As String = "[WageTypeID]=" + WageTypeID.ToString()
		Return m_WageDAO.GetWagesWhere(Searchsql)
	End Function

End Class
End Namespace
