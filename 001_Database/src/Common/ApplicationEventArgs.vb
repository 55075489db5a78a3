Namespace Common
''' <summary>
''' Carries a Business.Application to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class ApplicationEventArgs
	Inherits EventArgs

	Private m_Application As Business.Application
	Public Property Application() As Business.Application
		Get
			Return m_Application
		End Get
		Set(ByVal Value As Business.Application)
			m_Application = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Application as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Application)
		m_Application = biz
	End Sub

End Class
End Namespace
