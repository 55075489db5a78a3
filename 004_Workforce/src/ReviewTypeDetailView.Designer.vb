<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReviewTypeDetailView
    Inherits Framework.Gui.ReviewTypeBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlReview As Common.ManagedPanel
    Friend WithEvents ReviewListPane1 As ReviewListPane
    Friend WithEvents navReview As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents ReviewTypeNameEditor1 As Framework.Gui.Editors.ReviewTypeName

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Me.navReview = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelManager1 = New Common.PanelManager()
        Me.pnlGeneral = New Common.ManagedPanel()
        Me.ReviewTypeNameEditor1 = New Framework.Gui.Editors.ReviewTypeName()
        Me.pnlReview = New Common.ManagedPanel()
        Me.ReviewListPane1 = New ReviewListPane()
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlReview.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navReview})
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
        Me.navGeneral.Text = "General"
        '
        'navReview
        '
        Me.navReview.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navReview.Image = Resources2.GetBitmap82()
        Me.navReview.Name = "navReview"
        Me.navReview.Text = "Review"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlReview)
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
        Me.pnlGeneral.Controls.Add(Me.ReviewTypeNameEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'ReviewTypeNameEditor1
        '
        Me.ReviewTypeNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.ReviewTypeNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ReviewTypeNameEditor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReviewTypeNameEditor1.Label = "Review Type Name"
        Me.ReviewTypeNameEditor1.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReviewTypeNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ReviewTypeNameEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.ReviewTypeNameEditor1.Location = New System.Drawing.Point(27, 29)
        Me.ReviewTypeNameEditor1.Multiline = False
        Me.ReviewTypeNameEditor1.Name = "ReviewTypeNameEditor1"
        Me.ReviewTypeNameEditor1.Size = New System.Drawing.Size(307, 40)
        Me.ReviewTypeNameEditor1.TabIndex = 0
        '
        'pnlReview
        '
        Me.pnlReview.Controls.Add(Me.ReviewListPane1)
        Me.pnlReview.Location = New System.Drawing.Point(0, 0)
        Me.pnlReview.Name = "pnlReview"
        Me.pnlReview.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlReview.Size = New System.Drawing.Size(0, 0)
        Me.pnlReview.Text = "Review"
        '
        'ReviewListPane1
        '
        Me.ReviewListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReviewListPane1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ReviewListPane1.Location = New System.Drawing.Point(1, 1)
        Me.ReviewListPane1.Name = "ReviewListPane1"
        Me.ReviewListPane1.Size = New System.Drawing.Size(0, 0)
        Me.ReviewListPane1.TabIndex = 0
        '
        'FocusProvider1
        '
        '
        'ReviewTypeDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Name = "ReviewTypeDetailView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlReview.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
