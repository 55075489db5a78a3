' Supplies the seven column names used for logins as fixed strings, each in a bracketed Column
' form and a bare form. Private shared fields hold the text and paired shared read-only properties
' return it, so the names are read through the class name and stay fixed for the run.
Namespace Database.Columns '====================================================================== LOGIN 
    Public Class Login

#Region " Class Member Declarations "
        ''' <summary>
        ''' Each pair keeps the rule that the Column field is the bare field wrapped in square
        ''' brackets: LoginIDColumn gives "[LoginID]" and LoginID gives "LoginID".
        ''' </summary>
        Private Shared m_LoginIDColumn As String = "[LoginID]"
        Private Shared m_LoginID As String = "LoginID"

        Private Shared m_AnswerColumn As String = "[Answer]"
        Private Shared m_Answer As String = "Answer"

        ''' <summary>
        ''' Document and Grant declare this same DateStamp pair.
        ''' </summary>
        Private Shared m_DateStampColumn As String = "[DateStamp]"
        Private Shared m_DateStamp As String = "DateStamp"

        Private Shared m_IsResetColumn As String = "[IsReset]"
        Private Shared m_IsReset As String = "IsReset"

        Private Shared m_PasswordColumn As String = "[Password]"
        Private Shared m_Password As String = "Password"

        Private Shared m_QuestionColumn As String = "[Question]"
        Private Shared m_Question As String = "Question"

        ''' <summary>
        ''' UserID appears only in this class among the column classes.
        ''' </summary>
        Private Shared m_UserIDColumn As String = "[UserID]"
        Private Shared m_UserID As String = "UserID"

#End Region

        ''' <summary>
        ''' The properties expose only getters, so outside code cannot change the names these fields
        ''' hold.
        ''' </summary>
        Public Shared ReadOnly Property LoginIDColumn() As String
            Get
                Return m_LoginIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property LoginID() As String
            Get
                Return m_LoginID
            End Get
        End Property

        Public Shared ReadOnly Property AnswerColumn() As String
            Get
                Return m_AnswerColumn
            End Get
        End Property
        Public Shared ReadOnly Property Answer() As String
            Get
                Return m_Answer
            End Get
        End Property

        Public Shared ReadOnly Property DateStampColumn() As String
            Get
                Return m_DateStampColumn
            End Get
        End Property
        Public Shared ReadOnly Property DateStamp() As String
            Get
                Return m_DateStamp
            End Get
        End Property

        Public Shared ReadOnly Property IsResetColumn() As String
            Get
                Return m_IsResetColumn
            End Get
        End Property
        Public Shared ReadOnly Property IsReset() As String
            Get
                Return m_IsReset
            End Get
        End Property

        Public Shared ReadOnly Property PasswordColumn() As String
            Get
                Return m_PasswordColumn
            End Get
        End Property
        Public Shared ReadOnly Property Password() As String
            Get
                Return m_Password
            End Get
        End Property

        Public Shared ReadOnly Property QuestionColumn() As String
            Get
                Return m_QuestionColumn
            End Get
        End Property
        Public Shared ReadOnly Property Question() As String
            Get
                Return m_Question
            End Get
        End Property

        Public Shared ReadOnly Property UserIDColumn() As String
            Get
                Return m_UserIDColumn
            End Get
        End Property
        ''' <summary>
        ''' UserID is the last of the seven pairs; added columns follow the same pattern.
        ''' </summary>
        Public Shared ReadOnly Property UserID() As String
            Get
                Return m_UserID
            End Get
        End Property

    End Class
End Namespace
