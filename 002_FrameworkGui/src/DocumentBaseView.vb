''' <summary>
''' Holds one current Document for a view, keeps a list of editor controls bound to it, and carries
''' out the base view's change notifications, navigation, delete and save actions against it.
''' NotifyChange sends document and filter arguments to private handlers. ChangeDocument stores the
''' new document, rebinds every editor and raises DocumentChanged. MoveToNext and MoveToPrevious
''' look up a neighbouring DocumentID through DocumentFacade and pass the result back through
''' ChangeDocument, so navigation and outside notifications share one path. Save first validates and
''' writes the document, then the optional log, and both validation steps write the same m_IsValid
''' flag.
''' </summary>
Public Class DocumentBaseView
    Inherits BaseView

    Public Sub New()
        MyBase.New()
        m_Document = New Common.Business.Document
        m_Editors = New List(Of Framework.Gui.IEditorControl)
        Me.InitializeClass()
    End Sub

#Region " Class Members "


    ''' <summary>
    ''' Starts empty; derived views can add editors through the protected Editors property, and each
    ''' entry is rebound whenever the document changes.
    ''' </summary>
    Private m_Editors As List(Of IEditorControl)
    ''' <summary>
    ''' The constructor replaces Nothing with a new Document, so the navigation methods have a
    ''' DocumentID to start from.
    ''' </summary>
    Private m_Document As Common.Business.Document = Nothing
    ''' <summary>
    ''' Written after the document during Save; while it is Nothing the log step is skipped.
    ''' </summary>
    Private m_Log As Common.Business.Log = Nothing

    ''' <summary>
    ''' ValidateDocument and ValidateLog both overwrite this, so after Save it holds the result of
    ''' the last validation that ran.
    ''' </summary>
    Private m_IsValid As Boolean
    ''' <summary>
    ''' Appended to the exception text when validation fails; it is set through the Errors property.
    ''' </summary>
    Private m_Errors As String
    Private m_Filter As String
#End Region

#Region " Class Property Interface "


    <System.ComponentModel.Browsable(False)> _
    Protected ReadOnly Property Editors() As List(Of IEditorControl)
        Get
            Return m_Editors
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Document() As Common.Business.Document
        Get
            Return m_Document
        End Get
        Set(ByVal Value As Common.Business.Document)
            m_Document = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Log() As Common.Business.Log
        Get
            Return m_Log
        End Get
        Set(ByVal Value As Common.Business.Log)
            m_Log = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property IsValid() As Boolean
        Get
            Return m_IsValid
        End Get
        Set(ByVal Value As Boolean)
            m_IsValid = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Protected Property Filter() As String
        Get
            Return m_Filter
        End Get
        Set(ByVal value As String)
            m_Filter = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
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


    Delegate Sub TaskDelegate()

    Protected Event DocumentChanged As Common.DocumentEventHandler

    Protected Event FilterChanged As EventHandler(Of FilterEventArgs)

    Protected Event DocumentValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)

    Protected Event LogValidating As EventHandler(Of System.ComponentModel.CancelEventArgs)


#End Region

#Region " Public Interface "

    Public Overridable Sub InitializeView()
        ' Create Initialization code here if required
        ' This subroutine is available from the designer
    End Sub

#End Region

#Region " Notification "


    ''' <summary>
    ''' A Databind failure is caught and ignored, so one failing editor does not stop the rest from
    ''' binding or keep DocumentChanged from being raised.
    ''' </summary>
    Private Sub ChangeDocument(ByVal sender As Object, ByVal e As Common.DocumentEventArgs)
        m_Document = e.Document
        Dim editor As IEditorControl
        For Each editor In m_Editors
            Try
                editor.Databind(m_Document)
            Catch ex As Exception

            End Try
        Next
        RaiseEvent DocumentChanged(sender, e)
    End Sub

    Private Sub ChangeLog(ByVal sender As Object, ByVal e As Common.LogEventArgs)
        m_Log = e.Log
    End Sub

    Private Sub ChangeFilter(ByVal sender As Object, ByVal e As FilterEventArgs)
        m_Filter = e.Filter

        RaiseEvent FilterChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Dispatch compares exact types, so a subclass of DocumentEventArgs or FilterEventArgs falls
    ''' to the Else branch and is ignored, as is any other argument type.
    ''' </summary>
    Public Overrides Sub NotifyChange(ByVal sender As Object, ByVal e As ChangeEventArgs)
        If e.ObjectEventArgs.GetType() Is GetType(Common.DocumentEventArgs) Then
            ChangeDocument(sender, CType(e.ObjectEventArgs, Common.DocumentEventArgs))
        ElseIf e.ObjectEventArgs.GetType() Is GetType(FilterEventArgs) Then
            ChangeFilter(sender, CType(e.ObjectEventArgs, FilterEventArgs))
        Else
            Return
        End If
    End Sub

#End Region

