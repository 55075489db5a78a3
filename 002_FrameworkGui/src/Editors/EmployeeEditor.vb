Imports Common

Namespace Editors

  ''' <summary>
  ''' Employee.PositionID is a Foreign Key Field
  ''' </summary>
  <Serializable()> _
  Public Class EmployeePositionID
    Inherits XPComboLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeControl()

      ' Layout is held while the label is set; ResumeLayout(False) resumes it without forcing an
      ' immediate layout pass.
      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Position"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Selects the employee's PositionID in the list. Every failure here is passed on to the
    ''' caller, so it learns that the field was left unset. That includes a record that is not an
    ''' Employee, a null record, or a database error.
    ''' </summary>
    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Try

        '
        ' Positions
        '
        Me.Editor.DataBindings.Clear()

        ' The list must be loaded before SelectedValue is set, because a value has nothing to
        ' match until the items exist. An exception thrown inside LoadDatasource comes back
        ' through Invoke and lands in the catch below.
        DataBind()
        ' This is a one-off assignment, not a binding, so a choice made in the list is not written
        ' back to the record here. The cast throws for any other record type, and a null record
        ' fails on the property read. Both happen after the list has already been loaded.
        Editor.SelectedValue = DirectCast(o, Common.Business.Employee).PositionID

      Catch ex As Exception
        Throw
      End Try

    End Sub

    ''' <summary>
    ''' Runs LoadDatasource on the thread that owns the control. Invoke needs the control's window
    ''' handle to exist. Called from outside Databind, nothing catches that failure.
    ''' </summary>
    Public Sub DataBind()
      Me.Invoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    ''' <summary>
    ''' Queries every position afresh on each call. With none on file, the list holds only the
    ''' add-new entry.
    ''' </summary>
    Private Sub LoadDatasource()
      Dim factory As New Database.PositionFacade
      Dim o As List(Of Common.Business.Position) = factory.GetAllPositions

      '
      ' Allow a new position item to be added and
      ' add the Start New Position option to datasource
      '
      Me.AllowAddNewItem = True

      ' The add-new entry is a new Position with only its name set, so its PositionID is whatever
      ' a fresh instance holds. At index 0 it is the first row shown.
      Dim n As New Common.Business.Position
      n.Name = "Click to add new Position"
      o.Insert(0, n)

      ' The selection handler is detached while the data source and members are replaced, because
      ' those assignments move the selection. It is reattached once the list is complete.
      RemoveSelectionHandler()
      Editor.DataSource = o
      Editor.DisplayMember = Database.Columns.Position.Name
      Editor.ValueMember = Database.Columns.Position.PositionID
      AddSelectionHandler()

    End Sub

    ''' <summary>
    ''' Parameterless to match LoadDatasource, which Invoke calls through it.
    ''' </summary>
    Public Delegate Sub InitializeData()

#End Region

  End Class

  ''' <summary>
  ''' Employee.ReferenceID is a Foreign Key Field
  ''' </summary>
  <Serializable()> _
  Public Class EmployeeReferenceID
    Inherits XPComboLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Reference"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Try

        '
        ' References
        '
        Me.Editor.DataBindings.Clear()

        ' Same order as the position list: load the references first, then select ReferenceID. Any
        ' failure is passed on to the caller.
        DataBind()
        ' Not written back to the record. A wrong record type or a null record ends in the catch.
        Editor.SelectedValue = DirectCast(o, Common.Business.Employee).ReferenceID

      Catch ex As Exception
        Throw
      End Try

    End Sub

    Public Sub DataBind()
      Me.Invoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()
      Dim factory As New Database.ReferenceFacade
      Dim o As List(Of Common.Business.Reference) = factory.GetAllReferences

      '
      ' Allow a new reference item to be added and
      ' add the Start New Reference option to datasource
      '
      Me.AllowAddNewItem = True

      ' Add-new entry at index 0; only its name is set.
      Dim n As New Common.Business.Reference
      n.Name = "Click to add new Reference"
      o.Insert(0, n)

      ' The handler stays off while the list and its members change, so the swap does not trigger
      ' it.
      RemoveSelectionHandler()
      Editor.DataSource = o
      Editor.DisplayMember = Database.Columns.Reference.Name
      Editor.ValueMember = Database.Columns.Reference.ReferenceID
      AddSelectionHandler()

    End Sub

    Public Delegate Sub InitializeData()

#End Region

  End Class

  <Serializable()> _
  Public Class EmployeeReviewDate
    Inherits XPDatePickerLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Review Date"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Clear comes first because adding a second binding to the Editor's Value property throws.
    ''' Without it, a later Databind for another record would fail. The binding is two-way and
    ''' updates ReviewDate when the picker validates.
    ''' </summary>
    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Value", o, Database.Columns.Employee.ReviewDate)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class EmployeeSalary
    Inherits XPNumericLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Salary"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      ' Replaces any binding from an earlier record, then ties Salary to the numeric box's Value
      ' in both directions.
      Me.Editor.DataBindings.Add("Value", o, Database.Columns.Employee.Salary)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class EmployeeSeparationDate
    Inherits XPDatePickerLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Separation Date"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      ' SeparationDate is bound to the picker's Value after the earlier binding is removed.
      Me.Editor.DataBindings.Add("Value", o, Database.Columns.Employee.SeparationDate)

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' Employee.StatusID is a Foreign Key Field
  ''' </summary>
  <Serializable()> _
  Public Class EmployeeStatusID
    Inherits XPComboLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Status"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Try

        '
        ' Statuses
        '
        Me.Editor.DataBindings.Clear()

        ' Statuses are loaded before StatusID is selected; failures are passed on to the caller.
        DataBind()
        Editor.SelectedValue = DirectCast(o, Common.Business.Employee).StatusID

      Catch ex As Exception
        Throw
      End Try

    End Sub

    Public Sub DataBind()
      Me.Invoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()
      Dim factory As New Database.StatusFacade
      Dim o As List(Of Common.Business.Status) = factory.GetAllStatuses

      '
      ' Allow a new status item to be added and
      ' add the Start New Status option to datasource
      '
      Me.AllowAddNewItem = True

      ' Add-new entry at index 0, ahead of every status from the database.
      Dim n As New Common.Business.Status
      n.Name = "Click to add new Status"
      o.Insert(0, n)

      ' Handler off during the list swap, back on once members are set.
      RemoveSelectionHandler()
      Editor.DataSource = o
      Editor.DisplayMember = Database.Columns.Status.Name
      Editor.ValueMember = Database.Columns.Status.StatusID
      AddSelectionHandler()

    End Sub

    Public Delegate Sub InitializeData()

