Imports System.Reflection
Imports Workforce

' The record forms (004): each hosts one detail view and hands it the commands of RecordFormBase's
' toolbar. The forms are Friend, so they are reached by name.
Public Class RecordFormTests

    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>
    ''' Runs action while a timer gives every message box that opens the answer.
    ''' </summary>
    Private Shared Sub Answering(ByVal answer As DialogResult, ByVal action As Action)
        Using t As New System.Windows.Forms.Timer()
            t.Interval = 50
            AddHandler t.Tick, Sub()
                                   For Each f As Form In New List(Of Form)(System.Windows.Forms.Application.OpenForms.Cast(Of Form)())
                                       If f.Modal Then f.DialogResult = answer
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
    End Sub

    ''' <summary>
    ''' Shows the form as its callers do (modal, on a record) and runs steps once it is up. A form the
    ''' steps leave open is closed afterwards; returns whether the steps closed it.
    ''' </summary>
    Private Shared Function ShowDialog(ByVal formName As String, ByVal record As Object, ByVal steps As Action(Of RecordFormBase)) As Boolean
        Dim closed As Boolean, failure As Exception = Nothing
        Using form As RecordFormBase = CType(Activator.CreateInstance(GetType(RecordFormBase).Assembly.GetType("Workforce." & formName, True), record), RecordFormBase)
            AddHandler form.Shown, Sub() form.BeginInvoke(New MethodInvoker(
                Sub()
                    Try
                        steps(form)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    closed = Not form.Visible
                    If Not closed Then form.Close()
                End Sub))
            form.ShowDialog()
        End Using
        If failure IsNot Nothing Then System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Return closed
    End Function

    Private Shared Sub Click(ByVal form As RecordFormBase, ByVal button As String)
        CType(form.Controls("CommandBar"), ToolStrip).Items(button).PerformClick()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The records in the table, in id order, read through the entity's facade.
    ''' </summary>
    Private Shared Function Records(ByVal entity As String) As List(Of Object)
        Dim facade As Object = Activator.CreateInstance(GetType(Database.AccessDb).Assembly.GetType("Database." & entity & "Facade", True))
        Dim list As IEnumerable = CType(facade.GetType().GetMethod("Get" & entity & "ListWhere").Invoke(facade, New Object() {"1=1"}), IEnumerable)
        Return list.Cast(Of Object)().OrderBy(Function(r) IdOf(r, entity)).ToList()
    End Function

    ''' <summary>
    ''' Deletes the rows the schema seeds, so the table holds only what the test writes.
    ''' </summary>
    Private Shared Sub Empty(ByVal entity As String)
        Dim facade As Object = Activator.CreateInstance(GetType(Database.AccessDb).Assembly.GetType("Database." & entity & "Facade", True))
        For Each r As Object In Records(entity)
            facade.GetType().GetMethod("Delete" & entity).Invoke(facade, New Object() {IdOf(r, entity)})
        Next
    End Sub

    Private Shared Function IdOf(ByVal record As Object, ByVal entity As String) As Integer
        Return CInt(record.GetType().GetProperty(entity & "ID").GetValue(record, Nothing))
    End Function

    ''' <summary>
    ''' The id of the record the form's view shows (the base view's protected entity property).
    ''' </summary>
    Private Shared Function ShownId(ByVal form As RecordFormBase, ByVal entity As String) As Integer
        Dim view As Control = form.Controls.OfType(Of Framework.Gui.BaseView)().First()
        Dim shown As PropertyInfo = view.GetType().GetProperties(Hidden).First(Function(p) p.Name = entity AndAlso p.PropertyType.Name = entity)
        Return IdOf(shown.GetValue(view, Nothing), entity)
    End Function

    ' CompanyForm is left out: it always shows the one company (the options form), whatever it is given.
    <Theory>
    <InlineData("AccountForm", "Account", True)>
    <InlineData("AccountTypeForm", "AccountType", True)>
    <InlineData("AccrualForm", "Accrual", True)>
    <InlineData("AnnualForm", "Annual", True)>
    <InlineData("ApplicantForm", "Applicant", True)>
    <InlineData("ApplicationForm", "Application", True)>
    <InlineData("CategoryForm", "Category", True)>
    <InlineData("CategoryTypeForm", "CategoryType", True)>
    <InlineData("CityForm", "City", True)>
    <InlineData("CodeForm", "Code", True)>
    <InlineData("CountryForm", "Country", True)>
    <InlineData("CountyForm", "County", True)>
    <InlineData("DayForm", "Day", False)>
    <InlineData("DepartmentForm", "Department", True)>
    <InlineData("DistrictForm", "District", True)>
    <InlineData("DocumentForm", "Document", True)>
    <InlineData("DocumentTypeForm", "DocumentType", True)>
    <InlineData("EmployeeForm", "Employee", True)>
    <InlineData("GenderTypeForm", "GenderType", True)>
    <InlineData("GrantForm", "Grant", True)>
    <InlineData("LaborerForm", "Laborer", True)>
    <InlineData("LocationForm", "Location", True)>
    <InlineData("LogForm", "Log", True)>
    <InlineData("LogTypeForm", "LogType", True)>
    <InlineData("LoginForm2", "Login", True)>
    <InlineData("MobilityTypeForm", "MobilityType", True)>
    <InlineData("PermissionForm", "Permission", True)>
    <InlineData("PhotoForm", "Photo", True)>
    <InlineData("PlanForm", "Plan", True)>
    <InlineData("PositionForm", "Position", True)>
    <InlineData("ReferenceForm", "Reference", True)>
    <InlineData("ReviewForm", "Review", True)>
    <InlineData("ReviewTypeEditForm", "ReviewType", True)>
    <InlineData("RoleEditForm", "Role", True)>
    <InlineData("ScoreView", "Score", True)>
    <InlineData("StatusView", "Status", True)>
    <InlineData("StatusTypeDialog", "StatusType", True)>
    <InlineData("SuccessionView", "Succession", True)>
    <InlineData("TargetForm", "Target", True)>
    <InlineData("UserForm", "User", True)>
    <InlineData("VeteranTypeForm", "VeteranType", True)>
    <InlineData("WageForm", "Wage", False)>
    <InlineData("WageTypeForm", "WageType", False)>
    <InlineData("WeekForm", "Week", False)>
    <InlineData("WeekDayForm", "WeekDay", True)>
    Public Sub RecordFormSavesMovesAndDeletes(ByVal formName As String, ByVal entity As String, ByVal moves As Boolean)
        TestDatabase.UseFreshDatabase()
        Dim entityType As Type = GetType(Database.AccessDb).Assembly.GetType("Common.Business." & entity, True)
        Empty(entity)

        ' Save & Close on a new record writes it and closes the form.
        For i As Integer = 1 To 2
            Assert.True(ShowDialog(formName, Activator.CreateInstance(entityType), Sub(form) Click(form, "SaveAndCloseButton")))
        Next
        Dim saved As List(Of Object) = Records(entity)
        Assert.Equal(2, saved.Count)

        ' On an existing record, Next and Previous move in id order and Delete removes the one shown.
        ShowDialog(formName, saved(0),
            Sub(form)
                Assert.Equal(IdOf(saved(0), entity), ShownId(form, entity))
                If moves Then
                    Click(form, "NextButton")
                    Assert.Equal(IdOf(saved(1), entity), ShownId(form, entity))
                    Click(form, "PreviousButton")
                    Assert.Equal(IdOf(saved(0), entity), ShownId(form, entity))
                End If
                Answering(DialogResult.Yes, Sub() Click(form, "DeleteButton"))
            End Sub)
        Assert.Equal({IdOf(saved(1), entity)}, Records(entity).Select(Function(r) IdOf(r, entity)))
    End Sub

    <Fact>
    Public Sub StatusSavedKeepsItsColour()
        TestDatabase.UseFreshDatabase()
        Dim statuses As New Database.StatusFacade()
        Dim id As Integer = statuses.InsertStatus(New Common.Business.Status With {.Name = "Blue", .Blue = 255})
        Assert.True(ShowDialog("StatusView", statuses.GetStatus(id), Sub(form) Click(form, "SaveAndCloseButton")))
        Dim saved As Common.Business.Status = statuses.GetStatus(id)
        Assert.Equal({0, 0, 255}, {saved.Red, saved.Green, saved.Blue})
    End Sub

    <Fact>
    Public Sub EmployeeFormShowsEveryPanel()
        TestDatabase.UseFreshDatabase()
        ShowDialog("EmployeeForm", New Common.Business.Employee(),
            Sub(form)
                Dim view As Control = form.Controls.OfType(Of Framework.Gui.BaseView)().First()
                Dim manager As Common.PanelManager = CType(view.GetType().GetProperty("_panelManager", Hidden).GetValue(view, Nothing), Common.PanelManager)
                Dim navigation As ToolStrip = CType(view.GetType().GetProperty("_navigation", Hidden).GetValue(view, Nothing), ToolStrip)
                Dim shown As New HashSet(Of Control)
                For Each button As ToolStripMenuItem In navigation.Items.OfType(Of ToolStripMenuItem)()
                    button.PerformClick()
                    Assert.Equal({button}, navigation.Items.OfType(Of ToolStripMenuItem)().Where(Function(b) b.Checked))
                    Assert.True(manager.SelectedPanel.Visible)
                    shown.Add(manager.SelectedPanel)
                Next
                ' Twelve buttons, twelve panels; the succession panel has no button of its own.
                Assert.Equal(12, shown.Count)
            End Sub)
    End Sub

    ' Mono refreshes a window and its children when a modal window disables it; what was typed stays.
    <Fact>
    Public Sub TypedTextSurvivesAModalWindow()
        TestDatabase.UseFreshDatabase()
        ShowDialog("EmployeeForm", New Common.Business.Employee(),
            Sub(form)
                Dim editor As Control = CType(form, EmployeeForm).EmployeeView1._firstNameEditor
                editor.Text = "Kari"
                Using dialog As New Form()
                    AddHandler dialog.Shown, Sub() dialog.Close()
                    dialog.ShowDialog(form)
                End Using
                Assert.Equal("Kari", editor.Text)
            End Sub)
    End Sub

End Class
