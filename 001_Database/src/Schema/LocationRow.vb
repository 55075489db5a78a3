' Exposes a location record held in a LocationTable as typed properties. It has integer keys for
' the location, company and country, plus string fields for name, address lines, locality,
' territory, postal code, and phone and fax numbers. Each property goes through the base DataRow
' indexer with a column object taken from the table cached in the constructor. Every column has a
' DBNull test and a DBNull writer, and every getter throws on DBNull, so the test must come before
' a read of any column that may be empty.
Namespace Schema

''' <summary>
''' When stepping in the debugger, it passes over these accessors instead of entering them.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
Public Class LocationRow
    Inherits DataRow

    ''' <summary>
    ''' Set once in the constructor and never reassigned; all accessors depend on it being a
    ''' LocationTable.
    ''' </summary>
    Private m_LocationTable As LocationTable

    ''' <summary>
    ''' Reachable only within this assembly. A DataTable supplies the DataRowBuilder when it creates
    ''' a row, and MyBase.New uses it to attach the row.
    ''' </summary>
    Friend Sub New(ByVal rb As DataRowBuilder)
        MyBase.New(rb)

        Me.m_LocationTable = CType(Me.Table, LocationTable)

    End Sub

    Public Property LocationID() As Integer
        Get
            ' CType unboxes the stored Integer, so a cell holding 42 returns 42. A DBNull cell
            ' throws InvalidCastException, and IsLocationIDColumnNull is the guard.
            Return CType(Me(Me.m_LocationTable.LocationIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_LocationTable.LocationIDColumn) = value
        End Set
    End Property

    Public Property Address1() As String
        Get
            Return CType(Me(Me.m_LocationTable.Address1Column), String)
        End Get

        Set(ByVal Value As String)
            ' Outside BeginEdit the value becomes current immediately; inside it, only the
            ' proposed version changes until EndEdit. The table's column change events fire either
            ' way.
            Me(Me.m_LocationTable.Address1Column) = value
        End Set
    End Property

    Public Property Address2() As String
        Get
            ' String getters throw on DBNull as well, because CType does not turn DBNull into
            ' Nothing or an empty string. An unset Address2 must therefore be checked with
            ' IsAddress2ColumnNull.
            Return CType(Me(Me.m_LocationTable.Address2Column), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LocationTable.Address2Column) = value
        End Set
    End Property

    Public Property Address3() As String
        Get
            Return CType(Me(Me.m_LocationTable.Address3Column), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LocationTable.Address3Column) = value
        End Set
    End Property

    Public Property CompanyID() As Integer
        Get
            ' CompanyID is read the same way as the key, so a null company cell throws rather than
            ' reading as 0.
            Return CType(Me(Me.m_LocationTable.CompanyIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_LocationTable.CompanyIDColumn) = value
        End Set
    End Property

    Public Property CountryID() As Integer
        Get
            Return CType(Me(Me.m_LocationTable.CountryIDColumn), Integer)
        End Get

        Set(ByVal Value As Integer)
            Me(Me.m_LocationTable.CountryIDColumn) = value
        End Set
    End Property

    Public Property FaxNumber() As String
        Get
            Return CType(Me(Me.m_LocationTable.FaxNumberColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LocationTable.FaxNumberColumn) = value
        End Set
    End Property

    Public Property Locality() As String
        Get
            Return CType(Me(Me.m_LocationTable.LocalityColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LocationTable.LocalityColumn) = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return CType(Me(Me.m_LocationTable.NameColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LocationTable.NameColumn) = value
        End Set
    End Property

    Public Property Phone1() As String
        Get
            ' Phone1 and Phone2 are independent columns, and reading one never falls back to the
            ' other when it is null.
            Return CType(Me(Me.m_LocationTable.Phone1Column), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LocationTable.Phone1Column) = value
        End Set
    End Property

    Public Property Phone2() As String
        Get
            Return CType(Me(Me.m_LocationTable.Phone2Column), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LocationTable.Phone2Column) = value
        End Set
    End Property

    Public Property PostalCode() As String
        Get
            Return CType(Me(Me.m_LocationTable.PostalCodeColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LocationTable.PostalCodeColumn) = value
        End Set
    End Property

    Public Property ShortName() As String
        Get
            Return CType(Me(Me.m_LocationTable.ShortNameColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LocationTable.ShortNameColumn) = value
        End Set
    End Property

    Public Property Territory() As String
        Get
            ' Like every getter here, it returns the stored text unchanged, with no trimming or
            ' formatting between the cell and the caller.
            Return CType(Me(Me.m_LocationTable.TerritoryColumn), String)
        End Get

        Set(ByVal Value As String)
            Me(Me.m_LocationTable.TerritoryColumn) = value
        End Set
    End Property

    Public Function IsLocationIDColumnNull() As Boolean
        ' Returns True when the cell holds DBNull. This and its siblings let a caller learn,
        ' without an exception, whether a getter call will succeed.
        Return Me.IsNull(Me.m_LocationTable.LocationIDColumn)
    End Function

    Public Function IsAddress1ColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.Address1Column)
    End Function

    Public Function IsAddress2ColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.Address2Column)
    End Function

    Public Function IsAddress3ColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.Address3Column)
    End Function

    Public Function IsCompanyIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.CompanyIDColumn)
    End Function

    Public Function IsCountryIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.CountryIDColumn)
    End Function

    Public Function IsFaxNumberColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.FaxNumberColumn)
    End Function

    Public Function IsLocalityColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.LocalityColumn)
    End Function

    Public Function IsNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.NameColumn)
    End Function

    Public Function IsPhone1ColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.Phone1Column)
    End Function

    Public Function IsPhone2ColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.Phone2Column)
    End Function

    Public Function IsPostalCodeColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.PostalCodeColumn)
    End Function

    Public Function IsShortNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.ShortNameColumn)
    End Function

    Public Function IsTerritoryColumnNull() As Boolean
        Return Me.IsNull(Me.m_LocationTable.TerritoryColumn)
    End Function

    Public Sub SetLocationIDColumnNull()
        ' Stores DBNull, the value the test functions check for. A column that disallows nulls
        ' makes the base row reject it.
        Me(Me.m_LocationTable.LocationIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetAddress1ColumnNull()
        Me(Me.m_LocationTable.Address1Column) = System.Convert.DBNull
    End Sub

    Public Sub SetAddress2ColumnNull()
        Me(Me.m_LocationTable.Address2Column) = System.Convert.DBNull
    End Sub

    Public Sub SetAddress3ColumnNull()
        ' Clearing one address line leaves the other two untouched, since each line is its own
        ' column.
        Me(Me.m_LocationTable.Address3Column) = System.Convert.DBNull
    End Sub

    Public Sub SetCompanyIDColumnNull()
        Me(Me.m_LocationTable.CompanyIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetCountryIDColumnNull()
        Me(Me.m_LocationTable.CountryIDColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetFaxNumberColumnNull()
        Me(Me.m_LocationTable.FaxNumberColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetLocalityColumnNull()
        Me(Me.m_LocationTable.LocalityColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetNameColumnNull()
        Me(Me.m_LocationTable.NameColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetPhone1ColumnNull()
        Me(Me.m_LocationTable.Phone1Column) = System.Convert.DBNull
    End Sub

    Public Sub SetPhone2ColumnNull()
        Me(Me.m_LocationTable.Phone2Column) = System.Convert.DBNull
    End Sub

    Public Sub SetPostalCodeColumnNull()
        Me(Me.m_LocationTable.PostalCodeColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetShortNameColumnNull()
        Me(Me.m_LocationTable.ShortNameColumn) = System.Convert.DBNull
    End Sub

    Public Sub SetTerritoryColumnNull()
        ' After this call, IsTerritoryColumnNull returns True and the Territory getter throws
        ' until a string is assigned again.
        Me(Me.m_LocationTable.TerritoryColumn) = System.Convert.DBNull
    End Sub

End Class
End Namespace
