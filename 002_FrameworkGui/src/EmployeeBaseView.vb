' Keeps one employee and a set of related business records for an editing view, and writes them
' back to the database through the matching facade classes. NotifyChange passes incoming change
' notices on, either swapping in a new employee and rebinding every registered editor, or storing
' a new filter string. Save writes the employee first and then each related record in a fixed
' order. Before each write it raises a cancellable validating event, and m_IsValid carries that
' event's outcome to the check that follows it. MoveToNext and MoveToPrevious look up the
' neighbouring employee by ID and fall back to a new blank employee.
Imports System.ComponentModel
Imports Common
Imports Database
Imports Database.Columns


Public Class EmployeeBaseView : Inherits BaseView

#Region " Declarations "
    ''' <summary>
    ''' Each editor in this list is rebound to the current employee by ChangeEmployee. Subclasses
    ''' reach the list through the read-only Editors property: they can add to it but cannot replace
    ''' it.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)

    ''' <summary>
    ''' The constructor overwrites this Nothing with a new blank employee, so the view always starts
    ''' on an unsaved employee.
    ''' </summary>
    Private m_Employee As Business.Employee = Nothing
    ''' <summary>
    ''' The related records start as Nothing, and each matching Save step skips a record that is
    ''' still Nothing, so only records that have been set are written.
    ''' </summary>
    Private m_Day As Business.Day = Nothing
    Private m_Accrual As Business.Accrual = Nothing
    Private m_Annual As Business.Annual = Nothing
    Private m_Document As Business.Document = Nothing
    Private m_Grant As Business.Grant = Nothing
    Private m_Photo As Business.Photo = Nothing
    Private m_Review As Business.Review = Nothing
    Private m_Succession As Business.Succession = Nothing
    Private m_Target As Business.Target = Nothing
    Private m_Wage As Business.Wage = Nothing

    ''' <summary>
    ''' Written by every Validate method and read straight afterwards by the matching Save step.
    ''' After a full Save it holds True; after a cancelled validation it holds False.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Read only here, appended to the failure message thrown when a validation is cancelled; its
    ''' text comes in through the Errors property.
    ''' </summary>
    Private m_Errors As String
    ''' <summary>
    ''' Holds the filter text taken from the last FilterEventArgs that NotifyChange passed on.
    ''' </summary>
    Private m_Filter As String

#End Region

#Region " Properties "
    ''' <summary>
    ''' Browsable(False) keeps these properties out of the designer's property grid.
    ''' </summary>
    <Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <Browsable(False)> _
    Protected Property Employee() As Business.Employee
        Get
            Return m_Employee
        End Get
        Set(ByVal Value As Business.Employee)
            m_Employee = Value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Day() As Business.Day
        Get
            Return m_Day
        End Get
        Set(ByVal Value As Business.Day)
            m_Day = Value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Accrual() As Business.Accrual
        Get
            Return m_Accrual
        End Get
        Set(ByVal Value As Business.Accrual)
            m_Accrual = Value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Annual() As Business.Annual
        Get
            Return m_Annual
        End Get
        Set(ByVal Value As Business.Annual)
            m_Annual = Value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Document() As Business.Document
        Get
            Return m_Document
        End Get
        Set(ByVal Value As Business.Document)
            m_Document = Value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Grant() As Business.Grant
        Get
            Return m_Grant
        End Get
        Set(ByVal Value As Business.Grant)
            m_Grant = Value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Photo() As Business.Photo
        Get
            Return m_Photo
        End Get
        Set(ByVal Value As Business.Photo)
            m_Photo = Value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Review() As Business.Review
        Get
            Return m_Review
        End Get
        Set(ByVal Value As Business.Review)
            m_Review = Value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Succession() As Business.Succession
        Get
            Return m_Succession
        End Get
        Set(ByVal Value As Business.Succession)
            m_Succession = Value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Target() As Business.Target
        Get
            Return m_Target
        End Get
        Set(ByVal Value As Business.Target)
            m_Target = Value
        End Set
    End Property
    <Browsable(False)> _
    Protected Property Wage() As Business.Wage
        Get
            Return m_Wage
        End Get
        Set(ByVal Value As Business.Wage)
            m_Wage = Value
        End Set
    End Property

    ''' <summary>
    ''' A value set from outside lasts only until the next Validate method overwrites it.
    ''' </summary>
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

