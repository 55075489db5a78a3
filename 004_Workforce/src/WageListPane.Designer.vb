<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend NotInheritable Class WageListPane
    Inherits Framework.Gui.BaseListPane

    Friend WithEvents WageGrid As Common.OutlookGrid
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WageListPane))
        Me.WageGrid = New Common.OutlookGrid
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'WageGrid
        '
        Me.WageGrid.ContextMenuStrip = Me.ContextMenu
        Me.WageGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WageGrid.Location = New System.Drawing.Point(0, 0)
        Me.WageGrid.Name = "WageList"
        Me.WageGrid.Size = New System.Drawing.Size(667, 482)
        Me.WageGrid.TabIndex = 0
        Me.WageGrid.AllowDrop = True
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMenuItem, Me.NewSeparator, Me.OpenMenuItem, Me.OpenSeparator, Me.PrintMenuItem, Me.SelectAllMenuItem, Me.DeleteSeparator, Me.DeleteMenuItem})
        '
        'NewMenuItem
        '
        Me.NewMenuItem.Name = "cmiNew"
        Me.NewMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NewMenuItem.Text = "&New"
        '
        'NewSeparator
        '
        Me.NewSeparator.Name = "ToolStripMenuItem0"
        Me.NewSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "cmiOpen"
        Me.OpenMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenMenuItem.Text = "&Open"
        '
        'OpenSeparator
        '
        Me.OpenSeparator.Name = "ToolStripMenuItem1"
        Me.OpenSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Image = CType(Resources2.GetBitmap46(), System.Drawing.Image)
        Me.PrintMenuItem.Name = "cmiPrint"
        Me.PrintMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PrintMenuItem.Text = "&Print"
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Name = "cmiSelectAll"
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllMenuItem.Text = "Select &All"
        '
        'DeleteSeparator
        '
        Me.DeleteSeparator.Name = "ToolStripMenuItem2"
        Me.DeleteSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Image = CType(Resources2.GetBitmap10(), System.Drawing.Image)
        Me.DeleteMenuItem.Name = "cmiDelete"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeleteMenuItem.Text = "&Delete"
        '
        'WageListPane
        '
        Me.Controls.Add(Me.WageGrid)
        Me.Name = "Wage"
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
