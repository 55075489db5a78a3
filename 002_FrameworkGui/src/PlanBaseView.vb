' Shows one plan record at a time, binds it into registered editor controls, and lets the user
' step through, save and delete plans by ID, with an optional employee saved alongside.
' NotifyChange routes plan changes to ChangePlan and filter changes to ChangeFilter. ChangePlan is
' also where both navigation methods end, so editors are rebound and PlanChanged is raised in one
' place. Save writes the plan first and then the employee, each only after its validating event
' has had a chance to veto. Both steps share the m_IsValid flag.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class PlanBaseView
        Inherits BaseView
#Region " Fields "
        ''' <summary>
        ''' Filled by derived views through Editors; every editor in it is rebound whenever
        ''' ChangePlan runs.
        ''' </summary>
        Private m_Editors As List(Of IEditorControl)
        ''' <summary>
        ''' Starts as a blank Plan from the constructor, so navigation and Save have a record to
        ''' read before any change notification arrives.
        ''' </summary>
        Private m_Plan As Common.Business.Plan = Nothing
        ''' <summary>
        ''' Stays Nothing unless a derived view sets Employee or ChangeEmployee runs; while Nothing,
        ''' SaveEmployee returns at once and only the plan is saved.
        ''' </summary>
        Private m_Employee As Common.Business.Employee = Nothing
        ''' <summary>
        ''' Shared by ValidatePlan and ValidateEmployee; each overwrites it, so after a save it
        ''' reflects whichever validation ran last.
        ''' </summary>
        Private m_IsValid As Boolean
        Private m_Errors As String
        Private m_Filter As String
#End Region

#Region " Properties "
        <Browsable(False)> _
        Protected ReadOnly Property Editors() As List(Of IEditorControl)
            Get
                Return m_Editors
            End Get
        End Property
        <Browsable(False)> _
        Protected Property Plan() As Common.Business.Plan
            Get
                Return m_Plan
            End Get
            Set(ByVal value As Common.Business.Plan)
                m_Plan = value
            End Set
        End Property
        <Browsable(False)> _
        Protected Property Employee() As Common.Business.Employee
            Get
                Return m_Employee
            End Get
            Set(ByVal value As Common.Business.Employee)
                m_Employee = value
            End Set
        End Property
        <Browsable(False)> _
        Public Property IsValid() As Boolean
            Get
                Return m_IsValid
            End Get
            Set(ByVal value As Boolean)
                m_IsValid = value
            End Set
        End Property
        <Browsable(False)> _
        Protected Property Filter() As String
            Get
                Return m_Filter
            End Get
            Set(ByVal value As String)
                m_Filter = value
            End Set
        End Property
        <Browsable(False)> _
        Protected Property Errors() As String
            Get
                Return m_Errors
            End Get
            Set(ByVal value As String)
                m_Errors = value
            End Set
        End Property

