<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CountryDetailView
    Inherits Framework.Gui.CountryBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents pnlDistrict As Common.ManagedPanel
    Friend WithEvents DistrictListPane1 As DistrictListPane
    Friend WithEvents navDistrict As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents pnlLocation As Common.ManagedPanel
    Friend WithEvents LocationListPane1 As LocationListPane
    Friend WithEvents navLocation As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents CountryCodeEditor1 As Framework.Gui.Editors.CountryCode
    Friend WithEvents CountryIsActiveEditor1 As Framework.Gui.Editors.CountryIsActive
    Friend WithEvents CountryNameEditor1 As Framework.Gui.Editors.CountryName
    Friend WithEvents CountryShortNameEditor1 As Framework.Gui.Editors.CountryShortName
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.navDistrict = New DevComponents.DotNetBar.ButtonItem
        Me.navLocation = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.CountryCodeEditor1 = New Framework.Gui.Editors.CountryCode
        Me.CountryIsActiveEditor1 = New Framework.Gui.Editors.CountryIsActive
        Me.CountryNameEditor1 = New Framework.Gui.Editors.CountryName
        Me.CountryShortNameEditor1 = New Framework.Gui.Editors.CountryShortName
        Me.pnlDistrict = New Common.ManagedPanel
        Me.DistrictListPane1 = New DistrictListPane
        Me.pnlLocation = New Common.ManagedPanel
        Me.LocationListPane1 = New LocationListPane
        Me.FocusProvider1 = New Common.XPFocusProvider(Me.components)
        Me.PanelManager1.SuspendLayout()
        Me.pnlGeneral.SuspendLayout()
        Me.pnlDistrict.SuspendLayout()
        Me.pnlLocation.SuspendLayout()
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
        Me.Navigation.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.navGeneral, Me.navDistrict, Me.navLocation})
        Me.Navigation.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAADDD2660A9"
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
        Me.navGeneral.Text = "Country"
        '
        'navDistrict
        '
        Me.navDistrict.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navDistrict.Image = Resources2.GetBitmap82()
        Me.navDistrict.ImagePaddingHorizontal = 8
        Me.navDistrict.Name = "navDistrict"
        Me.navDistrict.Text = "Districts"
        '
        'navLocation
        '
        Me.navLocation.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.navLocation.Image = Resources2.GetBitmap80()
        Me.navLocation.ImagePaddingHorizontal = 8
        Me.navLocation.Name = "navLocation"
        Me.navLocation.Text = "Locations"
        '
        'PanelManager1
        '
        Me.PanelManager1.BackColor = System.Drawing.Color.White
        Me.PanelManager1.Controls.Add(Me.pnlGeneral)
        Me.PanelManager1.Controls.Add(Me.pnlDistrict)
        Me.PanelManager1.Controls.Add(Me.pnlLocation)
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
        Me.pnlGeneral.Controls.Add(Me.CountryCodeEditor1)
        Me.pnlGeneral.Controls.Add(Me.CountryIsActiveEditor1)
        Me.pnlGeneral.Controls.Add(Me.CountryNameEditor1)
        Me.pnlGeneral.Controls.Add(Me.CountryShortNameEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'CountryCodeEditor1
        '
        Me.CountryCodeEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CountryCodeEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CountryCodeEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountryCodeEditor1.Label = "Code"
        Me.CountryCodeEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountryCodeEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CountryCodeEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CountryCodeEditor1.Location = New System.Drawing.Point(25, 177)
        Me.CountryCodeEditor1.Multiline = False
        Me.CountryCodeEditor1.Name = "CountryCodeEditor1"
        Me.CountryCodeEditor1.Size = New System.Drawing.Size(185, 41)
        Me.CountryCodeEditor1.TabIndex = 3
        '
        'CountryIsActiveEditor1
        '
        Me.CountryIsActiveEditor1.Location = New System.Drawing.Point(25, 25)
        Me.CountryIsActiveEditor1.Name = "CountryIsActiveEditor1"
        Me.CountryIsActiveEditor1.Size = New System.Drawing.Size(185, 20)
        Me.CountryIsActiveEditor1.TabIndex = 0
        Me.CountryIsActiveEditor1.Text = "Active"
        '
        'CountryNameEditor1
        '
        Me.CountryNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CountryNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CountryNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountryNameEditor1.Label = "Name"
        Me.CountryNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountryNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CountryNameEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CountryNameEditor1.Location = New System.Drawing.Point(25, 61)
        Me.CountryNameEditor1.Multiline = False
        Me.CountryNameEditor1.Name = "CountryNameEditor1"
        Me.CountryNameEditor1.Size = New System.Drawing.Size(389, 41)
        Me.CountryNameEditor1.TabIndex = 1
        '
        'CountryShortNameEditor1
        '
        Me.CountryShortNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.CountryShortNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.CountryShortNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountryShortNameEditor1.Label = "Short Name"
        Me.CountryShortNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountryShortNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.CountryShortNameEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.CountryShortNameEditor1.Location = New System.Drawing.Point(25, 117)
        Me.CountryShortNameEditor1.Multiline = False
        Me.CountryShortNameEditor1.Name = "CountryShortNameEditor1"
        Me.CountryShortNameEditor1.Size = New System.Drawing.Size(185, 41)
        Me.CountryShortNameEditor1.TabIndex = 2
        '
        'pnlDistrict
        '
        Me.pnlDistrict.Controls.Add(Me.DistrictListPane1)
        Me.pnlDistrict.Location = New System.Drawing.Point(0, 0)
        Me.pnlDistrict.Name = "pnlDistrict"
        Me.pnlDistrict.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlDistrict.Size = New System.Drawing.Size(0, 0)
        Me.pnlDistrict.Text = "Districts"
        '
        'DistrictListPane1
        '
        Me.DistrictListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DistrictListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DistrictListPane1.Location = New System.Drawing.Point(1, 1)
        Me.DistrictListPane1.Name = "DistrictListPane1"
        Me.DistrictListPane1.Size = New System.Drawing.Size(0, 0)
        Me.DistrictListPane1.TabIndex = 0
        '
        'pnlLocation
        '
        Me.pnlLocation.Controls.Add(Me.LocationListPane1)
        Me.pnlLocation.Location = New System.Drawing.Point(0, 0)
        Me.pnlLocation.Name = "pnlLocation"
        Me.pnlLocation.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlLocation.Size = New System.Drawing.Size(0, 0)
        Me.pnlLocation.Text = "Locations"
        '
        'LocationListPane1
        '
        Me.LocationListPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LocationListPane1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LocationListPane1.Location = New System.Drawing.Point(1, 1)
        Me.LocationListPane1.Name = "LocationListPane1"
        Me.LocationListPane1.Size = New System.Drawing.Size(0, 0)
        Me.LocationListPane1.TabIndex = 0
        '
        'Country
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "Country"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.pnlDistrict.ResumeLayout(False)
        Me.pnlLocation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
