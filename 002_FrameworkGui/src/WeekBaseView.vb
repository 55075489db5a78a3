Imports Common
Imports System.ComponentModel
''' <summary>
''' Base screen for one Week record and an optional Day. Derived views add editors to Editors and
''' handle the validating events. Saving writes the week first, then the day.
''' </summary>
Public Class WeekBaseView
    Inherits Framework.Gui.BaseView

    Public Delegate Sub TaskDelegate()

#Region " Constructor "

    Public Sub New()
        MyBase.New()

        ' Starts with an empty Week so navigation and saving have a record before any change
        ' notice arrives.
        m_Week = New Common.Business.Week

        'Must be called last in each constructor
        m_Editors = New List(Of IEditorControl)
        InitializeClass()
    End Sub
#End Region

#Region " Private "

    Private m_Editors As List(Of Framework.Gui.IEditorControl)
    Private m_Week As Common.Business.Week = Nothing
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
    Protected Property Week() As Common.Business.Week
        Get
            Return m_Week
        End Get
        Set(ByVal value As Common.Business.Week)
            m_Week = value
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

    Protected Event WeekChanged As Common.WeekEventHandler

    Protected Event FilterChanged As EventHandler(Of Framework.Gui.FilterEventArgs)

    Protected Event WeekValidating As EventHandler(Of CancelEventArgs)

    Protected Event DayValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region " Public Methods "

    Public Overridable Sub InitializeView()
        'This is a virtual method used to initialize the view itself.

    End Sub

    Private Sub ChangeWeek(ByVal sender As Object, ByVal e As Common.WeekEventArgs)

        'Notify all of the child views that the object is changing.
        m_Week = e.Week

        ' Editors are bound in list order. An exception from one editor is dropped so the rest
        ' still get the week, and WeekChanged is raised regardless.
        For Each editor As Framework.Gui.IEditorControl In m_Editors

            Try

                'Notify each of the editors which implement this class of the change.
                editor.Databind(m_Week)

                'This is not preventing error within this view as some of the editors are reporting errors before
                'process is completed.
            Catch ex As Exception

            End Try

        Next

        'Raise the event to notify the parent of the data change.
        RaiseEvent WeekChanged(sender, e)

    End Sub 'ChangeWeek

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
    ''' WeekEventArgs or FilterEventArgs match neither branch and are ignored, as are all other
    ''' argument types.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
        'The following code has been updated to handle the problem that CLS will raise an error
        'if this object is created.  The reason is that "Models" resides in the framework assembly
        'and has a reference to DratetixEBC.  This is a circular reference.  The solution is to utilize
        'the GetType rather than type code.  The Is method should be used instead of the "=" so that
        'if a class inherits from the class in which you were searching for, it will still execute the
        'case statement.

        If (e.ObjectEventArgs.GetType() Is GetType(Common.WeekEventArgs)) Then

            ChangeWeek(sender, CType(e.ObjectEventArgs, Common.WeekEventArgs))

        ElseIf (e.ObjectEventArgs.GetType() Is GetType(Framework.Gui.FilterEventArgs)) Then

            ChangeFilter(sender, CType(e.ObjectEventArgs, Framework.Gui.FilterEventArgs))

        End If

    End Sub 'NotifyChange

    Public Overrides Sub Delete()
        ' Without a current week nothing is deleted and no prompt is shown.
        If (m_Week Is Nothing) Then
            Return 'exit on problem
        End If

        ' The row is deleted only on Yes. The view then moves to the next week, or to a blank one
        ' if none follows.
        If (ConfirmDelete() = Windows.Forms.DialogResult.Yes) Then
            Dim wf As New Database.WeekFacade
            'NOTE: avoid updating audit notes since the master win form will not have refreshed yet
            wf.DeleteWeek(m_Week.WeekID)

            MoveToNext()
        End If

    End Sub 'Delete

    Private Function ConfirmDelete() As Windows.Forms.DialogResult

        Dim m As String
        m = "You are about to delete this week from the database.  " & Environment.NewLine & _
        "Are you sure that you want to do this?"

        Return System.Windows.Forms.MessageBox.Show(m, "Delete", Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Exclamation)

    End Function 'ConfirmDelete

    Public Overrides Sub MoveToNext()
        Dim f As New Database.WeekFacade

        ' Builds a raw filter from the current ID. For example, WeekID 12 gives the column name
        ' followed by ">12". This requires m_Week to be set.
        Dim s As String = Database.Columns.Week.WeekIDColumn & ">" & m_Week.WeekID.ToString()
        Dim w As Common.Business.Week = Nothing

        ' The first row returned is taken as the next week. An empty result makes the (0) index
        ' throw, which leaves w as Nothing; any other exception is shown and the week kept.
        Try
            w = f.GetWeekListWhere(s)(0)
        Catch ex As ArgumentOutOfRangeException
            'EAT the exception, sinceit will be triggered if the item can not be found.
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Week", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        ' With no week found, a new blank Week is bound, so a later Save inserts rather than
        ' updates.
        If (w Is Nothing) Then
            w = New Common.Business.Week
        End If

        ' sender is Nothing because the change starts here rather than from a parent notice.
        ChangeWeek(Nothing, New Common.WeekEventArgs(w))

    End Sub

    ''' <summary>
    ''' Same as MoveToNext but with "&lt;". The first row the facade returns is used, in whatever
    ''' order it returns them.
    ''' </summary>
    Public Overrides Sub MoveToPrevious()
        Dim f As New Database.WeekFacade

        'WARNING: if the identies are not sequencial it will pukeqqqqq
        Dim s As String = Database.Columns.Week.WeekIDColumn & "<" & m_Week.WeekID.ToString() & " ORDER BY " & Database.Columns.Week.WeekIDColumn & " DESC"
        Dim w As Common.Business.Week = Nothing

        Try
            w = f.GetWeekListWhere(s)(0)
        Catch ex As Exception
            'EAT the exception, sinceit will be triggered if the item can not be found.
        End Try

        If (w Is Nothing) Then
            w = New Common.Business.Week
        End If

        ChangeWeek(Nothing, New Common.WeekEventArgs(w))

    End Sub

    Public Overrides Sub Save()
        ' Any exception is caught and shown to the user, so none reaches the caller.
        Try
            'It is the responsibility of the individual item to save themselves.
            Me.SaveWeek()
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Show Week", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SaveWeek()

        If (m_Week Is Nothing) Then
            Exit Sub
        End If

        ' Validation runs before any database write, so a rejected week stops both the week and
        ' the day save.
        ValidateWeek()

        If Not (m_IsValid) Then
            Throw New System.Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)
        End If

        Dim w As New Database.WeekFacade
        ' An ID above zero marks a stored week. Otherwise the ID returned by the insert is kept,
        ' so the next save updates.
        If (m_Week.WeekID > 0) Then
            w.UpdateWeek(m_Week)
        Else
            m_Week.WeekID = w.InsertWeek(m_Week)
        End If

        ' The day is saved after the week, so a new week already has its ID.
        SaveDay()

    End Sub 'SaveWeek

    Private Sub SaveDay()

        ' With no day attached, only the week is saved.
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

    Private Sub ValidateWeek()
        Dim e As New CancelEventArgs
        e.Cancel = False

        ' A handler rejects the record by setting Cancel to True. Only a pass that is not canceled
        ' sets m_IsValid to True here.
        RaiseEvent WeekValidating(Me, e)

        m_IsValid = False
        If (e.Cancel) Then
            Exit Sub
        End If

        m_IsValid = True

    End Sub 'ValidateWeek

    Private Sub ValidateDay()
        Dim e As New CancelEventArgs
        e.Cancel = False

        ' Same rule as ValidateWeek, applied through DayValidating.
        RaiseEvent DayValidating(Me, e)

        m_IsValid = False
        If (e.Cancel) Then
            Exit Sub
        End If

        m_IsValid = True

    End Sub 'ValidateDay

#End Region

End Class 'WeekBaseView
