<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial NotInheritable Class MobilityTypeDetailView
    Inherits Framework.Gui.MobilityTypeBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlPlan As Common.ManagedPanel
    Friend WithEvents PlanListPane1 As PlanListPane
    Friend WithEvents navPlan As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents MobilityTypeNameEditor1 As Framework.Gui.Editors.MobilityTypeName
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf MobilityTypePanel_Load
    End Sub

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel()
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem()
        Me.navPlan = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelManager1 = New Common.PanelManager()
        Me.pnlGeneral = New Common.ManagedPanel()
        Me.MobilityTypeNameEditor1 = New Framework.Gui.Editors.MobilityTypeName()
        Me.pnlPlan = New Common.ManagedPanel()
        Me.PlanListPane1 = New PlanListPane()
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlPlan.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navPlan})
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
        Me.navGeneral.Text = "ข้อมูลทั่วไป"
        '
        'navPlan
        '
        Me.navPlan.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navPlan.Image = Resources2.GetBitmap82()
        Me.navPlan.Name = "navPlan"
        Me.navPlan.Text = "ขั้นบันได"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlPlan)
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
        Me.pnlGeneral.Controls.Add(Me.MobilityTypeNameEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "ข้อมูลทั่วไป"
        '
        'MobilityTypeNameEditor1
        '
        Me.MobilityTypeNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.MobilityTypeNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.MobilityTypeNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobilityTypeNameEditor1.Label = "ชื่อแผน"
        Me.MobilityTypeNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MobilityTypeNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.MobilityTypeNameEditor1.LabelOrientation = Common.LabelOrientation.horizontal
        Me.MobilityTypeNameEditor1.Location = New System.Drawing.Point(20, 28)
        Me.MobilityTypeNameEditor1.Multiline = False
        Me.MobilityTypeNameEditor1.Name = "MobilityTypeNameEditor1"
        Me.MobilityTypeNameEditor1.Size = New System.Drawing.Size(355, 40)
        Me.MobilityTypeNameEditor1.TabIndex = 0
        '
        'pnlPlan
        '
        Me.pnlPlan.Controls.Add(Me.PlanListPane1)
        Me.pnlPlan.Location = New System.Drawing.Point(0, 0)
        Me.pnlPlan.Name = "pnlPlan"
        Me.pnlPlan.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlPlan.Size = New System.Drawing.Size(0, 0)
        Me.pnlPlan.Text = "ขั้นบันได"
        '
        'PlanListPane1
        '
        Me.PlanListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlanListPane1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.PlanListPane1.Location = New System.Drawing.Point(1, 1)
        Me.PlanListPane1.Name = "PlanListPane1"
        Me.PlanListPane1.Size = New System.Drawing.Size(0, 0)
        Me.PlanListPane1.TabIndex = 0
        '
        'MobilityTypeDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Name = "MobilityTypeDetailView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlPlan.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
