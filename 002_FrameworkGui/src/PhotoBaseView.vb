' Shows one photo record at a time, binds it into registered editor controls, and lets the user
' step through, save and delete photos by ID. NotifyChange routes photo changes to ChangePhoto and
' filter changes to ChangeFilter. ChangePhoto is also where both navigation methods end, so
' editors are rebound and PhotoChanged is raised in one place. Save runs ValidatePhoto, which
' raises PhotoValidating so subscribers can veto, and then inserts or updates through PhotoFacade
' depending on the current PhotoID.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class PhotoBaseView
        Inherits BaseView
#Region " Fields "
        ''' <summary>
        ''' Filled by derived views through Editors; every editor in it is rebound whenever
        ''' ChangePhoto runs.
        ''' </summary>
        Private m_Editors As List(Of IEditorControl)
        ''' <summary>
        ''' Set to a blank Photo by the constructor, so navigation and Save have a record to read
        ''' before any change notification arrives.
        ''' </summary>
        Private m_Photo As Common.Business.Photo = Nothing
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
        Protected Property Photo() As Common.Business.Photo
            Get
                Return m_Photo
            End Get
            Set(ByVal value As Common.Business.Photo)
                m_Photo = value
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

        Protected Event PhotoChanged As Common.PhotoEventHandler
        Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

        ''' <summary>
        ''' A handler sets Cancel to True to block the save in progress.
        ''' </summary>
        Protected Event PhotoValidating As EventHandler(Of CancelEventArgs)

#End Region

#Region " Constructors "
    Public Sub New()
        MyBase.New()
        Me.m_Photo = New Common.Business.Photo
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
    ''' Replaces the current photo, rebinds each editor to it and only then raises PhotoChanged with
    ''' the original sender, so subscribers see editors already showing the new record.
    ''' </summary>
    Private Sub ChangePhoto(ByVal sender As Object, ByVal e As Common.PhotoEventArgs)
        Me.m_Photo = e.Photo

        For Each ctl As IEditorControl In Me.m_Editors
            ' An editor that throws while binding is skipped, so the remaining editors and the
            ' PhotoChanged event still run.
            Try
                ctl.Databind(Me.m_Photo)
            Catch ex As Exception

            End Try
        Next

        RaiseEvent PhotoChanged(sender, e)
    End Sub
    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = CStr(e.Filter)

        RaiseEvent FilterChanged(sender, e)
    End Sub
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        ' Compares exact runtime types, so an argument of a class derived from PhotoEventArgs or
        ' FilterEventArgs matches neither branch and is ignored.
        If e.ObjectEventArgs.GetType() Is GetType(Common.PhotoEventArgs) Then
            ChangePhoto(sender, e.ObjectEventArgs)
        ElseIf e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, e.ObjectEventArgs)
        End If
    End Sub

#End Region
#Region " Delete "
    Public Overrides Sub Delete()
        If Me.Photo Is Nothing Then Return
        If Me.ConfirmDelete() <> DialogResult.Yes Then Return

        Dim facade As New Database.PhotoFacade
        facade.DeletePhoto(Me.Photo.PhotoID)
        ' Me.Photo still holds the deleted record's ID, so this moves to the first record found
        ' with a higher ID.
        MoveToNext()
    End Sub
    Private Function ConfirmDelete() As DialogResult
        Dim msg As String = "You are about to delete this photo from the database.  " + _
                            Environment.NewLine + "Are you sure that you want to do this?"
        Return MessageBox.Show(msg, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
    End Function
#End Region
#Region " Navigate Database "
    Public Overrides Sub MoveToNext()
        Dim facade As New Database.PhotoFacade()
        ' For a current PhotoID of 7 the filter becomes the ID column name followed by >7, and the
        ' first returned row is taken.
        Dim Where As String = Database.Columns.Photo.PhotoIDColumn + ">" + Me.Photo.PhotoID.ToString
        Dim p As Common.Business.Photo = Nothing

        Try
            p = facade.GetPhotoListWhere(Where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Photo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If p Is Nothing Then p = New Common.Business.Photo()

        ChangePhoto(Nothing, New Common.PhotoEventArgs(p))
    End Sub
    Public Overrides Sub MoveToPrevious()
        Dim facade As New Database.PhotoFacade()
        ' Sorting by ID descending makes item 0 the nearest lower ID, e.g. 6 when the current ID
        ' is 7 and rows 3 and 6 exist.
        Dim Where As String = Database.Columns.Photo.PhotoIDColumn + "<" + Me.Photo.PhotoID.ToString & " ORDER BY " & Database.Columns.Photo.PhotoIDColumn & " DESC"
        Dim p As Common.Business.Photo = Nothing

        Try
            ' Every exception here, including an empty result, is swallowed, so a failed lookup
            ' shows a blank Photo without a message.
            p = facade.GetPhotoListWhere(Where)(0)
        Catch ex As Exception
        End Try

        If p Is Nothing Then p = New Common.Business.Photo()

        ChangePhoto(Nothing, New Common.PhotoEventArgs(p))
    End Sub
#End Region
#Region " Save "
    Public Overrides Sub Save()
        Try
            SavePhoto()
        Catch ex As Exception
            ' Validation failures and database errors from SavePhoto both end up here as a message
            ' box, so callers of Save never receive the exception.
            MessageBox.Show(ex.Message, "Show Photo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub SavePhoto()

        If Me.m_Photo Is Nothing Then Return

        ValidatePhoto()
        ' m_Errors is appended to the message, so text placed in Errors reaches the user.
        If Not Me.m_IsValid Then
            Throw New Exception("An error occured while attempting to save information!" _
                                + Environment.NewLine + Me.m_Errors)
        End If

        Dim facade As New Database.PhotoFacade
        ' An ID above zero means the record already exists; otherwise the ID returned by
        ' InsertPhoto is stored so a later Save updates instead of inserting again.
        If Me.m_Photo.PhotoID > 0 Then
            facade.UpdatePhoto(Me.m_Photo)
        Else
            Me.m_Photo.PhotoID = facade.InsertPhoto(Me.m_Photo)

        End If
    End Sub
#End Region
#Region " Validate Photo "
    Private Sub ValidatePhoto()

        ' Raise the event to give ViewPresenter the 
        ' opportunity to validate the photo
        ' additional items
        Dim e As New System.ComponentModel.CancelEventArgs(False)
        RaiseEvent PhotoValidating(Me, e)
        ' Cancelling returns with m_IsValid False, so the save stops.
        Me.m_IsValid = False
        If e.Cancel Then Return

        ' If we get here, the photo is valid
        Me.m_IsValid = True
    End Sub
#End Region


End Class
