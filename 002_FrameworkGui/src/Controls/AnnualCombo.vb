' Labelled combo of Annual records shown by DateStamp, with AnnualID as each item's value. Binding
' to a record goes through Databind(o), and filling the items goes through DataBind, which defers
' LoadDatasource with BeginInvoke.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class AnnualCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "Annual"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Clearing first stops a second call from adding a second binding on SelectedValue, which the
    ''' bindings collection rejects.
    ''' </summary>
    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.Annual.AnnualID)

    End Sub
    Sub DataBind()
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New AnnualFacade
        Dim cbobject As Annual
        Dim col As List(Of Annual) = ff.GetAllAnnuals

        Me.AllowAddNewItem = True
        cbobject = New Annual
        ' An Annual has no Name, so row 0 gets its add-new prompt from the combo.
        Me.AddNewItemText = "Click to add new Annual"
        ' The blank Annual goes in at index 0, ahead of everything GetAllAnnuals returned, so the
        ' add-new entry is the first one in the drop-down.
        col.Insert(0, cbobject)

        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.Annual.DateStamp
        Me.Editor.ValueMember = Columns.Annual.AnnualID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
