' A panel of link labels that lets the user pick an HR data section. Each click handler turns its
' link into a DataSection member name and announces it through the SectionRequested event, leaving
' the host to open that section. Loading the control runs RunWithWaitCursor, which shows the wait
' cursor for its duration and restores the default cursor in a Finally block. The handlers share
' no state and need no call order beyond the designer initialization in the constructor.
Partial Friend NotInheritable Class HrLinksControl
    Inherits Framework.Gui.MDIControl

    ''' <summary>
    ''' Both delegates take the framework ChangeEventArgs, so subscribers read the chosen section
    ''' from the same argument type.
    ''' </summary>
    Public Delegate Sub SectionChangedHandler(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
    Public Delegate Sub SectionRequestedHandler(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)
    Private Delegate Sub RefreshHandler()

    Public Event SectionChanged As SectionChangedHandler
    ''' <summary>
    ''' Every link handler here raises this with Me as sender and the section name as the change
    ''' text; the control only asks for a section and switches nothing itself.
    ''' </summary>
    Public Event SectionRequested As SectionRequestedHandler

    ''' <summary>
    ''' Control constructor
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Any exception from the load work is caught and dropped here, so a failure still leaves the
    ''' control loaded and gives the user no message.
    ''' </summary>
    Private Sub Control_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            RunWithWaitCursor()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Friend, so code elsewhere in the assembly can run it again after load; the Finally block
    ''' returns the cursor to Default even when the body throws.
    ''' </summary>
    Friend Sub RunWithWaitCursor()

        ' set the wait cursor
        Me.Cursor = Cursors.WaitCursor

        Try

        Catch ex As Exception

        Finally

            ' reset the cursor
            Me.Cursor = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Each handler passes DataSection member ToString(), so the event carries the enum member
    ''' name, for example "Accruals", not a display caption or a number.
    ''' </summary>
    Private Sub AccrualsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AccrualsLink.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Accruals.ToString()))
    End Sub

    Private Sub lnkApplicants_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkApplicants.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Applicants.ToString()))
    End Sub

    Private Sub BonusLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles BonusLink.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Bonus.ToString()))
    End Sub

    Private Sub CompensationLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CompensationLink.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Compensation.ToString()))
    End Sub

    ''' <summary>
    ''' The department link sends the plural member name "Departments", so a subscriber matching on
    ''' the link's own name would not find it.
    ''' </summary>
    Private Sub DepartmentLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DepartmentLink.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Departments.ToString()))
    End Sub

    Private Sub DocumentsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DocumentsLink.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Documents.ToString()))
    End Sub

    Private Sub lnkEmployees_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEmployees.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Employees.ToString()))
    End Sub

    Private Sub FamilyLeaveLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles FamilyLeaveLink.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.FamilyLeave.ToString()))
    End Sub

    Private Sub LocationsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LocationsLink.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Locations.ToString()))
    End Sub

    ''' <summary>
    ''' With no Handles clause, this method responds to clicks only if it is attached to a link with
    ''' AddHandler.
    ''' </summary>
    Private Sub ScoresLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Scores.ToString()))
    End Sub

    Private Sub ReviewsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ReviewsLink.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Reviews.ToString()))
    End Sub

    ''' <summary>
    ''' The stock link requests the Grants section, so subscribers receive "Grants" rather than a
    ''' name matching the link.
    ''' </summary>
    Private Sub StockLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles StockLink.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Grants.ToString()))
    End Sub

    Private Sub PlanLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PlanLink.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Plans.ToString()))
    End Sub

    ''' <summary>
    ''' Likewise, the terms link sends "Terminations", the full enum member name.
    ''' </summary>
    Private Sub TermsLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles TermsLink.LinkClicked
        RaiseEvent SectionRequested(Me, New Framework.Gui.ChangeEventArgs(DataSection.Terminations.ToString()))
    End Sub
End Class
