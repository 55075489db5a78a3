<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategoryTypeView
    Inherits Framework.Gui.CategoryTypeBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlCategory As Common.ManagedPanel
    Friend WithEvents CategoryListPane1 As CategoryListPane
    Friend WithEvents navCategory As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents CategoryTypeNameEditor1 As Framework.Gui.Editors.CategoryTypeName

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
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.navCategory = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.CategoryTypeNameEditor1 = New Framework.Gui.Editors.CategoryTypeName
        Me.pnlCategory = New Common.ManagedPanel
        Me.CategoryListPane1 = New CategoryListPane
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlCategory.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navCategory})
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
        'navCategory
        '
        Me.navCategory.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navCategory.Image = Resources2.GetBitmap82()
        Me.navCategory.Name = "navCategory"
        Me.navCategory.Text = "Taxonomy"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlCategory)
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
        Me.pnlGeneral.Controls.Add(Me.CategoryTypeNameEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "pnlGeneral"
        '
        'CategoryTypeNameEditor1
        '
        Me.CategoryTypeNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CategoryTypeNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CategoryTypeNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryTypeNameEditor1.Label = "Name"
        Me.CategoryTypeNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryTypeNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CategoryTypeNameEditor1.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.CategoryTypeNameEditor1.Location = New System.Drawing.Point(21, 31)
        Me.CategoryTypeNameEditor1.Multiline = False
        Me.CategoryTypeNameEditor1.Name = "CategoryTypeNameEditor1"
        Me.CategoryTypeNameEditor1.Size = New System.Drawing.Size(353, 40)
        Me.CategoryTypeNameEditor1.TabIndex = 0
        '
        'pnlCategory
        '
        Me.pnlCategory.Controls.Add(Me.CategoryListPane1)
        Me.pnlCategory.Location = New System.Drawing.Point(0, 0)
        Me.pnlCategory.Name = "pnlCategory"
        Me.pnlCategory.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlCategory.Size = New System.Drawing.Size(0, 0)
        Me.pnlCategory.Text = "Taxonomy"
        '
        'CategoryListPane1
        '
        Me.CategoryListPane1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CategoryListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CategoryListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.CategoryListPane1.Location = New System.Drawing.Point(1, 1)
        Me.CategoryListPane1.Name = "CategoryListPane1"
        Me.CategoryListPane1.Size = New System.Drawing.Size(0, 0)
        Me.CategoryListPane1.TabIndex = 0
        '
        'CategoryTypeView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "GeneralProfile"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlCategory.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
