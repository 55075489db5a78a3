' Lists the column names of an applicant table, each as a bracketed SQL identifier and a bare
' name, all as shared read-only strings set once when the class is first used.
Namespace Database.Columns
	Public Class Applicant
		''' <summary>
		''' The public constructor does nothing; every member is Shared, so the names are read
		''' through the class and an instance adds nothing.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Columns come in pairs where the Column property equals the bare one inside square
		''' brackets, e.g. ApplicantID gives "ApplicantID" and ApplicantIDColumn gives
		''' "[ApplicantID]"; neither is built from the other, so a rename must change both strings.
		''' </summary>
		Public Shared ReadOnly Property ApplicantIDColumn As String = "[ApplicantID]"
		Public Shared ReadOnly Property ApplicantID As String = "ApplicantID"
		''' <summary>
		''' Three numbered address lines are kept here, while Company declares only Address1 and
		''' Address2.
		''' </summary>
		Public Shared ReadOnly Property Address1Column As String = "[Address1]"
		Public Shared ReadOnly Property Address1 As String = "Address1"
		Public Shared ReadOnly Property Address2Column As String = "[Address2]"
		Public Shared ReadOnly Property Address2 As String = "Address2"
		Public Shared ReadOnly Property Address3Column As String = "[Address3]"
		Public Shared ReadOnly Property Address3 As String = "Address3"
		Public Shared ReadOnly Property ApplicationDateColumn As String = "[ApplicationDate]"
		Public Shared ReadOnly Property ApplicationDate As String = "ApplicationDate"
		Public Shared ReadOnly Property BirthDateColumn As String = "[BirthDate]"
		Public Shared ReadOnly Property BirthDate As String = "BirthDate"
		Public Shared ReadOnly Property CellPhoneColumn As String = "[CellPhone]"
		Public Shared ReadOnly Property CellPhone As String = "CellPhone"
		''' <summary>
		''' City is a plain column name here, unlike the CityID that Company and the City class
		''' declare, so these strings cannot stand in for each other.
		''' </summary>
		Public Shared ReadOnly Property CityColumn As String = "[City]"
		Public Shared ReadOnly Property City As String = "City"
		''' <summary>
		''' The CodeID strings match Code.CodeID and Code.CodeIDColumn character for character.
		''' </summary>
		Public Shared ReadOnly Property CodeIDColumn As String = "[CodeID]"
		Public Shared ReadOnly Property CodeID As String = "CodeID"
		Public Shared ReadOnly Property CommentsColumn As String = "[Comments]"
		Public Shared ReadOnly Property Comments As String = "Comments"
		Public Shared ReadOnly Property DateHiredColumn As String = "[DateHired]"
		Public Shared ReadOnly Property DateHired As String = "DateHired"
		''' <summary>
		''' DateStamp carries the same strings as in Annual, Application and Company.
		''' </summary>
		Public Shared ReadOnly Property DateStampColumn As String = "[DateStamp]"
		Public Shared ReadOnly Property DateStamp As String = "DateStamp"
		Public Shared ReadOnly Property DegreesColumn As String = "[Degrees]"
		Public Shared ReadOnly Property Degrees As String = "Degrees"
		''' <summary>
		''' DistrictID matches the strings Company declares under the same property name.
		''' </summary>
		Public Shared ReadOnly Property DistrictIDColumn As String = "[DistrictID]"
		Public Shared ReadOnly Property DistrictID As String = "DistrictID"
		Public Shared ReadOnly Property EmailColumn As String = "[Email]"
		Public Shared ReadOnly Property Email As String = "Email"
		Public Shared ReadOnly Property ExemptionsColumn As String = "[Exemptions]"
		Public Shared ReadOnly Property Exemptions As String = "Exemptions"
		Public Shared ReadOnly Property FaxPhoneColumn As String = "[FaxPhone]"
		Public Shared ReadOnly Property FaxPhone As String = "FaxPhone"
		''' <summary>
		''' Name is listed alongside FirstName, MiddleName and LastName as a separate column of its
		''' own.
		''' </summary>
		Public Shared ReadOnly Property FirstNameColumn As String = "[FirstName]"
		Public Shared ReadOnly Property FirstName As String = "FirstName"
		Public Shared ReadOnly Property GenderTypeIDColumn As String = "[GenderTypeID]"
		Public Shared ReadOnly Property GenderTypeID As String = "GenderTypeID"
		Public Shared ReadOnly Property HomePhoneColumn As String = "[HomePhone]"
		Public Shared ReadOnly Property HomePhone As String = "HomePhone"
		Public Shared ReadOnly Property IsMobileColumn As String = "[IsMobile]"
		Public Shared ReadOnly Property IsMobile As String = "IsMobile"
		Public Shared ReadOnly Property LanguagesColumn As String = "[Languages]"
		Public Shared ReadOnly Property Languages As String = "Languages"
		Public Shared ReadOnly Property LastNameColumn As String = "[LastName]"
		Public Shared ReadOnly Property LastName As String = "LastName"
		Public Shared ReadOnly Property MiddleNameColumn As String = "[MiddleName]"
		Public Shared ReadOnly Property MiddleName As String = "MiddleName"
		Public Shared ReadOnly Property NameColumn As String = "[Name]"
		Public Shared ReadOnly Property Name As String = "Name"
		Public Shared ReadOnly Property OfficePhoneColumn As String = "[OfficePhone]"
		Public Shared ReadOnly Property OfficePhone As String = "OfficePhone"
		Public Shared ReadOnly Property ReferenceIDColumn As String = "[ReferenceID]"
		Public Shared ReadOnly Property ReferenceID As String = "ReferenceID"
		Public Shared ReadOnly Property TaxNumberColumn As String = "[TaxNumber]"
		Public Shared ReadOnly Property TaxNumber As String = "TaxNumber"
		Public Shared ReadOnly Property VeteranTypeIDColumn As String = "[VeteranTypeID]"
		Public Shared ReadOnly Property VeteranTypeID As String = "VeteranTypeID"
		Public Shared ReadOnly Property WagesColumn As String = "[Wages]"
		Public Shared ReadOnly Property Wages As String = "Wages"
		''' <summary>
		''' Zip differs from Company's ZipCode, so the two properties give different column names.
		''' </summary>
		Public Shared ReadOnly Property ZipColumn As String = "[Zip]"
		Public Shared ReadOnly Property Zip As String = "Zip"
	End Class
End Namespace
