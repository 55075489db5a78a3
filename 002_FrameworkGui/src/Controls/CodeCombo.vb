' Labelled combo for Code records, listing Names and yielding CodeIDs. Databind(o) binds the
' selection to the record's CodeID. DataBind queues LoadDatasource, which prepends a prompt row
' and sets the list up with selection handling paused.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class CodeCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "Code"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.Code.CodeID)

    End Sub
    Sub DataBind()
        ' Queued rather than run at once, so the load happens on the control's thread after the
        ' current event; the handle must exist.
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New CodeFacade
        Dim cbobject As Code
        Dim col As List(Of Code) = ff.GetAllCodes

        Me.AllowAddNewItem = True
        cbobject = New Code
        cbobject.Name = "Click to add new Code"
        col.Insert(0, cbobject)

        Me.RemoveSelectionHandler()

        ' DataSource is set before the member names while the handler is off, and the handler is
        ' restored only after ValueMember, when all three are in place.
        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.Code.Name
        Me.Editor.ValueMember = Columns.Code.CodeID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
