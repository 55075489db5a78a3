' Labelled combo for selecting a Company, showing each Name with CompanyID as its value.
' Databind(o) ties SelectedValue to that ID on the record o, and DataBind fills the list after the
' current message.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class CompanyCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "Company"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Clearing before Add lets Databind be called again with a different record without piling up
    ''' duplicate SelectedValue bindings.
    ''' </summary>
    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.Company.CompanyID)

    End Sub
    Sub DataBind()
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New CompanyFacade
        Dim cbobject As Company
        Dim col As List(Of Company) = ff.GetAllCompanies

        Me.AllowAddNewItem = True
        cbobject = New Company
        ' A new Company carries the prompt text in its Name and is inserted at index 0, so the
        ' add-new entry comes first.
        cbobject.Name = "Click to add new Company"
        col.Insert(0, cbobject)

        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.Company.Name
        Me.Editor.ValueMember = Columns.Company.CompanyID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
