' Gives typed access to one record of a DayTable. The record links an employee, a week and a
' weekday by Integer IDs, and holds a status ID and Double amounts for Value and Overtime. Each
' property converts one cell reached through the column objects of the table captured in the
' constructor. Reading a DBNull cell throws, so the IsXColumnNull functions guard reads and the
' SetXColumnNull functions clear cells.
Option Strict On
Option Explicit On

Namespace Schema
<System.Diagnostics.DebuggerStepThrough()> _
Public Class DayRow
    Inherits System.Data.DataRow

    Private m_DayTable As DayTable

    Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
        MyBase.New(rb)
        ' The cast depends on Me.Table being set by MyBase.New, and it throws if the row was built
        ' for a table other than DayTable.
        Me.m_DayTable = CType(Me.Table, DayTable)
    End Sub

    Public Property DayID() As Integer
        Get
            Return CType(Me(Me.m_DayTable.DayIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_DayTable.DayIDColumn) = value
        End Set
    End Property

    ''' <summary>
    ''' EmployeeID, WeekID and WeekDayID are plain Integers here. Nothing in this class checks that
    ''' they match rows elsewhere, so any such check is left to the table or the callers.
    ''' </summary>
    Public Property EmployeeID() As Integer
        Get
            Return CType(Me(Me.m_DayTable.EmployeeIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_DayTable.EmployeeIDColumn) = value
        End Set
    End Property

    Public Property Overtime() As Double
        Get
            Return CType(Me(Me.m_DayTable.OvertimeColumn), Double)
        End Get
        Set(ByVal value As Double)
            Me(Me.m_DayTable.OvertimeColumn) = value
        End Set
    End Property

    Public Property StatusID() As Integer
        Get
            Return CType(Me(Me.m_DayTable.StatusIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_DayTable.StatusIDColumn) = value
        End Set
    End Property

    ''' <summary>
    ''' VB is case-insensitive, so a setter parameter named value would share the name of the
    ''' property Value. Naming it newValue keeps the two apart.
    ''' </summary>
    Public Property Value() As Double
        Get
            Return CType(Me(Me.m_DayTable.ValueColumn), Double)
        End Get
        Set(ByVal newValue As Double)
            ' A Double such as 7.5 is boxed and stored. Reading it back returns 7.5 until the cell
            ' is changed or cleared.
            Me(Me.m_DayTable.ValueColumn) = newValue
        End Set
    End Property

    Public Property WeekDayID() As Integer
        Get
            Return CType(Me(Me.m_DayTable.WeekDayIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_DayTable.WeekDayIDColumn) = value
        End Set
    End Property

    Public Property WeekID() As Integer
        Get
            Return CType(Me(Me.m_DayTable.WeekIDColumn), Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_DayTable.WeekIDColumn) = value
        End Set
    End Property

    Public Function IsDayIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_DayTable.DayIDColumn)
    End Function

    Public Function IsEmployeeIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_DayTable.EmployeeIDColumn)
    End Function

    Public Function IsOvertimeColumnNull() As Boolean
        Return Me.IsNull(Me.m_DayTable.OvertimeColumn)
    End Function

    Public Function IsStatusIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_DayTable.StatusIDColumn)
    End Function

    Public Function IsValueColumnNull() As Boolean
        Return Me.IsNull(Me.m_DayTable.ValueColumn)
    End Function

    Public Function IsWeekDayIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_DayTable.WeekDayIDColumn)
    End Function

    Public Function IsWeekIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_DayTable.WeekIDColumn)
    End Function

    Public Sub SetDayIDColumnNull()
        Me(Me.m_DayTable.DayIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetEmployeeIDColumnNull()
        Me(Me.m_DayTable.EmployeeIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetOvertimeColumnNull()
        Me(Me.m_DayTable.OvertimeColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetStatusIDColumnNull()
        Me(Me.m_DayTable.StatusIDColumn) = System.Convert.DBNull
    End Sub

    ''' <summary>
    ''' Clearing Value differs from storing 0.0. IsValueColumnNull returns True only after this
    ''' call, while a stored 0.0 still counts as a value.
    ''' </summary>
    Public Sub SetValueColumnNull()
        Me(Me.m_DayTable.ValueColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetWeekDayIDColumnNull()
        Me(Me.m_DayTable.WeekDayIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetWeekIDColumnNull()
        Me(Me.m_DayTable.WeekIDColumn) = System.Convert.DBNull
    End Sub
End Class
End Namespace
