' Typed access to a row of a LoginTable: a key, an integer user ID, a timestamp, a reset flag, and
' three string columns named Password, Question and Answer. Each property goes through the base
' DataRow indexer with column objects from the table cached in the constructor. Each column has a
' DBNull test and writer, and every getter throws on DBNull.
Namespace Schema

<System.Diagnostics.DebuggerStepThrough()> _
Public Class LoginRow
    Inherits DataRow

    Private m_LoginTable As LoginTable

    Friend Sub New(ByVal rb As DataRowBuilder)
        MyBase.New(rb)

        ' This must follow MyBase.New, which is what makes Table available to cast.
        Me.m_LoginTable = CType(Me.Table, LoginTable)

    End Sub

    Public Property LoginID() As Integer
        Get
            Return CType(Me(Me.m_LoginTable.LoginIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_LoginTable.LoginIDColumn) = value
        End Set
    End Property

    Public Property Answer() As String
        Get
            ' Returns the stored text exactly; the property applies no transformation in either
            ' direction.
            Return CType(Me(Me.m_LoginTable.AnswerColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LoginTable.AnswerColumn) = value
        End Set
    End Property

    Public Property DateStamp() As DateTime
        Get
            Return CType(Me(Me.m_LoginTable.DateStampColumn), DateTime)
        End Get

        Set(ByVal Value As DateTime)
            Me(Me.m_LoginTable.DateStampColumn) = value
        End Set
    End Property

    Public Property IsReset() As Boolean
        Get
            ' A DBNull IsReset does not read as False, because CType throws InvalidCastException.
            ' IsIsResetColumnNull must be checked before treating the flag as set or clear.
            Return CType(Me(Me.m_LoginTable.IsResetColumn), Boolean)
        End Get

        Set(ByVal Value As Boolean)
            Me(Me.m_LoginTable.IsResetColumn) = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return CType(Me(Me.m_LoginTable.PasswordColumn), String)
        End Get

        Set(ByVal Value As String)
            ' Stores the given string as is, with no processing between caller and cell.
            Me(Me.m_LoginTable.PasswordColumn) = value
        End Set
    End Property

    Public Property Question() As String
        Get
            Return CType(Me(Me.m_LoginTable.QuestionColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LoginTable.QuestionColumn) = value
        End Set
    End Property

    Public Property UserID() As Integer
        Get
            ' Returns only the stored integer; the matching user row is not fetched.
            Return CType(Me(Me.m_LoginTable.UserIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_LoginTable.UserIDColumn) = value
        End Set
    End Property

    Public Function IsLoginIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_LoginTable.LoginIDColumn)
    End Function

    Public Function IsAnswerColumnNull() As Boolean
        Return Me.IsNull(Me.m_LoginTable.AnswerColumn)
    End Function

    Public Function IsDateStampColumnNull() As Boolean
        ' Returns True for DBNull and guards the throwing DateStamp getter.
        Return Me.IsNull(Me.m_LoginTable.DateStampColumn)
    End Function

    Public Function IsIsResetColumnNull() As Boolean
        Return Me.IsNull(Me.m_LoginTable.IsResetColumn)
    End Function

    Public Function IsPasswordColumnNull() As Boolean
        Return Me.IsNull(Me.m_LoginTable.PasswordColumn)
    End Function

    Public Function IsQuestionColumnNull() As Boolean
        Return Me.IsNull(Me.m_LoginTable.QuestionColumn)
    End Function

    Public Function IsUserIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_LoginTable.UserIDColumn)
    End Function

    Public Sub SetLoginIDColumnNull()
        Me(Me.m_LoginTable.LoginIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetAnswerColumnNull()
        Me(Me.m_LoginTable.AnswerColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetDateStampColumnNull()
        Me(Me.m_LoginTable.DateStampColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetIsResetColumnNull()
        ' Leaves the flag neither True nor False. Readers must then go through
        ' IsIsResetColumnNull, or the getter throws.
        Me(Me.m_LoginTable.IsResetColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetPasswordColumnNull()
        Me(Me.m_LoginTable.PasswordColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetQuestionColumnNull()
        Me(Me.m_LoginTable.QuestionColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetUserIDColumnNull()
        Me(Me.m_LoginTable.UserIDColumn) = System.Convert.DBNull
    End Sub

End Class
End Namespace
