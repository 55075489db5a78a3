' A view that keeps one current Category record, and optionally a Score, in step with a list of
' editor controls and with the database. NotifyChange routes incoming change notices by the exact
' runtime type of the wrapped event args. A new category is bound into every editor before
' CategoryChanged is raised. Navigation and deletion query CategoryFacade relative to the current
' CategoryID through that same change path. Save raises the validating events, writes the category
' and then the score, and shows any failure in a message box.
#Region "CategoryBaseView"

Imports System.ComponentModel
Imports Common.Business
Imports Database

Public Class CategoryBaseView
    Inherits BaseView

#Region "Declarations"

    ''' <summary>
    ''' Editor controls registered by derived views. ChangeCategory binds each new category into all
    ''' of them, in list order.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' The constructor sets this to a new blank Category, so navigation can read its ID before
    ''' anything has been loaded.
    ''' </summary>
    Private m_Category As Common.Business.Category = Nothing
    ''' <summary>
    ''' Remains Nothing until a derived view assigns Score. While it is Nothing, saving a category
    ''' skips the score step.
    ''' </summary>
    Private m_Score As Common.Business.Score = Nothing
    ''' <summary>
    ''' Shared by the category and score checks, so it holds whichever of them ran last. It is False
    ''' before any save.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' This class never writes it. It is only added to the exception text on a failed validation,
    ''' so a reason must be stored through Errors beforehand.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String

#End Region

#Region "Properties"

    <Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <Browsable(False)> _
    Protected Property Category() As Common.Business.Category
        Get
            Return m_Category
        End Get
        Set(ByVal value As Common.Business.Category)
            m_Category = value
        End Set
    End Property

    <Browsable(False)> _
    Protected Property Score() As Common.Business.Score
        Get
            Return m_Score
        End Get
        Set(ByVal value As Common.Business.Score)
            m_Score = value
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

#Region "Events"

    ''' <summary>
    ''' Fired once all editors are bound, with the incoming sender, or Nothing when navigation
    ''' triggered the change.
    ''' </summary>
    Protected Event CategoryChanged  As Common.CategoryEventHandler
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)
    ''' <summary>
    ''' Raised during save. A handler cancels the save by setting Cancel to True, and since handlers
    ''' share one args object, the last write wins.
    ''' </summary>
    Protected Event CategoryValidating As EventHandler(Of CancelEventArgs)
    Protected Event ScoreValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region "Construction"

    Public Sub New()
        m_Category = New Common.Business.Category()
        m_Editors = New List(Of IEditorControl)
        InitializeClass()
    End Sub

#End Region

#Region "CategoryView methods"

    Public Overridable Sub InitializeView()

    End Sub

#Region "ChangeCategory"

    Private Sub ChangeCategory(ByVal sender As Object, ByVal e As Common.CategoryEventArgs)
        m_Category = e.Category
        ' An editor that throws while binding is skipped, so the others still receive the category
        ' and the event still fires.
        For Each editor As IEditorControl In m_Editors
            Try
                editor.Databind(m_Category)
            Catch ex As Exception

            End Try

        Next

        RaiseEvent CategoryChanged(sender, e)
    End Sub

#End Region

#Region "ChangeScore"

    Private Sub ChangeScore(ByVal sender As Object, ByVal e As Common.ScoreEventArgs)
        m_Score = e.Score
    End Sub

#End Region

#Region "ChangeFilter"

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter
        RaiseEvent FilterChanged(sender, e)
    End Sub

#End Region

#End Region

#Region "IView methods"

#Region "Notify"

    ''' <summary>
    ''' The tests match exact runtime types only. Any other args type, derived classes included, is
    ''' ignored.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

        If e.ObjectEventArgs.GetType Is GetType(Common.CategoryEventArgs) Then
            ChangeCategory(sender, CType(e.ObjectEventArgs, Common.CategoryEventArgs))
            Exit Sub
        End If

        If e.ObjectEventArgs.GetType Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
            Exit Sub
        End If

    End Sub

