' Holds one log entry and, on first read, fetches its related Document, LogType and User through
' facades using the stored IDs, then caches each result. An instance can be built with defaults,
' from explicit values, or from a Schema.LogRow. Save, Delete and Update only raise events
' carrying the entry, leaving any persistence to the attached handlers.
Option Strict Off
Imports Database
Imports System.Text

Namespace Common.Business
    <Serializable()> _
    Public Class Log

        ''' <summary>
        ''' Stays -1 until a constructor or the setter supplies an ID.
        ''' </summary>
        Private m_LogID As Int32 = -1

        ''' <summary>
        ''' Defaults to a fixed literal date rather than the current time, so every default-built
        ''' entry carries the same stamp until DateStamp is set.
        ''' </summary>
        Private m_DateStamp As DateTime = #4/25/2006#
        Private m_Description As String = "--"
        ''' <summary>
        ''' Zero document and log type IDs, and the -1 user ID below, all fail the greater-than-zero
        ''' check in the lazy loaders, so a default-built entry never queries for related objects.
        ''' </summary>
        Private m_DocumentID As Int32 = 0
        Private m_LogTypeID As Int32 = 0
        Private m_Name As String = "--"
        Private m_UserID As Int32 = -1


        ''' <summary>
        ''' Caches for the three related objects; each stays Nothing until it is read with a match
        ''' or assigned.
        ''' </summary>
        Private m_Document As Document
        Private m_LogType As LogType
        Private m_User As User


        Public Sub New()
            MyBase.New()
            InitializeClass()

        End Sub

        ''' <summary>
        ''' Copies each argument as given, including Nothing strings, which would make ToString
        ''' return an empty string.
        ''' </summary>
        Public Sub New( _
        ByVal LogID As Int32, _
        ByVal DateStamp As DateTime, _
        ByVal Description As String, _
        ByVal DocumentID As Int32, _
        ByVal LogTypeID As Int32, _
        ByVal Name As String, _
        ByVal UserID As Int32 _
        )
            m_LogID = LogID
            m_DateStamp = DateStamp
            m_Description = Description
            m_DocumentID = DocumentID
            m_LogTypeID = LogTypeID
            m_Name = Name
            m_UserID = UserID

        End Sub


        ''' <summary>
        ''' Maps each column of the typed row one to one; the related objects are left to load on
        ''' first read.
        ''' </summary>
        Public Sub New(ByVal row As Schema.LogRow)
            m_LogID = row.LogID
            m_DateStamp = row.DateStamp
            m_Description = row.Description
            m_DocumentID = row.DocumentID
            m_LogTypeID = row.LogTypeID
            m_Name = row.Name
            m_UserID = row.UserID

        End Sub
        Public Property LogID() As Int32
            Get
                Return m_LogID
            End Get
            Set(ByVal value As Int32)
                m_LogID = value
            End Set
        End Property

        Public Property DateStamp() As DateTime
            Get
                Return m_DateStamp
            End Get
            Set(ByVal value As DateTime)
                m_DateStamp = value
            End Set
        End Property
        Public Property Description() As String
            Get
                Return m_Description
            End Get
            Set(ByVal value As String)
                m_Description = value
            End Set
        End Property
        Public Property DocumentID() As Int32
            Get
                Return m_DocumentID
            End Get
            Set(ByVal value As Int32)
                m_DocumentID = value
            End Set
        End Property
        Public Property LogTypeID() As Int32
            Get
                Return m_LogTypeID
            End Get
            Set(ByVal value As Int32)
                m_LogTypeID = value
            End Set
        End Property
        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
            End Set
        End Property
        Public Property UserID() As Int32
            Get
                Return m_UserID
            End Get
            Set(ByVal value As Int32)
                m_UserID = value
            End Set
        End Property
        ''' <summary>
        ''' A lookup runs only while the cache is Nothing, so an ID of 0 or a missing row causes a
        ''' fresh query on every read. Assigning a Document leaves DocumentID unchanged. LogType and
        ''' User below follow the same rule.
        ''' </summary>
        Public Property Document() As Document
            Get
                If m_Document Is Nothing Then
                    LazyLoadDocument()
                End If
                Return m_Document
            End Get
            Set(ByVal value As Document)
                m_Document = value
            End Set
        End Property
        Public Property LogType() As LogType
            Get
                If m_LogType Is Nothing Then
                    LazyLoadLogType()
                End If
                Return m_LogType
            End Get
            Set(ByVal value As LogType)
                m_LogType = value
            End Set
        End Property
        Public Property User() As User
            Get
                If m_User Is Nothing Then
                    LazyLoadUser()
                End If
                Return m_User
            End Get
            Set(ByVal value As User)
                m_User = value
            End Set
        End Property


        ' Events to do updates and deletes in loose coupling
        Public Event Create As LogEventHandler
        Public Event Remove As LogEventHandler
        Public Event Edit As LogEventHandler


        Private Sub InitializeClass()
            ' Do customizations here
        End Sub

        ''' <summary>
        ''' Only raises Create; when no handler is attached, nothing is stored. Delete and Update
        ''' behave the same way with Remove and Edit.
        ''' </summary>
        Public Sub Save()
            RaiseEvent Create(Me, New LogEventArgs(Me))
        End Sub

        Public Sub Delete()
            RaiseEvent Remove(Me, New LogEventArgs(Me))
        End Sub

        Public Sub Update()
            RaiseEvent Edit(Me, New LogEventArgs(Me))
        End Sub


        'Lazy Load the associated object
        Private Sub LazyLoadDocument()
            ' A non-positive DocumentID skips the query and leaves the cache Nothing.
            If m_DocumentID > 0 Then
                Dim documentFacade As New DocumentFacade
                Dim colDocument As List(Of Document)

                ' For DocumentID 12, the filter is "[DocumentID]=12".
                Dim Where As String = "[DocumentID]=" & m_DocumentID.ToString
                colDocument = documentFacade.GetDocumentListWhere(Where)

                ' An empty result leaves Document as Nothing.
                m_Document = System.Linq.Enumerable.FirstOrDefault(colDocument)
            End If
        End Sub
        'Lazy Load the associated object
        Private Sub LazyLoadLogType()
            ' Same pattern as LazyLoadDocument, keyed on LogTypeID.
            If m_LogTypeID > 0 Then
                Dim logTypeFacade As New LogTypeFacade
                Dim colLogType As List(Of LogType)

                Dim Where As String = "[LogTypeID]=" & m_LogTypeID.ToString
                colLogType = logTypeFacade.GetLogTypeListWhere(Where)

                m_LogType = System.Linq.Enumerable.FirstOrDefault(colLogType)
            End If
        End Sub
        'Lazy Load the associated object
        Private Sub LazyLoadUser()
            ' Same pattern as LazyLoadDocument, keyed on UserID; the default of -1 never queries.
            If m_UserID > 0 Then
                Dim userFacade As New UserFacade
                Dim colUser As List(Of User)

                Dim Where As String = "[UserID]=" & m_UserID.ToString
                colUser = userFacade.GetUserListWhere(Where)

                m_User = System.Linq.Enumerable.FirstOrDefault(colUser)
            End If
        End Sub


        ''' <summary>
        ''' Writes "Field=value::" pairs in declared order, with DateStamp formatted by
        ''' DateTime.ToString under the current culture. Any Nothing string field throws inside the
        ''' Try, so the result becomes an empty string. Related objects are left out, so no lookups
        ''' run.
        ''' </summary>
        Public Overrides Function ToString() As String
            Try
                Dim sb As New StringBuilder
                sb.Append("LogID=" & LogID.ToString & "::")
                sb.Append("DateStamp=" & DateStamp.ToString & "::")
                sb.Append("Description=" & Description.ToString & "::")
                sb.Append("DocumentID=" & DocumentID.ToString & "::")
                sb.Append("LogTypeID=" & LogTypeID.ToString & "::")
                sb.Append("Name=" & Name.ToString & "::")
                sb.Append("UserID=" & UserID.ToString & "::")

                Return sb.ToString()
            Catch ex As Exception
                Return ""
            End Try

        End Function

    End Class

End Namespace
