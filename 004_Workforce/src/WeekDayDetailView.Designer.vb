<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class WeekDayDetailView
    Inherits Framework.Gui.WeekDayBaseView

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
        Me.GeneralItem = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelHost = New Common.PanelManager()
        Me.GeneralPanel = New Common.ManagedPanel()
        Me.NameEditor = New Framework.Gui.Editors.WeekDayName()
        Me.FocusProvider = New Common.XPFocusProvider(Me.components)
        Me.PanelHost.SuspendLayout()
        Me.GeneralPanel.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.GeneralItem})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = StringTable.GetString(-2086210330)
        Me.Navigation.Location = New System.Drawing.Point(5, 3)
        Me.Navigation.Name = StringTable.GetString(-2086243311)
        Me.Navigation.Size = New System.Drawing.Size(150, 241)
        Me.Navigation.TabIndex = 0
        '
        'GeneralItem
        '
        Me.GeneralItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.GeneralItem.Checked = True
        Me.GeneralItem.Image = CType(Resources2.GetBitmap39(), System.Drawing.Image)
        Me.GeneralItem.Name = StringTable.GetString(-2086243326)
        Me.GeneralItem.Text = StringTable.GetString(-2086243085)
        '
        'PanelHost
        '
        Me.PanelHost.BackColor = System.Drawing.Color.White
        Me.PanelHost.Controls.Add(Me.GeneralPanel)
        Me.PanelHost.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelHost.Location = New System.Drawing.Point(167, 3)
        Me.PanelHost.Name = StringTable.GetString(-2086243105)
        Me.PanelHost.SelectedIndex = 0
        Me.PanelHost.SelectedPanel = Me.GeneralPanel
        Me.PanelHost.Size = New System.Drawing.Size(510, 494)
        Me.PanelHost.TabIndex = 1
        '
        'GeneralPanel
        '
        Me.GeneralPanel.Controls.Add(Me.NameEditor)
        Me.GeneralPanel.Location = New System.Drawing.Point(0, 0)
        Me.GeneralPanel.Name = StringTable.GetString(-2086243125)
        Me.GeneralPanel.Size = New System.Drawing.Size(510, 494)
        Me.GeneralPanel.Text = StringTable.GetString(-2086223553)
        '
        'NameEditor
        '
        Me.NameEditor.BackColor = System.Drawing.SystemColors.Window
        Me.NameEditor.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.NameEditor.Font = New System.Drawing.Font(StringTable.GetString(-2086219180), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameEditor.Label = StringTable.GetString(-2086222666)
        Me.NameEditor.LabelFont = New System.Drawing.Font(StringTable.GetString(-2086219180), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameEditor.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.NameEditor.LabelOrientation = Common.LabelOrientation.Top
        Me.NameEditor.Location = New System.Drawing.Point(22, 33)
        Me.NameEditor.Multiline = False
        Me.NameEditor.Name = StringTable.GetString(-2086253657)
        Me.NameEditor.Size = New System.Drawing.Size(185, 40)
        Me.NameEditor.TabIndex = 0
        '
        'WeekDayDetailView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelHost)
        Me.Font = New System.Drawing.Font(StringTable.GetString(-2086215303), 8.25!)
        Me.Name = StringTable.GetString(-2086253672)
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelHost.ResumeLayout(False)
        Me.GeneralPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelHost As Common.PanelManager
    Friend WithEvents GeneralPanel As Common.ManagedPanel
    Friend WithEvents GeneralItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider As Common.XPFocusProvider
    Friend WithEvents NameEditor As Framework.Gui.Editors.WeekDayName

End Class
