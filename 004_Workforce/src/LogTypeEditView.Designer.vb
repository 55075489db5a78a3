<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class LogTypeEditView
    Inherits Framework.Gui.LogTypeBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlLog As Common.ManagedPanel
    Friend WithEvents LogListPane1 As LogListPane
    Friend WithEvents navLog As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents LogTypeNameEditor1 As Framework.Gui.Editors.LogTypeName

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.navLog = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.LogTypeNameEditor1 = New Framework.Gui.Editors.LogTypeName
        Me.pnlLog = New Common.ManagedPanel
        Me.LogListPane1 = New LogListPane
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlLog.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navLog})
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
        Me.navGeneral.Image = Resources2.GetBitmap39()
        Me.navGeneral.Name = "navGeneral"
        Me.navGeneral.Text = "General"
        '
        'navLog
        '
        Me.navLog.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navLog.Image = Resources2.GetBitmap82()
        Me.navLog.Name = "navLog"
        Me.navLog.Text = "Log"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlLog)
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
        Me.pnlGeneral.Controls.Add(Me.LogTypeNameEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'LogTypeNameEditor1
        '
        Me.LogTypeNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LogTypeNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LogTypeNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogTypeNameEditor1.Label = "Log Type Name"
        Me.LogTypeNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogTypeNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LogTypeNameEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LogTypeNameEditor1.Location = New System.Drawing.Point(18, 27)
        Me.LogTypeNameEditor1.Multiline = False
        Me.LogTypeNameEditor1.Name = "LogTypeNameEditor1"
        Me.LogTypeNameEditor1.Size = New System.Drawing.Size(332, 40)
        Me.LogTypeNameEditor1.TabIndex = 0
        '
        'pnlLog
        '
        Me.pnlLog.Controls.Add(Me.LogListPane1)
        Me.pnlLog.Location = New System.Drawing.Point(0, 0)
        Me.pnlLog.Name = "pnlLog"
        Me.pnlLog.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlLog.Size = New System.Drawing.Size(0, 0)
        Me.pnlLog.Text = "Log"
        '
        'LogListPane1
        '
        Me.LogListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LogListPane1.Location = New System.Drawing.Point(1, 1)
        Me.LogListPane1.Name = "LogListPane1"
        Me.LogListPane1.Size = New System.Drawing.Size(0, 0)
        Me.LogListPane1.TabIndex = 0
        '
        'FocusProvider1
        '
        '
        'LogTypeEditView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "LogTypeView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlLog.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
