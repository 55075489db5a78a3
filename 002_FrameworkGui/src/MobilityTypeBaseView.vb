' Base view for editing one mobility type record at a time, with an optional employee saved after
' it. NotifyChange sends incoming change arguments on by their exact type. A mobility type is
' pushed into each registered editor and then announced through MobilityTypeChanged. A filter is
' kept and announced through FilterChanged. Navigation and delete query the database by the
' current record's ID and reload through the same path. Save raises the validation events, writes
' the mobility type and then the employee, and reports any failure in a message box.
Imports Common
Imports Database

Public Class MobilityTypeBaseView : Inherits BaseView

#Region "Member Variables"
    ''' <summary>
    ''' Controls that ChangeMobilityType rebinds on every record change; subclasses add to this list
    ''' through the Editors property.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    Private m_MobilityType As Common.Business.MobilityType = Nothing
    Private m_Employee As Common.Business.Employee = Nothing
    ''' <summary>
    ''' Set by ValidateMobilityType and then by ValidateEmployee. Once an employee has been checked,
    ''' it holds the employee result.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Appears in the thrown save message; subclasses fill it through Errors, and this class never
    ''' writes it.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String
#End Region

#Region "Constructors"
    Public Sub New()
        ' Starts with an empty mobility type so MoveToNext, MoveToPrevious and Delete can read an
        ' ID before any record has been loaded.
        Me.m_MobilityType = New Common.Business.MobilityType
        m_Editors = New List(Of IEditorControl)()
        InitializeClass()
    End Sub
#End Region

#Region "Properties"
    <System.ComponentModel.Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property MobilityType() As Common.Business.MobilityType
        Get
            Return Me.m_MobilityType
        End Get
        Set(ByVal value As Common.Business.MobilityType)
            Me.m_MobilityType = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Employee() As Common.Business.Employee
        Get
            Return Me.m_Employee
        End Get
        Set(ByVal value As Common.Business.Employee)
            Me.m_Employee = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property IsValid() As Boolean
        Get
            Return Me.m_IsValid
        End Get
        Set(ByVal value As Boolean)
            Me.m_IsValid = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Filter() As String
        Get
            Return Me.m_Filter
        End Get
        Set(ByVal value As String)
            Me.m_Filter = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Errors() As String
        Get
            Return Me.m_Errors
        End Get
        Set(ByVal value As String)
            Me.m_Errors = value
        End Set
    End Property
#End Region

#Region "Events"
    Protected Event MobilityTypeChanged As MobilityTypeEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    ''' <summary>
    ''' A handler that sets Cancel stops the save; with no handler, validation passes.
    ''' </summary>
    Protected Event MobilityTypeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event EmployeeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
#End Region

