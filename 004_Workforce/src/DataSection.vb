''' <summary>
''' The report groups of the Reports pane. HrLinksControl sends a member's name, and
''' ReportSelectionForm matches the name to choose the report it builds.
''' </summary>
Friend Enum DataSection
    Accruals
    Applicants
    Bonus
    Compensation
    Departments
    Documents
    Employees
    FamilyLeave
    Grants
    Locations
    Plans
    Reviews
    Scores
    Terminations
End Enum
