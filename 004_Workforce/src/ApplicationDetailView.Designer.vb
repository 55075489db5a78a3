<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationDetailView
    Inherits Framework.Gui.ApplicationBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager As Common.PanelManager
    Friend WithEvents GeneralPanel As Common.ManagedPanel
    Friend WithEvents GeneralNavButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider As Common.XPFocusProvider
    Friend WithEvents ApplicantEditor As Framework.Gui.Editors.ApplicationApplicantID
    Friend WithEvents ApplicationDepartmentIDEditor1 As Framework.Gui.Editors.ApplicationDepartmentID
    Friend WithEvents PositionEditor As Framework.Gui.Editors.ApplicationPositionID
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.GeneralNavButton = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager = New Common.PanelManager
        Me.GeneralPanel = New Common.ManagedPanel
        Me.ApplicantEditor = New Framework.Gui.Editors.ApplicationApplicantID
        Me.ApplicationDepartmentIDEditor1 = New Framework.Gui.Editors.ApplicationDepartmentID
        Me.PositionEditor = New Framework.Gui.Editors.ApplicationPositionID
        Me.FocusProvider = New Common.XPFocusProvider(Me.components)
        Me.PanelManager.SuspendLayout()
        Me.GeneralPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Navigation
        '
        '
        '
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GeneralNavButton})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = "YOUR-LICENSE-KEY"
        Me.Navigation.Location = New System.Drawing.Point(5, 3)
        Me.Navigation.Name = "Navigation"
        Me.Navigation.Size = New System.Drawing.Size(150, 241)
        Me.Navigation.TabIndex = 0
        '
        'GeneralNavButton
        '
        Me.GeneralNavButton.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.GeneralNavButton.Checked = True
        Me.GeneralNavButton.Image = Resources2.GetBitmap39()
        Me.GeneralNavButton.Name = "navGeneral"
        Me.GeneralNavButton.Text = "General"
        '
        'PanelManager
        '
        Me.PanelManager.BackColor = System.Drawing.Color.White
        Me.PanelManager.Controls.Add(Me.GeneralPanel)
        Me.PanelManager.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelManager.Location = New System.Drawing.Point(167, 3)
        Me.PanelManager.Name = "PanelManager1"
        Me.PanelManager.SelectedIndex = 0
        Me.PanelManager.SelectedPanel = Me.GeneralPanel
        Me.PanelManager.Size = New System.Drawing.Size(510, 494)
        Me.PanelManager.TabIndex = 1
        '
        'GeneralPanel
        '
        Me.GeneralPanel.Controls.Add(Me.ApplicantEditor)
        Me.GeneralPanel.Controls.Add(Me.ApplicationDepartmentIDEditor1)
        Me.GeneralPanel.Controls.Add(Me.PositionEditor)
        Me.GeneralPanel.Location = New System.Drawing.Point(0, 0)
        Me.GeneralPanel.Name = "pnlGeneral"
        Me.GeneralPanel.Size = New System.Drawing.Size(510, 494)
        Me.GeneralPanel.Text = "General"
        '
        'ApplicantEditor
        '
        Me.ApplicantEditor.AllowDrop = True
        Me.ApplicantEditor.BackColor = System.Drawing.SystemColors.Window
        Me.ApplicantEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ApplicantEditor.Enabled = True
        Me.ApplicantEditor.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicantEditor.Label = "Applicant ID"
        Me.ApplicantEditor.LabelFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicantEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplicantEditor.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.ApplicantEditor.Location = New System.Drawing.Point(29, 26)
        Me.ApplicantEditor.Name = "ApplicationApplicantIDEditor1"
        Me.ApplicantEditor.SelectedValue = 0
        Me.ApplicantEditor.Size = New System.Drawing.Size(376, 40)
        Me.ApplicantEditor.TabIndex = 0
        '
        'ApplicationDepartmentIDEditor1
        '
        Me.ApplicationDepartmentIDEditor1.AllowDrop = True
        Me.ApplicationDepartmentIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.ApplicationDepartmentIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ApplicationDepartmentIDEditor1.Enabled = True
        Me.ApplicationDepartmentIDEditor1.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationDepartmentIDEditor1.Label = "Department ID"
        Me.ApplicationDepartmentIDEditor1.LabelFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationDepartmentIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ApplicationDepartmentIDEditor1.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.ApplicationDepartmentIDEditor1.Location = New System.Drawing.Point(29, 142)
        Me.ApplicationDepartmentIDEditor1.Name = "ApplicationDepartmentIDEditor1"
        Me.ApplicationDepartmentIDEditor1.SelectedValue = 0
        Me.ApplicationDepartmentIDEditor1.Size = New System.Drawing.Size(376, 40)
        Me.ApplicationDepartmentIDEditor1.TabIndex = 2
        '
        'PositionEditor
        '
        Me.PositionEditor.AllowDrop = True
        Me.PositionEditor.BackColor = System.Drawing.SystemColors.Window
        Me.PositionEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.PositionEditor.Enabled = True
        Me.PositionEditor.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionEditor.Label = "Position ID"
        Me.PositionEditor.LabelFont = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PositionEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.PositionEditor.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.PositionEditor.Location = New System.Drawing.Point(29, 83)
        Me.PositionEditor.Name = "ApplicationPositionIDEditor1"
        Me.PositionEditor.SelectedValue = 0
        Me.PositionEditor.Size = New System.Drawing.Size(376, 40)
        Me.PositionEditor.TabIndex = 1
        '
        'ApplicationDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager)
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!)
        Me.Name = "ApplicantApplicationForm"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager.ResumeLayout(False)
        Me.GeneralPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
