' Supplies the two column names used for mobility types, each as a bracketed Column string and a
' bare string, through shared read-only properties backed by private shared fields.
Namespace Database.Columns '================================================================ MOBILITYTYPE 
    Public Class MobilityType

#Region " Class Member Declarations "
        ''' <summary>
        ''' MobilityTypeIDColumn returns "[MobilityTypeID]" and MobilityTypeID returns
        ''' "MobilityTypeID"; the two fields of a pair must stay in step.
        ''' </summary>
        Private Shared m_MobilityTypeIDColumn As String = "[MobilityTypeID]"
        Private Shared m_MobilityTypeID As String = "MobilityTypeID"

        Private Shared m_NameColumn As String = "[Name]"
        Private Shared m_Name As String = "Name"

#End Region

        Public Shared ReadOnly Property MobilityTypeIDColumn() As String
            Get
                Return m_MobilityTypeIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property MobilityTypeID() As String
            Get
                Return m_MobilityTypeID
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
