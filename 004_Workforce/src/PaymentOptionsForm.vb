' Shows a payment options form that brings itself to the front on load and reports OK to its
' caller when the save button is clicked.
Partial Class PaymentOptionsForm
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " FORM LOAD "
    '-----------------------------------------------------------------------------
    ' FormLoad
    '-----------------------------------------------------------------------------
    ''' <summary>
    ''' Form Init
    ''' </summary>
    Private Sub FormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Refresh followed by DoEvents makes the form paint at once, before BringToFront
            ' raises it above other windows.
            Me.Refresh()
            Application.DoEvents()
            Me.BringToFront()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " BUTTON CLICK "

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.Hide()
            ' A caller that opened the form with ShowDialog gets this OK value back.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
        End Try


    End Sub
#End Region

    Private Delegate Sub VoidHandler()

End Class
