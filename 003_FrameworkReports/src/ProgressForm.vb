' Shows a progress window whose label text is replaced by each ShowStatus call, which can also
' show the same text first in a modal ErrorDialog. Pressing Escape only sets a cancel flag:
' callers poll it through IsCancelRequested, and the next ShowStatus call closes the form. Any
' exception raised while updating is discarded. On load, the version label joins the text before
' the first dot of the product name with the product version, so "Reports.Main" gives "Reports".
Partial Public NotInheritable Class ProgressForm

    Public Sub New(ByVal s As String)
        InitializeComponent()
        Me.Text = "GalvivelWorkforce " + s
    End Sub

    Private _Abort As Boolean

    Public Function IsCancelRequested() As Boolean
        Return _Abort
    End Function

    Public Sub ShowStatus(ByVal text As String, ByVal wantInfo As Boolean)
        Try
            Me.lblProgress.Text = text
            If wantInfo Then
                Using info As New ErrorDialog(text)
                    info.BringToFront()
                    info.ShowDialog()
                End Using
            End If
            Me.Invalidate()
            Me.BringToFront()
            If _Abort Then
                Me.Close()
            End If
        Catch ex As Exception
            ' pass
        End Try
    End Sub

    Private Sub SplashScreen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            _Abort = True
        End If
    End Sub

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BringToFront()
        Me.VersionLabel.Text = "Email Experiment " + _
        Application.ProductName.Split(New Char() {"."c})(0) + " Series: " + _
        Application.ProductVersion
    End Sub

End Class
