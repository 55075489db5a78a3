' Labelled combo for Department records, listed by Name and valued by DepartmentID. Databind(o)
' replaces any earlier binding with one on SelectedValue. DataBind posts LoadDatasource, which
' queries every department, prepends a prompt row and rebinds the editor with selection handling
' paused.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class DepartmentCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "Department"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.Department.DepartmentID)

    End Sub
    Sub DataBind()
        ' BeginInvoke returns at once; the load runs later on the control's thread, so the items
        ' are not there yet when DataBind returns.
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New DepartmentFacade
        Dim cbobject As Department
        Dim col As List(Of Department) = ff.GetAllDepartments

        Me.AllowAddNewItem = True
        cbobject = New Department
        ' Name is the display member, so a new Department with the prompt as its Name serves as
        ' the add-new row.
        cbobject.Name = "Click to add new Department"
        col.Insert(0, cbobject)

        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.Department.Name
        Me.Editor.ValueMember = Columns.Department.DepartmentID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
