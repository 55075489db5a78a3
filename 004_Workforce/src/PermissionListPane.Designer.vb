<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class PermissionListPane
    Inherits Framework.Gui.BaseListPane

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PermissionListPane))
        Me.PermissionList = New Common.OutlookGrid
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
        'PermissionList
        '
        Me.PermissionList.ContextMenuStrip = Me.ContextMenu1
        Me.PermissionList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PermissionList.Location = New System.Drawing.Point(0, 0)
        Me.PermissionList.Name = "PermissionList"
        Me.PermissionList.Size = New System.Drawing.Size(667, 482)
        Me.PermissionList.TabIndex = 0
        Me.PermissionList.AllowDrop = True
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmiNew, Me.ToolStripMenuItem0, Me.cmiOpen, Me.ToolStripMenuItem1, Me.cmiPrint, Me.cmiSelectAll, Me.ToolStripMenuItem2, Me.cmiDelete})
        '
        'cmiNew
        '
        Me.cmiNew.Name = "cmiNew"
        Me.cmiNew.Size = New System.Drawing.Size(180, 22)
        Me.cmiNew.Text = "&New"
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
        Me.cmiOpen.Text = "&Open Permission(s)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'cmiPrint
        '
        Me.cmiPrint.Image = CType(Resources2.GetBitmap46(), System.Drawing.Image)
        Me.cmiPrint.Name = "cmiPrint"
        Me.cmiPrint.Size = New System.Drawing.Size(180, 22)
        Me.cmiPrint.Text = "&Print List"
        '
        'cmiSelectAll
        '
        Me.cmiSelectAll.Name = "cmiSelectAll"
        Me.cmiSelectAll.Size = New System.Drawing.Size(180, 22)
        Me.cmiSelectAll.Text = "Select &All"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
        '
        'cmiDelete
        '
        Me.cmiDelete.Image = CType(Resources2.GetBitmap10(), System.Drawing.Image)
        Me.cmiDelete.Name = "cmiDelete"
        Me.cmiDelete.Size = New System.Drawing.Size(180, 22)
        Me.cmiDelete.Text = "&Delete"
        '
        'PermissionPane
        '
        Me.Controls.Add(Me.PermissionList)
        Me.Name = "PermissionPane"
        Me.ContextMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PermissionList As Common.OutlookGrid
    Friend WithEvents BlankHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AllowCreateHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AllowDeleteHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AllowReportsHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AllowRetrieveHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AllowUpdateHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents NameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiDelete As System.Windows.Forms.ToolStripMenuItem
End Class
