''' <summary>
''' Hosts one chart at a time in pnlContent, switching among four chart views keyed by
''' PersonnelEventType. On load it tags each menu item with its event type and shows the termination
''' chart. A combo box selection or a Reload call then maps display text or a tag name back to a
''' type. LoadChart disposes the current chart, builds the new one docked to fill the panel, and
''' updates the header and a five-step progress bar. Errors are swallowed silently everywhere except
''' LoadChart, which shows them in a message box.
''' </summary>
Friend NotInheritable Class ChartHostForm

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub Load_Event(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        LoadCharts()

    End Sub

    Private Sub LoadCharts()
        Try

            ' These tags must be set before Reload runs, because its Case clauses call
            ' Tag.ToString. An unset Tag is Nothing, so the resulting exception would be caught
            ' and ignored, leaving no chart.
            itemEEOC.Tag = PersonnelEventType.EEOC
            itemLocation.Tag = PersonnelEventType.Location
            itemExits.Tag = PersonnelEventType.Termination
            itemHired.Tag = PersonnelEventType.NewHired

            ''Select Tag for load
            LoadChart(PersonnelEventType.Termination)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cboCharts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCharts.SelectedIndexChanged

        Try

            ' Passes the displayed text, which Reload matches against each item's Text.
            Reload(cboCharts.Text)

        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Reload(ByVal Tag As String)

        Try

            Select Case Tag

                ' Tag may be either an item's display text or the enum member name. So both
                ' Reload("Termination") and the exits item's text select the termination chart,
                ' and unmatched text does nothing.
                Case itemEEOC.Text, itemEEOC.Tag.ToString
                    LoadChart(PersonnelEventType.EEOC)

                Case itemLocation.Text, itemLocation.Tag.ToString
                    LoadChart(PersonnelEventType.Location)

                Case itemExits.Text, itemExits.Tag.ToString
                    LoadChart(PersonnelEventType.Termination)

                Case itemHired.Text, itemHired.Tag.ToString
                    LoadChart(PersonnelEventType.NewHired)


            End Select

        Catch ex As Exception

        End Try


    End Sub

    'This method is used to load different type of charts
    Private Sub LoadChart(ByVal Chart As PersonnelEventType)

        ' The header shows this base title while loading. After a termination load the Finally
        ' block shows "Advanced Report Module -  | Termination", with two spaces from the joined
        ' strings.
        Dim ChartTitle As String = "Advanced Report Module - "

        ChartHeader.Text = ChartTitle

        Try

            ' Maximum is 5, so the stage values 1 to 5 set below stay within range. DoEvents lets
            ' the bar paint before work starts.
            ShowProgressBar(True, 5)
            Application.DoEvents()

            'remove all previous charts
            Dim oldCharts(pnlContent.Controls.Count - 1) As Control
            ' Copying first lets Clear detach every chart before each is disposed, rather than
            ' disposing while iterating the live collection. With no charts the array is simply
            ' empty.
            pnlContent.Controls.CopyTo(oldCharts, 0)
            pnlContent.Controls.Clear()
            For Each oldChart As Control In oldCharts
                oldChart.Dispose()
            Next
            ProgressBar1.Value = 1
            Me.Refresh()

            Dim newChartToLoad As Control = Nothing
            ProgressBar1.Value = 2
            Me.Refresh()

            'Only load the chart if it was not loaded already
            If curChartLoaded(Chart) Then Exit Try

            ProgressBar1.Value = 3
            Me.Refresh()

            Select Case Chart

                Case PersonnelEventType.EEOC
                    ChartTitle += " | EEOC"
                    newChartToLoad = New EmployeeStatusChart

                Case PersonnelEventType.Location
                    ChartTitle += " | Location"

                    newChartToLoad = New LocationEmployeeChart

                Case PersonnelEventType.NewHired
                    ChartTitle += " | New Hired"

                    newChartToLoad = New HireTrendChart

                Case PersonnelEventType.Termination
                    ChartTitle += " | Termination"

                    newChartToLoad = New TerminationChartView

            End Select

            ProgressBar1.Value = 4
            Me.Refresh()

            'add the new chart
            If newChartToLoad Is Nothing Then Exit Try

            ' Filling the panel lets the chart resize with the form.
            newChartToLoad.Dock = DockStyle.Fill
            pnlContent.Controls.Add(newChartToLoad)
            ProgressBar1.Value = 5
            Application.DoEvents()

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        Finally

            ' Runs even after an error, so the bar is hidden again. If the failure came before the
            ' Select, the header keeps only the base title.
            ChartHeader.Text = ChartTitle
            ShowProgressBar(False, 5)

        End Try

    End Sub

    ''Lee el grafico en pantalla para asi no volverlo a cargar
    Private Function curChartLoaded(ByVal Chart As PersonnelEventType) As Boolean

        Try

            ' Only the first control is checked, since LoadChart keeps a single chart in the
            ' panel. An exception falls through the empty Catch, and the function then returns
            ' False by default.
            If pnlContent.Controls.Count <= 0 Then Return False

            Select Case Chart

                Case PersonnelEventType.EEOC
                    If TypeOf (pnlContent.Controls.Item(0)) Is EmployeeStatusChart Then
                        Return True
                    End If

                Case PersonnelEventType.Location
                    If TypeOf (pnlContent.Controls.Item(0)) Is LocationEmployeeChart Then
                        Return True
                    End If

                Case PersonnelEventType.NewHired
                    If TypeOf (pnlContent.Controls.Item(0)) Is HireTrendChart Then
                        Return True
                    End If

                Case PersonnelEventType.Termination
                    If TypeOf (pnlContent.Controls.Item(0)) Is TerminationChartView Then
                        Return True
                    End If

            End Select

            Return False

        Catch ex As Exception
        End Try

    End Function


    Public Sub ShowProgressBar(ByVal show As Boolean, ByVal max As Integer)

        Try

            ' DoEvents repaints the form so the visibility change shows before chart construction
            ' continues.
            ProgressBar1.Visible = show
            ProgressBar1.Maximum = max
            Application.DoEvents()

        Catch ex As Exception
        End Try

    End Sub

End Class
