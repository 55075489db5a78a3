Namespace Common
''' <summary>
''' Carries a Business.Day to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class DayEventArgs
	Inherits EventArgs

	Private m_Day As Business.Day
	Public Property Day() As Business.Day
		Get
			Return m_Day
		End Get
		Set(ByVal Value As Business.Day)
			m_Day = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Day as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Day)
		m_Day = biz
	End Sub

End Class
End Namespace
