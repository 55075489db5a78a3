<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountTypeListPane
    Inherits Framework.Gui.BaseListPane

    Friend WithEvents AccountTypeGrid As Common.OutlookGrid
    Friend WithEvents BlankHeaderColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents NameHeaderColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirdSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteItem As System.Windows.Forms.ToolStripMenuItem

    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountTypeListPane))

        Me.AccountTypeGrid = New Common.OutlookGrid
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
        'AccountTypeGrid
        '
        Me.AccountTypeGrid.ContextMenuStrip = Me.ContextMenu
        Me.AccountTypeGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AccountTypeGrid.Location = New System.Drawing.Point(0, 0)
        Me.AccountTypeGrid.Name = "AccountTypeList1"
        Me.AccountTypeGrid.Size = New System.Drawing.Size(667, 482)
        Me.AccountTypeGrid.TabIndex = 0
        Me.AccountTypeGrid.AllowDrop = True
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewItem, Me.FirstSeparator, Me.OpenItem, Me.SecondSeparator, Me.PrintItem, Me.SelectAllItem, Me.ThirdSeparator, Me.DeleteItem})
        '
        'NewItem
        '
        Me.NewItem.Name = "cmiNew"
        Me.NewItem.Size = New System.Drawing.Size(180, 22)
        Me.NewItem.Text = "&New..."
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
        Me.OpenItem.Text = "&Open..."
        '
        'SecondSeparator
        '
        Me.SecondSeparator.Name = "ToolStripMenuItem1"
        Me.SecondSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'PrintItem
        '
        Me.PrintItem.Image = Resources2.GetBitmap46()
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
        'SecondSeparator
        '
        Me.SecondSeparator.Name = "ToolStripMenuItem2"
        Me.SecondSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'DeleteItem
        '
        Me.DeleteItem.Image = Resources2.GetBitmap10()
        Me.DeleteItem.Name = "cmiDelete"
        Me.DeleteItem.Size = New System.Drawing.Size(180, 22)
        Me.DeleteItem.Text = "&Delete"
        '
        'AccountTypeListPane
        '
        Me.Controls.Add(Me.AccountTypeGrid)
        Me.Name = "AccountTypeListPane"
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
