' Shows a grid of days from the current year and lets the user create, open, delete, select and
' print them. Databind turns the business object it receives into a column filter, Refresher puts
' a current-year clause in front of that filter, and the overridden Refresh queries the day facade
' and binds the result to the grid. The filter comes from whichever object was bound last, but
' every remembered object still supplies its ID to a new day in CreateNew. Grid and context-menu
' handlers are attached in LoadDays, which runs on the Load event.
Partial Class DayListPane

#Region " Members "
    ''' <summary>
    ''' Open saves this index before its dialog and reloads the list, so the same grid position can
    ''' be selected again afterwards.
    ''' </summary>
    Private _rowIndexSelected As Integer = 0

    ''' <summary>
    ''' Databind sets these four fields and never clears them. Binding an Employee and then a Week
    ''' leaves both set, although only the Week filter is applied.
    ''' </summary>
    Dim _employee As Common.Business.Employee
    Dim _status As Common.Business.Status
    Dim _weekDay As Common.Business.WeekDay
    Dim _week As Common.Business.Week
    ''' <summary>
    ''' Holds a bare condition with no ORDER BY. When it is empty, Refresh falls back to all days of
    ''' the current year. For example, an Employee with ID 5 gives "EmployeeID=5", and Refresher
    ''' turns that into "year(DayDate)=year(getdate()) and EmployeeID=5".
    ''' </summary>
    Dim _where As String = String.Empty

#End Region

#Region " Constructor "

    Sub New()
        ' This call is required by the Windows Form Designer.
        MyBase.New()

        InitializeComponent()

        ' Attaching the handler here makes the list load as soon as the pane is shown.
        AddHandler MyBase.Load, AddressOf DayListPane_Load

    End Sub

#End Region

#Region " Overriding Form Functions "

    Private Sub DayListPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadDays()
    End Sub

    Public Sub LoadDays()
        ' BeginInvoke defers the refresh until the message loop runs, and the wait cursor is
        ' restored once the list is filled.
        Me.Cursor = Cursors.WaitCursor
        'Display all the days of the current year

        Me.BeginInvoke(New RefreshHandler(AddressOf RefreshHandlerVoid))

        ' Add any handlers.
        AddHandlers()
    End Sub

    Private Sub RefreshHandlerVoid()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The type checks are separate Ifs. An object that matches none of them leaves _where as it
    ''' was, and the list is refreshed anyway.
    ''' </summary>
    Public Overrides Sub Databind(ByVal obj As Object)

        If TypeOf (obj) Is Common.Business.Employee Then
            _employee = CType(obj, Common.Business.Employee)
            _where = Database.Columns.Day.EmployeeID + "=" + _employee.EmployeeID.ToString
        End If

        If TypeOf (obj) Is Common.Business.Status Then
            _status = CType(obj, Common.Business.Status)
            _where = Database.Columns.Day.StatusID + "=" + _status.StatusID.ToString
        End If

        If TypeOf (obj) Is Common.Business.WeekDay Then
            _weekDay = CType(obj, Common.Business.WeekDay)
            _where = Database.Columns.Day.WeekDayID + "=" + _weekDay.WeekDayID.ToString
        End If

        If TypeOf (obj) Is Common.Business.Week Then
            _week = CType(obj, Common.Business.Week)
            _where = Database.Columns.Day.WeekID + "=" + _week.WeekID.ToString
        End If

        'Fill the Day List
        Refresher()


    End Sub

    Private Sub Refresher()
        If _where.Length > 0 Then _where = "year(" & Database.Columns.Day.DayDate & ")=year(getdate()) and " + _where
        RefreshHandlerVoid()
    End Sub

    ''' <summary>
    ''' The caller passes a bare condition. Refresher adds the year clause when it is not empty, and
    ''' an empty string gives the default current-year list.
    ''' </summary>
    Public Overrides Sub Reload(ByVal where As String)
        Me._where = where
        Refresher()
    End Sub

    ''' <summary>
    ''' This override is empty, so calling it changes nothing in this pane.
    ''' </summary>
    Public Overrides Sub Check()

    End Sub

    Public Overrides Sub UnCheck()

    End Sub

    ''' <summary>
    ''' This overrides Control.Refresh, so every Refresh call in this pane reloads the list from the
    ''' database. On any failure the message is shown and the grid is left as it was.
    ''' </summary>
    Public Overrides Sub Refresh()
        Try

            Dim dayTable As Schema.DayTable

            Dim df As New Database.DayFacade

            Dim st As String

            st = "Year(" + Database.Columns.Day.DayDate + ")=Year(getdate())"

            'Apply filters if they exist
            If _where.Length > 0 Then
                ' _where replaces the default clause instead of being added to it. The year limit
                ' therefore comes only from the prefix that Refresher adds.
                st = _where
            End If
            'Order
            st = st + " ORDER BY " + Database.Columns.Day.DayID

            ' The facade receives the condition followed by ORDER BY DayID, so the rows come back
            ' in ID order.
            dayTable = df.GetDayTableWhere(st)

            Me.DayList.DataBind(dayTable)

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#End Region

