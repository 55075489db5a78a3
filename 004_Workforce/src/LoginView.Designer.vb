<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial NotInheritable Class LoginView
    Inherits Framework.Gui.LoginBaseView

    Friend WithEvents Navigation As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents PanelManager1 As Common.PanelManager
    Friend WithEvents pnlGeneral As Common.ManagedPanel
    Friend WithEvents navGeneral As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents FocusProvider1 As Common.XPFocusProvider
    Friend WithEvents LoginAnswerEditor1 As Framework.Gui.Editors.LoginAnswer
    Friend WithEvents LoginIsResetEditor1 As Framework.Gui.Editors.LoginIsReset
    Friend WithEvents LoginPasswordEditor1 As Framework.Gui.Editors.LoginPassword
    Friend WithEvents LoginQuestionEditor1 As Framework.Gui.Editors.LoginQuestion
    Friend WithEvents LoginUserIDEditor1 As Framework.Gui.Editors.LoginUserID
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Navigation = New DevComponents.DotNetBar.ItemPanel
        Me.navGeneral = New DevComponents.DotNetBar.ButtonItem
        Me.PanelManager1 = New Common.PanelManager
        Me.pnlGeneral = New Common.ManagedPanel
        Me.LoginAnswerEditor1 = New Framework.Gui.Editors.LoginAnswer
        Me.LoginIsResetEditor1 = New Framework.Gui.Editors.LoginIsReset
        Me.LoginPasswordEditor1 = New Framework.Gui.Editors.LoginPassword
        Me.LoginQuestionEditor1 = New Framework.Gui.Editors.LoginQuestion
        Me.LoginUserIDEditor1 = New Framework.Gui.Editors.LoginUserID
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
        Me.Navigation.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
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
        Me.navGeneral.Text = "Login Information"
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
        Me.pnlGeneral.Controls.Add(Me.LoginAnswerEditor1)
        Me.pnlGeneral.Controls.Add(Me.LoginIsResetEditor1)
        Me.pnlGeneral.Controls.Add(Me.LoginPasswordEditor1)
        Me.pnlGeneral.Controls.Add(Me.LoginQuestionEditor1)
        Me.pnlGeneral.Controls.Add(Me.LoginUserIDEditor1)
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(510, 494)
        Me.pnlGeneral.Text = "General"
        '
        'LoginAnswerEditor1
        '
        Me.LoginAnswerEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LoginAnswerEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LoginAnswerEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginAnswerEditor1.Label = "Security Answer"
        Me.LoginAnswerEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginAnswerEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LoginAnswerEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LoginAnswerEditor1.Location = New System.Drawing.Point(37, 261)
        Me.LoginAnswerEditor1.Multiline = False
        Me.LoginAnswerEditor1.Name = "LoginAnswerEditor1"
        Me.LoginAnswerEditor1.Size = New System.Drawing.Size(323, 41)
        Me.LoginAnswerEditor1.TabIndex = 4
        '
        'LoginIsResetEditor1
        '
        Me.LoginIsResetEditor1.Location = New System.Drawing.Point(37, 18)
        Me.LoginIsResetEditor1.Name = "LoginIsResetEditor1"
        Me.LoginIsResetEditor1.Size = New System.Drawing.Size(185, 23)
        Me.LoginIsResetEditor1.TabIndex = 0
        Me.LoginIsResetEditor1.Text = "Password Reset Required"
        '
        'LoginPasswordEditor1
        '
        Me.LoginPasswordEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LoginPasswordEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LoginPasswordEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginPasswordEditor1.Label = "Password"
        Me.LoginPasswordEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginPasswordEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LoginPasswordEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LoginPasswordEditor1.Location = New System.Drawing.Point(37, 118)
        Me.LoginPasswordEditor1.Multiline = False
        Me.LoginPasswordEditor1.Name = "LoginPasswordEditor1"
        Me.LoginPasswordEditor1.Size = New System.Drawing.Size(185, 41)
        Me.LoginPasswordEditor1.TabIndex = 2
        '
        'LoginQuestionEditor1
        '
        Me.LoginQuestionEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LoginQuestionEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LoginQuestionEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginQuestionEditor1.Label = "Security Question"
        Me.LoginQuestionEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginQuestionEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LoginQuestionEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LoginQuestionEditor1.Location = New System.Drawing.Point(37, 170)
        Me.LoginQuestionEditor1.Multiline = True
        Me.LoginQuestionEditor1.Name = "LoginQuestionEditor1"
        Me.LoginQuestionEditor1.Size = New System.Drawing.Size(323, 77)
        Me.LoginQuestionEditor1.TabIndex = 3
        '
        'LoginUserIDEditor1
        '
        Me.LoginUserIDEditor1.AllowDrop = True
        Me.LoginUserIDEditor1.BackColor = System.Drawing.SystemColors.Window
        Me.LoginUserIDEditor1.BorderColor = System.Drawing.SystemColors.ActiveBorder
        Me.LoginUserIDEditor1.Enabled = True
        Me.LoginUserIDEditor1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginUserIDEditor1.Label = "Login Username"
        Me.LoginUserIDEditor1.LabelFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginUserIDEditor1.LabelForeColor = System.Drawing.SystemColors.ControlText
        Me.LoginUserIDEditor1.LabelOrientation = Common.LabelOrientation.Top
        Me.LoginUserIDEditor1.Location = New System.Drawing.Point(37, 59)
        Me.LoginUserIDEditor1.Name = "LoginUserIDEditor1"
        Me.LoginUserIDEditor1.SelectedValue = 0
        Me.LoginUserIDEditor1.Size = New System.Drawing.Size(350, 40)
        Me.LoginUserIDEditor1.TabIndex = 1
        '
        'LoginView
        '
        Me.Controls.Add(Me.Navigation)
        Me.Controls.Add(Me.PanelManager1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "LoginView"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.Size = New System.Drawing.Size(680, 500)
        Me.PanelManager1.ResumeLayout(False)
        Me.pnlGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
