Imports Framework.Gui
Imports System.Text
Imports Framework.Gui.Editors

Partial Class PositionDetailView
    Inherits PositionBaseView

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler Me.Load, AddressOf PositionView_Load
    End Sub


#Region "Page Events"

    Private Sub PositionView_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        PositionView_SizeChanged()
        ' PositionChanged, the navigation and Resize handlers are attached only when Load fires,
        ' not in the constructor.
        AddPageEvents()
    End Sub

    Private Sub PositionView_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The 170 pixels leave room for the 150-pixel navigation strip at x=5. At the designed
        ' width of 680, this gives 510, the panel manager's designed width.
        PanelManager1.Width = Me.Width - 170
    End Sub

    Private Sub PositionView_SizeChanged()

    End Sub


    ''' <summary>
    ''' Provides an initial load with an null object. Forces the View to 
    ''' initilaize all controls so they become available.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub InitializeView()
        ' Both arguments are Nothing because the handler reads the Position property, not its
        ' arguments.
        Me.PositionView_PositionChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Add events that can occur on this page
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AddPageEvents()
        'Add any initialization here
        AddHandler Me.PositionChanged, AddressOf PositionView_PositionChanged
        AddHandler Me.PositionValidating, AddressOf PositionView_PositionValidating

        'Navigation buttons
        AddHandler navGeneral.Click, AddressOf NavGeneralClicked
        AddHandler navApplication.Click, AddressOf NavAppClicked
        AddHandler navEmployee.Click, AddressOf NavEmpClicked
        AddHandler navSuccession.Click, AddressOf NavSuccClicked

        'Sizing of others
        AddHandler Me.Resize, AddressOf PositionView_SizeChanged


    End Sub

    Private Sub PositionView_PositionChanged(ByVal sender As Object, ByVal e As Common.PositionEventArgs)
        ' Skipped in the designer, where no position data exists to bind.
        If DesignMode Then Exit Sub


        'Loop through all Panels and their children in the PanelManager
        With Me.PanelManager1
            Dim i As Integer
            For i = 0 To .Panels.Count - 1
                Dim p As Common.ManagedPanel = .Panels(i)
                Dim z As Integer
                For z = 0 To p.Controls.Count - 1
                    Dim c As Control = p.Controls(z)

                    Try
                        ' Children that do not implement IEditorControl are skipped, and a failing
                        ' Databind is shown rather than aborting the loop.
                        Dim editor As IEditorControl = TryCast(c, IEditorControl)
                        If editor IsNot Nothing Then editor.Databind(Position)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                Next
            Next
        End With

        'Additional DataBinding code
        Me.ApplicationListPane1.Reload("PositionID=" & Position.PositionID.ToString)
        Me.EmployeeListPane1.Reload("PositionID=" & Position.PositionID.ToString)
        Me.SuccessionListPane1.Reload("PositionID=" & Position.PositionID.ToString)
    End Sub

    ''' <summary>
    ''' Do Validation and such before saving
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PositionView_PositionValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' The assignments run in order. If one throws, the fields after it keep their previous
        ' values, and e.Cancel is set here.
        Try
            'Values set by the XP editors
            Position.BaseSalary = Convert.ToDouble(PositionBaseSalaryEditor1.Value)
            ' Only an unsaved position (ID zero or below) gets a new DateStamp, so editing an
            ' existing one keeps its creation date.
            If Position.PositionID <= 0 Then Position.DateStamp = Now
            Position.Description = PositionDescriptionEditor1.Text
            ' Convert.ToInt32 on a Decimal rounds half to even, so a grade of 2.50 becomes 2 and
            ' 3.50 becomes 4. Values beyond the Int32 range throw OverflowException.
            Position.Grade = Convert.ToInt32(PositionGradeEditor1.Value)
            Position.Name = PositionNameEditor1.Text
            Position.Points = Convert.ToInt32(PositionPointsEditor1.Value)

        Catch ex As Exception
            e.Cancel = True

        End Try
    End Sub


#End Region

#Region "Navigation"

    ''' <summary>
    ''' Each navigation handler checks its own button and clears the other three, so exactly one
    ''' button is checked and it matches the selected panel.
    ''' </summary>
    Private Sub NavGeneralClicked(ByVal sender As Object, ByVal e As EventArgs)
        Me.navGeneral.Checked = True
        Me.navApplication.Checked = False
        Me.navEmployee.Checked = False
        Me.navSuccession.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlGeneral
    End Sub
    Private Sub NavAppClicked(ByVal sender As Object, ByVal e As EventArgs)
        Me.navApplication.Checked = True
        Me.navGeneral.Checked = False
        Me.navEmployee.Checked = False
        Me.navSuccession.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlApplication
    End Sub
    Private Sub NavEmpClicked(ByVal sender As Object, ByVal e As EventArgs)
        Me.navEmployee.Checked = True
        Me.navGeneral.Checked = False
        Me.navApplication.Checked = False
        Me.navSuccession.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlEmployee
    End Sub
    Private Sub NavSuccClicked(ByVal sender As Object, ByVal e As EventArgs)
        Me.navSuccession.Checked = True
        Me.navGeneral.Checked = False
        Me.navApplication.Checked = False
        Me.navEmployee.Checked = False
        Me.PanelManager1.SelectedPanel = Me.pnlSuccession
    End Sub

#End Region

#Region "Print"

    Public Overrides Sub Print()
        Try
            Dim doc As New TextPrintDocument(GetAllDefaultProperties)
            doc.PrintFont = New System.Drawing.Font("Tahoma", 10)
            doc.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Used to only display Required Fields for the Print Function
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetAllDefaultProperties() As String

        ' With no position, printing gets empty text.
        If Me.Position Is Nothing Then Return String.Empty

        Dim sb As New StringBuilder
        ' If any line throws, the lines appended before it are still returned.
        Try
            'ATTN: Required Fields Only
            sb.Append("Salary:" & Me.Position.BaseSalary.ToString & Environment.NewLine)
            sb.Append("Date Created:" & Me.Position.DateStamp.ToString & Environment.NewLine)
            sb.Append("Description:" & Me.Position.Description.ToString & Environment.NewLine)
            sb.Append("Grade:" & Me.Position.Grade.ToString & Environment.NewLine)
            sb.Append("Name:" & Me.Position.Name.ToString & Environment.NewLine)
            sb.Append("Points:" & Me.Position.Points.ToString & Environment.NewLine)
            sb.Append("")

        Catch ex As Exception

        End Try
        Return sb.ToString
    End Function

    Public Overrides Sub Export()
        Try
            Dim doc As New ReportDocument()

            doc.SetSource(Me.Position.ToString)
            doc.Normalize()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub
#End Region

#Region "Interface Implementation"

    ''' <summary>
    ''' Reload the Position and update the views
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Refresh()
        ' This raises a change notification carrying the current Position rather than reloading it
        ' here.
        NotifyChange(Me, New Framework.Gui.ChangeEventArgs(New Common.PositionEventArgs(Position)))
    End Sub

    ''' <summary>
    ''' Delete the current Position 
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Delete()
        Try
            ' Any exception from the base delete is shown.
            MyBase.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Hand cut command down to the current control
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Cut()
        Try
            ' If the active control is Nothing or does not implement IEditControl, the call fails
            ' and the command is silently ignored.
            CType(Me.ActiveControl, Common.IEditControl).Cut()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hand copy command down to the current control
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Copy()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Copy()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hand paste command down to the current control
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Paste()
        Try
            CType(Me.ActiveControl, Common.IEditControl).Paste()
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
