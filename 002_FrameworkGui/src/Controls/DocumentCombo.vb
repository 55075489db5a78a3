' Labelled combo of Document records, showing each Name and carrying DocumentID as its value.
' Databind(o) links SelectedValue to that ID on the record, and DataBind fills the items after the
' current message through BeginInvoke.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class DocumentCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "Document"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Clearing first means a rebind to a new record drops the old SelectedValue binding instead of
    ''' adding a second one.
    ''' </summary>
    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.Document.DocumentID)

    End Sub
    Sub DataBind()
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New DocumentFacade
        Dim cbobject As Document
        Dim col As List(Of Document) = ff.GetAllDocuments

        Me.AllowAddNewItem = True
        cbobject = New Document
        ' The new Document exists only to show the prompt; at index 0 it is always the first
        ' entry, above every stored document.
        cbobject.Name = "Click to add new Document"
        col.Insert(0, cbobject)

        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.Document.Name
        Me.Editor.ValueMember = Columns.Document.DocumentID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
