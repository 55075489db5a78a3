' Labelled combo for choosing an Accrual, listed by DateStamp and valued by AccrualID. Databind(o)
' clears earlier bindings and links SelectedValue to the record's AccrualID. DataBind posts
' LoadDatasource through BeginInvoke, and that method prepends a blank Accrual as the add-new row
' before swapping in the list.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class AccrualCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "Accrual"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.Accrual.AccrualID)

    End Sub
    Sub DataBind()
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New AccrualFacade
        Dim cbobject As Accrual
        Dim col As List(Of Accrual) = ff.GetAllAccruals

        Me.AllowAddNewItem = True
        cbobject = New Accrual
        ' An Accrual has no Name, so row 0 gets its add-new prompt from the combo rather than
        ' showing a new Accrual's DateStamp.
        Me.AddNewItemText = "Click to add new Accrual"
        col.Insert(0, cbobject)

        ' The selection handler is detached so the DataSource, DisplayMember and ValueMember
        ' assignments do not trigger selection work on a half-configured list; it is reattached
        ' once all three are set.
        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.Accrual.DateStamp
        Me.Editor.ValueMember = Columns.Accrual.AccrualID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
