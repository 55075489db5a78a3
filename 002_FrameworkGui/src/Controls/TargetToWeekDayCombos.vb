' Labelled combo boxes for picking a Target, User, VeteranType, WageType, Week or WeekDay, each
' built the same way on Common.XPComboLabel. Two separate calls do the work. Databind(o) binds the
' inner editor's SelectedValue two-way to the ID property of the object being edited. The
' parameterless DataBind() queues LoadDatasource onto the control's UI thread, which fetches every
' row through the matching Database facade, puts an add-new placeholder at index 0 and installs
' the list as the editor's data source. The base control's selection handler is detached while the
' list is swapped and reattached afterwards.
Namespace Controls

    #Region " TargetCombo "

    ''' <summary>
    ''' Binds to Target rows. The other classes here differ only in entity type, facade, label and
    ''' placeholder text, so a change to one usually needs repeating in all six.
    ''' </summary>
    <Serializable()> Public Class TargetCombo : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        ''' <summary>
        ''' Sets the caption shown beside the combo. ResumeLayout(False) lifts the suspension
        ''' without forcing an immediate layout pass, leaving that to the next normal layout.
        ''' </summary>
        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Target"
            Me.ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' Binds only the selection, not the item list. The property named by
        ''' Database.Columns.Target.TargetID on o is pushed into SelectedValue, and is written back
        ''' when the user picks another item.
        ''' </summary>
        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            ' Clearing first lets Databind be called again for a different object, because
            ' WinForms rejects a second binding to the same SelectedValue property.
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("SelectedValue", o, Database.Columns.Target.TargetID)
        End Sub

        Public Overloads Sub DataBind()
            ' BeginInvoke only queues LoadDatasource on the thread that owns the control and
            ' returns at once, so the list is not filled yet when DataBind returns. It throws if
            ' the control's handle has not been created.
            Me.BeginInvoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        ''' <summary>
        ''' Example: three targets from GetAllTargets become four items, with the placeholder at
        ''' index 0 and the real targets at 1 to 3. An empty result leaves only the placeholder, and
        ''' a Nothing list fails at the Insert.
        ''' </summary>
        Private Overloads Sub LoadDatasource()
            Dim f As New Database.TargetFacade()
            Dim c As List(Of Common.Business.Target)
            c = f.GetAllTargets()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Target()
            n.Name = "Click to add new Target"
            ' The placeholder is a fresh Target with only Name set, so its ID is whatever the
            ' Target constructor leaves, and selecting it yields that value through ValueMember.
            c.Insert(0, n)

            ' Setting DataSource and the member names raises selection changes on the combo.
            ' Detaching the base control's handler until AddSelectionHandler below keeps those
            ' intermediate changes from reaching it.
            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            ' DisplayMember and ValueMember are property names looked up on each Target, so these
            ' Database.Columns constants must match the business class's property names.
            Editor.DisplayMember = Database.Columns.Target.Name
            Editor.ValueMember = Database.Columns.Target.TargetID

            Me.AddSelectionHandler()

        End Sub

        ''' <summary>
        ''' Parameterless delegate matching LoadDatasource, needed because Control.BeginInvoke takes
        ''' a Delegate rather than a method name.
        ''' </summary>
        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " UserCombo "

    <Serializable()> Public Class UserCombo : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "User"
            Me.ResumeLayout(False)
        End Sub

        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("SelectedValue", o, Database.Columns.User.UserID)
        End Sub

        Public Overloads Sub DataBind()
            Me.BeginInvoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            Dim f As New Database.UserFacade()
            Dim c As List(Of Common.Business.User)
            c = f.GetAllUsers()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.User()
            n.Name = "Click to add new User"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.User.Name
            Editor.ValueMember = Database.Columns.User.UserID

            Me.AddSelectionHandler()

        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " VeteranTypeCombo "

    <Serializable()> Public Class VeteranTypeCombo : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "VeteranType"
            Me.ResumeLayout(False)
        End Sub

        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("SelectedValue", o, Database.Columns.VeteranType.VeteranTypeID)
        End Sub

        Public Overloads Sub DataBind()
            Me.BeginInvoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            Dim f As New Database.VeteranTypeFacade()
            Dim c As List(Of Common.Business.VeteranType)
            c = f.GetAllVeteranTypes()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.VeteranType()
            n.Name = "Click to add new VeteranType"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.VeteranType.Name
            Editor.ValueMember = Database.Columns.VeteranType.VeteranTypeID

            Me.AddSelectionHandler()

        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " WageTypeCombo "

    <Serializable()> Public Class WageTypeCombo : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "WageType"
            Me.ResumeLayout(False)
        End Sub

        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("SelectedValue", o, Database.Columns.WageType.WageTypeID)
        End Sub

        Public Overloads Sub DataBind()
            Me.BeginInvoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            Dim f As New Database.WageTypeFacade()
            Dim c As List(Of Common.Business.WageType)
            c = f.GetAllWageTypes()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.WageType()
            n.Name = "Click to add new WageType"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.WageType.Name
            Editor.ValueMember = Database.Columns.WageType.WageTypeID

            Me.AddSelectionHandler()

        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " WeekCombo "

    ''' <summary>
    ''' Binds Week rows by WeekID. Like the other combos here, it needs both Databind(o) and
    ''' DataBind() to have a bound selection and a filled list.
    ''' </summary>
    <Serializable()> Public Class WeekCombo : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "Week"
            Me.ResumeLayout(False)
        End Sub

        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("SelectedValue", o, Database.Columns.Week.WeekID)
        End Sub

        Public Overloads Sub DataBind()
            Me.BeginInvoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            Dim f As New Database.WeekFacade()
            Dim c As List(Of Common.Business.Week)
            c = f.GetAllWeeks()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.Week()
            n.Name = "Click to add new Week"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.Week.Name
            Editor.ValueMember = Database.Columns.Week.WeekID

            Me.AddSelectionHandler()

        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


    #Region " WeekDayCombo "

    <Serializable()> Public Class WeekDayCombo : Inherits Common.XPComboLabel : Implements IEditorControl

        Public Sub New()
            InitializeControl()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeControl()
            Me.SuspendLayout()
            Me.Label = "WeekDay"
            Me.ResumeLayout(False)
        End Sub

        Public Overloads Sub Databind(ByVal o As Object) Implements IEditorControl.Databind
            Me.Editor.DataBindings.Clear()
            Me.Editor.DataBindings.Add("SelectedValue", o, Database.Columns.WeekDay.WeekDayID)
        End Sub

        Public Overloads Sub DataBind()
            Me.BeginInvoke(New InitializeData(AddressOf Me.LoadDatasource))
        End Sub

        Private Overloads Sub LoadDatasource()
            Dim f As New Database.WeekDayFacade()
            Dim c As List(Of Common.Business.WeekDay)
            ' The Insert below changes the very list object GetAllWeekDays returned, so the
            ' placeholder becomes part of that list.
            c = f.GetAllWeekDays()

            Me.AllowAddNewItem = True
            Dim n As New Common.Business.WeekDay()
            n.Name = "Click to add new WeekDay"
            c.Insert(0, n)

            Me.RemoveSelectionHandler()

            Editor.DataSource = c
            Editor.DisplayMember = Database.Columns.WeekDay.Name
            Editor.ValueMember = Database.Columns.WeekDay.WeekDayID

            Me.AddSelectionHandler()

        End Sub

        Public Delegate Sub InitializeData()

    End Class

    #End Region


End Namespace
