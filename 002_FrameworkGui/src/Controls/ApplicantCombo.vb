' Labelled combo for selecting an Applicant. Its items come from GetAllApplicants, show their Name
' and carry their ApplicantID. Databind(o) links the selection to a record, and DataBind loads the
' items after the current message through BeginInvoke.
Imports Database
Imports Common.Business
Imports Common

Namespace Controls
<Serializable()> _
Public Class ApplicantCombo : Inherits XPComboLabel : Implements IEditorControl

#Region "Construction And Initialization"
    Sub New()

        MyBase.New()

        InitializeControl()

    End Sub
#End Region

#Region "Construction Helper Methods"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()

        Me.SuspendLayout()

        Me.Label = "Applicant"

        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Functions"

    Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

        'clear previous databinding
        Me.Editor.DataBindings.Clear()

        'register data bindings here
        Me.Editor.DataBindings.Add("SelectedValue", o, Columns.Applicant.ApplicantID)

    End Sub
    Sub DataBind()
        Me.BeginInvoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    ''' <summary>
    ''' Each run rebuilds the whole list, prompt row included, from a fresh facade query.
    ''' </summary>
    Private Sub LoadDatasource()

        Dim ff As New ApplicantFacade
        Dim cbobject As Applicant
        Dim col As List(Of Applicant) = ff.GetAllApplicants

        Me.AllowAddNewItem = True
        ' Row 0 is a new Applicant used only as the add-new prompt; the prompt text goes in its
        ' Name because Name is the display member.
        cbobject = New Applicant
        cbobject.Name = "Click to add new Applicant"
        col.Insert(0, cbobject)

        Me.RemoveSelectionHandler()

        Me.Editor.DataSource = col
        Me.Editor.DisplayMember = Columns.Applicant.Name
        Me.Editor.ValueMember = Columns.Applicant.ApplicantID

        Me.AddSelectionHandler()

    End Sub

#End Region

#Region "Member Delegates"
    Delegate Sub InitializeData()
#End Region


End Class
End Namespace
