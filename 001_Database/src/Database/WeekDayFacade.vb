' Gives callers access to week-day records through one WeekDayDAO, which the constructor creates
' and keeps. Each public member passes its arguments unchanged to that DAO in a single call and
' returns what the DAO gives back. Lookup, filtering, insert, update and delete therefore follow
' the DAO's own rules.
Imports System
Imports Database.Access
Imports Common.Business
Imports System.Collections.Generic
Imports Schema

Namespace Database
    <Serializable()> Public Class WeekDayFacade

        Private m_WeekDayDAO As WeekDayDAO
        Private m_Count As Integer = 0

        Public Sub New()
            m_WeekDayDAO = New WeekDayDAO()
            InitializeClass()
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' Asks the DAO again on each read, so the result matches the store at the moment
                ' of the call. m_Count only keeps the last value read.
                m_Count = m_WeekDayDAO.Count()
                Return m_Count
            End Get
        End Property

        Private Sub InitializeClass()


        End Sub

        Public Function GetWeekDay(ByVal WeekDayID As Integer) As WeekDay
            Return m_WeekDayDAO.GetByPrimaryKey(WeekDayID)
        End Function

        ''' <summary>
        ''' The sql text goes to GetWeekDaysWhere unchanged, so it must be in the form that method
        ''' expects.
        ''' </summary>
        Public Function GetWeekDayListWhere(ByVal sql As String) As List(Of WeekDay)
            Return m_WeekDayDAO.GetWeekDaysWhere(sql)
        End Function

        Public Function GetWeekDayTableWhere(ByVal sql As String) As WeekDayTable
            Return m_WeekDayDAO.GetWeekDayTableWhere(sql)
        End Function

        Public Function InsertWeekDay(ByVal biz As WeekDay) As Integer
            Return m_WeekDayDAO.Insert(biz)
        End Function

        Public Sub UpdateWeekDay(ByVal biz As WeekDay)
            m_WeekDayDAO.Update(biz)
        End Sub

        Public Sub DeleteWeekDay(ByVal ID As Integer)
            m_WeekDayDAO.Delete(ID)
        End Sub

        Public Function GetAllWeekDays() As List(Of WeekDay)
            Return m_WeekDayDAO.GetAllWeekDays()
        End Function


    End Class
End Namespace
