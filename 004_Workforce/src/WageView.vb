' Edits one Wage record through designer-created editors and copies their values back into it when
' validation is raised. When the form loads, it wires the change, validation and add-new handlers.
' Add-new opens the employee or wage type form as a dialog, then rebinds that editor so the list
' is current. Refresh pushes the current Wage to listeners through NotifyChange, and
' InitializeView relies on it. The clipboard, delete, export and print commands forward to the
' active editor, to the base class, or to a report built from Wage's string form.
Imports Common

Partial Class WageView

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      ' The remaining handlers are attached only once the form loads, through WagesView_Load.
      AddHandler Load, AddressOf WagesView_Load
   End Sub

   Private Sub WagesView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
      AddControlValueChangedEventHandlers()
   End Sub

   Public Overrides Sub InitializeView()
      ' Binds the editors to Wage again, now that their lists can load.
      Refresh()
   End Sub

   Private Sub AddControlValueChangedEventHandlers()
      AddHandler WageChanged, AddressOf Wage_ValueChanged
      AddHandler WageValidating, AddressOf Wage_Validating
      AddHandler WageEmployeeIDEditor1.AddNewItemClicked, AddressOf WageEmployeeIDView
      AddHandler WageWageTypeIDEditor1.AddNewItemClicked, AddressOf WageWageTypeIDView
   End Sub

   Private Sub Wage_ValueChanged(ByVal sender As Object, ByVal e As WageEventArgs)

   End Sub

   Private Sub Wage_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
      Try
         Dim EmployeeID As Integer = WageEmployeeIDEditor1.SelectedValue
         Dim WageTypeID As Integer = WageWageTypeIDEditor1.SelectedValue

         ' A selection of zero or less falls back to the first record in the database, so a
         ' SelectedValue of 0 becomes the first employee's ID. If that lookup also fails, the
         ' helper returns 0 and 0 is stored.
         If EmployeeID <= 0 Then
            EmployeeID = GetFirstEmployee()
         End If
         If WageTypeID <= 0 Then
            WageTypeID = GetFirstWageTypeID()
         End If

         Wage.EmployeeID = EmployeeID
         Wage.WageTypeID = WageTypeID
         Wage.Federal = WageFederalEditor1.Value
         Wage.Insurance = WageInsuranceEditor1.Value
         Wage.Medicare = WageMedicareEditor1.Value
         Wage.Other = WageOtherEditor1.Value
         Wage.OvertimeRate = WageOvertimeRateEditor1.Value
         Wage.SocialSecurity = WageSocialSecurityEditor1.Value
         Wage.State = WageStateEditor1.Value
         Wage.TaxStatus = WageTaxStatusEditor1.Value
         Wage.Value = WageValueEditor1.Value

      Catch ex As Exception
         ' Any exception while reading the editors or assigning to Wage cancels the validation
         ' instead of propagating.
         e.Cancel = True

      End Try
   End Sub

   Private Function GetFirstEmployee() As Integer
      Dim EmployeeID As Integer
      Dim Facade As New Database.EmployeeFacade
      Try
         ' An empty list makes the index throw. The exception is swallowed, so EmployeeID keeps
         ' its default of 0.
         EmployeeID = Facade.GetAllEmployees()(0).EmployeeID
      Catch ex As Exception

      End Try
      Return EmployeeID
   End Function
   Private Function GetFirstWageTypeID() As Integer
      Dim WageTypeID As Integer
      Dim Facade As New Database.WageTypeFacade
      Try
         WageTypeID = Facade.GetAllWageTypes()(0).WageTypeID
      Catch ex As Exception

      End Try
      Return WageTypeID
   End Function

   Private Sub WageEmployeeIDView(ByVal sender As Object, ByVal e As System.EventArgs)
      Me.Cursor = Cursors.WaitCursor

      Try
         Dim employeeForm As New EmployeeForm

         employeeForm.ShowDialog()
         employeeForm.Dispose()

         ' Rebinding after the dialog closes refreshes the editor from the database, so entries
         ' added in the dialog can be selected.
         Me.WageEmployeeIDEditor1.DataBind(Wage)

      Catch ex As Exception

      End Try
      ' This runs even when the dialog or the rebind throws, because every exception is caught
      ' above.
      Me.Cursor = Cursors.Default
   End Sub
   Private Sub WageWageTypeIDView(ByVal sender As Object, ByVal e As System.EventArgs)
      Me.Cursor = Cursors.WaitCursor

      Try
         Dim wageTypeForm As New WageTypeForm

         wageTypeForm.ShowDialog()
         wageTypeForm.Dispose()

         Me.WageWageTypeIDEditor1.DataBind(Wage)

      Catch ex As Exception

      End Try
      Me.Cursor = Cursors.Default
   End Sub

   Public Overrides Sub Refresh()
      Try
         ' Wage is wrapped in WageEventArgs inside ChangeEventArgs so the base class can pass it
         ' to the bound editors.
         MyBase.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New WageEventArgs(Wage)))
      Catch ex As Exception

      End Try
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
         ' If the active control is not an IEditControl, the cast throws and the command silently
         ' does nothing.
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
   Public Overrides Sub Export()
      Try
         Dim report As New ReportDocument
         report.SetSource(Wage.ToString)
         report.Normalize()
      Catch ex As Exception
         ' Report errors are shown to the user, unlike the clipboard commands, which ignore them.
         MessageBox.Show(ex.Message)

      End Try
   End Sub
   Public Overrides Sub Print()
      Try
         Dim report As New ReportDocument
         report.SetSource(Wage.ToString)
         report.PrintReport()
      Catch ex As Exception
         MessageBox.Show(ex.Message)

      End Try
   End Sub

End Class
