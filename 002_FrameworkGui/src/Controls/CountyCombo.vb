' Labelled combo for choosing a County: Names are shown and CountyID is the value. Databind(o)
' binds SelectedValue to the record's CountyID, and the parameterless DataBind defers
' LoadDatasource with BeginInvoke.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class CountyCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "County"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.County.CountyID)

    End Sub
    Sub DataBind()
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()

        Dim ff As New CountyFacade
        Dim cbobject As County
        Dim col As List(Of County) = ff.GetAllCounties

        Me.AllowAddNewItem = True
        cbobject = New County
        cbobject.Name = "Click to add new County"
        ' The prompt County goes in at index 0, so real counties start at index 1.
        col.Insert(0, cbobject)

        Me.RemoveSelectionHandler()

        ' With selection handling paused, the source and both member names are set in turn; the
        ' handler comes back only after the list is fully configured.
        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.County.Name
        Me.Editor.ValueMember = Columns.County.CountyID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
