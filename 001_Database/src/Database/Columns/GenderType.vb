' Supplies the two column names used for gender types, each as a bracketed Column string and a
' bare string, through shared read-only properties backed by private shared fields.
Namespace Database.Columns '============================================================ GENDERTYPE 
    Public Class GenderType

#Region " Class Member Declarations "
        ''' <summary>
        ''' GenderTypeIDColumn returns "[GenderTypeID]" and GenderTypeID returns "GenderTypeID";
        ''' both fields of a pair must change together.
        ''' </summary>
        Private Shared m_GenderTypeIDColumn As String = "[GenderTypeID]"
        Private Shared m_GenderTypeID As String = "GenderTypeID"

        Private Shared m_NameColumn As String = "[Name]"
        Private Shared m_Name As String = "Name"

#End Region

        Public Shared ReadOnly Property GenderTypeIDColumn() As String
            Get
                Return m_GenderTypeIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property GenderTypeID() As String
            Get
                Return m_GenderTypeID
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
