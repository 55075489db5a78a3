' Provides a base WinForms view for browsing, editing, saving and deleting Code records, with
' optional Applicant and Employee records saved in the same step. NotifyChange routes incoming
' change events to ChangeCode or ChangeFilter. ChangeCode stores the new Code, rebinds every
' registered editor and then raises CodeChanged. Navigation and delete load a neighbouring row
' through CodeFacade and pass it back through ChangeCode. Save runs SaveCode, then SaveApplicant,
' then SaveEmployee; each step first raises its validating event, and all three share one
' m_IsValid flag.
#Region " Imports "

Imports System.ComponentModel

Imports Common
Imports Common.Business

Imports Database
#End Region

Public Class CodeBaseView
    Inherits BaseView

    ' ======================================================
    ' Declaration Region
    ' ======================================================

    
    Public Delegate Sub TaskDelegate()

#Region " Member Variables "
    ''' <summary>
    ''' Derived views register their editors here; each one gets Databind with the current Code on
    ''' every ChangeCode call.
    ''' </summary>
    Dim m_Editors As List(Of IEditorControl)

    ''' <summary>
    ''' The constructor replaces this Nothing with a new Code, so navigation can read CodeID before
    ''' any record is loaded.
    ''' </summary>
    Dim m_Code As Code = Nothing
    ''' <summary>
    ''' Applicant and Employee stay Nothing until derived code assigns them, and while they are
    ''' Nothing their save steps are skipped.
    ''' </summary>
    Dim m_Applicant As Applicant = Nothing
    Dim m_Employee  As Employee  = Nothing

    ''' <summary>
    ''' One flag is shared by all three Validate methods, so it holds only the result of the most
    ''' recent check.
    ''' </summary>
    Dim m_IsValid As Boolean
    ''' <summary>
    ''' Appended to the exception message when validation fails; only derived code writes it,
    ''' through Errors.
    ''' </summary>
    Dim m_Errors As String
    Dim m_Filter As String

#End Region

#Region " Events "

    Protected Event CodeChanged As CodeEventHandler

    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    ''' <summary>
    ''' A handler rejects a save by setting Cancel to True; with no handler attached, Cancel stays
    ''' False and the save proceeds.
    ''' </summary>
    Protected Event CodeValidating As EventHandler(Of CancelEventArgs)
    Protected Event ApplicantValidating As EventHandler(Of CancelEventArgs)
    Protected Event EmployeeValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region " Properties "

    <Browsable(False)>
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return Me.m_Editors
        End Get
    End Property

    <Browsable(False)>
    Protected Property Code() As Code
        Get
            Return Me.m_Code
        End Get
        Set(ByVal Value As Code)
            Me.m_Code = value
        End Set
    End Property
    <Browsable(False)>
    Protected Property Applicant() As Applicant
        Get
            Return Me.m_Applicant
        End Get
        Set(ByVal Value As Applicant)
            Me.m_Applicant = value
        End Set
    End Property
    <Browsable(False)>
    Protected Property Employee() As Employee
        Get
            Return Me.m_Employee
        End Get
        Set(ByVal Value As Employee)
            Me.m_Employee = value
        End Set
    End Property

    <Browsable(False)>
    Public Property IsValid() As Boolean
        Get
            Return Me.m_IsValid
        End Get
        Set(ByVal Value As Boolean)
            Me.m_IsValid = Value
        End Set
    End Property
    <Browsable(False)>
    Protected Property Filter() As String
        Get
            Return Me.m_Filter
        End Get
        Set(ByVal Value As String)
            Me.m_Filter = value
        End Set
    End Property
    <Browsable(False)>
    Protected Property Errors() As String
        Get
            Return Me.m_Errors
        End Get
        Set(ByVal Value As String)
            Me.m_Errors = value
        End Set
    End Property

#End Region

#Region " Constructors "
    Public Sub New()

        MyBase.New()

        Me.m_Code = New Code()
        Me.m_Editors = New List(Of IEditorControl)

        ' Runs after m_Code and m_Editors exist, so InitializeClass can use both.
        Me.InitializeClass()

    End Sub

