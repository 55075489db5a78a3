Imports Common
Imports Framework.Gui.Editors
Imports Framework.Gui

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class CountyDetailView
   Inherits Framework.Gui.CountyBaseView

#Region " DESIGNER CODE "

   Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
   Friend WithEvents PanelManager1 As Common.PanelManager
   Friend WithEvents pnlGeneral As Common.ManagedPanel
   Friend WithEvents pnlCompany As Common.ManagedPanel
   Friend WithEvents CompanyListPane1 As CompanyListPane
   Friend WithEvents navCompany As DevComponents.DotNetBar.ButtonItem
   Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
   Friend WithEvents FocusProvider1 As Common.XPFocusProvider
   Friend WithEvents CountyNameEditor1 As Framework.Gui.Editors.CountyName
   Private components As System.ComponentModel.IContainer

   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing Then
         If Not (components) Is Nothing Then
            components.Dispose()
         End If
      End If
      MyBase.Dispose(disposing)
   End Sub

   <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container
      Me.Navigation = New DevComponents.DotNetBar.ItemPanel
      Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
      Me.navCompany = New DevComponents.DotNetBar.ButtonItem
      Me.PanelManager1 = New Common.PanelManager
      Me.pnlGeneral = New Common.ManagedPanel
      Me.CountyNameEditor1 = New Framework.Gui.Editors.CountyName
      Me.pnlCompany = New Common.ManagedPanel
      Me.CompanyListPane1 = New CompanyListPane
      Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
      Me.PanelManager1.SuspendLayout()
      Me.pnlGeneral.SuspendLayout()
      Me.pnlCompany.SuspendLayout()
      Me.SuspendLayout()
      '
      'Navigation
      '
      Me.Navigation.BackgroundStyle.BackColor = System.Drawing.Color.White
      Me.Navigation.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
      Me.Navigation.BackgroundStyle.BorderBottomWidth = 1
      Me.Navigation.BackgroundStyle.BorderColor = System.Drawing.Color.CornflowerBlue
      Me.Navigation.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
      Me.Navigation.BackgroundStyle.BorderLeftWidth = 1
      Me.Navigation.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
      Me.Navigation.BackgroundStyle.BorderRightWidth = 1
      Me.Navigation.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
      Me.Navigation.BackgroundStyle.BorderTopWidth = 1
      Me.Navigation.BackgroundStyle.PaddingBottom = 1
      Me.Navigation.BackgroundStyle.PaddingLeft = 1
      Me.Navigation.BackgroundStyle.PaddingRight = 1
      Me.Navigation.BackgroundStyle.PaddingTop = 1
      Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navCompany})
      Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
      Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
      Me.Navigation.Location = New System.Drawing.Point(5, 3)
      Me.Navigation.Name = "Navigation"
      Me.Navigation.Size = New System.Drawing.Size(150, 241)
      Me.Navigation.TabIndex = 0
      '
      'navGeneral
      '
      Me.navGeneral.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
      Me.navGeneral.Checked = True
      Me.navGeneral.Image = CType(Resources2.GetBitmap39(), System.Drawing.Image)
      Me.navGeneral.ImagePaddingHorizontal = 8
      Me.navGeneral.Name = "navGeneral"
      Me.navGeneral.Text = "General"
      '
      'navCompany
      '
      Me.navCompany.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
      Me.navCompany.Image = CType(Resources2.GetBitmap82(), System.Drawing.Image)
      Me.navCompany.ImagePaddingHorizontal = 8
      Me.navCompany.Name = "navCompany"
      Me.navCompany.Text = "Companys"
      '
      'PanelManager1
      '
      Me.PanelManager1.BackColor = System.Drawing.Color.White
      Me.PanelManager1.Controls.Add(Me.pnlGeneral)
      Me.PanelManager1.Controls.Add(Me.pnlCompany)
      Me.PanelManager1.Dock = System.Windows.Forms.DockStyle.Right
      Me.PanelManager1.Location = New System.Drawing.Point(167, 3)
      Me.PanelManager1.Name = "PanelManager1"
      Me.PanelManager1.SelectedIndex = 0
      Me.PanelManager1.SelectedPanel = Me.pnlGeneral
      Me.PanelManager1.Size = New System.Drawing.Size(510, 494)
      Me.PanelManager1.TabIndex = 1
      '
      'pnlGeneral
      '
      Me.pnlGeneral.Controls.Add(Me.CountyNameEditor1)
      Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
      Me.pnlGeneral.Name = "pnlGeneral"
      Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
      Me.pnlGeneral.Text = "General"
      '
      'CountyNameEditor1
      '
      Me.CountyNameEditor1.BackColor = System.Drawing.SystemColors.Window
      Me.CountyNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
      Me.CountyNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CountyNameEditor1.Label = "County Name"
      Me.CountyNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.CountyNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
      Me.CountyNameEditor1.LabelOrientation = Common.LabelOrientation.Top
      Me.CountyNameEditor1.Location = New System.Drawing.Point(21, 23)
      Me.CountyNameEditor1.Multiline = False
      Me.CountyNameEditor1.Name = "CountyNameEditor1"
      Me.CountyNameEditor1.Size = New System.Drawing.Size(344, 41)
      Me.CountyNameEditor1.TabIndex = 1
      '
      'pnlCompany
      '
      Me.pnlCompany.Controls.Add(Me.CompanyListPane1)
      Me.pnlCompany.Location = New System.Drawing.Point(0, 0)
      Me.pnlCompany.Name = "pnlCompany"
      Me.pnlCompany.Padding = New System.Windows.Forms.Padding(1)
      Me.pnlCompany.Size = New System.Drawing.Size(0, 0)
      Me.pnlCompany.Text = "Companys"
      '
      'CompanyListPane1
      '
      Me.CompanyListPane1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.CompanyListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
      Me.CompanyListPane1.Location = New System.Drawing.Point(1, 1)
      Me.CompanyListPane1.Name = "CompanyListPane1"
      Me.CompanyListPane1.Size = New System.Drawing.Size(0, 0)
      Me.CompanyListPane1.TabIndex = 0
      '
      'CountyView
      '
      Me.Controls.Add(Me.Navigation)
      Me.Controls.Add(Me.PanelManager1)
      Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
      Me.Name = "CountyView"
      Me.Padding = New System.Windows.Forms.Padding(3)
      Me.Size = New System.Drawing.Size(680, 500)
      Me.PanelManager1.ResumeLayout(False)
      Me.pnlGeneral.ResumeLayout(False)
      Me.pnlCompany.ResumeLayout(False)
      Me.ResumeLayout(False)

   End Sub

#End Region

End Class
