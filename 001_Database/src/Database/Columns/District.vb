' Supplies the four column names used for districts as fixed strings, each in two spellings: a
' Column form wrapped in square brackets and a bare form. Private shared fields hold the text and
' shared read-only properties of the same name return it, so callers read them through the class
' name and never need an instance.
Namespace Database.Columns '================================================================== DISTRICT 
    Public Class District

#Region " Class Member Declarations "
        ''' <summary>
        ''' Every pair keeps one rule: the Column string is the bare string wrapped in brackets, so
        ''' DistrictID gives "DistrictID" and DistrictIDColumn gives "[DistrictID]". Renaming a
        ''' column means changing both fields together, or the two spellings will disagree.
        ''' </summary>
        Private Shared m_DistrictIDColumn As String = "[DistrictID]"
        Private Shared m_DistrictID As String = "DistrictID"

        ''' <summary>
        ''' Location declares the same two strings for its country column, so both classes spell
        ''' this name identically.
        ''' </summary>
        Private Shared m_CountryIDColumn As String = "[CountryID]"
        Private Shared m_CountryID As String = "CountryID"

        Private Shared m_NameColumn As String = "[Name]"
        Private Shared m_Name As String = "Name"

        Private Shared m_ShortNameColumn As String = "[ShortName]"
        Private Shared m_ShortName As String = "ShortName"

#End Region

        Public Shared ReadOnly Property DistrictIDColumn() As String
            Get
                Return m_DistrictIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property DistrictID() As String
            Get
                Return m_DistrictID
            End Get
        End Property

        Public Shared ReadOnly Property CountryIDColumn() As String
            Get
                Return m_CountryIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property CountryID() As String
            Get
                Return m_CountryID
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

        Public Shared ReadOnly Property ShortNameColumn() As String
            Get
                Return m_ShortNameColumn
            End Get
        End Property
        Public Shared ReadOnly Property ShortName() As String
            Get
                Return m_ShortName
            End Get
        End Property

    End Class
End Namespace
