Namespace Common
''' <summary>
''' Carries a Business.Employee to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class EmployeeEventArgs
	Inherits EventArgs

	Private m_Employee As Business.Employee
	Public Property Employee() As Business.Employee
		Get
			Return m_Employee
		End Get
		Set(ByVal Value As Business.Employee)
			m_Employee = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Employee as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Employee)
		m_Employee = biz
	End Sub

End Class
End Namespace
