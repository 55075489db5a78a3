Namespace Database.Columns '=================================================================== EMPLOYEE 
    ''' <summary>
    ''' Column names for the Employee table: 46 names, each with a bracketed and a bare property, 92
    ''' properties in all. The key pair comes first and the rest are alphabetical, which is where a
    ''' new pair belongs.
    ''' </summary>
    Public Class Employee

#Region " Class Member Declarations "
        ''' <summary>
        ''' Document and Grant use this exact spelling for their own EmployeeID. A join on it has to
        ''' qualify both sides.
        ''' </summary>
        Private Shared m_EmployeeIDColumn As String = "[EmployeeID]"
        ''' <summary>
        ''' The bare field holds the same text as the bracketed field, without the brackets. Every
        ''' pair in this class keeps that rule, so the bare value is the bracketed one with its
        ''' first and last characters dropped. A change to a column's spelling has to be made in
        ''' both fields of its pair, or the two forms will name different columns.
        ''' </summary>
        Private Shared m_EmployeeID As String = "EmployeeID"

        ''' <summary>
        ''' Address1, Address2 and Address3 are spelled the same in Location. A query joining the
        ''' two tables must qualify each one.
        ''' </summary>
        Private Shared m_Address1Column As String = "[Address1]"
        ''' <summary>
        ''' Each field is Private Shared and set in its own declaration, and nothing in this file
        ''' assigns it again. Each read-only property below therefore returns exactly the text
        ''' written here, and no instance of the class is needed to reach it.
        ''' </summary>
        Private Shared m_Address1 As String = "Address1"

        ''' <summary>
        ''' Listing the numbered address parts: "SELECT " &amp; Address1Column &amp; ", " &amp;
        ''' Address2Column &amp; ", " &amp; Address3Column builds SELECT [Address1], [Address2],
        ''' [Address3].
        ''' </summary>
        Private Shared m_Address2Column As String = "[Address2]"
        Private Shared m_Address2 As String = "Address2"

        ''' <summary>
        ''' Address3 ends the numbered address set. A fourth address line would go directly after
        ''' this pair, because the digit sorts after the shared Address prefix.
        ''' </summary>
        Private Shared m_Address3Column As String = "[Address3]"
        Private Shared m_Address3 As String = "Address3"

        ''' <summary>
        ''' Five names here end in Date: BirthDate, HireDate, PositionDate, ReviewDate and
        ''' SeparationDate. DateStamp begins with Date instead, so a search by suffix for date
        ''' columns misses it.
        ''' </summary>
        Private Shared m_BirthDateColumn As String = "[BirthDate]"
        Private Shared m_BirthDate As String = "BirthDate"

        ''' <summary>
        ''' Only names are kept in this class, with no data type, size or range. Code that reads
        ''' BonusPercent or Salary has to take their types from the query result, not from here.
        ''' </summary>
        Private Shared m_BonusPercentColumn As String = "[BonusPercent]"
        Private Shared m_BonusPercent As String = "BonusPercent"

        ''' <summary>
        ''' The phone names here are CellPhone, FaxPhone, HomePhone and OfficePhone. Location uses
        ''' Phone1, Phone2 and FaxNumber instead, so code handling both tables cannot assume one set
        ''' of names.
        ''' </summary>
        Private Shared m_CellPhoneColumn As String = "[CellPhone]"
        ''' <summary>
        ''' CellPhone sorts under C, while FaxPhone, HomePhone and OfficePhone sort under F, H and
        ''' O. The four phone pairs are spread through the list rather than kept together.
        ''' </summary>
        Private Shared m_CellPhone As String = "CellPhone"

        Private Shared m_CityIDColumn As String = "[CityID]"
        ''' <summary>
        ''' CityID takes its alphabetical place among the other names. Only EmployeeID is taken out
        ''' of order and placed first as the key pair.
        ''' </summary>
        Private Shared m_CityID As String = "CityID"

        Private Shared m_CodeIDColumn As String = "[CodeID]"
        ''' <summary>
        ''' CodeID begins with a letter and holds only letters, so both forms work in SQL text. The
        ''' bracketed form is read as a delimited identifier, which keeps a name usable where the
        ''' bare word could clash with a keyword.
        ''' </summary>
        Private Shared m_CodeID As String = "CodeID"

        ''' <summary>
        ''' Comments also exists in Document.
        ''' </summary>
        Private Shared m_CommentsColumn As String = "[Comments]"
        Private Shared m_Comments As String = "Comments"

        ''' <summary>
        ''' DateStamp also exists in Document, Grant, Log and Login. It is ambiguous in any join of
        ''' these unless qualified.
        ''' </summary>
        Private Shared m_DateStampColumn As String = "[DateStamp]"
        ''' <summary>
        ''' Log in this document declares the same DateStamp pair, and both DateStampColumn
        ''' properties return "[DateStamp]". The string names no table, so a join of the two must
        ''' add its own aliases, as in e.[DateStamp] and l.[DateStamp].
        ''' </summary>
        Private Shared m_DateStamp As String = "DateStamp"

        Private Shared m_DegreesColumn As String = "[Degrees]"
        Private Shared m_Degrees As String = "Degrees"

        Private Shared m_DepartmentIDColumn As String = "[DepartmentID]"
        Private Shared m_DepartmentID As String = "DepartmentID"

        ''' <summary>
        ''' Same spelling as District.DistrictID.
        ''' </summary>
        Private Shared m_DistrictIDColumn As String = "[DistrictID]"
        Private Shared m_DistrictID As String = "DistrictID"

        ''' <summary>
        ''' Names that end in a digit, such as Email1, still begin with a letter and are valid bare
        ''' identifiers. The bracketed form is kept beside them like every other pair.
        ''' </summary>
        Private Shared m_Email1Column As String = "[Email1]"
        Private Shared m_Email1 As String = "Email1"

        Private Shared m_Email2Column As String = "[Email2]"
        ''' <summary>
        ''' Email2 follows Email1 because the digit sorts after the shared Email prefix. An Email3
        ''' pair would go directly after this one.
        ''' </summary>
        Private Shared m_Email2 As String = "Email2"

        Private Shared m_ExemptionsColumn As String = "[Exemptions]"
        Private Shared m_Exemptions As String = "Exemptions"

        Private Shared m_FaxPhoneColumn As String = "[FaxPhone]"
        Private Shared m_FaxPhone As String = "FaxPhone"

        Private Shared m_FirstNameColumn As String = "[FirstName]"
        ''' <summary>
        ''' The full name comes from three separate pairs. LastNameColumn &amp; ", " &amp;
        ''' FirstNameColumn gives [LastName], [FirstName], which is ready for an ORDER BY list.
        ''' </summary>
        Private Shared m_FirstName As String = "FirstName"

        ''' <summary>
        ''' Same spelling as GenderType.GenderTypeID.
        ''' </summary>
        Private Shared m_GenderTypeIDColumn As String = "[GenderTypeID]"
        Private Shared m_GenderTypeID As String = "GenderTypeID"

        Private Shared m_HireDateColumn As String = "[HireDate]"
        Private Shared m_HireDate As String = "HireDate"

        Private Shared m_HomePhoneColumn As String = "[HomePhone]"
        Private Shared m_HomePhone As String = "HomePhone"

        Private Shared m_IsHourlyColumn As String = "[IsHourly]"
        ''' <summary>
        ''' IsHourly and IsRehirable are the only names here that begin with Is. They sort under I,
        ''' next to each other.
        ''' </summary>
        Private Shared m_IsHourly As String = "IsHourly"

        Private Shared m_IsRehirableColumn As String = "[IsRehirable]"
        Private Shared m_IsRehirable As String = "IsRehirable"

        ''' <summary>
        ''' Same spelling as Laborer.LaborerID.
        ''' </summary>
        Private Shared m_LaborerIDColumn As String = "[LaborerID]"
        Private Shared m_LaborerID As String = "LaborerID"

        Private Shared m_LanguagesColumn As String = "[Languages]"
        Private Shared m_Languages As String = "Languages"

        Private Shared m_LastNameColumn As String = "[LastName]"
        Private Shared m_LastName As String = "LastName"

        ''' <summary>
        ''' Same spelling as Location.LocationID.
        ''' </summary>
        Private Shared m_LocationIDColumn As String = "[LocationID]"
        Private Shared m_LocationID As String = "LocationID"

        Private Shared m_MiddleNameColumn As String = "[MiddleName]"
        ''' <summary>
        ''' MiddleName sits between LocationID and MobilityTypeID because ordering compares letter
        ''' by letter: Lo comes before Mi, and Mi before Mo.
        ''' </summary>
        Private Shared m_MiddleName As String = "MiddleName"

        ''' <summary>
        ''' Same spelling as MobilityType.MobilityTypeID.
        ''' </summary>
        Private Shared m_MobilityTypeIDColumn As String = "[MobilityTypeID]"
        Private Shared m_MobilityTypeID As String = "MobilityTypeID"

        ''' <summary>
        ''' Name sits beside the separate FirstName, MiddleName and LastName columns. It also exists
        ''' in Document, Location, Log, Permission and the type tables, so it must be qualified in
        ''' joins.
        ''' </summary>
        Private Shared m_NameColumn As String = "[Name]"
        ''' <summary>
        ''' Log declares Name as well, and Employee.NameColumn and Log.NameColumn return the same
        ''' text. The alias has to come from the query, as in e.[Name] and l.[Name].
        ''' </summary>
        Private Shared m_Name As String = "Name"

        ''' <summary>
        ''' Number also exists in Document and Grant.
        ''' </summary>
        Private Shared m_NumberColumn As String = "[Number]"
        ''' <summary>
        ''' Number and TaxNumber are separate pairs. A text search for the Number property also
        ''' finds TaxNumber, so check each match.
        ''' </summary>
        Private Shared m_Number As String = "Number"

        Private Shared m_OfficePhoneColumn As String = "[OfficePhone]"
        Private Shared m_OfficePhone As String = "OfficePhone"

        Private Shared m_PlanIDColumn As String = "[PlanID]"
        Private Shared m_PlanID As String = "PlanID"

        Private Shared m_PositionDateColumn As String = "[PositionDate]"
        Private Shared m_PositionDate As String = "PositionDate"

        Private Shared m_PositionIDColumn As String = "[PositionID]"
        Private Shared m_PositionID As String = "PositionID"

        Private Shared m_ReferenceIDColumn As String = "[ReferenceID]"
        Private Shared m_ReferenceID As String = "ReferenceID"

        Private Shared m_ReviewDateColumn As String = "[ReviewDate]"
        Private Shared m_ReviewDate As String = "ReviewDate"

        Private Shared m_SalaryColumn As String = "[Salary]"
        Private Shared m_Salary As String = "Salary"

        Private Shared m_SeparationDateColumn As String = "[SeparationDate]"
        Private Shared m_SeparationDate As String = "SeparationDate"

        Private Shared m_StatusIDColumn As String = "[StatusID]"
        ''' <summary>
        ''' StatusID and W4StatusID are separate pairs that share the StatusID ending. Renaming one
        ''' by search and replace would also catch the other.
        ''' </summary>
        Private Shared m_StatusID As String = "StatusID"

        ''' <summary>
        ''' This spelling differs from EmployeeID. If it is joined back to Employee, the table
        ''' appears twice and each copy needs its own alias, because every column name repeats.
        ''' </summary>
        Private Shared m_SupervisorEmployeeIDColumn As String = "[SupervisorEmployeeID]"
        ''' <summary>
        ''' SupervisorEmployeeID sorts under S, far from the EmployeeID key pair. The two employee
        ''' references are not next to each other in the list.
        ''' </summary>
        Private Shared m_SupervisorEmployeeID As String = "SupervisorEmployeeID"

        Private Shared m_TaxNumberColumn As String = "[TaxNumber]"
        Private Shared m_TaxNumber As String = "TaxNumber"

        Private Shared m_VeteranTypeIDColumn As String = "[VeteranTypeID]"
        Private Shared m_VeteranTypeID As String = "VeteranTypeID"

        ''' <summary>
        ''' W4StatusID begins with a letter, so the bare form is a valid regular identifier. It is
        ''' used as it stands.
        ''' </summary>
        Private Shared m_W4StatusIDColumn As String = "[W4StatusID]"
        ''' <summary>
        ''' W4StatusID sorts after VeteranTypeID and before ZipCode, because W comes after V.
        ''' </summary>
        Private Shared m_W4StatusID As String = "W4StatusID"

        ''' <summary>
        ''' This table uses ZipCode, while Location names the same kind of field PostalCode.
        ''' </summary>
        Private Shared m_ZipCodeColumn As String = "[ZipCode]"
        ''' <summary>
        ''' ZipCode is the last pair. A new name that sorts after it is added at the end, both among
        ''' the fields and among the properties.
        ''' </summary>
        Private Shared m_ZipCode As String = "ZipCode"

#End Region

        ''' <summary>
        ''' Use the Column form when building SQL text. SELECT " &amp; EmployeeIDColumn gives SELECT
        ''' [EmployeeID].
        ''' </summary>
        Public Shared ReadOnly Property EmployeeIDColumn() As String
            Get
                ' Each getter returns its shared field as it stands, with no string work. Every
                ' call gives the text set in the declaration.
                Return m_EmployeeIDColumn
            End Get
        End Property
        ''' <summary>
        ''' The bare form carries no brackets. It suits APIs that take a plain column name rather
        ''' than SQL text.
        ''' </summary>
        Public Shared ReadOnly Property EmployeeID() As String
            Get
                Return m_EmployeeID
            End Get
        End Property

        ''' <summary>
        ''' Every Column property is followed by its bare twin, in the same order as the fields. A
        ''' new pair needs two fields and two properties, each placed at the same alphabetical slot.
        ''' </summary>
        Public Shared ReadOnly Property Address1Column() As String
            Get
                Return m_Address1Column
            End Get
        End Property
        ''' <summary>
        ''' The bare form fits lookups by name, such as row(Employee.Address1) on a DataRow or
        ''' reader.GetOrdinal(Employee.Address1). Those APIs report the column name without
        ''' brackets, so "[Address1]" would not match.
        ''' </summary>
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

        Public Shared ReadOnly Property BirthDateColumn() As String
            Get
                Return m_BirthDateColumn
            End Get
        End Property
        Public Shared ReadOnly Property BirthDate() As String
            Get
                Return m_BirthDate
            End Get
        End Property

        Public Shared ReadOnly Property BonusPercentColumn() As String
            Get
                Return m_BonusPercentColumn
            End Get
        End Property
        Public Shared ReadOnly Property BonusPercent() As String
            Get
                Return m_BonusPercent
            End Get
        End Property

        Public Shared ReadOnly Property CellPhoneColumn() As String
            Get
                Return m_CellPhoneColumn
            End Get
        End Property
        Public Shared ReadOnly Property CellPhone() As String
            Get
                Return m_CellPhone
            End Get
        End Property

        Public Shared ReadOnly Property CityIDColumn() As String
            Get
                Return m_CityIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property CityID() As String
            Get
                Return m_CityID
            End Get
        End Property

        Public Shared ReadOnly Property CodeIDColumn() As String
            Get
                Return m_CodeIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property CodeID() As String
            Get
                Return m_CodeID
            End Get
        End Property

        Public Shared ReadOnly Property CommentsColumn() As String
            Get
                Return m_CommentsColumn
            End Get
        End Property
        Public Shared ReadOnly Property Comments() As String
            Get
                Return m_Comments
            End Get
        End Property

        Public Shared ReadOnly Property DateStampColumn() As String
            Get
                Return m_DateStampColumn
            End Get
        End Property
        Public Shared ReadOnly Property DateStamp() As String
            Get
                Return m_DateStamp
            End Get
        End Property

        Public Shared ReadOnly Property DegreesColumn() As String
            Get
                Return m_DegreesColumn
            End Get
        End Property
        Public Shared ReadOnly Property Degrees() As String
            Get
                Return m_Degrees
            End Get
        End Property

        Public Shared ReadOnly Property DepartmentIDColumn() As String
            Get
                Return m_DepartmentIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property DepartmentID() As String
            Get
                Return m_DepartmentID
            End Get
        End Property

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

        Public Shared ReadOnly Property Email1Column() As String
            Get
                Return m_Email1Column
            End Get
        End Property
        Public Shared ReadOnly Property Email1() As String
            Get
                Return m_Email1
            End Get
        End Property

        Public Shared ReadOnly Property Email2Column() As String
            Get
                Return m_Email2Column
            End Get
        End Property
        Public Shared ReadOnly Property Email2() As String
            Get
                Return m_Email2
            End Get
        End Property

        Public Shared ReadOnly Property ExemptionsColumn() As String
            Get
                Return m_ExemptionsColumn
            End Get
        End Property
        Public Shared ReadOnly Property Exemptions() As String
            Get
                Return m_Exemptions
            End Get
        End Property

        Public Shared ReadOnly Property FaxPhoneColumn() As String
            Get
                Return m_FaxPhoneColumn
            End Get
        End Property
        Public Shared ReadOnly Property FaxPhone() As String
            Get
                Return m_FaxPhone
            End Get
        End Property

        Public Shared ReadOnly Property FirstNameColumn() As String
            Get
                Return m_FirstNameColumn
            End Get
        End Property
        Public Shared ReadOnly Property FirstName() As String
            Get
                Return m_FirstName
            End Get
        End Property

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

        Public Shared ReadOnly Property HireDateColumn() As String
            Get
                Return m_HireDateColumn
            End Get
        End Property
        Public Shared ReadOnly Property HireDate() As String
            Get
                Return m_HireDate
            End Get
        End Property

        Public Shared ReadOnly Property HomePhoneColumn() As String
            Get
                Return m_HomePhoneColumn
            End Get
        End Property
        Public Shared ReadOnly Property HomePhone() As String
            Get
                Return m_HomePhone
            End Get
        End Property

        Public Shared ReadOnly Property IsHourlyColumn() As String
            Get
                Return m_IsHourlyColumn
            End Get
        End Property
        Public Shared ReadOnly Property IsHourly() As String
            Get
                Return m_IsHourly
            End Get
        End Property

        Public Shared ReadOnly Property IsRehirableColumn() As String
            Get
                Return m_IsRehirableColumn
            End Get
        End Property
        Public Shared ReadOnly Property IsRehirable() As String
            Get
                Return m_IsRehirable
            End Get
        End Property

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

        Public Shared ReadOnly Property LanguagesColumn() As String
            Get
                Return m_LanguagesColumn
            End Get
        End Property
        Public Shared ReadOnly Property Languages() As String
            Get
                Return m_Languages
            End Get
        End Property

        Public Shared ReadOnly Property LastNameColumn() As String
            Get
                Return m_LastNameColumn
            End Get
        End Property
        Public Shared ReadOnly Property LastName() As String
            Get
                Return m_LastName
            End Get
        End Property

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

        Public Shared ReadOnly Property MiddleNameColumn() As String
            Get
                Return m_MiddleNameColumn
            End Get
        End Property
        Public Shared ReadOnly Property MiddleName() As String
            Get
                Return m_MiddleName
            End Get
        End Property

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
        ''' <summary>
        ''' A Shared property named Name is reached from outside as Employee.Name. Inside this
        ''' class, an unqualified Name refers to this property.
        ''' </summary>
        Public Shared ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        Public Shared ReadOnly Property NumberColumn() As String
            Get
                Return m_NumberColumn
            End Get
        End Property
        Public Shared ReadOnly Property Number() As String
            Get
                Return m_Number
            End Get
        End Property

        Public Shared ReadOnly Property OfficePhoneColumn() As String
            Get
                Return m_OfficePhoneColumn
            End Get
        End Property
        Public Shared ReadOnly Property OfficePhone() As String
            Get
                Return m_OfficePhone
            End Get
        End Property

        Public Shared ReadOnly Property PlanIDColumn() As String
            Get
                Return m_PlanIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property PlanID() As String
            Get
                Return m_PlanID
            End Get
        End Property

        Public Shared ReadOnly Property PositionDateColumn() As String
            Get
                Return m_PositionDateColumn
            End Get
        End Property
        Public Shared ReadOnly Property PositionDate() As String
            Get
                Return m_PositionDate
            End Get
        End Property

        Public Shared ReadOnly Property PositionIDColumn() As String
            Get
                Return m_PositionIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property PositionID() As String
            Get
                Return m_PositionID
            End Get
        End Property

        Public Shared ReadOnly Property ReferenceIDColumn() As String
            Get
                Return m_ReferenceIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property ReferenceID() As String
            Get
                Return m_ReferenceID
            End Get
        End Property

        Public Shared ReadOnly Property ReviewDateColumn() As String
            Get
                Return m_ReviewDateColumn
            End Get
        End Property
        Public Shared ReadOnly Property ReviewDate() As String
            Get
                Return m_ReviewDate
            End Get
        End Property

        Public Shared ReadOnly Property SalaryColumn() As String
            Get
                Return m_SalaryColumn
            End Get
        End Property
        ''' <summary>
        ''' Sorting text: "ORDER BY " &amp; SalaryColumn &amp; " DESC" gives ORDER BY [Salary] DESC.
        ''' </summary>
        Public Shared ReadOnly Property Salary() As String
            Get
                Return m_Salary
            End Get
        End Property

        Public Shared ReadOnly Property SeparationDateColumn() As String
            Get
                Return m_SeparationDateColumn
            End Get
        End Property
        Public Shared ReadOnly Property SeparationDate() As String
            Get
                Return m_SeparationDate
            End Get
        End Property

        Public Shared ReadOnly Property StatusIDColumn() As String
            Get
                Return m_StatusIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property StatusID() As String
            Get
                Return m_StatusID
            End Get
        End Property

        Public Shared ReadOnly Property SupervisorEmployeeIDColumn() As String
            Get
                Return m_SupervisorEmployeeIDColumn
            End Get
        End Property
        ''' <summary>
        ''' For a self-join, "e." &amp; SupervisorEmployeeIDColumn &amp; " = s." &amp;
        ''' EmployeeIDColumn gives e.[SupervisorEmployeeID] = s.[EmployeeID]. Here e and s are two
        ''' aliases of the same table.
        ''' </summary>
        Public Shared ReadOnly Property SupervisorEmployeeID() As String
            Get
                Return m_SupervisorEmployeeID
            End Get
        End Property

        Public Shared ReadOnly Property TaxNumberColumn() As String
            Get
                Return m_TaxNumberColumn
            End Get
        End Property
        Public Shared ReadOnly Property TaxNumber() As String
            Get
                Return m_TaxNumber
            End Get
        End Property

        Public Shared ReadOnly Property VeteranTypeIDColumn() As String
            Get
                Return m_VeteranTypeIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property VeteranTypeID() As String
            Get
                Return m_VeteranTypeID
            End Get
        End Property

        Public Shared ReadOnly Property W4StatusIDColumn() As String
            Get
                Return m_W4StatusIDColumn
            End Get
        End Property
        Public Shared ReadOnly Property W4StatusID() As String
            Get
                Return m_W4StatusID
            End Get
        End Property

        Public Shared ReadOnly Property ZipCodeColumn() As String
            Get
                Return m_ZipCodeColumn
            End Get
        End Property
        ''' <summary>
        ''' ZipCode is the last bare property, which closes the 92 properties: 46 Column forms and
        ''' 46 bare forms.
        ''' </summary>
        Public Shared ReadOnly Property ZipCode() As String
            Get
                Return m_ZipCode
            End Get
        End Property

    End Class
End Namespace
