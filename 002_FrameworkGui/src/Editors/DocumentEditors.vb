Namespace Editors

    #Region " Document "

    #Region " DocumentComments "

    ''' <summary>
    ''' Labelled text box bound to the Document's Comments property.
    ''' </summary>
    <Serializable()> Public Class DocumentComments : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Comments"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Clear runs before Add because WinForms rejects a second binding on the same property, so
        ''' one instance can be rebound to each new record. The binding is two-way: text typed here
        ''' is written back to o's Comments member, by default when the control validates. The type
        ''' of o is not checked, so any object with a member of that name binds.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Document.Comments)
        End Sub

    End Class

    #End Region


    #Region " DocumentDocumentTypeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading DocumentTypeID from a Document record and
    ''' listing DocumentTypes.
    ''' </summary>
    <Serializable()> Public Class DocumentDocumentTypeID : Inherits Common.XPComboLabel : Implements IEditorControl

        ''' <summary>
        ''' Only the caption is set here; the list of document types is not loaded until Databind or
        ''' DataBind runs.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' SuspendLayout and ResumeLayout(False) stop the caption change from starting a layout
        ''' pass of its own. Passing False leaves any pending layout to the next regular pass
        ''' instead of forcing it here. DebuggerStepThrough makes the debugger step over this
        ''' routine.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Document Type"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' VB names are case-insensitive, so Me.DataBind() here calls the parameterless overload,
        ''' not this method again. The list is loaded before o is cast, so a wrong-typed o still
        ''' leaves the combo filled. For example, a Log passed here makes CType throw
        ''' InvalidCastException after the rows are in place, and the empty catch swallows it, so no
        ''' selection is pushed. A Nothing o fails one step later, when DocumentTypeID is read. No
        ''' binding is added after Clear, so a user's pick is not written back to o by this method.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Document).DocumentTypeID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' DataBind is public, so a caller can reload the rows without touching the selection.
        ''' Control.Invoke runs LoadDatasource on the thread that owns the control's handle and
        ''' rethrows any exception it raises. When called from Databind, such an exception ends in
        ''' that method's catch.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Every DocumentType is fetched through a new facade on each call, so the rows reflect the
        ''' data as it stands at each Databind.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.DocumentTypeFacade()
            Dim c As List(Of Common.Business.DocumentType)
            c = f.GetAllDocumentTypes()

            Me.AllowAddNewItem = True
            ' The prompt row is an otherwise blank DocumentType with only Name set. It shows
            ' through the same DisplayMember as real rows, and its DocumentTypeID is whatever a
            ' new DocumentType holds. For example, three types from the facade become four rows:
            ' the prompt at index 0 and the types at 1 to 3. Insert changes the list object the
            ' facade returned.
            Dim n As New Common.Business.DocumentType()
            n.Name = "Click to add new DocumentType"
            c.Insert(0, n)

            ' RemoveSelectionHandler and AddSelectionHandler enclose the three assignments below.
            ' Whatever handler they toggle is therefore off while DataSource and the members
            ' change and the combo's selection shifts with them.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.DocumentType.Name
            ' ValueMember is set last so that the SelectedValue pushed by Databind is compared
            ' with each row's DocumentTypeID instead of with whole items.
            Editor.ValueMember = Database.Columns.DocumentType.DocumentTypeID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' This parameterless delegate type matches LoadDatasource's signature, because
        ''' Control.Invoke needs a Delegate instance to run it.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " DocumentEmployeeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading EmployeeID from a Document record and
    ''' listing Employees.
    ''' </summary>
    <Serializable()> Public Class DocumentEmployeeID : Inherits Common.XPComboLabel : Implements IEditorControl

        ''' <summary>
        ''' Construction is the same as in the Document Type editor; only the caption differs.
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
        ''' EmployeeID is read from the Document after the Employee rows are loaded. A record of
        ''' another type, or a missing record, ends in the empty catch with the list loaded but no
        ''' selection pushed.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Document).EmployeeID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Invoke blocks until LoadDatasource has finished on the handle's thread. It throws if
        ''' neither this control nor a parent has a handle yet, and Databind's catch then swallows
        ''' that.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' All employees come from GetAllEmployees, the same source PhotoEmployeeID and
        ''' SuccessionEmployeeID use, each through its own facade instance.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.EmployeeFacade()
            Dim c As List(Of Common.Business.Employee)
            c = f.GetAllEmployees()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Employee()
            n.Name = "Click to add new Employee"
            ' The prompt Employee is inserted after the fetch and before binding, so it sits at
            ' index 0 whatever the facade returns. An empty list from the facade gives a one-row
            ' combo holding only the prompt.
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


    #Region " DocumentExpirationDate "

    ''' <summary>
    ''' Labelled date picker bound to the Document's ExpirationDate property.
    ''' </summary>
    <Serializable()> Public Class DocumentExpirationDate : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Expiration Date"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' This binds the editor's Value property rather than Text, so ExpirationDate is exchanged
        ''' with the picker as a value instead of as a string. As in the text editors, Clear comes
        ''' first so the same picker can be rebound per record.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Document.ExpirationDate)
        End Sub

    End Class

    #End Region


    #Region " DocumentFileURL "

    ''' <summary>
    ''' Labelled text box bound to the Document's FileURL property.
    ''' </summary>
    <Serializable()> Public Class DocumentFileURL : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "File URL"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' FileURL is bound as plain text; nothing here checks the form of what is typed before the
        ''' binding writes it back.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Document.FileURL)
        End Sub

    End Class

    #End Region


    #Region " DocumentIsValid "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Document's IsValid property.
    ''' </summary>
    <Serializable()> Public Class DocumentIsValid : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' A plain CheckBox has no Label member, so the caption goes into Text.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Is Valid"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' With no inner Editor, the binding is placed on the check box itself, and Clear keeps a
        ''' single Checked binding across records.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Document.IsValid)
        End Sub

    End Class

    #End Region


    #Region " DocumentIsVoid "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Document's IsVoid property.
    ''' </summary>
    <Serializable()> Public Class DocumentIsVoid : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Is Void"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' IsVoid is bound independently of DocumentIsValid. Nothing in these editors links IsVoid
        ''' and IsValid, so both can be checked at once.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Document.IsVoid)
        End Sub

    End Class

    #End Region


    #Region " DocumentName "

    ''' <summary>
    ''' Labelled text box bound to the Document's Name property.
    ''' </summary>
    <Serializable()> Public Class DocumentName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Document.Name is also the DisplayMember of the LogDocumentID list, so this is the text
        ''' that list shows for a document.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Document.Name)
        End Sub

    End Class

    #End Region


    #Region " DocumentNumber "

    ''' <summary>
    ''' Labelled text box bound to the Document's Number property.
    ''' </summary>
    <Serializable()> Public Class DocumentNumber : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Number"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Number is edited through Text, so its value is shown and written back in string form.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Document.Number)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " DocumentType "

    #Region " DocumentTypeDescription "

    ''' <summary>
    ''' Labelled text box bound to the DocumentType's Description property.
    ''' </summary>
    <Serializable()> Public Class DocumentTypeDescription : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Description"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Unlike DocumentDocumentTypeID, the DocumentType editors bind a DocumentType record
        ''' rather than a Document.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.DocumentType.Description)
        End Sub

    End Class

    #End Region


    #Region " DocumentTypeName "

    ''' <summary>
    ''' Labelled text box bound to the DocumentType's Name property.
    ''' </summary>
    <Serializable()> Public Class DocumentTypeName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' DocumentType.Name is the DisplayMember of the DocumentDocumentTypeID list, so it is the
        ''' text shown for each type there.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.DocumentType.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Log "

    #Region " LogDocumentID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading DocumentID from a Log record and
    ''' listing Documents.
    ''' </summary>
    <Serializable()> Public Class LogDocumentID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Document"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' This follows the same order as the other combo editors, but o must be a Log: its
        ''' DocumentID becomes the selection after the Document rows are bound.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Log).DocumentID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' The Document rows are reloaded on the handle's thread. When called directly, the
        ''' selection is left to whatever the new data source produces.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Every Document is listed, with the "Click to add new Document" prompt first. Rows show
        ''' Document.Name and carry DocumentID as their value.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.DocumentFacade()
            Dim c As List(Of Common.Business.Document)
            c = f.GetAllDocuments()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Document()
            n.Name = "Click to add new Document"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Document.Name
            Editor.ValueMember = Database.Columns.Document.DocumentID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " LogName "

    ''' <summary>
    ''' Labelled text box bound to the Log's Name property.
    ''' </summary>
    <Serializable()> Public Class LogName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Text is bound to Log.Name on the Log record passed in; Clear first lets the box follow
        ''' each record shown.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Log.Name)
        End Sub

    End Class

    #End Region


    #Region " LogUserID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading UserID from a Log record and
    ''' listing Users.
    ''' </summary>
    <Serializable()> Public Class LogUserID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "User"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' o is cast to Log and UserID is pushed only after the User rows are loaded; any failure
        ''' in either step is swallowed.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Log).UserID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' User rows show User.Name and carry UserID as their value, with the prompt User at index
        ''' 0.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.UserFacade()
            Dim c As List(Of Common.Business.User)
            c = f.GetAllUsers()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.User()
            n.Name = "Click to add new User"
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


    #End Region


    #Region " LogType "

    #Region " LogTypeName "

    ''' <summary>
    ''' Labelled text box bound to the LogType's Name property.
    ''' </summary>
    <Serializable()> Public Class LogTypeName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The record passed in must expose a member named by Database.Columns.LogType.Name for
        ''' this binding to succeed.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.LogType.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Photo "

    #Region " PhotoEmployeeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading EmployeeID from a Photo record and
    ''' listing Employees.
    ''' </summary>
    <Serializable()> Public Class PhotoEmployeeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Employee"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Apart from casting o to Photo, this uses the same Employee list as DocumentEmployeeID.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                Me.Editor.SelectedValue = CType(o, Common.Business.Photo).EmployeeID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' A new EmployeeFacade is created per load, so each Databind fetches the employees again.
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
            Editor.ValueMember = Database.Columns.Employee.EmployeeID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " PhotoFileURL "

    ''' <summary>
    ''' Labelled text box bound to the Photo's FileURL property.
    ''' </summary>
    <Serializable()> Public Class PhotoFileURL : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "File URL"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Photo.FileURL is bound to Text the same way DocumentFileURL binds Document.FileURL.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Photo.FileURL)
        End Sub

    End Class

    #End Region


    #End Region


End Namespace
