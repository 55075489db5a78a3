Namespace Common
''' <summary>
''' Carries a Business.Login to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class LoginEventArgs
	Inherits EventArgs

	Private m_Login As Business.Login
	Public Property Login() As Business.Login
		Get
			Return m_Login
		End Get
		Set(ByVal Value As Business.Login)
			m_Login = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Login as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Login)
		m_Login = biz
	End Sub

End Class
End Namespace
