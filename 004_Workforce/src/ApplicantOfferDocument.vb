' Builds an offer letter for one applicant. Construction loads the applicant tags and names the
' output after the applicant. Later, when Generate calls BuildTags, it adds the first and last
' name and then the company, position, supervisor, pay, start date, mileage and location entered
' in an ApplicantOfferForm dialog.
Imports Workforce.Templates

Friend NotInheritable Class ApplicantOfferDocument
    Inherits ApplicantDocumentBase

#Region "Constructors"

    Public Sub New(ByVal selectedApplicant As Common.Business.Applicant)

        MyBase.New("")

        ' This must come before InitializeComponent, which reads Applicant.Name, so a Nothing
        ' applicant makes construction throw.
        Me.Applicant = selectedApplicant

        Me.InitializeComponent()

    End Sub

#End Region

#Region "Implementation"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.FileName = "" & Me.Applicant.Name
        Me.TemplatePath = PathUtilities.GetParentDirectoryPath() & ""

    End Sub

#End Region

#Region "Methods"

    Protected Overrides Sub ValidateSource()
        Try
            If Me.Applicant Is Nothing Then Return

        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub BuildTags()

        ' The form is created outside the Try so that the Finally closes it after a confirm, a
        ' cancel or an error.
        Dim applicantInterview As New ApplicantOfferForm()

        Try

            Dim templateInfoText As String = ""

            Me.Tags.Add(New Tag("", Me.Applicant.FirstName, 2))
            Me.Tags.Add(New Tag("", Me.Applicant.LastName, 2))

            If applicantInterview.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                Application.DoEvents()

                Me.Tags.Add(New Tag("", SettingsAccess.GetSettings().CompanyName, 15))

                ' A combo box with no selection gives Nothing, and reading Name then throws. The
                ' Catch shows the message, and the tags added so far stay in the list.
                Me.Tags.Add(New Tag("", CType(applicantInterview.cboPosition.SelectedItem, Common.Business.Position).Name))
                Dim supervisor As String = CType(applicantInterview.cboSupervisor.SelectedItem, Common.Business.Employee).Name

                Me.Tags.Add(New Tag("", supervisor, 2))

                Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", Convert.ToDouble(applicantInterview.numSalary.Value))))
                ' For example, 52000 / 26 = 2000, which prints as $2000.00. The format always
                ' shows two decimals and up to five, and any result at or below zero becomes
                ' $0.00.
                Dim monthlySalary As Double = Convert.ToDouble(applicantInterview.numSalary.Value / 26)

                If monthlySalary <= 0 Then
                    monthlySalary = 0
                End If

                Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", monthlySalary)))
                Me.Tags.Add(New Tag("", applicantInterview.dtpStartDate.Value.ToShortDateString()))
                Dim vltMileageValue As Double = Convert.ToDouble(applicantInterview.numMileage.Value)
                ' The value is divided by 100 first, so 55 prints as $0.55 and 57.5 as $0.575.
                Me.Tags.Add(New Tag("", String.Format("{0:$0.00#}", vltMileageValue / 100)))
                Me.Tags.Add(New Tag("", CType(applicantInterview.cboLocation.SelectedItem, Common.Business.Location).Name))

            Else
                Return
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally

            applicantInterview.Close()

        End Try

    End Sub

#End Region

End Class
