Namespace Common
''' <summary>
''' Carries a Business.WeekDay to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class WeekDayEventArgs
	Inherits EventArgs

	Private m_WeekDay As Business.WeekDay
	Public Property WeekDay() As Business.WeekDay
		Get
			Return m_WeekDay
		End Get
		Set(ByVal Value As Business.WeekDay)
			m_WeekDay = Value
		End Set
	End Property

	''' <summary>
	''' Leaves WeekDay as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.WeekDay)
		m_WeekDay = biz
	End Sub

End Class
End Namespace
