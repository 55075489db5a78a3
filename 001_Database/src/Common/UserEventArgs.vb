Namespace Common
''' <summary>
''' Carries a Business.User to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class UserEventArgs
	Inherits EventArgs

	Private m_User As Business.User
	Public Property User() As Business.User
		Get
			Return m_User
		End Get
		Set(ByVal Value As Business.User)
			m_User = Value
		End Set
	End Property

	''' <summary>
	''' Leaves User as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.User)
		m_User = biz
	End Sub

End Class
End Namespace
