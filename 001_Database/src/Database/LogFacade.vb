Namespace Database
''' <summary>
''' Serializable wrapper around one LogDAO created with the facade; the By methods only build a
''' where condition for it.
''' </summary>
<Serializable()> Public Class LogFacade

    Private m_LogDAO As Access.LogDAO = New Access.LogDAO()
    Private m_Count As Integer = 0

    'Returns the count of records in the database.
    Public ReadOnly Property Count() As Integer
        Get
            ' Each read of Count runs a fresh count through the DAO, so two reads cost two
            ' queries; m_Count only keeps the last value.
            m_Count = m_LogDAO.Count()
            Return m_Count
        End Get
    End Property


    Public Sub New()
        ' Field initializers have already run by this point, so m_LogDAO exists.
        InitializeClass()
    End Sub

    Private Sub InitializeClass()
        ' Perform additional tasks specific to this Facade
    End Sub

    ' Responsible for creating a new Log object and populating it with a single record from the database
    Public Function GetLog(ByVal LogID As Integer) As Common.Business.Log
        Dim retVal As Common.Business.Log
        retVal = m_LogDAO.GetByPrimaryKey(LogID)
        Return retVal
    End Function

    ' Returns a collection of business objects populated from the database based on the where parameter.
    Public Function GetLogListWhere(ByVal sql As String) As List(Of Common.Business.Log)
        ' The condition reaches the DAO unchanged, so the caller must supply valid SQL for it.
        Return m_LogDAO.GetLogsWhere(sql)
    End Function

    'Returns a DataTable containing all logs that meet the criteria specified by the sql
    Public Function GetLogTableWhere(ByVal sql As String) As Schema.LogTable
        Return m_LogDAO.GetLogTableWhere(sql)
    End Function


    ' Responsible for inserting a record in the database
    Public Function InsertLog(ByVal biz As Common.Business.Log) As Integer
        Dim results As Integer
        results = m_LogDAO.Insert(biz)
        Return results
    End Function

    ' Responsible for updating a record in the database
    Public Sub UpdateLog(ByVal biz As Common.Business.Log)
        m_LogDAO.Update(biz)
    End Sub

    ' Responsible for deleting a record from the database
    Public Sub DeleteLog(ByVal ID As Integer)
        m_LogDAO.Delete(ID)
    End Sub


    ' Reponsible for returning all Log from the database.
    Public Function GetAllLogs() As List(Of Common.Business.Log)
        Dim retVal As List(Of Common.Business.Log)
        retVal = m_LogDAO.GetAllLogs()
        Return retVal
    End Function

    ' Comment: Retrieves a collection of Logs based on a foreign key.
    Public Function GetLogsByDocumentID(ByVal DocumentID As Integer) As List(Of Common.Business.Log)
        Dim sql As String
        ' For DocumentID 20 this builds "[DocumentID]=20"; only an integer is appended after the
        ' bracketed column name.
        sql = "[DocumentID]=" + DocumentID.ToString

        Return m_LogDAO.GetLogsWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Logs based on a foreign key.
    Public Function GetLogsByLogTypeID(ByVal LogTypeID As Integer) As List(Of Common.Business.Log)
        Dim sql As String
        ' For LogTypeID 3 this gives "[LogTypeID]=3".
        sql = "[LogTypeID]=" + LogTypeID.ToString

        Return m_LogDAO.GetLogsWhere(sql)
    End Function

    ' Comment: Retrieves a collection of Logs based on a foreign key.
    Public Function GetLogsByUserID(ByVal UserID As Integer) As List(Of Common.Business.Log)
        Dim sql As String
        ' For UserID 9 this gives "[UserID]=9".
        sql = "[UserID]=" + UserID.ToString

        Return m_LogDAO.GetLogsWhere(sql)
    End Function

End Class
End Namespace
