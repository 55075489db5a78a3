#Region " Imports "
Imports Framework.Gui
Imports Framework
Imports Common
Imports LDA = Common.LookupDataAccess
#End Region

''' <summary>
''' Summary of WageTypeListPane.
''' </summary>
Friend NotInheritable Class WageTypeListPane
    Inherits Framework.Gui.BaseListPane

    ''' <summary>
    ''' Method to perform asynchronous calls back into the object from wich the call was made.
    ''' </summary>
    ''' <remarks></remarks>
    Public Delegate Sub RefreshCallback()

    ''' <summary>
    ''' Private variable to hold currentRowIndex.
    ''' </summary>
    ''' <remarks></remarks>
    Private currentRowIndex As Integer = 0

    ''' <summary>
    ''' Private variable to hold the where cluase passed into the object.
    ''' </summary>
    ''' <remarks></remarks>
    Private strReload As String = String.Empty

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf Me.Initial
    End Sub

#Region " Local Private Functions "
    ''' <summary>
    ''' Method used to initlizing the default state of the object before an Databind or Reload method is called.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Initial(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshWithWaitCursor()
    End Sub
    ''' <summary>
    ''' Method used to set view state of the object after controlled through an asynchronous call.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshWithWaitCursor()

        'load the list asynchronously
        Me.Cursor = Cursors.WaitCursor
        Me.BeginInvoke(New RefreshCallback(AddressOf RenderList))
        SetupHandlers()
    End Sub
    ''' <summary>
    ''' Method to refresh list.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RenderList()
        Me.Refresh()

        'restore cursor
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region " Public Implemeted Methods "
    ''' <summary>
    ''' Method used to power the Databind action when being used in a standard window.
    ''' </summary>
    ''' <param name="identifier">Generic ID of the record to perform the databind functionality.</param>
    ''' <remarks></remarks>
    Public Overrides Sub Databind(ByVal identifier As Object)
        PersistView()
    End Sub
    ''' <summary>
    ''' Method to persist view.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PersistView()
        RenderList()
    End Sub
    ''' <summary>
    ''' Method used to setup the filtered view of the window if implemented.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Reload(ByVal strReload As String)
        Me.strReload = Database.Columns.WageType.Name + " like '%' " + strReload
        PersistView()
    End Sub
    ''' <summary>
    ''' Method to check items; not used by this list.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Check()
    End Sub
    ''' <summary>
    ''' Method to uncheck items; not used by this list.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub UnCheck()
    End Sub
    ''' <summary>
    ''' Method to allow object to manually refresh itself.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Refresh()
        Try
            Dim data As Schema.WageTypeTable = (New Database.WageTypeFacade).GetWageTypeTableWhere(If(Me.strReload.Length > 0, Me.strReload, Database.Columns.WageType.Name + " like '%'") + " ORDER BY " + Database.Columns.WageType.Name)
            Me.WageTypeList.DataBind(data)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Method setup the event handlers for working with the database comp.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupHandlers()
        'handle the selection change
        AddHandler Me.WageTypeList.SelectionChanged, AddressOf Me.WageTypeList_SelectionChanged

        'setup the handler for open
        AddHandler Me.WageTypeList.DoubleClick, AddressOf open_Click

        'setup the handeler for new
        AddHandler Me.cmiNew.Click, AddressOf Me.new_Click

        'setup the handeler for delete
        AddHandler Me.cmiDelete.Click, AddressOf Me.delete_Click


        'setup the handeler for selectall
        AddHandler Me.cmiSelectAll.Click, AddressOf Me.selectall_Click

        'setup the handeler for print
        AddHandler Me.cmiPrint.Click, AddressOf Me.print_Click


        'setup the handeler for the open menu item
        AddHandler Me.cmiOpen.Click, AddressOf Me.open_Click
    End Sub
    ''' <summary>
    ''' Method to handle the selectionchange of the grid object.
    ''' </summary>
    ''' <param name="sender">Sender object of the selectionchange trigger.</param>
    ''' <param name="e">EventArg object for passing parameters and setting results.</param>
    ''' <remarks></remarks>
    Private Sub WageTypeList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Method to handle the trigger object clicking the new action.
    ''' </summary>
    ''' <param name="sender">Sender object of the trigger.</param>
    ''' <param name="e">EventArg object for passing parameters and setting results.</param>
    ''' <remarks></remarks>
    Private Sub new_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.CreateNew()
    End Sub
    ''' <summary>
    ''' Method to delete a collection of records.
    ''' </summary>
    ''' <param name="sender">Sender object of the trigger.</param>
    ''' <param name="e">EventArg object for passing parameters and setting results.</param>
    ''' <remarks></remarks>
    Private Sub delete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Delete()
    End Sub
    ''' <summary>
    ''' Method to handle the delete action for the object.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Delete()
        Try

            If Me.WageTypeList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Dim facade As New Database.WageTypeFacade
            Dim i As Integer
            Dim dr As DataGridViewRow = Nothing
            For i = 0 To Me.WageTypeList.SelectedRows.Count - 1
                Try
                    dr = Me.WageTypeList.SelectedRows(i)
                    Dim object_item As Schema.WageTypeRow = Me.WageTypeList.SelectedRows(i).Tag
                    facade.DeleteWageType(object_item.WageTypeID)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Next

            'refresh
            Refresh()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Method to handle selecting all records.
    ''' </summary>
    ''' <param name="sender">Sender object of the trigger.</param>
    ''' <param name="e">EventArg object for passing parameters and setting results.</param>
    ''' <remarks></remarks>
    Private Sub selectall_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.SelectAll()
    End Sub

    ''' <summary>
    ''' Method to select all records.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub SelectAll()
        Me.WageTypeList.SelectAll()
    End Sub
    ''' <summary>
    ''' Method to execute a printing action on the object.
    ''' </summary>
    ''' <param name="sender">Sender object of the trigger.</param>
    ''' <param name="e">EventArg object for passing parameters and setting results.</param>
    ''' <remarks></remarks>
    Private Sub print_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            If Me.WageTypeList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            Me.Print()

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Method to handle opening the selected record.
    ''' </summary>
    ''' <param name="sender">Sender object of the trigger.</param>
    ''' <param name="e">EventArg object for passing parameters and setting results.</param>
    ''' <remarks></remarks>
    Private Sub open_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Open()
    End Sub
    ''' <summary>
    ''' Method to handle the CreateNew functionality for the object.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub CreateNew()
        Try

            'generate form and pass variables
            Dim object_item As New Common.Business.WageType
            Dim form As New WageTypeForm(object_item)

            'show the form
            form.ShowDialog()
            form.Dispose()

            'refresh
            Me.Refresh()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Method to handle opening the selected record.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Open()
        Try

            If Me.WageTypeList.SelectedRows.Count <= 0 Then
                Exit Sub
            End If

            'set current item 
            currentRowIndex = Me.WageTypeList.SelectedRows(0).Index

            'cast selected object
            Dim object_item As Schema.WageTypeRow = Me.WageTypeList.SelectedRows(0).Tag

            'generate form and pass variables
            Dim form As New WageTypeForm(New Common.Business.WageType(object_item))

            'show the form
            form.ShowDialog()
            form.Dispose()

            'refresh
            Me.Refresh()
            For Each objRow As DataGridViewRow In Me.WageTypeList.Rows
                If CType(objRow.Tag, Schema.WageTypeRow).WageTypeID = object_item.WageTypeID Then currentRowIndex = objRow.Index
            Next

            'set current index
            Me.WageTypeList.Rows(0).Selected = False
            Me.WageTypeList.Rows(currentRowIndex).Selected = True
            Me.WageTypeList.CurrentCell = Me.WageTypeList.Rows(currentRowIndex).Cells(0)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Method to handle the printing functionality to print the object.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Print()
        Try
            'print all
            Me.WageTypeList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

End Class
