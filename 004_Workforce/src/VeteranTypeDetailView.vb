' Shows one veteran type across general, applicant and employee panels and answers the shell's
' print, export, refresh, delete and clipboard commands. Handlers are wired when the control
' loads, so the event-driven binding, the side navigation and the resize handling start only after
' Load. Each bind pushes the shared VeteranType into every editor control and reloads both list
' panes filtered by its ID. On validation the name is copied back from the name editor.
Imports Framework.Gui
Imports Common
Imports System.Text
Imports System.ComponentModel

Partial Friend NotInheritable Class VeteranTypeDetailView
    Inherits VeteranTypeBaseView

    Public Sub New()
        InitializeComponent()
        ' Handlers are attached only here, on Load, so events raised before the control loads are
        ' not handled.
        AddHandler Me.Load, AddressOf VeteranTypeView_Load
    End Sub

    Private Sub VeteranTypeView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ResizeView()
        Databind()
    End Sub

    Private Sub VeteranTypeView_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        PanelManager1.Width = Width - 170
    End Sub

    Private Sub ResizeView()

    End Sub

    Public Overrides Sub InitializeView()
        ' The cast to VeteranTypeEventArgs picks the binding overload over the validating one;
        ' both arguments are ignored there.
        Databind(Nothing, DirectCast(Nothing, Common.VeteranTypeEventArgs))
    End Sub

    ''' <summary>
    ''' AddressOf Databind resolves to the overload whose parameters match each event's delegate, so
    ''' VeteranTypeChanged goes to the binding overload and VeteranTypeValidating to the
    ''' CancelEventArgs one.
    ''' </summary>
    Private Sub Databind()
        AddHandler VeteranTypeChanged, AddressOf Databind
        AddHandler VeteranTypeValidating, AddressOf Databind
        AddHandler navGeneral.Click, AddressOf navGeneral_Click
        AddHandler navApplicant.Click, AddressOf navApplicants_Click
        AddHandler navEmployee.Click, AddressOf navEmployees_Click

        AddHandler Resize, AddressOf VeteranTypeView_Resize
    End Sub

    ''' <summary>
    ''' Pushes VeteranType into each editor on every managed panel. Controls that are not
    ''' IEditorControl are skipped.
    ''' </summary>
    Private Sub Databind(ByVal sender As Object, ByVal e As Common.VeteranTypeEventArgs)
        If DesignMode = True Then Return
        For index As Integer = 0 To PanelManager1.Panels.Count - 1
            ' Every panel is cast with DirectCast outside the Try, so a panel that is not a
            ' ManagedPanel throws out of the whole bind.
            Dim pnlManage As Common.ManagedPanel = DirectCast(PanelManager1.Panels(index), Common.ManagedPanel)
            For index2 As Integer = 0 To pnlManage.Controls.Count - 1
                Dim Control As Control = pnlManage.Controls(index2)
                Try
                    Dim editor As IEditorControl = TryCast(Control, IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(VeteranType)
                Catch ex As Exception
                    ' A failing editor only shows its message; the loop goes on with the remaining
                    ' controls and the list reloads.
                    MessageBox.Show(ex.Message)
                End Try
            Next

        Next

        ' The filter is the type's ID appended to the prefix, e.g. ID 7 gives "VeteranTypeID=7".
        ApplicantListPane1.Reload("VeteranTypeID=" & VeteranType.VeteranTypeID.ToString)

        EmployeeListPane1.Reload("VeteranTypeID=" & VeteranType.VeteranTypeID.ToString)

    End Sub

    ''' <summary>
    ''' e.Cancel is set when the name cannot be copied, which blocks validation.
    ''' </summary>
    Private Sub Databind(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            VeteranType.Name = VeteranTypeNameEditor1.Text
        Catch
            e.Cancel = True
        End Try

    End Sub


    ' Navigation Events
    Private Sub NavGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each nav handler checks its own button, clears the other two and shows the matching
        ' panel, so exactly one nav button stays checked.
        Me.navGeneral.Checked = True
        Me.navApplicant.Checked = False
        Me.navEmployee.Checked = False
        PanelManager1.SelectedPanel = PnlGeneral
    End Sub
    Private Sub NavApplicants_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.navApplicant.Checked = True
        Me.navGeneral.Checked = False
        Me.navEmployee.Checked = False
        PanelManager1.SelectedPanel = pnlApplicant
    End Sub
    Private Sub NavEmployees_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.navEmployee.Checked = True
        Me.navGeneral.Checked = False
        Me.navApplicant.Checked = False
        PanelManager1.SelectedPanel = pnlEmployee
    End Sub

#Region "Print Export Refresh Delete methods follow"

    Public Overrides Sub Print()
        Try
            ' GetTypeDetails returns an empty string when there is no VeteranType, so an empty
            ' page is printed rather than an error.
            Dim printer As New TextPrintDocument(GetTypeDetails())
            printer.PrintFont = New System.Drawing.Font("Tahoma", 10)

            printer.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub


    Private Function GetTypeDetails() As String
        If VeteranType Is Nothing Then Return String.Empty
        Dim strBuild As New System.Text.StringBuilder
        ' If Name is Nothing, ToString throws before anything is appended and the swallowed
        ' exception leaves the result empty.
        Try
            strBuild.Append("Race:       " & VeteranType.Name.ToString & System.Environment.NewLine)
            strBuild.Append("Ethnicity:       ")
        Catch
        End Try


        Return strBuild.ToString
    End Function

    Public Overrides Sub Export()
        Try
            Dim report As New ReportDocument

            ' The report source is the VeteranType's ToString text; any failure, including a
            ' missing VeteranType, is shown in a message box.
            report.SetSource(VeteranType.ToString)
            report.Normalize()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' The current VeteranType is wrapped in VeteranTypeEventArgs inside ChangeEventArgs, with
        ' this view as sender.
        NotifyChange(Me, New ChangeEventArgs(New VeteranTypeEventArgs(VeteranType)))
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
            ' When the active control is Nothing or not an IEditControl, DirectCast throws and the
            ' empty Catch makes the command do nothing; Copy and Paste behave the same way.
            Dim cntrl As Control = Me.ActiveControl
            DirectCast(cntrl, Common.IEditControl).Cut()
        Catch

        End Try

    End Sub

    Public Overrides Sub Copy()
        Try
            Dim cntrl As Control = Me.ActiveControl
            DirectCast(cntrl, Common.IEditControl).Copy()
        Catch

        End Try

    End Sub

    Public Overrides Sub Paste()
        Try
            Dim cntrl As Control = Me.ActiveControl
            DirectCast(cntrl, Common.IEditControl).Paste()
        Catch

        End Try
    End Sub

#End Region
End Class
