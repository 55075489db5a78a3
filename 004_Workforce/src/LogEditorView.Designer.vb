<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Friend NotInheritable Partial Class LogEditorView
    Inherits Framework.Gui.LogBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents LogDescriptionEditor1 As Framework.Gui.Editors.LogDescription
    Friend WithEvents LogDocumentIDEditor1 As Framework.Gui.Editors.LogDocumentID
    Friend WithEvents LogNameEditor1 As Framework.Gui.Editors.LogName
    Friend WithEvents LogUserIDEditor1 As Framework.Gui.Editors.LogUserID
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.LogDescriptionEditor1 = New Framework.Gui.Editors.LogDescription
        Me.LogDocumentIDEditor1 = New Framework.Gui.Editors.LogDocumentID
        Me.LogNameEditor1 = New Framework.Gui.Editors.LogName
        Me.LogUserIDEditor1 = New Framework.Gui.Editors.LogUserID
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
        Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAAAA2EEC3297B54"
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
        Me.navGeneral.Text = "Titolo"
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
        Me.pnlGeneral.Controls.Add(Me.LogDescriptionEditor1)
        Me.pnlGeneral.Controls.Add(Me.LogDocumentIDEditor1)
        Me.pnlGeneral.Controls.Add(Me.LogNameEditor1)
        Me.pnlGeneral.Controls.Add(Me.LogUserIDEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "Dettagli dell'oggetto Evento di Registro"
        '
        'LogDescriptionEditor1
        '
        Me.LogDescriptionEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LogDescriptionEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LogDescriptionEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogDescriptionEditor1.Label = "Descrizione"
        Me.LogDescriptionEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogDescriptionEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LogDescriptionEditor1.LabelOrientation = Common.LabelOrientation.TextLabel
        Me.LogDescriptionEditor1.Location = New System.Drawing.Point(25, 222)
        Me.LogDescriptionEditor1.Multiline = True
        Me.LogDescriptionEditor1.Name = "LogDescriptionEditor1"
        Me.LogDescriptionEditor1.Size = New System.Drawing.Size(360, 130)
        Me.LogDescriptionEditor1.TabIndex = 3
        '
        'LogDocumentIDEditor1
        '
        Me.LogDocumentIDEditor1.AllowDrop = True
        Me.LogDocumentIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LogDocumentIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LogDocumentIDEditor1.Enabled = True
        Me.LogDocumentIDEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogDocumentIDEditor1.Label = "Documento"
        Me.LogDocumentIDEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogDocumentIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LogDocumentIDEditor1.LabelOrientation = Common.LabelOrientation.TextLabel
        Me.LogDocumentIDEditor1.Location = New System.Drawing.Point(25, 88)
        Me.LogDocumentIDEditor1.Name = "LogDocumentIDEditor1"
        Me.LogDocumentIDEditor1.SelectedValue = 0
        Me.LogDocumentIDEditor1.Size = New System.Drawing.Size(360, 40)
        Me.LogDocumentIDEditor1.TabIndex = 1
        '
        'LogNameEditor1
        '
        Me.LogNameEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LogNameEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LogNameEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogNameEditor1.Label = "Titolo"
        Me.LogNameEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogNameEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LogNameEditor1.LabelOrientation = Common.LabelOrientation.TextLabel
        Me.LogNameEditor1.Location = New System.Drawing.Point(25, 156)
        Me.LogNameEditor1.Multiline = False
        Me.LogNameEditor1.Name = "LogNameEditor1"
        Me.LogNameEditor1.Size = New System.Drawing.Size(360, 40)
        Me.LogNameEditor1.TabIndex = 2
        '
        'LogUserIDEditor1
        '
        Me.LogUserIDEditor1.AllowDrop = True
        Me.LogUserIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LogUserIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LogUserIDEditor1.Enabled = True
        Me.LogUserIDEditor1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogUserIDEditor1.Label = "Utente"
        Me.LogUserIDEditor1.LabelFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogUserIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LogUserIDEditor1.LabelOrientation = Common.LabelOrientation.TextLabel
        Me.LogUserIDEditor1.Location = New System.Drawing.Point(25, 31)
        Me.LogUserIDEditor1.Name = "LogUserIDEditor1"
        Me.LogUserIDEditor1.SelectedValue = 0
        Me.LogUserIDEditor1.Size = New System.Drawing.Size(360, 40)
        Me.LogUserIDEditor1.TabIndex = 0
        '
        'LogEditorView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "Kv"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#Region "AutoGeneratedSummaries"

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

End Class
