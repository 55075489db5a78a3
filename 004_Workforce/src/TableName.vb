''' <summary>
''' What the content area (ViewHost) shows: the home dashboard, one of the four navigation screens
''' or the list of one table. The panes send a member through ChangeEventArgs; ViewHost opens the
''' matching view, and any value it does not list opens the dashboard.
''' </summary>
Friend Enum TableName
    Home
    Lists
    Graphs
    Reports
    Diagram
    Accounts
    AccountTypes
    Accruals
    Annuals
    Applicants
    Categories
    CategoryTypes
    Cities
    Codes
    Counties
    Countries
    Days
    Departments
    Documents
    DocumentTypes
    Employees
    GenderTypes
    Grants
    Laborers
    Locations
    Logins
    Logs
    MobilityTypes
    Permissions
    Photos
    Positions
    References
    Reviews
    ReviewTypes
    StatusTypes
    Users
    VeteranTypes
    Wages
    Weeks
End Enum
