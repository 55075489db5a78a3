Imports Framework.Gui

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class NavigationPanel
    Inherits Framework.Gui.MDIControl

    'Component overrides dispose to clean up the component list.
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Icons As System.Windows.Forms.ImageList
    Friend WithEvents EeocLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LocationLink As System.Windows.Forms.LinkLabel
    Friend WithEvents TermsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DemoLink As System.Windows.Forms.LinkLabel
    Friend WithEvents Tips As System.Windows.Forms.ToolTip
    Friend WithEvents CaptionBar As CaptionControl
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NavigationPanel))
        Me.Icons = New System.Windows.Forms.ImageList(Me.components)
        Me.EeocLink = New System.Windows.Forms.LinkLabel()
        Me.LocationLink = New System.Windows.Forms.LinkLabel()
        Me.TermsLink = New System.Windows.Forms.LinkLabel()
        Me.DemoLink = New System.Windows.Forms.LinkLabel()
        Me.Tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.CaptionBar = New CaptionControl()
        Me.SuspendLayout()
        '
        'Icons
        '
        Me.Icons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.Icons.ImageSize = New System.Drawing.Size(16, 16)
        Me.Icons.TransparentColor = System.Drawing.Color.Transparent
        '
        'EeocLink
        '
        Me.EeocLink.AutoSize = True
        Me.EeocLink.Image = CType(resources.GetObject("lnkEEOC.Image"), System.Drawing.Image)
        Me.EeocLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EeocLink.LinkArea = New System.Windows.Forms.LinkArea(5, 10)
        Me.EeocLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.EeocLink.Location = New System.Drawing.Point(20, 34)
        Me.EeocLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.EeocLink.Name = "lnkEEOC"
        Me.EeocLink.Size = New System.Drawing.Size(115, 18)
        Me.EeocLink.TabIndex = 0
        Me.EeocLink.TabStop = True
        Me.EeocLink.Text = "&Attachments"
        Me.EeocLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tips.SetToolTip(Me.EeocLink, "Assign the employee an attachment ")
        Me.EeocLink.UseCompatibleTextRendering = True
        '
        'LocationLink
        '
        Me.LocationLink.AutoSize = True
        Me.LocationLink.Image = CType(resources.GetObject("lnkLocation.Image"), System.Drawing.Image)
        Me.LocationLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LocationLink.LinkArea = New System.Windows.Forms.LinkArea(5, 14)
        Me.LocationLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LocationLink.Location = New System.Drawing.Point(20, 62)
        Me.LocationLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.LocationLink.Name = "lnkLocation"
        Me.LocationLink.Size = New System.Drawing.Size(115, 18)
        Me.LocationLink.TabIndex = 1
        Me.LocationLink.TabStop = True
        Me.LocationLink.Text = "Terminate Staff "
        Me.LocationLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tips.SetToolTip(Me.LocationLink, "Terminate the  staff ")
        Me.LocationLink.UseCompatibleTextRendering = True
        '
        'TermsLink
        '
        Me.TermsLink.AutoSize = True
        Me.TermsLink.Image = CType(resources.GetObject("lnkTerms.Image"), System.Drawing.Image)
        Me.TermsLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TermsLink.LinkArea = New System.Windows.Forms.LinkArea(5, 12)
        Me.TermsLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.TermsLink.Location = New System.Drawing.Point(20, 90)
        Me.TermsLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.TermsLink.Name = "lnkTerms"
        Me.TermsLink.Size = New System.Drawing.Size(115, 18)
        Me.TermsLink.TabIndex = 2
        Me.TermsLink.TabStop = True
        Me.TermsLink.Text = "Term&inations "
        Me.TermsLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tips.SetToolTip(Me.TermsLink, "Open the terminations grid to schedule employee to be terminated or to change the" & _
                                            " termination date and terminated employess.")
        Me.TermsLink.UseCompatibleTextRendering = True
        '
        'DemoLink
        '
        Me.DemoLink.AutoSize = True
        Me.DemoLink.Image = CType(resources.GetObject("lnkDemo.Image"), System.Drawing.Image)
        Me.DemoLink.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DemoLink.LinkArea = New System.Windows.Forms.LinkArea(5, 17)
        Me.DemoLink.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.DemoLink.Location = New System.Drawing.Point(20, 118)
        Me.DemoLink.MinimumSize = New System.Drawing.Size(115, 16)
        Me.DemoLink.Name = "lnkDemo"
        Me.DemoLink.Size = New System.Drawing.Size(115, 18)
        Me.DemoLink.TabIndex = 3
        Me.DemoLink.TabStop = True
        Me.DemoLink.Text = "Hire or Rehire Staff "
        Me.DemoLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tips.SetToolTip(Me.DemoLink, "Open the hire or Rehire save grid")
        Me.DemoLink.UseCompatibleTextRendering = True
        '
        'CaptionBar
        '
        Me.CaptionBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.CaptionBar.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CaptionBar.Location = New System.Drawing.Point(0, 0)
        Me.CaptionBar.Name = "XpCaption1"
        Me.CaptionBar.Size = New System.Drawing.Size(195, 20)
        Me.CaptionBar.TabIndex = 5
        Me.CaptionBar.Text = " Employee  Related"
        '
        'NavigationPanel
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.CaptionBar)
        Me.Controls.Add(Me.DemoLink)
        Me.Controls.Add(Me.TermsLink)
        Me.Controls.Add(Me.LocationLink)
        Me.Controls.Add(Me.EeocLink)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "fu"
        Me.Size = New System.Drawing.Size(195, 439)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
