Namespace Common
''' <summary>
''' Carries a Business.Log to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class LogEventArgs
	Inherits EventArgs

	Private m_Log As Business.Log
	Public Property Log() As Business.Log
		Get
			Return m_Log
		End Get
		Set(ByVal Value As Business.Log)
			m_Log = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Log as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Log)
		m_Log = biz
	End Sub

End Class
End Namespace