#Region " Events "
    ''' <summary>
    ''' Raised only after every editor has been rebound, so handlers see the editors already showing
    ''' the new employee.
    ''' </summary>
    Protected Event EmployeeChanged As EmployeeEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    ''' <summary>
    ''' A handler blocks the save by setting Cancel to True. Save then stops at that record, and any
    ''' records written before it stay written.
    ''' </summary>
    Protected Event EmployeeValidating As EventHandler(Of CancelEventArgs)
    Protected Event DayValidating As EventHandler(Of CancelEventArgs)
    Protected Event AccrualValidating As EventHandler(Of CancelEventArgs)
    Protected Event AnnualValidating As EventHandler(Of CancelEventArgs)
    Protected Event DocumentValidating As EventHandler(Of CancelEventArgs)
    Protected Event GrantValidating As EventHandler(Of CancelEventArgs)
    Protected Event PhotoValidating As EventHandler(Of CancelEventArgs)
    Protected Event ReviewValidating As EventHandler(Of CancelEventArgs)
    Protected Event SuccessionValidating As EventHandler(Of CancelEventArgs)
    Protected Event TargetValidating As EventHandler(Of CancelEventArgs)
    Protected Event WageValidating As EventHandler(Of CancelEventArgs)
#End Region

    Public Delegate Sub TaskDelegate()

#Region " Constructors & Destructors "
    ''' <summary>
    ''' The employee and the editors list are created before InitializeClass runs, so both exist by
    ''' the time it is called.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        m_Employee = New Business.Employee()
        m_Editors = New List(Of IEditorControl)
        InitializeClass()
    End Sub
#End Region

    ''' <summary>
    ''' Does nothing here; subclasses override it to set up their own view.
    ''' </summary>
    Public Overridable Sub InitializeView()


    End Sub

#Region " Private Methods "

    ''' <summary>
    ''' Takes the employee from the event args and binds each editor to it. Each editor's exception
    ''' is swallowed, so one failing editor neither stops the others from binding nor stops the
    ''' EmployeeChanged event.
    ''' </summary>
    Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)

        m_Employee = e.Employee
        ''' bind data 
        Dim Editor As IEditorControl
        For Each Editor In m_Editors
            Try
                Editor.Databind(m_Employee)
            Catch Ex As Exception
            End Try
        Next

        RaiseEvent EmployeeChanged(sender, e)
    End Sub
    ''' <summary>
    ''' These setters only store the new record; unlike ChangeEmployee they rebind nothing and raise
    ''' no event.
    ''' </summary>
    Private Sub ChangeDay(ByVal sender As Object, ByVal e As DayEventArgs)
        m_Day = e.Day
    End Sub
    Private Sub ChangeAccrual(ByVal sender As Object, ByVal e As AccrualEventArgs)
        m_Accrual = e.Accrual
    End Sub
    Private Sub ChangeAnnual(ByVal sender As Object, ByVal e As AnnualEventArgs)
        m_Annual = e.Annual
    End Sub
    Private Sub ChangeDocument(ByVal sender As Object, ByVal e As DocumentEventArgs)
        m_Document = e.Document
    End Sub
    Private Sub ChangeGrant(ByVal sender As Object, ByVal e As GrantEventArgs)
        m_Grant = e.Grant
    End Sub
    Private Sub ChangePhoto(ByVal sender As Object, ByVal e As PhotoEventArgs)
        m_Photo = e.Photo
    End Sub
    Private Sub ChangeReview(ByVal sender As Object, ByVal e As ReviewEventArgs)
        m_Review = e.Review
    End Sub
    Private Sub ChangeSuccession(ByVal sender As Object, ByVal e As SuccessionEventArgs)
        m_Succession = e.Succession
    End Sub
    Private Sub ChangeTarget(ByVal sender As Object, ByVal e As TargetEventArgs)
        m_Target = e.Target
    End Sub
    Private Sub ChangeWage(ByVal sender As Object, ByVal e As WageEventArgs)
        m_Wage = e.Wage
    End Sub

    ''' <summary>
    ''' CStr turns the filter value into a string before it is stored. FilterChanged then passes the
    ''' original args on unchanged.
    ''' </summary>
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)

        m_Filter = CStr(e.Filter)

        RaiseEvent FilterChanged(sender, e)

    End Sub
#End Region

