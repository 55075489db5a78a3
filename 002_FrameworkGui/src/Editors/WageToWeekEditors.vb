' Defines labelled editor controls for wage, wage type, weekday and week fields, each a thin
' subclass of an XP labelled control that implements IEditorControl. The constructor sets the
' caption, and Databind attaches the inner Editor's Value or Text property to one named column on
' the object passed in. A view can therefore move all its editors to a new record by calling
' Databind on each one. WageWageTypeID works differently: it fills its combo with every stored
' wage type plus a placeholder entry first, and selects by WageTypeID instead of binding.
Imports Common.Business
Imports Common

Namespace Editors
#Region "AccountView Lookup Controls"
    <Serializable()> _
    Public Class WageOther
        Inherits XPNumericLabel
        Implements IEditorControl

        Public Sub New()
            ' MyBase.New runs before InitializeControl, so the base control's own setup is
            ' complete when the caption is assigned.
            MyBase.new()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' DebuggerStepThrough makes the debugger step over this setup instead of into it.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            ' Layout is suspended while the caption is set, and ResumeLayout(False) then skips an
            ' immediate layout pass.
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "Other"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Clearing first is required because WinForms rejects a second binding to the same
            ' Value property, so rebinding to a new record without Clear would throw.
            Editor.DataBindings.Clear()
            ' With default WinForms binding, edits in the numeric box are written back to the
            ' bound object's Other property when the control validates.
            Editor.DataBindings.Add("Value", o, Database.Columns.Wage.Other)
        End Sub
    End Class

    <Serializable()> _
    Public Class WageOvertimeRate
        Inherits XPNumericLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "Overtime Rate"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            ' Uses the same clear-then-bind pattern, with the OvertimeRate column as the data
            ' member.
            Editor.DataBindings.Add("Value", o, Database.Columns.Wage.OvertimeRate)
        End Sub
    End Class

    <Serializable()> _
    Public Class WageSocialSecurity
        Inherits XPNumericLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "Social Security"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            ' Numeric editors bind Value rather than Text, so the column is read and written as a
            ' number.
            Editor.DataBindings.Add("Value", o, Database.Columns.Wage.SocialSecurity)
        End Sub
    End Class

    <Serializable()> _
    Public Class WageState
        Inherits XPNumericLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "State"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Value", o, Database.Columns.Wage.State)
        End Sub
    End Class

    <Serializable()> _
    Public Class WageTaxStatus
        Inherits XPNumericLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "Tax Status"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Value", o, Database.Columns.Wage.TaxStatus)
        End Sub
    End Class

    <Serializable()> _
    Public Class WageTypeDescription
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "Description"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            ' Text editors bind Text, and this one uses a WageType column rather than a Wage
            ' column, so the object passed in should be a wage type record.
            Editor.DataBindings.Add("Text", o, Database.Columns.WageType.Description)
        End Sub
    End Class

    <Serializable()> _
    Public Class WageTypeName
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            ' Binds the WageType Name column, the same column the WageWageTypeID combo uses as its
            ' display text.
            Editor.DataBindings.Add("Text", o, Database.Columns.WageType.Name)
        End Sub
    End Class

    <Serializable()> _
    Public Class WageValue
        Inherits XPNumericLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "Value"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            Editor.DataBindings.Add("Value", o, Database.Columns.Wage.Value)
        End Sub
    End Class

    <Serializable()> _
    Public Class WageWageTypeID
        Inherits XPComboLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "Wage Type"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Any failure is swallowed and leaves the selection unchanged. This includes a payload
            ' that is not a Wage and an Invoke on a control with no window handle yet.
            Try
                Editor.DataBindings.Clear()
                ' The list is reloaded on every bind, so wage types added since the last bind
                ' appear before the selection is made.
                DataBind()
                ' Selection is by value: a wage with WageTypeID 4 selects the list entry whose
                ' WageTypeID is 4, because ValueMember names that column.
                Editor.SelectedValue = CType(o, Common.Business.Wage).WageTypeID
            Catch ex As Exception
            End Try
        End Sub

        Public Sub DataBind()
            ' Invoke runs LoadDatasource synchronously on the thread that owns the control's
            ' handle, so the combo is touched only on that thread even when Databind is called
            ' from another one.
            Me.Invoke(New InitializeData(AddressOf LoadDatasource))
        End Sub

        Private Sub LoadDatasource()
            Dim WageTypeFacade As New Database.WageTypeFacade
            Dim WageTypeCollection As List(Of Common.Business.WageType) = WageTypeFacade.GetAllWageTypes
            ' Paired with the placeholder inserted at index 0 below, whose caption invites the
            ' user to add a wage type.
            AllowAddNewItem = True
            Dim item As New Common.Business.WageType
            item.Name = "Click to add new WageType"
            ' The placeholder goes into the fetched list itself at index 0, so it is shown first
            ' and every real wage type moves down one position.
            WageTypeCollection.Insert(0, item)
            ' The selection handler is detached while DataSource, DisplayMember and ValueMember
            ' change, because setting them moves the selection and would fire it for intermediate
            ' states; it is reattached at the end.
            RemoveSelectionHandler()
            Editor.DataSource = WageTypeCollection
            ' DisplayMember and ValueMember name WageType properties, so the list shows each Name
            ' and reports its WageTypeID as SelectedValue.
            Editor.DisplayMember = Database.Columns.WageType.Name
            Editor.ValueMember = Database.Columns.WageType.WageTypeID
            AddSelectionHandler()
        End Sub

        ''' <summary>
        ''' Parameterless delegate matching LoadDatasource, which lets DataBind pass that method to
        ''' Invoke.
        ''' </summary>
        Public Delegate Sub InitializeData()
    End Class
#End Region

    <Serializable()> _
    Public Class WeekDayName
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            ' Binds the WeekDay Name column; like the other text editors, it writes back through
            ' Text.
            Editor.DataBindings.Add("Text", o, Database.Columns.WeekDay.Name)
        End Sub
    End Class

    <Serializable()> _
    Public Class WeekEndDate
        Inherits XPDatePickerLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "End Date"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            ' Date editors bind Value, like the numeric ones, here to the Week EndDate column.
            Editor.DataBindings.Add("Value", o, Database.Columns.Week.EndDate)
        End Sub
    End Class

    <Serializable()> _
    Public Class WeekName
        Inherits XPTextBoxLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "Name"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            ' Binds the Week Name column through Text; it shares the "Name" caption with
            ' WeekDayName and WageTypeName, but the column comes from a different table.
            Editor.DataBindings.Add("Text", o, Database.Columns.Week.Name)
        End Sub
    End Class

    <Serializable()> _
    Public Class WeekStartDate
        Inherits XPDatePickerLabel
        Implements IEditorControl

        Public Sub New()
            MyBase.new()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeControl()
            Me.SuspendLayout()
            '
            'control properties
            '
            Me.Label = "Start Date"
            Me.ResumeLayout(False)
        End Sub

        Public Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Editor.DataBindings.Clear()
            ' Binds the Week StartDate column; StartDate and EndDate are separate editors, so the
            ' code here does not check that one comes before the other.
            Editor.DataBindings.Add("Value", o, Database.Columns.Week.StartDate)
        End Sub
    End Class
End Namespace
