<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WageTypeListPane
    Inherits Framework.Gui.BaseListPane

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents WageTypeList As Common.OutlookGrid
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiDelete As System.Windows.Forms.ToolStripMenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WageTypeListPane))
        Me.WageTypeList = New Common.OutlookGrid
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiNew = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem0 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.cmiSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmiDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WageTypeList
        '
        Me.WageTypeList.ContextMenuStrip = Me.ContextMenu1
        Me.WageTypeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WageTypeList.Location = New System.Drawing.Point(0, 0)
        Me.WageTypeList.Name = "WageTypeList"
        Me.WageTypeList.Size = New System.Drawing.Size(667, 482)
        Me.WageTypeList.TabIndex = 0
        Me.WageTypeList.AllowDrop = True
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiNew, Me.ToolStripMenuItem0, Me.cmiOpen, Me.ToolStripMenuItem1, Me.cmiPrint, Me.cmiSelectAll, Me.ToolStripMenuItem2, Me.cmiDelete})
        '
        'cmiNew
        '
        Me.cmiNew.Name = "cmiNew"
        Me.cmiNew.Size = New System.Drawing.Size(180, 22)
        Me.cmiNew.Text = "New Item"
        '
        'ToolStripMenuItem0
        '
        Me.ToolStripMenuItem0.Name = "ToolStripMenuItem0"
        Me.ToolStripMenuItem0.Size = New System.Drawing.Size(177, 6)
        '
        'cmiOpen
        '
        Me.cmiOpen.Name = "cmiOpen"
        Me.cmiOpen.Size = New System.Drawing.Size(180, 22)
        Me.cmiOpen.Text = "&Open Selection"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'cmiPrint
        '
        Me.cmiPrint.Image = Resources2.GetBitmap46()
        Me.cmiPrint.Name = "cmiPrint"
        Me.cmiPrint.Size = New System.Drawing.Size(180, 22)
        Me.cmiPrint.Text = "&Print Selection"
        '
        'cmiSelectAll
        '
        Me.cmiSelectAll.Name = "cmiSelectAll"
        Me.cmiSelectAll.Size = New System.Drawing.Size(180, 22)
        Me.cmiSelectAll.Text = "Select All"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
        '
        'cmiDelete
        '
        Me.cmiDelete.Image = Resources2.GetBitmap10()
        Me.cmiDelete.Name = "cmiDelete"
        Me.cmiDelete.Size = New System.Drawing.Size(180, 22)
        Me.cmiDelete.Text = "Delete Selection"
        '
        'WageTypeListPane
        '
        Me.Controls.Add(Me.WageTypeList)
        Me.Name = "WageTypeList"
        Me.ContextMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