#Region " Actions "


    ''' <summary>
    ''' After a confirmed delete the view moves to the next higher DocumentID, or to a new empty
    ''' Document when there is none.
    ''' </summary>
    Public Overrides Sub Delete()
        If m_Document Is Nothing Then
            Exit Sub
        End If

        If ConfirmDelete() = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim f As New Database.DocumentFacade
        f.DeleteDocument(m_Document.DocumentID)
        MoveToNext()
    End Sub

    Private Function ConfirmDelete() As DialogResult
        Dim message As String

        message = "You are about to delete this document from the database.  " + Environment.NewLine + _
        "Are you sure that you want to do this?"

        Return (MessageBox.Show(message, "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Warning))
    End Function


    ''' <summary>
    ''' Builds a condition such as "&lt;ID column&gt; &gt; 5" and takes the first row. An empty
    ''' result makes the (0) index throw ArgumentOutOfRangeException, which is swallowed, so dl
    ''' stays Nothing and a new empty Document is shown. Any other error shows a message and leaves
    ''' the current document in place.
    ''' </summary>
    Public Overrides Sub MoveToNext()
        Dim df As New Database.DocumentFacade

        Dim dl As Common.Business.Document
        ' gets the Document in question
        Dim where As String = Database.Columns.Document.DocumentIDColumn + ">" + Me.Document.DocumentID.ToString
        dl = Nothing
        Try
            dl = df.GetDocumentListWhere(where)(0)
        Catch ex As ArgumentOutOfRangeException
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Show Document", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try

        If dl Is Nothing Then dl = New Common.Business.Document
        ChangeDocument(Nothing, New Common.DocumentEventArgs(dl))
    End Sub

    ''' <summary>
    ''' ORDER BY DESC puts the nearest lower ID first; from 5 with rows 2, 3 and 4 it picks 4. Every
    ''' exception is swallowed, so an empty result and a query failure both end on a new empty
    ''' Document.
    ''' </summary>
    Public Overrides Sub MoveToPrevious()
        Dim df As New Database.DocumentFacade

        Dim dl As Common.Business.Document
        ' gets the Document in question
        Dim where As String = Database.Columns.Document.DocumentIDColumn + "<" + Me.Document.DocumentID.ToString & " ORDER BY " & Database.Columns.Document.DocumentIDColumn & " DESC"
        dl = Nothing
        Try
            dl = df.GetDocumentListWhere(where)(0)
        Catch ex As Exception
        End Try

        If dl Is Nothing Then dl = New Common.Business.Document
        ChangeDocument(Nothing, New Common.DocumentEventArgs(dl))
    End Sub

    ''' <summary>
    ''' Exceptions from validation or the database are shown in a message box and not rethrown, so
    ''' callers cannot tell from Save whether anything was written.
    ''' </summary>
    Public Overrides Sub Save()
        Try
            SaveDocument()
        Catch e As System.Exception
            MessageBox.Show(e.Message, "Show Document", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' A DocumentID above zero means the row is updated. Otherwise the row is inserted and the
    ''' returned ID is stored, so a second Save of the same object updates it instead of inserting
    ''' again.
    ''' </summary>
    Private Sub SaveDocument()
        If m_Document Is Nothing Then Exit Sub

        ' Validation sets m_IsValid to False, then to True only when no handler cancels.
        ValidateDocument()

        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + m_Errors)
        End If

        Dim f As New Database.DocumentFacade
        If m_Document.DocumentID > 0 Then
            f.UpdateDocument(m_Document)
        Else
            m_Document.DocumentID = f.InsertDocument(m_Document)
        End If

        ' Runs only after the document write, so if the log fails validation the document has
        ' already been stored.
        SaveLog()
    End Sub

    Private Sub SaveLog()
        If m_Log Is Nothing Then Exit Sub

        ValidateLog()

        If m_IsValid = False Then
            Throw New Exception("An error occured while attempting to save information!" + Environment.NewLine + m_Errors)
        End If

        Dim f As New Database.LogFacade
        If m_Log.LogID > 0 Then
            f.UpdateLog(m_Log)
        Else
            m_Log.LogID = f.InsertLog(m_Log)
        End If
    End Sub

    ''' <summary>
    ''' With no handlers attached, e.Cancel stays False and the document always counts as valid.
    ''' </summary>
    Private Sub ValidateDocument()
        Dim e As New System.ComponentModel.CancelEventArgs
        e.Cancel = False
        RaiseEvent DocumentValidating(Me, e)
        m_IsValid = False
        If e.Cancel = True Then Exit Sub

        m_IsValid = True
    End Sub

    ''' <summary>
    ''' Same pattern as ValidateDocument, using LogValidating; its result replaces the document's
    ''' result in m_IsValid.
    ''' </summary>
    Private Sub ValidateLog()
        Dim e As New System.ComponentModel.CancelEventArgs
        e.Cancel = False
        RaiseEvent LogValidating(Me, e)
        m_IsValid = False
        If e.Cancel = True Then Exit Sub

        m_IsValid = True
    End Sub

#End Region

End Class
