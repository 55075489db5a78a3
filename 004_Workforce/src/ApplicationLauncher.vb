' Starts the Windows Forms application: checks for a single instance, hooks the UI-thread
' exception event, runs each startup task, then runs the main form and, once it closes, a final
' task. Each exception reported here goes to one routine that shows an error form, copies the
' exception text to the clipboard and acts on the user's choice.
Imports System.Runtime.InteropServices

Friend NotInheritable Class ApplicationLauncher
    <STAThread()>
    Public Shared Sub Main()
    Try
        Application.DoEvents()
        Application.EnableVisualStyles()
        Try
            Application.DoEvents()

            ' mutex lock 
            If (MainForm.AcquireSingleInstance()) Then
                ' A True result ends Main before the handler is hooked or any task runs.
                Return
            End If

            AddHandler Application.ThreadException, AddressOf Application_ThreadException

            Dim startupTasks As New StartupTaskList()
            For Each task As StartupTask In startupTasks
                task.Init()
                Application.DoEvents()
            Next

            Application.Run(New MainForm())
            Application.DoEvents()

            Dim finalTask As New EmptyStartupTask()
            finalTask.Init()
        Catch sehEx As SEHException
            ApplicationLauncher.Application_ThreadException(sehEx)
        End Try
    Catch e As Exception
        ' Any exception other than SEHException is reported, except a cancelled sign-in, then the process ends.
        Application.DoEvents()
        If Not TypeOf e Is ValidationException Then ApplicationLauncher.Application_ThreadException(Nothing, New Threading.ThreadExceptionEventArgs(e))
        End
    End Try

    End Sub

    Public Shared Sub Application_ThreadException(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        ' Exception Window
        Dim eventWindow As New ErrorReportForm(e.Exception)
        Dim dr As DialogResult = eventWindow.ShowDialog()
        eventWindow.Dispose()

        ' The text is copied whatever the user chose, so it can be pasted into the support mail.
        System.Windows.Forms.Clipboard.SetText(e.Exception.ToString(), TextDataFormat.UnicodeText)

        ' Check response
        Select Case dr

            Case DialogResult.Ignore
                ' Ignore

            Case DialogResult.Abort

                Application.Exit()

            Case DialogResult.Yes
                Process.Start("mailto:support@vendor.example?Subject=Exception%20Text&Body=Paste Exception here.")

        End Select

    End Sub

    Public Shared Sub Application_ThreadException(ByVal e As SEHException)

        ' Reports the inner exception when there is one, otherwise the SEHException itself.
        Application_ThreadException(Nothing, New Threading.ThreadExceptionEventArgs(If(e.InnerException, e)))
    End Sub
End Class
