<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class PlanListPane
    Inherits Framework.Gui.BaseListPane

#Region "Interface - Generated Methods"

    Friend WithEvents PlanList As Common.OutlookGrid
    Friend WithEvents BlankHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents DateStampHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents EligibilityDateHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ProbabilityHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents RiskHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmiNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmiSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmiDelete As System.Windows.Forms.ToolStripMenuItem

#End Region 'Interface - Generated Methods 

#Region "Private Declarations"
    Private components As System.ComponentModel.IContainer 'Required for Windows.Forms Class Composition Designer support
#End Region 'Private Declarations 

#Region "Dispose"

    'Dispose overrides Dispose to clean up the Control's Component list
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region 'Dispose 

#Region "Private Methods"

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it 
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PlanListPane))
        Me.PlanList = New Common.OutlookGrid()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmiNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem0 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmiOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmiPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmiSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmiDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PlanList
        '
        Me.PlanList.ContextMenuStrip = Me.ContextMenu1
        Me.PlanList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlanList.Location = New System.Drawing.Point(0, 0)
        Me.PlanList.Name = StringTable.GetString(-2086228971)
        Me.PlanList.Size = New System.Drawing.Size(667, 482)
        Me.PlanList.TabIndex = 0
        Me.PlanList.AllowDrop = True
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
        Me.cmiNew.Name = StringTable.GetString(-2086230138)
        Me.cmiNew.Size = New System.Drawing.Size(180, 22)
        Me.cmiNew.Text = StringTable.GetString(-2086230133)
        '
        'ToolStripMenuItem0
        '
        Me.ToolStripMenuItem0.Name = StringTable.GetString(-2086230408)
        Me.ToolStripMenuItem0.Size = New System.Drawing.Size(177, 6)
        '
        'cmiOpen
        '
        Me.cmiOpen.Name = StringTable.GetString(-2086230447)
        Me.cmiOpen.Size = New System.Drawing.Size(180, 22)
        Me.cmiOpen.Text = StringTable.GetString(-2086211116)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = StringTable.GetString(-2086230457)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        '
        'cmiPrint
        '
        Me.cmiPrint.Image = Resources2.GetBitmap46()
        Me.cmiPrint.Name = StringTable.GetString(-2086230472)
        Me.cmiPrint.Size = New System.Drawing.Size(180, 22)
        Me.cmiPrint.Text = StringTable.GetString(-2086230481)
        '
        'cmiSelectAll
        '
        Me.cmiSelectAll.Name = StringTable.GetString(-2086230498)
        Me.cmiSelectAll.Size = New System.Drawing.Size(180, 22)
        Me.cmiSelectAll.Text = StringTable.GetString(-2086230519)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = StringTable.GetString(-2086230278)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
        '
        'cmiDelete
        '
        Me.cmiDelete.Image = Resources2.GetBitmap10()
        Me.cmiDelete.Name = StringTable.GetString(-2086230317)
        Me.cmiDelete.Size = New System.Drawing.Size(180, 22)
        Me.cmiDelete.Text = StringTable.GetString(-2086209505)
        '
        'PlanListPane
        '
        Me.Controls.Add(Me.PlanList)
        Me.Name = StringTable.GetString(-2086228988)
        Me.ContextMenu1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

#End Region 'Private Methods 

End Class
