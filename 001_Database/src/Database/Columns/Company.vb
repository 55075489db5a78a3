' Lists the column names of a company table as shared read-only string pairs, a bracketed form for
' a delimited SQL identifier and a bare form for the plain name.
Namespace Database.Columns
	Public Class Company
		''' <summary>
		''' The empty public constructor makes no state, because every property is Shared and is
		''' read through the class name.
		''' </summary>
		Public Sub New()
		End Sub

		''' <summary>
		''' Each Column property repeats its bare twin inside square brackets, e.g. DistrictID is
		''' "DistrictID" and DistrictIDColumn is "[DistrictID]", and neither value is derived from
		''' the other, so both need editing on a rename.
		''' </summary>
		Public Shared ReadOnly Property DistrictIDColumn As String = "[DistrictID]"
		Public Shared ReadOnly Property DistrictID As String = "DistrictID"
		Public Shared ReadOnly Property EmailColumn As String = "[Email]"
		Public Shared ReadOnly Property Email As String = "Email"
		''' <summary>
		''' The several Setup names (Accounts, Company, Customers, Departments, Employees,
		''' Positions) are separate columns, each with its own pair.
		''' </summary>
		Public Shared ReadOnly Property EmployeesSetupColumn As String = "[EmployeesSetup]"
		Public Shared ReadOnly Property EmployeesSetup As String = "EmployeesSetup"
		Public Shared ReadOnly Property FaxNumberColumn As String = "[FaxNumber]"
		Public Shared ReadOnly Property FaxNumber As String = "FaxNumber"
		''' <summary>
		''' FirstDayOfWeekDayID is a different string from Day's WeekDayID, so the two properties
		''' name different columns.
		''' </summary>
		Public Shared ReadOnly Property FirstDayOfWeekDayIDColumn As String = "[FirstDayOfWeekDayID]"
		Public Shared ReadOnly Property FirstDayOfWeekDayID As String = "FirstDayOfWeekDayID"
		Public Shared ReadOnly Property FirstValidPostingDateColumn As String = "[FirstValidPostingDate]"
		Public Shared ReadOnly Property FirstValidPostingDate As String = "FirstValidPostingDate"
		Public Shared ReadOnly Property LastBackedUpDateTimeColumn As String = "[LastBackedUpDateTime]"
		Public Shared ReadOnly Property LastBackedUpDateTime As String = "LastBackedUpDateTime"
		Public Shared ReadOnly Property LegalNameColumn As String = "[LegalName]"
		Public Shared ReadOnly Property LegalName As String = "LegalName"
		Public Shared ReadOnly Property LogoColumn As String = "[Logo]"
		Public Shared ReadOnly Property Logo As String = "Logo"
		Public Shared ReadOnly Property NameColumn As String = "[Name]"
		Public Shared ReadOnly Property Name As String = "Name"
		Public Shared ReadOnly Property NumberColumn As String = "[Number]"
		Public Shared ReadOnly Property Number As String = "Number"
		Public Shared ReadOnly Property PhoneNumberColumn As String = "[PhoneNumber]"
		Public Shared ReadOnly Property PhoneNumber As String = "PhoneNumber"
		Public Shared ReadOnly Property PositionsSetupColumn As String = "[PositionsSetup]"
		Public Shared ReadOnly Property PositionsSetup As String = "PositionsSetup"
		Public Shared ReadOnly Property PrintZeroLinesColumn As String = "[PrintZeroLines]"
		Public Shared ReadOnly Property PrintZeroLines As String = "PrintZeroLines"
		Public Shared ReadOnly Property RestoredByUserIDColumn As String = "[RestoredByUserID]"
		Public Shared ReadOnly Property RestoredByUserID As String = "RestoredByUserID"
		Public Shared ReadOnly Property RestoredDateTimeColumn As String = "[RestoredDateTime]"
		Public Shared ReadOnly Property RestoredDateTime As String = "RestoredDateTime"
		Public Shared ReadOnly Property SharedDirectoryColumn As String = "[SharedDirectory]"
		Public Shared ReadOnly Property SharedDirectory As String = "SharedDirectory"
		Public Shared ReadOnly Property StartDateTimeColumn As String = "[StartDateTime]"
		Public Shared ReadOnly Property StartDateTime As String = "StartDateTime"
		Public Shared ReadOnly Property TaxNumberColumn As String = "[TaxNumber]"
		Public Shared ReadOnly Property TaxNumber As String = "TaxNumber"
		Public Shared ReadOnly Property TemplateDirectoryColumn As String = "[TemplateDirectory]"
		Public Shared ReadOnly Property TemplateDirectory As String = "TemplateDirectory"
		Public Shared ReadOnly Property UseChangeLogColumn As String = "[UseChangeLog]"
		Public Shared ReadOnly Property UseChangeLog As String = "UseChangeLog"
		Public Shared ReadOnly Property WebsiteColumn As String = "[Website]"
		Public Shared ReadOnly Property Website As String = "Website"
		''' <summary>
		''' ZipCode differs from Applicant's Zip, so the two classes give different column names.
		''' </summary>
		Public Shared ReadOnly Property ZipCodeColumn As String = "[ZipCode]"
		Public Shared ReadOnly Property ZipCode As String = "ZipCode"
		''' <summary>
		''' The list is not alphabetical: CompanyID and the A-to-D names come after ZipCode, so a
		''' search by reading down the list must go to the end.
		''' </summary>
		Public Shared ReadOnly Property CompanyIDColumn As String = "[CompanyID]"
		Public Shared ReadOnly Property CompanyID As String = "CompanyID"
		Public Shared ReadOnly Property AccountsSetupColumn As String = "[AccountsSetup]"
		Public Shared ReadOnly Property AccountsSetup As String = "AccountsSetup"
		''' <summary>
		''' Only Address1 and Address2 exist here, while Applicant also declares Address3.
		''' </summary>
		Public Shared ReadOnly Property Address1Column As String = "[Address1]"
		Public Shared ReadOnly Property Address1 As String = "Address1"
		Public Shared ReadOnly Property Address2Column As String = "[Address2]"
		Public Shared ReadOnly Property Address2 As String = "Address2"
		Public Shared ReadOnly Property AllowRemindersColumn As String = "[AllowReminders]"
		Public Shared ReadOnly Property AllowReminders As String = "AllowReminders"
		''' <summary>
		''' CityID and CountyID match the strings in the City and County classes.
		''' </summary>
		Public Shared ReadOnly Property CityIDColumn As String = "[CityID]"
		Public Shared ReadOnly Property CityID As String = "CityID"
		Public Shared ReadOnly Property CompanySetupColumn As String = "[CompanySetup]"
		Public Shared ReadOnly Property CompanySetup As String = "CompanySetup"
		Public Shared ReadOnly Property CountyIDColumn As String = "[CountyID]"
		Public Shared ReadOnly Property CountyID As String = "CountyID"
		Public Shared ReadOnly Property CustomersSetupColumn As String = "[CustomersSetup]"
		Public Shared ReadOnly Property CustomersSetup As String = "CustomersSetup"
		''' <summary>
		''' DateStamp carries the same text as in Annual, Applicant and Application.
		''' </summary>
		Public Shared ReadOnly Property DateStampColumn As String = "[DateStamp]"
		Public Shared ReadOnly Property DateStamp As String = "DateStamp"
		Public Shared ReadOnly Property DepartmentsSetupColumn As String = "[DepartmentsSetup]"
		Public Shared ReadOnly Property DepartmentsSetup As String = "DepartmentsSetup"
		''' <summary>
		''' InActive is declared only in its bare form, with no bracketed InActiveColumn beside it,
		''' so a caller needing the delimited form must wrap it in brackets itself.
		''' </summary>
		Public Shared ReadOnly Property InActive As String = "InActive"
	End Class
End Namespace
