Namespace Database
''' <summary>
''' Serializable wrapper around one DayDAO created with the facade; the By methods only build a
''' where condition for it.
''' </summary>
<Serializable()> Public Class DayFacade

    Private m_DayDAO As Access.DayDAO = New Access.DayDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO; m_Count only keeps the last
            ' value.
            m_Count = m_DayDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_DayDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Day object and populating it with a single record from the database
    Public Function GetDay(ByVal DayID As Integer) As Common.Business.Day
        Dim retVal As Common.Business.Day
        retVal = m_DayDAO.GetByPrimaryKey(DayID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetDayListWhere(ByVal sql As String) As List(Of Common.Business.Day)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_DayDAO.GetDaysWhere(sql)
    End Function

    'Returns a DataTable containing all days that meet the criteria specified by the sql
    Public Function GetDayTableWhere(ByVal sql As String) As Schema.DayTable
        Return m_DayDAO.GetDayTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertDay(ByVal biz As Common.Business.Day) As Integer
        Dim results As Integer
        results = m_DayDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateDay(ByVal biz As Common.Business.Day)
        m_DayDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteDay(ByVal ID As Integer)
        m_DayDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Day from the database.
    Public Function GetAllDays() As List(Of Common.Business.Day)
        Dim retVal As List(Of Common.Business.Day)
        retVal = m_DayDAO.GetAllDays()
        Return retVal
    End Function

    ' Comment: Retrieves a collection of Days based on a foreign key.
    Public Function GetDaysByEmployeeID(ByVal EmployeeID As Integer) As List(Of Common.Business.Day)
        Dim sql As String
        ' For EmployeeID 7 this builds "[EmployeeID]=7". The brackets quote the column name, and
        ' only an integer is appended.
        sql = "[EmployeeID]=" + EmployeeID.ToString

        Return m_DayDAO.GetDaysWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Days based on a foreign key.
    Public Function GetDaysByStatusID(ByVal StatusID As Integer) As List(Of Common.Business.Day)
        Dim sql As String
        ' For StatusID 2 this gives "[StatusID]=2".
        sql = "[StatusID]=" + StatusID.ToString

        Return m_DayDAO.GetDaysWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Days based on a foreign key.
    Public Function GetDaysByWeekDayID(ByVal WeekDayID As Integer) As List(Of Common.Business.Day)
        Dim sql As String
        ' For WeekDayID 3 this gives "[WeekDayID]=3".
        sql = "[WeekDayID]=" + WeekDayID.ToString

        Return m_DayDAO.GetDaysWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Days based on a foreign key.
    Public Function GetDaysByWeekID(ByVal WeekID As Integer) As List(Of Common.Business.Day)
        Dim sql As String
        ' For WeekID 15 this gives "[WeekID]=15".
        sql = "[WeekID]=" + WeekID.ToString

        Return m_DayDAO.GetDaysWhere(sql)
    End Function

End Class
End Namespace
