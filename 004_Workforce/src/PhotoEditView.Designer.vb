<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhotoEditView
    Inherits Framework.Gui.PhotoBaseView

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PhotoEditView))
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel()
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelManager1 = New Common.PanelManager()
        Me.pnlGeneral = New Common.ManagedPanel()
        Me.picPanel = New System.Windows.Forms.Panel()
        Me.picImage = New System.Windows.Forms.PictureBox()
        Me.btnPhoto = New System.Windows.Forms.Button()
        Me.PhotoEmployeeIDEditor1 = New Framework.Gui.Editors.PhotoEmployeeID()
        Me.PhotoFileURLEditor1 = New Framework.Gui.Editors.PhotoFileURL()
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.picPanel.SuspendLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Navigation
        '
        Me.Navigation.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.Navigation.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.[Single]
        Me.Navigation.BackgroundStyle.BorderBottomWidth = 1
        Me.Navigation.BackgroundStyle.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.Navigation.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.[Single]
        Me.Navigation.BackgroundStyle.BorderLeftWidth = 1
        Me.Navigation.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.[Single]
        Me.Navigation.BackgroundStyle.BorderRightWidth = 1
        Me.Navigation.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.[Single]
        Me.Navigation.BackgroundStyle.BorderTopWidth = 1
        Me.Navigation.BackgroundStyle.PaddingBottom = 1
        Me.Navigation.BackgroundStyle.PaddingLeft = 1
        Me.Navigation.BackgroundStyle.PaddingRight = 1
        Me.Navigation.BackgroundStyle.PaddingTop = 1
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAD135A3073F"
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
        Me.pnlGeneral.Controls.Add(Me.picPanel)
        Me.pnlGeneral.Controls.Add(Me.btnPhoto)
        Me.pnlGeneral.Controls.Add(Me.PhotoEmployeeIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.PhotoFileURLEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'picPanel
        '
        Me.picPanel.BackColor = System.Drawing.SystemColors.ControlDark
        Me.picPanel.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.picPanel.Controls.Add(Me.picImage)
        Me.picPanel.Location = New System.Drawing.Point(83, 146)
        Me.picPanel.Name = "Panel1"
        Me.picPanel.Size = New System.Drawing.Size(252, 327)
        Me.picPanel.TabIndex = 3
        '
        'picImage
        '
        Me.picImage.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.picImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picImage.Location = New System.Drawing.Point(15, 17)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(221, 291)
        Me.picImage.TabIndex = 0
        Me.picImage.TabStop = False
        '
        'btnPhoto
        '
        Me.btnPhoto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPhoto.Location = New System.Drawing.Point(375, 97)
        Me.btnPhoto.Name = "btnPhoto"
        Me.btnPhoto.Size = New System.Drawing.Size(32, 23)
        Me.btnPhoto.TabIndex = 2
        Me.btnPhoto.Text = "..."
        Me.btnPhoto.UseVisualStyleBackColor = True
        '
        'PhotoEmployeeIDEditor1
        '
        Me.PhotoEmployeeIDEditor1.AllowDrop = True
        Me.PhotoEmployeeIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.PhotoEmployeeIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.PhotoEmployeeIDEditor1.Enabled = True
        Me.PhotoEmployeeIDEditor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhotoEmployeeIDEditor1.Label = "Employee"
        Me.PhotoEmployeeIDEditor1.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhotoEmployeeIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.PhotoEmployeeIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.PhotoEmployeeIDEditor1.Location = New System.Drawing.Point(23, 23)
        Me.PhotoEmployeeIDEditor1.Name = "PhotoEmployeeIDEditor1"
        Me.PhotoEmployeeIDEditor1.SelectedValue = 0
        Me.PhotoEmployeeIDEditor1.Size = New System.Drawing.Size(384, 40)
        Me.PhotoEmployeeIDEditor1.TabIndex = 0
        '
        'PhotoFileURLEditor1
        '
        Me.PhotoFileURLEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.PhotoFileURLEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.PhotoFileURLEditor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhotoFileURLEditor1.Label = "File Path"
        Me.PhotoFileURLEditor1.LabelFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhotoFileURLEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.PhotoFileURLEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.PhotoFileURLEditor1.Location = New System.Drawing.Point(23, 84)
        Me.PhotoFileURLEditor1.Multiline = False
        Me.PhotoFileURLEditor1.Name = "PhotoFileURLEditor1"
        Me.PhotoFileURLEditor1.Size = New System.Drawing.Size(344, 40)
        Me.PhotoFileURLEditor1.TabIndex = 1
        '
        'PhotoEditView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "PhotoView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.picPanel.ResumeLayout(False)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents PhotoEmployeeIDEditor1 As Framework.Gui.Editors.PhotoEmployeeID
    Friend WithEvents PhotoFileURLEditor1 As Framework.Gui.Editors.PhotoFileURL
    Friend WithEvents btnPhoto As System.Windows.Forms.Button
    Friend WithEvents picPanel As System.Windows.Forms.Panel
    Friend WithEvents picImage As System.Windows.Forms.PictureBox

End Class
