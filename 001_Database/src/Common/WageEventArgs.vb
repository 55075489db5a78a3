Namespace Common
''' <summary>
''' Carries a Business.Wage to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class WageEventArgs
	Inherits EventArgs

	Private m_Wage As Business.Wage
	Public Property Wage() As Business.Wage
		Get
			Return m_Wage
		End Get
		Set(ByVal Value As Business.Wage)
			m_Wage = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Wage as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Wage)
		m_Wage = biz
	End Sub

End Class
End Namespace
