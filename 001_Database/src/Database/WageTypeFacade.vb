' Forwards WageType lookups, where-clause queries, inserts, updates, deletes and counts to one
' WageTypeDAO held by each facade. No logic or caching is added beyond storing the latest count.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class WageTypeFacade
	Private m_WageTypeDAO As New WageTypeDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_WageTypeDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetWageType(ByVal WageTypeID As Integer) As WageType
		Return m_WageTypeDAO.GetByPrimaryKey(WageTypeID)
	End Function

	Public Function GetWageTypeListWhere(ByVal sql As String) As List(Of WageType)
		Return m_WageTypeDAO.GetWageTypesWhere(sql)
	End Function

	Public Function GetWageTypeTableWhere(ByVal sql As String) As WageTypeTable
		Return m_WageTypeDAO.GetWageTypeTableWhere(sql)
	End Function

	Public Function InsertWageType(ByVal biz As WageType) As Integer
		Return m_WageTypeDAO.Insert(biz)
	End Function

	Public Sub UpdateWageType(ByVal biz As WageType)
		m_WageTypeDAO.Update(biz)
	End Sub

	Public Sub DeleteWageType(ByVal ID As Integer)
		' The delete goes straight through to the DAO; whether it succeeds for an unknown ID
		' depends entirely on the DAO.
		m_WageTypeDAO.Delete(ID)
	End Sub

	Public Function GetAllWageTypes() As List(Of WageType)
		Return m_WageTypeDAO.GetAllWageTypes()
	End Function
End Class
End Namespace
