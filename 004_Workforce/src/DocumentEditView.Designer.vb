<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class DocumentEditView
	Inherits Framework.Gui.DocumentBaseView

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
		Me.components = New System.ComponentModel.Container()
		Me.NavigationPanel = New DevComponents.DotNetBar.ItemPanel()
		Me.GeneralNavItem = New DevComponents.DotNetBar.ButtonItem()
		Me.LogNavItem = New DevComponents.DotNetBar.ButtonItem()
		Me.MainPanels = New Common.PanelManager()
		Me.GeneralPanel = New Common.ManagedPanel()
		Me.ViewButton = New System.Windows.Forms.Button()
		Me.FileButton = New System.Windows.Forms.Button()
		Me.CommentsEditor = New Framework.Gui.Editors.DocumentComments()
		Me.DocumentTypeEditor = New Framework.Gui.Editors.DocumentDocumentTypeID()
		Me.EmployeeEditor = New Framework.Gui.Editors.DocumentEmployeeID()
		Me.ExpirationDateEditor = New Framework.Gui.Editors.DocumentExpirationDate()
		Me.FileUrlEditor = New Framework.Gui.Editors.DocumentFileURL()
		Me.IsValidEditor = New Framework.Gui.Editors.DocumentIsValid()
		Me.IsVoidEditor = New Framework.Gui.Editors.DocumentIsVoid()
		Me.NameEditor = New Framework.Gui.Editors.DocumentName()
		Me.NumberEditor = New Framework.Gui.Editors.DocumentNumber()
		Me.pnlLog = New Common.ManagedPanel()
		Me.LogList = New LogListPane()
		Me.FocusProvider = New Common.XPFocusProvider(Me.components)
		Me.MainPanels.SuspendLayout()
		Me.GeneralPanel.SuspendLayout()
		Me.pnlLog.SuspendLayout()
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
		Me.NavigationPanel.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GeneralNavItem, Me.LogNavItem})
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
		'LogNavItem
		'
		Me.LogNavItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
		Me.LogNavItem.Image = Resources2.GetBitmap82()
		Me.LogNavItem.Name = "navLog"
		Me.LogNavItem.Text = "Log"
		'
		'MainPanels
		'
		Me.MainPanels.BackColor = System.Drawing.Color.White
		Me.MainPanels.Controls.Add(Me.GeneralPanel)
		Me.MainPanels.Controls.Add(Me.pnlLog)
		Me.MainPanels.Dock = System.Windows.Forms.DockStyle.Right
		Me.MainPanels.Location = New System.Drawing.Point(167, 3)
		Me.MainPanels.Name = "PanelManager1"
		Me.MainPanels.SelectedIndex = 0
		Me.MainPanels.SelectedPanel = Me.GeneralPanel
		Me.MainPanels.Size = New System.Drawing.Size(510, 494)
		Me.MainPanels.TabIndex = 1
		'
		'GeneralPanel
		'
		Me.GeneralPanel.Controls.Add(Me.ViewButton)
		Me.GeneralPanel.Controls.Add(Me.FileButton)
		Me.GeneralPanel.Controls.Add(Me.CommentsEditor)
		Me.GeneralPanel.Controls.Add(Me.DocumentTypeEditor)
		Me.GeneralPanel.Controls.Add(Me.EmployeeEditor)
		Me.GeneralPanel.Controls.Add(Me.ExpirationDateEditor)
		Me.GeneralPanel.Controls.Add(Me.FileUrlEditor)
		Me.GeneralPanel.Controls.Add(Me.IsValidEditor)
		Me.GeneralPanel.Controls.Add(Me.IsVoidEditor)
		Me.GeneralPanel.Controls.Add(Me.NameEditor)
		Me.GeneralPanel.Controls.Add(Me.NumberEditor)
		Me.GeneralPanel.Location = New System.Drawing.Point(0, 0)
		Me.GeneralPanel.Name = "pnlGeneral"
		Me.GeneralPanel.Size = New System.Drawing.Size(510, 494)
		Me.GeneralPanel.Text = "pnlGeneral"
		'
		'ViewButton
		'
		Me.ViewButton.Location = New System.Drawing.Point(415, 285)
		Me.ViewButton.Name = "btnView"
		Me.ViewButton.Size = New System.Drawing.Size(75, 23)
		Me.ViewButton.TabIndex = 10
		Me.ViewButton.Text = "View"
		Me.ViewButton.UseVisualStyleBackColor = True
		'
		'FileButton
		'
		Me.FileButton.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.FileButton.Location = New System.Drawing.Point(377, 285)
		Me.FileButton.Name = "btnFile"
		Me.FileButton.Size = New System.Drawing.Size(32, 23)
		Me.FileButton.TabIndex = 8
		Me.FileButton.Text = "..."
		Me.FileButton.UseVisualStyleBackColor = True
		'
		'CommentsEditor
		'
		Me.CommentsEditor.BackColor = System.Drawing.SystemColors.Window
		Me.CommentsEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.CommentsEditor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CommentsEditor.Label = "Comments"
		Me.CommentsEditor.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CommentsEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.CommentsEditor.LabelOrientation = Common.LabelOrientation.Horizontal
		Me.CommentsEditor.Location = New System.Drawing.Point(29, 332)
		Me.CommentsEditor.Multiline = True
		Me.CommentsEditor.Name = "DocumentComments1"
		Me.CommentsEditor.Size = New System.Drawing.Size(380, 92)
		Me.CommentsEditor.TabIndex = 9
		'
		'DocumentTypeEditor
		'
		Me.DocumentTypeEditor.AllowDrop = True
		Me.DocumentTypeEditor.BackColor = System.Drawing.SystemColors.Window
		Me.DocumentTypeEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.DocumentTypeEditor.Enabled = True
		Me.DocumentTypeEditor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DocumentTypeEditor.Label = "Document Type"
		Me.DocumentTypeEditor.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DocumentTypeEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.DocumentTypeEditor.LabelOrientation = Common.LabelOrientation.Horizontal
		Me.DocumentTypeEditor.Location = New System.Drawing.Point(24, 104)
		Me.DocumentTypeEditor.Name = "DocumentDocumentTypeID1"
		Me.DocumentTypeEditor.SelectedValue = 0
		Me.DocumentTypeEditor.Size = New System.Drawing.Size(381, 40)
		Me.DocumentTypeEditor.TabIndex = 3
		'
		'EmployeeEditor
		'
		Me.EmployeeEditor.AllowDrop = True
		Me.EmployeeEditor.BackColor = System.Drawing.SystemColors.Window
		Me.EmployeeEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.EmployeeEditor.Enabled = True
		Me.EmployeeEditor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EmployeeEditor.Label = "Employee"
		Me.EmployeeEditor.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EmployeeEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.EmployeeEditor.LabelOrientation = Common.LabelOrientation.Horizontal
		Me.EmployeeEditor.Location = New System.Drawing.Point(24, 58)
		Me.EmployeeEditor.Name = "DocumentEmployeeID1"
		Me.EmployeeEditor.SelectedValue = 0
		Me.EmployeeEditor.Size = New System.Drawing.Size(381, 40)
		Me.EmployeeEditor.TabIndex = 2
		'
		'ExpirationDateEditor
		'
		Me.ExpirationDateEditor.AllowDrop = True
		Me.ExpirationDateEditor.BackColor = System.Drawing.SystemColors.Window
		Me.ExpirationDateEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.ExpirationDateEditor.Enabled = True
		Me.ExpirationDateEditor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ExpirationDateEditor.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.ExpirationDateEditor.Label = "Expires"
		Me.ExpirationDateEditor.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ExpirationDateEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.ExpirationDateEditor.LabelOrientation = Common.LabelOrientation.Horizontal
		Me.ExpirationDateEditor.Location = New System.Drawing.Point(220, 212)
		Me.ExpirationDateEditor.Name = "DocumentExpirationDate1"
		Me.ExpirationDateEditor.Size = New System.Drawing.Size(185, 40)
		Me.ExpirationDateEditor.TabIndex = 6
		Me.ExpirationDateEditor.Value = New Date(2007, 3, 24, 18, 58, 25, 328)
		'
		'FileUrlEditor
		'
		Me.FileUrlEditor.BackColor = System.Drawing.SystemColors.Window
		Me.FileUrlEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.FileUrlEditor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FileUrlEditor.Label = "File Reference"
		Me.FileUrlEditor.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FileUrlEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.FileUrlEditor.LabelOrientation = Common.LabelOrientation.Horizontal
		Me.FileUrlEditor.Location = New System.Drawing.Point(29, 271)
		Me.FileUrlEditor.Multiline = False
		Me.FileUrlEditor.Name = "DocumentFileURL1"
		Me.FileUrlEditor.Size = New System.Drawing.Size(342, 41)
		Me.FileUrlEditor.TabIndex = 7
		'
		'IsValidEditor
		'
		Me.IsValidEditor.Location = New System.Drawing.Point(27, 21)
		Me.IsValidEditor.Name = "DocumentIsValid1"
		Me.IsValidEditor.Size = New System.Drawing.Size(88, 19)
		Me.IsValidEditor.TabIndex = 0
		Me.IsValidEditor.Text = "Is Valid"
		'
		'IsVoidEditor
		'
		Me.IsVoidEditor.Location = New System.Drawing.Point(132, 21)
		Me.IsVoidEditor.Name = "DocumentIsVoid1"
		Me.IsVoidEditor.Size = New System.Drawing.Size(82, 20)
		Me.IsVoidEditor.TabIndex = 1
		Me.IsVoidEditor.Text = "Is Voided"
		'
		'NameEditor
		'
		Me.NameEditor.BackColor = System.Drawing.SystemColors.Window
		Me.NameEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.NameEditor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NameEditor.Label = "Name"
		Me.NameEditor.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NameEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.NameEditor.LabelOrientation = Common.LabelOrientation.Horizontal
		Me.NameEditor.Location = New System.Drawing.Point(27, 155)
		Me.NameEditor.Multiline = False
		Me.NameEditor.Name = "DocumentName1"
		Me.NameEditor.Size = New System.Drawing.Size(378, 41)
		Me.NameEditor.TabIndex = 4
		'
		'NumberEditor
		'
		Me.NumberEditor.BackColor = System.Drawing.SystemColors.Window
		Me.NumberEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
		Me.NumberEditor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NumberEditor.Label = "Document Number"
		Me.NumberEditor.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NumberEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
		Me.NumberEditor.LabelOrientation = Common.LabelOrientation.Horizontal
		Me.NumberEditor.Location = New System.Drawing.Point(27, 212)
		Me.NumberEditor.Multiline = False
		Me.NumberEditor.Name = "DocumentNumber1"
		Me.NumberEditor.Size = New System.Drawing.Size(185, 41)
		Me.NumberEditor.TabIndex = 5
		'
		'pnlLog
		'
		Me.pnlLog.Controls.Add(Me.LogList)
		Me.pnlLog.Location = New System.Drawing.Point(0, 0)
		Me.pnlLog.Name = "pnlLog"
		Me.pnlLog.Padding = New System.Windows.Forms.Padding(1)
		Me.pnlLog.Size = New System.Drawing.Size(0, 0)
		Me.pnlLog.Text = "Log"
		'
		'LogList
		'
		Me.LogList.Cursor = System.Windows.Forms.Cursors.Default
		Me.LogList.Dock = System.Windows.Forms.DockStyle.Fill
		Me.LogList.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.LogList.Location = New System.Drawing.Point(1, 1)
		Me.LogList.Name = "LogListPane1"
		Me.LogList.Size = New System.Drawing.Size(0, 0)
		Me.LogList.TabIndex = 0
		'
		'DocumentEditView
		'
		Me.Controls.Add(Me.NavigationPanel)
		Me.Controls.Add(Me.MainPanels)
		Me.Font = New System.Drawing.Font("Arial", 8.25!)
		Me.Name = "DocumentView"
		Me.Padding = New System.Windows.Forms.Padding(3)
		Me.Size = New System.Drawing.Size(680, 500)
		Me.MainPanels.ResumeLayout(False)
		Me.GeneralPanel.ResumeLayout(False)
		Me.pnlLog.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents NavigationPanel As DevComponents.DotNetBar.ItemPanel
	Friend WithEvents MainPanels As Common.PanelManager
	Friend WithEvents GeneralPanel As Common.ManagedPanel
	Friend WithEvents pnlLog As Common.ManagedPanel
	Friend WithEvents LogList As LogListPane
	Friend WithEvents LogNavItem As DevComponents.DotNetBar.ButtonItem
	Friend WithEvents GeneralNavItem As DevComponents.DotNetBar.ButtonItem
	Friend WithEvents FocusProvider As Common.XPFocusProvider
	Friend WithEvents CommentsEditor As Framework.Gui.Editors.DocumentComments
	Friend WithEvents DocumentTypeEditor As Framework.Gui.Editors.DocumentDocumentTypeID
	Friend WithEvents EmployeeEditor As Framework.Gui.Editors.DocumentEmployeeID
	Friend WithEvents ExpirationDateEditor As Framework.Gui.Editors.DocumentExpirationDate
	Friend WithEvents FileUrlEditor As Framework.Gui.Editors.DocumentFileURL
	Friend WithEvents IsValidEditor As Framework.Gui.Editors.DocumentIsValid
	Friend WithEvents IsVoidEditor As Framework.Gui.Editors.DocumentIsVoid
	Friend WithEvents NameEditor As Framework.Gui.Editors.DocumentName
	Friend WithEvents NumberEditor As Framework.Gui.Editors.DocumentNumber
	Friend WithEvents FileButton As System.Windows.Forms.Button
	Friend WithEvents ViewButton As System.Windows.Forms.Button

End Class
