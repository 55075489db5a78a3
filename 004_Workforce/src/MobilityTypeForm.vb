' Wraps a MobilityTypeView so the shared record commands of RecordFormBase act on it; each
' override forwards to the matching view method, and the form keeps no data itself. Creating the
' form with a MobilityType sends that record to the view by NotifyChange, while the parameterless
' constructor sends none. Saving with close or refresh plays a sound synchronously between the
' save and the next step.
Imports Framework.Gui
Imports Common
Imports Common.Business

Friend NotInheritable Class MobilityTypeForm
    Inherits RecordFormBase

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        ' Set after InitializeComponent, so it replaces any caption the designer gave.
        Me.Text = "MobilityTypeForm"
#End Region

    End Sub

    Public Sub New(ByVal obj As MobilityType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

#Region " TEMP "
        Me.Text = "MobilityTypeForm"
#End Region

        MobilityTypeView1.NotifyChange(Me, New ChangeEventArgs(New MobilityTypeEventArgs(obj)))

    End Sub

#End Region

    Private Sub MobilityTypeView1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MobilityTypeView1.InitializeView()
    End Sub

#Region " FORM PROCEDURES IMPLEMENTATION "

    Public Overrides Sub CloseForm()
        MyBase.Close()
    End Sub

    Public Overrides Sub AddNew()
        ' Builds a blank MobilityType and sends it the same way the constructor does, so the view
        ' switches to the new record.
        Me.MobilityTypeView1.NotifyChange(Me, New ChangeEventArgs(New MobilityTypeEventArgs(New MobilityType())))
    End Sub

    Public Overrides Sub Delete()
        Me.MobilityTypeView1.Delete()
    End Sub

    Public Overrides Sub MoveNext()
        Me.MobilityTypeView1.MoveToNext()
    End Sub

    Public Overrides Sub MovePrevious()
        Me.MobilityTypeView1.MoveToPrevious()
    End Sub

    Public Overrides Sub Print()
        Me.MobilityTypeView1.Print()
    End Sub

    Public Overrides Sub Export()
        Me.MobilityTypeView1.Export()
    End Sub

    Public Overrides Sub SaveAndClose()
        Me.MobilityTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        CloseForm()
    End Sub

    Public Overrides Sub SaveAndRefresh()
        Me.MobilityTypeView1.Save()
        My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
        ' Resolves to the Refresh override in this class, so the refresh reaches the view.
        Refresh()
    End Sub

    Public Overrides Sub Cut()
        Me.MobilityTypeView1.Cut()
    End Sub

    Public Overrides Sub Copy()
        Me.MobilityTypeView1.Copy()
    End Sub

    Public Overrides Sub Paste()
        Me.MobilityTypeView1.Paste()
    End Sub

    Public Overrides Sub Refresh()
        Me.MobilityTypeView1.Refresh()
    End Sub

    Public Overrides Sub Undo()
        Me.MobilityTypeView1.Undo()
    End Sub

#End Region

End Class
