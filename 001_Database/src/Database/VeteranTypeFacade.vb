' Routes each VeteranType operation, including lookup by ID or where clause, insert, update,
' delete and count, to one VeteranTypeDAO created with the facade. The facade adds nothing and
' returns the DAO's results unchanged.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class VeteranTypeFacade
	Private m_VeteranTypeDAO As New VeteranTypeDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			m_Count = m_VeteranTypeDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetVeteranType(ByVal VeteranTypeID As Integer) As VeteranType
		Return m_VeteranTypeDAO.GetByPrimaryKey(VeteranTypeID)
	End Function

	Public Function GetVeteranTypeListWhere(ByVal sql As String) As List(Of VeteranType)
		Return m_VeteranTypeDAO.GetVeteranTypesWhere(sql)
	End Function

	Public Function GetVeteranTypeTableWhere(ByVal sql As String) As VeteranTypeTable
		Return m_VeteranTypeDAO.GetVeteranTypeTableWhere(sql)
	End Function

	Public Function InsertVeteranType(ByVal biz As VeteranType) As Integer
		Return m_VeteranTypeDAO.Insert(biz)
	End Function

	Public Sub UpdateVeteranType(ByVal biz As VeteranType)
		m_VeteranTypeDAO.Update(biz)
	End Sub

	Public Sub DeleteVeteranType(ByVal ID As Integer)
		m_VeteranTypeDAO.Delete(ID)
	End Sub

	Public Function GetAllVeteranTypes() As List(Of VeteranType)
		' Returns the DAO's full list directly, so no filtering or ordering is applied here.
		Return m_VeteranTypeDAO.GetAllVeteranTypes()
	End Function
End Class
End Namespace
