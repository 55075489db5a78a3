Namespace Common
''' <summary>
''' Carries a Business.Department to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class DepartmentEventArgs
	Inherits EventArgs

	Private m_Department As Business.Department
	Public Property Department() As Business.Department
		Get
			Return m_Department
		End Get
		Set(ByVal Value As Business.Department)
			m_Department = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Department as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Department)
		m_Department = biz
	End Sub

End Class
End Namespace
