' Shows a list data source in a ListView through the CurrencyManager that the control's
' BindingContext gives for DataSource and DataMember. RebindList runs whenever the source, the
' member or the binding context changes. It moves event handlers onto the new manager and onto the
' list's IBindingList, then rebuilds columns from the item properties and one row per list item.
' ListChanged events patch single rows where they can and rebuild everything otherwise. Selection
' and the manager's Position follow each other, with updatingSelection stopping each direction
' from re-triggering the other.
Option Strict On
Option Explicit On 

Friend NotInheritable Class BoundListView
    Inherits System.Windows.Forms.ListView
    ' Fields

    Private m_dataSource As Object

    Private dataSourceChangedHandler As System.EventHandler

    Private m_dataMember As String

    Private dataMemberChangedHandler As System.EventHandler

    ''' <summary>
    ''' Manager from the last RebindList; Nothing until a source is bound and a BindingContext
    ''' exists.
    ''' </summary>
    Private dataManager As System.Windows.Forms.CurrencyManager

    ''' <summary>
    ''' The manager's list when it implements IBindingList, kept so its ListChanged handler can be
    ''' removed later.
    ''' </summary>
    Private itemsSource As System.ComponentModel.IBindingList

    ''' <summary>
    ''' The order here sets both the column headers and the cell order of every row built by
    ''' CreateItem.
    ''' </summary>
    Private itemProperties As System.ComponentModel.PropertyDescriptorCollection

    ''' <summary>
    ''' True while UpdateSelection changes the selection, so OnSelectedIndexChanged doesn't write
    ''' Position back.
    ''' </summary>
    Private updatingSelection As Boolean

    '''<summary>
    '''  Indicates the source of the data to be displayed by the control.
    '''</summary>
    '''
    Public Function DataSource() As Object
        Return Me.m_dataSource
    End Function

    Public Sub DataSource(ByVal value As Object)
        ' Setting the same reference again returns without rebinding or raising DataSourceChanged.
        If Me.m_dataSource Is value Then
            Return
        End If
        ' Nothing is allowed and unbinds; anything that is neither IList nor IListSource throws
        ' ArgumentException, with a message from StringTable, before any state changes.
        If ((Not value Is Nothing) _
                    AndAlso ((Not (TypeOf value Is System.Collections.IList) _
                    AndAlso Not (TypeOf value Is System.ComponentModel.IListSource)))) Then
            Throw New System.ArgumentException(StringTable.GetString(-2086219030))
        End If
        Me.m_dataSource = value
        Me.RebindList()
        Me.OnDataSourceChanged(System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Synchronized locks on this instance, so concurrent adds and removes can't lose a combined
    ''' delegate.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)> _
    Public Sub AddDataSourceChanged(ByVal value As System.EventHandler)
        Me.dataSourceChangedHandler = DirectCast(System.Delegate.Combine(Me.dataSourceChangedHandler, value), System.EventHandler)
    End Sub

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)> _
    Public Sub RemoveDataSourceChanged(ByVal value As System.EventHandler)
        Me.dataSourceChangedHandler = DirectCast(System.Delegate.Remove(Me.dataSourceChangedHandler, value), System.EventHandler)
    End Sub

    Protected Sub OnDataSourceChanged(ByVal e As System.EventArgs)
        If Me.dataSourceChangedHandler IsNot Nothing Then
            Dim handler As System.EventHandler = Me.dataSourceChangedHandler
            If handler IsNot Nothing Then
                handler.Invoke(Me, e)
            End If
        End If
    End Sub

    Public Function DataMember() As String
        Return Me.m_dataMember
    End Function

    Public Sub DataMember(ByVal value As String)
        ' VB string = treats Nothing and an empty string as equal, so switching between them
        ' doesn't rebind.
        If Not (Me.m_dataMember = value) Then
            Me.m_dataMember = value
            Me.RebindList()
            Me.OnDataMemberChanged(System.EventArgs.Empty)
        End If
    End Sub

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)> _
    Public Sub AddDataMemberChanged(ByVal value As System.EventHandler)
        Me.dataMemberChangedHandler = DirectCast(System.Delegate.Combine(Me.dataMemberChangedHandler, value), System.EventHandler)
    End Sub

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)> _
    Public Sub RemoveDataMemberChanged(ByVal value As System.EventHandler)
        Me.dataMemberChangedHandler = DirectCast(System.Delegate.Remove(Me.dataMemberChangedHandler, value), System.EventHandler)
    End Sub

    Protected Sub OnDataMemberChanged(ByVal e As System.EventArgs)
        If Me.dataMemberChangedHandler IsNot Nothing Then
            Dim handler As System.EventHandler = Me.dataMemberChangedHandler
            If handler IsNot Nothing Then
                handler.Invoke(Me, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' RebindList does nothing without a BindingContext, so a source set before one existed gets
    ''' bound here.
    ''' </summary>
    Protected Overrides Sub OnBindingContextChanged(ByVal e As System.EventArgs)
        MyBase.OnBindingContextChanged(e)
        Me.RebindList()
    End Sub

    Protected Overrides Sub OnParentBindingContextChanged(ByVal e As System.EventArgs)
        MyBase.OnParentBindingContextChanged(e)
        Me.RebindList()
    End Sub

    Private Sub RebindList()
        If Not (Me.BindingContext Is Nothing) Then
            Dim newManager As System.Windows.Forms.CurrencyManager = Nothing
            Dim newItemsSource As System.ComponentModel.IBindingList = Nothing
            If (Not Me.DataSource() Is Nothing) Then
                ' BindingContext hands back the same manager for the same source and member pair,
                ' so rebinding an unchanged pair changes nothing below.
                newManager = DirectCast(Me.BindingContext.Item(Me.DataSource(), Me.DataMember()), System.Windows.Forms.CurrencyManager)
                If (Not newManager Is Nothing) Then
                    ' TryCast leaves Nothing for lists without change notification; the view then
                    ' updates only through the manager's events.
                    newItemsSource = TryCast(newManager.List, System.ComponentModel.IBindingList)
                End If
            End If
            Dim rebuildColumns As Boolean = False
            Dim newList As Boolean = False
            ' Example: changing DataMember from one table of a DataSet to another yields a
            ' different manager, so the handlers move and both columns and rows are rebuilt.
            If Not (newManager Is Me.dataManager) Then
                If Not (Me.dataManager Is Nothing) Then
                    RemoveHandler Me.dataManager.MetaDataChanged, AddressOf Me.OnMetaDataChanged
                    RemoveHandler Me.dataManager.PositionChanged, AddressOf Me.OnPositionChanged
                    RemoveHandler Me.dataManager.ItemChanged, AddressOf Me.OnItemChanged
                End If
                Me.dataManager = newManager
                If Not (newManager Is Nothing) Then
                    rebuildColumns = True
                    newList = True
                    AddHandler newManager.MetaDataChanged, AddressOf Me.OnMetaDataChanged
                    AddHandler newManager.PositionChanged, AddressOf Me.OnPositionChanged
                    AddHandler newManager.ItemChanged, AddressOf Me.OnItemChanged
                Else
                    ' With no manager there is nothing to show, so rows and columns are emptied.
                    Me.Items.Clear()
                    Me.Columns.Clear()
                End If
            End If
            ' A new list under the same manager needs only its rows rebuilt, not its columns.
            If Not (newItemsSource Is Me.itemsSource) Then
                If Not (Me.itemsSource Is Nothing) Then
                    RemoveHandler Me.itemsSource.ListChanged, AddressOf Me.OnListChanged
                End If
                Me.itemsSource = newItemsSource
                If Not (newItemsSource Is Nothing) Then
                    newList = True
                    AddHandler newItemsSource.ListChanged, AddressOf Me.OnListChanged
                End If
            End If
            If rebuildColumns Then
                Me.UpdateColumns()
            End If
            If newList Then
                Me.UpdateItems()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Detaching the handlers stops the manager and list from calling into the disposed control and
    ''' from keeping a reference to it.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (Me.dataManager Is Nothing) Then
                RemoveHandler Me.dataManager.MetaDataChanged, AddressOf Me.OnMetaDataChanged
                RemoveHandler Me.dataManager.PositionChanged, AddressOf Me.OnPositionChanged
                RemoveHandler Me.dataManager.ItemChanged, AddressOf Me.OnItemChanged
                Me.dataManager = Nothing
            End If
            If Not (Me.itemsSource Is Nothing) Then
                RemoveHandler Me.itemsSource.ListChanged, AddressOf Me.OnListChanged
                Me.itemsSource = Nothing
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub UpdateColumns()
        Me.itemProperties = Me.dataManager.GetItemProperties()
        Dim columns(Me.itemProperties.Count - 1) As System.Windows.Forms.ColumnHeader
        Me.Columns.Clear()

        Dim index As Integer
        For index = 0 To (Me.itemProperties.Count) - 1
            Dim columnName As String = Me.itemProperties(index).Name
            Me.Columns.Add(columnName, 0, System.Windows.Forms.HorizontalAlignment.Left)
            ' A width of -2 asks the ListView to fit the column to its header text.
            Me.Columns.Item(index).Width = -2
        Next
        Me.Columns.Item(0).Width = -2
    End Sub

    Private Sub UpdateItems()
        ' BeginUpdate suspends redraw while every row is recreated; Finally makes sure EndUpdate
        ' runs even if building a row throws.
        Me.BeginUpdate()
        Try
            Me.Items.Clear()
            Dim list As System.Collections.IList = Me.dataManager.List
            Dim count As Integer = list.Count
            Dim index As Integer
            For index = 0 To (count) - 1
                Me.Items.Add(Me.CreateItem(list.Item(index)))
            Next
            ' Items.Clear dropped the selection, so the current Position is selected again; it is
            ' -1 when the list is empty.
            Dim position As Integer = Me.dataManager.Position
            If (position <> -1) Then
                Me.UpdateSelection(position)
            End If
        Finally
            Me.EndUpdate()
        End Try
    End Sub

    Private Function CreateItem(ByVal dataItem As Object) As System.Windows.Forms.ListViewItem
        Dim cells(Me.itemProperties.Count - 1) As String
        Dim index As Integer
        For index = 0 To cells.Length - 1
            ' A property value of Nothing shows as an empty cell, as does DBNull.
            cells(index) = Convert.ToString(Me.itemProperties(index).GetValue(dataItem))
        Next
        ' The first cell becomes the item text and the rest its subitems, matching the column
        ' order from UpdateColumns.
        Return New System.Windows.Forms.ListViewItem(cells)
    End Function

    Private Sub OnListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        Select Case e.ListChangedType
            Case System.ComponentModel.ListChangedType.Reset
                Me.UpdateItems()
                Exit Select
            Case System.ComponentModel.ListChangedType.ItemChanged
                ' Only the changed row is rebuilt, at the same index in Items as in the list.
                Dim newItem As Object = Me.dataManager.List.Item(e.NewIndex)
                Me.BeginUpdate()
                Me.Items.Item(e.NewIndex) = Me.CreateItem(newItem)
                Me.EndUpdate()
                Exit Select
            Case System.ComponentModel.ListChangedType.ItemAdded
                Dim dataItem As Object = Me.dataManager.List.Item(e.NewIndex)
                Dim drv As System.Data.DataRowView = TryCast(dataItem, System.Data.DataRowView)
                ' A DataRowView that is still IsNew is left out of the view; plain objects and
                ' committed rows are inserted at the reported index.
                If ((drv Is Nothing) _
                            OrElse Not (drv.IsNew)) Then
                    Me.BeginUpdate()
                    Me.Items.Insert(e.NewIndex, Me.CreateItem(dataItem))
                    Me.EndUpdate()
                End If
                Exit Select
            Case System.ComponentModel.ListChangedType.ItemDeleted
                ' Example: five rows shown plus a pending new row at list index 5; deleting that
                ' row reports index 5, which is not less than Items.Count of 5, so nothing is
                ' removed.
                If (e.NewIndex < Me.Items.Count) Then
                    Me.Items.RemoveAt(e.NewIndex)
                End If
                Exit Select
            Case System.ComponentModel.ListChangedType.ItemMoved
                Me.BeginUpdate()
                ' The existing ListViewItem is moved as it is rather than rebuilt from the data.
                Dim item As System.Windows.Forms.ListViewItem = Me.Items.Item(e.OldIndex)
                Me.Items.RemoveAt(e.OldIndex)
                Me.Items.Insert(e.NewIndex, item)
                Me.EndUpdate()
                Exit Select
            ' A property added, removed or changed alters every row's cells, so both columns and
            ' rows are rebuilt.
            Case System.ComponentModel.ListChangedType.PropertyDescriptorAdded, System.ComponentModel.ListChangedType.PropertyDescriptorDeleted, System.ComponentModel.ListChangedType.PropertyDescriptorChanged
                Me.UpdateColumns()
                Me.UpdateItems()
                Exit Select
            Case Else
                Exit Select
        End Select
    End Sub

    Private Sub OnMetaDataChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.UpdateColumns()
        Me.UpdateItems()
    End Sub

    Private Sub OnPositionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Follows Position changes from the manager; changes made by OnSelectedIndexChanged also
        ' come back here, which reselects the same row alone.
        Me.UpdateSelection(Me.dataManager.Position)
    End Sub

    Private Sub UpdateSelection(ByVal index As Integer)
        ' Calls made while a selection change is already in progress are dropped.
        If Not Me.updatingSelection Then
            Me.updatingSelection = True
            Me.SelectedItems.Clear()
            ' A negative index, or one at or past the row count, leaves nothing selected.
            If (index >= 0 AndAlso Me.Items.Count > index) Then
                Dim item As System.Windows.Forms.ListViewItem = Me.Items.Item(index)
                item.Selected = True
                item.EnsureVisible()
            End If
            Me.updatingSelection = False
        End If
    End Sub

    Protected Overrides Sub OnSelectedIndexChanged(ByVal e As System.EventArgs)
        MyBase.OnSelectedIndexChanged(e)
        If (Not Me.updatingSelection _
                    AndAlso ((Me.SelectedIndices.Count > 0) _
                    AndAlso Not (Me.dataManager Is Nothing))) Then
            ' Only the first selected index is sent, and the PositionChanged it raises narrows a
            ' multiple selection to that one row.
            Me.dataManager.Position = Me.SelectedIndices.Item(0)
        End If
    End Sub

    Private Sub OnItemChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemChangedEventArgs)
        ' The manager reports index -1 when the whole list changed, possibly to a new list object,
        ' so the ListChanged subscription follows the manager's current list before rows are
        ' rebuilt; other indexes are left to OnListChanged.
        If (e.Index = -1) Then
            If Not Object.ReferenceEquals(Me.itemsSource, Me.dataManager.List) Then
                If (Not Me.itemsSource Is Nothing) Then
                    RemoveHandler Me.itemsSource.ListChanged, AddressOf Me.OnListChanged
                End If
                Me.itemsSource = TryCast(Me.dataManager.List, System.ComponentModel.IBindingList)
                If (Not Me.itemsSource Is Nothing) Then
                    AddHandler Me.itemsSource.ListChanged, AddressOf Me.OnListChanged
                End If
            End If
            Me.UpdateItems()
        End If
    End Sub
End Class
