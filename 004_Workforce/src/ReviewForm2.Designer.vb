Partial Class ReviewForm2
	Inherits Framework.Gui.ReviewBaseView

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
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.NavigationPanel = New DevComponents.DotNetBar.ItemPanel
		Me.GeneralNavItem = New DevComponents.DotNetBar.ButtonItem
		Me.ScoreNavItem = New DevComponents.DotNetBar.ButtonItem
		Me.PanelManagerControl = New Common.PanelManager
		Me.GeneralPanel = New Common.ManagedPanel
		Me.CommentsEditor = New Framework.Gui.Editors.ReviewComments
		Me.EmployeeIdEditor = New Framework.Gui.Editors.ReviewEmployeeID
		Me.IsCompletedEditor = New Framework.Gui.Editors.ReviewIsCompleted
		Me.NameEditor = New Framework.Gui.Editors.ReviewName
		Me.ReviewDateEditor = New Framework.Gui.Editors.ReviewReviewDate
		Me.ReviewTypeEditor = New Framework.Gui.Editors.ReviewReviewTypeID
		Me.ScoreEditor = New Framework.Gui.Editors.ReviewScore
		Me.ScorePanel = New Common.ManagedPanel
		Me.ScoreListPane = New Global.Workforce.ScoreListPane
		Me.FocusProvider = New Common.XPFocusProvider(Me.components)
		Me.PanelManagerControl.SuspendLayout()
		Me.GeneralPanel.SuspendLayout()
		Me.ScorePanel.SuspendLayout()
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
		Me.NavigationPanel.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GeneralNavItem, Me.ScoreNavItem})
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
		'ScoreNavItem
		'
		Me.ScoreNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
		Me.ScoreNavItem.Image = Resources2.GetBitmap82()
		Me.ScoreNavItem.Name = "navScore"
		Me.ScoreNavItem.Text = "Score"
		'
		'PanelManagerControl
		'
		Me.PanelManagerControl.BackColor = System.Drawing.Color.White
		Me.PanelManagerControl.Controls.Add(Me.GeneralPanel)
		Me.PanelManagerControl.Controls.Add(Me.ScorePanel)
		Me.PanelManagerControl.Dock = System.Windows.Forms.DockStyle.Right
		Me.PanelManagerControl.Location = New System.Drawing.Point(167, 3)
		Me.PanelManagerControl.Name = "PanelManager1"
		Me.PanelManagerControl.SelectedIndex = 0
		Me.PanelManagerControl.SelectedPanel = Me.GeneralPanel
		Me.PanelManagerControl.Size = New System.Drawing.Size(510, 494)
		Me.PanelManagerControl.TabIndex = 1
		'
		'GeneralPanel
		'
		Me.GeneralPanel.Controls.Add(Me.CommentsEditor)
		Me.GeneralPanel.Controls.Add(Me.EmployeeIdEditor)
		Me.GeneralPanel.Controls.Add(Me.IsCompletedEditor)
		Me.GeneralPanel.Controls.Add(Me.NameEditor)
		Me.GeneralPanel.Controls.Add(Me.ReviewDateEditor)
		Me.GeneralPanel.Controls.Add(Me.ReviewTypeEditor)
		Me.GeneralPanel.Controls.Add(Me.ScoreEditor)
		Me.GeneralPanel.Location = New System.Drawing.Point(0, 0)
		Me.GeneralPanel.Name = "pnlGeneral"
		Me.GeneralPanel.Size = New System.Drawing.Size(510, 494)
		Me.GeneralPanel.Text = "ManagedPanel2"
		'
		'CommentsEditor
		'
		Me.CommentsEditor.BackColor = System.Drawing.SystemColors.Window
		Me.CommentsEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.CommentsEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CommentsEditor.Label = "Comments"
		Me.CommentsEditor.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CommentsEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.CommentsEditor.LabelOrientation = Common.LabelOrientation.Top
		Me.CommentsEditor.Location = New System.Drawing.Point(29, 292)
		Me.CommentsEditor.Multiline = True
		Me.CommentsEditor.Name = "ReviewComments1"
		Me.CommentsEditor.Size = New System.Drawing.Size(339, 115)
		Me.CommentsEditor.TabIndex = 6
		'
		'EmployeeIdEditor
		'
		Me.EmployeeIdEditor.AllowDrop = True
		Me.EmployeeIdEditor.BackColor = System.Drawing.SystemColors.Window
		Me.EmployeeIdEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.EmployeeIdEditor.Enabled = True
		Me.EmployeeIdEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EmployeeIdEditor.Label = "Employee"
		Me.EmployeeIdEditor.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EmployeeIdEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.EmployeeIdEditor.LabelOrientation = Common.LabelOrientation.Top
		Me.EmployeeIdEditor.Location = New System.Drawing.Point(27, 61)
		Me.EmployeeIdEditor.Name = "ReviewEmployeeID1"
		Me.EmployeeIdEditor.SelectedValue = 0
		Me.EmployeeIdEditor.Size = New System.Drawing.Size(378, 40)
		Me.EmployeeIdEditor.TabIndex = 1
		'
		'IsCompletedEditor
		'
		Me.IsCompletedEditor.Location = New System.Drawing.Point(27, 10)
		Me.IsCompletedEditor.Name = "ReviewIsCompleted1"
		Me.IsCompletedEditor.Size = New System.Drawing.Size(185, 45)
		Me.IsCompletedEditor.TabIndex = 0
		Me.IsCompletedEditor.Text = "Is Completed"
		'
		'NameEditor
		'
		Me.NameEditor.BackColor = System.Drawing.SystemColors.Window
		Me.NameEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.NameEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NameEditor.Label = "Name"
		Me.NameEditor.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NameEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.NameEditor.LabelOrientation = Common.LabelOrientation.Top
		Me.NameEditor.Location = New System.Drawing.Point(29, 171)
		Me.NameEditor.Multiline = False
		Me.NameEditor.Name = "ReviewName1"
		Me.NameEditor.Size = New System.Drawing.Size(339, 40)
		Me.NameEditor.TabIndex = 3
		'
		'ReviewDateEditor
		'
		Me.ReviewDateEditor.AllowDrop = True
		Me.ReviewDateEditor.BackColor = System.Drawing.SystemColors.Window
		Me.ReviewDateEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.ReviewDateEditor.Enabled = True
		Me.ReviewDateEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ReviewDateEditor.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.ReviewDateEditor.Label = "Review Date"
		Me.ReviewDateEditor.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ReviewDateEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.ReviewDateEditor.LabelOrientation = Common.LabelOrientation.Top
		Me.ReviewDateEditor.Location = New System.Drawing.Point(29, 229)
		Me.ReviewDateEditor.Name = "ReviewReviewDate1"
		Me.ReviewDateEditor.Size = New System.Drawing.Size(167, 40)
		Me.ReviewDateEditor.TabIndex = 4
		Me.ReviewDateEditor.Value = New Date(2007, 3, 25, 11, 31, 40, 78)
		'
		'ReviewTypeEditor
		'
		Me.ReviewTypeEditor.AllowDrop = True
		Me.ReviewTypeEditor.BackColor = System.Drawing.SystemColors.Window
		Me.ReviewTypeEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.ReviewTypeEditor.Enabled = True
		Me.ReviewTypeEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ReviewTypeEditor.Label = "Type"
		Me.ReviewTypeEditor.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ReviewTypeEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.ReviewTypeEditor.LabelOrientation = Common.LabelOrientation.Top
		Me.ReviewTypeEditor.Location = New System.Drawing.Point(29, 116)
		Me.ReviewTypeEditor.Name = "ReviewReviewTypeID1"
		Me.ReviewTypeEditor.SelectedValue = 0
		Me.ReviewTypeEditor.Size = New System.Drawing.Size(266, 40)
		Me.ReviewTypeEditor.TabIndex = 2
		'
		'ScoreEditor
		'
		Me.ScoreEditor.AllowDrop = True
		Me.ScoreEditor.BackColor = System.Drawing.SystemColors.Window
		Me.ScoreEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.ScoreEditor.DecimalPlaces = 2
		Me.ScoreEditor.Enabled = True
		Me.ScoreEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ScoreEditor.Increment = New Decimal(New Integer() {100, 0, 0, 0})
		Me.ScoreEditor.Label = "Score"
		Me.ScoreEditor.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ScoreEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.ScoreEditor.LabelOrientation = Common.LabelOrientation.Top
		Me.ScoreEditor.Location = New System.Drawing.Point(208, 229)
		Me.ScoreEditor.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
		Me.ScoreEditor.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
		Me.ScoreEditor.Name = "ReviewScore1"
		Me.ScoreEditor.Size = New System.Drawing.Size(160, 40)
		Me.ScoreEditor.TabIndex = 5
		Me.ScoreEditor.ThousandsSeparator = True
		Me.ScoreEditor.Value = New Decimal(New Integer() {100, 0, 0, 0})
		'
		'ScorePanel
		'
		Me.ScorePanel.Controls.Add(Me.ScoreListPane)
		Me.ScorePanel.Location = New System.Drawing.Point(0, 0)
		Me.ScorePanel.Name = "pnlScore"
		Me.ScorePanel.Padding = New System.Windows.Forms.Padding(1)
		Me.ScorePanel.Size = New System.Drawing.Size(0, 0)
		Me.ScorePanel.Text = "ManagedPanel1"
		'
		'ScoreListPane
		'
		Me.ScoreListPane.Cursor = System.Windows.Forms.Cursors.Default
		Me.ScoreListPane.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ScoreListPane.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.ScoreListPane.Location = New System.Drawing.Point(1, 1)
		Me.ScoreListPane.Name = "ScoreListPane1"
		Me.ScoreListPane.Size = New System.Drawing.Size(0, 0)
		Me.ScoreListPane.TabIndex = 0
		'
		'FocusProvider
		'
		'
		'ReviewForm2
		'
		Me.Controls.Add(Me.NavigationPanel)
		Me.Controls.Add(Me.PanelManagerControl)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Name = "ReviewView"
		Me.Padding = New System.Windows.Forms.Padding(3)
		Me.Size = New System.Drawing.Size(680, 500)
		Me.PanelManagerControl.ResumeLayout(False)
		Me.GeneralPanel.ResumeLayout(False)
		Me.ScorePanel.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents NavigationPanel As DevComponents.DotNetBar.ItemPanel
	Friend WithEvents PanelManagerControl As Common.PanelManager
	Friend WithEvents GeneralPanel As Common.ManagedPanel
	Friend WithEvents ScorePanel As Common.ManagedPanel
	Friend WithEvents ScoreListPane As Global.Workforce.ScoreListPane
	Friend WithEvents ScoreNavItem As DevComponents.DotNetBar.ButtonItem
	Friend WithEvents GeneralNavItem As DevComponents.DotNetBar.ButtonItem
	Friend WithEvents FocusProvider As Common.XPFocusProvider
	Friend WithEvents CommentsEditor As Framework.Gui.Editors.ReviewComments
	Friend WithEvents EmployeeIdEditor As Framework.Gui.Editors.ReviewEmployeeID
	Friend WithEvents IsCompletedEditor As Framework.Gui.Editors.ReviewIsCompleted
	Friend WithEvents NameEditor As Framework.Gui.Editors.ReviewName
	Friend WithEvents ReviewDateEditor As Framework.Gui.Editors.ReviewReviewDate
	Friend WithEvents ReviewTypeEditor As Framework.Gui.Editors.ReviewReviewTypeID
	Friend WithEvents ScoreEditor As Framework.Gui.Editors.ReviewScore

End Class
