' Labelled combo for choosing a District, with Names on display and DistrictID as the value.
' Databind(o) ties SelectedValue to the record's DistrictID, and DataBind loads the list
' asynchronously with an add-new prompt first.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class DistrictCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "District"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.District.DistrictID)

    End Sub
    Sub DataBind()
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New DistrictFacade
        Dim cbobject As District
        ' The list is modified in place by the Insert below, so GetAllDistricts must not return
        ' Nothing.
        Dim col As List(Of District) = ff.GetAllDistricts

        Me.AllowAddNewItem = True
        cbobject = New District
        cbobject.Name = "Click to add new District"
        col.Insert(0, cbobject)

        ' Pausing the handler keeps the DataSource and member assignments from raising selection
        ' handling before the list is ready; it is restored as the last step.
        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.District.Name
        Me.Editor.ValueMember = Columns.District.DistrictID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
