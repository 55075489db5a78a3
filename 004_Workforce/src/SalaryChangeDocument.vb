' Produces a salary change letter for one employee from a template file chosen by the caller.
' Construction loads the employee tags and derives the output name and template path from that
' file. BuildTags adds the year, the district short name, and the pay, date and supervisor values
' entered in an EmployeeEditForm dialog. Helpers match one account ID and find or insert a target
' for a given year.
Imports Workforce.Templates

''' <summary>
''' Salary change letter. templateFile supplies the file name and is appended to the configured
''' template directory to form the path.
''' </summary>
Friend NotInheritable Class SalaryChangeDocument
    Inherits EmployeeDocumentBase

#Region "Fields"

    Private templateFile As String = String.Empty

#End Region

#Region "Constructors"

    Public Sub New(selectedEmployee As Common.Business.Employee, templateFile As String)
        ' The base receives the name without its extension, but InitializeComponent later replaces
        ' FileName, so that name never appears in the save dialog.
        MyBase.New(IO.Path.GetFileNameWithoutExtension(templateFile))

        ' This must be stored before InitializeComponent uses it. When templateFile is an absolute
        ' path, IO.Path.Combine returns it unchanged and the configured directory is ignored.
        Me.templateFile = templateFile

        ' This is also needed first, since InitializeComponent reads Employee.Name.
        Me.Employee = selectedEmployee

        Me.InitializeComponent()

    End Sub

#End Region

#Region "Implementation"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.FileName = Me.templateFile & "" & Me.Employee.Name
        Me.TemplatePath = IO.Path.Combine(SettingsAccess.GetSettings().TemplateDirectory, Me.templateFile)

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

        ' With no employee no tags are added, but Generate still goes on to the save dialog.
        If Me.Employee Is Nothing Then Return

        Dim letter As New EmployeeEditForm(Me.Employee)

        Try

            Const tagImportance As Integer = 3

            Dim templateInfoText As String = ""

            Me.Tags.Add(New Tag("", Now.Year.ToString(), tagImportance))
            Me.Tags.Add(New Tag("", Me.Employee.District.ShortName))

            If letter.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                Application.DoEvents()

                With letter

                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", .numSignOn.Value)))
                    Me.Tags.Add(New Tag("", .updMonth1.Text & " " & .numYear1.Value.ToString()))
                    Me.Tags.Add(New Tag("", .updMonth2.Text & " " & .numYear2.Value.ToString()))
                    Me.Tags.Add(New Tag("", .updMonth3.Text & " " & .numYear3.Value.ToString()))
                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", .numBonus.Value)))

                    Dim signPosCol As Integer = 13
                    Dim signPosLastCol As Integer = 14

                    ' When unchecked, the values stay 13 and 14 and a bookmark carrying
                    ' String.Empty is added. When checked, both move to 14 and 15.
                    If .chkSignOn.Checked Then
                        signPosCol = 14
                        signPosLastCol = 15
                    Else
                        Me.Bookmarks.Add(New Bookmark("", String.Empty))
                    End If

                    Me.Tags.Add(New Tag("", signPosCol.ToString()))
                    Me.Tags.Add(New Tag("", signPosLastCol.ToString()))

                    Dim supervisorPersonelName As String = CType(letter.cboSuper.SelectedItem, Common.Business.Employee).Name

                    Me.Tags.Add(New Tag("", supervisorPersonelName, 2))

                    Dim increaseValue As Double = Convert.ToDouble(.numSalary.Value)

                    ' For hourly pay the first tag holds the hourly rate. The second tag always
                    ' divides the salary by 26, so 39000 gives $1500.00.
                    If .rbHourly.Checked Then
                        increaseValue = Convert.ToDouble(.numHourlyRate.Value)
                    End If

                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", increaseValue)))
                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", Convert.ToDouble(.numSalary.Value / 26))))
                    Me.Tags.Add(New Tag("", Now.AddDays(14).ToShortDateString()))

                    Dim bonusValue As Double = Convert.ToDouble(letter.numBonus.Value)

                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", bonusValue)))
                    Me.Tags.Add(New Tag("", String.Format("{0:$0.00###}", .numDifference.Value)))

                End With

            Else
                Return
            End If

        Catch ex As Exception
        Finally
            ' This runs on every path. An exception above is dropped without a message, and the
            ' tags added before it stay in the list.
            letter.Close()
            letter.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when AccountID is 6; any other ID falls through to the default False.
    ''' </summary>
    Private Function EvaluateAccount(account As Common.Business.Account) As Boolean

        Const tepAccountID As Integer = 6

        If account.AccountID = tepAccountID Then Return True

    End Function

    ''' <summary>
    ''' Returns the first target for the year if one exists. Otherwise it inserts and returns a new
    ''' target for this employee, and any exception returns Nothing.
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

#End Region

End Class
