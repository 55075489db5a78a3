<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WageTypeView
    Inherits Framework.Gui.WageTypeBaseView

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents DescriptionEditor As Framework.Gui.Editors.WageTypeDescription
    Friend WithEvents NameEditor As Framework.Gui.Editors.WageTypeName
    Friend WithEvents MainTabs As DevComponents.DotNetBar.TabControl
    Friend WithEvents ContentPanel As DevComponents.DotNetBar.PanelEx
    Friend WithEvents GeneralPanel As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents GeneralTab As DevComponents.DotNetBar.TabItem
    Friend WithEvents pnlWage As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabWage As DevComponents.DotNetBar.TabItem
    Friend WithEvents WageList As WageListPane
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WageTypeView))
        Me.MainTabs = New DevComponents.DotNetBar.TabControl
        Me.ContentPanel = New DevComponents.DotNetBar.PanelEx
        Me.GeneralPanel = New DevComponents.DotNetBar.TabControlPanel
        Me.GeneralTab = New DevComponents.DotNetBar.TabItem
        Me.pnlWage = New DevComponents.DotNetBar.TabControlPanel
        Me.tabWage = New DevComponents.DotNetBar.TabItem
        Me.DescriptionEditor = New Framework.Gui.Editors.WageTypeDescription
        Me.NameEditor = New Framework.Gui.Editors.WageTypeName
        Me.WageList = New WageListPane
        CType(Me.MainTabs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainTabs.SuspendLayout()
        Me.ContentPanel.SuspendLayout()
        Me.GeneralPanel.SuspendLayout()
        Me.pnlWage.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTabs
        '
        Me.MainTabs.CanReorderTabs = False
        Me.MainTabs.Controls.Add(Me.GeneralPanel)
        Me.MainTabs.Controls.Add(Me.pnlWage)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabs.Name = "TabControl1"
        Me.MainTabs.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.MultilineWithNavigationBox
        Me.MainTabs.Text = "TabControl1"
        Me.MainTabs.Tabs.Add(Me.GeneralTab)
        Me.MainTabs.Tabs.Add(Me.tabWage)
        '
        'GeneralPanel
        '
        Me.GeneralPanel.Name = "pnlGeneral"
        Me.GeneralPanel.Text = "General"
        Me.GeneralPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralPanel.TabItem = Me.GeneralTab
        Me.GeneralPanel.Controls.Add(Me.ContentPanel)
        '
        'ContentPanel
        '
        Me.ContentPanel.Name = "ControlPanel1"
        Me.ContentPanel.Text = ""
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Controls.Add(Me.DescriptionEditor)
        Me.ContentPanel.Controls.Add(Me.NameEditor)
        Me.ContentPanel.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(163, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ContentPanel.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ContentPanel.Style.GradientAngle = 90
        Me.Editors.Add(Me.DescriptionEditor)
        Me.Editors.Add(Me.NameEditor)
        Me.Editors.Add(Me.WageList)
        '
        'DescriptionEditor
        '
        Me.DescriptionEditor.Name = "WageTypeDescriptionEditor1"
        Me.DescriptionEditor.Location = New System.Drawing.Point(10, 10)
        Me.DescriptionEditor.Size = New System.Drawing.Size(185, 45)
        '
        'NameEditor
        '
        Me.NameEditor.Name = "WageTypeNameEditor1"
        Me.NameEditor.Location = New System.Drawing.Point(220, 10)
        Me.NameEditor.Size = New System.Drawing.Size(185, 45)
        '
        'GeneralTab
        '
        Me.GeneralTab.AttachedControl = Me.GeneralPanel
        Me.GeneralTab.Image = Resources2.GetBitmap39()
        Me.GeneralTab.Name = "tabGeneral"
        Me.GeneralTab.Text = "General"
        '
        'pnlWage
        '
        Me.pnlWage.Controls.Add(Me.WageList)
        Me.pnlWage.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlWage.Location = New System.Drawing.Point(0, 42)
        Me.pnlWage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWage.Name = "pnlWage"
        Me.pnlWage.Text = "Wage Deduction Types"
        Me.pnlWage.TabIndex = 1
        Me.pnlWage.TabItem = Me.tabWage
        '
        'WageList
        '
        Me.WageList.Name = "WageListPane1"
        Me.WageList.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'tabWage
        '
        Me.tabWage.AttachedControl = Me.pnlWage
        Me.tabWage.Image = Resources2.GetBitmap82()
        Me.tabWage.Name = "tabWage"
        Me.tabWage.Text = "Wage Deduction Types"
        '
        'WageTypeView
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "WagesDeductionsView"
        Me.Controls.Add(Me.MainTabs)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.Padding = New System.Windows.Forms.Padding(3)
        CType(Me.MainTabs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainTabs.ResumeLayout(False)
        Me.ContentPanel.ResumeLayout(False)
        Me.GeneralPanel.ResumeLayout(False)
        Me.pnlWage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
