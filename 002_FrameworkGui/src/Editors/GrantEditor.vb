' Builds one labelled editor per grant field, each implementing IEditorControl so a form can pass
' the same record to every control through Databind. The date, text and number controls bind a
' property of their inner Editor straight to a column of that record, and the IsEnrolled check box
' binds its own Checked property. GrantEmployeeID instead loads every employee on the control's
' thread and then selects the record's EmployeeID once, with no binding. Every Databind clears
' earlier bindings before doing its work.
Imports Common

Namespace Editors

  ''' <summary>
  '''Grant.DateStamp is a Datetime.
  ''' </summary>
  <Serializable()> _
  Public Class GrantDateStamp
    Inherits XPDatePickerLabel
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' The debugger steps over this method. Layout is held while the caption is set, and
    ''' ResumeLayout(False) ends the hold without forcing a layout pass right away.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      SuspendLayout()
      '
      'Label
      '
      Me.Label = "Date Stamp"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      ' Clearing first lets Databind run again on another record, because Windows Forms rejects a
      ' second binding to the same property with an ArgumentException.
      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Value", o, Database.Columns.Grant.DateStamp)

    End Sub

#End Region

  End Class

  ''' <summary>
  '''Grant.EligibilityDate is a Datetime.
  ''' </summary>
  <Serializable()> _
  Public Class GrantEligibilityDate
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
      Me.Label = "Eligibility Date"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Value", o, Database.Columns.Grant.EligibilityDate)

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' Grant.EmployeeID is a Foreign Key Field
  ''' </summary>
  <Serializable()> _
  Public Class GrantEmployeeID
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
      Me.Label = "Employee"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Selects the grant's EmployeeID in the list. Any failure, including a record that is not a
    ''' Grant, is passed on to the caller.
    ''' </summary>
    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Try

        '
        ' Employees
        '
        Me.Editor.DataBindings.Clear()

        ' The list has to be loaded before SelectedValue is set, because the value is matched
        ' against the ValueMember of the current data source. In the reverse order there would be
        ' nothing to match.
        DataBind()
        ' No binding is added, so this only sets the selection once. Choosing another employee
        ' later is not written to the Grant by this method.
        Editor.SelectedValue = DirectCast(o, Common.Business.Grant).EmployeeID

      Catch ex As Exception
        '
        ' Pass the failure on to the caller
        '
        Throw
      End Try

    End Sub

    Public Sub DataBind()
      ' Invoke runs LoadDatasource on the thread that owns the control's handle and waits for it
      ' to return, so the list is in place before Databind goes on. This needs the handle to exist
      ' already.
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

      Dim n As New Common.Business.Employee
      n.Name = "Click to add new Employee"
      ' The placeholder goes in at index 0, ahead of the real rows. If four employees come back,
      ' the list holds five items, with the real employees at indexes 1 to 4.
      o.Insert(0, n)

      ' Setting DataSource and the member names moves the selection, so the selection handler is
      ' detached for the change and attached again only once the list is complete.
      RemoveSelectionHandler()
      Editor.DataSource = o
      Editor.DisplayMember = Database.Columns.Employee.Name
      Editor.ValueMember = Database.Columns.Employee.EmployeeID
      AddSelectionHandler()

    End Sub

    ''' <summary>
    ''' A parameterless delegate that matches LoadDatasource, so that method can be handed to
    ''' Invoke.
    ''' </summary>
    Public Delegate Sub InitializeData()

#End Region

  End Class

  ''' <summary>
  '''Grant.IsEnrolled is a Boolean.
  ''' </summary>
  <Serializable()> _
  Public Class GrantIsEnrolled
    Inherits CheckBox
    Implements IEditorControl

#Region "Constructors"

    Public Sub New()
      InitializeControl()
    End Sub

#End Region

#Region "Methods"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeControl()

      ' A CheckBox has no Label, so the caption goes into its Text.
      SuspendLayout()
      '
      'Label
      '
      Me.Text = "Is Enrolled"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      ' A CheckBox has no inner Editor, so its own Checked property is bound to IsEnrolled.
      ' Clearing first avoids a duplicate binding when Databind runs again.
      Me.DataBindings.Clear()
      Me.DataBindings.Add("Checked", o, Database.Columns.Grant.IsEnrolled)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class GrantNotes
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
      Me.Label = "Notes"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Grant.Notes)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class GrantNumber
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
      Me.Label = "Number"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      Me.Editor.DataBindings.Add("Text", o, Database.Columns.Grant.Number)

    End Sub

#End Region

  End Class

  <Serializable()> _
  Public Class GrantValue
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
      Me.Label = "Value"
      ResumeLayout(False)

    End Sub

#End Region

#Region "Methods"

    Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind

      Me.Editor.DataBindings.Clear()
      ' Value is bound here rather than Text, so the amount passes through the Editor's numeric
      ' Value.
      Me.Editor.DataBindings.Add("Value", o, Database.Columns.Grant.Value)

    End Sub

#End Region

  End Class

End Namespace
