Imports Common
Imports System.ComponentModel
''' <summary>
''' Base screen for one WeekDay record and an optional Day. Derived views add editors to Editors and
''' handle the validating events. Saving writes the weekday first, then the day.
''' </summary>
Public Class WeekDayBaseView
    Inherits Framework.Gui.BaseView

    Public Delegate Sub TaskDelegate()

#Region " Constructor "

    Public Sub New()
        MyBase.New()

        ' Starts with an empty WeekDay so navigation and saving have a record before any change
        ' notice arrives.
        m_WeekDay = New Common.Business.WeekDay

        'Must be called last in each constructor
        m_Editors = New List(Of IEditorControl)
        InitializeClass()
    End Sub

#End Region

#Region " Private "

    Private m_Editors As List(Of Framework.Gui.IEditorControl)
    Private m_WeekDay As Common.Business.WeekDay = Nothing
    Private m_Day As Common.Business.Day = Nothing
    Private m_IsValid As Boolean
    Private m_Errors As String
    Private m_Filter As String

#End Region

#Region " Protected "

    <System.ComponentModel.Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of Framework.Gui.IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property WeekDay() As Common.Business.WeekDay
        Get
            Return m_WeekDay
        End Get
        Set(ByVal value As Common.Business.WeekDay)
            m_WeekDay = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Day() As Common.Business.Day
        Get
            Return m_Day
        End Get
        Set(ByVal value As Common.Business.Day)
            m_Day = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property IsValid() As Boolean
        Get
            Return m_IsValid
        End Get
        Set(ByVal value As Boolean)
            m_IsValid = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Filter() As String
        Get
            Return m_Filter
        End Get
        Set(ByVal Value As String)
            m_Filter = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Errors() As String
        Get
            Return m_Errors
        End Get
        Set(ByVal Value As String)
            m_Errors = Value
        End Set
    End Property

#End Region

#Region " Events "

    Protected Event WeekDayChanged As Common.WeekDayEventHandler

    Protected Event FilterChanged As EventHandler(Of Framework.Gui.FilterEventArgs)

    Protected Event WeekDayValidating As EventHandler(Of CancelEventArgs)

    Protected Event DayValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region " Public Methods "

    Public Overridable Sub InitializeView()
        'This is a virtual method used to initialize the view itself.

    End Sub

    Private Sub ChangeWeekDay(ByVal sender As Object, ByVal e As Common.WeekDayEventArgs)

        'Notify all of the child views that the object is changing.
        m_WeekDay = e.WeekDay

        ' Editors are bound in list order. An exception from one editor is dropped so the rest
        ' still get the weekday, and WeekDayChanged is raised regardless.
        For Each editor As Framework.Gui.IEditorControl In m_Editors

            Try

                'Notify each of the editors which implement this class of the change.
                editor.Databind(m_WeekDay)

                'This is not preventing error within this view as some of the editors are reporting errors before
                'process is completed.
            Catch ex As Exception

            End Try

        Next

        'Raise the event to notify the parent of the data change.
        RaiseEvent WeekDayChanged(sender, e)

    End Sub 'ChangeWeekDay

    Private Sub ChangeDay(ByVal sender As Object, ByVal e As Common.DayEventArgs)

        'Notify all of the child views that the object is changing.
        m_Day = e.Day

    End Sub 'ChangeDay

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As Framework.Gui.FilterEventArgs)

        m_Filter = CStr(e.Filter)
        RaiseEvent FilterChanged(sender, e)

    End Sub 'ChangeFilter

#End Region

