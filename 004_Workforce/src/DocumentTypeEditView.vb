' Edits one document type on a form whose two pages are switched by navigation items. Once the
' form loads, each change of document type binds every editor control on every panel to the
' current object and reloads the document list filtered by its ID. Validation copies the name and
' description text back onto the object. Print and export hand the object's string form to a
' report document, and clipboard commands go to the focused control.
Imports Common, Framework.Gui, Framework

Partial Class DocumentTypeEditView : Inherits Framework.Gui.DocumentTypeBaseView

    ''' <summary>
    ''' Only Load is wired here; the remaining handlers are attached in Init when the form loads.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler Load, AddressOf View_Load

    End Sub

    Private Sub View_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        AdjustWidth()
        Init()

    End Sub

    Private Sub View_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The switcher stays 170 pixels narrower than the view, so an 800-pixel view gives a
        ' 630-pixel switcher.
        PanelSwitcher.Width = Me.Width - 170

    End Sub

    Private Sub AdjustWidth()

    End Sub

    Public Overrides Sub InitializeView()

        ' Both arguments are Nothing because SetEditorValue reads only the DocumentType property,
        ' so this rebinds from the current state.
        SetEditorValue(Nothing, Nothing)

    End Sub

    Private Sub Init()

        AddHandler DocumentTypeChanged, AddressOf SetEditorValue
        AddHandler DocumentTypeValidating, AddressOf View_DocumentTypeValidating
        AddHandler GeneralNavItem.Click, AddressOf ShowGeneralPage
        AddHandler DocumentNavItem.Click, AddressOf ShowDocumentTypeListPage
        AddHandler Resize, AddressOf View_Resize

    End Sub

    Private Sub SetEditorValue(ByVal sender As Object, ByVal e As DocumentTypeEventArgs)
        ' In the designer there is no document type to bind, so binding and reload are skipped.
        If Me.DesignMode = True Then Return
        ' Every control on every managed panel is tried as an editor; a control that is not an
        ' IEditorControl is skipped.
        For i As Integer = 0 To PanelSwitcher.Panels.Count - 1
            Dim pnl As ManagedPanel = PanelSwitcher.Panels(i)
            For j As Integer = 0 To pnl.Controls.Count - 1
                Dim editor As Control = pnl.Controls(j)
                Try
                    Dim bindable As IEditorControl = TryCast(editor, IEditorControl)
                    If bindable IsNot Nothing Then bindable.Databind(DocumentType)
                Catch ex As Exception
                    ' A failing editor reports its message, and the loops then move on to the
                    ' remaining controls.
                    MessageBox.Show(ex.Message)

                End Try
            Next
        Next

        ' The filter uses the current DocumentType, not e; an ID of 7 gives "DocumentTypeID
        ' = 7".
        DocumentList.Reload("DocumentTypeID = " & DocumentType.DocumentTypeID.ToString())

    End Sub

    Private Sub View_DocumentTypeValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' A failed assignment sets e.Cancel, so validation fails.
            DocumentType.Description = DescriptionEditor.Text
            DocumentType.Name = NameEditor.Text
        Catch ex As Exception
            e.Cancel = True

        End Try

    End Sub

    Private Sub ShowDocumentTypeListPage(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The two navigation items are kept mutually exclusive, matching the selected panel.
        DocumentNavItem.Checked = True
        GeneralNavItem.Checked = False
        PanelSwitcher.SelectedPanel = DocumentPanel
    End Sub

    Private Sub ShowGeneralPage(ByVal sender As Object, ByVal e As System.EventArgs)
        GeneralNavItem.Checked = True
        DocumentNavItem.Checked = False
        PanelSwitcher.SelectedPanel = GeneralPanel
    End Sub

    Public Overrides Sub Export()
        Try
            Dim view_Print As New ReportDocument()
            ' Export differs from Print only in the final call, Normalize instead of PrintReport.
            view_Print.SetSource(DocumentType.ToString())
            view_Print.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Public Overrides Sub Print()
        Try
            Dim view_Print As New ReportDocument()
            view_Print.SetSource(DocumentType.ToString())
            view_Print.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Public Overrides Sub Refresh()
        ' The current document type is wrapped twice, first as document-type args and then as
        ' change args, before notifying.
        NotifyChange(Me, New ChangeEventArgs(New DocumentTypeEventArgs(DocumentType)))
    End Sub

    Public Overrides Sub Delete()
        Try
            ' Errors from the base delete are shown to the user instead of propagating.
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Cut()

        Try
            ' If the focused control is not an IEditControl, the cast throws and the empty catch
            ' turns the command into a no-op.
            CType(ActiveControl, IEditControl).Cut()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Copy()
        Try
            CType(ActiveControl, IEditControl).Copy()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            CType(ActiveControl, IEditControl).Paste()
        Catch ex As Exception

        End Try
    End Sub
End Class
