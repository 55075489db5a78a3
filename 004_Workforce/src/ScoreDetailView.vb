' Edits a single score record in a form whose panels hold editor controls, each bound to the
' form's current Score. The Load event wires the handlers, so score changes, validation,
' navigation and resizing only take effect after the form has loaded. A ScoreChanged event, or
' InitializeView, rebinds every editor; on validation the edited values are copied back into
' Score, with a default category and review filled in when none is chosen. The report, clipboard
' and delete commands act on that same Score or on the focused control.
Imports DevComponents.DotNetBar
Imports Common

Friend NotInheritable Class ScoreDetailView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf ScoreDetailView_Load
    End Sub

#Region " Public Methods "
    ''' <summary>
    ''' Passes Nothing for both arguments, which is enough here because OnScoreChanged never reads
    ''' them.
    ''' </summary>
    Public Overrides Sub InitializeView()
        OnScoreChanged(Nothing, Nothing)
    End Sub
#End Region
#Region " Helper Methods "
    Private Sub InitializeEventHandlers()
        AddHandler ScoreChanged, AddressOf OnScoreChanged
        AddHandler ScoreValidating, AddressOf OnScoreValidating
        AddHandler navGeneral.Click, AddressOf navGeneral_Click
        AddHandler Me.Resize, AddressOf Me_Resize
    End Sub
#End Region
#Region " Event Handlers "
    Private Sub ScoreDetailView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        InitializeEventHandlers()
    End Sub
    ''' <summary>
    ''' Walks every panel and each of its direct child controls. If one control fails to bind, its
    ''' message is shown and the loop moves on to the next control.
    ''' </summary>
    Private Sub OnScoreChanged(ByVal sender As Object, ByVal e As Common.ScoreEventArgs)
        Dim idx As Integer
        Dim idx2 As Integer
        Dim panel As ManagedPanel
        Dim ctrl As Control

        If Me.DesignMode Then
            Exit Sub
        Else
            For idx = 0 To Me.PanelManager1.Panels.Count - 1
                panel = CType(Me.PanelManager1.Panels(idx), ManagedPanel)
                For idx2 = 0 To panel.Controls.Count - 1
                    ctrl = panel.Controls(idx2)
                    Try
                        ' Controls that do not implement IEditorControl are skipped, so only
                        ' editors get bound to the current score.
                        Dim editor As Framework.Gui.IEditorControl = TryCast(ctrl, Framework.Gui.IEditorControl)
                        If editor IsNot Nothing Then editor.Databind(Me.Score)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' If no category or review is chosen, or the selection is zero or negative, it is replaced by
    ''' the first one the database returns.
    ''' </summary>
    Private Sub OnScoreValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Dim categoryid As Integer = Me.ScoreCategoryIDEditor1.SelectedValue
            Dim reviewid As Integer = Me.ScoreReviewIDEditor1.SelectedValue

            'Populate with defaults if needed
            If categoryid <= 0 Then
                categoryid = GetDefaultCategoryID()
            End If

            If reviewid <= 0 Then
                reviewid = GetDefaultReviewID()
            End If

            Me.Score.CategoryID = categoryid
            Me.Score.ReviewID = reviewid

            ' A ScoreID of zero or less marks a score that is not yet stored, so only a new score
            ' gets a creation time. Stored scores keep their DateStamp.
            If Me.Score.ScoreID <= 0 Then
                Me.Score.DateStamp = Now
            End If

            ' Any exception above ends the handler and cancels validation, so fields not yet
            ' assigned keep their previous values.
            Me.Score.Value = ScoreValueEditor1.Value

        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub
    ''' <summary>
    ''' If the lookup throws, for example because no categories exist, the Catch ends the function
    ''' without a Return, so it yields 0 and the score gets CategoryID 0.
    ''' </summary>
    Private Function GetDefaultCategoryID() As Integer
        Dim f As Database.CategoryFacade = New Database.CategoryFacade
        Try
            Return f.GetAllCategories(0).CategoryID
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Behaves like GetDefaultCategoryID: it returns the first review's ID, or 0 when the lookup
    ''' throws.
    ''' </summary>
    Private Function GetDefaultReviewID() As Integer
        Dim f As Database.ReviewFacade = New Database.ReviewFacade
        Try
            Return f.GetAllReviews(0).ReviewID
        Catch ex As Exception
        End Try
    End Function
    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        navGeneral.Checked = True
        PanelManager1.SelectedPanel = pnlGeneral
    End Sub
    Private Sub Me_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Leaves a 170-pixel strip beside the panels; a form 800 wide gives panels 630 wide.
        Me.PanelManager1.Width = Me.Width - 170
    End Sub
#End Region
#Region " Public Methods "
    Public Overrides Sub Export()
        Dim writer As ReportDocument
        Try
            writer = New ReportDocument
            ' The report is built from the text that Score.ToString returns, not from the editors'
            ' current contents.
            writer.SetSource(Me.Score.ToString)
            writer.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Overrides Sub Print()
        Dim writer As ReportDocument
        Try
            writer = New ReportDocument
            writer.SetSource(Me.Score.ToString)
            writer.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Overrides Sub Refresh()
        Me.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.ScoreEventArgs(Me.Score)))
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
            ' If the focused control does not implement IEditControl, or no control has focus, the
            ' cast or the call throws, and the empty Catch turns the command into a no-op. Copy
            ' and Paste work the same way.
            DirectCast(Me.ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub Copy()
        Try
            DirectCast(Me.ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub Paste()
        Try
            DirectCast(Me.ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AddScoreCategory(ByVal sender As Object, ByVal e As EventArgs) Handles ScoreCategoryIDEditor1.AddNewItemClicked
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim f As New CategoryForm
            ' ShowDialog blocks until the category form closes. Rebinding afterwards reloads the
            ' editor so that a newly added category can be selected.
            f.ShowDialog()
            f.Dispose()
            Me.ScoreCategoryIDEditor1.DataBind(Me.Score)
        Catch ex As Exception

        End Try
        ' Every exception in the block is caught, so the cursor is always restored here.
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub AddScoreReview(ByVal sender As Object, ByVal e As EventArgs) Handles ScoreReviewIDEditor1.AddNewItemClicked
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim f As New ReviewForm
            f.ShowDialog()
            f.Dispose()
            ' Rebinds the review editor after the modal form closes, so that a new review shows up
            ' in its list.
            Me.ScoreReviewIDEditor1.DataBind(Me.Score)

        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default

    End Sub
#End Region

End Class
