' Typed wrappers over ADO.NET DataRow for two tables: a wide employee record and a two-column
' gender type lookup. Each row class caches its owning typed table when it is built, then reads
' and writes every field through the base DataRow indexer, keyed by the column objects that table
' exposes. Getters cast the stored object straight to the property's type, so a caller must check
' a nullable column with its Is...ColumnNull function before reading it. The Set...ColumnNull
' methods write DBNull, which is the only way these classes can clear an Integer, Double, Boolean
' or DateTime column, since those property types cannot carry Nothing.
Option Strict On
Option Explicit On

Namespace Schema

''' <summary>
''' The debugger steps over every member of this class, so a breakpoint set inside a getter or
''' setter here is never stepped into from calling code; remove the attribute temporarily if a cast
''' failure needs to be traced inside the row.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
Public Class EmployeeRow
    Inherits DataRow
    
    ''' <summary>
    ''' Typed view of the table that owns this row, set once in the constructor. Every accessor
    ''' below reads its column objects from it, so the row never looks columns up by name and a
    ''' renamed column only has to change in the table class.
    ''' </summary>
    Private m_EmployeeTable As EmployeeTable
    
    ''' <summary>
    ''' Friend keeps construction inside this assembly, and a DataRowBuilder can only come from a
    ''' DataTable, so rows are made by the table when it creates a new row, not by callers directly.
    ''' </summary>
    Friend Sub New(ByVal rb As DataRowBuilder)
        ' The base constructor binds the row to its table, which is what makes Me.Table valid on
        ' the next line; reading Me.Table before this call would not work.
        MyBase.New(rb)
        ' The cast fails with an InvalidCastException if the builder belongs to any table other
        ' than an EmployeeTable, so this row type can only live in that table.
        Me.m_EmployeeTable = CType(Me.Table,EmployeeTable)
    End Sub
    
    ''' <summary>
    ''' Key-like integer column. Like every value-typed property here it cannot report a missing
    ''' value, so IsEmployeeIDColumnNull must be checked first when the column may hold DBNull.
    ''' </summary>
    Public Property EmployeeID() As Integer
        Get
            ' The indexer returns a boxed Object; CType unboxes it, and if the cell holds DBNull
            ' the conversion throws an InvalidCastException instead of returning zero.
            Return CType(Me(Me.m_EmployeeTable.EmployeeIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            ' Writing through the indexer goes through the DataRow's normal change handling, so
            ' the row is marked modified and the table's column-change events fire, the same as
            ' any untyped assignment.
            Me(Me.m_EmployeeTable.EmployeeIDColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' String columns follow the same pattern as the integer ones: a stored DBNull does not come
    ''' back as Nothing or an empty string, the cast in the getter fails, so test
    ''' IsAddress1ColumnNull before reading.
    ''' </summary>
    Public Property Address1() As String
        Get
            ' For example, a row whose Address1 cell was cleared with SetAddress1ColumnNull makes
            ' this line throw, while a cell set to an empty string returns that empty string.
            Return CType(Me(Me.m_EmployeeTable.Address1Column),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.Address1Column) = value
        End Set
    End Property
    
    Public Property Address2() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.Address2Column),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.Address2Column) = value
        End Set
    End Property
    
    Public Property Address3() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.Address3Column),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.Address3Column) = value
        End Set
    End Property
    
    ''' <summary>
    ''' DateTime cannot be Nothing in a meaningful way, so an unset birth date must be represented
    ''' by DBNull via SetBirthDateColumnNull and detected with IsBirthDateColumnNull.
    ''' </summary>
    Public Property BirthDate() As DateTime
        Get
            ' Unboxes the stored DateTime; any time component stored in the cell is returned as it
            ' was written, since no truncation happens here.
            Return CType(Me(Me.m_EmployeeTable.BirthDateColumn),DateTime)
        End Get
        Set(ByVal value As DateTime)
            Me(Me.m_EmployeeTable.BirthDateColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Stored and returned as a whole Integer, so a value such as 7 means the number 7 as written;
    ''' nothing in this row scales or rounds it.
    ''' </summary>
    Public Property BonusPercent() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.BonusPercentColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.BonusPercentColumn) = value
        End Set
    End Property
    
    Public Property CellPhone() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.CellPhoneColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.CellPhoneColumn) = value
        End Set
    End Property
    
    Public Property CityID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.CityIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.CityIDColumn) = value
        End Set
    End Property
    
    Public Property CodeID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.CodeIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.CodeIDColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Free-text column using the same cast-based accessor; its length and content are limited only
    ''' by whatever the owning table's column defines.
    ''' </summary>
    Public Property Comments() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.CommentsColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.CommentsColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Like the other DateTime columns, reading it when unset throws, so callers that stamp rows
    ''' should write this value before anything reads it back.
    ''' </summary>
    Public Property DateStamp() As DateTime
        Get
            Return CType(Me(Me.m_EmployeeTable.DateStampColumn),DateTime)
        End Get
        Set(ByVal value As DateTime)
            Me(Me.m_EmployeeTable.DateStampColumn) = value
        End Set
    End Property
    
    Public Property Degrees() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.DegreesColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.DegreesColumn) = value
        End Set
    End Property
    
    Public Property DepartmentID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.DepartmentIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.DepartmentIDColumn) = value
        End Set
    End Property
    
    Public Property DistrictID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.DistrictIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.DistrictIDColumn) = value
        End Set
    End Property
    
    Public Property Email1() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.Email1Column),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.Email1Column) = value
        End Set
    End Property
    
    Public Property Email2() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.Email2Column),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.Email2Column) = value
        End Set
    End Property
    
    Public Property Exemptions() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.ExemptionsColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.ExemptionsColumn) = value
        End Set
    End Property
    
    Public Property FaxPhone() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.FaxPhoneColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.FaxPhoneColumn) = value
        End Set
    End Property
    
    Public Property FirstName() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.FirstNameColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.FirstNameColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Holds an integer that shares its column name with GenderTypeRow.GenderTypeID below; this row
    ''' only stores the number and performs no lookup against that table.
    ''' </summary>
    Public Property GenderTypeID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.GenderTypeIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.GenderTypeIDColumn) = value
        End Set
    End Property
    
    Public Property HireDate() As DateTime
        Get
            Return CType(Me(Me.m_EmployeeTable.HireDateColumn),DateTime)
        End Get
        Set(ByVal value As DateTime)
            Me(Me.m_EmployeeTable.HireDateColumn) = value
        End Set
    End Property
    
    Public Property HomePhone() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.HomePhoneColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.HomePhoneColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Boolean columns have three states in the table, True, False and DBNull, but this property
    ''' can only return two, so IsIsHourlyColumnNull is the way to tell an unset value apart.
    ''' </summary>
    Public Property IsHourly() As Boolean
        Get
            ' Unboxes the stored Boolean; a DBNull cell throws here rather than reading as False.
            Return CType(Me(Me.m_EmployeeTable.IsHourlyColumn),Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_EmployeeTable.IsHourlyColumn) = value
        End Set
    End Property
    
    Public Property IsRehirable() As Boolean
        Get
            Return CType(Me(Me.m_EmployeeTable.IsRehirableColumn),Boolean)
        End Get
        Set(ByVal value As Boolean)
            Me(Me.m_EmployeeTable.IsRehirableColumn) = value
        End Set
    End Property
    
    Public Property LaborerID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.LaborerIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.LaborerIDColumn) = value
        End Set
    End Property
    
    Public Property Languages() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.LanguagesColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.LanguagesColumn) = value
        End Set
    End Property
    
    Public Property LastName() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.LastNameColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.LastNameColumn) = value
        End Set
    End Property
    
    Public Property LocationID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.LocationIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.LocationIDColumn) = value
        End Set
    End Property
    
    Public Property MiddleName() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.MiddleNameColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.MiddleNameColumn) = value
        End Set
    End Property
    
    Public Property MobilityTypeID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.MobilityTypeIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.MobilityTypeIDColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Separate from FirstName, MiddleName and LastName; each of these is its own column and
    ''' setting one does not change the others.
    ''' </summary>
    Public Property Name() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.NameColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.NameColumn) = value
        End Set
    End Property
    
    Public Property Number() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.NumberColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.NumberColumn) = value
        End Set
    End Property
    
    Public Property OfficePhone() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.OfficePhoneColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.OfficePhoneColumn) = value
        End Set
    End Property
    
    Public Property PlanID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.PlanIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.PlanIDColumn) = value
        End Set
    End Property
    
    Public Property PositionDate() As DateTime
        Get
            Return CType(Me(Me.m_EmployeeTable.PositionDateColumn),DateTime)
        End Get
        Set(ByVal value As DateTime)
            Me(Me.m_EmployeeTable.PositionDateColumn) = value
        End Set
    End Property
    
    Public Property PositionID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.PositionIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.PositionIDColumn) = value
        End Set
    End Property
    
    Public Property ReferenceID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.ReferenceIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.ReferenceIDColumn) = value
        End Set
    End Property
    
    Public Property ReviewDate() As DateTime
        Get
            Return CType(Me(Me.m_EmployeeTable.ReviewDateColumn),DateTime)
        End Get
        Set(ByVal value As DateTime)
            Me(Me.m_EmployeeTable.ReviewDateColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Monetary value kept as a Double, so it carries binary floating-point rounding; for example
    ''' 0.1 plus 0.2 read back from two salaries does not compare equal to 0.3.
    ''' </summary>
    Public Property Salary() As Double
        Get
            ' CType converts the boxed cell value to Double; a DBNull cell still throws, so check
            ' IsSalaryColumnNull first.
            Return CType(Me(Me.m_EmployeeTable.SalaryColumn),Double)
        End Get
        Set(ByVal value As Double)
            Me(Me.m_EmployeeTable.SalaryColumn) = value
        End Set
    End Property
    
    Public Property SeparationDate() As DateTime
        Get
            Return CType(Me(Me.m_EmployeeTable.SeparationDateColumn),DateTime)
        End Get
        Set(ByVal value As DateTime)
            Me(Me.m_EmployeeTable.SeparationDateColumn) = value
        End Set
    End Property
    
    Public Property StatusID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.StatusIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.StatusIDColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Integer reference stored on the same row; nothing in this class checks that it matches
    ''' another row's EmployeeID or that it differs from this row's own EmployeeID.
    ''' </summary>
    Public Property SupervisorEmployeeID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.SupervisorEmployeeIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.SupervisorEmployeeIDColumn) = value
        End Set
    End Property
    
    Public Property TaxNumber() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.TaxNumberColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.TaxNumberColumn) = value
        End Set
    End Property
    
    Public Property VeteranTypeID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.VeteranTypeIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.VeteranTypeIDColumn) = value
        End Set
    End Property
    
    Public Property W4StatusID() As Integer
        Get
            Return CType(Me(Me.m_EmployeeTable.W4StatusIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_EmployeeTable.W4StatusIDColumn) = value
        End Set
    End Property
    
    Public Property ZipCode() As String
        Get
            Return CType(Me(Me.m_EmployeeTable.ZipCodeColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_EmployeeTable.ZipCodeColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Null test for the matching column. These functions are the only safe guard before calling a
    ''' getter, because the getters convert without checking for DBNull.
    ''' </summary>
    Public Function IsEmployeeIDColumnNull() As Boolean
        ' DataRow.IsNull reads the current version of the cell, so after a Set...ColumnNull call
        ' in the same edit this returns True even before the row's changes are accepted.
        Return Me.IsNull(Me.m_EmployeeTable.EmployeeIDColumn)
    End Function
    
    Public Function IsAddress1ColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.Address1Column)
    End Function
    
    Public Function IsAddress2ColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.Address2Column)
    End Function
    
    Public Function IsAddress3ColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.Address3Column)
    End Function
    
    Public Function IsBirthDateColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.BirthDateColumn)
    End Function
    
    Public Function IsBonusPercentColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.BonusPercentColumn)
    End Function
    
    Public Function IsCellPhoneColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.CellPhoneColumn)
    End Function
    
    Public Function IsCityIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.CityIDColumn)
    End Function
    
    Public Function IsCodeIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.CodeIDColumn)
    End Function
    
    Public Function IsCommentsColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.CommentsColumn)
    End Function
    
    Public Function IsDateStampColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.DateStampColumn)
    End Function
    
    Public Function IsDegreesColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.DegreesColumn)
    End Function
    
    Public Function IsDepartmentIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.DepartmentIDColumn)
    End Function
    
    Public Function IsDistrictIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.DistrictIDColumn)
    End Function
    
    Public Function IsEmail1ColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.Email1Column)
    End Function
    
    Public Function IsEmail2ColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.Email2Column)
    End Function
    
    Public Function IsExemptionsColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.ExemptionsColumn)
    End Function
    
    Public Function IsFaxPhoneColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.FaxPhoneColumn)
    End Function
    
    Public Function IsFirstNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.FirstNameColumn)
    End Function
    
    ''' <summary>
    ''' Checks the employee's own GenderTypeID cell only; it says nothing about whether a
    ''' GenderTypeRow with that number exists.
    ''' </summary>
    Public Function IsGenderTypeIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.GenderTypeIDColumn)
    End Function
    
    Public Function IsHireDateColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.HireDateColumn)
    End Function
    
    Public Function IsHomePhoneColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.HomePhoneColumn)
    End Function
    
    ''' <summary>
    ''' The doubled Is comes from prefixing the column name IsHourly with the pattern's own Is; it
    ''' tests the IsHourly column for DBNull.
    ''' </summary>
    Public Function IsIsHourlyColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.IsHourlyColumn)
    End Function
    
    Public Function IsIsRehirableColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.IsRehirableColumn)
    End Function
    
    Public Function IsLaborerIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.LaborerIDColumn)
    End Function
    
    Public Function IsLanguagesColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.LanguagesColumn)
    End Function
    
    Public Function IsLastNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.LastNameColumn)
    End Function
    
    Public Function IsLocationIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.LocationIDColumn)
    End Function
    
    Public Function IsMiddleNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.MiddleNameColumn)
    End Function
    
    Public Function IsMobilityTypeIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.MobilityTypeIDColumn)
    End Function
    
    Public Function IsNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.NameColumn)
    End Function
    
    Public Function IsNumberColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.NumberColumn)
    End Function
    
    Public Function IsOfficePhoneColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.OfficePhoneColumn)
    End Function
    
    Public Function IsPlanIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.PlanIDColumn)
    End Function
    
    Public Function IsPositionDateColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.PositionDateColumn)
    End Function
    
    Public Function IsPositionIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.PositionIDColumn)
    End Function
    
    Public Function IsReferenceIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.ReferenceIDColumn)
    End Function
    
    Public Function IsReviewDateColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.ReviewDateColumn)
    End Function
    
    Public Function IsSalaryColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.SalaryColumn)
    End Function
    
    Public Function IsSeparationDateColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.SeparationDateColumn)
    End Function
    
    Public Function IsStatusIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.StatusIDColumn)
    End Function
    
    Public Function IsSupervisorEmployeeIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.SupervisorEmployeeIDColumn)
    End Function
    
    Public Function IsTaxNumberColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.TaxNumberColumn)
    End Function
    
    Public Function IsVeteranTypeIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.VeteranTypeIDColumn)
    End Function
    
    Public Function IsW4StatusIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.W4StatusIDColumn)
    End Function
    
    Public Function IsZipCodeColumnNull() As Boolean
        Return Me.IsNull(Me.m_EmployeeTable.ZipCodeColumn)
    End Function
    
    ''' <summary>
    ''' Each Set...ColumnNull method stores DBNull in one column; if that column disallows nulls,
    ''' the DataRow rejects the assignment with an exception instead of clearing it.
    ''' </summary>
    Public Sub SetEmployeeIDColumnNull()
        ' System.Convert.DBNull is the same singleton as DBNull.Value, which is what IsNull
        ' recognises, so the matching Is...ColumnNull function returns True afterwards.
        Me(Me.m_EmployeeTable.EmployeeIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetAddress1ColumnNull()
        Me(Me.m_EmployeeTable.Address1Column) = System.Convert.DBNull
    End Sub
    
    Public Sub SetAddress2ColumnNull()
        Me(Me.m_EmployeeTable.Address2Column) = System.Convert.DBNull
    End Sub
    
    Public Sub SetAddress3ColumnNull()
        Me(Me.m_EmployeeTable.Address3Column) = System.Convert.DBNull
    End Sub
    
    Public Sub SetBirthDateColumnNull()
        Me(Me.m_EmployeeTable.BirthDateColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetBonusPercentColumnNull()
        Me(Me.m_EmployeeTable.BonusPercentColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetCellPhoneColumnNull()
        Me(Me.m_EmployeeTable.CellPhoneColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetCityIDColumnNull()
        Me(Me.m_EmployeeTable.CityIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetCodeIDColumnNull()
        Me(Me.m_EmployeeTable.CodeIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetCommentsColumnNull()
        Me(Me.m_EmployeeTable.CommentsColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetDateStampColumnNull()
        Me(Me.m_EmployeeTable.DateStampColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetDegreesColumnNull()
        Me(Me.m_EmployeeTable.DegreesColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetDepartmentIDColumnNull()
        Me(Me.m_EmployeeTable.DepartmentIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetDistrictIDColumnNull()
        Me(Me.m_EmployeeTable.DistrictIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetEmail1ColumnNull()
        Me(Me.m_EmployeeTable.Email1Column) = System.Convert.DBNull
    End Sub
    
    Public Sub SetEmail2ColumnNull()
        Me(Me.m_EmployeeTable.Email2Column) = System.Convert.DBNull
    End Sub
    
    Public Sub SetExemptionsColumnNull()
        Me(Me.m_EmployeeTable.ExemptionsColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetFaxPhoneColumnNull()
        Me(Me.m_EmployeeTable.FaxPhoneColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetFirstNameColumnNull()
        Me(Me.m_EmployeeTable.FirstNameColumn) = System.Convert.DBNull
    End Sub
    
    ''' <summary>
    ''' Clears only this row's GenderTypeID cell; no GenderTypeRow is touched.
    ''' </summary>
    Public Sub SetGenderTypeIDColumnNull()
        Me(Me.m_EmployeeTable.GenderTypeIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetHireDateColumnNull()
        Me(Me.m_EmployeeTable.HireDateColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetHomePhoneColumnNull()
        Me(Me.m_EmployeeTable.HomePhoneColumn) = System.Convert.DBNull
    End Sub
    
    ''' <summary>
    ''' After this call IsIsHourlyColumnNull returns True and reading IsHourly throws until a
    ''' Boolean is assigned again.
    ''' </summary>
    Public Sub SetIsHourlyColumnNull()
        Me(Me.m_EmployeeTable.IsHourlyColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetIsRehirableColumnNull()
        Me(Me.m_EmployeeTable.IsRehirableColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetLaborerIDColumnNull()
        Me(Me.m_EmployeeTable.LaborerIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetLanguagesColumnNull()
        Me(Me.m_EmployeeTable.LanguagesColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetLastNameColumnNull()
        Me(Me.m_EmployeeTable.LastNameColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetLocationIDColumnNull()
        Me(Me.m_EmployeeTable.LocationIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetMiddleNameColumnNull()
        Me(Me.m_EmployeeTable.MiddleNameColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetMobilityTypeIDColumnNull()
        Me(Me.m_EmployeeTable.MobilityTypeIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetNameColumnNull()
        Me(Me.m_EmployeeTable.NameColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetNumberColumnNull()
        Me(Me.m_EmployeeTable.NumberColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetOfficePhoneColumnNull()
        Me(Me.m_EmployeeTable.OfficePhoneColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetPlanIDColumnNull()
        Me(Me.m_EmployeeTable.PlanIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetPositionDateColumnNull()
        Me(Me.m_EmployeeTable.PositionDateColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetPositionIDColumnNull()
        Me(Me.m_EmployeeTable.PositionIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetReferenceIDColumnNull()
        Me(Me.m_EmployeeTable.ReferenceIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetReviewDateColumnNull()
        Me(Me.m_EmployeeTable.ReviewDateColumn) = System.Convert.DBNull
    End Sub
    
    ''' <summary>
    ''' The only way to clear Salary, since the Double property setter cannot be given a null value.
    ''' </summary>
    Public Sub SetSalaryColumnNull()
        Me(Me.m_EmployeeTable.SalaryColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetSeparationDateColumnNull()
        Me(Me.m_EmployeeTable.SeparationDateColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetStatusIDColumnNull()
        Me(Me.m_EmployeeTable.StatusIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetSupervisorEmployeeIDColumnNull()
        Me(Me.m_EmployeeTable.SupervisorEmployeeIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetTaxNumberColumnNull()
        Me(Me.m_EmployeeTable.TaxNumberColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetVeteranTypeIDColumnNull()
        Me(Me.m_EmployeeTable.VeteranTypeIDColumn) = System.Convert.DBNull
    End Sub
    
    Public Sub SetW4StatusIDColumnNull()
        Me(Me.m_EmployeeTable.W4StatusIDColumn) = System.Convert.DBNull
    End Sub
    
    ''' <summary>
    ''' Last of the null setters; like the others it marks the row modified through the normal
    ''' indexer path.
    ''' </summary>
    Public Sub SetZipCodeColumnNull()
        Me(Me.m_EmployeeTable.ZipCodeColumn) = System.Convert.DBNull
    End Sub
End Class

''' <summary>
''' Lookup row with two columns, built on the same pattern as EmployeeRow: cached typed table,
''' cast-based getters, and paired null test and null setter for each column.
''' </summary>
<System.Diagnostics.DebuggerStepThrough()> _
Public Class GenderTypeRow
    Inherits DataRow
    
    ''' <summary>
    ''' Typed owning table cached at construction; both properties and all four null helpers read
    ''' their column objects from it.
    ''' </summary>
    Private m_GenderTypeTable As GenderTypeTable
    
    ''' <summary>
    ''' Same construction rule as EmployeeRow: only the table, through its DataRowBuilder, creates
    ''' these rows.
    ''' </summary>
    Friend Sub New(ByVal rb As DataRowBuilder)
        MyBase.New(rb)
        ' Throws an InvalidCastException if the builder is for a table that is not a
        ' GenderTypeTable.
        Me.m_GenderTypeTable = CType(Me.Table,GenderTypeTable)
    End Sub
    
    ''' <summary>
    ''' Integer identifier column; reading it while the cell holds DBNull throws, so test
    ''' IsGenderTypeIDColumnNull when the value may be unset.
    ''' </summary>
    Public Property GenderTypeID() As Integer
        Get
            Return CType(Me(Me.m_GenderTypeTable.GenderTypeIDColumn),Integer)
        End Get
        Set(ByVal value As Integer)
            Me(Me.m_GenderTypeTable.GenderTypeIDColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Text column read by casting to String; a DBNull cell throws instead of returning Nothing.
    ''' </summary>
    Public Property Name() As String
        Get
            Return CType(Me(Me.m_GenderTypeTable.NameColumn),String)
        End Get
        Set(ByVal value As String)
            Me(Me.m_GenderTypeTable.NameColumn) = value
        End Set
    End Property
    
    ''' <summary>
    ''' Returns True only for a DBNull cell; a zero identifier is a stored value and returns False.
    ''' </summary>
    Public Function IsGenderTypeIDColumnNull() As Boolean
        Return Me.IsNull(Me.m_GenderTypeTable.GenderTypeIDColumn)
    End Function
    
    Public Function IsNameColumnNull() As Boolean
        Return Me.IsNull(Me.m_GenderTypeTable.NameColumn)
    End Function
    
    ''' <summary>
    ''' Clearing the identifier is rejected by the DataRow if the owning column disallows nulls, for
    ''' example when it is a primary key.
    ''' </summary>
    Public Sub SetGenderTypeIDColumnNull()
        Me(Me.m_GenderTypeTable.GenderTypeIDColumn) = System.Convert.DBNull
    End Sub
    
    ''' <summary>
    ''' Stores DBNull in the name column; IsNameColumnNull then returns True and the Name getter
    ''' throws until a string is assigned.
    ''' </summary>
    Public Sub SetNameColumnNull()
        Me(Me.m_GenderTypeTable.NameColumn) = System.Convert.DBNull
    End Sub
End Class

End Namespace
