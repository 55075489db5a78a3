Partial Class LogEditorView
    Inherits Framework.Gui.LogBaseView

#Region "Constructor"

    Public Sub New()
        MyBase.New()

        'Questa chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()
        AddHandler Me.Load, AddressOf LogEditorView_Load
    End Sub

#End Region

#Region "EventHandlers"

    Private Sub LogEditorView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        InitParent()
    End Sub

    Private Sub LogEditorView_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Keeps the panel 170 pixels narrower than the view, which leaves room for the 150-wide
        ' navigation list. For example, a width of 680 gives 510, the designer size.
        Me.PanelManager1.Width = Me.Width - 170
    End Sub

#End Region

#Region "Common BaseView Implementations"

    Public Overrides Sub InitializeView()
        ' Binds every editor to the current Log, as if the model had just changed.
        LogEditorView_LogChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Mappa gli eventi sui metodi che li implementano.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitParent()
        AddHandler LogChanged, AddressOf LogEditorView_LogChanged
        AddHandler LogValidating, AddressOf LogEditorView_LogValidating
        AddHandler navGeneral.Click, AddressOf navGeneral_Click
        AddHandler Me.Resize, AddressOf LogEditorView_Resize
    End Sub

    ''' <summary>
    ''' Scatenato quando il modello dati sottostante cambia.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LogEditorView_LogChanged(ByVal sender As Object, ByVal e As Common.LogEventArgs)
        'Se il controllo è in modalità progettazione, non fare nulla
        If Me.DesignMode Then Return

        Dim ix As Integer
        For ix = 0 To Me.PanelManager1.Panels.Count - 1
            'Dimmi il pannello corrente
            Dim mp As Common.ManagedPanel = Me.PanelManager1.Panels.Item(ix)
            Dim ie As Integer
            For ie = 0 To mp.Controls.Count - 1
                'Scorre tutti i controlli del pannello
                Dim oControl As Control = mp.Controls.Item(ie)
                ' Controls that are not IEditorControl are skipped. This lets
                ' non-editor controls sit on a panel.
                Try
                    'Effettuo il binding di ogni editor
                    Dim editor As Framework.Gui.IEditorControl = TryCast(oControl, Framework.Gui.IEditorControl)
                    If editor IsNot Nothing Then editor.Databind(Log)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next
        Next
    End Sub

    ''' <summary>
    ''' Scatenato quando la vista viene salvata.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LogEditorView_LogValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Any exception sets e.Cancel, so the save does not go on with only some fields
        ' assigned.
        Try
            'Prendo i valori dagli editor
            Dim loDocumentID As Integer = LogDocumentIDEditor1.SelectedValue
            ' The log type is not edited on this screen, so every entry saved here gets type 1.
            Dim loLogTypeID As Integer = 1
            Dim loUserID As Integer = LogUserIDEditor1.SelectedValue

            'Se mancano mi basta un valore di default
            If loDocumentID <= 0 Then loDocumentID = FirstDocumentID()
            If loLogTypeID <= 0 Then loLogTypeID = FirstLogTypeID()
            ' A value of zero or less means nothing was picked. The first record from the database
            ' is used instead, or 0 when none exists.
            If loUserID <= 0 Then loUserID = FirstUserID()

            'Assegno i valori di default all'oggetto
            Log.DocumentID = loDocumentID
            Log.LogTypeID = loLogTypeID
            Log.UserID = loUserID

            'Se l'evento è da creare...
            If Log.LogID <= 0 Then
                ' Only new entries, with LogID zero or less, are stamped with the local time.
                ' Existing entries keep their stamp.
                Log.DateStamp = Now
            End If

            'Assegno i valori dagli editor all'oggetto
            Log.Description = LogDescriptionEditor1.Text
            Log.Name = LogNameEditor1.Text

        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub

    Private Function FirstDocumentID() As Integer
        Dim lcDocumentID As Integer
        Dim loDocF As New Database.DocumentFacade
        Try
            ' An empty list or a failed query throws here, and the function then returns 0.
            lcDocumentID = loDocF.GetAllDocuments()(0).DocumentID
        Catch ex As Exception
        End Try
        Return lcDocumentID
    End Function

    Private Function FirstLogTypeID() As Integer
        Dim lcLogTypeID As Integer
        Dim loLogTypeF As New Database.LogTypeFacade
        Try
            lcLogTypeID = loLogTypeF.GetAllLogTypes()(0).LogTypeID
        Catch ex As Exception
        End Try
        Return lcLogTypeID
    End Function

    Private Function FirstUserID() As Integer
        Dim lcUserID As Integer
        Dim loUserF As New Database.UserFacade
        Try
            lcUserID = loUserF.GetAllUsers()(0).UserID
        Catch ex As Exception
        End Try
        Return lcUserID
    End Function

    Private Sub navGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.navGeneral.Checked = True
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
    End Sub

#End Region

#Region "Common Implementations"

    Public Overrides Sub Export()
        Try
            Dim loReport As New ReportDocument
            loReport.SetSource(Log.ToString)
            loReport.Normalize()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Print()
        Try
            Dim loReport As New ReportDocument
            loReport.SetSource(Log.ToString)
            loReport.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Refresh()
        MyBase.NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.LogEventArgs(Me.Log)))
    End Sub

    Public Overrides Sub Delete()
        Try
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Overrides Sub Cut()
        Try

            ' If the active control is not an IEditControl, the cast fails and nothing happens.
            CType(Me.ActiveControl, Common.IEditControl).Cut()

        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Copy()
        Try

            CType(Me.ActiveControl, Common.IEditControl).Copy()

        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub Paste()
        Try

            CType(Me.ActiveControl, Common.IEditControl).Paste()

        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
