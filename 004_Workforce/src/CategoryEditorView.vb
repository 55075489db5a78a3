' Edits one Category object through editor controls spread over managed panels. Once the view
' loads, it wires its handlers. On each category change it binds every editor control to the
' current Category and reloads the score list. On validation it copies the control values back
' into the Category. Two navigation buttons switch between the general and score panels, and the
' clipboard commands pass through to the focused control.
Imports Framework.Gui
Imports Framework.Gui.EditorServices
Imports Framework.Gui.Adapters
Imports Database

Friend NotInheritable Class CategoryEditorView
    Inherits CategoryBaseView

    Public Sub New()
        InitializeComponent()
        ' Handlers are wired on Load rather than here, so the panels and controls already exist
        ' when they are attached.
        AddHandler Me.Load, AddressOf CategoryEditorView_Load
    End Sub

    Private Sub CategoryEditorView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        InitializeControls()
        AttachEvents()
    End Sub

    Private Sub CategoryEditorView_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The panel keeps a fixed 170-pixel margin, so a 900-wide view gives a 730-wide panel.
        PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub InitializeControls()
    End Sub

    Public Overrides Sub InitializeView()
        ' Calls the change handler directly with Nothing arguments, which works because the
        ' handler reads only the Category property.
        CategoryEditorView_CategoryChanged(Nothing, Nothing)
    End Sub

    Private Sub AttachEvents()
        AddHandler CategoryChanged, AddressOf CategoryEditorView_CategoryChanged
        AddHandler CategoryValidating, AddressOf CategoryEditorView_CategoryValidating
        AddHandler navGeneral.Click, AddressOf navGeneral_Click
        AddHandler navScore.Click, AddressOf navScore_Click
        ' Resize is attached only after Load, so earlier resizes leave the panel width unchanged.
        AddHandler Me.Resize, AddressOf CategoryEditorView_Resize
    End Sub

    Private Sub CategoryEditorView_CategoryChanged(ByVal sender As Object, ByVal e As Common.CategoryEventArgs)
        If Not Me.DesignMode Then
            ' A control that is not an IEditorControl fails the cast and is skipped, so only
            ' editor controls get bound.
            For i As Integer = 0 To PanelManager1.Panels.Count - 1
                Dim panel As Common.ManagedPanel = CType(PanelManager1.Panels(i), Common.ManagedPanel)
                For j As Integer = 0 To panel.Controls.Count - 1
                    Dim ctl As Control = panel.Controls(j)
                    Try
                        CType(ctl, Framework.Gui.IEditorControl).Databind(Category)
                    Catch ex As Exception
                    End Try
                Next
            Next
            ' This runs outside the Try, so Category must already be set when the handler fires.
            ScoreListPane1.Reload(StringTable.GetString(-2086246839) & Category.CategoryID.ToString())
        End If
    End Sub

    Private Sub CategoryEditorView_CategoryValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Dim typeId As Integer = CategoryCategoryTypeIDEditor1.SelectedValue
            ' A selection of zero or less falls back to the first category type.
            If typeId <= 0 Then
                typeId = GetDefaultCategoryTypeID()
            End If
            Category.CategoryTypeID = typeId
            Category.Acronym = CategoryAcronymEditor1.Text
            Category.Description = CategoryDescriptionEditor1.Text
            Category.Name = CategoryNameEditor1.Text
            Category.Sequence = Convert.ToInt32(CategorySequenceEditor1.Value)
        Catch ex As Exception
            ' A failure in any assignment cancels validation, and properties assigned before it
            ' keep their new values.
            e.Cancel = True
        End Try
    End Sub

    Private Function GetDefaultCategoryTypeID() As Integer
        Dim typeId As Integer
        Dim facade As New Database.CategoryTypeFacade()
        Try
            ' An empty type list or a failed call leaves typeId at its default of 0.
            typeId = facade.GetAllCategoryTypes()(0).CategoryTypeID
        Catch ex As Exception
        End Try
        Return typeId
    End Function

    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each button checks itself and unchecks the other, so exactly one panel is marked as
        ' selected.
        navGeneral.Checked = True
        navScore.Checked = False
        PanelManager1.SelectedPanel = pnlGeneral
    End Sub

    Private Sub navScore_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        navScore.Checked = True
        navGeneral.Checked = False
        PanelManager1.SelectedPanel = pnlScore
    End Sub

    Public Overrides Sub Export()
        Try
            Dim report As New ReportDocument()
            report.SetSource(Category.ToString())
            report.Normalize()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim report As New ReportDocument()
            report.SetSource(Category.ToString())
            report.PrintReport()
        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Raises a change notification that carries the current Category instead of reloading it.
        NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.CategoryEventArgs(Category)))
    End Sub

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            ' Delete failures are shown to the user instead of being propagated.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Cut()
        Try
            ' Acts only when the focused control is an IEditControl; otherwise the cast fails and
            ' nothing happens.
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

End Class