#End Region

  End Class

  ''' <summary>
  ''' Employee.SupervisorEmployeeID is a Foreign Key Field
  ''' </summary>
  <Serializable()> _
  Public Class EmployeeSupervisorEmployeeID
    Inherits XPComboLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Supervisor Employee"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Try

        '
        ' Employees
        '
        Me.Editor.DataBindings.Clear()

        ' SupervisorEmployeeID is matched against the EmployeeID of every employee on file, the
        ' edited employee included.
        DataBind()
        Editor.SelectedValue = DirectCast(o, Common.Business.Employee).SupervisorEmployeeID

      Catch ex As Exception
        Throw
      End Try

    End Sub

    Public Sub DataBind()
      Me.Invoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()
      Dim factory As New Database.EmployeeFacade
      Dim o As List(Of Common.Business.Employee) = factory.GetAllEmployees

      '
      ' Allow a new employee item to be added and
      ' add the Start New Employee option to datasource
      '
      Me.AllowAddNewItem = True

      ' Add-new entry at index 0; only its name is set.
      Dim n As New Common.Business.Employee
      n.Name = "Click to add new Employee"
      o.Insert(0, n)

      RemoveSelectionHandler()
      Editor.DataSource = o
      Editor.DisplayMember = Database.Columns.Employee.Name
      Editor.ValueMember = Database.Columns.Employee.EmployeeID
      AddSelectionHandler()

    End Sub

    Public Delegate Sub InitializeData()

#End Region

  End Class

  <Serializable()> _
  Public Class EmployeeTaxNumber
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Tax Number"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      ' TaxNumber is bound two-way to the text box after the old binding is cleared.
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Employee.TaxNumber)

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' Employee.VeteranTypeID is a Foreign Key Field
  ''' </summary>
  <Serializable()> _
  Public Class EmployeeVeteranTypeID
    Inherits XPComboLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Veteran Type"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Try

        '
        ' VeteranTypes
        '
        Me.Editor.DataBindings.Clear()

        ' Veteran types are loaded before VeteranTypeID is selected; failures are passed on to the caller.
        DataBind()
        Editor.SelectedValue = DirectCast(o, Common.Business.Employee).VeteranTypeID

      Catch ex As Exception
        Throw
      End Try

    End Sub

    Public Sub DataBind()
      Me.Invoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()
      Dim factory As New Database.VeteranTypeFacade
      Dim o As List(Of Common.Business.VeteranType) = factory.GetAllVeteranTypes

      '
      ' Allow a new veteranType item to be added and
      ' add the Start New VeteranType option to datasource
      '
      Me.AllowAddNewItem = True

      ' Add-new entry at index 0; only its name is set.
      Dim n As New Common.Business.VeteranType
      n.Name = "Click to add new VeteranType"
      o.Insert(0, n)

      RemoveSelectionHandler()
      Editor.DataSource = o
      Editor.DisplayMember = Database.Columns.VeteranType.Name
      Editor.ValueMember = Database.Columns.VeteranType.VeteranTypeID
      AddSelectionHandler()

    End Sub

    Public Delegate Sub InitializeData()

#End Region

  End Class

  ''' <summary>
  ''' Employee.W4StatusID is a Foreign Key Field
  ''' </summary>
  <Serializable()> _
  Public Class EmployeeW4StatusID
    Inherits XPComboLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "W4 Status"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Try

        '
        ' Employees
        '
        Me.Editor.DataBindings.Clear()

        ' The list is loaded before W4StatusID is selected; failures are passed on to the caller.
        DataBind()
        Editor.SelectedValue = DirectCast(o, Common.Business.Employee).W4StatusID

      Catch ex As Exception
        Throw
      End Try

    End Sub

    Public Sub DataBind()
      Me.Invoke(New InitializeData(AddressOf LoadDatasource))
    End Sub

    Private Sub LoadDatasource()
      Dim factory As New Database.StatusFacade
      Dim o As List(Of Common.Business.Status) = factory.GetAllStatuses

      '
      ' Allow a new status item to be added and
      ' add the Start New Status option to datasource
      '
      Me.AllowAddNewItem = True

      Dim n As New Common.Business.Status
      n.Name = "Click to add new Status"
      o.Insert(0, n)

      ' Handler off during the list swap, back on once members are set.
      RemoveSelectionHandler()
      Editor.DataSource = o
      Editor.DisplayMember = Database.Columns.Status.Name
      Editor.ValueMember = Database.Columns.Status.StatusID
      AddSelectionHandler()

    End Sub

    Public Delegate Sub InitializeData()

#End Region

  End Class

  <Serializable()> _
  Public Class EmployeeZipCode
    Inherits XPTextBoxLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Zip Code"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      ' ZipCode is bound two-way to the text box after the old binding is cleared.
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Employee.ZipCode)

    End Sub

#End Region

  End Class

End Namespace
