' Shows and edits one laborer record, with a general panel and an employee panel. Once the form
' has loaded, every laborer change (and each InitializeView call) rebinds all editor controls on
' every panel of PanelHost to the current Laborer, then reloads EmployeeList filtered by that
' laborer's ID. Validation copies the name editor's text into Laborer.Name. Document commands
' print or export from Laborer's text form, or pass clipboard actions to the focused control,
' showing errors in message boxes or ignoring them.
Imports Common
Imports Framework.Gui
Imports Framework.Gui.Editors

Partial Friend NotInheritable Class LaborerForm2 : Inherits LaborerBaseView

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Load, AddressOf LaborerForm2_Load
    End Sub

#End Region

#Region " Load "

    Private Sub LaborerForm2_Load(ByVal sender As Object, ByVal e As EventArgs)
        EventHandlers_()
    End Sub

    Private Sub Resize_(ByVal sender As Object, ByVal e As EventArgs)
        ' The host panel tracks the form width with a fixed 170-pixel margin: a form 800 wide
        ' gives a panel 630 wide.
        Me.PanelHost.Width = Me.Width - 170
    End Sub

    Public Overrides Sub InitializeView()
        ' OnLaborerChanged_ reads neither argument and uses the Laborer property directly, so
        ' passing Nothing for both is enough to force a full rebind.
        OnLaborerChanged_(Nothing, Nothing)
    End Sub

#End Region

#Region " Event Handlers "

    Private Sub EventHandlers_()
        AddHandler LaborerChanged, AddressOf OnLaborerChanged_
        AddHandler LaborerValidating, AddressOf OnLaborerValidating_
        AddHandler Me.GeneralNavItem.Click, AddressOf OnGeneralNavigationClick_
        AddHandler Me.EmployeeNavItem.Click, AddressOf OnEmployeeNavigationClick_
        AddHandler Resize, AddressOf Resize_
    End Sub

    ''' <summary>
    ''' Master update method for the data binding. This is queued to the 
    ''' layben changed event 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnLaborerChanged_(ByVal sender As Object, ByVal e As Common.LaborerEventArgs)
        ' Skipping in design mode keeps the designer from binding against a laborer that does not
        ' exist there.
        If Me.DesignMode Then Exit Sub

        ' Both loops go by index over every panel and every direct child control, so editors on
        ' hidden panels are rebound as well.
        For i As Integer = 0 To Me.PanelHost.Panels.Count - 1
            Dim mp As ManagedPanel = Me.PanelHost.Panels(i)
            For j As Integer = 0 To mp.Controls.Count - 1
                Dim ctrl As Control = mp.Controls(j)
                Try
                    ' Controls that are not IEditorControl are skipped; one
                    ' failure does not stop the rest.
                    Dim editor As IEditorControl = TryCast(ctrl, IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(Laborer)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)

                End Try
            Next j
        Next i

        ' The filter is the resource prefix followed by the ID text, e.g. ID 42 gives the prefix
        ' followed by "42". It runs after the loop even if some editors failed to bind.
        EmployeeList.Reload(My.Resources.LaborerView_LaborerIDEquals & Laborer.LaborerID.ToString)
    End Sub

    ''' <summary>
    ''' Sets the name of the laborer to the name specified on the user interface
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OnLaborerValidating_(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' An error from the setter sets e.Cancel, so validation fails.
            Laborer.Name = Me.LaborerNameEditor.Text
        Catch ex As Exception
            ' A failed assignment leaves Laborer.Name unchanged.
            e.Cancel = True

        End Try

    End Sub

    Private Sub OnGeneralNavigationClick_(ByVal sender As Object, ByVal e As EventArgs)
        ' Exactly one navigation item stays checked, matching the panel shown.
        Me.GeneralNavItem.Checked = True
        Me.EmployeeNavItem.Checked = False
        Me.PanelHost.SelectedPanel = Me.GeneralPanel
    End Sub

    Private Sub OnEmployeeNavigationClick_(ByVal sender As Object, ByVal e As EventArgs)
        Me.EmployeeNavItem.Checked = True
        Me.GeneralNavItem.Checked = False
        Me.PanelHost.SelectedPanel = Me.pnlEmployee
    End Sub

#End Region

#Region " Document "

    Public Overrides Sub Export()
        Try
            Dim exporter As New ReportDocument()
            ' The report source is the laborer's ToString text, as in Print.
            exporter.SetSource(Laborer.ToString())
            exporter.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim printer As New ReportDocument()
            printer.SetSource(Laborer.ToString())
            printer.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Refresh()
        ' Rebroadcasts the current Laborer, wrapped in LaborerEventArgs inside ChangeEventArgs.
        MyBase.NotifyChange(Me, New ChangeEventArgs(New Common.LaborerEventArgs(Laborer)))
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
            ' If the focused control is not an IEditControl, the cast throws and the empty Catch
            ' makes the command do nothing; Copy and Paste behave the same.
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

#End Region

End Class
