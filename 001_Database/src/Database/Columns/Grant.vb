' Supplies the eight column names used for grants as fixed strings, each in a bracketed Column
' form and a bare form. Private shared fields hold the text and paired shared read-only properties
' return it, so the values are read through the class name and stay fixed for the run. Some names
' here repeat in other column classes with identical spelling.
Namespace Database.Columns '================================================================ GRANT 
    Public Class Grant

#Region " Class Member Declarations "
        ''' <summary>
        ''' Each pair keeps the rule that the Column field equals the bare field inside square
        ''' brackets, for example "[GrantID]" beside "GrantID"; a rename must touch both.
        ''' </summary>
        Private Shared m_GrantIDColumn As String = "[GrantID]"
        Private Shared m_GrantID As String = "GrantID"

        ''' <summary>
        ''' Document and Login declare this same DateStamp pair.
        ''' </summary>
        Private Shared m_DateStampColumn As String = "[DateStamp]"
        Private Shared m_DateStamp As String = "DateStamp"

        Private Shared m_EligibilityDateColumn As String = "[EligibilityDate]"
        Private Shared m_EligibilityDate As String = "EligibilityDate"

        ''' <summary>
        ''' Document declares this same EmployeeID pair, so both classes give one spelling for the
        ''' column.
        ''' </summary>
        Private Shared m_EmployeeIDColumn As String = "[EmployeeID]"
        Private Shared m_EmployeeID As String = "EmployeeID"

        Private Shared m_IsEnrolledColumn As String = "[IsEnrolled]"
        Private Shared m_IsEnrolled As String = "IsEnrolled"

        Private Shared m_NotesColumn As String = "[Notes]"
        Private Shared m_Notes As String = "Notes"

        ''' <summary>
        ''' Number appears in Document with the same two spellings.
        ''' </summary>
        Private Shared m_NumberColumn As String = "[Number]"
        Private Shared m_Number As String = "Number"

        Private Shared m_ValueColumn As String = "[Value]"
        Private Shared m_Value As String = "Value"

#End Region

        ''' <summary>
        ''' Properties expose only getters over the private fields, so outside code can read but
        ''' never reassign the names.
        ''' </summary>
        Public Shared ReadOnly Property GrantIDColumn() As String
            Get
                Return m_GrantIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property GrantID() As String
            Get
                Return m_GrantID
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

        Public Shared ReadOnly Property EligibilityDateColumn() As String
            Get
                Return m_EligibilityDateColumn
            End Get
        End Property
        Public Shared ReadOnly Property EligibilityDate() As String
            Get
                Return m_EligibilityDate
            End Get
        End Property

        Public Shared ReadOnly Property EmployeeIDColumn() As String
            Get
                Return m_EmployeeIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property EmployeeID() As String
            Get
                Return m_EmployeeID
            End Get
        End Property

        Public Shared ReadOnly Property IsEnrolledColumn() As String
            Get
                Return m_IsEnrolledColumn
            End Get
        End Property
        Public Shared ReadOnly Property IsEnrolled() As String
            Get
                Return m_IsEnrolled
            End Get
        End Property

        Public Shared ReadOnly Property NotesColumn() As String
            Get
                Return m_NotesColumn
            End Get
        End Property
        Public Shared ReadOnly Property Notes() As String
            Get
                Return m_Notes
            End Get
        End Property

        Public Shared ReadOnly Property NumberColumn() As String
            Get
                Return m_NumberColumn
            End Get
        End Property
        Public Shared ReadOnly Property Number() As String
            Get
                Return m_Number
            End Get
        End Property

        Public Shared ReadOnly Property ValueColumn() As String
            Get
                Return m_ValueColumn
            End Get
        End Property
        ''' <summary>
        ''' Value is the last of the eight pairs; a new column follows the same field-and-property
        ''' pattern.
        ''' </summary>
        Public Shared ReadOnly Property Value() As String
            Get
                Return m_Value
            End Get
        End Property

    End Class
End Namespace
