' Labelled combo for choosing a City, with Names shown and CityID as the value. Databind(o) links
' SelectedValue to the record's CityID, and DataBind defers filling the list to LoadDatasource
' through BeginInvoke.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class CityCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "City"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.City.CityID)

    End Sub
    Sub DataBind()
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New CityFacade
        Dim cbobject As City
        ' The returned list is changed in place by the Insert below, so it must not be Nothing.
        Dim col As List(Of City) = ff.GetAllCities

        Me.AllowAddNewItem = True
        cbobject = New City
        ' The prompt lives in a new City's Name because Name is the display member, so row 0 reads
        ' as the add-new offer.
        cbobject.Name = "Click to add new City"
        col.Insert(0, cbobject)

        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.City.Name
        Me.Editor.ValueMember = Columns.City.CityID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
