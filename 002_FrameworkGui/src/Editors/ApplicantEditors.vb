Namespace Editors

    #Region " Applicant "

    #Region " ApplicantApplicationDate "

    ''' <summary>
    ''' Labelled date picker bound to the Applicant's ApplicationDate property.
    ''' </summary>
    <Serializable()> Public Class ApplicantApplicationDate : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        ''' <summary>
        ''' The constructor only sets the caption. Until Databind is called the control is attached
        ''' to no record, so it can sit on a form before any data is loaded.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' DebuggerStepThrough makes the debugger step over this method. The
        ''' SuspendLayout/ResumeLayout(False) pair keeps the caption change from starting a layout
        ''' pass of its own. Passing False leaves layout to the next normal pass instead of forcing
        ''' one now.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Application Date"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the inner Editor's Value to the named property of o, so edits reach o through
        ''' WinForms data binding. Clearing first makes repeated calls work: a second binding for
        ''' Value on the same control would raise an ArgumentException. The string from
        ''' Database.Columns.Applicant must match a property that o exposes, or the binding cannot
        ''' resolve.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Applicant.ApplicationDate)
        End Sub

    End Class

    #End Region


    #Region " ApplicantBirthDate "

    ''' <summary>
    ''' Labelled date picker bound to the Applicant's BirthDate property.
    ''' </summary>
    <Serializable()> Public Class ApplicantBirthDate : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        ''' <summary>
        ''' As with every editor in this file, the caption is fixed here and the data source arrives
        ''' later through Databind.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Birth Date"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Calling this again with another Applicant moves the binding to the new object. The old
        ''' object stops receiving edits as soon as Clear runs.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Applicant.BirthDate)
        End Sub

    End Class

    #End Region


    #Region " ApplicantCellPhone "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's CellPhone property.
    ''' </summary>
    <Serializable()> Public Class ApplicantCellPhone : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        ''' <summary>
        ''' Text-box editors differ from the date and number ones only in binding Text instead of
        ''' Value.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Cell Phone"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds Text, so the phone number is carried as whatever string the property holds. This
        ''' method applies no format or check of its own.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.CellPhone)
        End Sub

    End Class

    #End Region


    #Region " ApplicantCity "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's City property.
    ''' </summary>
    <Serializable()> Public Class ApplicantCity : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' The caption is the only layout-affecting change, so suspending layout around one
        ''' assignment keeps the control from laying itself out twice.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "City"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Clear then Add keeps exactly one binding on the Editor, whichever Applicant was bound
        ''' before.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.City)
        End Sub

    End Class

    #End Region


    #Region " ApplicantCodeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading CodeID from an Applicant record and
    ''' listing Codes.
    ''' </summary>
    <Serializable()> Public Class ApplicantCodeID : Inherits Common.XPComboLabel : Implements IEditorControl

        ''' <summary>
        ''' Unlike the plain editors, the combo editors must load their list before a value can be
        ''' chosen, so Databind does more than add a binding.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Code"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Order matters here. Clear drops any bindings on the Editor, DataBind fills the list, and
        ''' only then can SelectedValue be matched against the loaded rows. No binding is added for
        ''' SelectedValue; CodeID is copied in once. If o is not an Applicant
        ''' (InvalidCastException), if o is Nothing (NullReferenceException), or if loading fails,
        ''' the Catch ends the method without a selection being set.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Applicant).CodeID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Control.Invoke runs the delegate on the thread that owns the control's handle and waits
        ''' for it to finish. Called from that thread, it runs inline. Invoke needs a created
        ''' handle, so calling it too early raises InvalidOperationException, which Databind's Catch
        ''' absorbs.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Builds the list from scratch on every call: a new facade, every Code from GetAllCodes,
        ''' and a placeholder in front. For example, three codes from the facade give four rows: the
        ''' placeholder at index 0, the codes at 1 to 3.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.CodeFacade()
            Dim c As List(Of Common.Business.Code)
            c = f.GetAllCodes()

            ' AllowAddNewItem is switched on in the same step that puts the placeholder row in
            ' front of the list.
            Me.AllowAddNewItem = True
            ' The placeholder is a new Code whose only field set here is Name, which is what the
            ' combo shows. Insert(0, n) changes the list returned by the facade in place. If that
            ' list were Nothing, Insert would throw, and Invoke would rethrow the exception back
            ' in Databind.
            Dim n As New Common.Business.Code()
            n.Name = "Click to add new Code"
            c.Insert(0, n)

            ' The base class's selection handler is detached before DataSource is assigned.
            ' Assigning a source and member names moves the selected index, and the handler would
            ' otherwise see those moves as picks. It is reattached only after both member names
            ' are set.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Code.Name
            ' ValueMember names the ID property, so the SelectedValue set by Databind is compared
            ' with IDs. A CodeID of 7 selects the row whose CodeID is 7. A value that matches no
            ' row leaves no row selected.
            Editor.ValueMember = Database.Columns.Code.CodeID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' A parameterless delegate type matching LoadDatasource. Invoke takes a Delegate, so the
        ''' method is wrapped in this type before being handed over.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " ApplicantComments "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's Comments property.
    ''' </summary>
    <Serializable()> Public Class ApplicantComments : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        ''' <summary>
        ''' Caption only; the Comments text is attached later by Databind.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Comments"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binding Text to Comments lets edits in the box flow back to the bound Applicant.
        ''' Clearing first stops a second Text binding from raising an exception on rebind.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.Comments)
        End Sub

    End Class

    #End Region


    #Region " ApplicantDegrees "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's Degrees property.
    ''' </summary>
    <Serializable()> Public Class ApplicantDegrees : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Degrees"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The Degrees value is bound as a single string; any splitting into separate degrees would
        ''' have to happen outside this control.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.Degrees)
        End Sub

    End Class

    #End Region


    #Region " ApplicantDistrictID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading DistrictID from an Applicant record and
    ''' listing Districts.
    ''' </summary>
    <Serializable()> Public Class ApplicantDistrictID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "District"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Same order as the other combo editors: clear, load, then select. DistrictID is read from
        ''' the Applicant only after the District list exists, because SelectedValue can only match
        ''' rows that are already loaded. Any exception, including a failed cast, is caught and the
        ''' method simply returns.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Applicant).DistrictID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Because Invoke blocks until LoadDatasource has finished, the District rows are in place
        ''' when Databind goes on to set SelectedValue.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Each call queries all Districts again, so a District added elsewhere shows up the next
        ''' time Databind runs.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.DistrictFacade()
            Dim c As List(Of Common.Business.District)
            c = f.GetAllDistricts()

            ' The placeholder text comes from the Name column, matching the DisplayMember set
            ' below, so it shows as the first entry.
            Me.AllowAddNewItem = True
            Dim n As New Common.Business.District()
            n.Name = "Click to add new District"
            c.Insert(0, n)

            ' Detaching before the DataSource swap keeps the selection handler quiet while the
            ' list is replaced.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.District.Name
            ' DistrictID as ValueMember is what lets Databind select by ID rather than by position
            ' in the list.
            Editor.ValueMember = Database.Columns.District.DistrictID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " ApplicantEmail "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's Email property.
    ''' </summary>
    <Serializable()> Public Class ApplicantEmail : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Email"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Clearing the Editor's bindings before adding the Email binding lets the same control be
        ''' reused across records.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.Email)
        End Sub

    End Class

    #End Region


    #Region " ApplicantExemptions "

    ''' <summary>
    ''' Labelled number field bound to the Applicant's Exemptions property.
    ''' </summary>
    <Serializable()> Public Class ApplicantExemptions : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Exemptions"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the numeric editor's Value to Exemptions. Converting between the property's type
        ''' and Value is left to WinForms binding.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Applicant.Exemptions)
        End Sub

    End Class

    #End Region


    #Region " ApplicantFaxPhone "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's FaxPhone property.
    ''' </summary>
    <Serializable()> Public Class ApplicantFaxPhone : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Fax Phone"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Same pattern as the other phone fields: one Text binding, replaced on every call.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.FaxPhone)
        End Sub

    End Class

    #End Region


    #Region " ApplicantFirstName "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's FirstName property.
    ''' </summary>
    <Serializable()> Public Class ApplicantFirstName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "First Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Rebinding to another Applicant drops the old binding first, so only the current record
        ''' receives edits to FirstName.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.FirstName)
        End Sub

    End Class

    #End Region


    #Region " ApplicantGenderTypeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading GenderTypeID from an Applicant record and
    ''' listing GenderTypes.
    ''' </summary>
    <Serializable()> Public Class ApplicantGenderTypeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Gender Type"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' GenderTypeID is read from the Applicant after the GenderType list loads. If o is
        ''' Nothing, the property read throws NullReferenceException inside the Try and the
        ''' selection is not set.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Applicant).GenderTypeID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Blocks until the GenderType list is attached to the Editor.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Loads all GenderTypes and adds one placeholder row, so the combo always has at least one
        ''' row even if the facade returns an empty list.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.GenderTypeFacade()
            Dim c As List(Of Common.Business.GenderType)
            c = f.GetAllGenderTypes()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.GenderType()
            n.Name = "Click to add new GenderType"
            c.Insert(0, n)

            ' The handler stays off while DataSource, DisplayMember and ValueMember change.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.GenderType.Name
            ' GenderTypeID is the value compared with the SelectedValue that Databind assigns.
            Editor.ValueMember = Database.Columns.GenderType.GenderTypeID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' Exists only to give LoadDatasource a delegate type that Invoke accepts.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " ApplicantHomePhone "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's HomePhone property.
    ''' </summary>
    <Serializable()> Public Class ApplicantHomePhone : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Home Phone"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds HomePhone as plain text, replacing any earlier binding on the Editor.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.HomePhone)
        End Sub

    End Class

    #End Region


    #Region " ApplicantIsMobile "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Applicant's IsMobile property.
    ''' </summary>
    <Serializable()> Public Class ApplicantIsMobile : Inherits CheckBox : Implements IEditorControl

        ''' <summary>
        ''' This editor derives directly from CheckBox, with no separate label or inner Editor, so
        ''' it is configured on itself.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' A plain CheckBox has no Label member, so the caption goes into Text and is drawn beside
        ''' the box.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Is Mobile"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Bindings go on the CheckBox itself (Me.DataBindings), not on an Editor. Checked is
        ''' Boolean, so IsMobile must supply a value that binding can turn into True or False.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Applicant.IsMobile)
        End Sub

    End Class

    #End Region


    #Region " ApplicantLanguages "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's Languages property.
    ''' </summary>
    <Serializable()> Public Class ApplicantLanguages : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Languages"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Languages is bound as one string, the same way as the other text fields.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.Languages)
        End Sub

    End Class

    #End Region


    #Region " ApplicantLastName "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's LastName property.
    ''' </summary>
    <Serializable()> Public Class ApplicantLastName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Last Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Clear before Add, as in every bound editor here, so rebinding never leaves two Text
        ''' bindings.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.LastName)
        End Sub

    End Class

    #End Region


    #Region " ApplicantMiddleName "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's MiddleName property.
    ''' </summary>
    <Serializable()> Public Class ApplicantMiddleName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Middle Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' MiddleName is bound to Text; an empty property value shows as an empty box.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.MiddleName)
        End Sub

    End Class

    #End Region


    #Region " ApplicantOfficePhone "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's OfficePhone property.
    ''' </summary>
    <Serializable()> Public Class ApplicantOfficePhone : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Office Phone"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' OfficePhone follows the same single Text binding used for the other phones.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.OfficePhone)
        End Sub

    End Class

    #End Region


    #Region " ApplicantReferenceID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading ReferenceID from an Applicant record and
    ''' listing References.
    ''' </summary>
    <Serializable()> Public Class ApplicantReferenceID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Reference"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' ReferenceID is set only after the Reference list is loaded. Setting it before would find
        ''' no matching row.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Applicant).ReferenceID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Invoke waits for LoadDatasource, so SelectedValue is set against the loaded References.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Every call fetches all References through a new ReferenceFacade and puts one placeholder
        ''' in front of them.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.ReferenceFacade()
            Dim c As List(Of Common.Business.Reference)
            c = f.GetAllReferences()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Reference()
            n.Name = "Click to add new Reference"
            c.Insert(0, n)

            ' The selection handler is detached for the same reason as in the other combo editors:
            ' the DataSource swap would otherwise reach it.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Reference.Name
            ' With ReferenceID as ValueMember, SelectedValue picks the row by ID; the
            ' placeholder's own ID is whatever its constructor leaves.
            Editor.ValueMember = Database.Columns.Reference.ReferenceID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " ApplicantTaxNumber "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's TaxNumber property.
    ''' </summary>
    <Serializable()> Public Class ApplicantTaxNumber : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Tax Number"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' TaxNumber is bound as text, so no numeric format is imposed by this control.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.TaxNumber)
        End Sub

    End Class

    #End Region


    #Region " ApplicantVeteranTypeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading VeteranTypeID from an Applicant record and
    ''' listing VeteranTypes.
    ''' </summary>
    <Serializable()> Public Class ApplicantVeteranTypeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Veteran Type"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' VeteranTypeID is copied into SelectedValue after loading. Exceptions from the cast, the
        ''' load or the assignment all end in the empty Catch.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Applicant).VeteranTypeID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Synchronous through Invoke, so the VeteranType rows exist before Databind selects one.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' One VeteranType placeholder is inserted per call; the list is rebuilt from the facade
        ''' each time, so placeholders do not pile up.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.VeteranTypeFacade()
            Dim c As List(Of Common.Business.VeteranType)
            c = f.GetAllVeteranTypes()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.VeteranType()
            n.Name = "Click to add new VeteranType"
            c.Insert(0, n)

            ' Handler off, data source and members set, handler back on: the order keeps those
            ' internal index changes from being treated as a pick.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.VeteranType.Name
            Editor.ValueMember = Database.Columns.VeteranType.VeteranTypeID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " ApplicantWages "

    ''' <summary>
    ''' Labelled number field bound to the Applicant's Wages property.
    ''' </summary>
    <Serializable()> Public Class ApplicantWages : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Wages"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the numeric editor's Value to Wages, replacing any earlier binding.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Applicant.Wages)
        End Sub

    End Class

    #End Region


    #Region " ApplicantZip "

    ''' <summary>
    ''' Labelled text box bound to the Applicant's Zip property.
    ''' </summary>
    <Serializable()> Public Class ApplicantZip : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Zip"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Zip is bound as text, so values keep any leading zeros that the property string
        ''' contains.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Applicant.Zip)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Application "

    #Region " ApplicationApplicantID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading ApplicantID from an Application record and
    ''' listing Applicants.
    ''' </summary>
    <Serializable()> Public Class ApplicationApplicantID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Applicant"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Here o must be an Application, not an Applicant; its ApplicantID is matched against the
        ''' loaded Applicant rows after DataBind returns.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Application).ApplicantID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Waits on Invoke, so the Applicant rows are loaded before SelectedValue is set.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Lists every Applicant from ApplicantFacade. The placeholder is an Applicant too, and
        ''' only its Name is set.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.ApplicantFacade()
            Dim c As List(Of Common.Business.Applicant)
            c = f.GetAllApplicants()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Applicant()
            n.Name = "Click to add new Applicant"
            c.Insert(0, n)

            ' The selection handler is detached while the Applicant list is assigned.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Applicant.Name
            ' Display uses Applicant.Name and the value uses ApplicantID, so the chosen row
            ' carries the ID that Databind compares.
            Editor.ValueMember = Database.Columns.Applicant.ApplicantID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " ApplicationDepartmentID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading DepartmentID from an Application record and
    ''' listing Departments.
    ''' </summary>
    <Serializable()> Public Class ApplicationDepartmentID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Department"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' DepartmentID comes from the Application being edited and is applied only once the
        ''' Department rows are in place.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Application).DepartmentID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Invoke blocks here, so the Department list is attached before the selection step.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Rebuilds the Department list on every call, with the placeholder first.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.DepartmentFacade()
            Dim c As List(Of Common.Business.Department)
            c = f.GetAllDepartments()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Department()
            n.Name = "Click to add new Department"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Department.Name
            ' DepartmentID as ValueMember lets the Application's DepartmentID select the matching
            ' row directly.
            Editor.ValueMember = Database.Columns.Department.DepartmentID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " ApplicationPositionID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading PositionID from an Application record and
    ''' listing Positions.
    ''' </summary>
    <Serializable()> Public Class ApplicationPositionID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Position"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' PositionID from the Application is applied after loading; a mismatch in type or a
        ''' missing record ends in the Catch.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Application).PositionID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Waits for the Position list to be attached before returning to Databind.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Fetches all Positions and puts the placeholder at index 0, ahead of the real rows.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.PositionFacade()
            Dim c As List(Of Common.Business.Position)
            c = f.GetAllPositions()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Position()
            n.Name = "Click to add new Position"
            c.Insert(0, n)

            ' The selection handler is off while the Position source and members change, and back
            ' on only after ValueMember is set.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Position.Name
            Editor.ValueMember = Database.Columns.Position.PositionID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' A parameterless delegate wrapping LoadDatasource for Invoke, as in each combo editor.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #End Region


End Namespace
