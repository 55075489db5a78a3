' Provides a WinForms editor for a single grant record on top of a base view that supplies the
' Grant property and its change and validation events. Once the form loads, each grant change
' rebinds every editor control found in PanelManager1's panels. Each validation copies values from
' five specific editor controls back onto the grant. Export, print, refresh, delete and clipboard
' commands act on the current grant or on the focused control, and failures are either shown in a
' message box or ignored.
Imports Common
Imports Database

Friend NotInheritable Class GrantEditView
    Inherits Framework.Gui.GrantBaseView

    Public Sub New()
        InitializeComponent()
        ' The grant, validation, navigation and resize handlers are attached only when Load fires,
        ' so events raised before the form loads reach none of them.
        AddHandler Me.Load, AddressOf Me.GrantForm_Load
    End Sub

#Region "Overrides"

    Private Sub GrantForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ViewInitialize()
    End Sub

    Private Sub GrantForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The panel follows the form's width less 170 pixels, so an 800-wide form gives a 630-wide
        ' panel.
        PanelManager1.Width = Me.Width - 170
    End Sub

    Public Overrides Sub InitializeView()
        ' Null arguments are fine here because HandleGrantChanged reads only Me.Grant.
        HandleGrantChanged(Nothing, Nothing)
    End Sub

    Private Sub ViewInitialize()
        AddHandler Me.GrantChanged, AddressOf HandleGrantChanged
        AddHandler Me.GrantValidating, AddressOf HandleGrantValidating
        AddHandler Me.navGeneral.Click, AddressOf navGeneral_Click
        AddHandler Me.Resize, AddressOf GrantForm_Resize
    End Sub


    Private Sub HandleGrantChanged(ByVal sender As Object, ByVal e As Common.GrantEventArgs)
        Dim panel As ManagedPanel
        Dim i As Integer, j As Integer
        Dim c As System.Windows.Forms.Control
        Dim ed As Framework.Gui.IEditorControl

        ' In the designer there is no grant to bind, so binding is skipped.
        If Me.DesignMode Then Exit Sub

        For i = 0 To PanelManager1.Panels.Count - 1
            panel = PanelManager1.Panels.Item(i)

            For j = 0 To panel.Controls.Count - 1
                c = panel.Controls.Item(j)
                ' The Try wraps each control separately, so one failed bind shows its message and
                ' the loop carries on with the next control.
                Try
                    ' Controls that are not editors are skipped.
                    ed = TryCast(c, Framework.Gui.IEditorControl)
                    If ed IsNot Nothing Then ed.Databind(Grant)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next
    End Sub

    Private Sub HandleGrantValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Any failure stops the remaining assignments without undoing earlier ones, and cancels
        ' validation.
        Try
            Dim EmployeeID As Integer
            EmployeeID = CType(Me.GrantEmployeeIDEditor1, Common.XPComboLabel).SelectedValue
            ' A selection of zero or less falls back to the first employee, which becomes 0 when
            ' that lookup fails.
            If EmployeeID <= 0 Then
                EmployeeID = GetFirstEmployeeID()
            End If

            Me.Grant.EmployeeID = EmployeeID
            ' Only a grant without a positive ID gets a timestamp and a Number, which is the first
            ' dash-separated group of a new GUID: eight hex characters.
            If Me.Grant.GrantID <= 0 Then
                Me.Grant.DateStamp = Now
                Me.Grant.Number = System.Guid.NewGuid.ToString.Split("-"c)(0)
            End If
            Me.Grant.EligibilityDate = CType(Me.GrantEligibilityDateEditor1, Common.XPDatePickerLabel).Value
            Me.Grant.IsEnrolled = CType(Me.GrantIsEnrolledEditor1, System.Windows.Forms.CheckBox).Checked
            Me.Grant.Notes = CType(Me.GrantNotesEditor1, Common.XPTextBoxLabel).Text
            Me.Grant.Value = CDbl(CType(Me.GrantValueEditor1, Common.XPNumericLabel).Value)
        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub

    Private Function GetFirstEmployeeID() As Integer
        Dim o As EmployeeFacade = New EmployeeFacade

        Try
            ' Any exception, including one from an empty list, is swallowed, and the function then
            ' ends without a Return, giving Integer's default of 0.
            Return o.GetAllEmployees()(0).EmployeeID
        Catch ex As Exception
        End Try

    End Function

    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navGeneral.Checked = True
        Me.PanelManager1.SelectedPanel = pnlGeneral
    End Sub

    Public Overrides Sub Export()
        Try
            Dim grantReport As ReportDocument = New ReportDocument
            ' Export and Print both build a fresh report from the grant's string form.
            grantReport.SetSource(Me.Grant.ToString)
            grantReport.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim grantReport As ReportDocument = New ReportDocument
            grantReport.SetSource(Me.Grant.ToString)
            grantReport.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Wraps the current grant in change arguments so that listeners handle it as a change.
        Me.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.GrantEventArgs(Me.Grant)))
    End Sub

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

    Public Overrides Sub Cut()
        Try
            ' If the focused control is missing or lacks IEditControl, the exception is swallowed
            ' and the command does nothing.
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

    Private Sub OnAddEmployeeClick(ByVal sender As Object, ByVal e As EventArgs) Handles GrantEmployeeIDEditor1.AddNewItemClicked
        ' The cursor reset follows a Try that catches everything, so it runs even when the dialog
        ' fails.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Try
            Dim employeeForm As New EmployeeForm
            employeeForm.ShowDialog()
            employeeForm.Dispose()
            ' After the dialog closes, the employee editor is bound to the current grant again.
            Me.GrantEmployeeIDEditor1.DataBind(Me.Grant)
        Catch ex As Exception
        End Try
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
