' Edits a WageType. Once the form loads, it subscribes to the WageType events, copies the
' description and name editors into WageType while validating, and pushes WageType to the base
' view through NotifyChange on Refresh. Clipboard commands go to the focused control as an
' IEditControl and fail silently, while Delete, Export and Print show any error in a message box.
Imports System.ComponentModel
Imports Common
Imports Framework.Gui

Friend NotInheritable Class WageTypeView

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf WagesDeductionView_Load
    End Sub

#Region "Form"
    Private Sub WagesDeductionView_Load(ByVal sender As Object, ByVal e As EventArgs)
        SetupGui()
        ' Handlers are attached here rather than in New, so WageType events raised before Load are
        ' not handled.
        SubscribeEvents()
    End Sub

    Private Sub SetupGui()

    End Sub
    Public Overrides Sub InitializeView()
        ' Binds the editors to WageType again, now that their lists can load.
        Refresh()
    End Sub
#End Region
#Region "Subscribe Events"
    Private Sub SubscribeEvents()
        AddHandler WageTypeChanged, AddressOf WagesDeductionView_WageTypeChanged
        AddHandler WageTypeValidating, AddressOf WagesDeductionView_WageTypeValidating
    End Sub
#End Region
#Region "View Events"
    Private Sub WagesDeductionView_WageTypeChanged(ByVal sender As Object, ByVal e As Common.WageTypeEventArgs)

    End Sub

    Private Sub WagesDeductionView_WageTypeValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' Copies editor text into WageType during validation; an exception skips the rest and
            ' sets e.Cancel.
            WageType.Description = Me.DescriptionEditor.Text
            WageType.Name = NameEditor.Text
        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub

#End Region
#Region "Toolbar methods"
    ''' <summary>
    ''' Updates the screen controls
    ''' </summary>
    ''' <remarks>
    ''' Overrides the default implementation
    ''' </remarks>
    Public Overrides Sub Refresh()
        Try
            ' Wraps the current WageType in a WageTypeEventArgs inside a ChangeEventArgs. Any
            ' exception is ignored, so Refresh never fails for its caller, including
            ' InitializeView.
            MyBase.NotifyChange(Me, New ChangeEventArgs(New Common.WageTypeEventArgs(WageType)))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Method to call in order to delete the contents of the editor
    ''' </summary>
    ''' <remarks>Overrides Default implementation</remarks>
    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Overrides Sub Cut()
        Try
            ' If the focused control is not an IEditControl, CType throws InvalidCastException,
            ' and with no focused control ctrl is Nothing. Both errors are caught, so the command
            ' silently does nothing.
            Dim ctrl As IEditControl = CType(ActiveControl, IEditControl)
            ctrl.Cut()
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub Copy()
        Try
            Dim ctrl As IEditControl = CType(ActiveControl, IEditControl)
            ctrl.Copy()
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub Paste()
        Try
            Dim ctrl As IEditControl = CType(ActiveControl, IEditControl)
            ctrl.Paste()
        Catch ex As Exception
        End Try
    End Sub
    Public Overrides Sub Export()
        Try
            Dim report As ReportDocument = New ReportDocument
            ' The report source is WageType's text form. If WageType is Nothing, the resulting
            ' NullReferenceException is shown in the message box.
            report.SetSource(WageType.ToString())
            report.Normalize()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim report As ReportDocument = New ReportDocument
            ' Uses the same source as Export, but sends it to PrintReport.
            report.SetSource(WageType.ToString())
            report.PrintReport()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#End Region

End Class
