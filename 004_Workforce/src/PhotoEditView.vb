#Region " Imports "

Imports Common
Imports Database
Imports Common.CommonEnumerations
Imports Framework.Gui
Imports Framework.Reports
Imports System.IO

Imports DevComponents.DotNetBar.Rendering

#End Region

Friend NotInheritable Class PhotoEditView
    Inherits Framework.Gui.PhotoBaseView

    Private m_FileImage As System.Drawing.Image

#Region " Private Events "

    ''' <summary>
    ''' Adds the event handlers when the view is loaded
    ''' </summary>

    Private Sub PhotoView_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        AddEventHandlers()

    End Sub

    Private Sub PhotoView_Resize(ByVal sender As Object, ByVal e As EventArgs)
        pnlGeneral.Width = Me.Width - 170
    End Sub

#End Region

    Public Overrides Sub InitializeView()

        ' Calls the change handler directly so the editors and the preview match the current Photo
        ' when the view is first shown. The handler ignores its arguments, so Nothing is accepted
        ' here.
        PhotoView_PhotoChanged(Nothing, Nothing)

    End Sub

#Region " Private Methods "

    ''' <summary>
    ''' Adds event handlers
    ''' </summary>

    Private Sub AddEventHandlers()

        AddHandler PhotoChanged, AddressOf PhotoView_PhotoChanged
        AddHandler PhotoValidating, AddressOf PhotoView_PhotoValidating
        AddHandler navGeneral.Click, AddressOf PhotoView_Click
        AddHandler picImage.DoubleClick, AddressOf PhotoView_DoubleClick
        AddHandler btnPhoto.Click, AddressOf PhotoView_DoubleClick

        ' Hooked only after Load, so resizes before then do not adjust pnlGeneral.
        AddHandler Me.Resize, AddressOf PhotoView_Resize

    End Sub

    ''' <summary>
    ''' Fires when the selected object is changed; used to bind the new object in all editors on this view
    ''' </summary>

    Private Sub PhotoView_PhotoChanged(ByVal sender As Object, ByVal e As PhotoEventArgs)

        ' Skips binding in the designer, where no Photo is available.
        If Me.DesignMode Then Return

        'Bind each EditorControl to the same new object
        For counter As Integer = 0 To PanelManager1.Panels.Count - 1

            Dim EditorPanel As ManagedPanel = PanelManager1.Panels.Item(counter)

            For counter2 As Integer = 0 To EditorPanel.Controls.Count - 1

                Dim Control As Control = EditorPanel.Controls(counter2)

                Try

                    ' Controls that are not editors, such as btnPhoto and picPanel, are skipped, so
                    ' only editors get bound.
                    Dim Editor As IEditorControl = TryCast(Control, IEditorControl)
                    If Editor IsNot Nothing Then Editor.Databind(Photo)

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Next

        Next
        ' Runs after binding so the preview uses the file path the editor has just received.
        PhotoView_UpdateImage()

    End Sub

    ''' <summary>
    ''' Fires when the selected object is changing; used to update the object's property with the values
    ''' defined in this view
    ''' </summary>

    Private Sub PhotoView_PhotoValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Try

            Dim intEmployeeID As Integer = Me.PhotoEmployeeIDEditor1.SelectedValue
            'Get the first employee if a group is defined
            If intEmployeeID <= 0 Then
                intEmployeeID = Me.GetFirstEmployee
            End If

            Photo.EmployeeID = intEmployeeID
            Photo.FileURL = Me.PhotoFileURLEditor1.Text

        Catch ex As Exception
            e.Cancel = True

        End Try

    End Sub

    Private Function GetFirstEmployee() As Integer

        Dim facade As New EmployeeFacade
        Try
            ' An empty employee list throws here and lands in the Catch.
            Return facade.GetAllEmployees.Item(0).EmployeeID
        Catch ex As Exception
            ' Nothing converts to 0 for an Integer, so with no employees Photo.EmployeeID is set
            ' to 0.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Shows the general panel
    ''' </summary>

    Private Sub PhotoView_Click(ByVal sender As Object, ByVal e As EventArgs)

        navGeneral.Checked = True
        PanelManager1.SelectedPanel = pnlGeneral

    End Sub

    ''' <summary>
    ''' Selects the new image from the hard drive and displays it
    ''' </summary>

    Private Sub PhotoView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Try

            Using open As New OpenFileDialog
            With open

                .Title = "Select Photo"
                .Filter = "All Files (*.*)|*.*"
                .CheckFileExists = True

                Dim visible As System.Windows.Forms.DialogResult = open.ShowDialog()

                If visible = Windows.Forms.DialogResult.OK Then

                    Dim strFileName As String = open.FileName
                    Me.PhotoFileURLEditor1.Text = strFileName
                    PhotoView_UpdateImage()

                End If

            End With
            End Using

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Updates the displayed image of picImage
    ''' </summary>

    Private Sub PhotoView_UpdateImage()

        Try

            Dim strImagePath As String = Me.PhotoFileURLEditor1.Text
            ' The built-in bitmap is shown when the path is empty or the file does not exist.
            Dim Image As System.Drawing.Image = CType(Resources2.GetBitmap35(), System.Drawing.Image)
            Dim FileImage As System.Drawing.Image = Nothing

            If strImagePath.Length > 0 Then

                If System.IO.File.Exists(strImagePath) Then
                    ' Image.FromFile keeps the file open for as long as the image is in use.
                    FileImage = System.Drawing.Image.FromFile(strImagePath)
                    Image = FileImage

                End If

            End If

            picImage.Image = Image
            ' The file image shown before is released, and with it the file it holds open.
            If m_FileImage IsNot Nothing Then m_FileImage.Dispose()
            m_FileImage = FileImage
            ImageFitter.FitImage(picPanel, picImage, ImageFitMode.Right)

        Catch ex As Exception
            'Swallow exception

        End Try

    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Exports the report of the active object
    ''' </summary>
    Public Overrides Sub [Export]()

        Try

            Dim Exporter As New ReportDocument
            Exporter.SetSource(Photo.ToString)
            Exporter.Normalize()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Prints the report of the active object
    ''' </summary>

    Public Overrides Sub Print()

        Try

            Dim Printer As New ReportDocument
            Printer.SetSource(Photo.ToString)
            Printer.PrintReport()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub


    Public Overrides Sub Refresh()

        Me.NotifyChange(Me, New ChangeEventArgs(New PhotoEventArgs(Photo)))

    End Sub

    ''' <summary>
    ''' Deletes the active object and all its dependents
    ''' </summary>

    Public Overrides Sub [Delete]()

        Try

            MyBase.Delete()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Public Overrides Sub Cut()

        Try

            ' If the focused control is not an IEditControl, the cast throws and nothing happens.
            ' Copy and Paste behave the same way.
            CType(ActiveControl, IEditControl).Cut()

        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Copy()

        Try

            CType(ActiveControl, IEditControl).Copy()

        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub Paste()

        Try

            CType(ActiveControl, IEditControl).Paste()

        Catch ex As Exception

        End Try

    End Sub
#End Region

    Private Sub PhotoEmployeeIDEditor1_AddNewItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PhotoEmployeeIDEditor1.AddNewItemClicked
        Cursor = Cursors.WaitCursor
        Try
            Dim frm As New EmployeeForm()

            frm.ShowDialog()
            frm.Dispose()
            ' Rebinds after the dialog closes so that a newly added employee appears in the list.
            PhotoEmployeeIDEditor1.DataBind(Photo)
        Catch ex As Exception

        End Try
        ' Always reached, because the Catch handles every exception.
        Cursor = Cursors.Default
    End Sub

End Class
