' Lets an MDI child panel pass on change notifications from its host and turn clicks on four link
' labels into navigation requests. NotifyChange re-raises ChangeNotified. Each link handler raises
' NavigationRequested with a ChangeEventArgs that holds the name of a PersonnelEventType member.
' Load calls RunWithWaitCursor inside a Try, so an exception there does not stop the load.
Imports Framework.Gui

Friend NotInheritable Class NavigationPanel
    Inherits MDIControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call 
    End Sub

    Public Delegate Sub ChangeNotifiedHandler(ByVal sender As Object, ByVal e As ChangeEventArgs)
    Public Delegate Sub NavigationRequestedHandler(ByVal sender As Object, ByVal e As ChangeEventArgs)
    Private Delegate Sub ActionHandler()

    Public Event ChangeNotified As ChangeNotifiedHandler
    Public Event NavigationRequested As NavigationRequestedHandler

    Private Sub NavigationPanel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Call RunWithWaitCursor()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The Finally block puts the default cursor back however the Try block ends, so the wait
    ''' cursor never stays after this call.
    ''' </summary>
    Friend Sub RunWithWaitCursor()
        Me.Cursor = Cursors.WaitCursor
        Try
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' The original sender and args are forwarded unchanged, so subscribers see who first raised
    ''' the change, not this panel.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        RaiseEvent ChangeNotified(sender, e)
    End Sub

    Private Sub EeocLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EeocLink.LinkClicked
        ' The sender here is the panel itself. The payload is the enum member's name as text, such
        ' as "EEOC", not its numeric value.
        RaiseEvent NavigationRequested(Me, New ChangeEventArgs(PersonnelEventType.EEOC.ToString))
    End Sub
    Private Sub LocationLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LocationLink.LinkClicked
        RaiseEvent NavigationRequested(Me, New ChangeEventArgs(PersonnelEventType.Location.ToString))
    End Sub
    Private Sub TermsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TermsLink.LinkClicked
        RaiseEvent NavigationRequested(Me, New ChangeEventArgs(PersonnelEventType.Termination.ToString))
    End Sub
    Private Sub DemoLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DemoLink.LinkClicked
        ' DemoLink maps to NewHired, so listeners receive "NewHired".
        RaiseEvent NavigationRequested(Me, New ChangeEventArgs(PersonnelEventType.NewHired.ToString))

    End Sub


End Class
