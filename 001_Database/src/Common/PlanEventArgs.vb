Namespace Common
''' <summary>
''' Carries a Business.Plan to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class PlanEventArgs
	Inherits EventArgs

	Private m_Plan As Business.Plan
	Public Property Plan() As Business.Plan
		Get
			Return m_Plan
		End Get
		Set(ByVal Value As Business.Plan)
			m_Plan = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Plan as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Plan)
		m_Plan = biz
	End Sub

End Class
End Namespace
