<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class DayEditorView
    Inherits Framework.Gui.DayBaseView

    Friend WithEvents DayEmployeeIDEditor1 As Framework.Gui.Editors.DayEmployeeID
    Friend WithEvents DayOvertimeEditor1 As Framework.Gui.Editors.DayOvertime
    Friend WithEvents DayStatusIDEditor1 As Framework.Gui.Editors.DayStatusID
    Friend WithEvents DayValueEditor1 As Framework.Gui.Editors.DayValue
    Friend WithEvents DayWeekDayIDEditor1 As Framework.Gui.Editors.DayWeekDayID
    Friend WithEvents DayWeekIDEditor1 As Framework.Gui.Editors.DayWeekID
    Friend WithEvents TabControl1 As DevComponents.DotNetBar.TabControl
    Friend WithEvents ControlPanel1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents pnlGeneral As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents tabGeneral As DevComponents.DotNetBar.TabItem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DayEditorView))
        Me.TabControl1 = New DevComponents.DotNetBar.TabControl
        Me.ControlPanel1 = New DevComponents.DotNetBar.PanelEx
        Me.pnlGeneral = New DevComponents.DotNetBar.TabControlPanel
        Me.tabGeneral = New DevComponents.DotNetBar.TabItem
        Me.DayEmployeeIDEditor1 = New Framework.Gui.Editors.DayEmployeeID
        Me.DayOvertimeEditor1 = New Framework.Gui.Editors.DayOvertime
        Me.DayStatusIDEditor1 = New Framework.Gui.Editors.DayStatusID
        Me.DayValueEditor1 = New Framework.Gui.Editors.DayValue
        Me.DayWeekDayIDEditor1 = New Framework.Gui.Editors.DayWeekDayID
        Me.DayWeekIDEditor1 = New Framework.Gui.Editors.DayWeekID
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
        Me.ControlPanel1.Controls.Add(Me.DayEmployeeIDEditor1)
        Me.ControlPanel1.Controls.Add(Me.DayOvertimeEditor1)
        Me.ControlPanel1.Controls.Add(Me.DayStatusIDEditor1)
        Me.ControlPanel1.Controls.Add(Me.DayValueEditor1)
        Me.ControlPanel1.Controls.Add(Me.DayWeekDayIDEditor1)
        Me.ControlPanel1.Controls.Add(Me.DayWeekIDEditor1)
        '
        '
        '
        Me.ControlPanel1.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(163, Byte), Integer), CType(CType(209, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ControlPanel1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ControlPanel1.Style.GradientAngle = 90
        '
        'DayEmployeeIDEditor1
        '
        Me.Editors.Add(Me.DayEmployeeIDEditor1)
        Me.Editors.Add(Me.DayOvertimeEditor1)
        Me.Editors.Add(Me.DayStatusIDEditor1)
        Me.Editors.Add(Me.DayValueEditor1)
        Me.Editors.Add(Me.DayWeekDayIDEditor1)
        Me.Editors.Add(Me.DayWeekIDEditor1)
        Me.DayEmployeeIDEditor1.Name = "DayEmployeeIDEditor1"
        Me.DayEmployeeIDEditor1.Location = New System.Drawing.Point(10, 10)
        Me.DayEmployeeIDEditor1.Size = New System.Drawing.Size(185, 45)

        Me.DayOvertimeEditor1.Name = "DayOvertimeEditor1"
        Me.DayOvertimeEditor1.Location = New System.Drawing.Point(220, 10)
        Me.DayOvertimeEditor1.Size = New System.Drawing.Size(185, 45)

        Me.DayStatusIDEditor1.Name = "DayStatusIDEditor1"
        Me.DayStatusIDEditor1.Location = New System.Drawing.Point(430, 10)
        Me.DayStatusIDEditor1.Size = New System.Drawing.Size(185, 45)

        Me.DayValueEditor1.Name = "DayValueEditor1"
        Me.DayValueEditor1.Location = New System.Drawing.Point(10, 65)
        Me.DayValueEditor1.Size = New System.Drawing.Size(185, 45)

        Me.DayWeekDayIDEditor1.Name = "DayWeekDayIDEditor1"
        Me.DayWeekDayIDEditor1.Location = New System.Drawing.Point(220, 65)
        Me.DayWeekDayIDEditor1.Size = New System.Drawing.Size(185, 45)

        Me.DayWeekIDEditor1.Name = "DayWeekIDEditor1"
        Me.DayWeekIDEditor1.Location = New System.Drawing.Point(430, 65)
        Me.DayWeekIDEditor1.Size = New System.Drawing.Size(185, 45)
        '
        'tabGeneral
        '
        Me.tabGeneral.AttachedControl = Me.pnlGeneral
        Me.tabGeneral.Image = Resources2.GetBitmap39()
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Text = "General"
        '
        'DayEditorView
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "DayBaseView"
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
