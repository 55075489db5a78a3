<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccrualDetailView
    Inherits Framework.Gui.AccrualBaseView

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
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
        components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.labTaken = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.XpLine1 = New SeparatorLine
        Me.labBalance = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.labAllowed = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.AccrualAccountIDEditor1 = New Framework.Gui.Editors.AccrualAccountID
        Me.AccrualCommentEditor1 = New Framework.Gui.Editors.AccrualComment
        Me.AccrualEmployeeIDEditor1 = New Framework.Gui.Editors.AccrualEmployeeID
        Me.AccrualEndDateEditor1 = New Framework.Gui.Editors.AccrualEndDate
        Me.AccrualStartDateEditor1 = New Framework.Gui.Editors.AccrualStartDate
        Me.AccrualTakenEditor1 = New Framework.Gui.Editors.AccrualTaken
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
        Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC9F"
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
        Me.navGeneral.ImagePaddingHorizontal = 8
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
        Me.pnlGeneral.Controls.Add(Me.Label2)
        Me.pnlGeneral.Controls.Add(Me.labTaken)
        Me.pnlGeneral.Controls.Add(Me.Label4)
        Me.pnlGeneral.Controls.Add(Me.XpLine1)
        Me.pnlGeneral.Controls.Add(Me.labBalance)
        Me.pnlGeneral.Controls.Add(Me.Label3)
        Me.pnlGeneral.Controls.Add(Me.labAllowed)
        Me.pnlGeneral.Controls.Add(Me.Label1)
        Me.pnlGeneral.Controls.Add(Me.AccrualAccountIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.AccrualCommentEditor1)
        Me.pnlGeneral.Controls.Add(Me.AccrualEmployeeIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.AccrualEndDateEditor1)
        Me.pnlGeneral.Controls.Add(Me.AccrualStartDateEditor1)
        Me.pnlGeneral.Controls.Add(Me.AccrualTakenEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "Content"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(337, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 15)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "="
        '
        'labTaken
        '
        Me.labTaken.AutoSize = True
        Me.labTaken.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTaken.Location = New System.Drawing.Point(279, 160)
        Me.labTaken.Name = "labTaken"
        Me.labTaken.Size = New System.Drawing.Size(14, 15)
        Me.labTaken.TabIndex = 12
        Me.labTaken.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label4.Location = New System.Drawing.Point(279, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Taken"
        '
        'XpLine1
        '
        Me.XpLine1.BackColor = System.Drawing.Color.Transparent
        Me.XpLine1.ForeColor = System.Drawing.Color.Lavender
        Me.XpLine1.SetLineColor(System.Drawing.Color.CornflowerBlue)
        Me.XpLine1.Location = New System.Drawing.Point(194, 141)
        Me.XpLine1.Name = "XpLine1"
        Me.XpLine1.Size = New System.Drawing.Size(242, 10)
        Me.XpLine1.TabIndex = 10
        '
        'labBalance
        '
        Me.labBalance.AutoSize = True
        Me.labBalance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labBalance.Location = New System.Drawing.Point(376, 160)
        Me.labBalance.Name = "labBalance"
        Me.labBalance.Size = New System.Drawing.Size(14, 15)
        Me.labBalance.TabIndex = 9
        Me.labBalance.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label3.Location = New System.Drawing.Point(376, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Deducted"
        '
        'labAllowed
        '
        Me.labAllowed.AutoSize = True
        Me.labAllowed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labAllowed.Location = New System.Drawing.Point(194, 160)
        Me.labAllowed.Name = "labAllowed"
        Me.labAllowed.Size = New System.Drawing.Size(14, 15)
        Me.labAllowed.TabIndex = 7
        Me.labAllowed.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(194, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Accrued"
        '
        'AccrualAccountIDEditor1
        '
        Me.AccrualAccountIDEditor1.AllowAddNewItem = False
        Me.AccrualAccountIDEditor1.AllowDrop = True
        Me.AccrualAccountIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.AccrualAccountIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.AccrualAccountIDEditor1.Enabled = True
        Me.AccrualAccountIDEditor1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualAccountIDEditor1.Label = "Account"
        Me.AccrualAccountIDEditor1.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualAccountIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.AccrualAccountIDEditor1.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.AccrualAccountIDEditor1.Location = New System.Drawing.Point(22, 19)
        Me.AccrualAccountIDEditor1.Name = "AccrualAccountIDEditor1"
        Me.AccrualAccountIDEditor1.SelectedValue = 0
        Me.AccrualAccountIDEditor1.Size = New System.Drawing.Size(374, 40)
        Me.AccrualAccountIDEditor1.TabIndex = 0
        '
        'AccrualCommentEditor1
        '
        Me.AccrualCommentEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.AccrualCommentEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.AccrualCommentEditor1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualCommentEditor1.Label = "Comment"
        Me.AccrualCommentEditor1.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualCommentEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.AccrualCommentEditor1.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.AccrualCommentEditor1.Location = New System.Drawing.Point(22, 258)
        Me.AccrualCommentEditor1.Multiline = True
        Me.AccrualCommentEditor1.Name = "AccrualCommentEditor1"
        Me.AccrualCommentEditor1.Size = New System.Drawing.Size(374, 153)
        Me.AccrualCommentEditor1.TabIndex = 5
        '
        'AccrualEmployeeIDEditor1
        '
        Me.AccrualEmployeeIDEditor1.AllowAddNewItem = False
        Me.AccrualEmployeeIDEditor1.AllowDrop = True
        Me.AccrualEmployeeIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.AccrualEmployeeIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.AccrualEmployeeIDEditor1.Enabled = True
        Me.AccrualEmployeeIDEditor1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualEmployeeIDEditor1.Label = "Employee"
        Me.AccrualEmployeeIDEditor1.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualEmployeeIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.AccrualEmployeeIDEditor1.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.AccrualEmployeeIDEditor1.Location = New System.Drawing.Point(22, 74)
        Me.AccrualEmployeeIDEditor1.Name = "AccrualEmployeeIDEditor1"
        Me.AccrualEmployeeIDEditor1.SelectedValue = 0
        Me.AccrualEmployeeIDEditor1.Size = New System.Drawing.Size(374, 40)
        Me.AccrualEmployeeIDEditor1.TabIndex = 1
        '
        'AccrualEndDateEditor1
        '
        Me.AccrualEndDateEditor1.AllowDrop = True
        Me.AccrualEndDateEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.AccrualEndDateEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.AccrualEndDateEditor1.Enabled = True
        Me.AccrualEndDateEditor1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualEndDateEditor1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.AccrualEndDateEditor1.Label = "End Date"
        Me.AccrualEndDateEditor1.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualEndDateEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.AccrualEndDateEditor1.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.AccrualEndDateEditor1.Location = New System.Drawing.Point(230, 201)
        Me.AccrualEndDateEditor1.Name = "AccrualEndDateEditor1"
        Me.AccrualEndDateEditor1.Size = New System.Drawing.Size(166, 40)
        Me.AccrualEndDateEditor1.TabIndex = 4
        Me.AccrualEndDateEditor1.Value = New Date(2007, 3, 22, 21, 16, 17, 125)
        '
        'AccrualStartDateEditor1
        '
        Me.AccrualStartDateEditor1.AllowDrop = True
        Me.AccrualStartDateEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.AccrualStartDateEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.AccrualStartDateEditor1.Enabled = True
        Me.AccrualStartDateEditor1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualStartDateEditor1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.AccrualStartDateEditor1.Label = "Start Date"
        Me.AccrualStartDateEditor1.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualStartDateEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.AccrualStartDateEditor1.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.AccrualStartDateEditor1.Location = New System.Drawing.Point(22, 201)
        Me.AccrualStartDateEditor1.Name = "AccrualStartDateEditor1"
        Me.AccrualStartDateEditor1.Size = New System.Drawing.Size(166, 40)
        Me.AccrualStartDateEditor1.TabIndex = 3
        Me.AccrualStartDateEditor1.Value = New Date(2007, 3, 22, 21, 16, 17, 125)
        '
        'AccrualTakenEditor1
        '
        Me.AccrualTakenEditor1.AllowDrop = True
        Me.AccrualTakenEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.AccrualTakenEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.AccrualTakenEditor1.DecimalPlaces = 2
        Me.AccrualTakenEditor1.Enabled = True
        Me.AccrualTakenEditor1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualTakenEditor1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.AccrualTakenEditor1.Label = "Taken"
        Me.AccrualTakenEditor1.LabelFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AccrualTakenEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.AccrualTakenEditor1.LabelOrientation = Common.LabelOrientation.Horizontal
        Me.AccrualTakenEditor1.Location = New System.Drawing.Point(22, 140)
        Me.AccrualTakenEditor1.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.AccrualTakenEditor1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.AccrualTakenEditor1.Name = "AccrualTakenEditor1"
        Me.AccrualTakenEditor1.Size = New System.Drawing.Size(166, 40)
        Me.AccrualTakenEditor1.TabIndex = 2
        Me.AccrualTakenEditor1.ThousandsSeparator = True
        Me.AccrualTakenEditor1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'AccrualDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Name = "AccrualDetailView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlGeneral.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents AccrualAccountIDEditor1 As Framework.Gui.Editors.AccrualAccountID
    Friend WithEvents AccrualCommentEditor1 As Framework.Gui.Editors.AccrualComment
    Friend WithEvents AccrualEmployeeIDEditor1 As Framework.Gui.Editors.AccrualEmployeeID
    Friend WithEvents AccrualEndDateEditor1 As Framework.Gui.Editors.AccrualEndDate
    Friend WithEvents AccrualStartDateEditor1 As Framework.Gui.Editors.AccrualStartDate
    Friend WithEvents AccrualTakenEditor1 As Framework.Gui.Editors.AccrualTaken
    Friend WithEvents labBalance As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents labAllowed As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents XpLine1 As SeparatorLine
    Friend WithEvents labTaken As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
