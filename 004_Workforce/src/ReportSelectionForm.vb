' Lets the user pick a data section's report, optionally narrow it by a date range, and generate
' it. Reload takes a section name and sets the caption, prompt, picture and whether the date-range
' group is enabled. It also stores the section and a "column BETWEEN" prefix in the form's fields.
' Clicking Display runs ShowReport, which reads those fields to build the matching report object,
' adds ordering and filters, and calls Generate. Reload must therefore run before Display is
' pressed, and the range group's Enabled flag is the switch both methods share.
Imports Framework.Reports

Friend NotInheritable Class ReportSelectionForm
    Inherits Framework.Gui.MDIControl

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region " - - - - - - Other Methods - - - - - - "

    Private Sub Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadDefaults()
    End Sub

    Private Sub LoadDefaults()

    End Sub

    ''' <summary>
    ''' Data is matched against each enum member's ToString text. If it matches no case, the
    ''' defaults stay: the generic title and prompt, no picture, the range enabled, an empty column
    ''' prefix, and m_asReportType keeps whatever an earlier call set.
    ''' </summary>
    Public Overrides Sub Reload(ByVal Data As String)

        Try
            Dim strTitle As String = "Reports"
            Dim strQuestion As String = "Specify Date Range"
            Dim isRangeEnabled As Boolean = True
            ' Cleared on every call so a section without a date range never reuses the previous
            ' section's column prefix.
            m_sColumnName = String.Empty
            Dim imgPicture As System.Drawing.Image = Nothing

            Select Case Data
                Case DataSection.Accruals.ToString

                    imgPicture = Resources2.GetBitmap53()
                    m_asReportType = DataSection.Accruals
                    strQuestion &= "Specify accrual date range"
                    ' The trailing " BETWEEN" makes this the left half of the date clause that
                    ' ShowReport completes with the two picked dates.
                    m_sColumnName = Database.Columns.Accrual.StartDateColumn & " BETWEEN"
                    strTitle = " - Accruals" & strTitle

                Case DataSection.Applicants.ToString

                    imgPicture = Resources2.GetBitmap54()
                    m_asReportType = DataSection.Applicants
                    strQuestion &= "Specify Applicant application date range"
                    m_sColumnName = Database.Columns.Applicant.ApplicationDateColumn & " BETWEEN"
                    strTitle = " - Applicants" & strTitle

                Case DataSection.Bonus.ToString

                    imgPicture = Resources2.GetBitmap55()
                    m_asReportType = DataSection.Bonus
                    ' Disabling the range here also stops ShowReport from adding any date clause,
                    ' because ShowReport checks GroupBox1.Enabled.
                    isRangeEnabled = False
                    strTitle = " - Bonus" & strTitle

                Case DataSection.Compensation.ToString

                    imgPicture = Resources2.GetBitmap64()
                    m_asReportType = DataSection.Compensation
                    isRangeEnabled = False
                    strTitle = " - Compensation" & strTitle

                Case DataSection.Departments.ToString
                    imgPicture = Resources2.GetBitmap56()
                    m_asReportType = DataSection.Departments
                    isRangeEnabled = False
                    strTitle = " - Departments" & strTitle

                Case DataSection.Documents.ToString

                    imgPicture = Resources2.GetBitmap57()
                    m_asReportType = DataSection.Documents
                    strQuestion &= "Enter the document's expiration date range"
                    m_sColumnName = Database.Columns.Document.ExpirationDateColumn & " BETWEEN"
                    strTitle = " - Documents" & strTitle

                Case DataSection.Employees.ToString

                    imgPicture = Resources2.GetBitmap58()
                    m_asReportType = DataSection.Employees
                    strQuestion &= "Specify employee hire date range"
                    m_sColumnName = Database.Columns.Employee.HireDateColumn & " BETWEEN"
                    strTitle = " - Employee" & strTitle

                ' Family Leave reuses the accrual start-date column. ShowReport also builds it on
                ' the accrual report, just with an extra account filter.
                Case DataSection.FamilyLeave.ToString

                    imgPicture = Resources2.GetBitmap59()
                    m_asReportType = DataSection.FamilyLeave
                    strQuestion &= "Specify accrual date range"
                    m_sColumnName = Database.Columns.Accrual.StartDateColumn & " BETWEEN"
                    strTitle = " - FamilyLeave" & strTitle

                Case DataSection.Grants.ToString

                    imgPicture = Resources2.GetBitmap60()
                    m_asReportType = DataSection.Grants
                    strQuestion &= "Specify grant effective date range"
                    m_sColumnName = Database.Columns.Grant.EligibilityDateColumn & " BETWEEN"
                    strTitle = " - Grants" & strTitle

                Case DataSection.Locations.ToString

                    imgPicture = Resources2.GetBitmap61()
                    m_asReportType = DataSection.Locations
                    isRangeEnabled = False
                    strTitle = " - Locations" & strTitle

                Case DataSection.Plans.ToString

                    imgPicture = Resources2.GetBitmap62()
                    m_asReportType = DataSection.Plans
                    strQuestion &= "Specify grant effective date range"
                    m_sColumnName = Database.Columns.Succession.EligibilityDateColumn & " BETWEEN"
                    strTitle = " - Targets" & strTitle

                Case DataSection.Reviews.ToString

                    imgPicture = Resources2.GetBitmap63()
                    m_asReportType = DataSection.Reviews
                    strQuestion &= "Specify review date range"
                    m_sColumnName = Database.Columns.Review.ReviewDateColumn & " BETWEEN"
                    strTitle = " - Reviews" & strTitle

                Case DataSection.Scores.ToString

                    imgPicture = Resources2.GetBitmap65()
                    m_asReportType = DataSection.Scores
                    isRangeEnabled = False
                    strTitle = " - Scores" & strTitle

                Case DataSection.Terminations.ToString

                    imgPicture = Resources2.GetBitmap66()
                    m_asReportType = DataSection.Terminations
                    strQuestion &= "Specify separation date range"
                    m_sColumnName = Database.Columns.Employee.SeparationDate & " BETWEEN"
                    strTitle = " - Employee" & strTitle

            End Select

            Me.capReport.SetCaption(strTitle)
            labRange.Text = strQuestion
            picContent.Image = imgPicture
            ' ShowReport reads this same Enabled flag to decide whether to add the date filter.
            GroupBox1.Enabled = isRangeEnabled

            ' Forces an immediate repaint so the new caption, prompt and picture show at once.
            Me.Refresh()


        Catch ex As Exception
        Finally

        End Try

    End Sub
#End Region

#Region " - - - - - Events - - - - - "
    ''' <summary>
    ''' ShowReport does all the work. This handler is its only caller here.
    ''' </summary>
    Private Sub btnDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplay.Click
        Try
            ShowReport()
        Catch ex As Exception

        End Try
    End Sub

