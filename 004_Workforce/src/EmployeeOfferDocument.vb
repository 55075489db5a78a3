' Produces an employee offer letter. The constructor loads the employee tags and names the output
' after the employee. BuildTags adds the year, the district short name and the company name, then
' the pay figures, month-year pairs, supervisor and other numeric entries read from an
' EmployeeEditForm dialog. Helpers alongside match one account ID, find or insert a target for a
' given year, and ask a yes/no question.
Imports Workforce.Templates

''' <summary>
''' Employee offer letter. Construction does not call ValidateSource or BuildTags, so the dialog
''' appears only when Generate runs.
''' </summary>
Friend NotInheritable Class EmployeeOfferDocument
    Inherits EmployeeDocumentBase

#Region "Constructors"

    Public Sub New(ByVal selectedEmployee As Common.Business.Employee)
        MyBase.New("")

        ' This is set before InitializeComponent, which reads Employee.Name, so a Nothing employee
        ' throws here.
        Me.Employee = selectedEmployee
        InitializeComponent()

    End Sub

#End Region

#Region "Implementation"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.FileName = "" & Me.Employee.Name
        Me.TemplatePath = PathUtilities.GetParentDirectoryPath() & ""

    End Sub

#End Region

#Region "Methods"

    Protected Overrides Sub ValidateSource()

        Try

            If Me.Employee Is Nothing Then Return

        Catch ex As Exception
        End Try

    End Sub

    Protected Overrides Sub BuildTags()
        ' With no employee no tags are added, but Generate still goes on to the save dialog and
        ' the fill.
        If Me.Employee Is Nothing Then Return

        Dim letter As New EmployeeEditForm(Me.Employee)

        Try

            Const tagImportance As Integer = 3

            Dim templateInfoText As String = ""

            Me.Tags.Add(New Tag("", Now.Year.ToString(), tagImportance))
            Me.Tags.Add(New Tag("", Me.Employee.District.ShortName))
            Me.Tags.Add(New Tag("", SettingsAccess.GetSettings().CompanyName, 15))

            If letter.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                Application.DoEvents()

                With letter

                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", .numSignOn.Value)))
                    Me.Tags.Add(New Tag("", .updMonth1.Text & " " & .numYear1.Value.ToString()))
                    Me.Tags.Add(New Tag("", .updMonth2.Text & " " & .numYear2.Value.ToString()))
                    Me.Tags.Add(New Tag("", .updMonth3.Text & " " & .numYear3.Value.ToString()))
                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", .numBonus.Value)))

                    ' When unchecked, the values stay 13 and 14 and a bookmark carrying
                    ' String.Empty is added. When checked, both move up to 14 and 15.
                    Dim signPosCol As Integer = 13
                    Dim signPosLastCol As Integer = 14

                    If .chkSignOn.Checked Then
                        signPosCol = 14
                        signPosLastCol = 15
                    Else
                        Me.Bookmarks.Add(New Bookmark("", String.Empty))
                    End If

                    Me.Tags.Add(New Tag("", signPosCol.ToString()))
                    Me.Tags.Add(New Tag("", signPosLastCol.ToString()))

                    Dim supervisorPersonelName As String = CType(letter.cboSuper.SelectedItem, Common.Business.Employee).Name

                    Me.Tags.Add(New Tag("", supervisorPersonelName))

                    Dim increaseValue As Double = Convert.ToDouble(.numSalary.Value)

                    ' For hourly pay this tag carries the hourly rate. The next tag still divides
                    ' the salary by 26, so 52000 gives $2000.00.
                    If .rbHourly.Checked Then
                        increaseValue = Convert.ToDouble(.numHourlyRate.Value)
                    End If

                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", increaseValue)))
                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", Convert.ToDouble(.numSalary.Value / 26))))
                    ' The date is fourteen days after generation, in the current culture's short
                    ' date format.
                    Me.Tags.Add(New Tag("", Now.AddDays(14).ToShortDateString()))

                    Dim bonusValue As Double = Convert.ToDouble(letter.numBonus.Value)

                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", bonusValue)))
                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", .numDifference.Value)))
                    Me.Tags.Add(New Tag("", .numVacation.Value.ToString()))
                    Me.Tags.Add(New Tag("", .numHoliday.Value.ToString()))

                End With

            Else
                ' Cancelling keeps only the three tags added above.
                Return

            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally

            letter.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Returns True only for AccountID 273. Any other ID falls through to End Function and returns
    ''' the default False, and a Nothing account throws.
    ''' </summary>
    Private Function EvaluateAccount(account As Common.Business.Account) As Boolean

        Const pioAccountID As Integer = 273

        If account.AccountID = pioAccountID Then Return True

    End Function

    ''' <summary>
    ''' Returns the first target whose year column equals targetYear. If there is none, it inserts a
    ''' new target tied to this employee and returns that. Any exception returns Nothing.
    ''' </summary>
    Private Function GetYearSpecificTarget(ByVal targetYear As Integer) As Common.Business.Target

        Try

            Dim newTarget As Common.Business.Target
            Dim targetFacade As New Database.TargetFacade
            Dim targets As List(Of Common.Business.Target)
            Dim strWhereClause As String = Database.Columns.Target.YearColumn & " = " & targetYear.ToString()

            targets = targetFacade.GetTargetListWhere(strWhereClause)

            If targets.Count > 0 Then
                Return targets(0)
            End If

            newTarget = New Common.Business.Target(-1, Now, Me.Employee.EmployeeID, True, "", 5, targetYear)
            targetFacade.InsertTarget(newTarget)

            Return newTarget

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the button chosen in a Yes/No box. If showing the box throws, the default
    ''' DialogResult, None, is returned.
    ''' </summary>
    Private Function CreatePromotionEmailNotification() As DialogResult

        Dim userResponse As DialogResult

        Try

            Dim message As String = "" & System.Environment.NewLine

            userResponse = MessageBox.Show(message, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        Catch ex As System.Exception
        End Try

        Return userResponse

    End Function

#End Region

End Class
