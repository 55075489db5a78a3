' Labelled combo for picking a Category by its CategoryID, showing Names, with a prompt row on top
' that offers to add a new one.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class CategoryCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "Category"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Any earlier binding is dropped first, then SelectedValue is tied to the CategoryID of o, so
    ''' choosing an item writes that ID back to o.
    ''' </summary>
    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.Category.CategoryID)

    End Sub
    Sub DataBind()
        ' The name differs from Databind only by letter case, which VB ignores, so the two are
        ' told apart by their parameter lists alone.
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New CategoryFacade
        Dim cbobject As Category
        Dim col As List(Of Category) = ff.GetAllCategories

        Me.AllowAddNewItem = True
        cbobject = New Category
        cbobject.Name = "Click to add new Category"
        ' The prompt Category goes first, so index 0 is the add-new entry and real categories
        ' start at index 1.
        col.Insert(0, cbobject)

        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.Category.Name
        Me.Editor.ValueMember = Columns.Category.CategoryID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
