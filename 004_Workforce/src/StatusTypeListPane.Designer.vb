<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusTypeListPane
    Inherits Framework.Gui.BaseListPane

    Friend WithEvents StatusTypeGrid As Common.OutlookGrid
    Friend WithEvents BlankHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents NameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteItem As System.Windows.Forms.ToolStripMenuItem
   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer

    'Clean up any resources being used.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StatusTypeListPane))
        Me.StatusTypeGrid = New Common.OutlookGrid
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.OpenItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.PrintItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusTypeGrid
        '
        Me.StatusTypeGrid.ContextMenuStrip = Me.ContextMenu
        Me.StatusTypeGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusTypeGrid.Location = New System.Drawing.Point(0, 0)
        Me.StatusTypeGrid.Name = "StatusTypeList"
        Me.StatusTypeGrid.Size = New System.Drawing.Size(667, 482)
        Me.StatusTypeGrid.TabIndex = 0
        Me.StatusTypeGrid.AllowDrop = True
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.Add(Me.NewItem)
        Me.ContextMenu.Items.Add(Me.NewSeparator)
        Me.ContextMenu.Items.Add(Me.OpenItem)
        Me.ContextMenu.Items.Add(Me.OpenSeparator)
        Me.ContextMenu.Items.Add(Me.PrintItem)
        Me.ContextMenu.Items.Add(Me.SelectAllItem)
        Me.ContextMenu.Items.Add(Me.DeleteSeparator)
        Me.ContextMenu.Items.Add(Me.DeleteItem)
        '
        'NewItem
        '
        Me.NewItem.Name = "cmiNew"
        Me.NewItem.Size = New System.Drawing.Size(180, 22)
        Me.NewItem.Text = "New"
        '
        'NewSeparator
        '
        Me.NewSeparator.Name = "ToolStripMenuItem0"
        Me.NewSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'OpenItem
        '
        Me.OpenItem.Name = "cmiOpen"
        Me.OpenItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenItem.Text = "&Open"
        '
        'OpenSeparator
        '
        Me.OpenSeparator.Name = "ToolStripMenuItem1"
        Me.OpenSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'PrintItem
        '
        Me.PrintItem.Image = CType(Resources2.GetBitmap46(), System.Drawing.Image)
        Me.PrintItem.Name = "cmiPrint"
        Me.PrintItem.Size = New System.Drawing.Size(180, 22)
        Me.PrintItem.Text = "P&rint"
        '
        'SelectAllItem
        '
        Me.SelectAllItem.Name = "cmiSelectAll"
        Me.SelectAllItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllItem.Text = "Select A&ll"
        '
        'DeleteSeparator
        '
        Me.DeleteSeparator.Name = "ToolStripMenuItem2"
        Me.DeleteSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'DeleteItem
        '
        Me.DeleteItem.Image = CType(Resources2.GetBitmap10(), System.Drawing.Image)
        Me.DeleteItem.Name = "cmiDelete"
        Me.DeleteItem.Size = New System.Drawing.Size(180, 22)
        Me.DeleteItem.Text = "&Delete"
        '
        'StatusTypeListPane
        '
        Me.Controls.Add(Me.StatusTypeGrid)
        Me.Name = "PayStatusType"
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
