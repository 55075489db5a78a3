' Supplies the two column names used for laborers, each as a bracketed Column string and a bare
' string, through shared read-only properties backed by private shared fields.
Namespace Database.Columns '================================================================ LABORER 
    Public Class Laborer

#Region " Class Member Declarations "
        ''' <summary>
        ''' LaborerIDColumn returns "[LaborerID]" and LaborerID returns "LaborerID"; the two fields
        ''' of a pair must stay in step.
        ''' </summary>
        Private Shared m_LaborerIDColumn As String = "[LaborerID]"
        Private Shared m_LaborerID As String = "LaborerID"

        Private Shared m_NameColumn As String = "[Name]"
        Private Shared m_Name As String = "Name"

#End Region

        Public Shared ReadOnly Property LaborerIDColumn() As String
            Get
                Return m_LaborerIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property LaborerID() As String
            Get
                Return m_LaborerID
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
