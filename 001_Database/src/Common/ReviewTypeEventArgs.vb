Namespace Common
''' <summary>
''' Carries a Business.ReviewType to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class ReviewTypeEventArgs
	Inherits EventArgs

	Private m_ReviewType As Business.ReviewType
	Public Property ReviewType() As Business.ReviewType
		Get
			Return m_ReviewType
		End Get
		Set(ByVal Value As Business.ReviewType)
			m_ReviewType = Value
		End Set
	End Property

	''' <summary>
	''' Leaves ReviewType as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.ReviewType)
		m_ReviewType = biz
	End Sub

End Class
End Namespace
