Namespace Global.Common

    ''' <summary>
    ''' A captioned drop-down list. The lists loaded into Editor put a "Click to add new ..." entry
    ''' at index 0; when AllowAddNewItem is set, choosing that entry raises AddNewItemClicked so
    ''' the host can open a form for the new item. SelectedValueChanged follows the editor and has it as sender.
    ''' </summary>
    Public Class XPComboLabel
        Inherits XPLabelControl

        Private m_AllowAddNewItem As Boolean
        Private m_AddNewItemText As String

        Public Event AddNewItemClicked(ByVal sender As Object, ByVal e As EventArgs)
        Public Event SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            MyBase.New(New ComboBox())
            Me.Editor.DropDownStyle = ComboBoxStyle.DropDownList
            Me.Editor.FormattingEnabled = True
            AddHandler Me.Editor.Format, AddressOf Editor_Format
            Me.AddSelectionHandler()
        End Sub

        Public ReadOnly Property Editor() As ComboBox
            Get
                Return CType(Me.EditControl, ComboBox)
            End Get
        End Property

        Public Property AllowAddNewItem() As Boolean
            Get
                Return m_AllowAddNewItem
            End Get
            Set(ByVal value As Boolean)
                m_AllowAddNewItem = value
            End Set
        End Property

        ''' <summary>
        ''' The text shown for the add-new entry at index 0, for lists whose items have no name to
        ''' carry it. Nothing leaves the entry's own display text.
        ''' </summary>
        Public Property AddNewItemText() As String
            Get
                Return m_AddNewItemText
            End Get
            Set(ByVal value As String)
                m_AddNewItemText = value
            End Set
        End Property

        ''' <summary>
        ''' A value set before a list is loaded, or one the list lacks, leaves nothing selected.
        ''' </summary>
        Public Property SelectedValue() As Object
            Get
                Return Me.Editor.SelectedValue
            End Get
            Set(ByVal value As Object)
                If Me.Editor.DataSource IsNot Nothing Then Me.Editor.SelectedValue = value
            End Set
        End Property

        ''' <summary>
        ''' Attaches the selection handling; the lists detach it while they reset the data source.
        ''' </summary>
        Public Sub AddSelectionHandler()
            Me.RemoveSelectionHandler()
            AddHandler Me.Editor.SelectionChangeCommitted, AddressOf Editor_SelectionChangeCommitted
            AddHandler Me.Editor.SelectedValueChanged, AddressOf Editor_SelectedValueChanged
        End Sub

        Public Sub RemoveSelectionHandler()
            RemoveHandler Me.Editor.SelectionChangeCommitted, AddressOf Editor_SelectionChangeCommitted
            RemoveHandler Me.Editor.SelectedValueChanged, AddressOf Editor_SelectedValueChanged
        End Sub

        ''' <summary>
        ''' Only a choice the user makes opens the add-new entry; selecting it in code does not.
        ''' </summary>
        Private Sub Editor_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
            If m_AllowAddNewItem AndAlso Me.Editor.SelectedIndex = 0 Then
                RaiseEvent AddNewItemClicked(Me, EventArgs.Empty)
            End If
        End Sub

        Private Sub Editor_Format(ByVal sender As Object, ByVal e As ListControlConvertEventArgs)
            Dim items As IList = TryCast(Me.Editor.DataSource, IList)
            If m_AddNewItemText IsNot Nothing AndAlso items IsNot Nothing AndAlso items.Count > 0 _
                AndAlso items(0) Is e.ListItem Then e.Value = m_AddNewItemText
        End Sub

        Private Sub Editor_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent SelectedValueChanged(sender, e)
        End Sub

    End Class

End Namespace
