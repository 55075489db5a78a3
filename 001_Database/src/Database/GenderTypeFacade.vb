Namespace Database
''' <summary>
''' Serializable wrapper that sends every call to one GenderTypeDAO created with the facade; it adds
''' no checks of its own.
''' </summary>
<Serializable()> Public Class GenderTypeFacade

    Private m_GenderTypeDAO As Access.GenderTypeDAO = New Access.GenderTypeDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_GenderTypeDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_GenderTypeDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new GenderType object and populating it with a single record from the database
    Public Function GetGenderType(ByVal GenderTypeID As Integer) As Common.Business.GenderType
        Dim retVal As Common.Business.GenderType
        retVal = m_GenderTypeDAO.GetByPrimaryKey(GenderTypeID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetGenderTypeListWhere(ByVal sql As String) As List(Of Common.Business.GenderType)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_GenderTypeDAO.GetGenderTypesWhere(sql)
    End Function

    'Returns a DataTable containing all gender_types that meet the criteria specified by the sql
    Public Function GetGenderTypeTableWhere(ByVal sql As String) As Schema.GenderTypeTable
        Return m_GenderTypeDAO.GetGenderTypeTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertGenderType(ByVal biz As Common.Business.GenderType) As Integer
        Dim results As Integer
        ' The DAO's integer result is returned as is.
        results = m_GenderTypeDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateGenderType(ByVal biz As Common.Business.GenderType)
        m_GenderTypeDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteGenderType(ByVal ID As Integer)
        m_GenderTypeDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all GenderType from the database.
    Public Function GetAllGenderTypes() As List(Of Common.Business.GenderType)
        Dim retVal As List(Of Common.Business.GenderType)
        retVal = m_GenderTypeDAO.GetAllGenderTypes()
        Return retVal
    End Function


End Class
End Namespace
