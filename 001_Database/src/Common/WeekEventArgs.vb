Namespace Common
''' <summary>
''' Carries a Business.Week to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class WeekEventArgs
	Inherits EventArgs

	Private m_Week As Business.Week
	Public Property Week() As Business.Week
		Get
			Return m_Week
		End Get
		Set(ByVal Value As Business.Week)
			m_Week = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Week as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Week)
		m_Week = biz
	End Sub

End Class
End Namespace
