' Provides a base view for browsing, editing, saving and deleting WageType records, with an
' optional Wage saved as a child after its WageType. NotifyChange sends WageTypeEventArgs to
' ChangeWageType, which stores the record, rebinds each editor and raises WageTypeChanged, and
' sends FilterEventArgs to ChangeFilter. MoveToNext and MoveToPrevious fetch the neighbouring
' WageType by ID through WageTypeFacade and pass it back through ChangeWageType. Save validates
' each record through its Validating event and inserts or updates it by ID, with both records
' sharing one m_IsValid flag.
Imports System.ComponentModel
Imports Database
Imports Common
Imports Common.Business

Public Class WageTypeBaseView
    Inherits BaseView

#Region "   Class Member Declarations   "

    ''' <summary>
    ''' Editors rebound by ChangeWageType whenever the current WageType changes; subclasses add to
    ''' it through Editors.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    Private m_WageType As WageType = Nothing
    ''' <summary>
    ''' Starts as Nothing, so SaveWage skips the child until a subclass assigns a Wage.
    ''' </summary>
    Private m_Wage As Wage = Nothing

    ''' <summary>
    ''' Last validation result; ValidateWageType and ValidateWage both overwrite it in turn.
    ''' </summary>
    Dim m_IsValid As Boolean
    Dim m_Errors As String
    Dim m_Filter As String

    Public Delegate Sub TaskDelegate()

#End Region

#Region "   Constructors   "

    Public Sub New()

        ' A blank WageType lets navigation and Save run before any record is loaded; Save would
        ' insert it.
        m_WageType = New WageType()

        m_Editors = New List(Of IEditorControl)

        Me.InitializeClass()

    End Sub

#End Region

#Region "   Events    "

    Protected Event WageTypeChanged As WageTypeEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    Protected Event WageTypeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event WageValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

#End Region

#Region "   Public Properties   "

    <Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)

        Get
            Return m_Editors
        End Get

    End Property

    <Browsable(False)> _
    Protected Property WageType() As WageType

        Get
            Return (m_WageType)
        End Get

        Set(ByVal Value As WageType)
            m_WageType = Value
        End Set

    End Property

    <Browsable(False)> _
    Protected Property Wage() As Wage

        Get
            Return m_Wage
        End Get

        Set(ByVal Value As Wage)
            m_Wage = Value
        End Set

    End Property

    <Browsable(False)> _
    Public Property IsValid() As Boolean

        Get
            Return m_IsValid
        End Get

        Set(ByVal Value As Boolean)
            m_IsValid = Value
        End Set

    End Property

    <Browsable(False)> _
    Protected Property Filter() As String

        Get
            Return m_Filter
        End Get

        Set(ByVal Value As String)
            m_Filter = Value
        End Set

    End Property

    <Browsable(False)> _
    Protected Property Errors() As String

        Get
            Return m_Errors
        End Get

        Set(ByVal Value As String)
            m_Errors = Value
        End Set

    End Property

#End Region

#Region "   Initialize and Databind Method(s)   "

    Public Overridable Sub InitializeView()

        '   PLACE CODE HERE FOR SUBCLASSES TO USE

    End Sub

    ''' <summary>
    ''' Makes the event's WageType current, binds it into each editor, then raises WageTypeChanged
    ''' with the original sender, which is Nothing when navigation triggered it.
    ''' </summary>
    Private Sub ChangeWageType(ByVal sender As Object, ByVal e As WageTypeEventArgs)

        Me.WageType = e.WageType

        Dim editor As IEditorControl
        Dim ex As Exception

        For Each editor In Me.m_Editors

            ' A Databind failure in one editor is caught and ignored so the rest are still bound.
            Try
                editor.Databind(Me.WageType)
            Catch ex
            End Try

        Next

        RaiseEvent WageTypeChanged(sender, e)

    End Sub

    Private Sub ChangeWage(ByVal sender As Object, ByVal e As WageEventArgs)

        Me.Wage = e.Wage

    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)

        ' Stored before FilterChanged is raised so handlers can read the new Filter value.
        m_Filter = e.Filter()
        RaiseEvent FilterChanged(sender, e)

    End Sub

#End Region

#Region "   NotifyChange Method   "

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

        ' Matches exact runtime types only; other notifications, derived types included, fall
        ' through unhandled.
        If e.ObjectEventArgs.GetType() Is GetType(WageTypeEventArgs) Then
            ChangeWageType(sender, CType(e.ObjectEventArgs, WageTypeEventArgs))
        ElseIf e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If

    End Sub

#End Region

#Region "   Menu Item Click Methods   "

    ''' <summary>
    ''' Deletes the current ID after confirmation; MoveToNext then searches above that deleted ID,
    ''' showing a higher one or a blank WageType.
    ''' </summary>
    Public Overrides Sub Delete()

        If WageType Is Nothing Then Exit Sub

        If Me.ConfirmDelete() = DialogResult.Yes Then

            Dim facade As WageTypeFacade = New WageTypeFacade()

            facade.DeleteWageType(WageType.WageTypeID)
            Me.MoveToNext()
        End If

    End Sub

    Private Function ConfirmDelete() As System.Windows.Forms.DialogResult

        Dim message As String

        message = "You are about to delete this wagetype from the database.  " _
                  & Environment.NewLine & "Are you sure that you want to do this?"

        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

    End Function

    Public Overrides Sub MoveToNext()

        Dim facade As WageTypeFacade = New WageTypeFacade()
        Dim type As WageType
        Dim criteria As String

        ' For current ID 4 the condition is column>4, and the first row the facade returns becomes
        ' current.
        criteria = Database.Columns.WageType.WageTypeIDColumn _
                              & ">" & WageType.WageTypeID.ToString()

        type = Nothing

        Try
            ' An empty result makes the (0) index throw ArgumentOutOfRangeException, meaning no
            ' next record; other errors are shown and the current WageType is kept.
            type = facade.GetWageTypeListWhere(criteria)(0)
        Catch ex As ArgumentOutOfRangeException
            '   No matching records found
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show WageType", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        ' A blank WageType stands in when nothing follows; saving it would insert a new row.
        If type Is Nothing Then type = New WageType()

        ChangeWageType(Nothing, New WageTypeEventArgs(type))

    End Sub

    Public Overrides Sub MoveToPrevious()

        Dim facade As WageTypeFacade = New WageTypeFacade()
        Dim type As WageType
        Dim criteria As String

        ' The descending ID order puts the nearest lower record first, e.g. from ID 4 with IDs 1
        ' and 3 below it, 3 is shown.
        criteria = Database.Columns.WageType.WageTypeIDColumn _
                    & "<" & WageType.WageTypeID.ToString() & " ORDER BY " & Database.Columns.WageType.WageTypeIDColumn & " DESC"

        type = Nothing

        Try
            ' Every exception here falls through to a blank WageType, not only an empty result.
            type = facade.GetWageTypeListWhere(criteria)(0)
        Catch ex As Exception
            '   No matching records found
        End Try

        If type Is Nothing Then type = New WageType()
        ChangeWageType(Nothing, New WageTypeEventArgs(type))

    End Sub

    Public Overrides Sub Save()

        ' Any exception from SaveWageType or SaveWage, validation included, is reported in a
        ' message box.
        Try
            SaveWageType()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show WageType", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SaveWageType()

        If m_WageType Is Nothing Then Exit Sub

        ValidateWageType()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" _
                            & Environment.NewLine & m_Errors)
        End If

        Dim facade As WageTypeFacade = New WageTypeFacade()

        ' An ID above zero updates the row; otherwise the ID from the insert is kept so a later
        ' Save updates.
        If m_WageType.WageTypeID > 0 Then
            '    EXISTING RECORD!
            facade.UpdateWageType(m_WageType)
        Else
            '   NEW RECORD!
            m_WageType.WageTypeID = facade.InsertWageType(m_WageType)
        End If

        '   SAVE CHILD INFO
        SaveWage()

    End Sub

    Private Sub SaveWage()

        If m_Wage Is Nothing Then Exit Sub

        ValidateWage()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" _
                            & Environment.NewLine & m_Errors)
        End If

        Dim facade As WageFacade = New WageFacade()

        ' Same rule as the parent: an ID above zero updates, otherwise the new ID is stored.
        If m_Wage.WageID > 0 Then
            '    EXISTING RECORD!
            facade.UpdateWage(m_Wage)
        Else
            '   NEW RECORD!
            m_Wage.WageID = facade.InsertWage(m_Wage)
        End If

    End Sub

    Private Sub ValidateWageType()

        ' Cancel starts False, so without handlers the WageType is valid; a handler setting Cancel
        ' to True blocks the save.
        Dim e As CancelEventArgs = New CancelEventArgs(False)
        RaiseEvent WageTypeValidating(Me, e)

        ' Reset first so a cancelled validation cannot leave an earlier True behind.
        m_IsValid = False
        If e.Cancel = True Then Exit Sub
        m_IsValid = True

    End Sub

    Private Sub ValidateWage()

        ' Same Cancel-driven rule, raised through WageValidating for the child Wage.
        Dim e As CancelEventArgs = New CancelEventArgs(False)
        RaiseEvent WageValidating(Me, e)

        m_IsValid = False
        If e.Cancel = True Then Exit Sub
        m_IsValid = True

    End Sub
#End Region

End Class
