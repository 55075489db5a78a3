Namespace Common
''' <summary>
''' Carries a Business.Photo to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class PhotoEventArgs
	Inherits EventArgs

	Private m_Photo As Business.Photo
	Public Property Photo() As Business.Photo
		Get
			Return m_Photo
		End Get
		Set(ByVal Value As Business.Photo)
			m_Photo = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Photo as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Photo)
		m_Photo = biz
	End Sub

End Class
End Namespace
