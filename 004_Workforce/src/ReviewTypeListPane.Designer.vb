<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReviewTypeListPane
    Inherits Framework.Gui.BaseListPane

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ReviewTypeList As Common.OutlookGrid
    Friend WithEvents BlankHeader As System.Windows.Forms.ColumnHeader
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

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReviewTypeListPane))
        Me.ReviewTypeList = New Common.OutlookGrid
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
        'ReviewTypeList
        '
        Me.ReviewTypeList.ContextMenuStrip = Me.ContextMenu1
        Me.ReviewTypeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReviewTypeList.Location = New System.Drawing.Point(0, 0)
        Me.ReviewTypeList.Name = "ReviewTypeList"
        Me.ReviewTypeList.Size = New System.Drawing.Size(667, 482)
        Me.ReviewTypeList.TabIndex = 0
        Me.ReviewTypeList.AllowDrop = True
        '
        'ContextMenu1
        '
        Me.ContextMenu1.Items.Add(Me.cmiNew)
        Me.ContextMenu1.Items.Add(Me.ToolStripMenuItem0)
        Me.ContextMenu1.Items.Add(Me.cmiOpen)
        Me.ContextMenu1.Items.Add(Me.ToolStripMenuItem1)
        Me.ContextMenu1.Items.Add(Me.cmiPrint)
        Me.ContextMenu1.Items.Add(Me.cmiSelectAll)
        Me.ContextMenu1.Items.Add(Me.ToolStripMenuItem2)
        Me.ContextMenu1.Items.Add(Me.cmiDelete)
        '
        'cmiNew
        '
        Me.cmiNew.Name = "cmiNew"
        Me.cmiNew.Size = New System.Drawing.Size(180, 22)
        Me.cmiNew.Text = "&New..."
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
        Me.cmiOpen.Text = "&Open..."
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
        Me.cmiPrint.Text = "&Print..."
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
        'ReviewTypeListPane
        '
        Me.Controls.Add(Me.ReviewTypeList)
        Me.Name = "ReviewTypeListPane"
        Me.ContextMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
