Imports WK = Common.Business

Partial Friend NotInheritable Class DocumentListPane
    Inherits Framework.Gui.BaseListPane

#Region " Member Variables "

    ''' <summary>
    ''' Index of the row last opened, used to restore the selection after the reload.
    ''' </summary>
    Private row_selected As Integer = 0

    Private _DocumentType As WK.DocumentType
    Private _Employee As WK.Employee
    ''' <summary>
    ''' Empty until Databind or Reload sets a filter.
    ''' </summary>
    Private _WhereClause As String = String.Empty

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Me.Load, AddressOf DocumentList_Load

    End Sub

#End Region

#Region " Form Event Handlers "

    Private Sub DocumentList_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        BeginRefresh()

    End Sub

#End Region

#Region " Overridden Methods "

    ''' <summary>
    ''' BeginRefresh Method
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub BeginRefresh()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' BeginInvoke queues DoRefresh on the UI thread's message queue, so the grid fills only
        ' after Load has returned, and this method does not wait for it.
        Me.BeginInvoke(New RefreshCallback(AddressOf DoRefresh))

        ' assign relationship events
        AddEvents()


    End Sub

    ''' <summary>
    ''' DoRefresh Method
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoRefresh()


        Refresh()
        Me.Cursor = System.Windows.Forms.Cursors.Default


    End Sub
    ''' <summary>
    ''' Databind Method
    ''' </summary>
    ''' <param name="item"></param>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub Databind(ByVal item As Object)

        ' If item is neither type, the previous filter and bound objects stay as they were.
        If TypeOf item Is WK.DocumentType Then
            _DocumentType = CType(item, WK.DocumentType)
            _WhereClause = Database.Columns.Document.DocumentTypeID & " = " & _DocumentType.DocumentTypeID.ToString
        End If
        ' Both fields are kept across calls, so CreateNew can fill in a DocumentType and an
        ' Employee from separate Databind calls.
        If TypeOf item Is WK.Employee Then
            _Employee = CType(item, WK.Employee)
            _WhereClause = Database.Columns.Document.EmployeeID & " = " & _Employee.EmployeeID.ToString
        End If

        ApplyFilter()
    End Sub

    ''' <summary>
    ''' ApplyFilter Method
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyFilter()
        ' Prefixes the filter, so a DocumentType with ID 7 gives "1=1 AND " followed by the
        ' DocumentTypeID column and " = 7".
        If _WhereClause.Length > 0 Then _WhereClause = "1=1 AND " & _WhereClause

        DoRefresh()
    End Sub

    ''' <summary>
    ''' Reload Method
    ''' </summary>
    ''' <param name="where"></param>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub Reload(ByVal where As String)
        ' The caller passes a bare condition with no leading AND, because ApplyFilter adds the
        ' "1=1 AND " prefix.
        _WhereClause = where
        ApplyFilter()
    End Sub

    ''' <summary>
    ''' Check Method
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub Check()
    End Sub

    ''' <summary>
    ''' UnCheck Method
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub UnCheck()
    End Sub

    ''' <summary>
    ''' Refresh the data grid
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub Refresh()

        ' On any failure the message is shown, and the grid keeps whatever it showed before.
        Try
            Dim documents As Schema.DocumentTable

            Dim oDocumentFacade As New Database.DocumentFacade


            Dim strWhere As String = "1=1"
            If _WhereClause.Length > 0 Then
                strWhere = _WhereClause
            End If
            strWhere = strWhere & " ORDER BY " & Database.Columns.Document.Name

            documents = oDocumentFacade.GetDocumentTableWhere(strWhere)

            DocumentList.DataBind(documents)
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' AddEvents Method
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddEvents()

        AddHandler DocumentList.SelectionChanged, AddressOf DocumentList_SelectionChanged
        AddHandler DocumentList.DoubleClick, AddressOf DocumentList_Dblclick
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        ' Open shares the double-click handler, so both go through Open.
        AddHandler cmiOpen.Click, AddressOf DocumentList_Dblclick

    End Sub

    ''' <summary>
    ''' DocumentList_SelectionChanged Method
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DocumentList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' cmiNew_Click 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmiNew_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        CreateNew()

    End Sub

    ''' <summary>
    ''' cmiDelete_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Delete()

    End Sub

    ''' <summary>
    ''' Delete Item(s)
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub Delete()

        Try
            If DocumentList.SelectedRows.Count <= 0 Then
                Exit Sub
            Else

                Dim documentFacade As New Database.DocumentFacade

                Dim i As Integer
                Dim dRow As DataGridViewRow = Nothing

                ' Each delete has its own Try, so one failing row does not stop the rest. A Tag
                ' that is not a DocumentRow fails here and is skipped.
                For i = 0 To DocumentList.SelectedRows.Count - 1
                    Try

                        dRow = DocumentList.SelectedRows(i)

                        Dim row As Schema.DocumentRow = CType(DocumentList.SelectedRows(i).Tag, Schema.DocumentRow)

                        documentFacade.DeleteDocument(row.DocumentID)

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try


                Next
            End If

            ' One reload after all the deletes, not one per row.
            Refresh()

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' cmiSelectAll_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmiSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        SelectAll()

    End Sub

    ''' <summary>
    ''' SelectAll Method
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub SelectAll()

        DocumentList.SelectAll()

    End Sub

    ''' <summary>
    ''' cmiPrint_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmiPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            ' With no row selected, nothing is printed.
            If DocumentList.SelectedRows.Count <= 0 Then
                Exit Sub
            Else
                Print()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' DocumentList_Dblclick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DocumentList_Dblclick(ByVal sender As Object, ByVal e As System.EventArgs)

        Open()

    End Sub

    ''' <summary>
    ''' CreateNew
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub CreateNew()

        Try
            Dim row As New Common.Business.Document

            ' A new document is prefilled from whichever context Databind received.
            If _DocumentType IsNot Nothing Then
                row.DocumentTypeID = _DocumentType.DocumentTypeID
            End If

            If _Employee IsNot Nothing Then
                row.EmployeeID = _Employee.EmployeeID
            End If

            Dim mobject_detail As New DocumentForm(row)
            ' ShowDialog blocks until the dialog closes. The list is then reloaded whether the
            ' user saved or cancelled.
            mobject_detail.ShowDialog()
            mobject_detail.Dispose()

            Refresh()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Edit Item
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub Open()

        Try
            If DocumentList.SelectedRows.Count <= 0 Then
                Exit Sub
            Else

                ' The index is saved before Refresh, which rebinds the grid and loses the
                ' selection.
                row_selected = DocumentList.SelectedRows(0).Index


                Dim row As Schema.DocumentRow = CType(DocumentList.SelectedRows(0).Tag, Schema.DocumentRow)

                Dim mobject_detail As New DocumentForm(New Common.Business.Document(row))

                mobject_detail.ShowDialog()
                mobject_detail.Dispose()

                Refresh()
                For Each objRow As DataGridViewRow In DocumentList.Rows
                    If CType(objRow.Tag, Schema.DocumentRow).DocumentID = row.DocumentID Then row_selected = objRow.Index
                Next

                With DocumentList
                    ' Row 0 is deselected so only the restored row stays selected. If the list now
                    ' has fewer rows, the index lookup throws and the outer Catch ends the method.
                    .Rows(0).Selected = False
                    .Rows(row_selected).Selected = True
                    .CurrentCell = .Rows(row_selected).Cells(0)
                End With

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Print Item(s)
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Overrides Sub Print()

        Try
            DocumentList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Delegate for invoke method
    ''' </summary>
    ''' <remarks></remarks>
    Public Delegate Sub RefreshCallback()


#End Region

End Class