#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Empty hook that derived views override.
    ''' </summary>
    Overridable Sub InitializeView()
    End Sub
#End Region

#Region " Private Methods "


    ''' <summary>
    ''' Editors are rebound before CodeChanged is raised, so handlers see editors that already show
    ''' the new Code.
    ''' </summary>
    Private Sub ChangeCode(ByVal sender As Object, ByVal e As CodeEventArgs)

        Me.m_Code = e.Code

        For Each editor As IEditorControl In Me.m_Editors
            ' Each editor gets its own Try, so an editor that throws does not stop the rest from
            ' binding.
            Try
                editor.Databind(Me.m_Code)
            Catch ex As Exception
            End Try
        Next

        RaiseEvent CodeChanged(sender, e)

    End Sub
    Private Sub ChangeApplicant(ByVal sender As Object, ByVal e As ApplicantEventArgs)
        Me.m_Applicant = e.Applicant
    End Sub
    Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
        Me.m_Employee = e.Employee
    End Sub
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        Me.m_Filter = e.Filter
        RaiseEvent FilterChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The match uses the exact runtime type, so a subclass of CodeEventArgs or FilterEventArgs
    ''' matches neither branch, and any other type is ignored.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

        If e.ObjectEventArgs.GetType() Is GetType(CodeEventArgs) Then
            Me.ChangeCode(sender, e.ObjectEventArgs)
        ElseIf e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs) Then
            Me.ChangeFilter(sender, e.ObjectEventArgs)
        End If

    End Sub

    ''' <summary>
    ''' Nothing happens when there is no current Code or when the user answers No.
    ''' </summary>
    Public Overrides Sub Delete()

        If Me.Code Is Nothing Then
            Return
        End If

        If Me.ConfirmDelete() = System.Windows.Forms.DialogResult.Yes Then
            Dim _Facade As New CodeFacade()
            _Facade.DeleteCode(Me.Code.CodeID)
            ' The deleted record's ID is still held in Code, so MoveToNext searches for rows with
            ' a higher ID than the one just removed.
            MoveToNext()
        End If

    End Sub

    Private Function ConfirmDelete() As DialogResult

        Dim message As String

        message = "You are about to delete this code from the database.  "
        message &= System.Environment.NewLine
        message &= "Are you sure that you want to do this?"

        Return MessageBox.Show(message, _
                        "Delete", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Exclamation)

    End Function

    Public Overrides Sub MoveToNext()

        Dim _Facade As New CodeFacade()
        Dim _Code As Code
        Dim _WhereClause As String

        ' For example, CodeID 7 gives the ID column followed by ">7", and the first row the facade
        ' returns becomes current.
        _WhereClause = Columns.Code.CodeIDColumn & ">" & Me.Code.CodeID.ToString()
        _Code = Nothing

        Try
            ' When no row matches, indexing (0) raises ArgumentOutOfRangeException, which is
            ' caught silently so _Code stays Nothing; other errors are shown and leave the view
            ' unchanged.
            _Code = _Facade.GetCodeListWhere(_WhereClause)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        ' Past the last row, a blank Code is loaded and bound to the editors.
        If _Code Is Nothing Then _Code = New Code()
        Me.ChangeCode(Nothing, New CodeEventArgs(_Code))

    End Sub
    Public Overrides Sub MoveToPrevious()

        Dim _Facade As New CodeFacade()
        Dim _Code As Code
        Dim _WhereClause As String

        ' Mirrors MoveToNext with "<", highest ID first, so the nearest lower row comes
        ' first from GetCodeListWhere.
        _WhereClause = Columns.Code.CodeIDColumn & "<" & Me.Code.CodeID.ToString() & " ORDER BY " & Columns.Code.CodeIDColumn & " DESC"
        _Code = Nothing
        Try
            _Code = _Facade.GetCodeListWhere(_WhereClause)(0)
        Catch ex As Exception
        End Try
        ' Unlike MoveToNext, every failure here falls through silently to a blank Code.
        If _Code Is Nothing Then _Code = New Code()
        Me.ChangeCode(Nothing, New CodeEventArgs(_Code))

    End Sub


    ''' <summary>
    ''' Validation failures and facade errors both reach this point as exceptions and are shown in
    ''' one message box.
    ''' </summary>
    Public Overrides Sub Save()

        Try
            Me.SaveCode()
        Catch ex As Exception
            MessageBox.Show( _
                            ex.Message, _
                            "Show Code", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try

    End Sub
    
    ''' <summary>
    ''' The Code is written first, so if Applicant or Employee validation fails afterwards, the Code
    ''' row is already saved.
    ''' </summary>
    Private Sub SaveCode()

        If Me.m_Code Is Nothing Then Return

        Me.ValidateCode()
        If Not Me.m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" & System.Environment.NewLine & Me.m_Errors)
        End If

        Dim _Facade As New Database.CodeFacade()

        ' An ID of 0 or below means the row is new; the ID returned by the insert is stored, so
        ' the next Save becomes an update.
        If Me.m_Code.CodeID > 0 Then
            _Facade.UpdateCode(Me.m_Code)
        Else
            Me.m_Code.CodeID = _Facade.InsertCode(Me.m_Code)
        End If

        ' These run only when SaveCode succeeds, in this order.
        Me.SaveApplicant()
        Me.SaveEmployee()

    End Sub
    Private Sub SaveApplicant()
        If Me.m_Applicant Is Nothing Then Return

        Me.ValidateApplicant()
        If Not Me.m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" & System.Environment.NewLine & Me.m_Errors)
        End If

        Dim _Facade As New Database.ApplicantFacade()

        If Me.m_Applicant.ApplicantID > 0 Then
            _Facade.UpdateApplicant(Me.m_Applicant)
        Else
            Me.m_Applicant.ApplicantID = _Facade.InsertApplicant(Me.m_Applicant)
        End If

    End Sub
    Private Sub SaveEmployee()

        If Me.m_Employee Is Nothing Then Return

        Me.ValidateEmployee()
        If Not Me.m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" & System.Environment.NewLine & Me.m_Errors)
        End If

        Dim _Facade As New Database.EmployeeFacade()

        If Me.m_Employee.EmployeeID > 0 Then
            _Facade.UpdateEmployee(Me.m_Employee)
        Else
            Me.m_Employee.EmployeeID = _Facade.InsertEmployee(Me.m_Employee)
        End If
    End Sub
    ''' <summary>
    ''' m_IsValid is cleared after the event is raised and is set to True only when no handler has
    ''' cancelled.
    ''' </summary>
    Private Sub ValidateCode()

        Dim e As New CancelEventArgs(False)
        RaiseEvent CodeValidating(Me, e)
        Me.m_IsValid = False
        If e.Cancel Then Return

        Me.m_IsValid = True

    End Sub
    Private Sub ValidateApplicant()

        Dim e As New CancelEventArgs(False)
        RaiseEvent ApplicantValidating(Me, e)
        Me.m_IsValid = False
        If e.Cancel Then Return

        Me.m_IsValid = True

    End Sub
    Private Sub ValidateEmployee()

        Dim e As New CancelEventArgs(False)
        RaiseEvent EmployeeValidating(Me, e)
        Me.m_IsValid = False
        If e.Cancel Then Return

        Me.m_IsValid = True

    End Sub
   

#End Region

End Class
