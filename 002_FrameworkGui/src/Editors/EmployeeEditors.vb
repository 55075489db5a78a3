' Provides one editor control per Employee field, each built on a labelled text box, date picker,
' numeric box or combo, or directly on a check box, and each implementing IEditorControl. Callers
' construct a control, which only sets its caption, and then call Databind with the Employee being
' edited; calling Databind again rebinds the control to another object. Text, date, numeric and
' check-box editors attach a WinForms binding from one control property to one Employee property
' named in Columns.Employee, so edits flow back through that binding. Combo editors instead fetch
' a full lookup list from a facade on the control's thread, put a "Click to add new" placeholder
' at its head, and then select the Employee's current ID.
Option Strict On
Imports Common
Imports Common.Business
Imports Database


Namespace Editors
    ''' <summary>
    ''' Text editor for the Employee's second address line; like each editor here it is made in two
    ''' steps, with the constructor setting the caption and Databind attaching an Employee.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeAddress2
        Inherits XPTextBoxLabel
        Implements IEditorControl

        ''' <summary>
        ''' No data is attached here; until Databind runs, edits in the text box reach no object.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' DebuggerStepThrough makes the debugger step over this setup. SuspendLayout with
        ''' ResumeLayout(False) keeps the caption change from running a layout pass of its own, so
        ''' the pending layout is left to the next pass the control or its parent performs.
        ''' </summary>
        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Address2"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Clearing first lets Databind be called again for another Employee: WinForms rejects
            ' a second binding to the same control property, so without Clear the Add below would
            ' throw on the second call.
            Editor.DataBindings.Clear()
            ' The binding reads the property named by the third argument from o and, by default,
            ' writes the edited text back to it when the text box validates, so nothing else here
            ' copies values to the Employee. The name must match a property that o has, or Add
            ' throws.
            Editor.DataBindings.Add("Text", o, Columns.Employee.Address2)
        End Sub

    End Class

    ''' <summary>
    ''' Third address line, with the same shape as EmployeeAddress2; only the caption and the bound
    ''' property differ, so a change to the shared pattern has to be repeated in each text editor
    ''' below.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeAddress3
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Address3"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.Address3)
        End Sub

    End Class

    ''' <summary>
    ''' Date editor for the birth date. It binds the picker's Value, not Text, so the date moves
    ''' between the picker and the Employee as a value rather than as formatted text.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeBirthDate
        Inherits XPDatePickerLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Birth Date"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Uses the same reset-then-add order as the text editors, so rebinding to another
            ' Employee replaces the old Value binding instead of colliding with it.
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Value", o, Columns.Employee.BirthDate)
        End Sub

    End Class

    ''' <summary>
    ''' Numeric editor for the bonus percent, bound through Value so the number is exchanged
    ''' directly; any limits on the value come from the base numeric control, not from this class.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeBonusPercent
        Inherits XPNumericLabel
        Implements IEditorControl

        Public Sub New()
            ' Explicit call to the base constructor; the editors without this line get the same
            ' call implicitly, so the base parts exist before InitializeControl sets the caption.
            MyBase.New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Bonus Percent"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Value", o, Columns.Employee.BonusPercent)
        End Sub

    End Class

    ''' <summary>
    ''' Text editor for the cell phone, following the same construct-then-Databind order as the
    ''' other text editors.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeCellPhone
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Cell Phone"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.CellPhone)
        End Sub

    End Class

    ''' <summary>
    ''' Lookup editor for the Employee's city: the combo lists every city, shows each Name and holds
    ''' the CityID as the item value, which Databind then uses to select the Employee's city.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeCityID
        Inherits XPComboLabel
        Implements IEditorControl

        ''' <summary>
        ''' Parameterless delegate type matching LoadDatasource, needed because Invoke takes a
        ''' Delegate; each combo editor declares its own copy of it.
        ''' </summary>
        Public Delegate Sub InitializeData()

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "City"
            ResumeLayout(False)

        End Sub

        ''' <summary>
        ''' Precondition: o must be an Employee. Another type fails the CType cast, and Nothing
        ''' fails on reading CityID. Both exceptions pass through the Catch below to the caller.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Editor.DataBindings.Clear()
                ' This resolves to the parameterless DataBind overload, since VB ignores case and
                ' picks the overload by argument count, so it is not a recursive call. It must run
                ' before the next line, because SelectedValue can be set only once ValueMember is
                ' in place.
                DataBind()
                ' The ID is assigned, not bound, so a later pick in the combo is not written back
                ' to o by this method. For example, a CityID of 7 selects the loaded city whose
                ' CityID is 7, which sits at index 1 or later because index 0 holds the
                ' placeholder.
                Editor.SelectedValue = CType(o, Employee).CityID
            Catch ex As Exception
                Throw

            End Try
        End Sub

        ''' <summary>
        ''' Public so the list can be reloaded without an Employee; doing so replaces the items and
        ''' the selection that assigning DataSource makes, and it does not reselect an ID. Invoke
        ''' runs LoadDatasource on the thread that owns the control's handle and waits for it, so a
        ''' caller on another thread is blocked until loading ends, and a control with no handle on
        ''' itself or a parent cannot run it.
        ''' </summary>
        Public Sub DataBind()
            Invoke(New InitializeData(AddressOf LoadDatasource))
        End Sub

        ''' <summary>
        ''' Rebuilds the whole list on each call, so each Databind costs one GetAllCities fetch.
        ''' Worked case: if three cities come back, the list becomes four items, with the
        ''' placeholder at index 0 and the cities at 1 to 3; an empty result leaves only the
        ''' placeholder.
        ''' </summary>
        Private Sub LoadDatasource()
            Dim f As New CityFacade
            Dim list As List(Of City) = f.GetAllCities
            ' AllowAddNewItem is turned on again on each load, before the new list is attached;
            ' every lookup editor here sets it to True.
            AllowAddNewItem = True
            Dim firstItem As New City
            ' Only Name is set on the placeholder, so it shows in the list but carries whatever
            ' CityID a new City starts with.
            firstItem.Name = "Click to add new City"
            list.Insert(0, firstItem)
            ' The selection handler is detached while DataSource, DisplayMember and ValueMember
            ' change, because each of those assignments can move the selection and raise selection
            ' events. Reattaching at the end means the handler sees only later picks; an exception
            ' between the two calls would leave it detached.
            RemoveSelectionHandler()
            Editor.DataSource = list
            ' DisplayMember and ValueMember name City properties; ValueMember must be set before
            ' Databind assigns SelectedValue, as a ListControl refuses a non-null SelectedValue
            ' without one.
            Editor.DisplayMember = Columns.City.Name
            Editor.ValueMember = Columns.City.CityID
            AddSelectionHandler()
        End Sub

    End Class

    ''' <summary>
    ''' Lookup editor for the Employee's code, built the same way as EmployeeCityID: Databind loads
    ''' all codes, then selects the Employee's CodeID.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeCodeID
        Inherits XPComboLabel
        Implements IEditorControl

        Public Delegate Sub InitializeData()

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Code"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Editor.DataBindings.Clear()
                DataBind()
                ' As with the city, o must be an Employee; a wrong type or Nothing throws here,
                ' and the Catch passes it on unchanged. The list is already attached, so the ID is
                ' looked up among the loaded codes.
                Editor.SelectedValue = CType(o, Employee).CodeID
            Catch ex As Exception
                Throw

            End Try
        End Sub

        Public Sub DataBind()
            Invoke(New InitializeData(AddressOf LoadDatasource))
        End Sub

        Private Sub LoadDatasource()
            Dim f As New CodeFacade
            Dim list As List(Of Code) = f.GetAllCodes
            AllowAddNewItem = True
            Dim firstItem As New Code
            firstItem.Name = "Click to add new Code"
            ' Index 0 belongs to the placeholder, so real codes start at index 1; code that reads
            ' the combo by index has to allow for that offset.
            list.Insert(0, firstItem)
            RemoveSelectionHandler()
            Editor.DataSource = list
            Editor.DisplayMember = Columns.Code.Name
            Editor.ValueMember = Columns.Code.CodeID
            AddSelectionHandler()
        End Sub

    End Class

    ''' <summary>
    ''' Free-text comments editor; it binds Text in the same way as the address fields.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeComments
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Comments"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.Comments)
        End Sub

    End Class

    ''' <summary>
    ''' Date editor for the date stamp. Like the other pickers it binds Value in both directions, so
    ''' a date chosen here is written back to the Employee's DateStamp when the picker validates.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeDateStamp
        Inherits XPDatePickerLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Date Stamp"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Value", o, Columns.Employee.DateStamp)
        End Sub

    End Class

    ''' <summary>
    ''' Degrees are held as a single text value; the editor binds Text and does no splitting or
    ''' joining of its own.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeDegrees
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Degrees"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.Degrees)
        End Sub

    End Class

    ''' <summary>
    ''' Department lookup editor; the department list is fetched again on each Databind, because
    ''' LoadDatasource runs each time.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeDepartmentID
        Inherits XPComboLabel
        Implements IEditorControl

        Public Delegate Sub InitializeData()

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Department"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Editor.DataBindings.Clear()
                DataBind()
                ' Assigned after DataBind, so the department list and its ValueMember are in place
                ' when the ID is matched.
                Editor.SelectedValue = CType(o, Employee).DepartmentID
            Catch ex As Exception
                Throw

            End Try
        End Sub

        Public Sub DataBind()
            Invoke(New InitializeData(AddressOf LoadDatasource))
        End Sub

        Private Sub LoadDatasource()
            Dim f As New DepartmentFacade
            Dim list As List(Of Department) = f.GetAllDepartments
            ' Turned on again on each reload, before the department list is attached.
            AllowAddNewItem = True
            Dim firstItem As New Department
            firstItem.Name = "Click to add new Department"
            list.Insert(0, firstItem)
            RemoveSelectionHandler()
            Editor.DataSource = list
            Editor.DisplayMember = Columns.Department.Name
            Editor.ValueMember = Columns.Department.DepartmentID
            AddSelectionHandler()
        End Sub

    End Class

    ''' <summary>
    ''' District lookup editor, with the same structure as the other ID combos; its own
    ''' InitializeData delegate is used only by DataBind.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeDistrictID
        Inherits XPComboLabel
        Implements IEditorControl

        Public Delegate Sub InitializeData()

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "District"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Editor.DataBindings.Clear()
                DataBind()
                ' Only the DistrictID is taken from o; the combo is not bound to the Employee, so
                ' this read is the only link between them.
                Editor.SelectedValue = CType(o, Employee).DistrictID
            Catch ex As Exception
                Throw

            End Try
        End Sub

        Public Sub DataBind()
            Invoke(New InitializeData(AddressOf LoadDatasource))
        End Sub

        Private Sub LoadDatasource()
            Dim f As New DistrictFacade
            Dim list As List(Of District) = f.GetAllDistricts
            AllowAddNewItem = True
            Dim firstItem As New District
            firstItem.Name = "Click to add new District"
            list.Insert(0, firstItem)
            ' The handler stays off while the three list properties change; AddSelectionHandler
            ' re-enables it once the list shows the districts.
            RemoveSelectionHandler()
            Editor.DataSource = list
            Editor.DisplayMember = Columns.District.Name
            Editor.ValueMember = Columns.District.DistrictID
            AddSelectionHandler()
        End Sub

    End Class

    ''' <summary>
    ''' First e-mail address, edited as plain text through a Text binding.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeEmail1
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Email1"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.Email1)
        End Sub

    End Class

    ''' <summary>
    ''' Second e-mail address; it is a separate control bound to its own Employee property, so the
    ''' two addresses are edited independently.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeEmail2
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Email2"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.Email2)
        End Sub

    End Class

    ''' <summary>
    ''' Numeric editor for exemptions, bound through Value like EmployeeBonusPercent and, like it,
    ''' calling MyBase.New explicitly.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeExemptions
        Inherits XPNumericLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Exemptions"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Value", o, Columns.Employee.Exemptions)
        End Sub

    End Class

    ''' <summary>
    ''' Fax number editor, bound through Text like the other phone fields.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeFaxPhone
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Fax Phone"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.FaxPhone)
        End Sub

    End Class

    ''' <summary>
    ''' First name text editor; the data member is the Employee property named by
    ''' Columns.Employee.FirstName, which must exist on the object passed to Databind.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeFirstName
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "First Name"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.FirstName)
        End Sub

    End Class

    ''' <summary>
    ''' Gender type lookup; its placeholder text spells the type without a space, unlike the caption
    ''' "Gender Type".
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeGenderTypeID
        Inherits XPComboLabel
        Implements IEditorControl

        Public Delegate Sub InitializeData()

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Gender Type"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Editor.DataBindings.Clear()
                DataBind()
                Editor.SelectedValue = CType(o, Employee).GenderTypeID
            Catch ex As Exception
                Throw

            End Try
        End Sub

        Public Sub DataBind()
            Invoke(New InitializeData(AddressOf LoadDatasource))
        End Sub

        Private Sub LoadDatasource()
            Dim f As New GenderTypeFacade
            ' GetAllGenderTypes supplies the full list, and the placeholder is then put in front
            ' of it, so the combo shows one more item than the count returned.
            Dim list As List(Of GenderType) = f.GetAllGenderTypes
            AllowAddNewItem = True
            Dim firstItem As New GenderType
            firstItem.Name = "Click to add new GenderType"
            list.Insert(0, firstItem)
            RemoveSelectionHandler()
            Editor.DataSource = list
            Editor.DisplayMember = Columns.GenderType.Name
            Editor.ValueMember = Columns.GenderType.GenderTypeID
            AddSelectionHandler()
        End Sub

    End Class

    ''' <summary>
    ''' Hire date picker, bound through Value; rebinding clears the previous date binding first.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeHireDate
        Inherits XPDatePickerLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Hire Date"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Value", o, Columns.Employee.HireDate)
        End Sub

    End Class

    ''' <summary>
    ''' Home phone editor, bound through Text.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeHomePhone
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Home Phone"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.HomePhone)
        End Sub

    End Class

    ''' <summary>
    ''' Unlike the labelled editors, this derives straight from CheckBox, so Text is the box's own
    ''' caption and bindings go on the control itself rather than on an Editor part.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeIsHourly
        Inherits CheckBox
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Text = "Is Hourly"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            DataBindings.Clear()
            ' Binds Checked, a Boolean, so IsHourly is exchanged as true or false.
            DataBindings.Add("Checked", o, Columns.Employee.IsHourly)
        End Sub

    End Class

    ''' <summary>
    ''' Second check-box editor, the same as EmployeeIsHourly but bound to IsRehirable.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeIsRehirable
        Inherits CheckBox
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Text = "Is Rehirable"
            ResumeLayout(False)

        End Sub

        ''' <summary>
        ''' Clears the control's own bindings, not those of an editor part, since the check box is
        ''' itself the editor.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            DataBindings.Clear()
            DataBindings.Add("Checked", o, Columns.Employee.IsRehirable)
        End Sub

    End Class

    ''' <summary>
    ''' Laborer lookup editor: all laborers are loaded behind a placeholder, then the Employee's
    ''' LaborerID is selected.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeLaborerID
        Inherits XPComboLabel
        Implements IEditorControl

        Public Delegate Sub InitializeData()

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Laborer"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Editor.DataBindings.Clear()
                DataBind()
                Editor.SelectedValue = CType(o, Employee).LaborerID
            Catch ex As Exception
                Throw

            End Try
        End Sub

        ''' <summary>
        ''' Same synchronous Invoke as in the other lookups: the caller waits until the laborer list
        ''' is loaded.
        ''' </summary>
        Public Sub DataBind()
            Invoke(New InitializeData(AddressOf LoadDatasource))
        End Sub

        Private Sub LoadDatasource()
            Dim f As New LaborerFacade
            Dim list As List(Of Laborer) = f.GetAllLaborers
            AllowAddNewItem = True
            Dim firstItem As New Laborer
            firstItem.Name = "Click to add new Laborer"
            list.Insert(0, firstItem)
            RemoveSelectionHandler()
            Editor.DataSource = list
            Editor.DisplayMember = Columns.Laborer.Name
            Editor.ValueMember = Columns.Laborer.LaborerID
            AddSelectionHandler()
        End Sub

    End Class

    ''' <summary>
    ''' Languages are edited as a single text value through a Text binding.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeLanguages
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Languages"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.Languages)
        End Sub

    End Class

    ''' <summary>
    ''' Last name text editor, bound through Text.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeLastName
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Last Name"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.LastName)
        End Sub

    End Class

    ''' <summary>
    ''' Location lookup editor; it shows location names while the selected value is the LocationID.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeLocationID
        Inherits XPComboLabel
        Implements IEditorControl

        Public Delegate Sub InitializeData()

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Location"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Editor.DataBindings.Clear()
                DataBind()
                Editor.SelectedValue = CType(o, Employee).LocationID
            Catch ex As Exception
                Throw

            End Try
        End Sub

        Public Sub DataBind()
            Invoke(New InitializeData(AddressOf LoadDatasource))
        End Sub

        Private Sub LoadDatasource()
            Dim f As New LocationFacade
            Dim list As List(Of Location) = f.GetAllLocations
            AllowAddNewItem = True
            Dim firstItem As New Location
            firstItem.Name = "Click to add new Location"
            list.Insert(0, firstItem)
            RemoveSelectionHandler()
            ' DataSource is assigned before DisplayMember and ValueMember, with the selection
            ' handler still detached.
            Editor.DataSource = list
            Editor.DisplayMember = Columns.Location.Name
            Editor.ValueMember = Columns.Location.LocationID
            AddSelectionHandler()
        End Sub

    End Class

    ''' <summary>
    ''' Middle name text editor, bound through Text.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeMiddleName
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Middle Name"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.MiddleName)
        End Sub

    End Class

    ''' <summary>
    ''' Mobility type lookup; like the gender type, its placeholder text has no space in the type
    ''' name.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeMobilityTypeID
        Inherits XPComboLabel
        Implements IEditorControl

        Public Delegate Sub InitializeData()

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Mobility Type"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Editor.DataBindings.Clear()
                DataBind()
                Editor.SelectedValue = CType(o, Employee).MobilityTypeID
            Catch ex As Exception
                Throw

            End Try
        End Sub

        Public Sub DataBind()
            Invoke(New InitializeData(AddressOf LoadDatasource))
        End Sub

        Private Sub LoadDatasource()
            Dim f As New MobilityTypeFacade
            Dim list As List(Of MobilityType) = f.GetAllMobilityTypes
            AllowAddNewItem = True
            Dim firstItem As New MobilityType
            firstItem.Name = "Click to add new MobilityType"
            list.Insert(0, firstItem)
            RemoveSelectionHandler()
            Editor.DataSource = list
            Editor.DisplayMember = Columns.MobilityType.Name
            Editor.ValueMember = Columns.MobilityType.MobilityTypeID
            AddSelectionHandler()
        End Sub

    End Class

    ''' <summary>
    ''' Editor for the Employee's Name property, separate from the first, middle and last name
    ''' editors; each binds its own property.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeName
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Name"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.Name)
        End Sub

    End Class

    ''' <summary>
    ''' Number is edited as text through Text, not through a numeric editor, so whatever type the
    ''' property has is converted to and from a string by the binding.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeNumber
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Number"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.Number)
        End Sub

    End Class

    ''' <summary>
    ''' Office phone editor, bound through Text.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeOfficePhone
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Office Phone"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Text", o, Columns.Employee.OfficePhone)
        End Sub

    End Class

    ''' <summary>
    ''' Plan lookup editor; Databind loads all plans, then selects the Employee's PlanID.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeePlanID
        Inherits XPComboLabel
        Implements IEditorControl

        Public Delegate Sub InitializeData()

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Plan"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Editor.DataBindings.Clear()
                DataBind()
                Editor.SelectedValue = CType(o, Employee).PlanID
            Catch ex As Exception
                Throw

            End Try
        End Sub

        Public Sub DataBind()
            Invoke(New InitializeData(AddressOf LoadDatasource))
        End Sub

        Private Sub LoadDatasource()
            Dim f As New PlanFacade
            Dim list As List(Of Plan) = f.GetAllPlans
            AllowAddNewItem = True
            Dim firstItem As New Plan
            ' The placeholder's Name is the only field set, so it appears first in the list by
            ' that text while its PlanID stays at a new Plan's starting value.
            firstItem.Name = "Click to add new Plan"
            list.Insert(0, firstItem)
            RemoveSelectionHandler()
            Editor.DataSource = list
            Editor.DisplayMember = Columns.Plan.Name
            Editor.ValueMember = Columns.Plan.PlanID
            AddSelectionHandler()
        End Sub

    End Class

    ''' <summary>
    ''' Position date picker, bound through Value like the other date editors.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeePositionDate
        Inherits XPDatePickerLabel
        Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <global.System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            SuspendLayout()
            Label = "Position Date"
            ResumeLayout(False)

        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            ' Bound in both directions, so a date picked here is written back to the Employee's
            ' PositionDate when the picker validates.
            Editor.DataBindings.Add("Value", o, Columns.Employee.PositionDate)
        End Sub

    End Class

End Namespace