#Region " - - - - - Other Methods - - - - - - "
    ''' <summary>
    ''' Builds the report for the section last chosen in Reload. Sections with a fixed filter set
    ''' FilterBy first, and the date clause is then ANDed onto it. Any exception raised while
    ''' building or generating the report is caught below and shown as a message box.
    ''' </summary>
    Private Sub ShowReport()
        Dim report As Common.Reports.XLReport = Nothing
        Dim statusFacade As Database.StatusFacade
        Dim sWhere As String
        Dim iStatusID As Integer

        Try
            Select Case m_asReportType
                Case DataSection.Accruals
                    report = New AccrualReport()

                Case DataSection.Applicants
                    report = New ApplicantReport()
                    ' Sorts by last name, then first name, then middle name. The middle name has
                    ' no explicit direction, so it takes the default order.
                    report.OrderBy = "ORDER BY " & Database.Columns.Applicant.LastNameColumn & " ASC"
                    report.OrderBy &= ", " & Database.Columns.Applicant.FirstNameColumn & " ASC"
                    report.OrderBy &= ", " & Database.Columns.Applicant.MiddleNameColumn

                Case DataSection.Bonus
                    report = New TargetReport()

                Case DataSection.Compensation
                    report = New EmployeeReport2()

                Case DataSection.Departments
                    report = New DepartmentReport()

                Case DataSection.Documents
                    report = New DocumentReport()

                Case DataSection.Employees
                    report = New EmployeeReport()
                    report.OrderBy = "ORDER BY " & Database.Columns.Employee.LastNameColumn & " ASC"
                    report.OrderBy &= ", " & Database.Columns.Employee.FirstNameColumn & " ASC"
                    report.OrderBy &= ", " & Database.Columns.Employee.MiddleNameColumn

                Case DataSection.FamilyLeave
                    report = New AccrualReport()
                    ' Restricts the accrual report to rows whose account ID column equals 5. The
                    ' date clause, if any, is joined to this with AND.
                    report.FilterBy = Database.Columns.Accrual.AccountIDColumn & " = 5"
                    report.Name &= " (Family Leave)"

                Case DataSection.Grants
                    report = New GrantReport()

                Case DataSection.Locations
                    report = New LocationReport()

                Case DataSection.Plans
                    report = New SuccessionReport()

                Case DataSection.Reviews
                    report = New ReviewReport()

                Case DataSection.Scores
                    report = New ScoreReport()

                Case DataSection.Terminations
                    ' Looks up the status rows named 'Terminated' and uses the first one's
                    ' StatusID. Any failure of that lookup ends in the catch block's message box.
                    statusFacade = New Database.StatusFacade()
                    sWhere = Database.Columns.Status.NameColumn & " = 'Terminated'"
                    iStatusID = statusFacade.GetStatusListWhere(sWhere)(0).StatusID
                    report = New EmployeeReport()
                    report.Name &= " (Termination)"
                    ' Filters the employee report down to employees holding that status ID.
                    report.FilterBy = Database.Columns.Employee.StatusIDColumn & " = " & iStatusID.ToString()


            End Select
            ' Nothing is built when m_asReportType matches no case, and the method then returns
            ' without a message.
            If (report Is Nothing) Then
                Return
            End If

            If GroupBox1.Enabled Then
                ' The date clause is added only when From is strictly earlier than To. Equal or
                ' reversed dates add no date filter at all, so the report covers every date.
                If dtpFromDate.Value < dtpToDate.Value Then
                    report.StartDate = dtpFromDate.Value
                    report.EndDate = dtpToDate.Value
                    ' Invariant culture keeps the slashes in M/d/yyyy whatever the user's locale.
                    ' The #-delimited literals then read the same everywhere. The end date gets
                    ' 23:59:59 so rows on the last day are included. For example, with From on day
                    ' A and To on day B, the clause becomes "col BETWEEN #A# AND #B 23:59:59#".
                    ' The " AND " join is used only when a filter already exists, as for Family
                    ' Leave or Terminations.
                    report.FilterBy &= If(report.FilterBy.Length > 0, " AND ", "") & String.Format(Globalization.CultureInfo.InvariantCulture, "{0} #{1:M/d/yyyy}# AND #{2:M/d/yyyy} 23:59:59#", m_sColumnName, report.StartDate, report.EndDate)
                End If
            End If

            report.Generate()
        Catch ex As Exception
            MessageBox.Show("An error occurred while attempting to create a report." & ControlChars.NewLine _
                & "Please contact your Dratetix representative for support", "Create from Xml", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub
#End Region

#End Region

#Region " - - - - - Variables - - - - - "

    ''' <summary>
    ''' The section chosen by Reload. ShowReport reads it to decide which report class to create.
    ''' </summary>
    Private m_asReportType As DataSection
    ''' <summary>
    ''' The date column plus " BETWEEN", set by Reload. It is empty for sections whose date range is
    ''' disabled.
    ''' </summary>
    Private m_sColumnName As String = String.Empty

#End Region

End Class
