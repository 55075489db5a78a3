<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseListPane
    Inherits MDIControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseListPane))
        Me.SuspendLayout()
        '
        'BaseListPane
        '
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Name = "BaseListPane"
        Me.Size = New System.Drawing.Size(667, 482)
        Me.ResumeLayout(False)

    End Sub

End Class
