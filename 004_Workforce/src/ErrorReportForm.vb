' Shows an exception's text and offers ways to pass a report of it to support: copying it to the
' clipboard, opening a help page, starting a mail program found in the registry, or composing a
' mailto link. The exception given to the constructor is the state shared by these paths;
' BuildReport reads it, and the text box filled from it supplies the mail body. Each outgoing
' action calls CopyReportToClipboard first, so the report is already on the clipboard when the
' browser or mail program opens.
Imports Microsoft.Win32

Partial Friend NotInheritable Class ErrorReportForm
    Inherits System.Windows.Forms.Form

#Region " Variable Definitions "

    ''' <summary>
    ''' Set once in the constructor and read by BuildReport, so the form expects a non-null
    ''' exception.
    ''' </summary>
    Dim _exception As System.Exception

#End Region

#Region " Constructor "

    Public Sub New(ByVal e As System.Exception)
        MyBase.New()
        _exception = e

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Must follow InitializeComponent, which creates the text box; this text, not
        ' BuildReport's output, is what ReportButton_Click later mails.
        txtException.Text = e.ToString
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' The environment block is added only when chkVersion is ticked, followed by a header and the
    ''' full exception text; any failure while gathering gives an empty string rather than a partial
    ''' report. A working set of 2,097,152 bytes shows as 2048 kb, and "/" is floating division, so
    ''' sizes that are not whole kilobytes show decimals.
    ''' </summary>
    Public Function BuildReport() As String
        Dim tmp As String
        Dim aver As Version
        Dim aex As Exception

        Try
            tmp = String.Empty
            If Me.chkVersion.Checked = True Then
                'get runtime version
                tmp = "Application Version: " & Environment.Version.ToString & Environment.NewLine

                'get OS version
                tmp = tmp & "Operating System: " & Environment.OSVersion.ToString & Environment.NewLine

                'get system boot mode
                tmp = tmp & "System Boot Mode: " & CStr(SystemInformation.BootMode) & Environment.NewLine.ToString

                'get working set
                tmp = tmp & "Allocated Memory: " & (Environment.WorkingSet / 1024) & " kb" & Environment.NewLine & Environment.NewLine

                'add the entry assembly version
                aver = System.Reflection.Assembly.GetEntryAssembly().GetName().Version
                tmp = tmp & "Assembly:  " & aver.Major & "." & aver.Minor & "." & aver.Build & "." & aver.Revision & Environment.NewLine
            End If
            'add the exceptions callstack
            tmp = tmp & "The Current CallStack:" & Environment.NewLine

            'get the exceptions details
            tmp = tmp & _exception.ToString

            'return the system information
            Return tmp
        Catch aex
            'error trying to get the system information - just return an empty string
            Return String.Empty
        End Try

    End Function

    Public Sub CopyReportToClipboard()
        ' chkSystem decides whether anything is copied at all, while chkVersion only decides what
        ' the report contains.
        If Me.chkSystem.Checked Then
            System.Windows.Forms.Clipboard.SetText(BuildReport(), Windows.Forms.TextDataFormat.UnicodeText)
        End If
    End Sub

    Public Sub OpenHelpLink(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CopyReportToClipboard()
        System.Diagnostics.Process.Start("https://support.example/")
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the form when it was shown modally, handing Ignore back to the
    ''' caller.
    ''' </summary>
    Public Sub OnIgnoreClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CopyReportToClipboard()
        Me.DialogResult = DialogResult.Ignore
    End Sub

#End Region

#Region " Event Handlers "

    Private Sub ErrorReportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Appends the product name to the designer caption; failures are swallowed so loading
            ' never stops here.
            Me.Text = Me.Text & Application.ProductName
            Me.VersionLabel.Text = Application.ProductVersion
        Catch Ex As Exception
        End Try
    End Sub

    Private Sub DismissButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DismissButton.Click
        'user clicked Quit
        Me.Close()
    End Sub

    Private Sub btnSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSystem.Click
        LaunchSystemTool()
    End Sub

#End Region

#Region " Common Functions "

    ''' <summary>
    ''' The two registry lookups run in order, and the first one that gives a non-empty path wins.
    ''' An existing file is started without waiting and the method returns; otherwise a message
    ''' naming the lookup result is shown. If neither lookup finds anything, regKey stays empty and
    ''' the label "None" is shown.
    ''' </summary>
    Public Sub LaunchSystemTool()
        Dim strMailClient As String
        Dim regKey As String = String.Empty

        Try
            'look up the path of the tool in the registry
            If CheckRegistryKey("SOFTWARE\Clients\Mail\Microsoft Outlook", "DllPathEx", regKey) = True Then
                strMailClient = "Outlook"
            ElseIf CheckRegistryKey("SOFTWARE\Clients\Mail\Outlook Express", "", regKey) = True Then
                strMailClient = "Outlook Express"
            Else
                strMailClient = "None"
            End If
            If regKey.Length > 0 Then
                If System.IO.File.Exists(regKey) = True Then
                    'file exists
                    Shell(regKey, AppWinStyle.NormalFocus, False, -1)
                    Exit Sub
                End If
                'file not found
                strMailClient = "Notepad can not view exception text"
            End If

            MessageBox.Show("In order for the technical support team to best help you with your problem, we need you to send " & _
             "them the problem description window we are opening for you. Please close the problem description window " & _
             "when you are done sending us this information. (" & strMailClient & ")", _
             "We need your help!", _
             MessageBoxButtons.OK)
        Catch ex As System.Exception
            System.Console.WriteLine("Error checking for default client: " & ex.Message.ToString)
            MessageBox.Show("The error report could not be sent. You can manually send a report by contacting technical support for your application.", _
            "Automatic error report failure", _
            MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' An empty value name reads the key's default value. If the subkey is missing, OpenSubKey
    ''' returns Nothing and the GetValue call throws; that error is caught, leaving sTargetDir
    ''' unchanged.
    ''' </summary>
    Private Function CheckRegistryKey(ByVal sSubKey As String, ByVal sValue As String, ByRef sTargetDir As String) As Boolean
        'get local machine values
        Dim LKM As RegistryKey = Registry.LocalMachine
        Try
            Using LSubKey As RegistryKey = LKM.OpenSubKey(sSubKey)
                sTargetDir = LSubKey.GetValue(sValue, String.Empty).ToString
            End Using
        Catch ex As System.Exception
            Console.WriteLine("Error obtaining registry information: " & ex.Message.ToString)
        End Try
        ' The result depends only on sTargetDir's length, so the caller must pass in an empty
        ' string for a failed lookup to return False.
        If sTargetDir.Length > 0 Then Return True
        Return False
    End Function

    Private Sub ReportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportButton.Click
        Try
            CopyReportToClipboard()
            ' The mail body is the trimmed text box contents, which always hold the exception text
            ' regardless of the checkboxes.
            SendUrlToDefaultMailClient("support@company.example", Application.ProductName & " - Fehlerbericht", txtException.Text.Trim())
            Throw New AlertException()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds a mailto URI in which the subject and body are passed through Uri.EscapeDataString,
    ''' so spaces become %20 and reserved characters cannot break the query. Process.Start then
    ''' hands the URI to the system's registered mail handler.
    ''' </summary>
    Private Sub SendUrlToDefaultMailClient(ByVal mailTo As String, ByVal mailSubject As String, ByVal mailBody As String)
        Try
            ' An empty address stops here, before any URI is built or started.
            If mailTo.Length <= 0 Then
                MsgBox("No search argument specified.", MsgBoxStyle.OkOnly, "Google Query")
                Exit Sub
            End If

            Dim str As String = mailTo
            str = "mailto:" + str
            If mailSubject.Length > 0 Then str = str + "?subject=" + Uri.EscapeDataString(mailSubject)
            ' With no subject, this adds "?" so that the body starts the query.
            str += CStr(IIf(mailSubject.Length <= 0, "?", " &"))
            str = str + "body=" + Uri.EscapeDataString(mailBody)
            'open mailto url
            System.Diagnostics.Process.Start(str)
        Catch
            MessageBox.Show("The error report could not be sent. You can manually send a report by contacting technical support for your application.", _
            "Automatic error report failure", _
            MessageBoxButtons.OK)
        End Try
    End Sub

#End Region
End Class
