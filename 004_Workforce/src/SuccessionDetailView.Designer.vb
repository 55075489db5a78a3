<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SuccessionDetailView
    Inherits Framework.Gui.SuccessionBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents SuccessionDepartmentIDEditor1 As Framework.Gui.Editors.SuccessionDepartmentID
    Friend WithEvents SuccessionEligibilityDateEditor1 As Framework.Gui.Editors.SuccessionEligibilityDate
    Friend WithEvents SuccessionEmployeeIDEditor1 As Framework.Gui.Editors.SuccessionEmployeeID
    Friend WithEvents SuccessionLocationIDEditor1 As Framework.Gui.Editors.SuccessionLocationID
    Friend WithEvents SuccessionPositionIDEditor1 As Framework.Gui.Editors.SuccessionPositionID

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel()
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelManager1 = New Common.PanelManager()
        Me.pnlGeneral = New Common.ManagedPanel()
        Me.slideRisk = New DevComponents.DotNetBar.Controls.Slider()
        Me.slideProbability = New DevComponents.DotNetBar.Controls.Slider()
        Me.SuccessionDepartmentIDEditor1 = New Framework.Gui.Editors.SuccessionDepartmentID()
        Me.SuccessionEligibilityDateEditor1 = New Framework.Gui.Editors.SuccessionEligibilityDate()
        Me.SuccessionEmployeeIDEditor1 = New Framework.Gui.Editors.SuccessionEmployeeID()
        Me.SuccessionLocationIDEditor1 = New Framework.Gui.Editors.SuccessionLocationID()
        Me.SuccessionPositionIDEditor1 = New Framework.Gui.Editors.SuccessionPositionID()
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.Navigation.Location = New System.Drawing.Point(5, 3)
        Me.Navigation.Name = "Navigation"
        Me.Navigation.Size = New System.Drawing.Size(150, 241)
        Me.Navigation.TabIndex = 0
        '
        'navGeneral
        '
        Me.navGeneral.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navGeneral.Checked = True
        Me.navGeneral.Image = Resources2.GetBitmap39()
        Me.navGeneral.Name = "navGeneral"
        Me.navGeneral.Text = "Succession"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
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
        Me.pnlGeneral.Controls.Add(Me.slideRisk)
        Me.pnlGeneral.Controls.Add(Me.slideProbability)
        Me.pnlGeneral.Controls.Add(Me.SuccessionDepartmentIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.SuccessionEligibilityDateEditor1)
        Me.pnlGeneral.Controls.Add(Me.SuccessionEmployeeIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.SuccessionLocationIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.SuccessionPositionIDEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'slideRisk
        '
        Me.slideRisk.LabelWidth = 110
        Me.slideRisk.Location = New System.Drawing.Point(37, 338)
        Me.slideRisk.Name = "slideRisk"
        Me.slideRisk.Size = New System.Drawing.Size(347, 23)
        Me.slideRisk.TabIndex = 6
        Me.slideRisk.Tag = "Risk: {0:P0}"
        Me.slideRisk.Text = "Risk"
        Me.slideRisk.Value = 0
        '
        'slideProbability
        '
        Me.slideProbability.LabelWidth = 125
        Me.slideProbability.Location = New System.Drawing.Point(37, 298)
        Me.slideProbability.Name = "slideProbability"
        Me.slideProbability.Size = New System.Drawing.Size(347, 23)
        Me.slideProbability.TabIndex = 5
        Me.slideProbability.Tag = "Probability: {0:P0}"
        Me.slideProbability.Text = "Probability of Success"
        Me.slideProbability.Value = 10
        '
        'SuccessionDepartmentIDEditor1
        '
        Me.SuccessionDepartmentIDEditor1.AllowDrop = True
        Me.SuccessionDepartmentIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.SuccessionDepartmentIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.SuccessionDepartmentIDEditor1.Enabled = True
        Me.SuccessionDepartmentIDEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessionDepartmentIDEditor1.Label = "&Department"
        Me.SuccessionDepartmentIDEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessionDepartmentIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.SuccessionDepartmentIDEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.SuccessionDepartmentIDEditor1.Location = New System.Drawing.Point(37, 184)
        Me.SuccessionDepartmentIDEditor1.Name = "SuccessionDepartmentIDEditor1"
        Me.SuccessionDepartmentIDEditor1.SelectedValue = 0
        Me.SuccessionDepartmentIDEditor1.Size = New System.Drawing.Size(347, 40)
        Me.SuccessionDepartmentIDEditor1.TabIndex = 3
        '
        'SuccessionEligibilityDateEditor1
        '
        Me.SuccessionEligibilityDateEditor1.AllowDrop = True
        Me.SuccessionEligibilityDateEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.SuccessionEligibilityDateEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.SuccessionEligibilityDateEditor1.Enabled = True
        Me.SuccessionEligibilityDateEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessionEligibilityDateEditor1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.SuccessionEligibilityDateEditor1.Label = "&Eligibility Date"
        Me.SuccessionEligibilityDateEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessionEligibilityDateEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.SuccessionEligibilityDateEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.SuccessionEligibilityDateEditor1.Location = New System.Drawing.Point(37, 14)
        Me.SuccessionEligibilityDateEditor1.Name = "SuccessionEligibilityDateEditor1"
        Me.SuccessionEligibilityDateEditor1.Size = New System.Drawing.Size(185, 40)
        Me.SuccessionEligibilityDateEditor1.TabIndex = 0
        Me.SuccessionEligibilityDateEditor1.Value = New Date(2007, 3, 25, 11, 52, 2, 171)
        '
        'SuccessionEmployeeIDEditor1
        '
        Me.SuccessionEmployeeIDEditor1.AllowDrop = True
        Me.SuccessionEmployeeIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.SuccessionEmployeeIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.SuccessionEmployeeIDEditor1.Enabled = True
        Me.SuccessionEmployeeIDEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessionEmployeeIDEditor1.Label = "E&mployee"
        Me.SuccessionEmployeeIDEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessionEmployeeIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.SuccessionEmployeeIDEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.SuccessionEmployeeIDEditor1.Location = New System.Drawing.Point(37, 74)
        Me.SuccessionEmployeeIDEditor1.Name = "SuccessionEmployeeIDEditor1"
        Me.SuccessionEmployeeIDEditor1.SelectedValue = 0
        Me.SuccessionEmployeeIDEditor1.Size = New System.Drawing.Size(347, 40)
        Me.SuccessionEmployeeIDEditor1.TabIndex = 1
        '
        'SuccessionLocationIDEditor1
        '
        Me.SuccessionLocationIDEditor1.AllowDrop = True
        Me.SuccessionLocationIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.SuccessionLocationIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.SuccessionLocationIDEditor1.Enabled = True
        Me.SuccessionLocationIDEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessionLocationIDEditor1.Label = "Location"
        Me.SuccessionLocationIDEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessionLocationIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.SuccessionLocationIDEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.SuccessionLocationIDEditor1.Location = New System.Drawing.Point(37, 239)
        Me.SuccessionLocationIDEditor1.Name = "SuccessionLocationIDEditor1"
        Me.SuccessionLocationIDEditor1.SelectedValue = 0
        Me.SuccessionLocationIDEditor1.Size = New System.Drawing.Size(347, 40)
        Me.SuccessionLocationIDEditor1.TabIndex = 4
        '
        'SuccessionPositionIDEditor1
        '
        Me.SuccessionPositionIDEditor1.AllowDrop = True
        Me.SuccessionPositionIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.SuccessionPositionIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.SuccessionPositionIDEditor1.Enabled = True
        Me.SuccessionPositionIDEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessionPositionIDEditor1.Label = "Position"
        Me.SuccessionPositionIDEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuccessionPositionIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.SuccessionPositionIDEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.SuccessionPositionIDEditor1.Location = New System.Drawing.Point(37, 129)
        Me.SuccessionPositionIDEditor1.Name = "SuccessionPositionIDEditor1"
        Me.SuccessionPositionIDEditor1.SelectedValue = 0
        Me.SuccessionPositionIDEditor1.Size = New System.Drawing.Size(347, 40)
        Me.SuccessionPositionIDEditor1.TabIndex = 2
        '
        'FocusProvider1
        '
        '
        'SuccessionDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "Succession"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents slideRisk As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents slideProbability As DevComponents.DotNetBar.Controls.Slider

End Class
