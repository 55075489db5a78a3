' Edits one Day record through four lookup editors and two numeric editors, with all event wiring
' done once the view's Load event fires. On validation the selected IDs are copied into Day, and
' any unset ID is replaced by the first row from the matching database facade; then overtime and
' value are copied. Each add-new button opens a modal form and then rebinds its lookup editor to
' Day. Refresh raises a change notification carrying Day, edit commands go to the focused control,
' and Export and Print build a report from Day's text.
#Region " Class "

Friend Partial Class DayEditorView

#Region " Constructors "

    ''' <summary>
    ''' Handlers are attached in OnInitializeView when Load fires, not in this constructor.
    ''' </summary>
    Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        AddHandler Me.Load, AddressOf OnViewLoad

    End Sub

#End Region

#Region " Overrides "

    ''' <summary>
    ''' Initialization here amounts to one change notification carrying the current Day.
    ''' </summary>
    Public Overrides Sub InitializeView()
        Refresh()
    End Sub

#End Region

#Region " Events "

    Private Sub OnViewLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        OnInitializeView()
    End Sub

    Private Sub OnInitializeView()

        AddHandler Me.DayChanged, AddressOf OnDayChanged
        AddHandler Me.DayValidating, AddressOf OnDayValidating
        AddHandler DayEmployeeIDEditor1.AddNewItemClicked, AddressOf OnAddNewEmployee
        AddHandler DayStatusIDEditor1.AddNewItemClicked, AddressOf OnAddNewStatus
        AddHandler DayWeekDayIDEditor1.AddNewItemClicked, AddressOf OnAddNewWeekDay
        AddHandler DayWeekIDEditor1.AddNewItemClicked, AddressOf OnAddNewWeek

    End Sub

    Private Sub OnDayChanged(ByVal sender As Object, ByVal e As Common.DayEventArgs)
    End Sub

    ''' <summary>
    ''' A selected value of zero or below counts as no selection and is replaced by a default ID
    ''' before being stored.
    ''' </summary>
    Private Sub OnDayValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try

            Dim employeeID As Integer = DayEmployeeIDEditor1.SelectedValue
            Dim statusID As Integer = DayStatusIDEditor1.SelectedValue
            Dim weekDayID As Integer = DayWeekDayIDEditor1.SelectedValue
            Dim weekID As Integer = DayWeekIDEditor1.SelectedValue

            ' Example: with no employee picked, employeeID is 0, so it becomes the ID of the first
            ' employee the facade returns.
            If employeeID <= 0 Then
                employeeID = DefaultEmployeeID()
            End If
            If statusID <= 0 Then
                statusID = DefaultStatusID()
            End If
            If weekDayID <= 0 Then
                ' This returns the first week day without opening a dialog.
                weekDayID = DefaultWeekDayID()
            End If
            If weekID <= 0 Then
                weekID = DefaultWeekID()
            End If

            Day.EmployeeID = employeeID
            Day.StatusID = statusID
            Day.WeekDayID = weekDayID
            Day.WeekID = weekID
            ' An exception anywhere in this block leaves the fields after it with their previous
            ' values and cancels validation.
            Day.Overtime = Convert.ToDouble(Me.DayOvertimeEditor1.Value)
            Day.Value = Convert.ToDouble(Me.DayValueEditor1.Value)
        Catch ex As Exception
            e.Cancel = True

        End Try
    End Sub

    ''' <summary>
    ''' Takes the first employee in the list. If the list is empty or the call throws, the exception
    ''' is swallowed and the function returns Integer's default of 0. The other three Default
    ''' functions below follow the same pattern.
    ''' </summary>
    Private Function DefaultEmployeeID() As Integer
        Dim objFacade As New Database.EmployeeFacade
        Try
            Return objFacade.GetAllEmployees()(0).EmployeeID
        Catch ex As Exception

        End Try
    End Function

    Private Function DefaultStatusID() As Integer
        Dim objFacade As New Database.StatusFacade
        Try
            Return objFacade.GetAllStatuses()(0).StatusID
        Catch ex As Exception

        End Try
    End Function

    Private Function DefaultWeekDayID() As Integer
        Dim objFacade As New Database.WeekDayFacade
        Try
            Return objFacade.GetAllWeekDays()(0).WeekDayID
        Catch ex As Exception

        End Try
    End Function

    Private Function DefaultWeekID() As Integer
        Dim objFacade As New Database.WeekFacade
        Try
            Return objFacade.GetAllWeeks()(0).WeekID
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' The cursor reset sits after the Try block, so it also runs when the dialog throws. Calling
    ''' DataBind after the dialog closes reloads the list so a newly added employee can be picked.
    ''' </summary>
    Private Sub OnAddNewEmployee(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim frm As New EmployeeForm
            frm.ShowDialog()
            frm.Dispose()
            Me.DayEmployeeIDEditor1.DataBind(Me.Day)
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OnAddNewStatus(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim frm As New StatusView
            frm.ShowDialog()
            frm.Dispose()
            Me.DayStatusIDEditor1.DataBind(Me.Day)
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OnAddNewWeekDay(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim frm As New WeekDayForm
            frm.ShowDialog()
            frm.Dispose()
            Me.DayWeekDayIDEditor1.DataBind(Me.Day)
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OnAddNewWeek(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim frm As New WeekForm
            frm.ShowDialog()
            frm.Dispose()
            Me.DayWeekIDEditor1.DataBind(Me.Day)
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Day is wrapped in a DayEventArgs inside a ChangeEventArgs and passed to the base
    ''' NotifyChange. Any failure is ignored.
    ''' </summary>
    Public Overrides Sub Refresh()
        Try
            MyBase.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.DayEventArgs(Me.Day)))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Errors from the base delete are shown in a message box instead of being raised to the
    ''' caller.
    ''' </summary>
    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' If the focused control does not implement IEditControl, or no control is focused, the cast
    ''' or the call throws and the exception is swallowed, so nothing happens. Copy and Paste behave
    ''' the same way.
    ''' </summary>
    Public Overrides Sub Cut()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Copy()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The report source is Day's ToString text, and Normalize is then called on it. Print below
    ''' uses the same source but prints it instead.
    ''' </summary>
    Public Overrides Sub Export()
        Try
            Dim trgDoc As New ReportDocument
            trgDoc.SetSource(Me.Day.ToString)
            trgDoc.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim trgDoc As New ReportDocument
            trgDoc.SetSource(Me.Day.ToString)
            trgDoc.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub


#End Region

End Class

#End Region