#End Region
#Region " Events "
        Public Delegate Sub TaskDelegate()

        Protected Event PlanChanged As Common.PlanEventHandler
        Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

        ''' <summary>
        ''' A handler sets Cancel to True to stop the save before anything is written.
        ''' </summary>
        Protected Event PlanValidating As EventHandler(Of CancelEventArgs)
        ''' <summary>
        ''' A handler sets Cancel to True to stop the employee save; by then the plan has already
        ''' been inserted or updated.
        ''' </summary>
        Protected Event EmployeeValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region " Constructors "
    Public Sub New()
        MyBase.New()
        Me.m_Plan = New Common.Business.Plan
        m_Editors = New List(Of IEditorControl)()
        Me.InitializeClass()
    End Sub
#End Region
#Region " Default Initializers "
    Public Overridable Sub InitializeView()
    End Sub
#End Region
#Region " Notify Change "
    ''' <summary>
    ''' Replaces the current plan, rebinds each editor to it and only then raises PlanChanged with
    ''' the original sender, so subscribers see editors already showing the new record.
    ''' </summary>
    Private Sub ChangePlan(ByVal sender As Object, ByVal e As Common.PlanEventArgs)
        Me.m_Plan = e.Plan

        For Each ctl As IEditorControl In Me.m_Editors
            ' An editor that throws while binding is skipped, so the remaining editors and the
            ' PlanChanged event still run.
            Try
                ctl.Databind(Me.m_Plan)
            Catch ex As Exception

            End Try
        Next

        RaiseEvent PlanChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Replaces the current employee only; unlike ChangePlan it rebinds no editors and raises no
    ''' event.
    ''' </summary>
    Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As Common.EmployeeEventArgs)
        Me.m_Employee = e.Employee
    End Sub
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = CStr(e.Filter)

        RaiseEvent FilterChanged(sender, e)
    End Sub
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Compares exact runtime types, so derived argument classes and EmployeeEventArgs match
        ' neither branch and are ignored.
        If e.ObjectEventArgs.GetType() Is GetType(Common.PlanEventArgs) Then
            ChangePlan(sender, e.ObjectEventArgs)
        ElseIf e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, e.ObjectEventArgs)
        End If
    End Sub

#End Region
#Region " Delete "
    Public Overrides Sub Delete()
        If Me.Plan Is Nothing Then Return
        If Me.ConfirmDelete() <> DialogResult.Yes Then Return

        Dim facade As New Database.PlanFacade
        facade.DeletePlan(Me.Plan.PlanID)
        ' Me.Plan still holds the deleted plan's ID, so this moves to the first plan found with a
        ' higher ID.
        MoveToNext()
    End Sub
    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this plan from the database.  " + _
                            Environment.NewLine + "Are you sure that you want to do this?"
        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function
#End Region
#Region " Navigate Database "
    Public Overrides Sub MoveToNext()
        Dim facade As New Database.PlanFacade()
        ' For a current PlanID of 12 the filter becomes the ID column name followed by >12, and
        ' the first returned row is taken.
        Dim Where As String = Database.Columns.Plan.PlanIDColumn + ">" + Me.Plan.PlanID.ToString
        Dim p As Common.Business.Plan = Nothing

        Try
            p = facade.GetPlanListWhere(Where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Plan", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If p Is Nothing Then p = New Common.Business.Plan()

        ChangePlan(Nothing, New Common.PlanEventArgs(p))
    End Sub
    Public Overrides Sub MoveToPrevious()
        Dim facade As New Database.PlanFacade()
        ' Sorting by ID descending makes item 0 the nearest lower ID, e.g. 10 when the current ID
        ' is 12 and rows 4 and 10 exist.
        Dim Where As String = Database.Columns.Plan.PlanIDColumn + "<" + Me.Plan.PlanID.ToString & " ORDER BY " & Database.Columns.Plan.PlanIDColumn & " DESC"
        Dim p As Common.Business.Plan = Nothing

        Try
            ' Every exception here, including an empty result, is swallowed, so a failed lookup
            ' shows a blank Plan without a message.
            p = facade.GetPlanListWhere(Where)(0)
        Catch ex As Exception
        End Try

        If p Is Nothing Then p = New Common.Business.Plan()

        ChangePlan(Nothing, New Common.PlanEventArgs(p))
    End Sub
#End Region
#Region " Save "
    Public Overrides Sub Save()
        Try
            SavePlan()
        Catch ex As Exception
            ' Validation failures and database errors from both SavePlan and SaveEmployee end up
            ' here as one message box.
            MessageBox.Show(ex.Message, "Show Plan", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub SavePlan()

        If Me.m_Plan Is Nothing Then Return

        ValidatePlan()
        If Not Me.m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" _
                                + Environment.NewLine + Me.m_Errors)
        End If

        Dim facade As New Database.PlanFacade
        ' An ID above zero means the plan already exists; otherwise the ID returned by InsertPlan
        ' is stored so a later Save updates instead of inserting again.
        If Me.m_Plan.PlanID > 0 Then
            facade.UpdatePlan(Me.m_Plan)
        Else
            Me.m_Plan.PlanID = facade.InsertPlan(Me.m_Plan)

        End If
        ' Runs only after the plan is written, so a rejected or failing employee save reports an
        ' error while the plan change stays in the database.
        SaveEmployee()
    End Sub
    Private Sub SaveEmployee()
        If Me.m_Employee Is Nothing Then Return

        ' Overwrites the m_IsValid result left by ValidatePlan, so the check below depends on the
        ' employee validation alone.
        ValidateEmployee()
        If Not Me.m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" _
                                + Environment.NewLine + Me.m_Errors)
        End If

        Dim facade As New Database.EmployeeFacade
        ' Same rule as for the plan: an ID above zero updates, otherwise the new ID from
        ' InsertEmployee is kept on the employee.
        If Me.m_Employee.EmployeeID > 0 Then
            facade.UpdateEmployee(Me.m_Employee)
        Else
            Me.m_Employee.EmployeeID = facade.InsertEmployee(Me.m_Employee)

        End If
    End Sub
#End Region
#Region " Validate Plan "
    Private Sub ValidatePlan()

        ' Raise the event to give ViewPresenter the 
        ' opportunity to validate the plan
        ' additional items
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent PlanValidating(Me, e)
        ' Cancelling returns with m_IsValid False, so the save stops.
        Me.m_IsValid = False
        If e.Cancel Then Return

        ' If we get here, the plan is valid
        Me.m_IsValid = True
    End Sub
    Private Sub ValidateEmployee()

        ' Raise the event to give ViewPresenter the 
        ' opportunity to validate the employee
        ' additional items
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent EmployeeValidating(Me, e)
        ' Cancelling returns with m_IsValid False, whatever the plan validation
        ' left.
        Me.m_IsValid = False
        If e.Cancel Then Return

        ' If we get here, the employee is valid
        Me.m_IsValid = True
    End Sub
#End Region


End Class
