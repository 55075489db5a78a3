' Edits a single Target record in a Windows Forms view built on TargetBaseView. Event handlers are
' attached on Load. After that, each target change rebinds every control in every managed panel,
' and each validation copies the editor values back into Target. The cut, copy and paste commands
' go to the active control. Export and print build a report from Target's string form. Failures
' are either swallowed or shown in a message box.
Imports Common
Imports Framework.Gui
Imports System.ComponentModel

Partial Friend NotInheritable Class TargetEditorView
    Inherits TargetBaseView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        AddHandler Load, AddressOf TargetEditorView_Load
        'Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub TargetEditorView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WireEvents()
    End Sub

    Private Sub ResizePanels(ByVal sender As Object, ByVal e As EventArgs)
        ' Keeps a fixed 170-pixel margin beside the panel area, so a view 800 wide gives panels
        ' 630 wide.
        PanelManager1.Width = Me.Width - 170
    End Sub

    Public Overrides Sub InitializeView()
        ' BindTarget ignores its arguments and reads the Target property, so Nothing is enough
        ' here.
        BindTarget(Nothing, Nothing)
    End Sub

    Private Sub WireEvents()
        AddHandler TargetChanged, AddressOf BindTarget
        AddHandler TargetValidating, AddressOf Save
        AddHandler navGeneral.Click, AddressOf navGeneral_Click
        AddHandler Resize, AddressOf ResizePanels
    End Sub

    Private Sub BindTarget(ByVal sender As Object, ByVal e As TargetEventArgs)
        If DesignMode Then
            Return
        End If
        Dim i As Integer
        Dim x As Integer

        For i = 0 To PanelManager1.Panels.Count - 1
            Dim p As ManagedPanel = CType(PanelManager1.Panels(i), ManagedPanel)
            For x = 0 To p.Controls.Count - 1
                Dim c As Control = p.Controls(x)
                Try
                    ' Controls that do not implement IEditorControl throw on the cast, and that
                    ' error is swallowed, so they are skipped silently; a failing Databind is
                    ' skipped the same way.
                    CType(c, IEditorControl).Databind(Target)
                Catch ex As Exception

                End Try
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes the editor values back into Target when it validates. Steps run in order, so an
    ''' exception stops the rest, cancels validation and leaves the earlier fields assigned.
    ''' </summary>
    Private Sub Save(ByVal sender As Object, ByVal e As CancelEventArgs)
        Try
            Dim id As Integer = TargetEmployeeIDEditor1.SelectedValue
            ' A selection of zero or less counts as no employee, so the ID falls back to the first
            ' employee from GetSystemEmployeeID.
            If id <= 0 Then
                id = GetSystemEmployeeID()
            End If
            Target.EmployeeID = id
            ' Only unsaved targets (ID zero or less) get a new DateStamp, so existing records keep
            ' theirs.
            If Target.TargetID <= 0 Then
                Target.DateStamp = Now
            End If
            Target.IsEligible = TargetIsEligibleEditor1.Checked
            ' The name is built from the year editor, so a year value of 7 gives "Target for year
            ' 7".
            Target.Name = "Target for year " & TargetYearEditor1.Value.ToString
            ' CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
            Target.Value = CInt(TargetValueEditor1.Value)
            Target.Year = CInt(TargetYearEditor1.Value)
        Catch ex As Exception
            e.Cancel = True

        End Try
    End Sub

    Private Function GetSystemEmployeeID() As Integer

        Dim sysEmp As Integer
        Dim employeeFacade As New Database.EmployeeFacade()
        Try
            ' If the list is empty or the call fails, sysEmp stays 0, and Save then assigns
            ' EmployeeID 0.
            sysEmp = employeeFacade.GetAllEmployees()(0).EmployeeID
        Catch ex As Exception

        End Try
        Return sysEmp
    End Function

    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As EventArgs)
        navGeneral.Checked = True
        PanelManager1.SelectedPanel = pnlGeneral
    End Sub

    Public Overrides Sub [Export]()
        Try
            Dim report As New ReportDocument()
            report.SetSource(Target.ToString)
            report.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub [Print]()
        Try
            Dim report As New ReportDocument()
            report.SetSource(Target.ToString)
            report.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Target is wrapped in TargetEventArgs inside ChangeEventArgs so listeners receive the
        ' current record.
        NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New TargetEventArgs(Target)))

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
            ' When the active control is not an IEditControl, the cast fails and the command is
            ' silently ignored.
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

    Private Sub AddNewItemClicked(ByVal sender As Object, ByVal e As EventArgs) Handles TargetEmployeeIDEditor1.AddNewItemClicked
        Cursor = Cursors.WaitCursor
        Try
            Dim employeeForm As New EmployeeForm
            employeeForm.ShowDialog()
            employeeForm.Dispose()
            ' The employee editor is rebound after the dialog closes, so employees added there can
            ' be selected.
            TargetEmployeeIDEditor1.DataBind(Target)
        Catch ex As Exception

        End Try
        ' The cursor is reset after the Try block, so it is restored even when the dialog or the
        ' rebind fails.
        Cursor = Cursors.Default

    End Sub
End Class
