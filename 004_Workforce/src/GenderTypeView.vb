' Shows and edits one gender type record across three switchable panels. Event handlers are
' attached only once the form loads. Each data change rebinds every editor control placed directly
' on a managed panel to the current GenderType, then reloads the applicant and employee list panes
' filtered by its ID. Validation copies the name editor's text into the record. Print and export
' build a report from the record's string form, and cut, copy and paste go to whichever control
' has focus.
Imports Framework.EmployeeDataService
Imports Framework.Gui
Imports Framework.Gui.Editors
Imports DevComponents.DotNetBar
Imports Common.Trace
Imports Common
Imports System.ComponentModel
Imports Framework.EmploymentInformationService

Partial Friend NotInheritable Class GenderTypeView
  Inherits GenderTypeBaseView


  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    AddHandler Me.Load, AddressOf GenderTypeView_Load
  End Sub

  Private Sub GenderTypeView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
    LoadLayout()
    SetupEventHandlers()
  End Sub

  Private Sub GenderTypeView_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
    ' The panel manager keeps a fixed 170-pixel margin, so a form 900 wide gives panels 730 wide.
    PanelManager1.Width = Me.Width - 170
  End Sub

  Private Sub LoadLayout()
  End Sub

  Public Overrides Sub InitializeView()
    ' Both arguments can be Nothing because the handler reads GenderType from the view, not from
    ' its arguments.
    GenderTypeView_DataChanged(Nothing, Nothing)
  End Sub

  Private Sub SetupEventHandlers()
    AddHandler Me.GenderTypeChanged, AddressOf GenderTypeView_DataChanged
    AddHandler Me.GenderTypeValidating, AddressOf GenderTypeView_GenderTypeValidating

    AddHandler navGeneral.Click, AddressOf Navigation_ItemChanged
    AddHandler navApplicant.Click, AddressOf Navigation_ApplicantItemChanged
    AddHandler navEmployee.Click, AddressOf Navigation_EmployeeItemChanged

    AddHandler Me.Resize, AddressOf GenderTypeView_Resize
  End Sub

  Private Sub GenderTypeView_DataChanged(ByVal sender As Object, ByVal e As Common.GenderTypeEventArgs)
    If DesignMode Then Exit Sub

    For intI As Integer = 0 To PanelManager1.Panels.Count - 1
      Dim panel As ManagedPanel = PanelManager1.Panels(intI)

      ' Only the direct child controls of each panel are visited; editors nested deeper inside a
      ' panel are not rebound.
      For intJ As Integer = 0 To panel.Controls.Count - 1
        Dim control As Control = panel.Controls(intJ)
        ' Each control has its own Try, so one failing bind shows its message and the loop moves
        ' on to the next control.
        Try
          ' A control that is not an IEditorControl is skipped. The list panes
          ' are reloaded separately below.
          Dim editor As Framework.Gui.IEditorControl = TryCast(control, Framework.Gui.IEditorControl)
          If editor IsNot Nothing Then editor.Databind(GenderType)
        Catch ex As Exception
          MessageBox.Show(ex.Message)

        End Try
      Next intJ
    Next intI

    ' The filter is built from the ID, so ID 3 gives "GenderTypeID=3" for both panes.
    ApplicantListPane1.Reload("GenderTypeID=" & GenderType.GenderTypeID.ToString())
    EmployeeListPane1.Reload("GenderTypeID=" & GenderType.GenderTypeID.ToString())
  End Sub

  Private Sub GenderTypeView_GenderTypeValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    Try
      GenderType.Name = GenderTypeNameEditor1.Text
    Catch ex As Exception
      ' Any exception from setting Name cancels validation, rejecting the edited text.
      e.Cancel = True

    End Try

  End Sub

#Region " Navigation panel "

  Private Sub Navigation_ItemChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ' Each navigation handler checks its own item, unchecks the other two and shows its matching
    ' panel.
    navGeneral.Checked = True
    navApplicant.Checked = False
    navEmployee.Checked = False

    PanelManager1.SelectedPanel = pnlGeneral
  End Sub

  Private Sub Navigation_ApplicantItemChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    navApplicant.Checked = True
    navGeneral.Checked = False
    navEmployee.Checked = False

    PanelManager1.SelectedPanel = pnlApplicant
  End Sub

  Private Sub Navigation_EmployeeItemChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    navEmployee.Checked = True
    navGeneral.Checked = False
    navApplicant.Checked = False

    PanelManager1.SelectedPanel = pnlEmployee
  End Sub

#End Region

#Region " Print and Export"

  Public Overrides Sub Export()
    Try
      Dim o As New ReportDocument
      o.SetSource(GenderType.ToString())
      o.Normalize()
    Catch ex As Exception
      MessageBox.Show(ex.Message)

    End Try

  End Sub

  Public Overrides Sub Print()
    Try
      Dim o As New ReportDocument
      o.SetSource(GenderType.ToString())
      o.PrintReport()
    Catch ex As Exception
      MessageBox.Show(ex.Message)

    End Try

  End Sub

#End Region

  Public Overrides Sub Refresh()
    ' Refresh raises a change notification that wraps the record currently held by the view.
    NotifyChange(Me, New ChangeEventArgs(New Common.GenderTypeEventArgs(Me.GenderType)))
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
      ' When the focused control is not an IEditControl, the cast throws and the empty Catch makes
      ' the command do nothing.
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
