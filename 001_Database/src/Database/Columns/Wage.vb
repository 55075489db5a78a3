' Shared read-only names for the Wage columns, each given twice: bracketed for SQL text, where
' square brackets quote an identifier, and bare for reading DataTable or DataRow columns by name.
' WageID comes first and the other pairs follow in alphabetical order, so a new pair belongs at
' its alphabetical place.
Namespace Database.Columns
Public Class Wage
Private Shared m_WageIDColumn As String = "[WageID]"
Public Shared ReadOnly Property WageIDColumn() As String
Get
Return m_WageIDColumn
End Get
End Property
Private Shared m_WageID As String = "WageID"
Public Shared ReadOnly Property WageID() As String
Get
Return m_WageID
End Get
End Property
''' <summary>
''' EmployeeID is also defined, as separate fields, in Photo, Review, Succession and Target, so a
''' rename must reach each class.
''' </summary>
Private Shared m_EmployeeIDColumn As String = "[EmployeeID]"
Public Shared ReadOnly Property EmployeeIDColumn() As String
Get
Return m_EmployeeIDColumn
End Get
End Property
Private Shared m_EmployeeID As String = "EmployeeID"
Public Shared ReadOnly Property EmployeeID() As String
Get
Return m_EmployeeID
End Get
End Property
''' <summary>
''' Federal, Insurance, Medicare, Other, SocialSecurity and State are six separate columns. This
''' class only names them and computes nothing from them.
''' </summary>
Private Shared m_FederalColumn As String = "[Federal]"
Public Shared ReadOnly Property FederalColumn() As String
Get
Return m_FederalColumn
End Get
End Property
Private Shared m_Federal As String = "Federal"
Public Shared ReadOnly Property Federal() As String
Get
Return m_Federal
End Get
End Property
Private Shared m_InsuranceColumn As String = "[Insurance]"
Public Shared ReadOnly Property InsuranceColumn() As String
Get
Return m_InsuranceColumn
End Get
End Property
Private Shared m_Insurance As String = "Insurance"
Public Shared ReadOnly Property Insurance() As String
Get
Return m_Insurance
End Get
End Property
Private Shared m_MedicareColumn As String = "[Medicare]"
Public Shared ReadOnly Property MedicareColumn() As String
Get
Return m_MedicareColumn
End Get
End Property
Private Shared m_Medicare As String = "Medicare"
Public Shared ReadOnly Property Medicare() As String
Get
Return m_Medicare
End Get
End Property
''' <summary>
''' Backing fields are private and exposed only through ReadOnly properties, so no caller can
''' reassign a column name.
''' </summary>
Private Shared m_OtherColumn As String = "[Other]"
Public Shared ReadOnly Property OtherColumn() As String
Get
Return m_OtherColumn
End Get
End Property
Private Shared m_Other As String = "Other"
Public Shared ReadOnly Property Other() As String
Get
Return m_Other
End Get
End Property
''' <summary>
''' OvertimeRate, like the other pairs, is a plain string constant, and no type or unit is recorded
''' here.
''' </summary>
Private Shared m_OvertimeRateColumn As String = "[OvertimeRate]"
Public Shared ReadOnly Property OvertimeRateColumn() As String
Get
Return m_OvertimeRateColumn
End Get
End Property
Private Shared m_OvertimeRate As String = "OvertimeRate"
Public Shared ReadOnly Property OvertimeRate() As String
Get
Return m_OvertimeRate
End Get
End Property
Private Shared m_SocialSecurityColumn As String = "[SocialSecurity]"
Public Shared ReadOnly Property SocialSecurityColumn() As String
Get
Return m_SocialSecurityColumn
End Get
End Property
Private Shared m_SocialSecurity As String = "SocialSecurity"
Public Shared ReadOnly Property SocialSecurity() As String
Get
Return m_SocialSecurity
End Get
End Property
Private Shared m_StateColumn As String = "[State]"
Public Shared ReadOnly Property StateColumn() As String
Get
Return m_StateColumn
End Get
End Property
Private Shared m_State As String = "State"
Public Shared ReadOnly Property State() As String
Get
Return m_State
End Get
End Property
Private Shared m_TaxStatusColumn As String = "[TaxStatus]"
Public Shared ReadOnly Property TaxStatusColumn() As String
Get
Return m_TaxStatusColumn
End Get
End Property
Private Shared m_TaxStatus As String = "TaxStatus"
Public Shared ReadOnly Property TaxStatus() As String
Get
Return m_TaxStatus
End Get
End Property
''' <summary>
''' Value recurs in Score and Target. The Value property yields the column name, not a wage amount.
''' </summary>
Private Shared m_ValueColumn As String = "[Value]"
Public Shared ReadOnly Property ValueColumn() As String
Get
Return m_ValueColumn
End Get
End Property
Private Shared m_Value As String = "Value"
Public Shared ReadOnly Property Value() As String
Get
Return m_Value
End Get
End Property
Private Shared m_WageTypeIDColumn As String = "[WageTypeID]"
Public Shared ReadOnly Property WageTypeIDColumn() As String
Get
Return m_WageTypeIDColumn
End Get
End Property
Private Shared m_WageTypeID As String = "WageTypeID"
Public Shared ReadOnly Property WageTypeID() As String
Get
Return m_WageTypeID
End Get
End Property
''' <summary>
''' All members are Shared, so an instance created here carries no state.
''' </summary>
Public Sub New()
End Sub
End Class
End Namespace
