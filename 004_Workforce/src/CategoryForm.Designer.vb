<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategoryForm
    Inherits RecordFormBase

    Friend WithEvents CategoryView As CategoryEditorView

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CategoryForm))
        Me.CategoryView = New CategoryEditorView
        Me.SuspendLayout()
        '
        'CategoryView1
        '
        Me.CategoryView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CategoryView.Name = "CategoryView1"
        Me.CategoryView.TabIndex = 0
        Me.CategoryView.IsValid = False
        '
        'CategoryForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "CategoryForm"
        Me.Controls.Add(Me.CategoryView)
        Me.Text = "CategoryForm"
        Me.Controls.SetChildIndex(Me.CategoryView, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
