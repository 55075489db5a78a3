Namespace Editors

    #Region " Category "

    #Region " CategoryAcronym "

    ''' <summary>
    ''' Labelled text box bound to the Category's Acronym property.
    ''' </summary>
    <Serializable()> Public Class CategoryAcronym : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        ''' <summary>
        ''' The constructor sets the caption, so the label is in place before the control is added
        ''' to a form or Databind is called.
        ''' </summary>
        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' Only the caption changes here. SuspendLayout and ResumeLayout(False) wrap the change,
        ''' and passing False skips an immediate layout pass, leaving it to the next normal layout.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Acronym"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the inner editor's Text to the Acronym member of o, so edits in the box flow back
        ''' to that object. The column constant must name a member that o exposes.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Clearing first lets Databind be called again for another record, since adding a
            ' second binding to the same Text property of one control raises an error.
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Category.Acronym)
        End Sub

    End Class

    #End Region


    #Region " CategoryCategoryTypeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading CategoryTypeID from a Category record and
    ''' listing CategoryTypes.
    ''' </summary>
    <Serializable()> Public Class CategoryCategoryTypeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Category Type"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Rebuilds the CategoryType list, then selects the entry whose value matches the record's
        ''' CategoryTypeID. No binding to o is kept, so a later pick in the combo is not written
        ''' back through data binding.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                ' Drops any bindings left on the combo, so it holds only the list and the
                ' selection set below.
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' This works only when o is a Category. A different type, or any failure while
                ' loading the list, raises an exception that the empty Catch discards, so the call
                ' returns quietly without the record's value selected.
                Me.Editor.SelectedValue = CType(o, Common.Business.Category).CategoryTypeID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Control.Invoke runs LoadDatasource on the thread that owns the control's handle and
        ''' blocks until it finishes. A caller on a worker thread can use it, but the handle must
        ''' already exist.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Fetches every CategoryType, puts one placeholder entry in front, and installs the list
        ''' as the combo's data source. Name is shown and CategoryTypeID is the value.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.CategoryTypeFacade()
            Dim c As List(Of Common.Business.CategoryType)
            c = f.GetAllCategoryTypes()

            ' Set before the list is assigned, together with the placeholder row it goes with.
            Me.AllowAddNewItem = True
            Dim n As New Common.Business.CategoryType()
            n.Name = "Click to add new CategoryType"
            ' Index 0 puts the placeholder ahead of the fetched rows, so three stored types give
            ' four entries with the prompt first. Only Name is set, so its ID is whatever a new
            ' CategoryType starts with.
            c.Insert(0, n)

            ' Setting DataSource and the member names can raise selection-change events. The
            ' handler is detached here and reattached after, so the rebuild is not treated as a
            ' user choosing an entry.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            ' DisplayMember and ValueMember take property names from the column constants. They
            ' are set after DataSource, so both refer to members of the CategoryType items.
            Editor.DisplayMember = Database.Columns.CategoryType.Name
            Editor.ValueMember = Database.Columns.CategoryType.CategoryTypeID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' A parameterless delegate matching LoadDatasource, needed to pass that method to
        ''' Control.Invoke.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " CategoryDescription "

    ''' <summary>
    ''' Labelled text box bound to the Category's Description property.
    ''' </summary>
    <Serializable()> Public Class CategoryDescription : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Description"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds Text to the record's Description member. Clearing first keeps repeated calls from
        ''' adding a second Text binding to the same box.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Category.Description)
        End Sub

    End Class

    #End Region


    #Region " CategoryName "

    ''' <summary>
    ''' Labelled text box bound to the Category's Name property.
    ''' </summary>
    <Serializable()> Public Class CategoryName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Two-way binds Text to the record's Name member. Under the binding's default update mode,
        ''' typed changes reach o when the editor validates.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Category.Name)
        End Sub

    End Class

    #End Region


    #Region " CategoryParentID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading ParentID from a Category record and
    ''' listing Categories.
    ''' </summary>
    <Serializable()> Public Class CategoryParentID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Parent"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Lists Categories, the same type as the record being edited. It selects the one whose
        ''' CategoryID equals the record's ParentID.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' o must be a Category, or the cast throws into the empty Catch. The selection is
                ' matched against each item's CategoryID, not against its position in the list.
                Me.Editor.SelectedValue = CType(o, Common.Business.Category).ParentID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Being public, this can also be called alone to refresh the list without setting any
        ''' record's value. It still blocks through Invoke until LoadDatasource completes.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Uses CategoryFacade, the same source as ScoreCategoryID, so both combos list the same
        ''' stored Category rows, each with its own placeholder.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.CategoryFacade()
            Dim c As List(Of Common.Business.Category)
            c = f.GetAllCategories()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Category()
            n.Name = "Click to add new Category"
            ' The placeholder is a new Category with only Name set. It goes into the list returned
            ' by GetAllCategories before that list becomes the data source.
            c.Insert(0, n)

            ' Detached so that assigning the data source and members below does not run the
            ' selection logic.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Category.Name
            ' CategoryID is the value read and written through SelectedValue, and Name is the text
            ' shown for each entry, including the placeholder's prompt.
            Editor.ValueMember = Database.Columns.Category.CategoryID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' The delegate type Invoke needs to call the parameterless LoadDatasource.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " CategorySequence "

    ''' <summary>
    ''' Labelled number field bound to the Category's Sequence property.
    ''' </summary>
    <Serializable()> Public Class CategorySequence : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Sequence"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds Value rather than Text, so the numeric editor and the record's Sequence exchange
        ''' numbers through the binding's format and parse conversion.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Category.Sequence)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " CategoryType "

    #Region " CategoryTypeName "

    ''' <summary>
    ''' Labelled text box bound to the CategoryType's Name property.
    ''' </summary>
    <Serializable()> Public Class CategoryTypeName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds to the CategoryType record's Name, the same member that CategoryCategoryTypeID
        ''' shows as each list entry's text.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.CategoryType.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Review "

    #Region " ReviewComments "

    ''' <summary>
    ''' Labelled text box bound to the Review's Comments property.
    ''' </summary>
    <Serializable()> Public Class ReviewComments : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Comments"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds Text to Comments. Clearing before adding lets the box be rebound to another Review
        ''' without a duplicate-binding error.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Review.Comments)
        End Sub

    End Class

    #End Region


    #Region " ReviewEmployeeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading EmployeeID from a Review record and
    ''' listing Employees.
    ''' </summary>
    <Serializable()> Public Class ReviewEmployeeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Employee"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Loads all Employees and then selects the one whose EmployeeID equals the Review's.
        ''' Errors from loading or casting are swallowed by the empty Catch.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' The cast needs o to be a Review. SelectedValue is set only after DataBind
                ' returns, because Invoke has already finished the list rebuild.
                Me.Editor.SelectedValue = CType(o, Common.Business.Review).EmployeeID
            Catch e As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Invoke keeps the list rebuild on the control's own thread and waits for it, so the
        ''' selection set by the caller always lands on the new list.
        ''' </summary>
        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Lists every Employee from EmployeeFacade, preceded by a placeholder Employee whose Name
        ''' carries the add-new prompt. Name is shown and EmployeeID is the value.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.EmployeeFacade()
            Dim c As List(Of Common.Business.Employee)
            c = f.GetAllEmployees()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Employee()
            n.Name = "Click to add new Employee"
            c.Insert(0, n)

            ' Keeps the selection handler from firing while DataSource and the member names
            ' change.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Employee.Name
            Editor.ValueMember = Database.Columns.Employee.EmployeeID

            Me.AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' Delegate matching LoadDatasource for Control.Invoke.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " ReviewIsCompleted "

    ''' <summary>
    ''' Check box whose Checked state is bound to the Review's IsCompleted property.
    ''' </summary>
    <Serializable()> Public Class ReviewIsCompleted : Inherits CheckBox : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' Uses the check box's own Text as its caption, because the class derives straight from
        ''' CheckBox and has no separate Label.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Text = "Is Completed"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds this control itself rather than an Editor child, tying Checked to IsCompleted.
        ''' Toggling the box updates that member of o through the binding.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Clearing first lets the same check box be rebound for each Review without a
            ' duplicate Checked binding.
            Me.DataBindings.Clear()
            Me.DataBindings.Add("Checked", o, Database.Columns.Review.IsCompleted)
        End Sub

    End Class

    #End Region


    #Region " ReviewName "

    ''' <summary>
    ''' Labelled text box bound to the Review's Name property.
    ''' </summary>
    <Serializable()> Public Class ReviewName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds Text to the Review's Name, the member that ScoreReviewID shows as each entry's
        ''' text.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.Review.Name)
        End Sub

    End Class

    #End Region


    #Region " ReviewReviewDate "

    ''' <summary>
    ''' Labelled date picker bound to the Review's ReviewDate property.
    ''' </summary>
    <Serializable()> Public Class ReviewReviewDate : Inherits Common.XPDatePickerLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Review Date"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the picker's Value to ReviewDate, so choosing a date writes it back to o through
        ''' the binding.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Review.ReviewDate)
        End Sub

    End Class

    #End Region


    #Region " ReviewReviewTypeID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading ReviewTypeID from a Review record and
    ''' listing ReviewTypes.
    ''' </summary>
    <Serializable()> Public Class ReviewReviewTypeID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Review Type"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Loads ReviewTypes and selects the entry whose ReviewTypeID equals the Review's. Casting
        ''' or loading errors end in the empty Catch with nothing selected from o.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' o must be a Review here, the same requirement as ReviewEmployeeID.
                Me.Editor.SelectedValue = CType(o, Common.Business.Review).ReviewTypeID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Fetches every ReviewType, puts a placeholder in front, and installs the list with Name
        ''' displayed and ReviewTypeID as the value.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.ReviewTypeFacade()
            Dim c As List(Of Common.Business.ReviewType)
            c = f.GetAllReviewTypes()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.ReviewType()
            n.Name = "Click to add new ReviewType"
            c.Insert(0, n)

            ' Detached around the data source change, then reattached once the list and members
            ' are set.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.ReviewType.Name
            Editor.ValueMember = Database.Columns.ReviewType.ReviewTypeID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " ReviewScore "

    ''' <summary>
    ''' Labelled number field bound to the Review's Score property.
    ''' </summary>
    <Serializable()> Public Class ReviewScore : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Score"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the numeric editor's Value to the Review's Score member.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Review.Score)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " ReviewType "

    #Region " ReviewTypeName "

    ''' <summary>
    ''' Labelled text box bound to the ReviewType's Name property.
    ''' </summary>
    <Serializable()> Public Class ReviewTypeName : Inherits Common.XPTextBoxLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds Text to ReviewType's Name, the member ReviewReviewTypeID displays for each listed
        ''' type.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Text", o, Database.Columns.ReviewType.Name)
        End Sub

    End Class

    #End Region


    #End Region


    #Region " Score "

    #Region " ScoreCategoryID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading CategoryID from a Score record and
    ''' listing Categories.
    ''' </summary>
    <Serializable()> Public Class ScoreCategoryID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Category"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Lists Categories and selects the one whose CategoryID equals the Score record's
        ''' CategoryID.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' Here the cast target is Score, not Category, even though the list holds
                ' Categories. A Category passed in would throw into the empty Catch.
                Me.Editor.SelectedValue = CType(o, Common.Business.Score).CategoryID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Same Category list and placeholder as CategoryParentID, read through a new
        ''' CategoryFacade on each call.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.CategoryFacade()
            Dim c As List(Of Common.Business.Category)
            c = f.GetAllCategories()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Category()
            n.Name = "Click to add new Category"
            c.Insert(0, n)

            ' Prevents the base class's selection handling from reacting while the list is
            ' swapped.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Category.Name
            Editor.ValueMember = Database.Columns.Category.CategoryID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " ScoreReviewID "

    ''' <summary>
    ''' Same one-shot selection as AccountAccountTypeID, reading ReviewID from a Score record and
    ''' listing Reviews.
    ''' </summary>
    <Serializable()> Public Class ScoreReviewID : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Review"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Lists Reviews and selects the one whose ReviewID equals the Score record's ReviewID.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Try
                Me.Editor.DataBindings.Clear()
                Me.DataBind()
                ' o must be a Score. The value is matched against each Review's ReviewID.
                Me.Editor.SelectedValue = CType(o, Common.Business.Score).ReviewID
            Catch e As Exception

            End Try
        End Sub

        Public Overloads Sub DataBind()
            ' Must stay synchronous, because Databind sets SelectedValue right after this returns.
            Me.Invoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            ' Every stored Review is fetched on each call and prefixed with a placeholder Review.
            ' Name is shown and ReviewID is the value.
            Dim f As New Database.ReviewFacade()
            Dim c As List(Of Common.Business.Review)
            c = f.GetAllReviews()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Review()
            n.Name = "Click to add new Review"
            c.Insert(0, n)

            ' Detached so the data source assignment is not handled as a user selection.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Review.Name
            Editor.ValueMember = Database.Columns.Review.ReviewID

            Me.AddSelectionHandler()
        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " ScoreValue "

    ''' <summary>
    ''' Labelled number field bound to the Score's Value property.
    ''' </summary>
    <Serializable()> Public Class ScoreValue : Inherits Common.XPNumericLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Value"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds the numeric editor's Value to the Score record's Value member.
        ''' </summary>
        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("Value", o, Database.Columns.Score.Value)
        End Sub

    End Class

    #End Region


    #End Region


End Namespace
