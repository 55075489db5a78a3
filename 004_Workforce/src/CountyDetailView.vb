' Shows one county's details. Editor controls on the managed panels are bound to the current
' County. On validation, the name editor's text is copied back into County. Two navigation items
' switch between a general panel and a company panel. All event wiring except Load happens in the
' Load handler, so binding, validation and resizing respond only after the form has loaded.
Imports Common
Imports Framework.Gui
Imports Framework.Gui.Editors

Partial Friend Class CountyDetailView

   Public Sub New()
      InitializeComponent()
      AddHandler Me.Load, AddressOf ViewLoaded
   End Sub

#Region " METHODS "

   Private Sub ViewLoaded(ByVal sender As Object, ByVal e As EventArgs)
      InitializeOnBindingsControls()
      LinkEvents()
   End Sub

   ''' <summary>
   ''' Keeps the panel manager 170 pixels narrower than the view; an 800-pixel view gives a
   ''' 630-pixel panel area.
   ''' </summary>
   Private Sub ViewResized(ByVal sender As Object, ByVal e As EventArgs)
      '' Ensure proper width of the detail view.
      PanelManager1.Width = Me.Width - 170
   End Sub

   Private Sub InitializeOnBindingsControls()
      '' Empty
   End Sub

   Public Overrides Sub InitializeView()
      ' BindCounty ignores its sender and arguments and always reads the County property, so
      ' passing Nothing is enough to force a full rebind.
      BindCounty(Nothing, Nothing)
   End Sub

   Private Sub LinkEvents()
      AddHandler CountyChanged, AddressOf BindCounty
      ' Runs on validation, copying the editor text into County.
      AddHandler CountyValidating, AddressOf ValidateCounty
      '' Connect event between pane and editor.
      AddHandler navGeneral.Click, AddressOf ChangeToGeneral
      AddHandler navCompany.Click, AddressOf ChangeToCompany
      AddHandler Me.Resize, AddressOf ViewResized
   End Sub

   Private Sub BindCounty(ByVal sender As Object, ByVal e As Common.CountyEventArgs)
      If DesignMode Then
         Exit Sub
      End If
      '' Data bind the controls.
      For Each Panel As ManagedPanel In PanelManager1.Panels
         For Each OneControl As Control In Panel.Controls
            ' Controls that do not implement IEditorControl throw InvalidCastException, which is
            ' swallowed so plain controls are skipped. Other errors are shown, and the loop moves
            ' on to the next control.
            Try
               DirectCast(OneControl, IEditorControl).Databind(County)
            Catch ex As InvalidCastException
            Catch ex As Exception
               MessageBox.Show(ex.Message)
            End Try
         Next
      Next
      ' Filters the company list by the bound county, so county ID 7 yields the filter
      ' "CountyID=7".
      CompanyListPane1.Reload("CountyID=" & County.CountyID.ToString)
   End Sub

   Private Sub ValidateCounty(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
      ' Errors from setting Name are swallowed, and the event is never cancelled.
      Try
         '' Update entity object with values from controls.
         County.Name = CountyNameEditor1.Text
      Catch
      End Try
   End Sub

   Private Sub ChangeToGeneral(ByVal sender As Object, ByVal e As EventArgs)
      ' Each navigation handler checks its own item and unchecks the other, so only one appears
      ' selected.
      navGeneral.Checked = True
      navCompany.Checked = False
      PanelManager1.SelectedPanel = pnlGeneral
   End Sub

   Private Sub ChangeToCompany(ByVal sender As Object, ByVal e As EventArgs)
      navCompany.Checked = True
      navGeneral.Checked = False
      PanelManager1.SelectedPanel = pnlCompany
   End Sub

#End Region

#Region " IMPLEMENTED "

   Public Overrides Sub Export()
      Try
         Dim report As New ReportDocument()
         report.SetSource(County.ToString)
         report.Normalize()
      Catch
      End Try
   End Sub

   Public Overrides Sub Print()
      Try
         Dim report As New ReportDocument()
         report.SetSource(County.ToString)
         report.PrintReport()
      Catch ex As Exception
         MessageBox.Show(ex.Message)
      End Try
   End Sub

   Public Overrides Sub Refresh()
      ' Re-announces the current County through NotifyChange instead of reloading it here.
      NotifyChange(Me, New ChangeEventArgs(New Common.CountyEventArgs(County)))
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
         ' Acts only when the focused control implements IEditControl; otherwise the failed cast
         ' is swallowed and the command does nothing.
         DirectCast(Me.ActiveControl, IEditControl).Cut()
      Catch
      End Try
   End Sub

   Public Overrides Sub Copy()
      Try
         DirectCast(Me.ActiveControl, IEditControl).Copy()
      Catch
      End Try
   End Sub

   Public Overrides Sub Paste()
      Try
         DirectCast(Me.ActiveControl, IEditControl).Paste()
      Catch
      End Try
   End Sub

#End Region

End Class
