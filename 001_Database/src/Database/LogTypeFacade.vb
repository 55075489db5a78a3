' Passes every log type lookup, where-clause query, insert, update, delete and count straight to
' one LogTypeDAO, which is created with the facade, and adds no logic of its own. The only state
' is that DAO and a count field, and the methods need no particular call order.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class LogTypeFacade
	Private m_LogTypeDAO As New LogTypeDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			' The DAO is asked again on every read, so m_Count is overwritten each time and its
			' starting zero is never returned.
			m_Count = m_LogTypeDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetLogType(ByVal LogTypeID As Integer) As LogType
		Return m_LogTypeDAO.GetByPrimaryKey(LogTypeID)
	End Function

	Public Function GetLogTypeListWhere(ByVal sql As String) As List(Of LogType)
		Return m_LogTypeDAO.GetLogTypesWhere(sql)
	End Function

	Public Function GetLogTypeTableWhere(ByVal sql As String) As LogTypeTable
		Return m_LogTypeDAO.GetLogTypeTableWhere(sql)
	End Function

	Public Function InsertLogType(ByVal biz As LogType) As Integer
		Return m_LogTypeDAO.Insert(biz)
	End Function

	Public Sub UpdateLogType(ByVal biz As LogType)
		m_LogTypeDAO.Update(biz)
	End Sub

	Public Sub DeleteLogType(ByVal ID As Integer)
		m_LogTypeDAO.Delete(ID)
	End Sub

	Public Function GetAllLogTypes() As List(Of LogType)
		Return m_LogTypeDAO.GetAllLogTypes()
	End Function
End Class
End Namespace
