<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GenderTypeListPane

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents Grid As Common.OutlookGrid
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirdSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteItem As System.Windows.Forms.ToolStripMenuItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GenderTypeListPane))
        Me.Grid = New Common.OutlookGrid
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FirstSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.OpenItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecondSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.PrintItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ThirdSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.ContextMenuStrip = Me.ContextMenu
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.Name = "GenderTypeList"
        Me.Grid.Size = New System.Drawing.Size(667, 482)
        Me.Grid.TabIndex = 0
        Me.Grid.AllowDrop = True
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewItem, Me.FirstSeparator, Me.OpenItem, Me.SecondSeparator, Me.PrintItem, Me.SelectAllItem, Me.ThirdSeparator, Me.DeleteItem})
        '
        'NewItem
        '
        Me.NewItem.Name = "cmiNew"
        Me.NewItem.Size = New System.Drawing.Size(180, 22)
        Me.NewItem.Text = "&New Gender Type"
        '
        'FirstSeparator
        '
        Me.FirstSeparator.Name = "ToolStripMenuItem0"
        Me.FirstSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'OpenItem
        '
        Me.OpenItem.Name = "cmiOpen"
        Me.OpenItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenItem.Text = "&Open Gender Type"
        '
        'SecondSeparator
        '
        Me.SecondSeparator.Name = "ToolStripMenuItem1"
        Me.SecondSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'PrintItem
        '
        Me.PrintItem.Image = CType(Resources2.GetBitmap46(), System.Drawing.Image)
        Me.PrintItem.Name = "cmiPrint"
        Me.PrintItem.Size = New System.Drawing.Size(180, 22)
        Me.PrintItem.Text = "&Print"
        '
        'SelectAllItem
        '
        Me.SelectAllItem.Name = "cmiSelectAll"
        Me.SelectAllItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllItem.Text = "Select &All"
        '
        'ThirdSeparator
        '
        Me.ThirdSeparator.Name = "ToolStripMenuItem2"
        Me.ThirdSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'DeleteItem
        '
        Me.DeleteItem.Image = CType(Resources2.GetBitmap10(), System.Drawing.Image)
        Me.DeleteItem.Name = "cmiDelete"
        Me.DeleteItem.Size = New System.Drawing.Size(180, 22)
        Me.DeleteItem.Text = "&Delete Gender Type"
        '
        'GenderTypeListPane
        '
        Me.Controls.Add(Me.Grid)
        Me.Name = "GenderTypePane"
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
