<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class WageView
    Inherits Framework.Gui.WageBaseView

    Friend WithEvents WageEmployeeIDEditor1 As Framework.Gui.Editors.WageEmployeeID
    Friend WithEvents WageFederalEditor1 As Framework.Gui.Editors.WageFederal
    Friend WithEvents WageInsuranceEditor1 As Framework.Gui.Editors.WageInsurance
    Friend WithEvents WageMedicareEditor1 As Framework.Gui.Editors.WageMedicare
    Friend WithEvents WageOtherEditor1 As Framework.Gui.Editors.WageOther
    Friend WithEvents WageOvertimeRateEditor1 As Framework.Gui.Editors.WageOvertimeRate
    Friend WithEvents WageSocialSecurityEditor1 As Framework.Gui.Editors.WageSocialSecurity
    Friend WithEvents WageStateEditor1 As Framework.Gui.Editors.WageState
    Friend WithEvents WageTaxStatusEditor1 As Framework.Gui.Editors.WageTaxStatus
    Friend WithEvents WageValueEditor1 As Framework.Gui.Editors.WageValue
    Friend WithEvents WageWageTypeIDEditor1 As Framework.Gui.Editors.WageWageTypeID
    Friend WithEvents TabControl1 As DevComponents.DotNetBar.TabControl
    Friend WithEvents ControlPanel1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlGeneral As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabGeneral As DevComponents.DotNetBar.TabItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WageView))
        Me.TabControl1 = New DevComponents.DotNetBar.TabControl
        Me.ControlPanel1 = New DevComponents.DotNetBar.PanelEx
        Me.pnlGeneral = New DevComponents.DotNetBar.TabControlPanel
        Me.tabGeneral = New DevComponents.DotNetBar.TabItem
        Me.WageEmployeeIDEditor1 = New Framework.Gui.Editors.WageEmployeeID
        Me.WageFederalEditor1 = New Framework.Gui.Editors.WageFederal
        Me.WageInsuranceEditor1 = New Framework.Gui.Editors.WageInsurance
        Me.WageMedicareEditor1 = New Framework.Gui.Editors.WageMedicare
        Me.WageOtherEditor1 = New Framework.Gui.Editors.WageOther
        Me.WageOvertimeRateEditor1 = New Framework.Gui.Editors.WageOvertimeRate
        Me.WageSocialSecurityEditor1 = New Framework.Gui.Editors.WageSocialSecurity
        Me.WageStateEditor1 = New Framework.Gui.Editors.WageState
        Me.WageTaxStatusEditor1 = New Framework.Gui.Editors.WageTaxStatus
        Me.WageValueEditor1 = New Framework.Gui.Editors.WageValue
        Me.WageWageTypeIDEditor1 = New Framework.Gui.Editors.WageWageTypeID
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.ControlPanel1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.CanReorderTabs = False
        Me.TabControl1.Controls.Add(Me.pnlGeneral)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabLayoutType = DevComponents.DotNetBar.eTabLayoutType.FixedWithNavigationBox
        Me.TabControl1.Text = "TabControl1"
        Me.TabControl1.Tabs.Add(Me.tabGeneral)
        '
        'pnlGeneral
        '
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Text = "General"
        Me.pnlGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGeneral.TabItem = Me.tabGeneral
        Me.pnlGeneral.Controls.Add(Me.ControlPanel1)
        '
        'ControlPanel1
        '
        Me.ControlPanel1.Name = "ControlPanel1"
        Me.ControlPanel1.Text = ""
        Me.ControlPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ControlPanel1.Controls.Add(Me.WageEmployeeIDEditor1)
        Me.ControlPanel1.Controls.Add(Me.WageFederalEditor1)
        Me.ControlPanel1.Controls.Add(Me.WageInsuranceEditor1)
        Me.ControlPanel1.Controls.Add(Me.WageMedicareEditor1)
        Me.ControlPanel1.Controls.Add(Me.WageOtherEditor1)
        Me.ControlPanel1.Controls.Add(Me.WageOvertimeRateEditor1)
        Me.ControlPanel1.Controls.Add(Me.WageSocialSecurityEditor1)
        Me.ControlPanel1.Controls.Add(Me.WageStateEditor1)
        Me.ControlPanel1.Controls.Add(Me.WageTaxStatusEditor1)
        Me.ControlPanel1.Controls.Add(Me.WageValueEditor1)
        Me.ControlPanel1.Controls.Add(Me.WageWageTypeIDEditor1)
        Me.ControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(163, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ControlPanel1.Style.GradientAngle = 90
        Me.Editors.Add(Me.WageEmployeeIDEditor1)
        Me.Editors.Add(Me.WageFederalEditor1)
        Me.Editors.Add(Me.WageInsuranceEditor1)
        Me.Editors.Add(Me.WageMedicareEditor1)
        Me.Editors.Add(Me.WageOtherEditor1)
        Me.Editors.Add(Me.WageOvertimeRateEditor1)
        Me.Editors.Add(Me.WageSocialSecurityEditor1)
        Me.Editors.Add(Me.WageStateEditor1)
        Me.Editors.Add(Me.WageTaxStatusEditor1)
        Me.Editors.Add(Me.WageValueEditor1)
        Me.Editors.Add(Me.WageWageTypeIDEditor1)
        '
        'WageEmployeeIDEditor1
        '
        Me.WageEmployeeIDEditor1.Name = "WageEmployeeIDEditor1"
        Me.WageEmployeeIDEditor1.Location = New System.Drawing.Point(10, 10)
        Me.WageEmployeeIDEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WageFederalEditor1
        '
        Me.WageFederalEditor1.Name = "WageFederalEditor1"
        Me.WageFederalEditor1.Location = New System.Drawing.Point(220, 10)
        Me.WageFederalEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WageInsuranceEditor1
        '
        Me.WageInsuranceEditor1.Name = "WageInsuranceEditor1"
        Me.WageInsuranceEditor1.Location = New System.Drawing.Point(430, 10)
        Me.WageInsuranceEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WageMedicareEditor1
        '
        Me.WageMedicareEditor1.Name = "WageMedicareEditor1"
        Me.WageMedicareEditor1.Location = New System.Drawing.Point(10, 65)
        Me.WageMedicareEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WageOtherEditor1
        '
        Me.WageOtherEditor1.Name = "WageOtherEditor1"
        Me.WageOtherEditor1.Location = New System.Drawing.Point(220, 65)
        Me.WageOtherEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WageOvertimeRateEditor1
        '
        Me.WageOvertimeRateEditor1.Name = "WageOvertimeRateEditor1"
        Me.WageOvertimeRateEditor1.Location = New System.Drawing.Point(430, 65)
        Me.WageOvertimeRateEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WageSocialSecurityEditor1
        '
        Me.WageSocialSecurityEditor1.Name = "WageSocialSecurityEditor1"
        Me.WageSocialSecurityEditor1.Location = New System.Drawing.Point(10, 120)
        Me.WageSocialSecurityEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WageStateEditor1
        '
        Me.WageStateEditor1.Name = "WageStateEditor1"
        Me.WageStateEditor1.Location = New System.Drawing.Point(220, 120)
        Me.WageStateEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WageTaxStatusEditor1
        '
        Me.WageTaxStatusEditor1.Name = "WageTaxStatusEditor1"
        Me.WageTaxStatusEditor1.Location = New System.Drawing.Point(430, 120)
        Me.WageTaxStatusEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WageValueEditor1
        '
        Me.WageValueEditor1.Name = "WageValueEditor1"
        Me.WageValueEditor1.Location = New System.Drawing.Point(10, 175)
        Me.WageValueEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'WageWageTypeIDEditor1
        '
        Me.WageWageTypeIDEditor1.Name = "WageWageTypeIDEditor1"
        Me.WageWageTypeIDEditor1.Location = New System.Drawing.Point(220, 175)
        Me.WageWageTypeIDEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'tabGeneral
        '
        Me.tabGeneral.AttachedControl = Me.pnlGeneral
        Me.tabGeneral.Image = Resources2.GetBitmap39()
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Text = "General"
        '
        'WageView
        '
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Name = "WagesView"
        Me.Controls.Add(Me.TabControl1)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.Padding = New System.Windows.Forms.Padding(3)
        CType(Me.TabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ControlPanel1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
