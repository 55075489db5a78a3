' Gives callers access to week records in the same way. One WeekDAO is created in the constructor,
' and every member forwards to it in a single call. Nothing here adds checks, caching or
' transactions of its own.
Imports System
Imports Database.Access
Imports Common.Business
Imports System.Collections.Generic
Imports Schema

Namespace Database
    <Serializable()> Public Class WeekFacade

        Private m_WeekDAO As WeekDAO
        Private m_Count As Integer = 0

        Public Sub New()
            m_WeekDAO = New WeekDAO()
            InitializeClass()
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Counts through the DAO on each access and stores the figure in m_Count, but
                ' reads never use the stored figure.
                m_Count = m_WeekDAO.Count()
                Return m_Count
            End Get
        End Property

        Private Sub InitializeClass()


        End Sub

        Public Function GetWeek(ByVal WeekID As Integer) As Week
            Return m_WeekDAO.GetByPrimaryKey(WeekID)
        End Function

        ''' <summary>
        ''' Both Where methods pass the caller's sql straight to the DAO, which decides how it is
        ''' applied.
        ''' </summary>
        Public Function GetWeekListWhere(ByVal sql As String) As List(Of Week)
            Return m_WeekDAO.GetWeeksWhere(sql)
        End Function

        Public Function GetWeekTableWhere(ByVal sql As String) As WeekTable
            Return m_WeekDAO.GetWeekTableWhere(sql)
        End Function

        Public Function InsertWeek(ByVal biz As Week) As Integer
            Return m_WeekDAO.Insert(biz)
        End Function

        Public Sub UpdateWeek(ByVal biz As Week)
            m_WeekDAO.Update(biz)
        End Sub

        Public Sub DeleteWeek(ByVal ID As Integer)
            m_WeekDAO.Delete(ID)
        End Sub

        Public Function GetAllWeeks() As List(Of Week)
            Return m_WeekDAO.GetAllWeeks()
        End Function


    End Class
End Namespace
