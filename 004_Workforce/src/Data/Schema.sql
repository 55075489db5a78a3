-- Schema of the Workforce database: all 46 tables the data layer (001_Database) reads and writes.
-- The Jet stand-in (stubs/Jet) runs this script when the data file named by the connection string
-- does not exist yet (the script sits beside the data file, in the Data folder).
-- SQLite syntax; names bracketed as the DAOs emit them. Dates are stored as 'yyyy-MM-dd HH:mm:ss'
-- text (the stand-in rewrites the culture-formatted dates the DAOs write), so DATETIME columns sort
-- and compare as dates and read back as DateTime; BOOLEAN reads back as Boolean, DOUBLE as Double.
-- Accounts.Deleted, Locations.Deleted, Companies.InActive and Days.DayDate are read by the list panes'
-- conditions but written by no DAO: they take their defaults (not deleted, active, the day entered).

CREATE TABLE [Accounts] (
  [AccountID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [AccountTypeID] INTEGER,
  [Active] BOOLEAN,
  [AlphaPart] TEXT,
  [DateStamp] DATETIME,
  [IntegerPart] DOUBLE,
  [IsValid] BOOLEAN,
  [LastModified] DATETIME,
  [ModifiedByUserID] INTEGER,
  [Name] TEXT,
  [Number] TEXT,
  [OpeningBalance] DOUBLE,
  [Deleted] BOOLEAN DEFAULT 0
);
CREATE TABLE [AccountTypes] (
  [AccountTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Accruals] (
  [AccrualID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [AccountID] INTEGER,
  [Comment] TEXT,
  [DateStamp] DATETIME,
  [EmployeeID] INTEGER,
  [EndDate] DATETIME,
  [StartDate] DATETIME,
  [Taken] DOUBLE
);
CREATE TABLE [Annuals] (
  [AnnualID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [AccountID] INTEGER,
  [DateStamp] DATETIME,
  [EmployeeID] INTEGER,
  [Residual] DOUBLE,
  [Value] DOUBLE
);
CREATE TABLE [Applicants] (
  [ApplicantID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Address1] TEXT,
  [Address2] TEXT,
  [Address3] TEXT,
  [ApplicationDate] DATETIME,
  [BirthDate] DATETIME,
  [CellPhone] TEXT,
  [City] TEXT,
  [CodeID] INTEGER,
  [Comments] TEXT,
  [DateHired] DATETIME,
  [DateStamp] DATETIME,
  [Degrees] TEXT,
  [DistrictID] INTEGER,
  [Email] TEXT,
  [Exemptions] INTEGER,
  [FaxPhone] TEXT,
  [FirstName] TEXT,
  [GenderTypeID] INTEGER,
  [HomePhone] TEXT,
  [IsMobile] BOOLEAN,
  [Languages] TEXT,
  [LastName] TEXT,
  [MiddleName] TEXT,
  [Name] TEXT,
  [OfficePhone] TEXT,
  [ReferenceID] INTEGER,
  [TaxNumber] TEXT,
  [VeteranTypeID] INTEGER,
  [Wages] DOUBLE,
  [Zip] TEXT
);
CREATE TABLE [Applications] (
  [ApplicationID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ApplicantID] INTEGER,
  [DateStamp] DATETIME,
  [DepartmentID] INTEGER,
  [PositionID] INTEGER
);
CREATE TABLE [Categories] (
  [CategoryID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Acronym] TEXT,
  [CategoryTypeID] INTEGER,
  [Description] TEXT,
  [Name] TEXT,
  [ParentID] INTEGER,
  [Sequence] INTEGER
);
CREATE TABLE [CategoryTypes] (
  [CategoryTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Cities] (
  [CityID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [IsActive] BOOLEAN,
  [Name] TEXT,
  [Number] TEXT,
  [Tax] DOUBLE
);
CREATE TABLE [Codes] (
  [CodeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Companies] (
  [CompanyID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [AccountsSetup] BOOLEAN,
  [Address1] TEXT,
  [Address2] TEXT,
  [AllowReminders] BOOLEAN,
  [CityID] INTEGER,
  [CompanySetup] BOOLEAN,
  [CountyID] INTEGER,
  [CustomersSetup] BOOLEAN,
  [DateStamp] DATETIME,
  [DepartmentsSetup] BOOLEAN,
  [DistrictID] INTEGER,
  [Email] TEXT,
  [EmployeesSetup] BOOLEAN,
  [FaxNumber] TEXT,
  [FirstDayOfWeekDayID] INTEGER,
  [FirstValidPostingDate] DATETIME,
  [LastBackedUpDateTime] DATETIME,
  [LegalName] TEXT,
  [Logo] TEXT,
  [Name] TEXT,
  [Number] TEXT,
  [PhoneNumber] TEXT,
  [PositionsSetup] BOOLEAN,
  [PrintZeroLines] BOOLEAN,
  [RestoredByUserID] INTEGER,
  [RestoredDateTime] DATETIME,
  [SharedDirectory] TEXT,
  [StartDateTime] DATETIME,
  [TaxNumber] TEXT,
  [TemplateDirectory] TEXT,
  [UseChangeLog] BOOLEAN,
  [Website] TEXT,
  [ZipCode] TEXT,
  [InActive] BOOLEAN DEFAULT 0
);
CREATE TABLE [Countries] (
  [CountryID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Code] TEXT,
  [IsActive] BOOLEAN,
  [Name] TEXT,
  [ShortName] TEXT
);
CREATE TABLE [Counties] (
  [CountyID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [IsActive] BOOLEAN,
  [Name] TEXT,
  [Number] TEXT,
  [Tax] DOUBLE
);
CREATE TABLE [Days] (
  [DayID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [EmployeeID] INTEGER,
  [Overtime] DOUBLE,
  [StatusID] INTEGER,
  [Value] DOUBLE,
  [WeekDayID] INTEGER,
  [WeekID] INTEGER,
  [DayDate] DATETIME DEFAULT (datetime('now', 'localtime'))
);
CREATE TABLE [Departments] (
  [DepartmentID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Description] TEXT,
  [LocationID] INTEGER,
  [Name] TEXT,
  [ParentID] INTEGER
);
CREATE TABLE [Districts] (
  [DistrictID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [CountryID] INTEGER,
  [Name] TEXT,
  [ShortName] TEXT
);
CREATE TABLE [Documents] (
  [DocumentID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Comments] TEXT,
  [DateStamp] DATETIME,
  [DocumentTypeID] INTEGER,
  [EmployeeID] INTEGER,
  [ExpirationDate] DATETIME,
  [FileURL] TEXT,
  [IsValid] BOOLEAN,
  [IsVoid] BOOLEAN,
  [Name] TEXT,
  [Number] TEXT
);
CREATE TABLE [DocumentTypes] (
  [DocumentTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Description] TEXT,
  [Name] TEXT
);
CREATE TABLE [Employees] (
  [EmployeeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Address1] TEXT,
  [Address2] TEXT,
  [Address3] TEXT,
  [BirthDate] DATETIME,
  [BonusPercent] INTEGER,
  [CellPhone] TEXT,
  [CityID] INTEGER,
  [CodeID] INTEGER,
  [Comments] TEXT,
  [DateStamp] DATETIME,
  [Degrees] TEXT,
  [DepartmentID] INTEGER,
  [DistrictID] INTEGER,
  [Email1] TEXT,
  [Email2] TEXT,
  [Exemptions] INTEGER,
  [FaxPhone] TEXT,
  [FirstName] TEXT,
  [GenderTypeID] INTEGER,
  [HireDate] DATETIME,
  [HomePhone] TEXT,
  [IsHourly] BOOLEAN,
  [IsRehirable] BOOLEAN,
  [LaborerID] INTEGER,
  [Languages] TEXT,
  [LastName] TEXT,
  [LocationID] INTEGER,
  [MiddleName] TEXT,
  [MobilityTypeID] INTEGER,
  [Name] TEXT,
  [Number] TEXT,
  [OfficePhone] TEXT,
  [PlanID] INTEGER,
  [PositionDate] DATETIME,
  [PositionID] INTEGER,
  [ReferenceID] INTEGER,
  [ReviewDate] DATETIME,
  [Salary] DOUBLE,
  [SeparationDate] DATETIME,
  [StatusID] INTEGER,
  [SupervisorEmployeeID] INTEGER,
  [TaxNumber] TEXT,
  [VeteranTypeID] INTEGER,
  [W4StatusID] INTEGER,
  [ZipCode] TEXT
);
CREATE TABLE [GenderTypes] (
  [GenderTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Grants] (
  [GrantID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [DateStamp] DATETIME,
  [EligibilityDate] DATETIME,
  [EmployeeID] INTEGER,
  [IsEnrolled] BOOLEAN,
  [Notes] TEXT,
  [Number] TEXT,
  [Value] DOUBLE
);
CREATE TABLE [Laborers] (
  [LaborerID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Locations] (
  [LocationID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Address1] TEXT,
  [Address2] TEXT,
  [Address3] TEXT,
  [CompanyID] INTEGER,
  [CountryID] INTEGER,
  [FaxNumber] TEXT,
  [Locality] TEXT,
  [Name] TEXT,
  [Phone1] TEXT,
  [Phone2] TEXT,
  [PostalCode] TEXT,
  [ShortName] TEXT,
  [Territory] TEXT,
  [Deleted] BOOLEAN DEFAULT 0
);
CREATE TABLE [Logs] (
  [LogID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [DateStamp] DATETIME,
  [Description] TEXT,
  [DocumentID] INTEGER,
  [LogTypeID] INTEGER,
  [Name] TEXT,
  [UserID] INTEGER
);
CREATE TABLE [LogTypes] (
  [LogTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Logins] (
  [LoginID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Answer] TEXT,
  [DateStamp] DATETIME,
  [IsReset] BOOLEAN,
  [Password] TEXT,
  [Question] TEXT,
  [UserID] INTEGER
);
CREATE TABLE [MobilityTypes] (
  [MobilityTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Permissions] (
  [PermissionID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [AllowCreate] BOOLEAN,
  [AllowDelete] BOOLEAN,
  [AllowReports] BOOLEAN,
  [AllowRetrieve] BOOLEAN,
  [AllowUpdate] BOOLEAN,
  [Name] TEXT
);
CREATE TABLE [Photos] (
  [PhotoID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [EmployeeID] INTEGER,
  [FileURL] TEXT
);
CREATE TABLE [Plans] (
  [PlanID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Positions] (
  [PositionID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BaseSalary] DOUBLE,
  [DateStamp] DATETIME,
  [Description] TEXT,
  [Grade] INTEGER,
  [Name] TEXT,
  [Points] INTEGER
);
CREATE TABLE [References] (
  [ReferenceID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT,
  [Notes] TEXT
);
CREATE TABLE [Reviews] (
  [ReviewID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Comments] TEXT,
  [DateStamp] DATETIME,
  [EmployeeID] INTEGER,
  [IsCompleted] BOOLEAN,
  [Name] TEXT,
  [ReviewDate] DATETIME,
  [ReviewTypeID] INTEGER,
  [Score] INTEGER
);
CREATE TABLE [ReviewTypes] (
  [ReviewTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Roles] (
  [RoleID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Scores] (
  [ScoreID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [CategoryID] INTEGER,
  [DateStamp] DATETIME,
  [ReviewID] INTEGER,
  [Value] DOUBLE
);
CREATE TABLE [Statuses] (
  [StatusID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Blue] INTEGER,
  [Green] INTEGER,
  [Name] TEXT,
  [Red] INTEGER,
  [StatusTypeID] INTEGER
);
CREATE TABLE [StatusTypes] (
  [StatusTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Successions] (
  [SuccessionID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [DateStamp] DATETIME,
  [DepartmentID] INTEGER,
  [EligibilityDate] DATETIME,
  [EmployeeID] INTEGER,
  [LocationID] INTEGER,
  [PositionID] INTEGER,
  [Probability] INTEGER,
  [Risk] INTEGER
);
CREATE TABLE [Targets] (
  [TargetID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [DateStamp] DATETIME,
  [EmployeeID] INTEGER,
  [IsEligible] BOOLEAN,
  [Name] TEXT,
  [Value] INTEGER,
  [Year] INTEGER
);
CREATE TABLE [Users] (
  [UserID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [DateStamp] DATETIME,
  [IsDisabled] BOOLEAN,
  [Name] TEXT,
  [PermissionID] INTEGER,
  [RoleID] INTEGER
);
CREATE TABLE [VeteranTypes] (
  [VeteranTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);
CREATE TABLE [Wages] (
  [WageID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [EmployeeID] INTEGER,
  [Federal] DOUBLE,
  [Insurance] DOUBLE,
  [Medicare] DOUBLE,
  [Other] DOUBLE,
  [OvertimeRate] DOUBLE,
  [SocialSecurity] DOUBLE,
  [State] DOUBLE,
  [TaxStatus] INTEGER,
  [Value] DOUBLE,
  [WageTypeID] INTEGER
);
CREATE TABLE [WageTypes] (
  [WageTypeID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Description] TEXT,
  [Name] TEXT
);
CREATE TABLE [Weeks] (
  [WeekID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [EndDate] DATETIME,
  [Name] TEXT,
  [StartDate] DATETIME
);
CREATE TABLE [WeekDays] (
  [WeekDayID] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Name] TEXT
);

-- Seed rows: only those the program needs under a fixed id or as the first row.
-- Companies 1: Company settings (CompanySettingsView.RetrieveCompany) edit GetAllCompanies()(0).
INSERT INTO [Companies] ([CompanyID], [Name], [FirstDayOfWeekDayID]) VALUES (1, 'My Company', 2);
-- WeekDays 1-7, Sunday first (as WeekDay() counts): Company.FirstDayOfWeekDayID defaults to 2, Monday.
INSERT INTO [WeekDays] ([WeekDayID], [Name]) VALUES (1, 'Sunday'), (2, 'Monday'), (3, 'Tuesday'),
  (4, 'Wednesday'), (5, 'Thursday'), (6, 'Friday'), (7, 'Saturday');
-- Users 1 with its login: sign-in (LoginService.Authenticate: user by name, then user.Logins(0); an
-- empty password takes the DefaultEntry setting) and set password (GetAllLogins()(0)); user 1 is the
-- admin user that UserDetailView and UserListPane refuse to delete.
INSERT INTO [Users] ([UserID], [Name], [IsDisabled], [PermissionID], [RoleID]) VALUES (1, 'Admin', 0, 0, 0);
INSERT INTO [Logins] ([LoginID], [UserID], [Password], [IsReset]) VALUES (1, 1, '', 0);
-- AccountTypes 13: Lists > Reset accrual taken (MaintenanceMenu.OnResetAccruals) zeroes Taken only on the
-- accruals whose account has account type 13, the annual leave type.
INSERT INTO [AccountTypes] ([AccountTypeID], [Name]) VALUES (13, 'Annual');
