<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class CategoryTypeForm
    Inherits RecordFormBase

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    Friend WithEvents CategoryTypeView1 As CategoryTypeView
    Private components As System.ComponentModel.IContainer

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

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CategoryTypeForm))

        Me.CategoryTypeView1 = New CategoryTypeView
        Me.SuspendLayout()
        '
        'CategoryTypeView1
        '
        Me.CategoryTypeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CategoryTypeView1.Name = "CategoryTypeView1"
        Me.CategoryTypeView1.TabIndex = 0
        Me.CategoryTypeView1.IsValid = False
        '
        'CategoryTypeForm
        '
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "FrmCategoryTypeEditView"
        Me.Controls.Add(Me.CategoryTypeView1)
        Me.Text = "CategoryType"
        Me.Controls.SetChildIndex(Me.CategoryTypeView1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
