' Serves as a home menu panel inside an MDI host, where each link either opens a modal dialog or
' asks the host to change views. Dialog links create a form, show it modally, then dispose it, and
' any exception's message is shown in a message box. The list links raise Change with a table name
' in ChangeEventArgs and open no dialog themselves. NotifyChange sends change notifications from
' outside through the same Change event, so subscribers handle both kinds alike.
Partial Friend NotInheritable Class HomeMenuForm
    Inherits Framework.Gui.MDIControl

#Region " Module Layout "
    Public Delegate Sub ChangeHandler(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
    Public Delegate Sub SelectionHandler(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
    Private Delegate Sub RefreshHandler()
#End Region

#Region " Event Handler "
    ''' <summary>
    ''' Subscribers get a ChangeEventArgs, which this class builds from a TableName value.
    ''' </summary>
    Public Event Change As ChangeHandler
    Public Event MenuExecuted As SelectionHandler
#End Region

#Region " Consctructor "
    Public Sub New()
        Me.InitializeComponent()
    End Sub
#End Region

#Region " Public Interface "

#End Region

#Region " Private Methods "
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            RunWithWaitCursor()
        Catch exp As Exception

        End Try
    End Sub
    Friend Sub RunWithWaitCursor()
        ' The wait cursor is set before the Try, so the Finally below always pairs with it.
        Me.Cursor = Cursors.WaitCursor
        Try
        Catch exp As Exception

        Finally
            ' Finally puts the default cursor back even if the Try body throws.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Passes the caller's sender through unchanged, so subscribers see the object that started the
    ''' change rather than this menu.
    ''' </summary>
    Public Overloads Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
        RaiseEvent Change(sender, e)
    End Sub

    Private Sub HomeMenuForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Keeps the caption two pixels narrower than the control; for example, a width of 300
            ' gives a caption of 298. Exceptions during resize are caught and ignored.
            XpCaption2.Width = Me.Width - 2
        Catch exp As Exception

        End Try
    End Sub
    Private Sub EmployeeLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EmployeeLink.LinkClicked
        Try
            ' ShowDialog blocks until the user closes the dialog, and only then does Dispose
            ' release it. Every dialog link below follows the same create, show and dispose steps.
            Dim W As New EmployeeForm
            W.ShowDialog()
            W.Dispose()
        Catch exp As Exception
            MessageBox.Show(exp.Message)

        End Try
    End Sub

    Private Sub lnkAccrual_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAccrual.LinkClicked
        Try
            Dim W As New AccrualForm
            W.ShowDialog()
            W.Dispose()
        Catch exp As Exception
            MessageBox.Show(exp.Message)

        End Try
    End Sub
    Private Sub lnkTarget_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTarget.LinkClicked
        Try
            Dim W As New TargetForm
            W.ShowDialog()
            W.Dispose()
        Catch exp As Exception
            MessageBox.Show(exp.Message)

        End Try
    End Sub
    Private Sub DocumentLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DocumentLink.LinkClicked
        Try
            Dim Form As New DocumentForm
            Form.ShowDialog()
            Form.Dispose()
        Catch exp As Exception
            MessageBox.Show(exp.Message)

        End Try
    End Sub
    Private Sub ReviewLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ReviewLink.LinkClicked
        Try
            Dim W As New ReviewForm
            W.ShowDialog()
            W.Dispose()
        Catch exp As Exception
            MessageBox.Show(exp.Message)

        End Try
    End Sub

    Private Sub EmployeeListLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles EmployeeListLink.LinkClicked
        ' Unlike the dialog links, this one only tells subscribers which table to show, using
        ' TableName.Employees as the key.
        RaiseEvent Change(Me, New Framework.Gui.ChangeEventArgs(TableName.Employees))
    End Sub

    Private Sub PhotoLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PhotoLink.LinkClicked
        Try
            Dim W As New PhotoForm
            W.ShowDialog()
            W.Dispose()
        Catch exp As Exception
            MessageBox.Show(exp.Message)

        End Try
    End Sub

    Private Sub PlanLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PlanLink.LinkClicked
        Try
            Dim W As New SuccessionView
            W.ShowDialog()
            W.Dispose()
        Catch exp As Exception
            MessageBox.Show(exp.Message)

        End Try
    End Sub

    Private Sub lnkOption_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOption.LinkClicked
        Try
            Dim W As New GrantForm
            W.ShowDialog()
            W.Dispose()
        Catch exp As Exception
            MessageBox.Show(exp.Message)

        End Try
    End Sub

    Private Sub lnkAccruals_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Raises Change the same way as the employee list link, but with TableName.Accruals as the
        ' key.
        RaiseEvent Change(Me, New Framework.Gui.ChangeEventArgs(TableName.Accruals))
    End Sub
#End Region

End Class
