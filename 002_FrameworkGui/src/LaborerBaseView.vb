' Base form view for editing one Laborer record at a time on top of BaseView, with an optional
' associated Employee. NotifyChange routes Laborer and filter change arguments to private
' handlers. The laborer handler makes the record current, binds it into every registered editor
' and raises LaborerChanged. MoveToNext and MoveToPrevious fetch the neighbouring ID through the
' Laborer facade and reuse that handler, and a confirmed Delete finishes by calling MoveToNext.
' Save validates and writes the laborer first and the employee second, and both share one validity
' flag and error text.
Imports Common.Business
Imports Common
Imports Framework.GuiInterface
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class LaborerBaseView
    Inherits BaseView

    Public Delegate Sub TaskDelegate()

    ''' <summary>
    ''' This class only iterates this list when a laborer changes; derived views fill it.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    Private m_Laborer As Laborer = Nothing
    ''' <summary>
    ''' Stays Nothing until set; while it is Nothing, SaveEmployee skips the employee step.
    ''' </summary>
    Private m_Employee As Employee = Nothing
    ''' <summary>
    ''' Overwritten by each validation, so after a save attempt it reflects the last entity
    ''' validated.
    ''' </summary>
    Private m_IsValid As Boolean
    Private m_Errors As String
    Private m_Filter As String

    Sub New()
        MyBase.New()
        Me.m_Laborer = New Laborer
        Me.m_Editors = New List(Of IEditorControl)
        Me.InitializeClass()
    End Sub

#Region " Event(s) "

    ''' <summary>
    ''' Raised after the editors are rebound to the new laborer.
    ''' </summary>
    Protected Event LaborerChanged As LaborerEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    ''' <summary>
    ''' Handlers veto saving by setting Cancel.
    ''' </summary>
    Protected Event LaborerValidating As EventHandler(Of CancelEventArgs)
    Protected Event EmployeeValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region " Public MemberVariables(s) "

    <Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return Me.m_Editors
        End Get
    End Property

    <Browsable(False)> _
    Protected Property Laborer() As Laborer
        Get
            Return Me.m_Laborer
        End Get
        Set(ByVal value As Laborer)
            Me.m_Laborer = value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Employee() As Employee
        Get
            Return Me.m_Employee
        End Get
        Set(ByVal value As Employee)
            Me.m_Employee = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property IsValid() As Boolean
        Get
            Return Me.m_IsValid
        End Get
        Set(ByVal value As Boolean)
            Me.m_IsValid = value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Filter() As String
        Get
            Return Me.m_Filter
        End Get
        Set(ByVal value As String)
            Me.m_Filter = value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Errors() As String
        Get
            Return Me.m_Errors
        End Get
        Set(ByVal value As String)
            Me.m_Errors = value
        End Set
    End Property

#End Region

#Region " Public Method(s) "

    Public Overridable Sub InitializeView()

    End Sub

    Private Sub ChangeLaborer(ByVal sender As Object, ByVal e As LaborerEventArgs)
        Me.m_Laborer = e.Laborer
        ' Per-editor exceptions are swallowed so one failing editor does not stop the rest.
        For Each editor As IEditorControl In Me.m_Editors
            Try
                editor.Databind(Me.m_Laborer)
            Catch ex As Exception

            End Try
        Next

        RaiseEvent LaborerChanged(sender, e)
    End Sub

    Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
        Me.m_Employee = e.Employee
    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        Me.m_Filter = CStr(e.Filter)
        RaiseEvent FilterChanged(sender, e)
    End Sub

#End Region

#Region " Overrides Public Method(s) "

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Exact-type match: subclasses of LaborerEventArgs or FilterEventArgs, and all other
        ' argument types, are ignored. ObjectEventArgs must not be Nothing.
        If e.ObjectEventArgs.GetType Is GetType(LaborerEventArgs) Then
            Me.ChangeLaborer(sender, CType(e.ObjectEventArgs, LaborerEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            Me.ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub

    Public Overrides Sub Delete()
        ' Without a current laborer, Delete does nothing and shows no prompt.
        If Me.Laborer Is Nothing Then Return

        If Me.ConfirmDelete = Windows.Forms.DialogResult.Yes Then
            Dim laborerFacade As New Database.LaborerFacade
            laborerFacade.DeleteLaborer(Me.Laborer.LaborerID)

            ' Moves off the deleted row to the next higher ID, or to a blank laborer.
            Me.MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim message As String

        message = "You are about to delete this laborer from the database.  " & _
             Environment.NewLine & _
             "Are you sure that you want to do this?"

        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function

    ''' <summary>
    ''' Moves to the first laborer returned with a higher ID. On an empty result a new blank
    ''' laborer becomes current; a query error is shown and the current laborer kept.
    ''' </summary>
    Public Overrides Sub MoveToNext()
        Dim laborerFacade As Database.LaborerFacade
        Dim where As String
        Dim laborer As Laborer

        laborerFacade = New Database.LaborerFacade
        ' Example: current LaborerID 8 gives a condition ending in >8.
        where = Database.Columns.Laborer.LaborerIDColumn & ">" & Me.Laborer.LaborerID.ToString
        laborer = Nothing
        Try
            laborer = laborerFacade.GetLaborerListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Laborer", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If laborer Is Nothing Then
            laborer = New Laborer
        End If

        Me.ChangeLaborer(Nothing, New LaborerEventArgs(laborer))
    End Sub

    Public Overrides Sub MoveToPrevious()
        Dim laborerFacade As Database.LaborerFacade
        Dim where As String
        Dim laborer As Laborer

        laborerFacade = New Database.LaborerFacade
        ' DESC ordering makes the first row the nearest lower ID. For example, IDs 3, 6 and 10
        ' with current 8 select 6. Any exception here, an empty result included, leaves a new
        ' blank laborer current.
        where = Database.Columns.Laborer.LaborerIDColumn & "<" & Me.Laborer.LaborerID.ToString & " ORDER BY " & Database.Columns.Laborer.LaborerIDColumn & " DESC"
        laborer = Nothing
        Try
            laborer = laborerFacade.GetLaborerListWhere(where)(0)
        Catch ex As Exception

        End Try

        If laborer Is Nothing Then
            laborer = New Laborer
        End If

        Me.ChangeLaborer(Nothing, New LaborerEventArgs(laborer))
    End Sub

    ''' <summary>
    ''' An exception from saving is reported in a message box.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            Me.SaveLaborer()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Laborer", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region " Method(s) "

    ''' <summary>
    ''' The laborer is written before the employee is validated, so a rejected employee throws after
    ''' the laborer is already stored; Save reports the thrown message.
    ''' </summary>
    Private Sub SaveLaborer()
        If Me.m_Laborer Is Nothing Then Return

        Me.ValidateLaborer()

        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
        End If

        Dim laborerFacade As New Database.LaborerFacade

        ' A positive ID means update. Otherwise the laborer is inserted and the returned ID is
        ' stored, so later saves update the same row.
        If Me.m_Laborer.LaborerID > 0 Then
            laborerFacade.UpdateLaborer(Me.m_Laborer)
        Else
            Me.m_Laborer.LaborerID = laborerFacade.InsertLaborer(m_Laborer)
        End If

        Me.SaveEmployee()
    End Sub

    Private Sub SaveEmployee()
        If Me.m_Employee Is Nothing Then Return

        Me.ValidateEmployee()

        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
        End If

        Dim employeeFacade As New Database.EmployeeFacade

        ' Same insert-or-update rule, keyed on EmployeeID.
        If Me.m_Employee.EmployeeID > 0 Then
            employeeFacade.UpdateEmployee(Me.m_Employee)
        Else
            Me.m_Employee.EmployeeID = employeeFacade.InsertEmployee(m_Employee)
        End If
    End Sub

    ''' <summary>
    ''' m_IsValid is cleared first and set to True only when no LaborerValidating handler set
    ''' Cancel; with no handlers, the laborer always validates.
    ''' </summary>
    Private Sub ValidateLaborer()
        Dim cancelArgs As New CancelEventArgs(False)
        RaiseEvent LaborerValidating(Me, cancelArgs)

        Me.m_IsValid = False
        If cancelArgs.Cancel Then
            Return
        End If

        Me.m_IsValid = True
    End Sub

    ''' <summary>
    ''' Same rule, driven by EmployeeValidating.
    ''' </summary>
    Private Sub ValidateEmployee()
        Dim cancelArgs As New CancelEventArgs(False)
        RaiseEvent EmployeeValidating(Me, cancelArgs)

        Me.m_IsValid = False
        If cancelArgs.Cancel Then
            Return
        End If

        Me.m_IsValid = True
    End Sub

#End Region

End Class
