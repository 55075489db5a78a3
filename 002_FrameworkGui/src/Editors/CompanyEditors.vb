Namespace Editors

    #Region " City "

    #Region " CityName "

    ''' <summary>
    ''' Labelled text box bound to the City's Name property.
    ''' </summary>
    <Serializable()> Public Class CityName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' Sets only the caption shown beside the text box. Layout is suspended around the change,
        ''' and ResumeLayout(False) leaves the pending layout to the next normal layout pass instead
        ''' of forcing one here. DebuggerStepThrough makes the debugger step over this routine.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the inner editor's Text to the member of o named by the constant from
        ''' Database.Columns.City. The binding is two-way: with the WinForms default update mode, a
        ''' typed value is written back to the record when the editor validates, usually when it
        ''' loses focus, not on each keystroke.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Clearing first lets the same control be rebound to another record. Without it,
            ' adding a second binding for Text makes WinForms throw an ArgumentException, because
            ' two bindings may not target one property.
            Me.Editor.DataBindings.Clear()
            ' The data member string must name a property that o exposes, because the binding
            ' reads and writes the record through that property.
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.City.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Code "

    #Region " CodeName "

    ''' <summary>
    ''' Labelled text box bound to the Code's Name property.
    ''' </summary>
    <Serializable()> Public Class CodeName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Same pattern as CityName, except that the member name comes from Database.Columns.Code,
        ''' so o must expose the property that constant names.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Removes the binding left from any earlier record before the new one is added.
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Code.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Company "

    #Region " CompanyAddress1 "

    ''' <summary>
    ''' Labelled text box bound to the Company's Address1 property.
    ''' </summary>
    <Serializable()> Public Class CompanyAddress1 : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            ' Only the caption is set at construction; the field contents arrive later, through
            ' Databind.
            Me.Label = "Address1"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Text is bound two-way to Address1, so an edit reaches o after the editor validates, not
        ''' while the user is still typing.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.Address1)
        End Sub

    End Class

    #End Region


    #Region " CompanyAddress2 "

    ''' <summary>
    ''' Labelled text box bound to the Company's Address2 property.
    ''' </summary>
    <Serializable()> Public Class CompanyAddress2 : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Address2"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Rebinding clears first, so calling this again with a different Company moves the editor
        ''' to that record's Address2 instead of failing on a duplicate Text binding.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.Address2)
        End Sub

    End Class

    #End Region


    #Region " CompanyAllowReminders "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Company's AllowReminders property.
    ''' </summary>
    <Serializable()> Public Class CompanyAllowReminders : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' This class is itself a CheckBox with no separate label control, so the caption goes into
        ''' the box's own Text.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Allow Reminders"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The bindings live on the control itself rather than on an inner Editor, because this
        ''' class is the check box. Checked is bound two-way, so ticking the box sets AllowReminders
        ''' on o once the control validates.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Clearing is needed here too: a second binding on Checked would be rejected.
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Company.AllowReminders)
        End Sub

    End Class

    #End Region


    #Region " CompanyCityID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading CityID from a Company record and
    ''' listing Cities.
    ''' </summary>
    <Serializable()> Public Class CompanyCityID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            ' Only the caption is set here; the list items are loaded on every Databind call, not
            ' at construction.
            Me.Label = "City"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Fills the list and then selects o's CityID. No binding is added to the editor, so the
        ''' pick flows one way: changing the combo later does not write a new CityID back into o,
        ''' and a caller must read SelectedValue itself. o must be a Common.Business.Company, or the
        ''' cast fails.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Every exception in the sequence is caught and discarded, including a failed cast, a
            ' failed load, or Invoke before the control's handle exists. The editor then keeps
            ' whatever list and selection it had when the failure occurred.
            Try
                ' Drops any bindings that earlier code put on the editor, so nothing else drives
                ' its value.
                Me.Editor.DataBindings.Clear()
                ' Reloads the choices from the facade on every call and replaces the previous
                ' DataSource before any selection is made.
                Me.DataBind()
                ' Works only because LoadDatasource has already set ValueMember, so the combo
                ' looks up the item whose CityID equals the record's. Example: with the
                ' placeholder at index 0 and three cities behind it, a record matching the second
                ' returned city selects index 2.
                Me.Editor.SelectedValue = CType(o, Common.Business.Company).CityID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Control.Invoke runs LoadDatasource on the thread that owns the control's handle, blocks
        ''' until it returns, and rethrows to the caller any exception it raised.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Builds the choices: every city the facade returns, with a placeholder item in front,
        ''' then installs them as the editor's DataSource.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.CityFacade()
            Dim c As List(Of Common.Business.City)
            ' The returned list is modified in place below, so it must not be Nothing. If it is,
            ' Insert throws, and the error reaches Databind through Invoke.
            c = f.GetAllCities()

            ' Set on every load, before the placeholder is added.
            Me.AllowAddNewItem = True
            Dim n As New Common.Business.City()
            n.Name = "Click to add new City"
            ' Inserting at 0 puts the placeholder first and shifts each loaded city up by one
            ' index. Cities at 0–2 end up at 1–3.
            c.Insert(0, n)

            ' The DataSource swap below runs between the base class's RemoveSelectionHandler and
            ' AddSelectionHandler calls. The selection-change events a ComboBox raises when its
            ' DataSource is replaced therefore fall inside that window.
            Me.RemoveSelectionHandler()

            ' The placeholder is a real City object in this list, so it is shown and selectable
            ' like any other entry.
            Editor.DataSource = c
            ' Each item, the placeholder included, shows its Name.
            Editor.DisplayMember = Database.Columns.City.Name
            ' SelectedValue is matched and reported through this member, which Databind relies on
            ' as soon as the load returns.
            Editor.ValueMember = Database.Columns.City.CityID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' Control.Invoke takes a Delegate, so this parameterless type wraps LoadDatasource. Each
        ''' combo class in the namespace declares its own copy.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " CompanyCountyID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading CountyID from a Company record and
    ''' listing Counties.
    ''' </summary>
    <Serializable()> Public Class CompanyCountyID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "County"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Same one-way selection as CompanyCityID: the County list is rebuilt, and then CountyID
        ''' from the Company is selected without any binding being added.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' A CountyID with no matching entry in the rebuilt list selects nothing from the
                ' loaded counties.
                Me.Editor.SelectedValue = CType(o, Common.Business.Company).CountyID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Reloads counties from the facade each time and prepends a placeholder.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.CountyFacade()
            Dim c As List(Of Common.Business.County)
            c = f.GetAllCounties()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.County()
            n.Name = "Click to add new County"
            ' If GetAllCounties returns an empty list, the placeholder becomes the only item, at
            ' index 0.
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            ' The replacement happens with the selection handler removed, as in CompanyCityID.
            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.County.Name
            Editor.ValueMember = Database.Columns.County.CountyID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " CompanyDistrictID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading DistrictID from a Company record and
    ''' listing Districts.
    ''' </summary>
    <Serializable()> Public Class CompanyDistrictID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "District"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Visual Basic names are case-insensitive, so this Databind(o) and the parameterless
        ''' DataBind below are one overloaded name. The call without arguments resolves to the empty
        ''' overload.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' The cast targets Company even though the list holds Districts; the District IDs
                ' are matched against the Company's DistrictID.
                Me.Editor.SelectedValue = CType(o, Common.Business.Company).DistrictID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Loads districts through DistrictFacade, with the same placeholder-first layout as the
        ''' other combo editors.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.DistrictFacade()
            Dim c As List(Of Common.Business.District)
            c = f.GetAllDistricts()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.District()
            n.Name = "Click to add new District"
            c.Insert(0, n)

            ' Rebinding without the handler keeps the base class's selection handling out of the
            ' list swap.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.District.Name
            Editor.ValueMember = Database.Columns.District.DistrictID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " CompanyEmail "

    ''' <summary>
    ''' Labelled text box bound to the Company's Email property.
    ''' </summary>
    <Serializable()> Public Class CompanyEmail : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Email"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Email is bound to Text and exchanged as a plain string, written back to o after
        ''' validation.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.Email)
        End Sub

    End Class

    #End Region


    #Region " CompanyFaxNumber "

    ''' <summary>
    ''' Labelled text box bound to the Company's FaxNumber property.
    ''' </summary>
    <Serializable()> Public Class CompanyFaxNumber : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Fax Number"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The label reads Fax Number while the bound member is FaxNumber; the caption is display
        ''' text only and plays no part in the binding.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.FaxNumber)
        End Sub

    End Class

    #End Region


    #Region " CompanyFirstDayOfWeekDayID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading FirstDayOfWeekDayID from a Company record and
    ''' listing WeekDays.
    ''' </summary>
    <Serializable()> Public Class CompanyFirstDayOfWeekDayID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "First Day Of Week"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' One-way selection of FirstDayOfWeekDayID. The user's pick stays in the combo and is not
        ''' pushed back into the Company.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' Runs only after DataBind has returned, because Invoke is synchronous, so the
                ' weekday list and ValueMember are already in place.
                Me.Editor.SelectedValue = CType(o, Common.Business.Company).FirstDayOfWeekDayID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Each weekday the facade returns becomes an item, behind a placeholder at index 0.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.WeekDayFacade()
            Dim c As List(Of Common.Business.WeekDay)
            c = f.GetAllWeekDays()

            ' Set on every reload, before the placeholder is prepended.
            Me.AllowAddNewItem = True
            Dim n As New Common.Business.WeekDay()
            n.Name = "Click to add new WeekDay"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.WeekDay.Name
            ' WeekDayID is the value matched against the Company's FirstDayOfWeekDayID.
            Editor.ValueMember = Database.Columns.WeekDay.WeekDayID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " CompanyFirstValidPostingDate "

    ''' <summary>
    ''' Labelled date picker bound to the Company's FirstValidPostingDate property.
    ''' </summary>
    <Serializable()> Public Class CompanyFirstValidPostingDate : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "First Valid Posting Date"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the editor's Value instead of Text, so the picker's value is what is exchanged
        ''' with FirstValidPostingDate on o, written back after validation.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Clearing first keeps a second binding on Value from being rejected when the control
            ' is reused.
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Company.FirstValidPostingDate)
        End Sub

    End Class

    #End Region


    #Region " CompanyLegalName "

    ''' <summary>
    ''' Labelled text box bound to the Company's LegalName property.
    ''' </summary>
    <Serializable()> Public Class CompanyLegalName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Legal Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' LegalName and Name are separate members bound by separate editors, so editing one leaves
        ''' the other unchanged.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.LegalName)
        End Sub

    End Class

    #End Region


    #Region " CompanyLogo "

    ''' <summary>
    ''' Labelled text box bound to the Company's Logo property.
    ''' </summary>
    <Serializable()> Public Class CompanyLogo : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Logo"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The logo is edited as text here, bound to Text like the other string fields.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.Logo)
        End Sub

    End Class

    #End Region


    #Region " CompanyName "

    ''' <summary>
    ''' Labelled text box bound to the Company's Name property.
    ''' </summary>
    <Serializable()> Public Class CompanyName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the Company's Name through Database.Columns.Company, not through the City or Code
        ''' constants that the other Name editors use.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.Name)
        End Sub

    End Class

    #End Region


    #Region " CompanyPhoneNumber "

    ''' <summary>
    ''' Labelled text box bound to the Company's PhoneNumber property.
    ''' </summary>
    <Serializable()> Public Class CompanyPhoneNumber : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Phone Number"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Two-way Text binding; whatever the user types is written to PhoneNumber as entered,
        ''' since no format is applied here.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.PhoneNumber)
        End Sub

    End Class

    #End Region


    #Region " CompanyPrintZeroLines "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Company's PrintZeroLines property.
    ''' </summary>
    <Serializable()> Public Class CompanyPrintZeroLines : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Print Zero Lines"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Checked is bound two-way to PrintZeroLines, so toggling the box updates o once the
        ''' control validates.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Company.PrintZeroLines)
        End Sub

    End Class

    #End Region


    #Region " CompanySharedDirectory "

    ''' <summary>
    ''' Labelled text box bound to the Company's SharedDirectory property.
    ''' </summary>
    <Serializable()> Public Class CompanySharedDirectory : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Shared Directory"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The path is bound as plain text; nothing here checks that the directory exists.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.SharedDirectory)
        End Sub

    End Class

    #End Region


    #Region " CompanyStartDateTime "

    ''' <summary>
    ''' Labelled date picker bound to the Company's StartDateTime property.
    ''' </summary>
    <Serializable()> Public Class CompanyStartDateTime : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Start Date Time"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Value binding again, so StartDateTime is exchanged through the picker's value rather
        ''' than parsed from typed text.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Company.StartDateTime)
        End Sub

    End Class

    #End Region


    #Region " CompanyTaxNumber "

    ''' <summary>
    ''' Labelled text box bound to the Company's TaxNumber property.
    ''' </summary>
    <Serializable()> Public Class CompanyTaxNumber : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Tax Number"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Same Text binding as the other Company string fields; clearing first allows the editor
        ''' to be rebound.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.TaxNumber)
        End Sub

    End Class

    #End Region


    #Region " CompanyTemplateDirectory "

    ''' <summary>
    ''' Labelled text box bound to the Company's TemplateDirectory property.
    ''' </summary>
    <Serializable()> Public Class CompanyTemplateDirectory : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Template Directory"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' TemplateDirectory is bound as text, like SharedDirectory, and nothing here checks the
        ''' path.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.TemplateDirectory)
        End Sub

    End Class

    #End Region


    #Region " CompanyUseChangeLog "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Company's UseChangeLog property.
    ''' </summary>
    <Serializable()> Public Class CompanyUseChangeLog : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Use Change Log"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Checked is bound two-way to UseChangeLog on o.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Company.UseChangeLog)
        End Sub

    End Class

    #End Region


    #Region " CompanyWebsite "

    ''' <summary>
    ''' Labelled text box bound to the Company's Website property.
    ''' </summary>
    <Serializable()> Public Class CompanyWebsite : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Website"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Website is bound as plain text; the value is neither validated nor opened here.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.Website)
        End Sub

    End Class

    #End Region


    #Region " CompanyZipCode "

    ''' <summary>
    ''' Labelled text box bound to the Company's ZipCode property.
    ''' </summary>
    <Serializable()> Public Class CompanyZipCode : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Zip Code"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' ZipCode is edited as text, so any characters typed are written back unchanged.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Company.ZipCode)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Country "

    #Region " CountryCode "

    ''' <summary>
    ''' Labelled text box bound to the Country's Code property.
    ''' </summary>
    <Serializable()> Public Class CountryCode : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Code"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds to the Country record's Code, using the member name from Database.Columns.Country.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Country.Code)
        End Sub

    End Class

    #End Region


    #Region " CountryIsActive "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Country's IsActive property.
    ''' </summary>
    <Serializable()> Public Class CountryIsActive : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Is Active"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Check box bound on itself, not on an inner editor, to Country's IsActive.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Country.IsActive)
        End Sub

    End Class

    #End Region


    #Region " CountryName "

    ''' <summary>
    ''' Labelled text box bound to the Country's Name property.
    ''' </summary>
    <Serializable()> Public Class CountryName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Uses the Country column constant, so o must be a record that exposes it.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Country.Name)
        End Sub

    End Class

    #End Region


    #Region " CountryShortName "

    ''' <summary>
    ''' Labelled text box bound to the Country's ShortName property.
    ''' </summary>
    <Serializable()> Public Class CountryShortName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Short Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds ShortName, a separate member from Name.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Country.ShortName)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " County "

    #Region " CountyName "

    ''' <summary>
    ''' Labelled text box bound to the County's Name property.
    ''' </summary>
    <Serializable()> Public Class CountyName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' County's Name is bound here; CompanyCountyID shows the same member as its display text.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.County.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Department "

    #Region " DepartmentDescription "

    ''' <summary>
    ''' Labelled text box bound to the Department's Description property.
    ''' </summary>
    <Serializable()> Public Class DepartmentDescription : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Description"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Description is bound two-way to Text and written back after validation.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Department.Description)
        End Sub

    End Class

    #End Region


    #Region " DepartmentLocationID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading LocationID from a Department record and
    ''' listing Locations.
    ''' </summary>
    <Serializable()> Public Class DepartmentLocationID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Location"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' One-way selection of the Department's LocationID from a freshly loaded Location list.
        ''' Any failure is swallowed by the Catch.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' The cast is to Department, so passing a record of another type ends in the Catch
                ' with the list loaded and nothing selected from the record.
                Me.Editor.SelectedValue = CType(o, Common.Business.Department).LocationID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Loads every Location through LocationFacade and prepends the placeholder, as the other
        ''' combo editors do.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.LocationFacade()
            Dim c As List(Of Common.Business.Location)
            ' A Nothing result would make the Insert below throw inside Invoke.
            c = f.GetAllLocations()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Location()
            n.Name = "Click to add new Location"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Location.Name
            ' LocationID is the value the combo matches against the Department's LocationID.
            Editor.ValueMember = Database.Columns.Location.LocationID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " DepartmentName "

    ''' <summary>
    ''' Labelled text box bound to the Department's Name property.
    ''' </summary>
    <Serializable()> Public Class DepartmentName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Department's Name is bound like the other Name editors but through the Department column
        ''' constant.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Department.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " District "

    #Region " DistrictCountryID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading CountryID from a District record and
    ''' listing Countries.
    ''' </summary>
    <Serializable()> Public Class DistrictCountryID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Country"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' One-way selection of a District's CountryID. The list is rebuilt on every call, and the
        ''' record is never written to.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' SelectedValue is set only after the synchronous load, so ValueMember is already
                ' CountryID.
                Me.Editor.SelectedValue = CType(o, Common.Business.District).CountryID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Lists every country from CountryFacade behind a placeholder item.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.CountryFacade()
            Dim c As List(Of Common.Business.Country)
            ' Two countries returned here become items 1 and 2 once the placeholder takes index 0.
            c = f.GetAllCountries()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Country()
            n.Name = "Click to add new Country"
            ' The placeholder goes first so it heads the drop-down.
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Country.Name
            Editor.ValueMember = Database.Columns.Country.CountryID

            ' Restores the selection handling that was removed before the DataSource swap.
            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' Delegate type used only to pass LoadDatasource to Control.Invoke.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " DistrictName "

    ''' <summary>
    ''' Labelled text box bound to the District's Name property.
    ''' </summary>
    <Serializable()> Public Class DistrictName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' District's Name, bound through the District column constant; CompanyDistrictID shows the
        ''' same member as its display text.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.District.Name)
        End Sub

    End Class

    #End Region


    #Region " DistrictShortName "

    ''' <summary>
    ''' Labelled text box bound to the District's ShortName property.
    ''' </summary>
    <Serializable()> Public Class DistrictShortName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Short Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' ShortName is bound separately from Name, with the same clear-then-add pattern.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.District.ShortName)
        End Sub

    End Class

    #End Region


    #End Region


End Namespace
