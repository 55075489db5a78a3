' Labelled combo over Application records, each shown by DateStamp and valued by ApplicationID.
' Databind(o) replaces earlier bindings with one SelectedValue binding to the record's
' ApplicationID. DataBind schedules LoadDatasource, which fetches every Application, prepends an
' empty one as the add-new row and rebinds the editor.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class ApplicationCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "Application"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.Application.ApplicationID)

    End Sub
    Sub DataBind()
        ' The load runs on the control's thread after the caller returns, so code right after
        ' DataBind still sees the old items.
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New ApplicationFacade
        Dim cbobject As Application
        Dim col As List(Of Application) = ff.GetAllApplications

        Me.AllowAddNewItem = True
        cbobject = New Application
        ' An Application has no Name, so row 0 gets its add-new prompt from the combo.
        Me.AddNewItemText = "Click to add new Application"
        col.Insert(0, cbobject)

        ' The handler is removed during the swap so that resetting the list does not count as a
        ' user choice.
        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.Application.DateStamp
        Me.Editor.ValueMember = Columns.Application.ApplicationID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
