<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class DocumentTypeEditView
    Inherits Framework.Gui.DocumentTypeBaseView

    Friend WithEvents NavigationPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelSwitcher As Common.PanelManager
    Friend WithEvents GeneralPanel As Common.ManagedPanel
    Friend WithEvents DocumentPanel As Common.ManagedPanel
    Friend WithEvents DocumentList As DocumentListPane
    Friend WithEvents DocumentNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GeneralNavItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider As Common.XPFocusProvider
    Friend WithEvents DescriptionEditor As Framework.Gui.Editors.DocumentTypeDescription
    Friend WithEvents NameEditor As Framework.Gui.Editors.DocumentTypeName

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'UserControl overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.NavigationPanel = New DevComponents.DotNetBar.ItemPanel
        Me.GeneralNavItem = New DevComponents.DotNetBar.ButtonItem
        Me.DocumentNavItem = New DevComponents.DotNetBar.ButtonItem
        Me.PanelSwitcher = New Common.PanelManager
        Me.GeneralPanel = New Common.ManagedPanel
        Me.DescriptionEditor = New Framework.Gui.Editors.DocumentTypeDescription
        Me.NameEditor = New Framework.Gui.Editors.DocumentTypeName
        Me.DocumentPanel = New Common.ManagedPanel
        Me.DocumentList = New DocumentListPane
        Me.FocusProvider = New Common.XPFocusProvider(Me.components)
        Me.PanelSwitcher.SuspendLayout()
        Me.GeneralPanel.SuspendLayout()
        Me.DocumentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'NavigationPanel
        '
        Me.NavigationPanel.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.NavigationPanel.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NavigationPanel.BackgroundStyle.BorderBottomWidth = 1
        Me.NavigationPanel.BackgroundStyle.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.NavigationPanel.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NavigationPanel.BackgroundStyle.BorderLeftWidth = 1
        Me.NavigationPanel.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NavigationPanel.BackgroundStyle.BorderRightWidth = 1
        Me.NavigationPanel.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NavigationPanel.BackgroundStyle.BorderTopWidth = 1
        Me.NavigationPanel.BackgroundStyle.PaddingBottom = 1
        Me.NavigationPanel.BackgroundStyle.PaddingLeft = 1
        Me.NavigationPanel.BackgroundStyle.PaddingRight = 1
        Me.NavigationPanel.BackgroundStyle.PaddingTop = 1
        Me.NavigationPanel.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GeneralNavItem, Me.DocumentNavItem})
        Me.NavigationPanel.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.NavigationPanel.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.NavigationPanel.Location = New System.Drawing.Point(5, 3)
        Me.NavigationPanel.Name = "Navigation"
        Me.NavigationPanel.Size = New System.Drawing.Size(150, 241)
        Me.NavigationPanel.TabIndex = 0
        '
        'GeneralNavItem
        '
        Me.GeneralNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.GeneralNavItem.Checked = True
        Me.GeneralNavItem.Image = Resources2.GetBitmap39()
        Me.GeneralNavItem.Name = "navGeneral"
        Me.GeneralNavItem.Text = "General"
        '
        'DocumentNavItem
        '
        Me.DocumentNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.DocumentNavItem.Image = Resources2.GetBitmap82()
        Me.DocumentNavItem.Name = "navDocument"
        Me.DocumentNavItem.Text = "Document Types"
        '
        'PanelSwitcher
        '
        Me.PanelSwitcher.BackColor = System.Drawing.Color.White
        Me.PanelSwitcher.Controls.Add(Me.GeneralPanel)
        Me.PanelSwitcher.Controls.Add(Me.DocumentPanel)
        Me.PanelSwitcher.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelSwitcher.Location = New System.Drawing.Point(167, 3)
        Me.PanelSwitcher.Name = "PanelManager1"
        Me.PanelSwitcher.SelectedIndex = 0
        Me.PanelSwitcher.SelectedPanel = Me.GeneralPanel
        Me.PanelSwitcher.Size = New System.Drawing.Size(510, 494)
        Me.PanelSwitcher.TabIndex = 1
        '
        'GeneralPanel
        '
        Me.GeneralPanel.Controls.Add(Me.DescriptionEditor)
        Me.GeneralPanel.Controls.Add(Me.NameEditor)
        Me.GeneralPanel.Location = New System.Drawing.Point(0, 0)
        Me.GeneralPanel.Name = "pnlGeneral"
        Me.GeneralPanel.Size = New System.Drawing.Size(510, 494)
        Me.GeneralPanel.Text = "General"
        '
        'DescriptionEditor
        '
        Me.DescriptionEditor.BackColor = System.Drawing.SystemColors.Window
        Me.DescriptionEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.DescriptionEditor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionEditor.Label = "Description: "
        Me.DescriptionEditor.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.DescriptionEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.DescriptionEditor.Location = New System.Drawing.Point(25, 91)
        Me.DescriptionEditor.Multiline = True
        Me.DescriptionEditor.Name = "DocumentTypeDescriptionEditor1"
        Me.DescriptionEditor.Size = New System.Drawing.Size(342, 107)
        Me.DescriptionEditor.TabIndex = 1
        '
        'NameEditor
        '
        Me.NameEditor.BackColor = System.Drawing.SystemColors.Window
        Me.NameEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.NameEditor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameEditor.Label = "Name: "
        Me.NameEditor.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.NameEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.NameEditor.Location = New System.Drawing.Point(25, 29)
        Me.NameEditor.Multiline = False
        Me.NameEditor.Name = "DocumentTypeNameEditor1"
        Me.NameEditor.Size = New System.Drawing.Size(377, 40)
        Me.NameEditor.TabIndex = 0
        '
        'DocumentPanel
        '
        Me.DocumentPanel.Controls.Add(Me.DocumentList)
        Me.DocumentPanel.Location = New System.Drawing.Point(0, 0)
        Me.DocumentPanel.Name = "pnlDocument"
        Me.DocumentPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.DocumentPanel.Size = New System.Drawing.Size(0, 0)
        Me.DocumentPanel.Text = "Document Types"
        '
        'DocumentList
        '
        Me.DocumentList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DocumentList.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DocumentList.Location = New System.Drawing.Point(1, 1)
        Me.DocumentList.Name = "DocumentListPane1"
        Me.DocumentList.Size = New System.Drawing.Size(0, 0)
        Me.DocumentList.TabIndex = 0
        '
        'View
        '
        Me.Controls.Add(Me.NavigationPanel)
        Me.Controls.Add(Me.PanelSwitcher)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "View"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelSwitcher.ResumeLayout(False)
        Me.GeneralPanel.ResumeLayout(False)
        Me.DocumentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
