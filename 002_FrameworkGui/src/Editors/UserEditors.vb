Namespace Editors

    #Region " Login "

    #Region " LoginAnswer "

    ''' <summary>
    ''' Labelled text box bound to the Login's Answer property.
    ''' </summary>
    <Serializable()> Public Class LoginAnswer : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        ''' <summary>
        ''' Sets the caption as soon as the control is created, so the label is already filled in
        ''' before any Databind call attaches a record.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' Changes only the inherited label text. Layout is suspended around the change and resumed
        ''' with False, so no layout pass is forced here; the container's next layout picks up the
        ''' new caption.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Answer"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Clearing first means a call with a different record replaces the binding rather than
        ''' adding a second one to the editor's Text property, which Windows Forms rejects with an
        ''' ArgumentException. The binding is placed on the inner Editor, not on the labelled
        ''' wrapper, so the wrapper's own Text is untouched.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            ' The column constant is used as the data member, so it must match a property name on
            ' the object passed in. The binding also writes edits in the text box back to that
            ' property.
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Login.Answer)
        End Sub

    End Class

    #End Region


    #Region " LoginIsReset "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Login's IsReset property.
    ''' </summary>
    <Serializable()> Public Class LoginIsReset : Inherits CheckBox : Implements IEditorControl

        ''' <summary>
        ''' Sets the check box caption; Checked keeps its default, unchecked, until Databind
        ''' attaches a record.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Is Reset"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Unlike the text editors, the check box itself carries the binding, so this control's
        ''' Checked property follows the record's IsReset member in both directions.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            ' Clear on the line above keeps exactly one binding on Checked when the same check box
            ' is reused for another Login.
            Me.DataBindings.Add("Checked", o, Database.Columns.Login.IsReset)
        End Sub

    End Class

    #End Region


    #Region " LoginPassword "

    ''' <summary>
    ''' Labelled text box bound to the Login's Password property.
    ''' </summary>
    <Serializable()> Public Class LoginPassword : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' The caption is the only thing configured here; masking of typed characters is left to
        ''' the editor's own settings, which nothing in this class changes.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Password"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The password is bound as the editor's plain Text, the same way as the other Login text
        ''' fields. Clearing first lets the control move between Login records without a
        ''' duplicate-binding error.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Login.Password)
        End Sub

    End Class

    #End Region


    #Region " LoginQuestion "

    ''' <summary>
    ''' Labelled text box bound to the Login's Question property.
    ''' </summary>
    <Serializable()> Public Class LoginQuestion : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Question"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The same pattern as LoginAnswer: one Text binding on the inner editor, replaced on each
        ''' call.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Login.Question)
        End Sub

    End Class

    #End Region


    #Region " LoginUserID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading UserID from a Login record and
    ''' listing Users.
    ''' </summary>
    <Serializable()> Public Class LoginUserID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "User"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' No binding is added here. The method reloads the whole user list, then copies the
        ''' record's UserID into the combo once. Any exception from the reload, the cast or the
        ''' assignment is caught and discarded. The caller gets no signal, and the combo may be left
        ''' with the new list and whatever item the reload selected.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                ' Removes bindings that other code may have placed on the editor; this class never
                ' adds one itself.
                Me.Editor.DataBindings.Clear()
                ' Visual Basic names are case-insensitive, so this resolves to the parameterless
                ' DataBind overload below, not to this method again.
                Me.DataBind()
                ' CType throws InvalidCastException when o is not a Login. For Nothing it yields
                ' Nothing, and reading UserID then throws. Both cases end in the empty Catch. The
                ' value is matched against each item's UserID because of the ValueMember set in
                ' LoadDatasource.
                Me.Editor.SelectedValue = CType(o, Common.Business.Login).UserID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Control.Invoke runs LoadDatasource on the thread that owns the control's window handle
        ''' and blocks until it returns. If the handle has not been created yet, Invoke throws, and
        ''' Databind swallows that exception.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Rebuilds the list from the database on every call: all users, with a placeholder first.
        ''' For example, three stored users give four items, with the placeholder at index 0 and the
        ''' users at indexes 1 to 3.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.UserFacade()
            Dim c As List(Of Common.Business.User)
            c = f.GetAllUsers()

            ' This flag is switched on at every load, in the same step that adds the placeholder
            ' item below.
            Me.AllowAddNewItem = True
            ' The placeholder is a new, unsaved User with only Name set, so its UserID is whatever
            ' a fresh User holds. It is inserted directly into the list the facade returned.
            Dim n As New Common.Business.User()
            n.Name = "Click to add new User"
            c.Insert(0, n)

            ' The selection handler is detached while the data source is replaced. Assigning
            ' DataSource and the member names moves the current item, for example onto the
            ' placeholder at index 0, and detaching keeps those moves from reaching the handler.
            Me.RemoveSelectionHandler()

            ' Each call assigns a new list, which replaces the items left by any earlier call.
            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.User.Name
            ' ValueMember makes SelectedValue read and compare UserID, which is what Databind
            ' relies on when it assigns the record's UserID.
            Editor.ValueMember = Database.Columns.User.UserID

            ' The handler is attached again before returning, so it is in place when Databind sets
            ' SelectedValue.
            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' Parameterless delegate with the same signature as LoadDatasource, so that method can be
        ''' handed to Control.Invoke.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #End Region


    #Region " Permission "

    #Region " PermissionAllowCreate "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Permission's AllowCreate property.
    ''' </summary>
    <Serializable()> Public Class PermissionAllowCreate : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Allow Create"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds Checked to AllowCreate on the given object. Clearing first lets this check box be
        ''' rebound to another Permission without a duplicate-binding error.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Permission.AllowCreate)
        End Sub

    End Class

    #End Region


    #Region " PermissionAllowDelete "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Permission's AllowDelete property.
    ''' </summary>
    <Serializable()> Public Class PermissionAllowDelete : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Allow Delete"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Uses the same binding pattern as PermissionAllowCreate, here on AllowDelete. The member
        ''' name comes from Database.Columns.Permission, so that constant must keep matching the
        ''' business object's property name.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Permission.AllowDelete)
        End Sub

    End Class

    #End Region


    #Region " PermissionAllowReports "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Permission's AllowReports property.
    ''' </summary>
    <Serializable()> Public Class PermissionAllowReports : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Allow Reports"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The binding uses the default update mode, so toggling the box writes AllowReports back
        ''' when the control validates.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Permission.AllowReports)
        End Sub

    End Class

    #End Region


    #Region " PermissionAllowRetrieve "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Permission's AllowRetrieve property.
    ''' </summary>
    <Serializable()> Public Class PermissionAllowRetrieve : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Allow Retrieve"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds Checked to AllowRetrieve. The check box itself, not an inner editor, holds the
        ''' binding.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Permission.AllowRetrieve)
        End Sub

    End Class

    #End Region


    #Region " PermissionAllowUpdate "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Permission's AllowUpdate property.
    ''' </summary>
    <Serializable()> Public Class PermissionAllowUpdate : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Allow Update"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds Checked to AllowUpdate; the earlier binding is cleared first, as in the other
        ''' Permission check boxes.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Permission.AllowUpdate)
        End Sub

    End Class

    #End Region


    #Region " PermissionName "

    ''' <summary>
    ''' Labelled text box bound to the Permission's Name property.
    ''' </summary>
    <Serializable()> Public Class PermissionName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the inner editor's Text to the Permission's Name. The caption "Name" is shared
        ''' with the Role and User name editors, so only the bound record tells them apart.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Permission.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Role "

    #Region " RoleName "

    ''' <summary>
    ''' Labelled text box bound to the Role's Name property.
    ''' </summary>
    <Serializable()> Public Class RoleName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Text binding on Role.Name, replaced on each call so the control can be moved between
        ''' Role records.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Role.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " User "

    #Region " UserIsDisabled "

    ''' <summary>
    ''' Check box whose Checked state is bound to the User's IsDisabled property.
    ''' </summary>
    <Serializable()> Public Class UserIsDisabled : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Is Disabled"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The check box's own Checked property follows User.IsDisabled both ways once bound.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.User.IsDisabled)
        End Sub

    End Class

    #End Region


    #Region " UserName "

    ''' <summary>
    ''' Labelled text box bound to the User's Name property.
    ''' </summary>
    <Serializable()> Public Class UserName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the editor's Text to User.Name. This is the same member the UserPermissionID and
        ''' UserRoleID lists do not show, since those display the Name of Permissions and Roles.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.User.Name)
        End Sub

    End Class

    #End Region


    #Region " UserPermissionID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading PermissionID from an User record and
    ''' listing Permissions.
    ''' </summary>
    <Serializable()> Public Class UserPermissionID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Permission"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Works like LoginUserID.Databind: clear, reload the list synchronously, then select once
        ''' by ID. An o that is not a User, or is Nothing, fails inside the Try, and the failure is
        ''' discarded.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                ' This resolves to the parameterless overload, because the name differs only in
                ' case from this method.
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.User).PermissionID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Invoke waits for LoadDatasource to finish on the control's thread; a control without a
        ''' window handle makes Invoke throw.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Every call queries all Permissions again and puts a placeholder at index 0, so a list of
        ''' two permissions becomes three items.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.PermissionFacade()
            Dim c As List(Of Common.Business.Permission)
            c = f.GetAllPermissions()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Permission()
            n.Name = "Click to add new Permission"
            c.Insert(0, n)

            ' The handler is detached so that replacing the data source, which changes the current
            ' item, does not reach it.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Permission.Name
            ' With ValueMember set to PermissionID, the assignment in Databind selects the item
            ' whose PermissionID equals the User's PermissionID.
            Editor.ValueMember = Database.Columns.Permission.PermissionID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' Delegate matching LoadDatasource so it can be passed to Control.Invoke.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " UserRoleID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading RoleID from an User record and
    ''' listing Roles.
    ''' </summary>
    <Serializable()> Public Class UserRoleID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Role"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Same flow as UserPermissionID, but it reads RoleID and lists Roles. It shares that
        ''' class's silent Catch, so a wrong record type leaves the freshly loaded list with no
        ''' error reported.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                ' The parameterless DataBind must finish before the next line, because
                ' SelectedValue is matched against the items it loads.
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.User).RoleID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' The facade returns every Role; the list is then extended at index 0 with a placeholder,
        ''' which moves each stored Role down by one position.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.RoleFacade()
            Dim c As List(Of Common.Business.Role)
            c = f.GetAllRoles()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Role()
            n.Name = "Click to add new Role"
            c.Insert(0, n)

            ' Detaching here and reattaching after the three assignments keeps the handler out of
            ' the data-source swap.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Role.Name
            ' RoleID becomes the value member, so SelectedValue compares against each Role's
            ' RoleID.
            Editor.ValueMember = Database.Columns.Role.RoleID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #End Region


End Namespace
