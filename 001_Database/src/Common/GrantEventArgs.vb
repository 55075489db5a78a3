Namespace Common
''' <summary>
''' Carries a Business.Grant to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class GrantEventArgs
	Inherits EventArgs

	Private m_Grant As Business.Grant
	Public Property Grant() As Business.Grant
		Get
			Return m_Grant
		End Get
		Set(ByVal Value As Business.Grant)
			m_Grant = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Grant as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Grant)
		m_Grant = biz
	End Sub

End Class
End Namespace
