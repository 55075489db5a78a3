<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VeteranTypeListPane
    Inherits Framework.Gui.BaseListPane


    Friend WithEvents VeteranTypeList As Common.OutlookGrid
    Friend WithEvents BlankHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents NameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CmiNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmiPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmiSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmiDelete As System.Windows.Forms.ToolStripMenuItem

    'The pane overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VeteranTypeListPane))
        Me.VeteranTypeList = New Common.OutlookGrid
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CmiNew = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem0 = New System.Windows.Forms.ToolStripSeparator
        Me.CmiOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.CmiPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.CmiSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.CmiDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'VeteranTypeList
        '
        Me.VeteranTypeList.ContextMenuStrip = Me.ContextMenu1
        Me.VeteranTypeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VeteranTypeList.Location = New System.Drawing.Point(0, 0)
        Me.VeteranTypeList.Name = "VeteranTypeList"
        Me.VeteranTypeList.Size = New System.Drawing.Size(667, 482)
        Me.VeteranTypeList.TabIndex = 0
        Me.VeteranTypeList.AllowDrop = True
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.Add(Me.CmiNew)
        Me.ContextMenu1.Items.Add(Me.ToolStripMenuItem0)
        Me.ContextMenu1.Items.Add(Me.CmiOpen)
        Me.ContextMenu1.Items.Add(Me.ToolStripMenuItem1)
        Me.ContextMenu1.Items.Add(Me.CmiPrint)
        Me.ContextMenu1.Items.Add(Me.CmiSelectAll)
        Me.ContextMenu1.Items.Add(Me.ToolStripMenuItem2)
        Me.ContextMenu1.Items.Add(Me.CmiDelete)
        '
        'cmiNew
        '
        Me.CmiNew.Name = "cmiNew"
        Me.CmiNew.Size = New System.Drawing.Size(180, 22)
        Me.CmiNew.Text = "New"
        '
        'ToolStripMenuItem0
        '
        Me.ToolStripMenuItem0.Name = "ToolStripMenuItem0"
        Me.ToolStripMenuItem0.Size = New System.Drawing.Size(177, 6)
        '
        'cmiOpen
        '
        Me.CmiOpen.Name = "cmiOpen"
        Me.CmiOpen.Size = New System.Drawing.Size(180, 22)
        Me.CmiOpen.Text = "Open"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'cmiPrint
        '
        Me.CmiPrint.Image = Resources2.GetBitmap46()
        Me.CmiPrint.Name = "cmiPrint"
        Me.CmiPrint.Size = New System.Drawing.Size(180, 22)
        Me.CmiPrint.Text = "Print..."
        '
        'cmiSelectAll
        '
        Me.CmiSelectAll.Name = "cmiSelectAll"
        Me.CmiSelectAll.Size = New System.Drawing.Size(180, 22)
        Me.CmiSelectAll.Text = "Select All"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
        '
        'cmiDelete
        '
        Me.CmiDelete.Image = Resources2.GetBitmap10()
        Me.CmiDelete.Name = "cmiDelete"
        Me.CmiDelete.Size = New System.Drawing.Size(180, 22)
        Me.CmiDelete.Text = "Delete"
        '
        'VeteranTypePane
        '
        Me.Controls.Add(Me.VeteranTypeList)
        Me.Name = "VeteranTypePane"
        Me.ContextMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