#Region " Overrides "

    ''' <summary>
    ''' GetType() Is matches only the exact runtime type. Arguments of a class derived from
    ''' WeekDayEventArgs or FilterEventArgs match neither branch and are ignored, as are all other
    ''' argument types.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
        'The following code has been updated to handle the problem that CLS will raise an error
        'if this object is created.  The reason is that "Models" resides in the framework assembly
        'and has a reference to DratetixEBC.  This is a circular reference.  The solution is to utilize
        'the GetType rather than type code.  The Is method should be used instead of the "=" so that
        'if a class inherits from the class in which you were searching for, it will still execute the
        'case statement.

        If (e.ObjectEventArgs.GetType() Is GetType(Common.WeekDayEventArgs)) Then

            ChangeWeekDay(sender, CType(e.ObjectEventArgs, Common.WeekDayEventArgs))

        ElseIf (e.ObjectEventArgs.GetType() Is GetType(Framework.Gui.FilterEventArgs)) Then

            ChangeFilter(sender, CType(e.ObjectEventArgs, Framework.Gui.FilterEventArgs))

        End If

    End Sub 'NotifyChange

    Public Overrides Sub Delete()
        ' Without a current weekday nothing is deleted and no prompt is shown.
        If (m_WeekDay Is Nothing) Then
            Return 'exit on problem
        End If

        ' The row is deleted only on Yes. The view then moves to the next weekday, or to a blank
        ' one if none follows.
        If (ConfirmDelete() = Windows.Forms.DialogResult.Yes) Then
            Dim wf As New Database.WeekDayFacade
            'NOTE: avoid updating audit notes since the master win form will not have refreshed yet
            wf.DeleteWeekDay(m_WeekDay.WeekDayID)

            MoveToNext()
        End If

    End Sub 'Delete

    Private Function ConfirmDelete() As Windows.Forms.DialogResult

        Dim m As String
        m = "You are about to delete this weekday from the database.  " & Environment.NewLine & _
        "Are you sure that you want to do this?"

        Return System.Windows.Forms.MessageBox.Show(m, "Delete", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Exclamation)

    End Function 'ConfirmDelete

    Public Overrides Sub MoveToNext()
        Dim f As New Database.WeekDayFacade

        ' Builds a raw filter from the current ID. For example, WeekDayID 7 gives the column name
        ' followed by ">7". This requires WeekDay to be set.
        Dim s As String = Database.Columns.WeekDay.WeekDayIDColumn & ">" & WeekDay.WeekDayID.ToString()
        Dim c As Common.Business.WeekDay = Nothing

        ' The first row returned is taken as the next weekday. An empty result makes the (0) index
        ' throw, which leaves c as Nothing; any other exception is shown and the weekday kept.
        Try
            c = f.GetWeekDayListWhere(s)(0)
        Catch ex As ArgumentOutOfRangeException
            'EAT the exception, sinceit will be triggered if the item can not be found.
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show WeekDay", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        ' With no weekday found, a new blank WeekDay is bound, so a later Save inserts rather than
        ' updates.
        If (c Is Nothing) Then
            c = New Common.Business.WeekDay
        End If

        ' sender is Nothing because the change starts here rather than from a parent notice.
        ChangeWeekDay(Nothing, New Common.WeekDayEventArgs(c))

    End Sub

    ''' <summary>
    ''' Same as MoveToNext but with "&lt;". The first row the facade returns is used, in whatever
    ''' order it returns them.
    ''' </summary>
    Public Overrides Sub MoveToPrevious()
        Dim f As New Database.WeekDayFacade

        'WARNING: if the identies are not sequencial it will pukeqqqqq
        Dim s As String = Database.Columns.WeekDay.WeekDayIDColumn & "<" & WeekDay.WeekDayID.ToString() & " ORDER BY " & Database.Columns.WeekDay.WeekDayIDColumn & " DESC"
        Dim c As Common.Business.WeekDay = Nothing

        Try
            c = f.GetWeekDayListWhere(s)(0)
        Catch ex As Exception
            'EAT the exception, sinceit will be triggered if the item can not be found.
        End Try

        If (c Is Nothing) Then
            c = New Common.Business.WeekDay
        End If

        ChangeWeekDay(Nothing, New Common.WeekDayEventArgs(c))

    End Sub

    Public Overrides Sub Save()
        ' Any exception is caught and shown to the user, so none reaches the caller.
        Try
            'It is the responsibility of the individual item to save themselves.
            Me.SaveWeekDay()
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Show WeekDay", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SaveWeekDay()

        If (m_WeekDay Is Nothing) Then
            Exit Sub
        End If

        ' Validation runs before any database write, so a rejected weekday stops both the weekday
        ' and the day save.
        ValidateWeekDay()

        If Not (m_IsValid) Then
            Throw New System.Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If

        Dim c As New Database.WeekDayFacade
        ' An ID above zero marks a stored weekday. Otherwise the ID returned by the insert is
        ' kept, so the next save updates.
        If (m_WeekDay.WeekDayID > 0) Then
            c.UpdateWeekDay(m_WeekDay)
        Else
            m_WeekDay.WeekDayID = c.InsertWeekDay(m_WeekDay)
        End If

        ' The day is saved after the weekday, so a new weekday already has its ID.
        SaveDay()

    End Sub 'SaveWeekDay

    Private Sub SaveDay()

        ' With no day attached, only the weekday is saved.
        If (m_Day Is Nothing) Then
            Exit Sub
        End If

        ValidateDay()

        If Not (m_IsValid) Then
            Throw New System.Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If

        Dim d As New Database.DayFacade
        If (m_Day.DayID > 0) Then
            d.UpdateDay(m_Day)
        Else
            m_Day.DayID = d.InsertDay(m_Day)
        End If

    End Sub 'SaveDay

    Private Sub ValidateWeekDay()
        Dim e As New CancelEventArgs
        e.Cancel = False

        ' A handler rejects the record by setting Cancel to True. Only a pass that is not canceled
        ' sets m_IsValid to True here.
        RaiseEvent WeekDayValidating(Me, e)

        m_IsValid = False
        If (e.Cancel) Then
            Exit Sub
        End If

        m_IsValid = True

    End Sub 'ValidateWeekDay

    Private Sub ValidateDay()
        Dim e As New CancelEventArgs
        e.Cancel = False

        RaiseEvent DayValidating(Me, e)

        m_IsValid = False
        If (e.Cancel) Then
            Exit Sub
        End If

        m_IsValid = True

    End Sub 'ValidateDay

#End Region

End Class 'WeekDayBaseView
