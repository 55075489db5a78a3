Partial Friend NotInheritable Class EmployeeDetailView
    Inherits Framework.Gui.EmployeeBaseView

#Region " Windows Form Designer generated code "

    Friend WithEvents EmployeeExemptionsEditor1 As Framework.Gui.Editors.EmployeeExemptions
    Friend WithEvents EmployeeFaxPhoneEditor1 As Framework.Gui.Editors.EmployeeFaxPhone
    Friend WithEvents EmployeeFirstNameEditor1 As Framework.Gui.Editors.EmployeeFirstName
    Friend WithEvents EmployeeGenderTypeIDEditor1 As Framework.Gui.Editors.EmployeeGenderTypeID
    Friend WithEvents EmployeeHireDateEditor1 As Framework.Gui.Editors.EmployeeHireDate
    Friend WithEvents EmployeeHomePhoneEditor1 As Framework.Gui.Editors.EmployeeHomePhone
    Friend WithEvents EmployeeIsHourlyEditor1 As Framework.Gui.Editors.EmployeeIsHourly
    Friend WithEvents EmployeeMobilityTypeIDEditor1 As Framework.Gui.Editors.EmployeeMobilityTypeID
    Friend WithEvents EmployeeIsRehirableEditor1 As Framework.Gui.Editors.EmployeeIsRehirable
    Friend WithEvents EmployeeLaborerIDEditor1 As Framework.Gui.Editors.EmployeeLaborerID
    Friend WithEvents EmployeeLanguagesEditor1 As Framework.Gui.Editors.EmployeeLanguages
    Friend WithEvents EmployeeLastNameEditor1 As Framework.Gui.Editors.EmployeeLastName
    Friend WithEvents EmployeeLocationIDEditor1 As Framework.Gui.Editors.EmployeeLocationID
    Friend WithEvents EmployeeMiddleNameEditor1 As Framework.Gui.Editors.EmployeeMiddleName
    Friend WithEvents EmployeeNumberEditor1 As Framework.Gui.Editors.EmployeeNumber
    Friend WithEvents EmployeeOfficePhoneEditor1 As Framework.Gui.Editors.EmployeeOfficePhone
    Friend WithEvents EmployeePlanIDEditor1 As Framework.Gui.Editors.EmployeePlanID
    Friend WithEvents EmployeePositionDateEditor1 As Framework.Gui.Editors.EmployeePositionDate
    Friend WithEvents EmployeePositionIDEditor1 As Framework.Gui.Editors.EmployeePositionID
    Friend WithEvents EmployeeReferenceIDEditor1 As Framework.Gui.Editors.EmployeeReferenceID
    Friend WithEvents EmployeeReviewDateEditor1 As Framework.Gui.Editors.EmployeeReviewDate
    Friend WithEvents EmployeeSalaryEditor1 As Framework.Gui.Editors.EmployeeSalary
    Friend WithEvents EmployeeSeparationDateEditor1 As Framework.Gui.Editors.EmployeeSeparationDate
    Friend WithEvents EmployeeTaxNumberEditor1 As Framework.Gui.Editors.EmployeeTaxNumber
    Friend WithEvents EmployeeStatusIDEditor1 As Framework.Gui.Editors.EmployeeStatusID
    Friend WithEvents EmployeeSupervisorEmployeeIDEditor1 As Framework.Gui.Editors.EmployeeSupervisorEmployeeID
    Friend WithEvents EmployeeVeteranTypeIDEditor1 As Framework.Gui.Editors.EmployeeVeteranTypeID
    Friend WithEvents EmployeeW4StatusIDEditor1 As Framework.Gui.Editors.EmployeeW4StatusID
    Friend WithEvents EmployeeZipCodeEditor1 As Framework.Gui.Editors.EmployeeZipCode

    'Required by the Windows Form Designer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
    End Sub

#End Region

End Class
