' A Windows Forms detail view for one account type, built on a base view, binds editor controls to
' the current account type and shows the matching accounts. Its handlers are attached only when
' the form loads. LoadData walks every managed panel, binds each editor control to AccountType,
' then reloads the account list filtered by the type's ID. Saving copies the name editor's text
' back to the account type. The navigation buttons switch between the general and account panels,
' and the document commands pass the account type's text to a report or forward clipboard actions
' to the active control.
Imports System.ComponentModel
Imports System.Resources


Friend NotInheritable Class AccountTypeDetailView
  Inherits Framework.Gui.AccountTypeBaseView

  Public Sub New()
    InitializeComponent()
    ' Event wiring waits for Load, so change and validation events raised before the form loads
    ' never reach LoadData or Saving.
    AddHandler Me.Load, AddressOf Accountitemtypeview_Load
  End Sub

  Private Sub Accountitemtypeview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
    AddHandlers()
    InitSizes()
  End Sub

  Private Sub myresize(ByVal sender As Object, ByVal e As EventArgs)
    ' Keeps the panel manager 170 pixels narrower than the view; a 900-pixel view gives it 730.
    PanelManager1.Width = Width - 170
  End Sub

  Private Sub InitSizes()

  End Sub

  Public Overrides Sub InitializeView()

    ' LoadData ignores its arguments and reads AccountType from the base view, so it can be called
    ' with Nothing here.
    LoadData(Nothing, Nothing)
  End Sub

#Region " Observers And Changes "


  Private Sub AddHandlers()
    AddHandler AccountTypeChanged, AddressOf LoadData
    AddHandler AccountTypeValidating, AddressOf Saving

    'General 
    AddHandler navGeneral.Click, AddressOf navGeneral_Click
    AddHandler navAccount.Click, AddressOf navAccount_Click

    'Resize tabs control.
    AddHandler Me.Resize, AddressOf myresize

  End Sub

  Private Sub LoadData(ByVal sender As Object, ByVal e As Common.AccountTypeEventArgs)
    ' In the designer, binding and the list reload are skipped entirely.
    If Not Me.DesignMode Then
      For pidx As Integer = 0 To PanelManager1.Panels.Count - 1
        Dim p As Common.ManagedPanel = CType(PanelManager1.Panels.Item(pidx), Common.ManagedPanel)
        For i As Integer = 0 To p.Controls.Count - 1
          Dim ctrl As Control = p.Controls(i)
          If TypeOf ctrl Is Framework.Gui.IEditorControl Then
            ' An exception from one control is swallowed, so the remaining controls still get
            ' bound.
            Try
              CType(ctrl, Framework.Gui.IEditorControl).Databind(AccountType)
            Catch ex As Exception

            End Try
          End If
        Next
      Next
      ' For AccountTypeID 7 the filter is "AccountTypeID = 7".
      Me.AccountListPane1.Reload("AccountTypeID = " + AccountType.AccountTypeID.ToString)
    End If
  End Sub

  Private Sub Saving(ByVal sender As Object, ByVal e As CancelEventArgs)
    ' Sets e.Cancel when the name assignment fails, so validation stops.
    Try
      AccountType.Name = AccountTypeNameEditor1.Text
    Catch ex As Exception
      e.Cancel = True
    End Try
  End Sub
#End Region

#Region " Navigations "
  Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    ' The two navigation buttons are kept mutually exclusive, and the panel that matches the
    ' checked one is shown.
    navGeneral.Checked = True
    navAccount.Checked = False
    PanelManager1.SelectedPanel = pnlGeneral
  End Sub


  Private Sub navAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    navAccount.Checked = True
    navGeneral.Checked = False
    PanelManager1.SelectedPanel = pnlAccount
  End Sub


#End Region

#Region "Documents"

  Public Overrides Sub Export()
    Try
      Dim frp As New ReportDocument
      frp.SetSource(Me.AccountType.ToString)
      frp.Normalize()

    Catch ex As Exception

    End Try
  End Sub


  Public Overrides Sub Print()
    Try
      Dim frp As New ReportDocument
      frp.SetSource(Me.AccountType.ToString)
      frp.PrintReport()
    Catch ex As Exception
      MessageBox.Show(ex.Message)
    End Try
  End Sub


  Public Overrides Sub Refresh()
    ' Wraps the current account type in change event args so that NotifyChange reports it as
    ' changed.
    Me.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.AccountTypeEventArgs(Me.AccountType)))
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
      ' If the active control doesn't implement IEditControl, the cast throws, and the command
      ' does nothing.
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
