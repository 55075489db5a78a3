Namespace Common
''' <summary>
''' Carries a Business.Review to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class ReviewEventArgs
	Inherits EventArgs

	Private m_Review As Business.Review
	Public Property Review() As Business.Review
		Get
			Return m_Review
		End Get
		Set(ByVal Value As Business.Review)
			m_Review = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Review as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Review)
		m_Review = biz
	End Sub

End Class
End Namespace
