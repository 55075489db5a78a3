<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RecordFormBase
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CommandBar = New System.Windows.Forms.ToolStrip
        Me.SaveAndCloseButton = New System.Windows.Forms.ToolStripButton
        Me.SaveAndRefreshButton = New System.Windows.Forms.ToolStripButton
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator
        Me.NewButton = New System.Windows.Forms.ToolStripButton
        Me.DeleteButton = New System.Windows.Forms.ToolStripButton
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator
        Me.PreviousButton = New System.Windows.Forms.ToolStripButton
        Me.NextButton = New System.Windows.Forms.ToolStripButton
        Me.Separator3 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintButton = New System.Windows.Forms.ToolStripButton
        Me.ExportButton = New System.Windows.Forms.ToolStripButton
        Me.Separator4 = New System.Windows.Forms.ToolStripSeparator
        Me.CutButton = New System.Windows.Forms.ToolStripButton
        Me.CopyButton = New System.Windows.Forms.ToolStripButton
        Me.PasteButton = New System.Windows.Forms.ToolStripButton
        Me.UndoButton = New System.Windows.Forms.ToolStripButton
        Me.Separator5 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseButton = New System.Windows.Forms.ToolStripButton
        Me.CommandBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'CommandBar
        '
        Me.CommandBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.CommandBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAndCloseButton, Me.SaveAndRefreshButton, Me.Separator1, Me.NewButton, Me.DeleteButton, Me.Separator2, Me.PreviousButton, Me.NextButton, Me.Separator3, Me.PrintButton, Me.ExportButton, Me.Separator4, Me.CutButton, Me.CopyButton, Me.PasteButton, Me.UndoButton, Me.Separator5, Me.CloseButton})
        Me.CommandBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.CommandBar.Location = New System.Drawing.Point(0, 0)
        Me.CommandBar.Name = "CommandBar"
        Me.CommandBar.Size = New System.Drawing.Size(700, 25)
        Me.CommandBar.TabIndex = 1
        '
        'SaveAndCloseButton
        '
        Me.SaveAndCloseButton.Name = "SaveAndCloseButton"
        Me.SaveAndCloseButton.Text = "Save && Close"
        '
        'SaveAndRefreshButton
        '
        Me.SaveAndRefreshButton.Name = "SaveAndRefreshButton"
        Me.SaveAndRefreshButton.Text = "Save && Refresh"
        '
        'NewButton
        '
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Text = "New"
        '
        'DeleteButton
        '
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Text = "Delete"
        '
        'PreviousButton
        '
        Me.PreviousButton.Name = "PreviousButton"
        Me.PreviousButton.Text = "Previous"
        '
        'NextButton
        '
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Text = "Next"
        '
        'PrintButton
        '
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Text = "Print"
        '
        'ExportButton
        '
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Text = "Export"
        '
        'CutButton
        '
        Me.CutButton.Name = "CutButton"
        Me.CutButton.Text = "Cut"
        '
        'CopyButton
        '
        Me.CopyButton.Name = "CopyButton"
        Me.CopyButton.Text = "Copy"
        '
        'PasteButton
        '
        Me.PasteButton.Name = "PasteButton"
        Me.PasteButton.Text = "Paste"
        '
        'UndoButton
        '
        Me.UndoButton.Name = "UndoButton"
        Me.UndoButton.Text = "Undo"
        '
        'CloseButton
        '
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Text = "Close"
        '
        'RecordFormBase
        '
        Me.ClientSize = New System.Drawing.Size(700, 540)
        Me.Controls.Add(Me.CommandBar)
        Me.Name = "RecordFormBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.CommandBar.ResumeLayout(False)
        Me.CommandBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CommandBar As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveAndCloseButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveAndRefreshButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreviousButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents NextButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CopyButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PasteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents UndoButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseButton As System.Windows.Forms.ToolStripButton
End Class