#Region " Add Handlers "

    Private Sub AddHandlers()
        AddHandler DayList.SelectionChanged, AddressOf DayList_SelectionChanged
        AddHandler DayList.DoubleClick, AddressOf DayList_DoubleClick
        AddHandler cmiNew.Click, AddressOf CreateNew_Click
        AddHandler cmiOpen.Click, AddressOf DayList_DoubleClick
        AddHandler cmiDelete.Click, AddressOf Delete_Click
        AddHandler cmiSelectAll.Click, AddressOf SelectAll_Click
        AddHandler cmiPrint.Click, AddressOf Print_Click
    End Sub

#End Region

#Region " Handlers "

    Private Sub DayList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Send a message that the selection has changed
    End Sub

    Private Sub CreateNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CreateNew()
    End Sub

    Private Sub Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Delete()
    End Sub

    ''' <summary>
    ''' Each selected row is deleted by the DayID of the DayRow kept in its Tag. If one row fails,
    ''' its message is shown and the loop goes on to the next row. The grid is reloaded once, after
    ''' the loop ends.
    ''' </summary>
    Public Overrides Sub Delete()


        Try
            'Delete Object

            'First check if anything is selected

            If Me.DayList.SelectedRows.Count <= 0 Then
                Return
            End If

            Dim dayFacade As New Database.DayFacade

            Dim n As Integer
            Dim dgr As DataGridViewRow = Nothing


            ' The grid is not rebound until after the loop, so SelectedRows keeps the same
            ' contents while it is read by index.
            For n = 0 To Me.DayList.SelectedRows.Count - 1

                Try
                    'Get the selected row object
                    dgr = Me.DayList.SelectedRows(n)

                    'Get the row stored
                    Dim dayRow As Schema.DayRow
                    dayRow = CType(Me.DayList.SelectedRows(n).Tag, Schema.DayRow)

                    'Delete the row
                    dayFacade.DeleteDay(dayRow.DayID)
                Catch excDaySelected As Exception
                    'Error when selecting  row
                    MessageBox.Show(excDaySelected.Message)
                End Try
            Next

            Refresh()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub SelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.DayList.SelectAll()
    End Sub

    ''' <summary>
    ''' Printing starts only when at least one row is selected, but Print sends the whole grid to
    ''' DayList.Print.
    ''' </summary>
    Private Sub Print_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'First check if anything is selected

            If Me.DayList.SelectedRows.Count <= 0 Then
                Return
            Else
                Print()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DayList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Open()
    End Sub

    Public Overrides Sub CreateNew()
        'Create a new Object
        Try
            'Create a new Object
            Dim dayBusiness As New Common.Business.Day

            ' Each remembered filter object copies its ID into the new day, so the dialog opens
            ' with those IDs already filled in.
            If Not _employee Is Nothing Then
                dayBusiness.EmployeeID = _employee.EmployeeID
            End If
            If Not _status Is Nothing Then
                dayBusiness.StatusID = _status.StatusID
            End If
            If Not _weekDay Is Nothing Then
                dayBusiness.WeekDayID = _weekDay.WeekDayID
            End If
            If Not _week Is Nothing Then
                dayBusiness.WeekID = _week.WeekID
            End If

            Dim frmDay As New DayForm(dayBusiness)
            ' The dialog is modal, so Refresh runs only after it closes. The reload makes a saved
            ' day appear in the list.
            frmDay.ShowDialog()
            frmDay.Dispose()

            Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the first selected row is opened; its DayRow is wrapped in a Day for the dialog.
    ''' </summary>
    Public Overrides Sub Open()
        Try
            If Me.DayList.SelectedRows.Count <= 0 Then
                Return
            End If

            Me._rowIndexSelected = Me.DayList.SelectedRows(0).Index

            Dim dayRow As Schema.DayRow
            dayRow = CType(Me.DayList.SelectedRows(0).Tag, Schema.DayRow)

            Dim frmDay As New DayForm(New Common.Business.Day(dayRow))
            frmDay.ShowDialog()
            frmDay.Dispose()

            Refresh()

            ' After the reload, row 0 is deselected and the saved index is selected and made
            ' current. For example, if row 7 was opened, row 7 is selected again with its first
            ' cell current. If the reloaded list has fewer rows, the resulting exception is
            ' discarded.
            Me.DayList.Rows(0).Selected = False

            Me.DayList.Rows(Me._rowIndexSelected).Selected = True
            Me.DayList.CurrentCell = Me.DayList.Rows(Me._rowIndexSelected).Cells(0)
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Me.DayList.Print()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#End Region

#Region " Implement Handlers "

    ''' <summary>
    ''' LoadDays uses this delegate to queue RefreshHandlerVoid through BeginInvoke.
    ''' </summary>
    Public Delegate Sub RefreshHandler()

#End Region


End Class
