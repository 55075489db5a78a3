' Wraps one applicant row in typed properties covering identity, contact details, address, dates,
' lookup IDs, tax and wage data, and free-text notes. The constructor caches the owning
' ApplicantTable. Every getter, setter, null test and null setter reaches the row's data through
' that table's column objects, so the row only works inside that table type. Getters convert with
' CInt, CStr, CDate, CDbl or CBool, each of which throws on DBNull, so optional fields should be
' read only after their Is...ColumnNull test returns False. The Set...ColumnNull methods clear a
' field by storing DBNull.
Imports System
Imports System.Data

Namespace Schema
	<System.Diagnostics.DebuggerStepThrough()> Public Class ApplicantRow
		Inherits DataRow

		''' <summary>
		''' Cached typed reference to the owning table; every accessor uses it to find its column,
		''' so it must be set before any property is touched, which the constructor does.
		''' </summary>
		Private m_ApplicantTable As ApplicantTable

		''' <summary>
		''' Friend, so only code in this assembly can build the row; the DataRowBuilder carries the
		''' table that the base constructor attaches the row to.
		''' </summary>
		Friend Sub New(ByVal rb As DataRowBuilder)
			MyBase.New(rb)

			' Throws InvalidCastException if the builder came from a table that is not an
			' ApplicantTable.
			Me.m_ApplicantTable = CType(Me.Table, ApplicantTable)
		End Sub

		Public Property [ApplicantID]() As Integer
			Get
				' CInt converts whatever the column holds; DBNull throws InvalidCastException, and
				' a value beyond Integer range throws OverflowException.
				Return CInt(Me(Me.m_ApplicantTable.ApplicantIDColumn))
			End Get
			Set(ByVal Value As Integer)
				' Setting an ID stores it as given; any key constraint on the column is enforced
				' by the table when the value is assigned, not by this property.
				Me(Me.m_ApplicantTable.ApplicantIDColumn) = Value
			End Set
		End Property

		Public Property [Address1]() As String
			Get
				' CStr also fails on DBNull, so a missing address line stored as null must be
				' checked with IsAddress1ColumnNull; an empty string, by contrast, reads back as
				' an empty string.
				Return CStr(Me(Me.m_ApplicantTable.Address1Column))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.Address1Column) = Value
			End Set
		End Property

		Public Property [Address2]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.Address2Column))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.Address2Column) = Value
			End Set
		End Property

		Public Property [Address3]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.Address3Column))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.Address3Column) = Value
			End Set
		End Property

		Public Property [ApplicationDate]() As Date
			Get
				' CDate returns the stored date and time unchanged; no time zone or date-only
				' trimming is applied here.
				Return CDate(Me(Me.m_ApplicantTable.ApplicationDateColumn))
			End Get
			Set(ByVal Value As Date)
				Me(Me.m_ApplicantTable.ApplicationDateColumn) = Value
			End Set
		End Property

		Public Property [BirthDate]() As Date
			Get
				' BirthDate and DateHired are separate columns, and nothing here checks that one
				' precedes the other.
				Return CDate(Me(Me.m_ApplicantTable.BirthDateColumn))
			End Get
			Set(ByVal Value As Date)
				Me(Me.m_ApplicantTable.BirthDateColumn) = Value
			End Set
		End Property

		Public Property [CellPhone]() As String
			Get
				' Phone fields are free text; each phone column holds its own value and is read
				' with CStr, so none is parsed or formatted here.
				Return CStr(Me(Me.m_ApplicantTable.CellPhoneColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.CellPhoneColumn) = Value
			End Set
		End Property

		Public Property [City]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.CityColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.CityColumn) = Value
			End Set
		End Property

		Public Property [CodeID]() As Integer
			Get
				' Lookup IDs such as this one are plain integers here; nothing in this row checks
				' that they match a row in another table.
				Return CInt(Me(Me.m_ApplicantTable.CodeIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_ApplicantTable.CodeIDColumn) = Value
			End Set
		End Property

		Public Property [Comments]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.CommentsColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.CommentsColumn) = Value
			End Set
		End Property

		Public Property [DateHired]() As Date
			Get
				Return CDate(Me(Me.m_ApplicantTable.DateHiredColumn))
			End Get
			Set(ByVal Value As Date)
				Me(Me.m_ApplicantTable.DateHiredColumn) = Value
			End Set
		End Property

		Public Property [DateStamp]() As Date
			Get
				' DateStamp is an ordinary settable column; nothing in this row updates it
				' automatically when other fields change.
				Return CDate(Me(Me.m_ApplicantTable.DateStampColumn))
			End Get
			Set(ByVal Value As Date)
				Me(Me.m_ApplicantTable.DateStampColumn) = Value
			End Set
		End Property

		Public Property [Degrees]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.DegreesColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.DegreesColumn) = Value
			End Set
		End Property

		Public Property [DistrictID]() As Integer
			Get
				Return CInt(Me(Me.m_ApplicantTable.DistrictIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_ApplicantTable.DistrictIDColumn) = Value
			End Set
		End Property

		Public Property [Email]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.EmailColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.EmailColumn) = Value
			End Set
		End Property

		Public Property [Exemptions]() As Integer
			Get
				' Exemptions is an Integer count: storing 3 reads back as 3. If the column held a
				' fractional number, CInt would round it to even, so 2.5 would become 2.
				Return CInt(Me(Me.m_ApplicantTable.ExemptionsColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_ApplicantTable.ExemptionsColumn) = Value
			End Set
		End Property

		Public Property [FaxPhone]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.FaxPhoneColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.FaxPhoneColumn) = Value
			End Set
		End Property

		Public Property [FirstName]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.FirstNameColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.FirstNameColumn) = Value
			End Set
		End Property

		Public Property [GenderTypeID]() As Integer
			Get
				Return CInt(Me(Me.m_ApplicantTable.GenderTypeIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_ApplicantTable.GenderTypeIDColumn) = Value
			End Set
		End Property

		Public Property [HomePhone]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.HomePhoneColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.HomePhoneColumn) = Value
			End Set
		End Property

		Public Property [IsMobile]() As Boolean
			Get
				' CBool on a stored Boolean returns it directly; DBNull throws, so an unknown
				' mobile flag must be detected with IsIsMobileColumnNull rather than read as
				' False.
				Return CBool(Me(Me.m_ApplicantTable.IsMobileColumn))
			End Get
			Set(ByVal Value As Boolean)
				Me(Me.m_ApplicantTable.IsMobileColumn) = Value
			End Set
		End Property

		Public Property [Languages]() As String
			Get
				' Languages and Degrees are single strings; any list inside them is left to
				' callers to format and split.
				Return CStr(Me(Me.m_ApplicantTable.LanguagesColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.LanguagesColumn) = Value
			End Set
		End Property

		Public Property [LastName]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.LastNameColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.LastNameColumn) = Value
			End Set
		End Property

		Public Property [MiddleName]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.MiddleNameColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.MiddleNameColumn) = Value
			End Set
		End Property

		''' <summary>
		''' Name is a column of its own, separate from FirstName, MiddleName and LastName; setting
		''' the parts does not update it, nor the reverse.
		''' </summary>
		Public Property [Name]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.NameColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.NameColumn) = Value
			End Set
		End Property

		Public Property [OfficePhone]() As String
			Get
				Return CStr(Me(Me.m_ApplicantTable.OfficePhoneColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.OfficePhoneColumn) = Value
			End Set
		End Property

		Public Property [ReferenceID]() As Integer
			Get
				Return CInt(Me(Me.m_ApplicantTable.ReferenceIDColumn))
			End Get
			Set(ByVal Value As Integer)
				Me(Me.m_ApplicantTable.ReferenceIDColumn) = Value
			End Set
		End Property

		Public Property [TaxNumber]() As String
			Get
				' Stored and returned as a String, so any leading zeros in a tax number survive
				' unchanged.
				Return CStr(Me(Me.m_ApplicantTable.TaxNumberColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.TaxNumberColumn) = Value
			End Set
		End Property

		Public Property [VeteranTypeID]() As Integer
			Get
				Return CInt(Me(Me.m_ApplicantTable.VeteranTypeIDColumn))
			End Get
			Set(ByVal Value As Integer)
				' VeteranTypeID, like GenderTypeID and DistrictID, is read through CInt, so a null
				' stored in any of them must be checked before reading.
				Me(Me.m_ApplicantTable.VeteranTypeIDColumn) = Value
			End Set
		End Property

		Public Property [Wages]() As Double
			Get
				' Wages is a Double: 1234.5 is stored and read back as 1234.5, and DBNull throws
				' rather than reading as 0.
				Return CDbl(Me(Me.m_ApplicantTable.WagesColumn))
			End Get
			Set(ByVal Value As Double)
				Me(Me.m_ApplicantTable.WagesColumn) = Value
			End Set
		End Property

		Public Property [Zip]() As String
			Get
				' Zip is kept as a String like the phone numbers, so its text is not parsed or
				' validated here.
				Return CStr(Me(Me.m_ApplicantTable.ZipColumn))
			End Get
			Set(ByVal Value As String)
				Me(Me.m_ApplicantTable.ZipColumn) = Value
			End Set
		End Property

		Public Function IsApplicantIDColumnNull() As Boolean
			' Each null test calls DataRow.IsNull on its column and does not throw on DBNull,
			' which makes it the guard for the matching typed getter.
			Return Me.IsNull(Me.m_ApplicantTable.ApplicantIDColumn)
		End Function

		Public Function IsAddress1ColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.Address1Column)
		End Function

		Public Function IsAddress2ColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.Address2Column)
		End Function

		Public Function IsAddress3ColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.Address3Column)
		End Function

		Public Function IsApplicationDateColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.ApplicationDateColumn)
		End Function

		Public Function IsBirthDateColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.BirthDateColumn)
		End Function

		Public Function IsCellPhoneColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.CellPhoneColumn)
		End Function

		Public Function IsCityColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.CityColumn)
		End Function

		Public Function IsCodeIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.CodeIDColumn)
		End Function

		Public Function IsCommentsColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.CommentsColumn)
		End Function

		Public Function IsDateHiredColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.DateHiredColumn)
		End Function

		Public Function IsDateStampColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.DateStampColumn)
		End Function

		Public Function IsDegreesColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.DegreesColumn)
		End Function

		Public Function IsDistrictIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.DistrictIDColumn)
		End Function

		Public Function IsEmailColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.EmailColumn)
		End Function

		Public Function IsExemptionsColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.ExemptionsColumn)
		End Function

		Public Function IsFaxPhoneColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.FaxPhoneColumn)
		End Function

		Public Function IsFirstNameColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.FirstNameColumn)
		End Function

		Public Function IsGenderTypeIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.GenderTypeIDColumn)
		End Function

		Public Function IsHomePhoneColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.HomePhoneColumn)
		End Function

		Public Function IsIsMobileColumnNull() As Boolean
			' This tests the IsMobile column for DBNull, not the flag itself: True means no value
			' is stored, and False says nothing about whether the applicant is mobile.
			Return Me.IsNull(Me.m_ApplicantTable.IsMobileColumn)
		End Function

		Public Function IsLanguagesColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.LanguagesColumn)
		End Function

		Public Function IsLastNameColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.LastNameColumn)
		End Function

		Public Function IsMiddleNameColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.MiddleNameColumn)
		End Function

		Public Function IsNameColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.NameColumn)
		End Function

		Public Function IsOfficePhoneColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.OfficePhoneColumn)
		End Function

		Public Function IsReferenceIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.ReferenceIDColumn)
		End Function

		Public Function IsTaxNumberColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.TaxNumberColumn)
		End Function

		Public Function IsVeteranTypeIDColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.VeteranTypeIDColumn)
		End Function

		Public Function IsWagesColumnNull() As Boolean
			' Distinguishes an unrecorded wage from a recorded zero: after Wages = 0 this returns
			' False, and after SetWagesColumnNull it returns True.
			Return Me.IsNull(Me.m_ApplicantTable.WagesColumn)
		End Function

		Public Function IsZipColumnNull() As Boolean
			Return Me.IsNull(Me.m_ApplicantTable.ZipColumn)
		End Function

		Public Sub SetApplicantIDColumnNull()
			' Each null setter writes DBNull through the row indexer. If the column disallows
			' nulls, the DataRow raises NoNullAllowedException; on success the row's state changes
			' like any other edit.
			Me(Me.m_ApplicantTable.ApplicantIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetAddress1ColumnNull()
			Me(Me.m_ApplicantTable.Address1Column) = System.Convert.DBNull
		End Sub

		Public Sub SetAddress2ColumnNull()
			Me(Me.m_ApplicantTable.Address2Column) = System.Convert.DBNull
		End Sub

		Public Sub SetAddress3ColumnNull()
			Me(Me.m_ApplicantTable.Address3Column) = System.Convert.DBNull
		End Sub

		Public Sub SetApplicationDateColumnNull()
			Me(Me.m_ApplicantTable.ApplicationDateColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetBirthDateColumnNull()
			Me(Me.m_ApplicantTable.BirthDateColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetCellPhoneColumnNull()
			Me(Me.m_ApplicantTable.CellPhoneColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetCityColumnNull()
			Me(Me.m_ApplicantTable.CityColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetCodeIDColumnNull()
			Me(Me.m_ApplicantTable.CodeIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetCommentsColumnNull()
			Me(Me.m_ApplicantTable.CommentsColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetDateHiredColumnNull()
			' Clearing DateHired leaves DateStamp and ApplicationDate untouched; each date column
			' is nulled independently.
			Me(Me.m_ApplicantTable.DateHiredColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetDateStampColumnNull()
			Me(Me.m_ApplicantTable.DateStampColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetDegreesColumnNull()
			Me(Me.m_ApplicantTable.DegreesColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetDistrictIDColumnNull()
			Me(Me.m_ApplicantTable.DistrictIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetEmailColumnNull()
			Me(Me.m_ApplicantTable.EmailColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetExemptionsColumnNull()
			Me(Me.m_ApplicantTable.ExemptionsColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetFaxPhoneColumnNull()
			Me(Me.m_ApplicantTable.FaxPhoneColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetFirstNameColumnNull()
			Me(Me.m_ApplicantTable.FirstNameColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetGenderTypeIDColumnNull()
			Me(Me.m_ApplicantTable.GenderTypeIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetHomePhoneColumnNull()
			Me(Me.m_ApplicantTable.HomePhoneColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetIsMobileColumnNull()
			' Afterwards the IsMobile getter throws until a Boolean is stored again, because CBool
			' cannot convert DBNull.
			Me(Me.m_ApplicantTable.IsMobileColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetLanguagesColumnNull()
			Me(Me.m_ApplicantTable.LanguagesColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetLastNameColumnNull()
			Me(Me.m_ApplicantTable.LastNameColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetMiddleNameColumnNull()
			Me(Me.m_ApplicantTable.MiddleNameColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetNameColumnNull()
			Me(Me.m_ApplicantTable.NameColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetOfficePhoneColumnNull()
			Me(Me.m_ApplicantTable.OfficePhoneColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetReferenceIDColumnNull()
			Me(Me.m_ApplicantTable.ReferenceIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetTaxNumberColumnNull()
			Me(Me.m_ApplicantTable.TaxNumberColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetVeteranTypeIDColumnNull()
			Me(Me.m_ApplicantTable.VeteranTypeIDColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetWagesColumnNull()
			Me(Me.m_ApplicantTable.WagesColumn) = System.Convert.DBNull
		End Sub

		Public Sub SetZipColumnNull()
			' Clearing Zip does not clear City or the address lines; callers clearing an address
			' must null each column separately.
			Me(Me.m_ApplicantTable.ZipColumn) = System.Convert.DBNull
		End Sub
	End Class
End Namespace
