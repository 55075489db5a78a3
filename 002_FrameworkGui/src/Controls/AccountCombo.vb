' Labelled combo for choosing an Account. Databind(o) ties the editor's SelectedValue to the
' AccountID property of the record o. The parameterless DataBind fills the list later through
' LoadDatasource, which puts a prompt row above the stored accounts and sets the display and value
' members while the selection handler is detached.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class AccountCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "Account"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.Account.AccountID)

    End Sub
    Sub DataBind()
        ' BeginInvoke queues LoadDatasource on the control's thread, so the list fills after the
        ' current message is handled; the control's handle must already exist.
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New AccountFacade
        Dim cbobject As Account
        Dim col As List(Of Account) = ff.GetAllAccounts

        Me.AllowAddNewItem = True
        cbobject = New Account
        cbobject.Name = "Click to add new Account"
        col.Insert(0, cbobject)

        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.Account.Name
        Me.Editor.ValueMember = Columns.Account.AccountID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
