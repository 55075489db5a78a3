<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentListPane
    Inherits Framework.Gui.BaseListPane

    Friend WithEvents DocumentList As Common.OutlookGrid
    Friend WithEvents BlankHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents CommentsHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DateStampHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ExpirationDateHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileURLHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents IsValidHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents IsVoidHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents NameHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumberHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiDelete As System.Windows.Forms.ToolStripMenuItem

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DocumentListPane))
        Me.DocumentList = New Common.OutlookGrid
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
        'DocumentList
        '
        Me.DocumentList.ContextMenuStrip = Me.ContextMenu1
        Me.DocumentList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DocumentList.Location = New System.Drawing.Point(0, 0)
        Me.DocumentList.Name = "DocumentList"
        Me.DocumentList.Size = New System.Drawing.Size(667, 482)
        Me.DocumentList.TabIndex = 0
        Me.DocumentList.AllowDrop = True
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
        Me.cmiOpen.Text = "&Open"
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
        Me.cmiPrint.Text = "&Print"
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
        Me.cmiDelete.Image = Resources2.GetBitmap10()
        Me.cmiDelete.Name = "cmiDelete"
        Me.cmiDelete.Size = New System.Drawing.Size(180, 22)
        Me.cmiDelete.Text = "&Delete"
        '
        'DocumentListNew
        '
        Me.Controls.Add(Me.DocumentList)
        Me.Name = "DocumentListNew"
        Me.ContextMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
