Partial Class NoticeForm
    ''' <summary>
    ''' Any construction error is ignored, leaving the notice without its title or size.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Try

            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.

        Catch ex As Exception

        End Try

    End Sub

    Private Sub NoticeForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


End Class
