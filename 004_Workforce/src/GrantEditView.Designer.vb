<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class GrantEditView
    Inherits Framework.Gui.GrantBaseView

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel()
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelManager1 = New Common.PanelManager()
        Me.pnlGeneral = New Common.ManagedPanel()
        Me.GrantEligibilityDateEditor1 = New Framework.Gui.Editors.GrantEligibilityDate()
        Me.GrantEmployeeIDEditor1 = New Framework.Gui.Editors.GrantEmployeeID()
        Me.GrantIsEnrolledEditor1 = New Framework.Gui.Editors.GrantIsEnrolled()
        Me.GrantNotesEditor1 = New Framework.Gui.Editors.GrantNotes()
        Me.GrantValueEditor1 = New Framework.Gui.Editors.GrantValue()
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
        Me.Navigation.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        Me.Navigation.Location = New System.Drawing.Point(5, 3)
        Me.Navigation.Name = StringTable.GetString(-2086243311)
        Me.Navigation.Size = New System.Drawing.Size(150, 241)
        Me.Navigation.TabIndex = 0
        '
        'navGeneral
        '
        Me.navGeneral.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navGeneral.Checked = True
        Me.navGeneral.Image = CType(Resources2.GetBitmap39(), System.Drawing.Image)
        Me.navGeneral.Name = StringTable.GetString(-2086243326)
        Me.navGeneral.Text = StringTable.GetString(-2086243085)
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelManager1.Location = New System.Drawing.Point(167, 3)
        Me.PanelManager1.Name = StringTable.GetString(-2086243105)
        Me.PanelManager1.SelectedIndex = 0
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
        Me.PanelManager1.Size = New System.Drawing.Size(510, 494)
        Me.PanelManager1.TabIndex = 1
        '
        'pnlGeneral
        '
        Me.pnlGeneral.Controls.Add(Me.GrantEligibilityDateEditor1)
        Me.pnlGeneral.Controls.Add(Me.GrantEmployeeIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.GrantIsEnrolledEditor1)
        Me.pnlGeneral.Controls.Add(Me.GrantNotesEditor1)
        Me.pnlGeneral.Controls.Add(Me.GrantValueEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = StringTable.GetString(-2086243125)
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = StringTable.GetString(-2086223553)
        '
        'GrantEligibilityDateEditor1
        '
        Me.GrantEligibilityDateEditor1.AllowDrop = True
        Me.GrantEligibilityDateEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.GrantEligibilityDateEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.GrantEligibilityDateEditor1.Enabled = True
        Me.GrantEligibilityDateEditor1.Font = New System.Drawing.Font(StringTable.GetString(-2086219180), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrantEligibilityDateEditor1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.GrantEligibilityDateEditor1.Label = StringTable.GetString(-2086249403)
        Me.GrantEligibilityDateEditor1.LabelFont = New System.Drawing.Font(StringTable.GetString(-2086219180), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrantEligibilityDateEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.GrantEligibilityDateEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.GrantEligibilityDateEditor1.Location = New System.Drawing.Point(208, 20)
        Me.GrantEligibilityDateEditor1.Name = StringTable.GetString(-2086249412)
        Me.GrantEligibilityDateEditor1.Size = New System.Drawing.Size(185, 40)
        Me.GrantEligibilityDateEditor1.TabIndex = 1
        Me.GrantEligibilityDateEditor1.Value = New Date(2007, 3, 25, 9, 41, 57, 609)
        '
        'GrantEmployeeIDEditor1
        '
        Me.GrantEmployeeIDEditor1.AllowDrop = True
        Me.GrantEmployeeIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.GrantEmployeeIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.GrantEmployeeIDEditor1.Enabled = True
        Me.GrantEmployeeIDEditor1.Font = New System.Drawing.Font(StringTable.GetString(-2086219180), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrantEmployeeIDEditor1.Label = StringTable.GetString(-2086211003)
        Me.GrantEmployeeIDEditor1.LabelFont = New System.Drawing.Font(StringTable.GetString(-2086219180), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrantEmployeeIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.GrantEmployeeIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.GrantEmployeeIDEditor1.Location = New System.Drawing.Point(29, 80)
        Me.GrantEmployeeIDEditor1.Name = StringTable.GetString(-2086249442)
        Me.GrantEmployeeIDEditor1.SelectedValue = 0
        Me.GrantEmployeeIDEditor1.Size = New System.Drawing.Size(364, 40)
        Me.GrantEmployeeIDEditor1.TabIndex = 2
        '
        'GrantIsEnrolledEditor1
        '
        Me.GrantIsEnrolledEditor1.Location = New System.Drawing.Point(29, 15)
        Me.GrantIsEnrolledEditor1.Name = StringTable.GetString(-2086249229)
        Me.GrantIsEnrolledEditor1.Size = New System.Drawing.Size(117, 45)
        Me.GrantIsEnrolledEditor1.TabIndex = 0
        Me.GrantIsEnrolledEditor1.Text = StringTable.GetString(-2086249264)
        '
        'GrantNotesEditor1
        '
        Me.GrantNotesEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.GrantNotesEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.GrantNotesEditor1.Font = New System.Drawing.Font(StringTable.GetString(-2086219180), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrantNotesEditor1.Label = StringTable.GetString(-2086249278)
        Me.GrantNotesEditor1.LabelFont = New System.Drawing.Font(StringTable.GetString(-2086219180), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrantNotesEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.GrantNotesEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.GrantNotesEditor1.Location = New System.Drawing.Point(29, 207)
        Me.GrantNotesEditor1.Multiline = True
        Me.GrantNotesEditor1.Name = StringTable.GetString(-2086249290)
        Me.GrantNotesEditor1.Size = New System.Drawing.Size(364, 147)
        Me.GrantNotesEditor1.TabIndex = 4
        '
        'GrantValueEditor1
        '
        Me.GrantValueEditor1.AllowDrop = True
        Me.GrantValueEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.GrantValueEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.GrantValueEditor1.DecimalPlaces = 2
        Me.GrantValueEditor1.Enabled = True
        Me.GrantValueEditor1.Font = New System.Drawing.Font(StringTable.GetString(-2086219180), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrantValueEditor1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.GrantValueEditor1.Label = StringTable.GetString(-2086249298)
        Me.GrantValueEditor1.LabelFont = New System.Drawing.Font(StringTable.GetString(-2086219180), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrantValueEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.GrantValueEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.GrantValueEditor1.Location = New System.Drawing.Point(29, 141)
        Me.GrantValueEditor1.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.GrantValueEditor1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GrantValueEditor1.Name = StringTable.GetString(-2086249326)
        Me.GrantValueEditor1.Size = New System.Drawing.Size(185, 40)
        Me.GrantValueEditor1.TabIndex = 3
        Me.GrantValueEditor1.ThousandsSeparator = True
        Me.GrantValueEditor1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'GrantEditView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font(StringTable.GetString(-2086215303), 8.25!)
        Me.Name = StringTable.GetString(-2086249334)
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents GrantEligibilityDateEditor1 As Framework.Gui.Editors.GrantEligibilityDate
    Friend WithEvents GrantEmployeeIDEditor1 As Framework.Gui.Editors.GrantEmployeeID
    Friend WithEvents GrantIsEnrolledEditor1 As Framework.Gui.Editors.GrantIsEnrolled
    Friend WithEvents GrantNotesEditor1 As Framework.Gui.Editors.GrantNotes
    Friend WithEvents GrantValueEditor1 As Framework.Gui.Editors.GrantValue
End Class
