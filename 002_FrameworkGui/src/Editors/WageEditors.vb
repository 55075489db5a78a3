Namespace Editors

    #Region " Day "

    #Region " DayEmployeeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading EmployeeID from a Day record and
    ''' listing Employees.
    ''' </summary>
    <Serializable()> Public Class DayEmployeeID : Inherits Common.XPComboLabel : Implements IEditorControl

        ''' <summary>
        ''' Sets the "Employee" caption; the list itself is loaded only when Databind runs.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Employee"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Clears bindings, reloads every Employee, then selects the Day's EmployeeID once; nothing
        ''' is bound, so later changes to the Day do not move the selection. Any exception in these
        ''' steps is caught and dropped, including a failed cast when o is not a Day.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                ' This resolves to the parameterless DataBind because Visual Basic ignores case,
                ' so there is no recursion into this method.
                Me.DataBind()
                ' CType on Nothing yields Nothing, and reading EmployeeID from it then throws into
                ' the empty Catch.
                Me.Editor.SelectedValue = CType(o, Common.Business.Day).EmployeeID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Invoke runs LoadDatasource on the thread that created the control's handle and returns
        ''' only when it has finished, even when already on that thread.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Builds a fresh Employee list on each call. Three stored employees give four items, with
        ''' the placeholder first.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.EmployeeFacade()
            Dim c As List(Of Common.Business.Employee)
            c = f.GetAllEmployees()

            Me.AllowAddNewItem = True
            ' The placeholder is an unsaved Employee with only Name set; its EmployeeID is
            ' whatever a new Employee holds.
            Dim n As New Common.Business.Employee()
            n.Name = "Click to add new Employee"
            c.Insert(0, n)

            ' Assigning DataSource and the member names changes the current item. Detaching the
            ' handler first keeps those changes from reaching it.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Employee.Name
            ' ValueMember is the EmployeeID property, which Databind's SelectedValue assignment is
            ' compared against.
            Editor.ValueMember = Database.Columns.Employee.EmployeeID

            ' The handler is reattached before Databind assigns SelectedValue.
            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' Delegate with LoadDatasource's empty signature, needed to pass the method to
        ''' Control.Invoke.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " DayOvertime "

    ''' <summary>
    ''' Labelled number field bound to the Day's Overtime property.
    ''' </summary>
    <Serializable()> Public Class DayOvertime : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Overtime"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the numeric editor's Value, not its Text, to Day.Overtime, so the binding converts
        ''' between the record's type and the editor's Value type. Clearing first allows rebinding
        ''' to another Day.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Day.Overtime)
        End Sub

    End Class

    #End Region


    #Region " DayStatusID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading StatusID from a Day record and
    ''' listing Statuses.
    ''' </summary>
    <Serializable()> Public Class DayStatusID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Status"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Same pattern as DayEmployeeID, but it reads StatusID and lists Statuses. A failure
        ''' anywhere inside the Try, including a Nothing record, is silently discarded.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' SelectedValue matches against StatusID because of the ValueMember set in
                ' LoadDatasource.
                Me.Editor.SelectedValue = CType(o, Common.Business.Day).StatusID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Queries all Statuses on every call, with no caching between calls or between controls.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.StatusFacade()
            Dim c As List(Of Common.Business.Status)
            c = f.GetAllStatuses()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Status()
            ' The placeholder's text is the only field set on this unsaved Status before it is
            ' inserted at index 0.
            n.Name = "Click to add new Status"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Status.Name
            Editor.ValueMember = Database.Columns.Status.StatusID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " DayValue "

    ''' <summary>
    ''' Labelled number field bound to the Day's Value property.
    ''' </summary>
    <Serializable()> Public Class DayValue : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Value"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds Value to Day.Value with a single binding that replaces any earlier one.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Day.Value)
        End Sub

    End Class

    #End Region


    #Region " DayWeekDayID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading WeekDayID from a Day record and
    ''' listing WeekDays.
    ''' </summary>
    <Serializable()> Public Class DayWeekDayID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Week Day"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Clears, reloads and selects once by WeekDayID. The cast requires a Day, and any
        ''' exception is discarded.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Day).WeekDayID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            ' The WeekDay list comes straight from the facade and is then extended with a
            ' placeholder at the front, shifting every stored WeekDay down by one index.
            Dim f As New Database.WeekDayFacade()
            Dim c As List(Of Common.Business.WeekDay)
            c = f.GetAllWeekDays()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.WeekDay()
            n.Name = "Click to add new WeekDay"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.WeekDay.Name
            ' The value member is WeekDayID, which Databind compares against the record's
            ' WeekDayID.
            Editor.ValueMember = Database.Columns.WeekDay.WeekDayID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " DayWeekID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading WeekID from a Day record and
    ''' listing Weeks.
    ''' </summary>
    <Serializable()> Public Class DayWeekID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Week"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The same flow as DayWeekDayID, on WeekID, with the list of Weeks.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Day).WeekID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Must complete before SelectedValue is set; Invoke blocks until LoadDatasource returns.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' For example, five stored Weeks give six items, with the "Click to add new Week" entry
        ''' first.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.WeekFacade()
            Dim c As List(Of Common.Business.Week)
            c = f.GetAllWeeks()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Week()
            n.Name = "Click to add new Week"
            c.Insert(0, n)

            ' Removing and later restoring the selection handler brackets the data-source swap.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Week.Name
            Editor.ValueMember = Database.Columns.Week.WeekID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #End Region


    #Region " Status "

    #Region " StatusName "

    ''' <summary>
    ''' Labelled text box bound to the Status's Name property.
    ''' </summary>
    <Serializable()> Public Class StatusName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Text binding on Status.Name, cleared first so the control can be reused for another
        ''' Status.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Status.Name)
        End Sub

    End Class

    #End Region


    #Region " StatusStatusTypeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading StatusTypeID from a Status record and
    ''' listing StatusTypes.
    ''' </summary>
    <Serializable()> Public Class StatusStatusTypeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Status Type"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Uses the same one-shot selection as the other combos, but reads StatusTypeID from a
        ''' Status. A record of any other type throws on the cast and is silently ignored.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Status).StatusTypeID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Loads all StatusTypes and prepends a placeholder. An empty table still yields one item,
        ''' the placeholder, at index 0.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.StatusTypeFacade()
            Dim c As List(Of Common.Business.StatusType)
            c = f.GetAllStatusTypes()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.StatusType()
            n.Name = "Click to add new StatusType"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.StatusType.Name
            ' StatusTypeID becomes the value compared by SelectedValue.
            Editor.ValueMember = Database.Columns.StatusType.StatusTypeID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #End Region


    #Region " StatusType "

    #Region " StatusTypeName "

    ''' <summary>
    ''' Labelled text box bound to the StatusType's Name property.
    ''' </summary>
    <Serializable()> Public Class StatusTypeName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the editor's Text to StatusType.Name and replaces any earlier binding.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.StatusType.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Target "

    #Region " TargetEmployeeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading EmployeeID from a Target record and
    ''' listing Employees.
    ''' </summary>
    <Serializable()> Public Class TargetEmployeeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Employee"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Identical to DayEmployeeID except that the cast expects a Target. Each employee combo
        ''' queries the facade separately, so a form showing several of them loads the Employee
        ''' table once per control.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Target).EmployeeID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Builds its own Employee list, independent of the lists held by the other employee
        ''' combos.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.EmployeeFacade()
            Dim c As List(Of Common.Business.Employee)
            c = f.GetAllEmployees()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Employee()
            n.Name = "Click to add new Employee"
            c.Insert(0, n)

            ' The handler stays detached for the DataSource, DisplayMember and ValueMember
            ' assignments.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Employee.Name
            Editor.ValueMember = Database.Columns.Employee.EmployeeID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " TargetIsEligible "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Target's IsEligible property.
    ''' </summary>
    <Serializable()> Public Class TargetIsEligible : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Is Eligible"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The check box itself carries the binding on Checked. It writes IsEligible back to the
        ''' Target through the default two-way binding.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Target.IsEligible)
        End Sub

    End Class

    #End Region


    #Region " TargetValue "

    ''' <summary>
    ''' Labelled number field bound to the Target's Value property.
    ''' </summary>
    <Serializable()> Public Class TargetValue : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Value"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Numeric binding on Target.Value. The binding converts between the record's type and the
        ''' editor's Value type.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Target.Value)
        End Sub

    End Class

    #End Region


    #Region " TargetYear "

    ''' <summary>
    ''' Labelled number field bound to the Target's Year property.
    ''' </summary>
    <Serializable()> Public Class TargetYear : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Year"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Target.Year is bound through the editor's Value like any other number. This method
        ''' applies no range of its own, so any limits come from the editor.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Target.Year)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Wage "

    #Region " WageEmployeeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading EmployeeID from a Wage record and
    ''' listing Employees.
    ''' </summary>
    <Serializable()> Public Class WageEmployeeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Employee"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Same one-shot selection by EmployeeID, here from a Wage record; any exception is caught
        ''' and not reported.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                ' The parameterless overload must finish, because the next line selects among the
                ' items it loads.
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Wage).EmployeeID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Queries every Employee on each Databind and puts the placeholder first.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.EmployeeFacade()
            Dim c As List(Of Common.Business.Employee)
            c = f.GetAllEmployees()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Employee()
            n.Name = "Click to add new Employee"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Employee.Name
            ' EmployeeID is the value member, matching the property Databind reads from the Wage.
            Editor.ValueMember = Database.Columns.Employee.EmployeeID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' Delegate needed to pass LoadDatasource to Control.Invoke.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " WageFederal "

    ''' <summary>
    ''' Labelled number field bound to the Wage's Federal property.
    ''' </summary>
    <Serializable()> Public Class WageFederal : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Federal"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds Value to Wage.Federal, clearing any earlier binding first so the control can be
        ''' rebound to another Wage.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Wage.Federal)
        End Sub

    End Class

    #End Region


    #Region " WageInsurance "

    ''' <summary>
    ''' Labelled number field bound to the Wage's Insurance property.
    ''' </summary>
    <Serializable()> Public Class WageInsurance : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Insurance"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Wage.Insurance is bound the same way as Federal, through the editor's Value property.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Wage.Insurance)
        End Sub

    End Class

    #End Region


    #Region " WageMedicare "

    ''' <summary>
    ''' Labelled number field bound to the Wage's Medicare property.
    ''' </summary>
    <Serializable()> Public Class WageMedicare : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Medicare"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The last Wage field binding, on Medicare. Like the others, it keeps exactly one binding
        ''' on the editor's Value.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Wage.Medicare)
        End Sub

    End Class

    #End Region


    #End Region


End Namespace
