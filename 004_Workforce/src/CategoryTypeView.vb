' Hosts an editor view for one category type, with a general panel and a category panel that two
' navigation buttons switch between. Event wiring is deferred to the Load event. From then on,
' each CategoryTypeChanged pushes the current CategoryType into every editor control on the
' managed panels and reloads the category list filtered by its ID. Validating copies the name
' editor's text back into the object. Export and print build a ReportDocument from the object's
' string form, and cut, copy and paste go to whichever control has focus.
Imports System.ComponentModel
Imports Framework.Gui

Friend NotInheritable Class CategoryTypeView
    Inherits CategoryTypeBaseView

    Public Sub New()

        InitializeComponent()

        ' Subscriptions are made in InitEvents from this Load handler, so a CategoryTypeChanged
        ' raised before Load does not reach the binding code.
        AddHandler Me.Load, AddressOf Me.GeneralProfile_Load

    End Sub
    Private Sub GeneralProfile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        InitView()
        InitEvents()

    End Sub
    Private Sub Resize_Panel(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Keeps the panel area 170 pixels narrower than the view; a view 800 wide gives a panel
        ' 630 wide.
        PanelManager1.Width = Me.Width - 170

    End Sub
    Private Sub InitView()

    End Sub
#Region " Overrides "

    Public Overrides Sub InitializeView()

        ' Passing Nothing is fine because the handler reads Me.CategoryType, not its arguments.
        View_CategoryTypeChanged(Nothing, Nothing)

    End Sub
    Private Sub InitEvents()


        AddHandler Me.CategoryTypeChanged, AddressOf View_CategoryTypeChanged
        AddHandler Me.CategoryTypeValidating, AddressOf View_CategoryTypeValidating
        AddHandler navGeneral.Click, AddressOf navGeneral_Click
        AddHandler navCategory.Click, AddressOf navCategory_Click
        AddHandler Me.Resize, AddressOf Resize_Panel

    End Sub
    Private Sub View_CategoryTypeChanged(ByVal sender As Object, ByVal e As Common.CategoryTypeEventArgs)

        If Me.DesignMode Then
        Else
            'databind
            For i As Integer = 0 To PanelManager1.Panels.Count - 1
                Dim pg As Common.ManagedPanel = CType(PanelManager1.Panels(i), Common.ManagedPanel)
                For j As Integer = 0 To pg.Controls.Count - 1
                    Dim ctrl As Control = pg.Controls(j)
                    Try
                        ' A control that does not implement IEditorControl fails the cast and the
                        ' empty Catch skips it, so only editor controls are bound; errors thrown
                        ' by Databind itself are also dropped.
                        CType(ctrl, IEditorControl).Databind(Me.CategoryType)
                    Catch ex As Exception
                    End Try
                Next
            Next
            ' The filter is built as text, so an ID of 7 gives "CategoryTypeID=7".
            Me.CategoryListPane1.Reload("CategoryTypeID=" & Me.CategoryType.CategoryTypeID.ToString)
        End If
    End Sub
    Private Sub View_CategoryTypeValidating(ByVal sender As Object, ByVal e As CancelEventArgs)
        Try
            ' Errors from setting Name are swallowed and e.Cancel is never set, so this handler
            ' never stops validation.
            Me.CategoryType.Name = CategoryTypeNameEditor1.Text
        Catch ex As Exception
        End Try

    End Sub
    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The two navigation buttons are kept mutually exclusive, with exactly one checked.
        Me.navGeneral.Checked = True
        Me.navCategory.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral


    End Sub
    Private Sub navCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.navCategory.Checked = True
        Me.navGeneral.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlCategory


    End Sub
    Public Overrides Sub Export()
        Try
            Dim mg As New ReportDocument
            ' The report source is the text from CategoryType.ToString; any failure appears in a
            ' message box titled with the view's Text.
            mg.SetSource(Me.CategoryType.ToString)
            mg.Normalize()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
    Public Overrides Sub Print()
        Try
            Dim mg As New ReportDocument
            mg.SetSource(Me.CategoryType.ToString)
            mg.PrintReport()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub
    Public Overrides Sub Refresh()

        ' Raises a change notification carrying the current CategoryType instead of repainting.
        NotifyChange(Me, New ChangeEventArgs(New Common.CategoryTypeEventArgs(Me.CategoryType)))

    End Sub

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub


    Public Overrides Sub Cut()
        Try
            ' If the focused control does not implement IEditControl, the cast fails and the
            ' command silently does nothing.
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

#End Region

End Class
