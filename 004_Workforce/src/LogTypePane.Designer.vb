Partial Class LogTypePane
  Inherits Framework.Gui.BaseListPane

  Friend WithEvents LogTypeList As Common.OutlookGrid
  Friend WithEvents BlankHeader As System.Windows.Forms.ColumnHeader
  Friend WithEvents NameHeader As System.Windows.Forms.ColumnHeader
  Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents NewMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SeparatorAfterNew As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents OpenMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SeparatorAfterOpen As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents PrintMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SeparatorAfterSelectAll As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem

  'UserControl overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  ' NOTE: The following procedure is required by the Windows Form Designer
  ' It can be modified using the Windows Form Designer.  
  ' Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogTypePane))
    Me.LogTypeList = New Common.OutlookGrid
    Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.NewMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.SeparatorAfterNew = New System.Windows.Forms.ToolStripSeparator
    Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.SeparatorAfterOpen = New System.Windows.Forms.ToolStripSeparator
    Me.PrintMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.SeparatorAfterSelectAll = New System.Windows.Forms.ToolStripSeparator
    Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem
    Me.ContextMenu1.SuspendLayout()
    Me.SuspendLayout()
    ' 
    ' LogTypeList
    ' 
    Me.LogTypeList.ContextMenuStrip = Me.ContextMenu1
    Me.LogTypeList.Dock = System.Windows.Forms.DockStyle.Fill
    Me.LogTypeList.Location = New System.Drawing.Point(0, 0)
    Me.LogTypeList.Name = "LogTypeList"
    Me.LogTypeList.Size = New System.Drawing.Size(667, 482)
    Me.LogTypeList.TabIndex = 0
    Me.LogTypeList.AllowDrop = True
    ' 
    ' ContextMenu1
    ' 
    Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMenuItem, Me.SeparatorAfterNew, Me.OpenMenuItem, Me.SeparatorAfterOpen, Me.PrintMenuItem, Me.SelectAllMenuItem, Me.SeparatorAfterSelectAll, Me.DeleteMenuItem})
    ' 
    ' NewMenuItem
    ' 
    Me.NewMenuItem.Name = "cmiNew"
    Me.NewMenuItem.Size = New System.Drawing.Size(180, 22)
    Me.NewMenuItem.Text = "New Item..."
    ' 
    ' SeparatorAfterNew
    ' 
    Me.SeparatorAfterNew.Name = "ToolStripMenuItem0"
    Me.SeparatorAfterNew.Size = New System.Drawing.Size(177, 6)
    ' 
    ' OpenMenuItem
    ' 
    Me.OpenMenuItem.Name = "cmiOpen"
    Me.OpenMenuItem.Size = New System.Drawing.Size(180, 22)
    Me.OpenMenuItem.Text = "Open..."
    ' 
    ' SeparatorAfterOpen
    ' 
    Me.SeparatorAfterOpen.Name = "ToolStripMenuItem1"
    Me.SeparatorAfterOpen.Size = New System.Drawing.Size(177, 6)
    ' 
    ' PrintMenuItem
    ' 
    Me.PrintMenuItem.Image = Resources2.GetBitmap46()
    Me.PrintMenuItem.Name = "cmiPrint"
    Me.PrintMenuItem.Size = New System.Drawing.Size(180, 22)
    Me.PrintMenuItem.Text = "Print..."
    ' 
    ' SelectAllMenuItem
    ' 
    Me.SelectAllMenuItem.Name = "cmiSelectAll"
    Me.SelectAllMenuItem.Size = New System.Drawing.Size(180, 22)
    Me.SelectAllMenuItem.Text = "Select All"
    ' 
    ' SeparatorAfterSelectAll
    ' 
    Me.SeparatorAfterSelectAll.Name = "ToolStripMenuItem2"
    Me.SeparatorAfterSelectAll.Size = New System.Drawing.Size(177, 6)
    ' 
    ' DeleteMenuItem
    ' 
    Me.DeleteMenuItem.Image = Resources2.GetBitmap10()
    Me.DeleteMenuItem.Name = "cmiDelete"
    Me.DeleteMenuItem.Size = New System.Drawing.Size(180, 22)
    Me.DeleteMenuItem.Text = "Delete..."
    ' 
    ' LogTypePane
    ' 
    Me.Controls.Add(Me.LogTypeList)
    Me.Name = "LogTypeConfigure"
    Me.ContextMenu1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub


End Class
