<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScoreDetailView
    Inherits Framework.Gui.ScoreBaseView

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents ScoreCategoryIDEditor1 As Framework.Gui.Editors.ScoreCategoryID
    Friend WithEvents ScoreReviewIDEditor1 As Framework.Gui.Editors.ScoreReviewID
    Friend WithEvents ScoreValueEditor1 As Framework.Gui.Editors.ScoreValue

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.ScoreCategoryIDEditor1 = New Framework.Gui.Editors.ScoreCategoryID
        Me.ScoreReviewIDEditor1 = New Framework.Gui.Editors.ScoreReviewID
        Me.ScoreValueEditor1 = New Framework.Gui.Editors.ScoreValue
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
        Me.Navigation.LicenseKey = "FBC20119-068B-432E-8924-DC3B9457100E"
        Me.Navigation.Location = New System.Drawing.Point(5, 3)
        Me.Navigation.Name = "Navigation"
        Me.Navigation.Size = New System.Drawing.Size(150, 241)
        Me.Navigation.TabIndex = 0
        '
        'navGeneral
        '
        Me.navGeneral.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navGeneral.Checked = True
        Me.navGeneral.Image = CType(Resources2.GetBitmap39(), System.Drawing.Image)
        Me.navGeneral.Name = "navGeneral"
        Me.navGeneral.Text = "General"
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
        Me.pnlGeneral.Controls.Add(Me.ScoreCategoryIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.ScoreReviewIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.ScoreValueEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'ScoreCategoryIDEditor1
        '
        Me.ScoreCategoryIDEditor1.AllowDrop = True
        Me.ScoreCategoryIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.ScoreCategoryIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ScoreCategoryIDEditor1.Enabled = True
        Me.ScoreCategoryIDEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScoreCategoryIDEditor1.Label = "Category"
        Me.ScoreCategoryIDEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScoreCategoryIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ScoreCategoryIDEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.ScoreCategoryIDEditor1.Location = New System.Drawing.Point(31, 79)
        Me.ScoreCategoryIDEditor1.Name = "ScoreCategoryIDEditor1"
        Me.ScoreCategoryIDEditor1.SelectedValue = 0
        Me.ScoreCategoryIDEditor1.Size = New System.Drawing.Size(349, 40)
        Me.ScoreCategoryIDEditor1.TabIndex = 1
        '
        'ScoreReviewIDEditor1
        '
        Me.ScoreReviewIDEditor1.AllowDrop = True
        Me.ScoreReviewIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.ScoreReviewIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ScoreReviewIDEditor1.Enabled = True
        Me.ScoreReviewIDEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScoreReviewIDEditor1.Label = "Review"
        Me.ScoreReviewIDEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScoreReviewIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ScoreReviewIDEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.ScoreReviewIDEditor1.Location = New System.Drawing.Point(31, 22)
        Me.ScoreReviewIDEditor1.Name = "ScoreReviewIDEditor1"
        Me.ScoreReviewIDEditor1.SelectedValue = 0
        Me.ScoreReviewIDEditor1.Size = New System.Drawing.Size(349, 40)
        Me.ScoreReviewIDEditor1.TabIndex = 0
        '
        'ScoreValueEditor1
        '
        Me.ScoreValueEditor1.AllowDrop = True
        Me.ScoreValueEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.ScoreValueEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.ScoreValueEditor1.DecimalPlaces = 2
        Me.ScoreValueEditor1.Enabled = True
        Me.ScoreValueEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScoreValueEditor1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.ScoreValueEditor1.Label = "Score"
        Me.ScoreValueEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScoreValueEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.ScoreValueEditor1.LabelOrientation = Common.LabelOrientation.Left
        Me.ScoreValueEditor1.Location = New System.Drawing.Point(31, 141)
        Me.ScoreValueEditor1.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.ScoreValueEditor1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.ScoreValueEditor1.Name = "ScoreValueEditor1"
        Me.ScoreValueEditor1.Size = New System.Drawing.Size(185, 40)
        Me.ScoreValueEditor1.TabIndex = 2
        Me.ScoreValueEditor1.ThousandsSeparator = True
        Me.ScoreValueEditor1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'ScoreDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "ScoreDetailView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
