' Labelled combo for CategoryType records, shown by Name and valued by CategoryTypeID. Databind(o)
' binds the choice to a record, while DataBind fills the list asynchronously through
' LoadDatasource with a prompt row first.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class CategoryTypeCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "CategoryType"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.CategoryType.CategoryTypeID)

    End Sub
    Sub DataBind()
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New CategoryTypeFacade
        Dim cbobject As CategoryType
        Dim col As List(Of CategoryType) = ff.GetAllCategoryTypes

        Me.AllowAddNewItem = True
        ' An unsaved CategoryType whose Name is the prompt text becomes row 0, above everything
        ' GetAllCategoryTypes returned.
        cbobject = New CategoryType
        cbobject.Name = "Click to add new CategoryType"
        col.Insert(0, cbobject)

        ' While the handler is off, setting the source and members does not run selection handling
        ' against a list that is only half set up; it is reattached at the end.
        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.CategoryType.Name
        Me.Editor.ValueMember = Columns.CategoryType.CategoryTypeID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
