' An About dialog that, on load, fills its title bar and version label from the application's
' product name, version and company. Two click handlers open web pages with the shell's default
' handler and ignore any failure. The system-info button calls ShowSystemInfo, which uses
' ReadRegistryData to find MSInfo under HKEY_LOCAL_MACHINE, starts it if the file exists, and
' otherwise shows a message.
Imports Microsoft.Win32


Friend NotInheritable Class AboutForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Opens a web page with the default handler; any launch error is swallowed.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the picture opens a second page, also ignoring launch errors.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            Process.Start("http://www.partner.example")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Parts are joined with " !! ", so a product "Pay" at version 1.2 from "Acme" gives
            ' "Pay !! 1.2 !! Acme".
            Me.Text = Application.ProductName + " !! " + Application.ProductVersion + " !! " + Application.CompanyName
            Me.lblVersion.Text = Application.ProductVersion
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSystem.Click
        ShowSystemInfo()
    End Sub

    Public Sub ShowSystemInfo()
        Dim strPath As String = String.Empty
        Dim strCommand As String = String.Empty
        Try
            If ReadRegistryData("SOFTWARE\Microsoft\Shared Tools\MSInfo", "Path", strPath) Then
                strCommand = "msinfo32.exe"
            ElseIf ReadRegistryData("SOFTWARE\Microsoft\Shared Tools Location", "MSINFO", strPath) Then
                ' The stored value is used as a folder prefix, so it needs a trailing separator
                ' for the joined path to exist.
                strPath = strPath & "MSINFO32.exe"
                strCommand = """MSINFO32.exe"""
            Else
                strCommand = "msinfo32.exe"
            End If
            ' An empty path means neither lookup found a value, so only the message below is
            ' shown.
            If strPath.Length > 0 Then
                If System.IO.File.Exists(strPath) Then
                    Shell(strPath, AppWinStyle.NormalFocus)
                    Exit Sub
                Else
                    ' The path came from the registry but the file is gone, so this text replaces
                    ' the command name in the message.
                    strCommand = "Your system does not have the file"
                End If
            End If
            MessageBox.Show("Cannot find the" + strCommand + " Include MSINFO32.EXE in your path, or use the Tools menu within Internet Explorer", "Get System Information", MessageBoxButtons.OK)
        Catch ex As Exception
            Console.WriteLine("Exception: " & ex.Message.ToString)
            MessageBox.Show("Sorry system information is not available on remote machine", "Get System Information", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when Result ends non-empty. If the subkey is absent, OpenSubKey returns
    ''' Nothing, and the exception from the next line is logged. Result then keeps whatever value
    ''' the caller passed in.
    ''' </summary>
    Private Function ReadRegistryData(ByVal location As String, ByVal item As String, ByRef Result As String) As Boolean
        Dim Key As RegistryKey = Registry.LocalMachine
        Try
            Using currentKey As RegistryKey = Key.OpenSubKey(location)
                ' A missing value falls back to the empty default, which makes the function return
                ' False.
                Result = currentKey.GetValue(item, String.Empty).ToString
            End Using
        Catch ex As Exception
            Console.WriteLine("Exception: " & ex.Message.ToString)
        End Try
        If Result.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