#Region " Implementation "
    ''' <summary>
    ''' Matches on the exact runtime type, so a class derived from EmployeeEventArgs or
    ''' FilterEventArgs falls through, and any other args type is ignored. If ObjectEventArgs is
    ''' Nothing, GetType throws a NullReferenceException.
    ''' </summary>
    Public Overloads Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

        If e.ObjectEventArgs.GetType Is GetType(EmployeeEventArgs) Then
            ChangeEmployee(sender, DirectCast(e.ObjectEventArgs, EmployeeEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, DirectCast(e.ObjectEventArgs, FilterEventArgs))
        End If

    End Sub


    ''' <summary>
    ''' The deleted employee stays in m_Employee until MoveToNext replaces it, so the next lookup
    ''' uses the deleted ID. For example, deleting ID 7 looks for IDs greater than 7.
    ''' </summary>
    Public Overloads Overrides Sub Delete()
        If Employee Is Nothing Then
            Return
        Else
            If ConfirmDelete() = DialogResult.Yes Then
                Dim f As New EmployeeFacade()
                f.DeleteEmployee(Employee.EmployeeID)
                MoveToNext()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The box offers only Yes and No, and Delete goes ahead only on Yes.
    ''' </summary>
    Private Function ConfirmDelete() As DialogResult
        ''' CONFIRMATION MESSAGE BOX
        Dim strMsg As String = "You are about to delete this employee from the database.  " & Environment.NewLine & "Are you sure that you want to do this?"
        Return MessageBox.Show(strMsg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function
    Public Overloads Overrides Sub MoveToNext()
        Dim f As New EmployeeFacade()
        Dim e As Business.Employee
        ' For an employee with ID 7 this gives the ID column name followed by ">7". Unlike
        ' MoveToPrevious, no ORDER BY is added.
        Dim Where As String = Columns.Employee.EmployeeIDColumn & ">" & Employee.EmployeeID.ToString
        e = Nothing
        Try
            ' Takes the first row returned, so which employee comes next depends on the order
            ' GetEmployeeListWhere gives back. An empty list throws on index 0, and that is
            ' caught here; a query failure is shown and the current employee kept.
            e = f.GetEmployeeListWhere(Where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Employee", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        ' When there is no further employee, the view moves to a new blank employee instead
        ' of staying put.
        If e Is Nothing Then
            e = New Business.Employee()
        End If
        ' The sender is Nothing, so EmployeeChanged handlers get Nothing as the sender whenever
        ' navigation caused the change.
        ChangeEmployee(Nothing, New EmployeeEventArgs(e))
    End Sub
    Public Overloads Overrides Sub MoveToPrevious()
        Dim f As New EmployeeFacade()
        Dim e As Business.Employee
        ' The ORDER BY is added to the where string with DESC, so row 0 is the nearest lower ID.
        ' Starting at ID 7 with rows 3 and 5 present, the query returns 5 first.
        Dim Where As String = Columns.Employee.EmployeeIDColumn & "<" & Employee.EmployeeID.ToString & " ORDER BY " & Columns.Employee.EmployeeIDColumn & " DESC"
        e = Nothing
        Try
            ' Every exception is swallowed here, query failures included, so a failed lookup also
            ' lands on a new blank employee, with no message shown.
            e = f.GetEmployeeListWhere(Where)(0)
        Catch ex As Exception

        End Try
        If e Is Nothing Then
            e = New Business.Employee()
        End If
        ChangeEmployee(Nothing, New EmployeeEventArgs(e))
    End Sub

    Public Overloads Overrides Sub Save()

        ' Every exception reaches the message box, including the plain Exception thrown by
        ' a failed validation, so none passes on to the
        ' caller.
        Try
            SaveEmployee()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Employee", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' The employee is written first, then each related record. Each step writes on its own, so an
    ''' exception thrown by a later step leaves the earlier writes in place.
    ''' </summary>
    Private Sub SaveEmployee()

        If m_Employee Is Nothing Then Return

        ' If validation is cancelled, the exception below stops the whole save before anything is
        ' written.
        ValidateEmployee()

        'If the error flag is on, we want to return without updating the database
        If Not m_IsValid Then

            'raise and error 
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)

        End If

        Dim f As New EmployeeFacade()
        ' An ID above zero means the row already exists and is updated. Zero or a negative ID
        ' means an insert, and the returned ID is stored so that a second Save updates the row
        ' instead of inserting it again. For example, a new employee with ID 0 might get 42 back,
        ' and the next Save then updates row 42.
        If m_Employee.EmployeeID > 0 Then
            f.UpdateEmployee(m_Employee)
        Else
            m_Employee.EmployeeID = f.InsertEmployee(m_Employee)
        End If

        ' This order is the order in which the related records are validated and written; each
        ' step returns at once when its record is Nothing.
        SaveDay()
        SaveAccrual()
        SaveAnnual()
        SaveDocument()
        SaveGrant()
        SavePhoto()
        SaveReview()
        SaveSuccession()
        SaveTarget()
        SaveWage()

    End Sub
    ''' <summary>
    ''' Works like SaveEmployee: it skips a Nothing record, validates, throws with m_Errors when
    ''' cancelled, then updates or inserts depending on DayID.
    ''' </summary>
    Private Sub SaveDay()

        If m_Day Is Nothing Then Return

        ValidateDay()

        'If the error flag is on, we want to return without updating the database
        If Not m_IsValid Then

            'raise and error 
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)

        End If

        ' By the time this runs, the employee row has already been written.
        Dim f As New DayFacade()
        If m_Day.DayID > 0 Then
            f.UpdateDay(m_Day)
        Else
            m_Day.DayID = f.InsertDay(m_Day)
        End If
    End Sub
    ''' <summary>
    ''' A cancelled accrual validation throws after the employee and day rows are already written.
    ''' </summary>
    Private Sub SaveAccrual()

        If m_Accrual Is Nothing Then Return

        ValidateAccrual()

        'If the error flag is on, we want to return without updating the database
        If Not m_IsValid Then

            'raise and error 
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)

        End If

        Dim f As New AccrualFacade()
        If m_Accrual.AccrualID > 0 Then
            f.UpdateAccrual(m_Accrual)
        Else
            m_Accrual.AccrualID = f.InsertAccrual(m_Accrual)
        End If
    End Sub
    ''' <summary>
    ''' The annual record is written only if every earlier step has finished without throwing.
    ''' </summary>
    Private Sub SaveAnnual()

        If m_Annual Is Nothing Then Return

        ValidateAnnual()

        'If the error flag is on, we want to return without updating the database
        If Not m_IsValid Then

            'raise and error 
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)

        End If

        Dim f As New AnnualFacade()
        If m_Annual.AnnualID > 0 Then
            f.UpdateAnnual(m_Annual)
        Else
            m_Annual.AnnualID = f.InsertAnnual(m_Annual)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the steps before it, keyed on DocumentID.
    ''' </summary>
    Private Sub SaveDocument()

        If m_Document Is Nothing Then Return

        ValidateDocument()

        'If the error flag is on, we want to return without updating the database
        If Not m_IsValid Then

            'raise and error 
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)

        End If

        Dim f As New DocumentFacade()
        If m_Document.DocumentID > 0 Then
            f.UpdateDocument(m_Document)
        Else
            m_Document.DocumentID = f.InsertDocument(m_Document)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the steps before it, keyed on GrantID.
    ''' </summary>
    Private Sub SaveGrant()

        If m_Grant Is Nothing Then Return

        ValidateGrant()

        'If the error flag is on, we want to return without updating the database
        If Not m_IsValid Then

            'raise and error 
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)

        End If

        Dim f As New GrantFacade()
        If m_Grant.GrantID > 0 Then
            f.UpdateGrant(m_Grant)
        Else
            m_Grant.GrantID = f.InsertGrant(m_Grant)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the steps before it, keyed on PhotoID.
    ''' </summary>
    Private Sub SavePhoto()

        If m_Photo Is Nothing Then Return

        ValidatePhoto()

        'If the error flag is on, we want to return without updating the database
        If Not m_IsValid Then

            'raise and error 
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)

        End If

        Dim f As New PhotoFacade()
        If m_Photo.PhotoID > 0 Then
            f.UpdatePhoto(m_Photo)
        Else
            m_Photo.PhotoID = f.InsertPhoto(m_Photo)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the steps before it, keyed on ReviewID.
    ''' </summary>
    Private Sub SaveReview()

        If m_Review Is Nothing Then Return

        ValidateReview()

        'If the error flag is on, we want to return without updating the database
        If Not m_IsValid Then

            'raise and error 
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)

        End If

        Dim f As New ReviewFacade()
        If m_Review.ReviewID > 0 Then
            f.UpdateReview(m_Review)
        Else
            m_Review.ReviewID = f.InsertReview(m_Review)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the steps before it, keyed on SuccessionID.
    ''' </summary>
    Private Sub SaveSuccession()

        If m_Succession Is Nothing Then Return

        ValidateSuccession()

        'If the error flag is on, we want to return without updating the database
        If Not m_IsValid Then

            'raise and error 
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)

        End If

        Dim f As New SuccessionFacade()
        If m_Succession.SuccessionID > 0 Then
            f.UpdateSuccession(m_Succession)
        Else
            m_Succession.SuccessionID = f.InsertSuccession(m_Succession)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the steps before it, keyed on TargetID.
    ''' </summary>
    Private Sub SaveTarget()

        If m_Target Is Nothing Then Return

        ValidateTarget()

        'If the error flag is on, we want to return without updating the database
        If Not m_IsValid Then

            'raise and error 
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)

        End If

        Dim f As New TargetFacade()
        If m_Target.TargetID > 0 Then
            f.UpdateTarget(m_Target)
        Else
            m_Target.TargetID = f.InsertTarget(m_Target)
        End If
    End Sub
    ''' <summary>
    ''' The last step; once it finishes without throwing, m_IsValid holds True from ValidateWage, or
    ''' from an earlier Validate method when the wage record is Nothing.
    ''' </summary>
    Private Sub SaveWage()

        If m_Wage Is Nothing Then Return

        ValidateWage()

        'If the error flag is on, we want to return without updating the database
        If Not m_IsValid Then

            'raise and error 
            Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & m_Errors)

        End If

        Dim f As New WageFacade()
        If m_Wage.WageID > 0 Then
            f.UpdateWage(m_Wage)
        Else
            m_Wage.WageID = f.InsertWage(m_Wage)
        End If
    End Sub

    ''' <summary>
    ''' Cancelling returns before the flag is set True, so m_IsValid stays False and the save
    ''' checks stop. The same rule
    ''' holds for every Validate method below.
    ''' </summary>
    Private Sub ValidateEmployee()

        ' A new CancelEventArgs is made on each call, so a Cancel set for one record never carries
        ' over to the next.
        Dim e As New CancelEventArgs(False)
        RaiseEvent EmployeeValidating(Me, e)
        ' The flag is reset only after the handlers have run, so a handler that reads IsValid
        ' still sees the result of the previous validation.
        m_IsValid = False
        If e.Cancel Then Return

        m_IsValid = True

    End Sub
    Private Sub ValidateDay()

        Dim e As New CancelEventArgs(False)
        ' When no handler is attached, RaiseEvent does nothing, Cancel stays False and the record
        ' passes.
        RaiseEvent DayValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return

        m_IsValid = True

    End Sub
    Private Sub ValidateAccrual()

        Dim e As New CancelEventArgs(False)
        RaiseEvent AccrualValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return

        m_IsValid = True

    End Sub
    Private Sub ValidateAnnual()

        Dim e As New CancelEventArgs(False)
        RaiseEvent AnnualValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return

        m_IsValid = True

    End Sub
    Private Sub ValidateDocument()

        Dim e As New CancelEventArgs(False)
        RaiseEvent DocumentValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return

        m_IsValid = True

    End Sub
    Private Sub ValidateGrant()

        Dim e As New CancelEventArgs(False)
        ' Any handler can set Cancel. With several handlers attached, one that cancels can be
        ' undone by a later handler that sets Cancel back to False.
        RaiseEvent GrantValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return

        m_IsValid = True

    End Sub
    Private Sub ValidatePhoto()

        Dim e As New CancelEventArgs(False)
        RaiseEvent PhotoValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return

        m_IsValid = True

    End Sub
    Private Sub ValidateReview()

        Dim e As New CancelEventArgs(False)
        RaiseEvent ReviewValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return

        m_IsValid = True

    End Sub
    Private Sub ValidateSuccession()

        Dim e As New CancelEventArgs(False)
        RaiseEvent SuccessionValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return

        m_IsValid = True

    End Sub
    Private Sub ValidateTarget()

        Dim e As New CancelEventArgs(False)
        RaiseEvent TargetValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return

        m_IsValid = True

    End Sub
    Private Sub ValidateWage()

        Dim e As New CancelEventArgs(False)
        ' As in every Validate method, a True result here lets SaveWage go on to the database
        ' write.
        RaiseEvent WageValidating(Me, e)
        m_IsValid = False
        If e.Cancel Then Return

        m_IsValid = True

    End Sub

#End Region


End Class
