' Routes every MobilityType read, write and count through one MobilityTypeDAO held for the
' facade's lifetime, returning the DAO's results unchanged. The methods share only that DAO
' instance and the count field, so any of them may be called first.
Imports Common.Business
Imports Database.Access
Imports Schema

Namespace Database
<Serializable()> Public Class MobilityTypeFacade
	''' <summary>
	''' The field initializer runs before the constructor body, so this DAO already exists by the
	''' time InitializeClass is called.
	''' </summary>
	Private m_MobilityTypeDAO As New MobilityTypeDAO()
	Private m_Count As Integer = 0

	Public Sub New()
		InitializeClass()
	End Sub

	Public ReadOnly Property Count() As Integer
		Get
			' Each read costs a DAO call; the stored value is only a copy of the latest result,
			' not a cache.
			m_Count = m_MobilityTypeDAO.Count()
			Return m_Count
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function GetMobilityType(ByVal MobilityTypeID As Integer) As MobilityType
		Return m_MobilityTypeDAO.GetByPrimaryKey(MobilityTypeID)
	End Function

	Public Function GetMobilityTypeListWhere(ByVal sql As String) As List(Of MobilityType)
		Return m_MobilityTypeDAO.GetMobilityTypesWhere(sql)
	End Function

	Public Function GetMobilityTypeTableWhere(ByVal sql As String) As MobilityTypeTable
		Return m_MobilityTypeDAO.GetMobilityTypeTableWhere(sql)
	End Function

	Public Function InsertMobilityType(ByVal biz As MobilityType) As Integer
		Return m_MobilityTypeDAO.Insert(biz)
	End Function

	Public Sub UpdateMobilityType(ByVal biz As MobilityType)
		m_MobilityTypeDAO.Update(biz)
	End Sub

	Public Sub DeleteMobilityType(ByVal ID As Integer)
		m_MobilityTypeDAO.Delete(ID)
	End Sub

	Public Function GetAllMobilityTypes() As List(Of MobilityType)
		Return m_MobilityTypeDAO.GetAllMobilityTypes()
	End Function
End Class
End Namespace
