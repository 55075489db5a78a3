<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MaintenanceMenu
    Inherits Framework.Gui.MDIControl

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MaintenanceMenu))
        Me.AnnualsButton = New DevComponents.DotNetBar.ButtonX
        Me.CitiesButton = New DevComponents.DotNetBar.ButtonX
        Me.CountriesButton = New DevComponents.DotNetBar.ButtonX
        Me.CountiesButton = New DevComponents.DotNetBar.ButtonX
        Me.DocumentsButton = New DevComponents.DotNetBar.ButtonX
        Me.LocationsButton = New DevComponents.DotNetBar.ButtonX
        Me.LoginsButton = New DevComponents.DotNetBar.ButtonX
        Me.ChangeLogButton = New DevComponents.DotNetBar.ButtonX
        Me.ListButton = New DevComponents.DotNetBar.ButtonX
        Me.CodesItem = New DevComponents.DotNetBar.ButtonItem
        Me.EthnicItem = New DevComponents.DotNetBar.ButtonItem
        Me.LaborItem = New DevComponents.DotNetBar.ButtonItem
        Me.DocumentTypesItem = New DevComponents.DotNetBar.ButtonItem
        Me.GenderTypesItem = New DevComponents.DotNetBar.ButtonItem
        Me.MobilityTypesItem = New DevComponents.DotNetBar.ButtonItem
        Me.VeteranTypesItem = New DevComponents.DotNetBar.ButtonItem
        Me.ReviewItem = New DevComponents.DotNetBar.ButtonItem
        Me.TypesItem = New DevComponents.DotNetBar.ButtonItem
        Me.CategoryItem = New DevComponents.DotNetBar.ButtonItem
        Me.ReferencesItem = New DevComponents.DotNetBar.ButtonItem
        Me.UsersButton = New DevComponents.DotNetBar.ButtonX
        Me.FirstGroup = New System.Windows.Forms.GroupBox
        Me.SecondGroup = New System.Windows.Forms.GroupBox
        Me.ThirdGroup = New System.Windows.Forms.GroupBox
        Me.ResetButton = New DevComponents.DotNetBar.ButtonX
        Me.ResetAccrualsItem = New DevComponents.DotNetBar.ButtonItem
        Me.ResetLogItem = New DevComponents.DotNetBar.ButtonItem
        Me.FirstGroup.SuspendLayout()
        Me.SecondGroup.SuspendLayout()
        Me.ThirdGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'AnnualsButton
        '
        Me.AnnualsButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.AnnualsButton.Image = CType(resources.GetObject("btnAnnuals.Image"), System.Drawing.Image)
        Me.AnnualsButton.Location = New System.Drawing.Point(17, 31)
        Me.AnnualsButton.Name = "btnAnnuals"
        Me.AnnualsButton.Size = New System.Drawing.Size(194, 27)
        Me.AnnualsButton.TabIndex = 0
        Me.AnnualsButton.Text = "&Accruals"
        '
        'CitiesButton
        '
        Me.CitiesButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CitiesButton.Image = CType(resources.GetObject("btnCities.Image"), System.Drawing.Image)
        Me.CitiesButton.Location = New System.Drawing.Point(17, 67)
        Me.CitiesButton.Name = "btnCities"
        Me.CitiesButton.Size = New System.Drawing.Size(194, 27)
        Me.CitiesButton.TabIndex = 2
        Me.CitiesButton.Text = "Cit&ies"
        '
        'CountriesButton
        '
        Me.CountriesButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CountriesButton.Image = CType(resources.GetObject("btnCountries.Image"), System.Drawing.Image)
        Me.CountriesButton.Location = New System.Drawing.Point(278, 30)
        Me.CountriesButton.Name = "btnCountries"
        Me.CountriesButton.Size = New System.Drawing.Size(194, 27)
        Me.CountriesButton.TabIndex = 1
        Me.CountriesButton.Text = "Co&untries"
        '
        'CountiesButton
        '
        Me.CountiesButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CountiesButton.Image = CType(resources.GetObject("btnCounties.Image"), System.Drawing.Image)
        Me.CountiesButton.Location = New System.Drawing.Point(278, 69)
        Me.CountiesButton.Name = "btnCounties"
        Me.CountiesButton.Size = New System.Drawing.Size(194, 27)
        Me.CountiesButton.TabIndex = 3
        Me.CountiesButton.Text = "Co&unties"
        '
        'DocumentsButton
        '
        Me.DocumentsButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.DocumentsButton.Image = CType(resources.GetObject("btnDocuments.Image"), System.Drawing.Image)
        Me.DocumentsButton.Location = New System.Drawing.Point(17, 80)
        Me.DocumentsButton.Name = "btnDocuments"
        Me.DocumentsButton.Size = New System.Drawing.Size(194, 27)
        Me.DocumentsButton.TabIndex = 1
        Me.DocumentsButton.Text = "Document&s"
        '
        'LocationsButton
        '
        Me.LocationsButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.LocationsButton.Image = CType(resources.GetObject("btnLocations.Image"), System.Drawing.Image)
        Me.LocationsButton.Location = New System.Drawing.Point(17, 30)
        Me.LocationsButton.Name = "btnLocations"
        Me.LocationsButton.Size = New System.Drawing.Size(194, 27)
        Me.LocationsButton.TabIndex = 0
        Me.LocationsButton.Text = "&Locations"
        '
        'LoginsButton
        '
        Me.LoginsButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.LoginsButton.Image = CType(resources.GetObject("btnLogins.Image"), System.Drawing.Image)
        Me.LoginsButton.Location = New System.Drawing.Point(18, 80)
        Me.LoginsButton.Name = "btnLogins"
        Me.LoginsButton.Size = New System.Drawing.Size(194, 27)
        Me.LoginsButton.TabIndex = 1
        Me.LoginsButton.Text = "Lo&gins"
        '
        'ChangeLogButton
        '
        Me.ChangeLogButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ChangeLogButton.Image = CType(resources.GetObject("btnChangeLog.Image"), System.Drawing.Image)
        Me.ChangeLogButton.Location = New System.Drawing.Point(70, 76)
        Me.ChangeLogButton.Name = "btnChangeLog"
        Me.ChangeLogButton.Size = New System.Drawing.Size(194, 27)
        Me.ChangeLogButton.TabIndex = 2
        Me.ChangeLogButton.Text = "System C&hanges"
        '
        'ListButton
        '
        Me.ListButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ListButton.Image = CType(resources.GetObject("mnuList.Image"), System.Drawing.Image)
        Me.ListButton.Location = New System.Drawing.Point(69, 31)
        Me.ListButton.Name = "mnuList"
        Me.ListButton.Size = New System.Drawing.Size(194, 27)
        Me.ListButton.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.CodesItem, Me.DocumentTypesItem, Me.GenderTypesItem, Me.MobilityTypesItem, Me.VeteranTypesItem, Me.ReviewItem, Me.ReferencesItem})
        Me.ListButton.TabIndex = 0
        Me.ListButton.Text = "&Lists"
        '
        'CodesItem
        '
        Me.CodesItem.Name = "mnuCodes"
        Me.CodesItem.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.EthnicItem, Me.LaborItem})
        Me.CodesItem.Text = "C&odes"
        '
        'EthnicItem
        '
        Me.EthnicItem.Name = "biEthnic"
        Me.EthnicItem.Text = "E&thnic Types"
        '
        'LaborItem
        '
        Me.LaborItem.BeginGroup = True
        Me.LaborItem.Name = "biLabor"
        Me.LaborItem.Text = "&Labor Types"
        '
        'DocumentTypesItem
        '
        Me.DocumentTypesItem.BeginGroup = True
        Me.DocumentTypesItem.Image = CType(resources.GetObject("biDocumentTypes.Image"), System.Drawing.Image)
        Me.DocumentTypesItem.Name = "biDocumentTypes"
        Me.DocumentTypesItem.Text = "&Document Types"
        '
        'GenderTypesItem
        '
        Me.GenderTypesItem.Name = "biGenderTypes"
        Me.GenderTypesItem.Text = "&Gender Types"
        '
        'MobilityTypesItem
        '
        Me.MobilityTypesItem.Name = "biMobilityTypes"
        Me.MobilityTypesItem.Text = "&Mobility Types"
        '
        'VeteranTypesItem
        '
        Me.VeteranTypesItem.Name = "biVeteranTypes"
        Me.VeteranTypesItem.Text = "&Veteran Types"
        '
        'ReviewItem
        '
        Me.ReviewItem.BeginGroup = True
        Me.ReviewItem.Name = "mnuReview"
        Me.ReviewItem.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.TypesItem, Me.CategoryItem})
        Me.ReviewItem.Text = "R&eview Types"
        '
        'TypesItem
        '
        Me.TypesItem.Image = CType(resources.GetObject("miTypes.Image"), System.Drawing.Image)
        Me.TypesItem.Name = "miTypes"
        Me.TypesItem.Text = "&Types"
        '
        'CategoryItem
        '
        Me.CategoryItem.BeginGroup = True
        Me.CategoryItem.Image = CType(resources.GetObject("mnuCategory.Image"), System.Drawing.Image)
        Me.CategoryItem.Name = "mnuCategory"
        Me.CategoryItem.Text = "Resource Cat&egory"
        '
        'ReferencesItem
        '
        Me.ReferencesItem.BeginGroup = True
        Me.ReferencesItem.Image = CType(resources.GetObject("biReferences.Image"), System.Drawing.Image)
        Me.ReferencesItem.Name = "biReferences"
        Me.ReferencesItem.Text = "R&eferences"
        '
        'UsersButton
        '
        Me.UsersButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.UsersButton.Image = CType(resources.GetObject("btnUsers.Image"), System.Drawing.Image)
        Me.UsersButton.Location = New System.Drawing.Point(18, 31)
        Me.UsersButton.Name = "btnUsers"
        Me.UsersButton.Size = New System.Drawing.Size(194, 27)
        Me.UsersButton.TabIndex = 0
        Me.UsersButton.Text = "P&ackages"
        '
        'FirstGroup
        '
        Me.FirstGroup.Controls.Add(Me.UsersButton)
        Me.FirstGroup.Controls.Add(Me.LoginsButton)
        Me.FirstGroup.Location = New System.Drawing.Point(313, 126)
        Me.FirstGroup.Name = "GroupBox1"
        Me.FirstGroup.Size = New System.Drawing.Size(226, 131)
        Me.FirstGroup.TabIndex = 17
        Me.FirstGroup.TabStop = False
        Me.FirstGroup.Text = "Location"
        '
        'SecondGroup
        '
        Me.SecondGroup.Controls.Add(Me.LocationsButton)
        Me.SecondGroup.Controls.Add(Me.CitiesButton)
        Me.SecondGroup.Controls.Add(Me.CountriesButton)
        Me.SecondGroup.Controls.Add(Me.CountiesButton)
        Me.SecondGroup.Location = New System.Drawing.Point(53, 278)
        Me.SecondGroup.Name = "GroupBox2"
        Me.SecondGroup.Size = New System.Drawing.Size(486, 108)
        Me.SecondGroup.TabIndex = 18
        Me.SecondGroup.TabStop = False
        Me.SecondGroup.Text = "Locality"
        '
        'ThirdGroup
        '
        Me.ThirdGroup.Controls.Add(Me.AnnualsButton)
        Me.ThirdGroup.Controls.Add(Me.DocumentsButton)
        Me.ThirdGroup.Location = New System.Drawing.Point(53, 126)
        Me.ThirdGroup.Name = "GroupBox3"
        Me.ThirdGroup.Size = New System.Drawing.Size(226, 131)
        Me.ThirdGroup.TabIndex = 19
        Me.ThirdGroup.TabStop = False
        Me.ThirdGroup.Text = "Security"
        '
        'ResetButton
        '
        Me.ResetButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ResetButton.Image = CType(resources.GetObject("mnuReset.Image"), System.Drawing.Image)
        Me.ResetButton.Location = New System.Drawing.Point(331, 31)
        Me.ResetButton.Name = "mnuReset"
        Me.ResetButton.Size = New System.Drawing.Size(194, 27)
        Me.ResetButton.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ResetAccrualsItem, Me.ResetLogItem})
        Me.ResetButton.TabIndex = 1
        Me.ResetButton.Text = "Re&set"
        '
        'ResetAccrualsItem
        '
        Me.ResetAccrualsItem.Name = "miResetAccruals"
        Me.ResetAccrualsItem.Text = "Reset A&ccrual Taken"
        '
        'ResetLogItem
        '
        Me.ResetLogItem.BeginGroup = True
        Me.ResetLogItem.GlobalItem = False
        Me.ResetLogItem.Name = "miResetLog"
        Me.ResetLogItem.Text = "System C&hanges"
        '
        'MaintenanceMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.ThirdGroup)
        Me.Controls.Add(Me.SecondGroup)
        Me.Controls.Add(Me.ChangeLogButton)
        Me.Controls.Add(Me.FirstGroup)
        Me.Controls.Add(Me.ListButton)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Lists"
        Me.Size = New System.Drawing.Size(714, 462)
        Me.FirstGroup.ResumeLayout(False)
        Me.SecondGroup.ResumeLayout(False)
        Me.ThirdGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AnnualsButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CitiesButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CountriesButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CountiesButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DocumentsButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LocationsButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LoginsButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ListButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents UsersButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents CategoryItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents DocumentTypesItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GenderTypesItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MobilityTypesItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ReviewItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents VeteranTypesItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ReferencesItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FirstGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SecondGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ThirdGroup As System.Windows.Forms.GroupBox
    Friend WithEvents ChangeLogButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ResetButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ResetAccrualsItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ResetLogItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TypesItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents CodesItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EthnicItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LaborItem As DevComponents.DotNetBar.ButtonItem
End Class
