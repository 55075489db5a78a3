' Shows how many days a license has left in a label and a progress bar, and returns the unlock key
' the user typed.
Imports System.Windows.Forms
Imports Manco.Licensing

Friend NotInheritable Partial Class UnlockForm
    Dim currentLicense As License

    Public Function GetUnlockKey() As String
        Return txtUnlockKey.Text
    End Function

    Public Sub LoadLicense(ByVal license As License)

        currentLicense = license

        DaysLeftLabel.Text = String.Format("{0}", currentLicense.DaysLeft.Days)
        DaysProgressBar.Maximum = 15 'This is hard coded value but in this oversion
        ' The value must lie between the bar's Minimum and 15, or ProgressBar throws
        ' ArgumentOutOfRangeException.
        DaysProgressBar.Value = currentLicense.DaysLeft.Days

    End Sub

End Class
