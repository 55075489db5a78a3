Imports System.ComponentModel

''' <summary>
''' Contains view settings of the associated control.
''' </summary>
<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class CalendarSettings
    Inherits System.Object

    ''' <summary>
    ''' Left as Nothing, so the view mode starts at the enumeration's default (zero) value.
    ''' </summary>
    Private mViewMode As CalendarViewMode = Nothing
    ''' <summary>
    ''' Both dates default to the day the instance is built, and nothing here checks that the start
    ''' stays on or before the end.
    ''' </summary>
    Private mStartDate As Date = Date.Today
    Private mEndDate As Date = Date.Today
    Private mVisibleDays As Integer = 7
    Private mColumnCount As Integer = 1
    Private mShowToday As Boolean = True
    ''' <summary>
    ''' This is the control that each setter invalidates. It must not be Nothing once any setter
    ''' changes a value, while the getters never touch it.
    ''' </summary>
    Private mControl As Control = Nothing

    Friend Sub New(ByVal control As Control)
        MyBase.New()
        mControl = control
    End Sub

#Region "Properties"

    Public Function GetViewMode() As CalendarViewMode
        Return mViewMode
    End Function

    Public Sub SetViewMode(ByVal value As CalendarViewMode)
        ' Setters repaint only on a real change, so assigning the same value again causes no
        ' redraw.
        If mViewMode <> value Then
            mViewMode = value
            mControl.Invalidate()
        End If
    End Sub

    Public Function GetStartDate() As Date
        Return mStartDate
    End Function

    Public Sub SetStartDate(ByVal value As Date)
        ' Date.Compare compares full ticks, so moving the same day from 9:00 to 10:00 still counts
        ' as a change and invalidates the control.
        If Date.Compare(mStartDate, value) <> 0 Then
            mStartDate = value
            mControl.Invalidate()
        End If
    End Sub

    Public Function GetEndDate() As Date
        Return mEndDate
    End Function

    Public Sub SetEndDate(ByVal value As Date)
        If Date.Compare(mEndDate, value) <> 0 Then
            mEndDate = value
            mControl.Invalidate()
        End If
    End Sub

    Public Function GetVisibleDays() As Integer
        Return mVisibleDays
    End Function

    Public Sub SetVisibleDays(ByVal value As Integer)
        If mVisibleDays <> value Then
            mVisibleDays = value
            mControl.Invalidate()
        End If
    End Sub

    Public Function GetColumnCount() As Integer
        Return mColumnCount
    End Function

    Public Sub SetColumnCount(ByVal value As Integer)
        If mColumnCount <> value Then
            mColumnCount = value
            mControl.Invalidate()
        End If
    End Sub

    Public Function GetShowToday() As Boolean
        Return mShowToday
    End Function

    Public Sub SetShowToday(ByVal value As Boolean)
        If mShowToday <> value Then
            mShowToday = value
            mControl.Invalidate()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Returns the name of the type.
    ''' </summary>
    Public Overrides Function ToString() As String
        ' Gives a property grid a fixed caption, "(CalendarSettings)", beside the expandable node
        ' instead of a summary of the values.
        Return "(" & Me.GetType.Name & ")"
    End Function

End Class
