''' <summary>
''' Separation letter for an employee. It needs nothing beyond the employee's own tags, which
''' EmployeeDocumentBase adds when the employee is set, so no dialog is shown.
''' </summary>
Friend NotInheritable Class EmployeeSummaryLauncher
    Inherits EmployeeDocumentBase

#Region "Constructors"

    Public Sub New(ByVal selectedEmployee As Common.Business.Employee)
        MyBase.New("")

        ' Must come before InitializeComponent, which reads Employee.Name. A Nothing employee
        ' throws there.
        Me.Employee = selectedEmployee
        InitializeComponent()

    End Sub

#End Region

#Region "Implementation"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        ' As in EmployeeOfferDocument: the template's and the output's names are empty literals.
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
    End Sub

#End Region

End Class
