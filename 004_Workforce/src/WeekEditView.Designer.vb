<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeekEditView
    Inherits Framework.Gui.WeekBaseView

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents WeekEndDateEditor1 As Framework.Gui.Editors.WeekEndDate
    Friend WithEvents WeekNameEditor1 As Framework.Gui.Editors.WeekName
    Friend WithEvents WeekStartDateEditor1 As Framework.Gui.Editors.WeekStartDate
    Friend WithEvents TabControl1 As DevComponents.DotNetBar.TabControl
    Friend WithEvents ControlPanel1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlGeneral As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabGeneral As DevComponents.DotNetBar.TabItem
    Friend WithEvents pnlDay As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabDay As DevComponents.DotNetBar.TabItem
    Friend WithEvents DayListPane1 As DayListPane

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WeekEditView))
        Me.TabControl1 = New DevComponents.DotNetBar.TabControl
        Me.ControlPanel1 = New DevComponents.DotNetBar.PanelEx
        Me.pnlGeneral = New DevComponents.DotNetBar.TabControlPanel
        Me.tabGeneral = New DevComponents.DotNetBar.TabItem
        Me.pnlDay = New DevComponents.DotNetBar.TabControlPanel
        Me.tabDay = New DevComponents.DotNetBar.TabItem
        Me.WeekEndDateEditor1 = New Framework.Gui.Editors.WeekEndDate
        Me.WeekNameEditor1 = New Framework.Gui.Editors.WeekName
        Me.WeekStartDateEditor1 = New Framework.Gui.Editors.WeekStartDate
        Me.DayListPane1 = New DayListPane
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.ControlPanel1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlDay.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.CanReorderTabs = False
        Me.TabControl1.Controls.Add(Me.pnlGeneral)
        Me.TabControl1.Controls.Add(Me.pnlDay)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabControl1.Text = "TabControl1"
        Me.TabControl1.Tabs.Add(Me.tabGeneral)
        Me.TabControl1.Tabs.Add(Me.tabDay)
        '
        'ControlPanel1
        '
        Me.ControlPanel1.Name = "ControlPanel1"
        Me.ControlPanel1.Text = ""
        Me.ControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPanel1.Controls.Add(Me.WeekEndDateEditor1)
        Me.ControlPanel1.Controls.Add(Me.WeekNameEditor1)
        Me.ControlPanel1.Controls.Add(Me.WeekStartDateEditor1)
        Me.ControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(163, 209, 255)
        Me.ControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(234, 244, 255)
        Me.ControlPanel1.Style.GradientAngle = 90
        Me.Editors.Add(Me.WeekEndDateEditor1)
        Me.Editors.Add(Me.WeekNameEditor1)
        Me.Editors.Add(Me.WeekStartDateEditor1)
        Me.Editors.Add(Me.DayListPane1)
        '
        'pnlGeneral
        '
        Me.pnlGeneral.Controls.Add(Me.ControlPanel1)
        Me.pnlGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Text = "General"
        Me.pnlGeneral.TabItem = Me.tabGeneral
        '
        'tabGeneral
        '
        Me.tabGeneral.AttachedControl = Me.pnlGeneral
        Me.tabGeneral.Image = CType(Resources2.GetBitmap39(), System.Drawing.Image)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Text = "General"
        '
        'pnlDay
        '
        Me.pnlDay.Controls.Add(Me.DayListPane1)
        Me.pnlDay.Location = New System.Drawing.Point(0, 42)
        Me.pnlDay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDay.Name = "pnlDay"
        Me.pnlDay.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlDay.TabIndex = 1
        Me.pnlDay.TabItem = Me.tabDay
        Me.pnlDay.Text = "Day - Details"
        '
        'tabDay
        '
        Me.tabDay.AttachedControl = Me.pnlDay
        Me.tabDay.Image = CType(Resources2.GetBitmap82(), System.Drawing.Image)
        Me.tabDay.Name = "tabDay"
        Me.tabDay.Text = "Day - Details"
        '
        'WeekEndDateEditor1
        '
        Me.WeekEndDateEditor1.Name = "WeekEndDateEditor1"
        Me.WeekEndDateEditor1.Location = New System.Drawing.Point(10, 10)
        Me.WeekEndDateEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WeekNameEditor1
        '
        Me.WeekNameEditor1.Name = "WeekNameEditor1"
        Me.WeekNameEditor1.Location = New System.Drawing.Point(220, 10)
        Me.WeekNameEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WeekStartDateEditor1
        '
        Me.WeekStartDateEditor1.Name = "WeekStartDateEditor1"
        Me.WeekStartDateEditor1.Location = New System.Drawing.Point(10, 65)
        Me.WeekStartDateEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'DayListPane1
        '
        Me.DayListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DayListPane1.Name = "DayListPane1"
        '
        'WeekEditView
        '
        Me.Name = "WeekView"
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Controls.Add(Me.TabControl1)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.Padding = New System.Windows.Forms.Padding(3)
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ControlPanel1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlDay.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
