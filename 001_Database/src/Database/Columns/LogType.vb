' Supplies the two column names used for log types, each as a bracketed Column string and a bare
' string, through shared read-only properties over private shared fields.
Namespace Database.Columns '========================================================== LOGTYPE
    Public Class LogType

#Region " Class Member Declarations "
        ''' <summary>
        ''' LogTypeIDColumn returns "[LogTypeID]" and LogTypeID returns "LogTypeID"; both fields of
        ''' a pair must be changed together.
        ''' </summary>
        Private Shared m_LogTypeIDColumn As String = "[LogTypeID]"
        Private Shared m_LogTypeID As String = "LogTypeID"

        Private Shared m_NameColumn As String = "[Name]"
        Private Shared m_Name As String = "Name"

#End Region

        Public Shared ReadOnly Property LogTypeIDColumn() As String
            Get
                Return m_LogTypeIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property LogTypeID() As String
            Get
                Return m_LogTypeID
            End Get
        End Property

        Public Shared ReadOnly Property NameColumn() As String
            Get
                Return m_NameColumn
            End Get
        End Property
        Public Shared ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

    End Class
End Namespace
