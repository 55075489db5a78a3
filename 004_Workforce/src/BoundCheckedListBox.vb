''' <summary>
''' Lists the rows of a DataTable's default view as unchecked items and, while unlocked, lets only
''' one item stay checked, because OnItemCheck unchecks every item before the new state is applied.
''' A lock flag, read through GetAllowChanges and set through SetAllowChanges, makes OnItemCheck
''' keep each item's current state. refreshItem and SetItemCheckedQuietly lift the lock for their
''' own changes and then put it back. The Get and Set value helpers read and write the table's Rows
''' by index through DisplayMember and ValueMember.
''' </summary>
Friend NotInheritable Class BoundCheckedListBox
    Inherits System.Windows.Forms.CheckedListBox

    ''' <summary>
    ''' The allow-changes flag: when False, OnItemCheck keeps each item's current
    ''' check state.
    ''' </summary>
    Private allowChanges As Boolean = True ' it is always initialized as TRUE.
    Private m_sDataSource As String
    Private m_dtTable As DataTable
    Private preventOthers As Boolean = False
    ''' <summary>
    ''' Set while OnItemCheck unchecks all items, so the nested OnItemCheck calls those changes
    ''' raise skip the loop instead of recursing.
    ''' </summary>
    Private ignoreEvents As Boolean = False


    Public Shadows Function DataSource() As Object
        Return m_dtTable
    End Function

    Public Shadows Sub DataSource(ByVal value As Object)
        m_dtTable = CType(value, DataTable)
        refreshItem()
    End Sub

    Private Sub refreshItem()

        ' Saved so the lock state comes back in Finally even when the table is Nothing or filling
        ' throws; such an exception is discarded and leaves the list as far as it got.
        Dim tmpAllowChanges As Boolean = allowChanges

        Try

            If (allowChanges = False) Then
                allowChanges = True
            End If

            Me.Items.Clear()

            For index As Integer = 0 To (m_dtTable.DefaultView.Count - 1)
                Me.Items.Add(m_dtTable.DefaultView(index), False)
            Next

        Catch ex As Exception
        Finally
            allowChanges = tmpAllowChanges
        End Try
    End Sub

    Public Overrides Sub Refresh()
        refreshItem()
    End Sub

    Public Function GetAllowChanges() As Boolean
        Return allowChanges
    End Function

    Public Sub SetAllowChanges(ByVal value As Boolean)
        allowChanges = value
    End Sub

    Protected Overrides Sub OnItemCheck(ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        If allowChanges = False Then
            e.NewValue = e.CurrentValue
        End If

        If ((preventOthers = False) And (ignoreEvents = False)) Then
            ignoreEvents = True

            For index As Integer = 0 To (Me.Items.Count - 1)
                Me.SetItemChecked(index, False)
            Next

            ignoreEvents = False
        End If

        MyBase.OnItemCheck(e)

    End Sub


    Public Function IsItemChecked(ByVal index As Integer) As Boolean

        If (MyBase.CheckedIndices.IndexOf(index) <> -1) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Sub SetItemCheckedQuietly(ByVal index As Integer, ByVal value As Boolean)

        Dim tmpAllowChanges As Boolean = allowChanges

        If (allowChanges = False) Then
            allowChanges = True
        End If

        ' MyBase.SetItemChecked still raises OnItemCheck, so the other items are cleared here too;
        ' only the lock is bypassed.
        MyBase.SetItemChecked(index, value)
        allowChanges = tmpAllowChanges
    End Sub

    Public Function GetDisplayValue(ByVal index As Integer) As String
        Return m_dtTable.Rows(index).Item(DisplayMember).ToString
    End Function

    Public Sub SetDisplayValue(ByVal index As Integer, ByVal value As String)
        m_dtTable.Rows(index).Item(DisplayMember) = value
    End Sub

    Public Function GetValueText(ByVal index As Integer) As String
        Return m_dtTable.Rows(index).Item(ValueMember).ToString
    End Function

    Public Sub SetValueText(ByVal index As Integer, ByVal value As String)
        m_dtTable.Rows(index).Item(ValueMember) = value
    End Sub
End Class
