Namespace Editors

    #Region " MobilityType "

    #Region " MobilityTypeName "

    ''' <summary>
    ''' Labelled text box bound to the MobilityType's Name property.
    ''' </summary>
    <Serializable()> Public Class MobilityTypeName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        ''' <summary>
        ''' InitializeControl runs here so the caption exists before any record is bound.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' Layout is suspended around the caption change and resumed with False, so no immediate
        ''' layout pass is forced; the debugger steps over this routine.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Clear comes before Add because WinForms throws when a second binding targets the same
        ''' property. With it, one MobilityTypeName can be rebound to every record it shows. Edits
        ''' flow back to o's Name member through the two-way binding.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.MobilityType.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Plan "

    #Region " PlanName "

    ''' <summary>
    ''' Labelled text box bound to the Plan's Name property.
    ''' </summary>
    <Serializable()> Public Class PlanName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' This is the same Text-to-Name binding as MobilityTypeName, against Plan.Name. The type
        ''' of o is not checked, so any object exposing that member binds.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Plan.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Position "

    #Region " PositionBaseSalary "

    ''' <summary>
    ''' Labelled number field bound to the Position's BaseSalary property.
    ''' </summary>
    <Serializable()> Public Class PositionBaseSalary : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Base Salary"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' This binds the numeric editor's Value instead of Text, so BaseSalary is exchanged as a
        ''' number rather than as typed text. Any range or precision limit comes from the editor,
        ''' not from this method.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Position.BaseSalary)
        End Sub

    End Class

    #End Region


    #Region " PositionDescription "

    ''' <summary>
    ''' Labelled text box bound to the Position's Description property.
    ''' </summary>
    <Serializable()> Public Class PositionDescription : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Description"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Position.Description is edited as free text; this editor applies no length or content
        ''' rule of its own.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Position.Description)
        End Sub

    End Class

    #End Region


    #Region " PositionGrade "

    ''' <summary>
    ''' Labelled number field bound to the Position's Grade property.
    ''' </summary>
    <Serializable()> Public Class PositionGrade : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Grade"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Grade is bound through Value like BaseSalary and Points. The three numeric editors share
        ''' one pattern and differ only in column and caption.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Position.Grade)
        End Sub

    End Class

    #End Region


    #Region " PositionName "

    ''' <summary>
    ''' Labelled text box bound to the Position's Name property.
    ''' </summary>
    <Serializable()> Public Class PositionName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Position.Name is the DisplayMember of the SuccessionPositionID list, so the text edited
        ''' here is what that list shows for a position.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Position.Name)
        End Sub

    End Class

    #End Region


    #Region " PositionPoints "

    ''' <summary>
    ''' Labelled number field bound to the Position's Points property.
    ''' </summary>
    <Serializable()> Public Class PositionPoints : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Points"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Points goes through Value like Grade; Clear first keeps one Value binding when the
        ''' editor moves to another Position.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Position.Points)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Reference "

    #Region " ReferenceName "

    ''' <summary>
    ''' Labelled text box bound to the Reference's Name property.
    ''' </summary>
    <Serializable()> Public Class ReferenceName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Reference.Name is bound to Text; the record passed in must expose a member under that
        ''' column name.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Reference.Name)
        End Sub

    End Class

    #End Region


    #Region " ReferenceNotes "

    ''' <summary>
    ''' Labelled text box bound to the Reference's Notes property.
    ''' </summary>
    <Serializable()> Public Class ReferenceNotes : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Notes"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Notes is bound like Name, as free text with no limits applied here.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Reference.Notes)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Succession "

    #Region " SuccessionDepartmentID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading DepartmentID from a Succession record and
    ''' listing Departments.
    ''' </summary>
    <Serializable()> Public Class SuccessionDepartmentID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Department"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Me.DataBind() resolves to the parameterless overload, since VB names are
        ''' case-insensitive. Department rows are loaded first, then o is cast to Succession and its
        ''' DepartmentID is pushed. For example, given a Position instead of a Succession, the list
        ''' fills, CType throws InvalidCastException, the empty catch ends the call, and no
        ''' department is selected. No binding is re-added, so a department the user picks reaches o
        ''' only through code outside this method.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Succession).DepartmentID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Invoke runs LoadDatasource on the thread that owns the handle and passes any exception
        ''' back here. A facade failure therefore surfaces in Databind's catch rather than on
        ''' another thread.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Department rows are built from a fresh facade on every call.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.DepartmentFacade()
            Dim c As List(Of Common.Business.Department)
            c = f.GetAllDepartments()

            ' AllowAddNewItem is switched on alongside the prompt row on every load.
            Me.AllowAddNewItem = True
            ' The prompt Department has only Name set; its DepartmentID is the default of a new
            ' Department. For example, four departments fetched become five rows, with the prompt
            ' at index 0.
            Dim n As New Common.Business.Department()
            n.Name = "Click to add new Department"
            c.Insert(0, n)

            ' The handler is removed before DataSource, DisplayMember and ValueMember change and
            ' is added back after. Whatever it does is therefore not triggered while the rows and
            ' selection are being rebuilt.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Department.Name
            ' ValueMember is set last, so Databind's SelectedValue is matched against each row's
            ' DepartmentID.
            Editor.ValueMember = Database.Columns.Department.DepartmentID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' The parameterless signature of this delegate type matches LoadDatasource, so
        ''' Control.Invoke can call it.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " SuccessionEligibilityDate "

    ''' <summary>
    ''' Labelled date picker bound to the Succession's EligibilityDate property.
    ''' </summary>
    <Serializable()> Public Class SuccessionEligibilityDate : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Eligibility Date"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' EligibilityDate is bound to the picker's Value the same way DocumentExpirationDate binds
        ''' its date; Clear keeps a single Value binding per record.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Succession.EligibilityDate)
        End Sub

    End Class

    #End Region


    #Region " SuccessionEmployeeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading EmployeeID from a Succession record and
    ''' listing Employees.
    ''' </summary>
    <Serializable()> Public Class SuccessionEmployeeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Employee"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The selection order is the same as in SuccessionDepartmentID, pushing the Succession's
        ''' EmployeeID. A Nothing o fails when EmployeeID is read, and that is swallowed with the
        ''' list already loaded.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Succession).EmployeeID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Control.Invoke throws when neither this control nor a parent has a handle yet; from
        ''' Databind that ends silently in its catch.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' This is the same Employee source as PhotoEmployeeID and DocumentEmployeeID, each loaded
        ''' with its own facade.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.EmployeeFacade()
            Dim c As List(Of Common.Business.Employee)
            c = f.GetAllEmployees()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Employee()
            ' The prompt shows at index 0 even when GetAllEmployees returns an empty list, which
            ' yields a single-row combo.
            n.Name = "Click to add new Employee"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Employee.Name
            Editor.ValueMember = Database.Columns.Employee.EmployeeID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " SuccessionLocationID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading LocationID from a Succession record and
    ''' listing Locations.
    ''' </summary>
    <Serializable()> Public Class SuccessionLocationID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Location"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' o is cast to Succession and LocationID is selected after the Location rows load; errors
        ''' in the cast or the load end in the empty catch.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Succession).LocationID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Location rows show Location.Name and carry LocationID, preceded by the prompt Location.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.LocationFacade()
            Dim c As List(Of Common.Business.Location)
            c = f.GetAllLocations()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Location()
            n.Name = "Click to add new Location"
            c.Insert(0, n)

            ' The bracketing is the same as in SuccessionDepartmentID: the handler is off for the
            ' three assignments below.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Location.Name
            Editor.ValueMember = Database.Columns.Location.LocationID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " SuccessionPositionID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading PositionID from a Succession record and
    ''' listing Positions.
    ''' </summary>
    <Serializable()> Public Class SuccessionPositionID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Position"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The Succession's PositionID is selected among the Position rows, whose names
        ''' PositionName edits. The selection is pushed once, with no binding left on the combo.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Succession).PositionID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Position rows come from GetAllPositions, with the prompt Position inserted at index 0,
        ''' and are displayed by Position.Name.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.PositionFacade()
            Dim c As List(Of Common.Business.Position)
            c = f.GetAllPositions()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Position()
            n.Name = "Click to add new Position"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Position.Name
            ' Setting ValueMember to PositionID last lets the SelectedValue pushed by Databind
            ' pick the matching Position row.
            Editor.ValueMember = Database.Columns.Position.PositionID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #End Region


    #Region " VeteranType "

    #Region " VeteranTypeName "

    ''' <summary>
    ''' Labelled text box bound to the VeteranType's Name property.
    ''' </summary>
    <Serializable()> Public Class VeteranTypeName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' VeteranType.Name is bound to Text; as with the other text editors, Clear first lets one
        ''' instance follow each record.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.VeteranType.Name)
        End Sub

    End Class

    #End Region


    #End Region


End Namespace
