' Supplies the fourteen column names used for locations as fixed strings, each in a bracketed
' Column form and a bare form. Private shared fields hold the text and matching shared read-only
' properties return it, so no instance or initialization call is needed before reading them.
' Location has the longest list in this namespace, and some of its names repeat in other column
' classes with the same spelling.
Namespace Database.Columns '================================================================ LOCATION 
    Public Class Location

#Region " Class Member Declarations "
        ''' <summary>
        ''' Every pair obeys one rule: the Column string is the bare string in square brackets.
        ''' LocationIDColumn returns "[LocationID]" and LocationID returns "LocationID"; renaming
        ''' one field without the other would leave the spellings out of step.
        ''' </summary>
        Private Shared m_LocationIDColumn As String = "[LocationID]"
        Private Shared m_LocationID As String = "LocationID"

        ''' <summary>
        ''' Address1, Address2 and Address3 are three separate columns, each with its own pair of
        ''' fields and properties, rather than one name with an index.
        ''' </summary>
        Private Shared m_Address1Column As String = "[Address1]"
        Private Shared m_Address1 As String = "Address1"

        Private Shared m_Address2Column As String = "[Address2]"
        Private Shared m_Address2 As String = "Address2"

        Private Shared m_Address3Column As String = "[Address3]"
        Private Shared m_Address3 As String = "Address3"

        ''' <summary>
        ''' CompanyID appears only here among these classes.
        ''' </summary>
        Private Shared m_CompanyIDColumn As String = "[CompanyID]"
        Private Shared m_CompanyID As String = "CompanyID"

        ''' <summary>
        ''' District declares this same CountryID pair, so both classes spell the column
        ''' identically.
        ''' </summary>
        Private Shared m_CountryIDColumn As String = "[CountryID]"
        Private Shared m_CountryID As String = "CountryID"

        Private Shared m_FaxNumberColumn As String = "[FaxNumber]"
        Private Shared m_FaxNumber As String = "FaxNumber"

        Private Shared m_LocalityColumn As String = "[Locality]"
        Private Shared m_Locality As String = "Locality"

        ''' <summary>
        ''' Name occurs in every class in this namespace with these same two spellings.
        ''' </summary>
        Private Shared m_NameColumn As String = "[Name]"
        Private Shared m_Name As String = "Name"

        ''' <summary>
        ''' Phone1 and Phone2 are separate columns, each with its own pair, like the three address
        ''' lines.
        ''' </summary>
        Private Shared m_Phone1Column As String = "[Phone1]"
        Private Shared m_Phone1 As String = "Phone1"

        Private Shared m_Phone2Column As String = "[Phone2]"
        Private Shared m_Phone2 As String = "Phone2"

        Private Shared m_PostalCodeColumn As String = "[PostalCode]"
        Private Shared m_PostalCode As String = "PostalCode"

        ''' <summary>
        ''' District also has a ShortName pair with the same text.
        ''' </summary>
        Private Shared m_ShortNameColumn As String = "[ShortName]"
        Private Shared m_ShortName As String = "ShortName"

        Private Shared m_TerritoryColumn As String = "[Territory]"
        Private Shared m_Territory As String = "Territory"

#End Region

        ''' <summary>
        ''' Each property offers only a getter, and the class never assigns its fields after their
        ''' initializers, so every read returns the same text.
        ''' </summary>
        Public Shared ReadOnly Property LocationIDColumn() As String
            Get
                Return m_LocationIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property LocationID() As String
            Get
                Return m_LocationID
            End Get
        End Property

        Public Shared ReadOnly Property Address1Column() As String
            Get
                Return m_Address1Column
            End Get
        End Property
        Public Shared ReadOnly Property Address1() As String
            Get
                Return m_Address1
            End Get
        End Property

        Public Shared ReadOnly Property Address2Column() As String
            Get
                Return m_Address2Column
            End Get
        End Property
        Public Shared ReadOnly Property Address2() As String
            Get
                Return m_Address2
            End Get
        End Property

        Public Shared ReadOnly Property Address3Column() As String
            Get
                Return m_Address3Column
            End Get
        End Property
        Public Shared ReadOnly Property Address3() As String
            Get
                Return m_Address3
            End Get
        End Property

        Public Shared ReadOnly Property CompanyIDColumn() As String
            Get
                Return m_CompanyIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property CompanyID() As String
            Get
                Return m_CompanyID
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

        Public Shared ReadOnly Property FaxNumberColumn() As String
            Get
                Return m_FaxNumberColumn
            End Get
        End Property
        Public Shared ReadOnly Property FaxNumber() As String
            Get
                Return m_FaxNumber
            End Get
        End Property

        Public Shared ReadOnly Property LocalityColumn() As String
            Get
                Return m_LocalityColumn
            End Get
        End Property
        Public Shared ReadOnly Property Locality() As String
            Get
                Return m_Locality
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

        Public Shared ReadOnly Property Phone1Column() As String
            Get
                Return m_Phone1Column
            End Get
        End Property
        Public Shared ReadOnly Property Phone1() As String
            Get
                Return m_Phone1
            End Get
        End Property

        Public Shared ReadOnly Property Phone2Column() As String
            Get
                Return m_Phone2Column
            End Get
        End Property
        Public Shared ReadOnly Property Phone2() As String
            Get
                Return m_Phone2
            End Get
        End Property

        Public Shared ReadOnly Property PostalCodeColumn() As String
            Get
                Return m_PostalCodeColumn
            End Get
        End Property
        Public Shared ReadOnly Property PostalCode() As String
            Get
                Return m_PostalCode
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

        Public Shared ReadOnly Property TerritoryColumn() As String
            Get
                Return m_TerritoryColumn
            End Get
        End Property
        ''' <summary>
        ''' Territory is the last of the fourteen pairs; new columns follow the same two-field,
        ''' two-property pattern.
        ''' </summary>
        Public Shared ReadOnly Property Territory() As String
            Get
                Return m_Territory
            End Get
        End Property

    End Class
End Namespace
