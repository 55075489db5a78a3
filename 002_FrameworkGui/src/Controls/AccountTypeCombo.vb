' Labelled combo listing AccountType records, showing each Name and yielding its AccountTypeID.
' After Databind(o), the bound record's AccountTypeID follows SelectedValue, and DataBind loads
' the items later on the control's thread.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class AccountTypeCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "AccountType"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.AccountType.AccountTypeID)

    End Sub
    Sub DataBind()
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New AccountTypeFacade
        Dim cbobject As AccountType
        ' GetAllAccountTypes must return a list rather than Nothing, because the prompt row is
        ' inserted straight into it.
        Dim col As List(Of AccountType) = ff.GetAllAccountTypes

        Me.AllowAddNewItem = True
        ' A new, empty AccountType stands in as row 0, and its Name holds the prompt, so the
        ' add-new entry shows first, above every stored record.
        cbobject = New AccountType
        cbobject.Name = "Click to add new AccountType"
        col.Insert(0, cbobject)

        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.AccountType.Name
        Me.Editor.ValueMember = Columns.AccountType.AccountTypeID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
