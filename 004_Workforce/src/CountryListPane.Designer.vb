<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CountryListPane
    Inherits Framework.Gui.BaseListPane

    'UserControl overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CountryListPane))
        Me.CountryGrid = New Common.OutlookGrid
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FirstSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecondSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ThirdSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'CountryGrid
        '
        Me.CountryGrid.ContextMenuStrip = Me.ContextMenu
        Me.CountryGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CountryGrid.Location = New System.Drawing.Point(0, 0)
        Me.CountryGrid.Name = "CountryList"
        Me.CountryGrid.Size = New System.Drawing.Size(667, 482)
        Me.CountryGrid.TabIndex = 0
        Me.CountryGrid.AllowDrop = True
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMenuItem, Me.FirstSeparator, Me.OpenMenuItem, Me.SecondSeparator, Me.PrintMenuItem, Me.SelectAllMenuItem, Me.ThirdSeparator, Me.DeleteMenuItem})
        '
        'NewMenuItem
        '
        Me.NewMenuItem.Name = "cmiNew"
        Me.NewMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NewMenuItem.Text = "New Country"
        '
        'FirstSeparator
        '
        Me.FirstSeparator.Name = "ToolStripMenuItem0"
        Me.FirstSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "cmiOpen"
        Me.OpenMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenMenuItem.Text = "Country"
        '
        'SecondSeparator
        '
        Me.SecondSeparator.Name = "ToolStripMenuItem1"
        Me.SecondSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Image = CType(Resources2.GetBitmap46(), System.Drawing.Image)
        Me.PrintMenuItem.Name = "cmiPrint"
        Me.PrintMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.PrintMenuItem.Text = "Print Preview"
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Name = "cmiSelectAll"
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SelectAllMenuItem.Text = "Select All"
        '
        'ThirdSeparator
        '
        Me.ThirdSeparator.Name = "ToolStripMenuItem2"
        Me.ThirdSeparator.Size = New System.Drawing.Size(177, 6)
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Image = CType(Resources2.GetBitmap10(), System.Drawing.Image)
        Me.DeleteMenuItem.Name = "cmiDelete"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeleteMenuItem.Text = "Delete Country"
        '
        'CountryListPane
        '
        Me.Controls.Add(Me.CountryGrid)
        Me.Name = "CountryListPane"
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CountryGrid As Common.OutlookGrid
    Friend WithEvents BlankHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents CodeHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents IsActiveHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents NameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ShortNameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirdSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
