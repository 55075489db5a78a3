' Holds one login record, including a password and a question-answer pair, and fetches its User by
' UserID on first read, then caches the result. An instance can be built with defaults, from
' explicit values, or from a Schema.LoginRow. Save, Delete and Update only raise events for
' attached handlers, and ToString masks the password and the answer.
Option Strict Off
Imports Database
Imports System.Text

Namespace Common.Business
    <Serializable()> _
    Public Class Login

        Private m_LoginID As Int32 = -1

        Private m_Answer As String = "--"
        ''' <summary>
        ''' Now is evaluated as each instance is created, so a default-built login is stamped with
        ''' its creation time; the other constructors overwrite that value.
        ''' </summary>
        Private m_DateStamp As DateTime = Now
        Private m_IsReset As Boolean = False
        Private m_Password As String = "--"
        Private m_Question As String = "--"
        ''' <summary>
        ''' A value of 0 keeps LazyLoadUser from querying until a positive UserID is set.
        ''' </summary>
        Private m_UserID As Int32 = 0


        Private m_User As User


        Public Sub New()
            MyBase.New()
            InitializeClass()

        End Sub

        ''' <summary>
        ''' Password and Answer are stored exactly as passed, with no transformation in this class.
        ''' </summary>
        Public Sub New( _
        ByVal LoginID As Int32, _
        ByVal Answer As String, _
        ByVal DateStamp As DateTime, _
        ByVal IsReset As Boolean, _
        ByVal Password As String, _
        ByVal Question As String, _
        ByVal UserID As Int32 _
        )
            m_LoginID = LoginID
            m_Answer = Answer
            m_DateStamp = DateStamp
            m_IsReset = IsReset
            m_Password = Password
            m_Question = Question
            m_UserID = UserID

        End Sub


        ''' <summary>
        ''' Maps each column of the typed row one to one; User is left to load on first read.
        ''' </summary>
        Public Sub New(ByVal row As Schema.LoginRow)
            m_LoginID = row.LoginID
            m_Answer = row.Answer
            m_DateStamp = row.DateStamp
            m_IsReset = row.IsReset
            m_Password = row.Password
            m_Question = row.Question
            m_UserID = row.UserID

        End Sub
        Public Property LoginID() As Int32
            Get
                Return m_LoginID
            End Get
            Set(ByVal value As Int32)
                m_LoginID = value
            End Set
        End Property

        Public Property Answer() As String
            Get
                Return m_Answer
            End Get
            Set(ByVal value As String)
                m_Answer = value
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
        Public Property IsReset() As Boolean
            Get
                Return m_IsReset
            End Get
            Set(ByVal value As Boolean)
                m_IsReset = value
            End Set
        End Property
        Public Property Password() As String
            Get
                Return m_Password
            End Get
            Set(ByVal value As String)
                m_Password = value
            End Set
        End Property
        Public Property Question() As String
            Get
                Return m_Question
            End Get
            Set(ByVal value As String)
                m_Question = value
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
        ''' A lookup runs only while the cache is Nothing, so a zero UserID or a missing row causes
        ''' a fresh query on every read. Assigning a User does not change UserID.
        ''' </summary>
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
        Public Event Create As LoginEventHandler
        Public Event Remove As LoginEventHandler
        Public Event Edit As LoginEventHandler


        Private Sub InitializeClass()
            ' Do customizations here
        End Sub

        ''' <summary>
        ''' Only raises Create; when no handler is attached, nothing is stored. Delete and Update
        ''' behave the same way with Remove and Edit.
        ''' </summary>
        Public Sub Save()
            RaiseEvent Create(Me, New LoginEventArgs(Me))
        End Sub

        Public Sub Delete()
            RaiseEvent Remove(Me, New LoginEventArgs(Me))
        End Sub

        Public Sub Update()
            RaiseEvent Edit(Me, New LoginEventArgs(Me))
        End Sub


        'Lazy Load the associated object
        Private Sub LazyLoadUser()
            ' A non-positive UserID skips the query, so the user stays Nothing. For UserID 5, the
            ' filter is "[UserID]=5".
            If m_UserID > 0 Then
                Dim userFacade As New UserFacade
                Dim colUser As List(Of User)

                Dim Where As String = "[UserID]=" & m_UserID.ToString
                colUser = userFacade.GetUserListWhere(Where)

                ' An empty result leaves User as Nothing.
                m_User = System.Linq.Enumerable.FirstOrDefault(colUser)
            End If
        End Sub


        ''' <summary>
        ''' Answer and Password are always written as eight asterisks whatever their value, so
        ''' neither appears in the output. Question is printed as stored, and a Nothing Question
        ''' makes the whole result an empty string through the Catch.
        ''' </summary>
        Public Overrides Function ToString() As String
            Try
                Dim sb As New StringBuilder
                sb.Append("LoginID=" & LoginID.ToString & "::")
                sb.Append("Answer=" & "********" & "::")
                sb.Append("DateStamp=" & DateStamp.ToString & "::")
                sb.Append("IsReset=" & IsReset.ToString & "::")
                sb.Append("Password=" & "********" & "::")
                sb.Append("Question=" & Question.ToString & "::")
                sb.Append("UserID=" & UserID.ToString & "::")

                Return sb.ToString()
            Catch ex As Exception
                Return ""
            End Try

        End Function

    End Class

End Namespace