#Region "Base Implementation"

    Public Delegate Sub TaskDelegate()

    ''' <summary>
    ''' Does nothing here; an overridable hook for subclasses.
    ''' </summary>
    Public Overridable Sub InitializeView()
    End Sub

#Region "On Change MobilityType"
    Private Sub ChangeMobilityType(ByVal sender As Object, ByVal e As MobilityTypeEventArgs)
        Me.m_MobilityType = e.MobilityType
        ' The per-editor Try keeps one editor's binding error from skipping the rest or the
        ' MobilityTypeChanged event.
        For Each editor As IEditorControl In Me.m_Editors
            Try
                editor.Databind(Me.m_MobilityType)
            Catch ex As Exception
            End Try
        Next
        ' Comes after binding, so listeners find the editors already updated.
        RaiseEvent MobilityTypeChanged(sender, e)
    End Sub
#End Region

#Region "On Change Employee"
    Private Sub ChangeEmployee(ByVal sender As Object, ByVal e As EmployeeEventArgs)
        Me.m_Employee = e.Employee
    End Sub
#End Region

#Region " On Change Filter"
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        ' Kept before the event is raised, so handlers reading Filter get the new value.
        Me.m_Filter = CType(e.Filter, String)
        RaiseEvent FilterChanged(sender, e)
    End Sub
#End Region

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' The Is test compares exact runtime types, so derived argument types, and any type other
        ' than these two, are dropped without action.
        If e.ObjectEventArgs.GetType Is GetType(Common.MobilityTypeEventArgs) Then
            ChangeMobilityType(sender, CType(e.ObjectEventArgs, MobilityTypeEventArgs))
        ElseIf e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        End If
    End Sub

    Public Overrides Sub [Delete]()
        If Me.MobilityType Is Nothing Then Return

        'ask if to delete
        If ConfirmDelete() = DialogResult.Yes Then
            Dim facade As New Database.MobilityTypeFacade
            ' MobilityType keeps the deleted ID afterwards, so the next call looks above it:
            ' removing ID 12 searches for IDs greater than 12.
            facade.DeleteMobilityType(Me.MobilityType.MobilityTypeID)

            MoveToNext()
        End If
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this mobilitytype from the database.  " & Environment.NewLine & "Are you sure that you want to do this?"
        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
    End Function

    Public Overrides Sub MoveToNext()
        'requery for the next one
        Dim facade As New Database.MobilityTypeFacade
        ' Without an ORDER BY, the row returned first among the higher IDs is whatever the facade
        ' and database yield first.
        Dim where As String = Database.Columns.MobilityType.MobilityTypeIDColumn & ">" & Me.MobilityType.MobilityTypeID.ToString
        Dim result As Common.Business.MobilityType = Nothing
        ' An empty list, when indexing row 0, is caught. The screen then shows a new blank
        ' mobility type; any other failure is shown and the record kept.
        Try
            result = facade.GetMobilityTypeListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show MobilityType", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        If result Is Nothing Then
            result = New Common.Business.MobilityType
        End If
        ' A Nothing sender marks the change as coming from the view itself; it still rebinds
        ' editors and raises MobilityTypeChanged.
        ChangeMobilityType(Nothing, New MobilityTypeEventArgs(result))
    End Sub

    Public Overrides Sub MoveToPrevious()
        'requery for the previous one
        Dim facade As New Database.MobilityTypeFacade
        ' Sorting by ID in descending order makes row 0 the closest lower ID. At ID 12 with rows
        ' 3, 8 and 15, rows 8 and 3 remain, and row 0 is 8.
        Dim where As String = Database.Columns.MobilityType.MobilityTypeIDColumn & "<" & Me.MobilityType.MobilityTypeID.ToString & " ORDER BY " & Database.Columns.MobilityType.MobilityTypeIDColumn & " DESC"
        Dim result As Common.Business.MobilityType = Nothing
        ' This single catch takes every failure, including an empty list, so any problem silently
        ' leads to a blank mobility type.
        Try
            result = facade.GetMobilityTypeListWhere(where)(0)
        Catch ex As Exception

        End Try
        If result Is Nothing Then
            result = New Common.Business.MobilityType
        End If
        ChangeMobilityType(Nothing, New MobilityTypeEventArgs(result))
    End Sub

    Public Overrides Sub Save()
        Try
            ' Exceptions from validation or the database stop here and are shown to the user
            ' instead of being rethrown.
            SaveMobilityType()
        Catch exc As System.Exception
            MessageBox.Show(exc.Message, "Show MobilityType", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SaveMobilityType()
        If Me.m_MobilityType Is Nothing Then
            Return
        Else
            ValidateMobilityType()
            If Not Me.m_IsValid Then
                ' A fixed headline is followed on the next line by the text in m_Errors.
                Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
            End If
            Dim facade As New Database.MobilityTypeFacade()
            ' A positive ID means the row exists and is updated. Zero or below leads to an insert,
            ' and the returned ID is kept so a later save becomes an update.
            If (Me.m_MobilityType.MobilityTypeID > 0) Then
                facade.UpdateMobilityType(Me.m_MobilityType)
            Else
                Me.m_MobilityType.MobilityTypeID = facade.InsertMobilityType(Me.m_MobilityType)
            End If

            ' The employee is saved only after the mobility type has passed validation and been
            ' written.
            Me.SaveEmployee()
        End If
    End Sub
    Private Sub SaveEmployee()
        ' When no employee is attached, the save ends with the mobility type.
        If Me.m_Employee Is Nothing Then
            Return
        Else
            ValidateEmployee()
            If Not Me.m_IsValid Then
                Throw New Exception("An error occured while attempting to save information!" & Environment.NewLine & Me.m_Errors)
            End If
            Dim facade As New Database.EmployeeFacade()
            If (Me.m_Employee.EmployeeID > 0) Then
                facade.UpdateEmployee(Me.m_Employee)
            Else
                Me.m_Employee.EmployeeID = facade.InsertEmployee(Me.m_Employee)
            End If
        End If
    End Sub

    Private Sub ValidateMobilityType()
        ' Cancel begins as False, so validation fails only when some handler explicitly sets it.
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent MobilityTypeValidating(Me, e)
        If e.Cancel Then
            Me.m_IsValid = False
            Return
        End If
        Me.m_IsValid = True
    End Sub
    Private Sub ValidateEmployee()
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent EmployeeValidating(Me, e)
        If e.Cancel Then
            Me.m_IsValid = False
            Return
        End If
        Me.m_IsValid = True
    End Sub
#End Region

End Class
