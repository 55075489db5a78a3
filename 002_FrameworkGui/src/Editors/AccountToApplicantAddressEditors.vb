' Field editors for Account, AccountType, Accrual, Annual and Applicant records, one small control
' per property, each exposing Databind(o) through IEditorControl. Scalar fields use two-way
' WinForms bindings: checkboxes bind their own Checked property, text boxes bind the inner
' editor's Text, and date pickers and numeric boxes bind its Value. They clear old bindings first,
' so the same control can be rebound to another record. Foreign-key fields instead use a combo
' whose Databind(o) synchronously loads every row of the referenced table through a Database
' facade, puts an add-new placeholder at index 0, and then copies the record's ID into
' SelectedValue once, without a binding.
Namespace Editors

    #Region " Account "

    #Region " AccountAccountTypeID "

    ''' <summary>
    ''' Picks the AccountTypeID of an Account. Unlike the combos in Controls, the list is loaded
    ''' inside Databind and the selection is set by assignment, so choosing another item does not
    ''' write back to the Account through this class.
    ''' </summary>
    <Serializable()> Public Class AccountAccountTypeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' The caption is set inside SuspendLayout, so the label change is laid out once later
        ''' rather than straight away.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Account Type"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Order matters: old bindings go, the list is loaded synchronously, and only then can
        ''' SelectedValue find a matching AccountTypeID among the items. Any exception, such as o
        ''' not being an Account or the handle not yet existing, is caught and dropped, leaving
        ''' whatever the combo already held.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' Example: if the loaded types have IDs 1 and 2 and the Account's AccountTypeID is
                ' 2, the item at index 2 (after the placeholder) becomes selected. An ID absent
                ' from the list selects no real item.
                Me.Editor.SelectedValue = CType(o, Common.Business.Account).AccountTypeID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Public, so a caller can reload the list on its own; Databind(o) calls it as well.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Invoke, unlike BeginInvoke in the Controls combos, blocks until LoadDatasource has
            ' run on the control's thread, which the SelectedValue assignment in Databind relies
            ' on. It throws if the window handle does not exist yet.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Rebuilds the item list on every call, so each Databind queries GetAllAccountTypes again.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.AccountTypeFacade()
            Dim c As List(Of Common.Business.AccountType)
            c = f.GetAllAccountTypes()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.AccountType()
            n.Name = "Click to add new AccountType"
            ' The placeholder is a new AccountType with only Name set, so a record whose
            ' AccountTypeID equals the constructor's default ID would select the placeholder.
            c.Insert(0, n)

            ' The handler is detached while DataSource and the member names change, so the
            ' selection changes they raise do not reach it. It is restored last.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.AccountType.Name
            ' ValueMember is the AccountTypeID property, which is what SelectedValue is matched
            ' against when Databind assigns the record's ID.
            Editor.ValueMember = Database.Columns.AccountType.AccountTypeID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' Delegate shaped like LoadDatasource so it can be passed to Control.Invoke.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " AccountActive "

    ''' <summary>
    ''' Boolean field shown as a plain CheckBox, so the binding sits on the checkbox itself rather
    ''' than on an inner editor.
    ''' </summary>
    <Serializable()> Public Class AccountActive : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Active"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Without the Clear, rebinding would add a second binding for Checked, which WinForms
            ' rejects.
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Account.Active)
        End Sub

    End Class

    #End Region


    #Region " AccountAlphaPart "

    ''' <summary>
    ''' Text field for the AlphaPart property. The base class supplies both the label and the Editor
    ''' control it binds.
    ''' </summary>
    <Serializable()> Public Class AccountAlphaPart : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Alpha Part"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Editor is cast to Control to reach DataBindings. The cast throws
            ' InvalidCastException if the editor is not a Control.
            CType(Me.Editor, Control).DataBindings.Clear()
            ' The Text binding writes back to AlphaPart when the binding validates, which by
            ' default is as the text box loses focus.
            CType(Me.Editor, Control).DataBindings.Add("Text", o, Database.Columns.Account.AlphaPart)
        End Sub

    End Class

    #End Region


    #Region " AccountDateStamp "

    ''' <summary>
    ''' Date Stamp editor: the picker's date and time follow DateStamp in both directions.
    ''' </summary>
    <Serializable()> Public Class AccountDateStamp : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Date Stamp"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            ' A date picker's Value is a DateTime, so DateStamp is converted to and from DateTime
            ' by the binding.
            CType(Me.Editor, Control).DataBindings.Add("Value", o, Database.Columns.Account.DateStamp)
        End Sub

    End Class

    #End Region


    #Region " AccountIntegerPart "

    ''' <summary>
    ''' Numeric field. Here Editor already exposes DataBindings, so no cast to Control is needed.
    ''' </summary>
    <Serializable()> Public Class AccountIntegerPart : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Integer Part"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            ' The numeric editor's Value is bound two-way to IntegerPart, so the property's type
            ' has to convert to the editor's Value type.
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Account.IntegerPart)
        End Sub

    End Class

    #End Region


    #Region " AccountIsValid "

    ''' <summary>
    ''' Same checkbox pattern as AccountActive, bound to IsValid.
    ''' </summary>
    <Serializable()> Public Class AccountIsValid : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Is Valid"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Account.IsValid)
        End Sub

    End Class

    #End Region


    #Region " AccountLastModified "

    ''' <summary>
    ''' Date picker bound two-way to LastModified, so editing this field changes the record's stored
    ''' modification time directly.
    ''' </summary>
    <Serializable()> Public Class AccountLastModified : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Last Modified"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            CType(Me.Editor, Control).DataBindings.Add("Value", o, Database.Columns.Account.LastModified)
        End Sub

    End Class

    #End Region


    #Region " AccountModifiedByUserID "

    ''' <summary>
    ''' Foreign key to the User table. The property is ModifiedByUserID, but the list and
    ''' placeholder are Users, with UserID as ValueMember.
    ''' </summary>
    <Serializable()> Public Class AccountModifiedByUserID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Modified By User"
            Me.ResumeLayout(False)
        End Sub

        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' The cast needs o to be an Account. Anything else throws after the user list is
                ' already loaded, and the Catch leaves no selection taken from o.
                Me.Editor.SelectedValue = CType(o, Common.Business.Account).ModifiedByUserID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            Dim f As New Database.UserFacade()
            Dim c As List(Of Common.Business.User)
            c = f.GetAllUsers()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.User()
            n.Name = "Click to add new User"
            ' The placeholder is a User, so a ModifiedByUserID equal to a new User's default ID
            ' selects it.
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.User.Name
            Editor.ValueMember = Database.Columns.User.UserID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " AccountName "

    ''' <summary>
    ''' Account name text field. Its caption Name is shared with AccountTypeName, so the two differ
    ''' only in the record and column they bind.
    ''' </summary>
    <Serializable()> Public Class AccountName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            CType(Me.Editor, Control).DataBindings.Add("Text", o, Database.Columns.Account.Name)
        End Sub

    End Class

    #End Region


    #Region " AccountNumber "

    <Serializable()> Public Class AccountNumber : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Number"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            ' If the Number property is not a string, the Text binding converts it to and from its
            ' text form.
            CType(Me.Editor, Control).DataBindings.Add("Text", o, Database.Columns.Account.Number)
        End Sub

    End Class

    #End Region


    #Region " AccountOpeningBalance "

    <Serializable()> Public Class AccountOpeningBalance : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Opening Balance"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            ' OpeningBalance is bound to the numeric editor's Value under the same conversion rule
            ' as AccountIntegerPart.
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Account.OpeningBalance)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " AccountType "

    #Region " AccountTypeName "

    ''' <summary>
    ''' The only AccountType editor. It edits the same Name property that the AccountAccountTypeID
    ''' combo shows as its DisplayMember.
    ''' </summary>
    <Serializable()> Public Class AccountTypeName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            CType(Me.Editor, Control).DataBindings.Add("Text", o, Database.Columns.AccountType.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Accrual "

    #Region " AccrualAccountID "

    ''' <summary>
    ''' Same combo pattern as AccountAccountTypeID, listing Accounts by Name and selecting the
    ''' Accrual's AccountID.
    ''' </summary>
    <Serializable()> Public Class AccrualAccountID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Account"
            Me.ResumeLayout(False)
        End Sub

        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' o must be an Accrual here. Passing an Account or another record fails the cast
                ' after the list is loaded, and the Catch hides it.
                Me.Editor.SelectedValue = CType(o, Common.Business.Accrual).AccountID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            Dim f As New Database.AccountFacade()
            Dim c As List(Of Common.Business.Account)
            c = f.GetAllAccounts()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Account()
            n.Name = "Click to add new Account"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Account.Name
            Editor.ValueMember = Database.Columns.Account.AccountID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' Each editor declares its own copy of this delegate; they are distinct types with the
        ''' same shape.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " AccrualComment "

    ''' <summary>
    ''' Clears and rebinds on each Databind like the other text fields, so one instance can be
    ''' reused across Accrual records.
    ''' </summary>
    <Serializable()> Public Class AccrualComment : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Comment"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            CType(Me.Editor, Control).DataBindings.Add("Text", o, Database.Columns.Accrual.Comment)
        End Sub

    End Class

    #End Region


    #Region " AccrualDateStamp "

    ''' <summary>
    ''' Date stamp for Accrual records: the same binding as AccountDateStamp, but on the Accrual
    ''' column.
    ''' </summary>
    <Serializable()> Public Class AccrualDateStamp : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Date Stamp"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            CType(Me.Editor, Control).DataBindings.Add("Value", o, Database.Columns.Accrual.DateStamp)
        End Sub

    End Class

    #End Region


    #Region " AccrualEmployeeID "

    <Serializable()> Public Class AccrualEmployeeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Employee"
            Me.ResumeLayout(False)
        End Sub

        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' EmployeeID is read once from the Accrual, and later picks in the combo are not
                ' bound back to it.
                Me.Editor.SelectedValue = CType(o, Common.Business.Accrual).EmployeeID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            Dim f As New Database.EmployeeFacade()
            Dim c As List(Of Common.Business.Employee)
            ' Employees are fetched on every Databind call, so rebinding to many records repeats
            ' the query each time.
            c = f.GetAllEmployees()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Employee()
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


    #Region " AccrualEndDate "

    <Serializable()> Public Class AccrualEndDate : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "End Date"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            CType(Me.Editor, Control).DataBindings.Add("Value", o, Database.Columns.Accrual.EndDate)
        End Sub

    End Class

    #End Region


    #Region " AccrualStartDate "

    ''' <summary>
    ''' Start of the accrual period, bound like AccrualEndDate.
    ''' </summary>
    <Serializable()> Public Class AccrualStartDate : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Start Date"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            CType(Me.Editor, Control).DataBindings.Add("Value", o, Database.Columns.Accrual.StartDate)
        End Sub

    End Class

    #End Region


    #Region " AccrualTaken "

    <Serializable()> Public Class AccrualTaken : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Taken"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Accrual.Taken)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Annual "

    #Region " AnnualAccountID "

    ''' <summary>
    ''' Account selector for Annual records. It is identical to AccrualAccountID except that the
    ''' cast is to Annual.
    ''' </summary>
    <Serializable()> Public Class AnnualAccountID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Account"
            Me.ResumeLayout(False)
        End Sub

        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' Example: an Annual whose AccountID matches the third account returned by
                ' GetAllAccounts selects index 3, one past its position in the facade's list
                ' because of the placeholder.
                Me.Editor.SelectedValue = CType(o, Common.Business.Annual).AccountID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            Dim f As New Database.AccountFacade()
            Dim c As List(Of Common.Business.Account)
            c = f.GetAllAccounts()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Account()
            n.Name = "Click to add new Account"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Account.Name
            Editor.ValueMember = Database.Columns.Account.AccountID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " AnnualDateStamp "

    <Serializable()> Public Class AnnualDateStamp : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Date Stamp"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            CType(Me.Editor, Control).DataBindings.Add("Value", o, Database.Columns.Annual.DateStamp)
        End Sub

    End Class

    #End Region


    #Region " AnnualEmployeeID "

    ''' <summary>
    ''' Employee selector for Annual records, loading all employees on each Databind.
    ''' </summary>
    <Serializable()> Public Class AnnualEmployeeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Employee"
            Me.ResumeLayout(False)
        End Sub

        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Annual).EmployeeID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            Dim f As New Database.EmployeeFacade()
            Dim c As List(Of Common.Business.Employee)
            ' As in AccrualEmployeeID, a Nothing result here fails at the Insert. Invoke passes
            ' that exception back to Databind, where the Catch hides it.
            c = f.GetAllEmployees()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Employee()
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


    #Region " AnnualResidual "

    ''' <summary>
    ''' Residual and Value below use the same kind of numeric editor and differ only in the Annual
    ''' property they name.
    ''' </summary>
    <Serializable()> Public Class AnnualResidual : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Residual"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Annual.Residual)
        End Sub

    End Class

    #End Region


    #Region " AnnualValue "

    <Serializable()> Public Class AnnualValue : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Value"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Annual.Value)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Applicant "

    #Region " ApplicantAddress1 "

    <Serializable()> Public Class ApplicantAddress1 : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Address1"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            CType(Me.Editor, Control).DataBindings.Add("Text", o, Database.Columns.Applicant.Address1)
        End Sub

    End Class

    #End Region


    #Region " ApplicantAddress2 "

    <Serializable()> Public Class ApplicantAddress2 : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Address2"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            CType(Me.Editor, Control).DataBindings.Add("Text", o, Database.Columns.Applicant.Address2)
        End Sub

    End Class

    #End Region


    #Region " ApplicantAddress3 "

    <Serializable()> Public Class ApplicantAddress3 : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Address3"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            CType(Me.Editor, Control).DataBindings.Clear()
            ' Like the other editors, this assumes o exposes the Address3 property named by the
            ' column constant; otherwise the binding cannot resolve it and fails.
            CType(Me.Editor, Control).DataBindings.Add("Text", o, Database.Columns.Applicant.Address3)
        End Sub

    End Class

    #End Region


    #End Region


End Namespace
