' Provides a base view for browsing, editing, saving and deleting Wage records. NotifyChange sends
' WageEventArgs to ChangeWage, which stores the record, rebinds each editor and raises
' WageChanged, and sends FilterEventArgs to ChangeFilter. MoveToNext and MoveToPrevious look up
' the neighbouring Wage by ID through WageFacade and pass it back through ChangeWage. Save
' validates through the WageValidating event, then inserts or updates depending on the ID.
Imports System.ComponentModel
Imports Database
Imports Common
Imports Common.Business

Public Class WageBaseView
    Inherits BaseView

#Region "   Class Member Declarations   "

    ''' <summary>
    ''' Editors that ChangeWage rebinds to each newly current Wage; subclasses fill it through
    ''' Editors.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    Private m_Wage As Wage = Nothing

    Dim m_IsValid As Boolean
    Dim m_Errors As String
    Dim m_Filter As String

    Public Delegate Sub TaskDelegate()

#End Region

#Region "   Constructors   "

    Public Sub New()

        ' A blank Wage lets navigation and Save work before any record is loaded; Save would
        ' insert it.
        m_Wage = New Wage()

        m_Editors = New List(Of IEditorControl)

        Me.InitializeClass()

    End Sub

#End Region

#Region "   Events    "

    Protected Event WageChanged As WageEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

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
    Protected Property Wage() As Wage

        Get
            Return (m_Wage)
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
    ''' Stores the Wage, binds it into each editor, then raises WageChanged with the original
    ''' sender, which is Nothing when navigation triggered it.
    ''' </summary>
    Private Sub ChangeWage(ByVal sender As Object, ByVal e As WageEventArgs)

        Me.Wage = e.Wage

        Dim editor As IEditorControl
        Dim ex As Exception

        For Each editor In Me.m_Editors

            ' A Databind failure in one editor is swallowed so the other editors and the event
            ' still run.
            Try
                editor.Databind(Me.Wage)
            Catch ex
            End Try

        Next

        RaiseEvent WageChanged(sender, e)

    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)

        m_Filter = e.Filter()
        RaiseEvent FilterChanged(sender, e)

    End Sub

#End Region

#Region "   NotifyChange Method   "

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

        ' Only exact WageEventArgs or FilterEventArgs types are handled; anything else is ignored.
        If e.ObjectEventArgs.GetType() Is GetType(WageEventArgs) Then
            ChangeWage(sender, CType(e.ObjectEventArgs, WageEventArgs))
        ElseIf e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If

    End Sub

#End Region

#Region "   Menu Item Click Methods   "

    ''' <summary>
    ''' Deletes the current ID after confirmation, then MoveToNext uses that deleted ID as its lower
    ''' bound.
    ''' </summary>
    Public Overrides Sub Delete()

        If Wage Is Nothing Then Exit Sub

        If Me.ConfirmDelete() = DialogResult.Yes Then

            Dim facade As WageFacade = New WageFacade()

            facade.DeleteWage(Wage.WageID)
            Me.MoveToNext()
        End If

    End Sub

    Private Function ConfirmDelete() As System.Windows.Forms.DialogResult

        Dim message As String

        message = "You are about to delete this wage from the database.  " _
                  & Environment.NewLine & "Are you sure that you want to do this?"

        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

    End Function

    Public Overrides Sub MoveToNext()

        Dim facade As WageFacade = New WageFacade()
        Dim found As Wage
        Dim criteria As String

        ' For current ID 7 the condition is column>7, and the first row returned becomes current.
        criteria = Database.Columns.Wage.WageIDColumn _
                              & ">" & Wage.WageID.ToString()

        found = Nothing

        Try
            ' An empty result makes the (0) index throw ArgumentOutOfRangeException, meaning no
            ' next record; other errors are shown and the current Wage is kept.
            found = facade.GetWageListWhere(criteria)(0)
        Catch ex As ArgumentOutOfRangeException
            '   No matching records found
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Wage", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If found Is Nothing Then found = New Wage()

        ChangeWage(Nothing, New WageEventArgs(found))

    End Sub

    Public Overrides Sub MoveToPrevious()

        Dim facade As WageFacade = New WageFacade()
        Dim found As Wage
        Dim criteria As String

        ' From ID 7 with IDs 3 and 6 below it, the descending order makes 6 the first row.
        criteria = Database.Columns.Wage.WageIDColumn _
                    & "<" & Wage.WageID.ToString() & " ORDER BY " & Database.Columns.Wage.WageIDColumn & " DESC"

        found = Nothing

        Try
            ' Every exception here, including an empty result, ends in a blank Wage being shown.
            found = facade.GetWageListWhere(criteria)(0)
        Catch ex As Exception
            '   No matching records found
        End Try

        If found Is Nothing Then found = New Wage()
        ChangeWage(Nothing, New WageEventArgs(found))

    End Sub

    Public Overrides Sub Save()

        ' Validation failures and facade errors thrown by SaveWage end here as a message box.
        Try
            SaveWage()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Wage", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SaveWage()

        If m_Wage Is Nothing Then Exit Sub

        ValidateWage()
        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" _
                            & Environment.NewLine & m_Errors)
        End If

        Dim facade As WageFacade = New WageFacade()

        ' An ID above zero updates; otherwise the insert's returned ID is stored so the next Save
        ' updates that row.
        If m_Wage.WageID > 0 Then
            '    EXISTING RECORD!
            facade.UpdateWage(m_Wage)
        Else
            '   NEW RECORD!
            m_Wage.WageID = facade.InsertWage(m_Wage)
        End If

    End Sub

    Private Sub ValidateWage()

        ' With no handler attached, Cancel stays False and the Wage is valid; a handler setting
        ' Cancel to True blocks the save.
        Dim e As CancelEventArgs = New CancelEventArgs(False)
        RaiseEvent WageValidating(Me, e)

        ' Resetting first keeps a cancelled run from leaving an earlier True in place.
        m_IsValid = False
        If e.Cancel = True Then Exit Sub
        m_IsValid = True

    End Sub
#End Region

End Class
