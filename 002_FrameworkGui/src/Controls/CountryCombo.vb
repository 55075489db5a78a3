' Labelled combo of Country records, showing Name and valued by CountryID. The bound record's
' CountryID follows the selection once Databind(o) has run, and DataBind rebuilds the items later
' on the control's thread.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class CountryCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "Country"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.Country.CountryID)

    End Sub
    Sub DataBind()
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New CountryFacade
        Dim cbobject As Country
        ' GetAllCountries has to return a list, not Nothing, since the prompt row is inserted into
        ' it directly.
        Dim col As List(Of Country) = ff.GetAllCountries

        Me.AllowAddNewItem = True
        cbobject = New Country
        cbobject.Name = "Click to add new Country"
        col.Insert(0, cbobject)

        ' The handler is detached while the list is swapped, so the rebinding does not look like a
        ' user picking a country; it is restored once the value member is set.
        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.Country.Name
        Me.Editor.ValueMember = Columns.Country.CountryID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
