' Defines the tasks run at application startup, each overriding Execute from the StartupTask base.
' StartupTaskList sets the default sequence: close the splash notice, build the database
' connection string from saved settings, then run the login command. DatabaseConfigTask reports
' its failures in a message box instead of throwing.
Imports DevComponents.DotNetBar
Imports Framework
Imports Framework.Forms
Imports System.Collections.Generic
Imports Common.Business
Imports Database

Friend MustInherit Class StartupTask
    Inherits IEventListener
    Public Sub New()
    End Sub
End Class

Friend Class StartupTaskList
    Inherits List(Of StartupTask)
    ''' <summary>
    ''' Order matters here, because the connection string is set before LoginTask runs cmdLogin. An
    ''' exception while the list is being filled is swallowed, which leaves only the tasks added
    ''' before it.
    ''' </summary>
    Public Sub New()
        Try
            Add(New HideSplashTask)
            Add(New DatabaseConfigTask)
            Add(New LoginTask)
        Catch ex As Exception

        End Try
    End Sub
End Class

Friend Class DefaultStartupTask
    Inherits StartupTask
    Friend Sub New()
    End Sub
End Class

Friend Class DatabaseConfigTask
    Inherits StartupTask

    Public Overrides Sub Execute()
        Try

            ' A folder stored with "\" separators is looked for with this system's separator.
            Dim datadir As String = SettingsAccess.GetSettings().DataDirectory.Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.Directory.Exists(datadir) Then
                ' A missing folder is replaced by the default from PathUtilities and saved, so
                ' later runs use it.
                SettingsAccess.GetSettings().DataDirectory = PathUtilities.GetDataDirectory()
                SettingsAccess.GetSettings().Save()
            End If

            ' The paths are joined by plain concatenation, so DataDirectory must end with a
            ' separator: the folder "C:\Data\" and the name "hr.mdb" give "C:\Data\hr.mdb".
            Dim db As String = SettingsAccess.GetSettings().DataDirectory & SettingsAccess.GetSettings().DatabaseName
            Dim xml As String = SettingsAccess.GetSettings().DataDirectory & SettingsAccess.GetSettings().DataGroupFile

            Dim connstr As String = String.Empty
            connstr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & db & ";XML File Name=" & xml & ";"
            Database.AccessDb.ConnectionString = connstr
        Catch ax As Exception
            ' After a failure, the message is shown and AccessDb.ConnectionString keeps its
            ' previous value.
            MessageBox.Show(ax.Message, "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
End Class

Friend Class HideSplashTask
    Inherits StartupTask
    Public Overrides Sub Execute()
        Dim frm As NoticeForm = Nothing
        ' Only the first open NoticeForm is closed, and with none open the task does nothing.
        For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            If TypeOf f Is NoticeForm Then
                frm = DirectCast(f, NoticeForm)
                Exit For
            End If
        Next
        If frm Is Nothing Then Return
        frm.Hide()
        frm.Close()

    End Sub
End Class

Friend Class EmptyStartupTask
    Inherits StartupTask

    Public Overrides Sub Execute()
        Try
        Catch ex As Exception
            Throw New AlertException
        End Try
    End Sub
End Class

Friend Class ExitApplicationTask
    Inherits StartupTask

    Friend Sub New()
    End Sub

    Public Overrides Sub Execute()
        Try
            ' Application.Exit asks the message loops to end and closes the forms, rather than
            ' ending the process at once.
            System.Windows.Forms.Application.Exit()
        Catch ex As Exception

        End Try
    End Sub
End Class
Friend Class ExitApplicationFallbackTask
    Inherits StartupTask

    Friend Sub New()
    End Sub

    Public Overrides Sub Execute()
        Try
            System.Windows.Forms.Application.Exit()

        Catch ex As Exception
        End Try
    End Sub
End Class

Friend Class LoginTask
    Inherits StartupTask
    Public Overrides Sub Execute()
        ' Login is handed over entirely to the File menu's login command.
        Dim cmd As Workforce.Commands.FileMenu.cmdLogin = New Workforce.Commands.FileMenu.cmdLogin()
        cmd.Execute()
    End Sub
End Class