#End Region

    Public Overrides Sub Delete()

        If Category Is Nothing Then Exit Sub
        ' The prompt has only Yes and No, and nothing is deleted unless Yes is chosen.
        If ConfirmDelete() <> DialogResult.Yes Then Exit Sub

        Dim facade As New Database.CategoryFacade()
        facade.DeleteCategory(Category.CategoryID)
        ' Category still has the deleted ID, so this moves to a row above it, or to a blank
        ' category if none remains.
        MoveToNext()
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this category from the database.  " & _
                            System.Environment.NewLine & "Are you sure that you want " & _
                            "to do this?"

        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Exclamation)
    End Function

    Public Overrides Sub MoveToNext()
        Dim facade As New Database.CategoryFacade()
        ' For current ID 12 this gives the ID column name followed by ">12", and the first
        ' returned row is taken. Category must not be Nothing, because its ID is read outside the
        ' Try.
        Dim where As String = Database.Columns.Category.CategoryIDColumn & ">" & Category.CategoryID.ToString
        Dim result As Common.Business.Category = Nothing
        Try
            ' No matching row makes the (0) index throw. That leaves result Nothing, which turns
            ' into a new blank Category; any other failure is shown and the record kept.
            result = facade.GetCategoryListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Category", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If result Is Nothing Then result = New Common.Business.Category()
        Me.ChangeCategory(Nothing, New Common.CategoryEventArgs(result))
    End Sub

    Public Overrides Sub MoveToPrevious()
        Dim facade As New Database.CategoryFacade()
        ' Descending order makes the first row the closest lower ID. From 12, with rows 5, 9 and
        ' 11 present, 11 is loaded.
        Dim where As String = Database.Columns.Category.CategoryIDColumn & "<" & Category.CategoryID.ToString & " ORDER BY " & Database.Columns.Category.CategoryIDColumn & " DESC"
        Dim result As Common.Business.Category = Nothing
        Try
            ' Every exception here, an empty result included, leaves result Nothing, and a blank
            ' category is shown instead.
            result = facade.GetCategoryListWhere(where)(0)
        Catch ex As Exception

        End Try

        If result Is Nothing Then result = New Common.Business.Category()
        Me.ChangeCategory(Nothing, New Common.CategoryEventArgs(result))
    End Sub

    Public Overrides Sub Save()
        Try
            ' Failures from validation or the database in either save step are shown here rather
            ' than passed to the caller.
            Me.SaveCategory()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Category", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Protected methods"

#Region "SaveCategory"

    Private Sub SaveCategory()
        If m_Category Is Nothing Then Exit Sub

        ' Validation comes before any database call, so a cancelled check leaves the database
        ' untouched.
        ValidateCategory()
        If m_IsValid = False Then Throw New Exception( _
            "An error occured while attempting to save information!" & _
            System.Environment.NewLine & m_Errors)
        Dim facade As New Database.CategoryFacade()

        ' A positive ID marks an existing row. ID 0 leads to an insert, and the returned key, e.g.
        ' 57, is stored so the next Save updates row 57.
        If m_Category.CategoryID > 0 Then
            facade.UpdateCategory(m_Category)
        Else
            m_Category.CategoryID = facade.InsertCategory(m_Category)
        End If

        ' The category is already written by this point, so a failed score check does not undo it.
        SaveScore()
    End Sub

#End Region

#Region "SaveScore"

    Private Sub SaveScore()
        If m_Score Is Nothing Then Exit Sub

        ValidateScore()
        If m_IsValid = False Then Throw New Exception( _
            "An error occured while attempting to save information!" & _
            System.Environment.NewLine & m_Errors)
        Dim facade As New Database.ScoreFacade()

        ' The same rule as for categories applies: an ID above 0 means update, otherwise insert
        ' and keep the new key.
        If m_Score.ScoreID > 0 Then
            facade.UpdateScore(m_Score)
        Else
            m_Score.ScoreID = facade.InsertScore(m_Score)
        End If
    End Sub

#End Region

#Region "ValidateCategory"

    Private Sub ValidateCategory()
        Dim args As New CancelEventArgs(False)
        RaiseEvent CategoryValidating(Me, args)
        ' Reset before Cancel is read, so a cancelled check never keeps a True from an earlier
        ' run. Handlers see the old value during the event.
        m_IsValid = False
        If args.Cancel = True Then Exit Sub
        m_IsValid = True
    End Sub

#End Region

#Region "ValidateScore"

    Private Sub ValidateScore()
        Dim args As New CancelEventArgs(False)
        RaiseEvent ScoreValidating(Me, args)
        m_IsValid = False
        If args.Cancel = True Then Exit Sub
        m_IsValid = True
    End Sub

#End Region

#End Region

    Public Delegate Sub TaskDelegate()

End Class

#End Region
