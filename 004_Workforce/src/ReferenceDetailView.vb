''' <summary>
''' Shows one Reference record on three panels (general, applicant, employee), and three navigation
''' buttons switch between them. When the form loads, it wires its handlers. Whenever the reference
''' changes, and on InitializeView, each editor control placed directly on a panel is bound to the
''' reference, and both list panes reload, filtered by the reference's ID. Before the reference is
''' validated, the name and notes text are copied back into it, and the validation is cancelled if
''' that fails. Print, Export, Refresh, Delete and the clipboard commands override the base view.
''' </summary>
Friend NotInheritable Class ReferenceDetailView
    Inherits Framework.Gui.ReferenceBaseView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Load, AddressOf ReferenceDetailView_Load

    End Sub 'New

    ''' <summary>
    ''' Handlers are attached only here, so events raised before Load reach none of the handlers
    ''' below.
    ''' </summary>
    Private Sub ReferenceDetailView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ResizeIt()
        LoadIt()
    End Sub

    Private Sub ReferenceDetailView_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps the panel manager 170 pixels narrower than the view, so a view 900 pixels wide
        ' gives a panel manager 730 pixels wide.
        Me.PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub ResizeIt()

    End Sub

    Public Overrides Sub InitializeView()
        ' The handler ignores both arguments and binds from Me.Reference, so Nothing is enough.
        ReferenceDetail_ReferenceChanged(Nothing, Nothing)
    End Sub

    Private Sub LoadIt()
        AddHandler ReferenceChanged, AddressOf Me.ReferenceDetail_ReferenceChanged
        AddHandler ReferenceValidating, AddressOf Me.ReferenceDetail_ReferenceValidating
        AddHandler navGeneral.Click, AddressOf Me.NavGeneralClicked
        AddHandler navApplicant.Click, AddressOf Me.NavApplicantClicked
        AddHandler navEmployee.Click, AddressOf Me.NavEmployeeClicked
        AddHandler Me.Resize, AddressOf Me.ReferenceDetailView_Resize
    End Sub

    Private Sub ReferenceDetail_ReferenceChanged(ByVal sender As Object, ByVal e As Common.ReferenceEventArgs)

        ' In the designer there is no live reference to bind.
        If Me.DesignMode Then Exit Sub

        ' Only direct children of each panel are bound. Controls that do not implement
        ' IEditorControl are skipped.
        For Each mp As Common.ManagedPanel In PanelManager1.Panels
            For Each c As Control In mp.Controls
                ' A failing editor shows its message and the loop goes on, so the remaining
                ' editors still bind.
                Try
                    Dim editor As Framework.Gui.IEditorControl = TryCast(c, Framework.Gui.IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(Me.Reference)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next

        ' The filter is built as text, so a reference ID of 42 gives "ReferenceID=42".
        Me.ApplicantListPane1.Reload("ReferenceID=" & Reference.ReferenceID.ToString())
        Me.EmployeeListPane1.Reload("ReferenceID=" & Reference.ReferenceID.ToString())

    End Sub

    Private Sub ReferenceDetail_ReferenceValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' If the notes line throws, the name has already been written to the reference before
            ' the validation is cancelled.
            Me.Reference.Name = CType(Me.ReferenceNameEditor1, Common.XPTextBoxLabel).Text
            Me.Reference.Notes = CType(Me.ReferenceNotesEditor1, Common.XPTextBoxLabel).Text
        Catch ex As Exception
            e.Cancel = True
        End Try

    End Sub

    ''' <summary>
    ''' Exactly one navigation button stays checked, matching the panel shown. The three handlers
    ''' differ only in which button and panel they choose.
    ''' </summary>
    Private Sub NavGeneralClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.navGeneral.Checked = True
        Me.navApplicant.Checked = False
        Me.navEmployee.Checked = False
        PanelManager1.SelectedPanel = pnlGeneral
    End Sub

    Private Sub NavApplicantClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.navApplicant.Checked = True
        Me.navGeneral.Checked = False
        Me.navEmployee.Checked = False
        PanelManager1.SelectedPanel = pnlApplicant
    End Sub

    Private Sub NavEmployeeClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.navEmployee.Checked = True
        Me.navGeneral.Checked = False
        Me.navApplicant.Checked = False
        PanelManager1.SelectedPanel = pnlEmployee
    End Sub

    Public Overrides Sub Print()
        Try
            ' Prints the text from BuildPrintString in 10-point Verdana, and any failure is shown
            ' to the user.
            Dim r As New TextPrintDocument(Me.BuildPrintString())
            r.PrintFont = New Font("Verdana", 10)
            r.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Private Function BuildPrintString() As String
        ' With no reference loaded, the print text is empty.
        If Reference Is Nothing Then Return [String].Empty

        Dim sb As New System.Text.StringBuilder()
        Try

            ' If Name or Notes throws, the lines appended so far are returned, for example only
            ' the Name line.
            sb.Append("Name: " & Reference.Name.ToString() & System.Environment.NewLine)
            sb.Append("Notes: " & Reference.Notes.ToString() & System.Environment.NewLine)
            sb.Append("===========================================================")
        Catch
            'ignore error
        End Try

        Return sb.ToString()
    End Function

    Public Overrides Sub Export()
        Try
            Dim doc As New ReportDocument()
            ' The source text is the reference's ToString output.
            doc.SetSource(Me.Reference.ToString())
            doc.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Public Overrides Sub Refresh()
        ' Wraps the current reference in change arguments so that listeners are notified of it
        ' again.
        NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.ReferenceEventArgs(Reference)))
    End Sub

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Works only when the focused control implements IEditControl. Otherwise the cast throws and
    ''' the command silently does nothing, as in Copy and Paste.
    ''' </summary>
    Public Overrides Sub Cut()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception
            'Ignore
        End Try
    End Sub

    Public Overrides Sub Copy()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception
            'Ignore
        End Try
    End Sub

    Public Overrides Sub Paste()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception
            'Ignore
        End Try
    End Sub

End Class
