' Shows and edits one review type in a detail view with two switchable panels, General and Review.
' On load, handlers for change, validation, navigation and resizing are attached. Whenever the
' review type changes, and once through InitializeView, every editor control in every panel is
' rebound to the current ReviewType and the review list pane is reloaded for its ID. Print,
' export, refresh, delete and clipboard commands act on that same ReviewType or on the focused
' control.
Imports Framework
Imports Framework.Gui
Imports Framework.Reports
Imports Common
Imports DevComponents.DotNetBar

Friend NotInheritable Class ReviewTypeDetailView
    Inherits ReviewTypeBaseView

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf ReviewTypeDetailView_Load
    End Sub

    Private Sub ReviewTypeDetailView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AlignPanels()
        RegisterHandlers()
    End Sub

    ''' <summary>
    ''' Runs on Resize and keeps the panel manager 170 pixels narrower than the view, so a
    ''' 900-pixel-wide view gives a 730-pixel panel manager.
    ''' </summary>
    Private Sub AlignPanels(ByVal sender As Object, ByVal e As EventArgs)
        PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub AlignPanels()
    End Sub

    Public Overrides Sub InitializeView()
        ' Passes Nothing for both arguments, because the handler reads ReviewType from the base
        ' view and not from its event args.
        ReviewTypeDetailView_ReviewTypeChanged(Nothing, Nothing)
    End Sub

    Private Sub RegisterHandlers()
        ' Add handlers for your gui elements
        AddHandler ReviewTypeChanged, New ReviewTypeEventHandler(AddressOf ReviewTypeDetailView_ReviewTypeChanged)
        AddHandler ReviewTypeValidating, AddressOf ReviewTypeDetailView_ReviewTypeValidating
        AddHandler navGeneral.Click, AddressOf navGeneral_Click
        AddHandler navReview.Click, AddressOf navReview_Click
        AddHandler Me.Resize, AddressOf AlignPanels
    End Sub

    Private Sub ReviewTypeDetailView_ReviewTypeChanged(ByVal sender As Object, ByVal e As Common.ReviewTypeEventArgs)
        If Me.DesignMode Then Return

        Dim panel As ManagedPanel
        For i As Integer = 0 To PanelManager1.Panels.Count - 1
            panel = PanelManager1.Panels(i)
            ' Set the data source on all controls in all panels
            For j As Integer = 0 To panel.Controls.Count - 1
                Dim ctl As System.Windows.Forms.Control = panel.Controls(j)
                ' Each control has its own Try, so one failing binding shows its message and the
                ' loop carries on with the remaining controls.
                Try
                    ' Controls that are not IEditorControl are skipped; the rest bind to the
                    ' current ReviewType.
                    Dim editor As IEditorControl = TryCast(ctl, IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(ReviewType)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next

        ' Filters the list by the current ID, so an ID of 7 gives "ReviewTypeID=7".
        ReviewListPane1.Reload("ReviewTypeID=" & ReviewType.ReviewTypeID.ToString)
    End Sub

    Private Sub ReviewTypeDetailView_ReviewTypeValidating(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs)
        Try
            ' Any exception from the Name setter cancels validation and rejects the edit, and its
            ' message is not shown.
            ReviewType.Name = ReviewTypeNameEditor1.Text
        Catch ex As Exception
            e.Cancel = True

        End Try
    End Sub

    Private Sub navGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The two nav buttons act as a radio pair: exactly one stays checked, and it matches the
        ' selected panel.
        navGeneral.Checked = True
        navReview.Checked = False
        PanelManager1.SelectedPanel = pnlGeneral
    End Sub

    Private Sub navReview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        navReview.Checked = True
        navGeneral.Checked = False
        PanelManager1.SelectedPanel = pnlReview
    End Sub

    Public Overrides Sub [Export]()
        Try
            Dim rev As New ReportDocument
            rev.SetSource(ReviewType.ToString)
            rev.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim rev As New ReportDocument
            rev.SetSource(ReviewType.ToString)
            rev.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Raises a change notification wrapping the current ReviewType instead of reloading data
        ' here.
        NotifyChange(Me, New ChangeEventArgs(New ReviewTypeEventArgs(ReviewType)))
    End Sub

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Cut()

        Try
            ' If the focused control does not implement IEditControl, the cast throws and the
            ' command is silently ignored, as in Copy and Paste.
            CType(Me.ActiveControl, IEditControl).Cut()
        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Copy()
        Try
            CType(Me.ActiveControl, IEditControl).Copy()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            CType(Me.ActiveControl, IEditControl).Paste()
        Catch ex As Exception

        End Try
    End Sub
End Class
