''' <summary>
''' Base of every record form. The toolbar across the top calls the commands below; each form
''' overrides the ones it supports and hands them to its docked detail view. A command a form does
''' not override does nothing, except Close, which closes the window.
''' </summary>
Public Class RecordFormBase

#Region " Constructors "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region

#Region " Title "
    ''' <summary>
    ''' The record's name, shown as the window caption.
    ''' </summary>
    Public Property Title() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property
#End Region

#Region " Commands "
    Public Overridable Sub CloseForm()
        Me.Close()
    End Sub

    Public Overridable Sub AddNew()
    End Sub

    Public Overridable Sub Delete()
    End Sub

    Public Overridable Sub MoveNext()
    End Sub

    Public Overridable Sub MovePrevious()
    End Sub

    Public Overridable Sub Print()
    End Sub

    Public Overridable Sub Export()
    End Sub

    Public Overridable Sub SaveAndClose()
    End Sub

    Public Overridable Sub SaveAndRefresh()
    End Sub

    ''' <summary>
    ''' Forms override it to rebind from their record. It shadows Control.Refresh, which Mono also calls
    ''' when a modal window disables the form, so that call stays a repaint.
    ''' </summary>
    Public Overridable Shadows Sub Refresh()
        MyBase.Refresh()
    End Sub

    Public Overridable Sub Cut()
    End Sub

    Public Overridable Sub Copy()
    End Sub

    Public Overridable Sub Paste()
    End Sub

    Public Overridable Sub Undo()
    End Sub
#End Region

#Region " Buttons "
    Private Sub OnSaveAndCloseClick(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAndCloseButton.Click
        SaveAndClose()
    End Sub

    Private Sub OnSaveAndRefreshClick(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAndRefreshButton.Click
        SaveAndRefresh()
    End Sub

    Private Sub OnNewClick(ByVal sender As Object, ByVal e As EventArgs) Handles NewButton.Click
        AddNew()
    End Sub

    Private Sub OnDeleteClick(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteButton.Click
        Delete()
    End Sub

    Private Sub OnPreviousClick(ByVal sender As Object, ByVal e As EventArgs) Handles PreviousButton.Click
        MovePrevious()
    End Sub

    Private Sub OnNextClick(ByVal sender As Object, ByVal e As EventArgs) Handles NextButton.Click
        MoveNext()
    End Sub

    Private Sub OnPrintClick(ByVal sender As Object, ByVal e As EventArgs) Handles PrintButton.Click
        Print()
    End Sub

    Private Sub OnExportClick(ByVal sender As Object, ByVal e As EventArgs) Handles ExportButton.Click
        Export()
    End Sub

    Private Sub OnCutClick(ByVal sender As Object, ByVal e As EventArgs) Handles CutButton.Click
        Cut()
    End Sub

    Private Sub OnCopyClick(ByVal sender As Object, ByVal e As EventArgs) Handles CopyButton.Click
        Copy()
    End Sub

    Private Sub OnPasteClick(ByVal sender As Object, ByVal e As EventArgs) Handles PasteButton.Click
        Paste()
    End Sub

    Private Sub OnUndoClick(ByVal sender As Object, ByVal e As EventArgs) Handles UndoButton.Click
        Undo()
    End Sub

    Private Sub OnCloseClick(ByVal sender As Object, ByVal e As EventArgs) Handles CloseButton.Click
        CloseForm()
    End Sub
#End Region

End Class
