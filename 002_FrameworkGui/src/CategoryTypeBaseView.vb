' Provides a Windows Forms base view that holds one current CategoryType and an optional Category,
' keeps editor controls bound to the current CategoryType, and lets derived views hook in through
' protected events. Change notifications arrive through NotifyChange, which routes CategoryType
' and filter arguments to private handlers that update state and re-raise events. Navigation asks
' the CategoryTypeFacade for a neighbouring ID and makes the result the current CategoryType,
' rebinding every editor. Save validates and writes the CategoryType first and then the Category,
' and the steps pass their results through the shared m_IsValid flag.
Imports System.Data.SqlClient
Imports Common
Imports Common.Business
Imports Framework.Collections


Public Class CategoryTypeBaseView

    Inherits BaseView

    ''' <summary>
    ''' Every editor here receives the current CategoryType through Databind whenever it changes;
    ''' derived views fill the list through the Editors property.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' Set to a new CategoryType in the constructor, so navigation and Save have an object and an
    ''' ID to read before any record is loaded.
    ''' </summary>
    Private m_CategoryType As CategoryType = Nothing
    ''' <summary>
    ''' Stays Nothing until the Category property or ChangeCategory sets it; while it is Nothing,
    ''' SaveCategory does nothing.
    ''' </summary>
    Private m_Category As Category = Nothing
    ''' <summary>
    ''' Shared by every Validate step in this class. Those steps set it to False when a handler
    ''' cancels and to True otherwise.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Appended to the exception message when validation fails; in this class it is written only
    ''' through the Errors property and never cleared between saves.
    ''' </summary>
    Private m_Errors As String
    ''' <summary>
    ''' Holds the text of the last FilterEventArgs received through NotifyChange.
    ''' </summary>
    Private m_Filter As String

    'For Collection
    Protected Event CategoryTypeChanged As CategoryTypeEventHandler
    ''' <summary>
    ''' Raised after m_Filter is updated, with the sender passed to NotifyChange.
    ''' </summary>
    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    'For Object
    Protected Event CategoryTypeValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)
    Protected Event CategoryValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

    Public Delegate Sub TaskDelegate()

    Public Sub New()
        MyBase.new()
        ' Both fields are assigned before InitializeClass runs, so they are not Nothing during it.
        m_CategoryType = New CategoryType
        m_Editors = New List(Of IEditorControl)
        InitializeClass()
    End Sub

    <ComponentModel.Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <ComponentModel.Browsable(False)> _
    Protected Property CategoryType() As CategoryType
        Get
            Return m_CategoryType
        End Get
        Set(ByVal Value As CategoryType)
            m_CategoryType = Value
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    Protected Property Category() As Category
        Get
            Return m_Category
        End Get
        Set(ByVal Value As Category)
            m_Category = Value
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    Public Property IsValid() As Boolean
        Get
            Return m_IsValid
        End Get
        Set(ByVal Value As Boolean)
            m_IsValid = Value
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    Protected Property Filter() As String
        Get
            Return m_Filter
        End Get
        Set(ByVal Value As String)
            m_Filter = Value
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    Protected Property Errors() As String
        Get
            Return m_Errors
        End Get
        Set(ByVal Value As String)
            m_Errors = Value
        End Set
    End Property

    '-----------------------------------------------------------------------------------------------
    'The following methods are meant to be overridden in the Concrete (Inherited) classes.
    'Put logic code in the overriding methods in the CONCRETE BUSINESS OBJECT!!
    Public Overridable Sub InitializeView()

    End Sub
    '-----------------------------------------------------------------------------------------------

    Private Sub ChangeCategoryType(ByVal sender As Object, ByVal e As CategoryTypeEventArgs)

        ' Stored first so that the editors and the CategoryTypeChanged handlers all see the same
        ' current object.
        m_CategoryType = e.CategoryType

        For Each editor As IEditorControl In m_Editors
            ' An exception from one editor is swallowed, so the remaining editors are still bound
            ' and the event is still raised.
            Try
                editor.Databind(m_CategoryType)

            Catch ex As Exception

            End Try
        Next

        ' Raised with the original sender, or with Nothing when navigation caused the change.
        RaiseEvent CategoryTypeChanged(sender, e)

    End Sub

    Private Sub ChangeCategory(ByVal sender As Object, ByVal e As CategoryEventArgs)
        m_Category = e.Category
    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = CStr(e.Filter)
        RaiseEvent FilterChanged(sender, e)
    End Sub

    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)

        ' Dispatch compares exact runtime types, so a class derived from CategoryTypeEventArgs or
        ' FilterEventArgs is not matched; any other argument type is ignored.
        If (e.ObjectEventArgs.GetType Is GetType(CategoryTypeEventArgs)) Then
            ChangeCategoryType(sender, CType(e.ObjectEventArgs, CategoryTypeEventArgs))

        ElseIf (e.ObjectEventArgs.GetType Is GetType(FilterEventArgs)) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))

        End If

    End Sub

    Public Overrides Sub Delete()
        If (CategoryType Is Nothing) Then
            Exit Sub
        End If

        Dim result As DialogResult = ConfirmDelete()

        ' Any answer other than Yes leaves the record untouched.
        If (result = Windows.Forms.DialogResult.Yes) Then
            Dim cc As New Database.CategoryTypeFacade
            cc.DeleteCategoryType(CategoryType.CategoryTypeID)
            ' CategoryType still holds the deleted ID, so the record after it becomes current, or
            ' a new empty CategoryType if there is none.
            MoveToNext()
        End If

    End Sub

    Private Function ConfirmDelete() As DialogResult

        Dim message As String = "You are about to delete this categorytype from the database.  " + Environment.NewLine + "Are you sure that you want to do this?"
        Return MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

    End Function

    Public Overrides Sub MoveToNext()

        Dim cd As New Database.CategoryTypeFacade
        Dim foundCategoryType As CategoryType

        ' Example: with current ID 5 the criteria is the ID column name followed by >5, and the
        ' first item of the returned list becomes current.
        Dim criteria As String = Database.Columns.CategoryType.CategoryTypeIDColumn + ">" + CategoryType.CategoryTypeID.ToString
        foundCategoryType = Nothing

        Try
            ' Indexing an empty result raises ArgumentOutOfRangeException, which is treated as
            ' there being no next record.
            foundCategoryType = cd.GetCategoryTypeListWhere(criteria)(0)

        Catch ex As ArgumentOutOfRangeException
            'the CategoryType may not exist
        Catch ex As Exception
            ' Any other failure is shown, and navigation stops with the current CategoryType and
            ' the editors unchanged.
            MessageBox.Show(ex.Message, "Show CategoryType", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        'Create a new instance if necessary
        If (foundCategoryType Is Nothing) Then
            foundCategoryType = New CategoryType
        End If

        ' Goes through the same path as an outside notification, so the editors are rebound and
        ' CategoryTypeChanged is raised.
        ChangeCategoryType(Nothing, New CategoryTypeEventArgs(foundCategoryType))

    End Sub

    Public Overrides Sub MoveToPrevious()

        Dim cd As New Database.CategoryTypeFacade
        Dim foundCategoryType As CategoryType

        ' Descending order puts the nearest lower ID first; for current ID 5 with IDs 2 and 4
        ' stored, 4 is the item taken.
        Dim criteria As String = Database.Columns.CategoryType.CategoryTypeIDColumn + "<" + CategoryType.CategoryTypeID.ToString & " ORDER BY " & Database.Columns.CategoryType.CategoryTypeIDColumn & " DESC"
        foundCategoryType = Nothing

        Try
            ' Unlike MoveToNext, every exception here is swallowed and leads to a new empty
            ' CategoryType.
            foundCategoryType = cd.GetCategoryTypeListWhere(criteria)(0)

        Catch ex As Exception
            'the CategoryType may not exist
        End Try

        'Create a new instance if necessary
        If (foundCategoryType Is Nothing) Then
            foundCategoryType = New CategoryType
        End If

        ChangeCategoryType(Nothing, New CategoryTypeEventArgs(foundCategoryType))

    End Sub

    Public Overrides Sub Save()

        Try
            ' Every error is shown here, including the plain Exception the validation failure
            ' in SaveCategoryType throws, so none reaches the caller.
            SaveCategoryType()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show CategoryType", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SaveCategoryType()

        ' With no current CategoryType, neither it nor the Category is saved.
        If m_CategoryType Is Nothing Then Exit Sub

        ValidateCategoryType()

        'Exit if not valid
        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + m_Errors)
        End If

        Dim cc As New Database.CategoryTypeFacade()

        ' A positive ID means the row exists and is updated; otherwise the row is inserted and the
        ' returned ID is stored, so a second Save of the same object updates instead of inserting
        ' again.
        If (m_CategoryType.CategoryTypeID > 0) Then
            cc.UpdateCategoryType(m_CategoryType)
        Else
            m_CategoryType.CategoryTypeID = cc.InsertCategoryType(m_CategoryType)
        End If

        ' Runs only after the CategoryType write succeeded; if the Category then fails validation,
        ' the CategoryType has already been written.
        SaveCategory()

    End Sub

    Private Sub SaveCategory()

        If m_Category Is Nothing Then Exit Sub

        ValidateCategory()

        'Exit if not valid
        If Not m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + m_Errors)
        End If

        Dim cc As New Database.CategoryFacade()

        ' Same insert-or-update rule as for the CategoryType, keyed on CategoryID.
        If (m_Category.CategoryID > 0) Then
            cc.UpdateCategory(m_Category)
        Else
            m_Category.CategoryID = cc.InsertCategory(m_Category)
        End If

    End Sub

    Private Sub ValidateCategoryType()

        ' Cancel starts False, so with no handler attached the step passes.
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent CategoryTypeValidating(Me, e)
        ' When a handler sets Cancel, m_IsValid stays False and the save stops.
        m_IsValid = False
        If e.Cancel Then Exit Sub

        m_IsValid = True

    End Sub

    Private Sub ValidateCategory()

        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent CategoryValidating(Me, e)
        ' A cancelling CategoryValidating handler leaves m_IsValid False, and SaveCategory throws.
        m_IsValid = False
        If e.Cancel Then Exit Sub

        m_IsValid = True

    End Sub

End Class
