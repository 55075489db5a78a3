' Shows a grid of job applications, optionally narrowed to one applicant, department or position.
' Databind records that context object, builds a column filter, and Reload prefixes it with "1=1
' AND " before Refresh queries the facade and rebinds the grid. The Load handler shows a wait
' cursor, queues the first refresh through BeginInvoke, and wires the menu handlers. The New, Open
' and Delete commands each call Refresh once the data changes, so the grid stays current. The
' stored context objects also prefill the IDs of any new application.
Imports Framework
Imports Framework.Reports
Imports Common
Imports Framework.Gui

Partial Friend NotInheritable Class ApplicationListPane
    Inherits BaseListPane
    Public Delegate Sub RefreshCallback()
    ''' <summary>
    ''' Index of the row last opened, kept so that Open can reselect it after Refresh rebinds the
    ''' grid.
    ''' </summary>
    Private _myLastSelectedIndex As Integer = 0

    ''' <summary>
    ''' Each of these three is set only by Databind and is never cleared, so CreateNew prefills
    ''' every ID bound so far.
    ''' </summary>
    Private m_Applicant As Common.Business.Applicant
    Private m_Dept As Common.Business.Department
    Private m_Pos As Common.Business.Position
    ''' <summary>
    ''' Current filter expression; when it is empty, Refresh loads every application.
    ''' </summary>
    Private strwhere As String = String.Empty

#Region "Constructor"

    Public Sub New()
        Me.InitializeComponent()
        AddHandler Me.Load, AddressOf ApplicationPane_Load
    End Sub

    Private Sub ApplicationPane_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.RefreshWithWaitCursor()
    End Sub

#End Region

#Region "OnLoad Methods"

    Public Sub RefreshWithWaitCursor()
        Me.Cursor = Cursors.WaitCursor
        ' BeginInvoke queues RefreshList on the UI message loop, so the wait cursor can appear
        ' before the query runs. HookupEvents runs at once, before that refresh.
        Me.BeginInvoke(New RefreshCallback(AddressOf RefreshList))
        Me.HookupEvents()
    End Sub

    Private Sub RefreshList()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "DataBind Methods"

    ''' <summary>
    ''' The three type checks are independent. An object of any other type leaves strwhere as it
    ''' was. Example: an Applicant with ApplicantID 7 yields the applicant ID column name followed
    ''' by "=7".
    ''' </summary>
    Public Overrides Sub Databind(ByVal obj As Object)
        If TypeOf (obj) Is Common.Business.Applicant Then
            Me.m_Applicant = CType(obj, Common.Business.Applicant)
            Me.strwhere = Database.Columns.Application.ApplicantID & "=" & _
                m_Applicant.ApplicantID.ToString()
        End If

        If TypeOf (obj) Is Common.Business.Department Then
            Me.m_Dept = CType(obj, Common.Business.Department)
            Me.strwhere = Database.Columns.Application.DepartmentID & "=" & _
                m_Dept.DepartmentID.ToString()
        End If

        If TypeOf (obj) Is Common.Business.Position Then
            Me.m_Pos = CType(obj, Common.Business.Position)
            Me.strwhere = Database.Columns.Application.PositionID & "=" & _
                m_Pos.PositionID.ToString()
        End If

        Me.Reload()
    End Sub

    ''' <summary>
    ''' A filter such as "X=7" becomes "1=1 AND X=7". Because it is no longer empty, Refresh passes
    ''' it on instead of "1=1".
    ''' </summary>
    Private Overloads Sub Reload()
        If Me.strwhere.Length > 0 Then Me.strwhere = "1=1 AND " & Me.strwhere
        Me.RefreshList()
    End Sub

    ''' <summary>
    ''' The caller's expression replaces the current filter. An empty string makes Refresh fall back
    ''' to "1=1", which matches all rows.
    ''' </summary>
    Public Overrides Sub Reload(ByVal where As String)
        Me.strwhere = where
        Me.Reload()
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Checking and unchecking have no effect in this pane.
    ''' </summary>
    Public Overrides Sub Check()
    End Sub

    Public Overrides Sub UnCheck()
    End Sub

#End Region

#Region " Overrides of ViewControlBase "

    Public Overrides Sub Refresh()
        ' On any failure the message is shown, and the grid keeps its previous rows.
        Try
            Dim fac As New Database.ApplicationFacade
            ' "1=1" is true for every row, so it works as a match-all default and as a base for
            ' the prefixed filter.
            Dim where As String = "1=1"

            If Me.strwhere.Length > 0 Then
                where = Me.strwhere
            End If

            Dim dt As Schema.ApplicationTable = fac.GetApplicationTableWhere(where)
            Me.ApplicationList.DataBind(dt)
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

#End Region

#Region " Menu Events "

    Private Sub HookupEvents()
        AddHandler Me.ApplicationList.SelectionChanged, AddressOf ApplicationList_SelectionChanged
        ' A double-click and the Open menu item both go through Open.
        AddHandler Me.ApplicationList.DoubleClick, AddressOf cmiOpen_Click
        AddHandler cmiNew.Click, AddressOf cmiNew_Click
        AddHandler cmiDelete.Click, AddressOf cmiDelete_Click
        AddHandler cmiSelectAll.Click, AddressOf cmiSelectAll_Click
        AddHandler cmiPrint.Click, AddressOf cmiPrint_Click
        AddHandler cmiOpen.Click, AddressOf cmiOpen_Click
    End Sub

    Private Sub ApplicationList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

#End Region

#Region " Toolbar/Menu Click Events "

    Private Sub cmiNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.CreateNew()
    End Sub

    Private Sub cmiDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Delete()
    End Sub

    ''' <summary>
    ''' Each selected row is deleted by its ApplicationID. If one row fails, its message is shown
    ''' and the loop goes on. The grid refreshes once, after the whole loop.
    ''' </summary>
    Public Overrides Sub Delete()
        Try
            If Me.ApplicationList.SelectedRows.Count > 0 Then
                Dim fac As New Database.ApplicationFacade
                Dim i As Integer
                Dim item As DataGridViewRow = Nothing
                For i = 0 To Me.ApplicationList.SelectedRows.Count - 1
                    Try
                        item = Me.ApplicationList.SelectedRows(i)
                        ' Expects the grid row's Tag to hold the ApplicationRow it displays.
                        Dim row As Schema.ApplicationRow = CType(Me.ApplicationList.SelectedRows(i).Tag, Schema.ApplicationRow)
                        fac.DeleteApplication(row.ApplicationID)

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                Next
                Refresh()
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub cmiSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.SelectAll()
    End Sub

    Public Overrides Sub SelectAll()
        Me.ApplicationList.SelectAll()
    End Sub

    Private Sub cmiPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Printing starts only when a row is selected. Errors raised by Print itself are shown
            ' there.
            If Me.ApplicationList.SelectedRows.Count > 0 Then
                Me.Print()
            End If
        Catch
        End Try
    End Sub

    Private Sub cmiOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Open()
    End Sub

    ''' <summary>
    ''' Builds an empty Application, copies the ID from whichever context objects are set, and shows
    ''' the form modally. The grid refreshes after the form closes so that a saved row appears.
    ''' Errors are ignored.
    ''' </summary>
    Public Overrides Sub CreateNew()
        Try
            Dim Application As New Common.Business.Application()
            If Not Me.m_Applicant Is Nothing Then
                Application.ApplicantID = Me.m_Applicant.ApplicantID
            End If
            If Not Me.m_Dept Is Nothing Then
                Application.DepartmentID = Me.m_Dept.DepartmentID
            End If
            If Not Me.m_Pos Is Nothing Then
                Application.PositionID = Me.m_Pos.PositionID
            End If
            Dim frm As New ApplicationForm(Application)
            frm.ShowDialog()
            frm.Dispose()
            Refresh()
        Catch
        End Try
    End Sub

    Public Overrides Sub Open()
        Me.Cursor = Cursors.WaitCursor
        Try
            If Me.ApplicationList.SelectedRows.Count > 0 Then
                ' Only the first selected row is opened.
                Me._myLastSelectedIndex = Me.ApplicationList.SelectedRows(0).Index
                Dim row As Schema.ApplicationRow = CType(CType(Me.ApplicationList.SelectedRows(0), DataGridViewRow).Tag, Schema.ApplicationRow)
                Dim frm As New ApplicationForm(New Common.Business.Application(row))
                frm.ShowDialog()
                frm.Dispose()
                Refresh()
                With Me.ApplicationList
                    ' Clears the selection on the first row, then reselects the remembered index.
                    ' For example, opening row 3 leaves row 3 selected and current after the
                    ' refresh. If the grid has shrunk below that index, the exception is
                    ' swallowed.
                    .Rows(0).Selected = False
                    .Rows(Me._myLastSelectedIndex).Selected = True
                    .CurrentCell = .Rows(Me._myLastSelectedIndex).Cells(0)
                End With
            End If
        Catch ex As Exception
        End Try
        ' Placed outside the Try, so the cursor is reset even when opening fails.
        Me.Cursor = Cursors.Default
    End Sub

    Public Overrides Sub Print()
        Try
            Me.ApplicationList.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Class
