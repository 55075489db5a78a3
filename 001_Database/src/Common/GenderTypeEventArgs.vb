Namespace Common
''' <summary>
''' Carries a Business.GenderType to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class GenderTypeEventArgs
	Inherits EventArgs

	Private m_GenderType As Business.GenderType
	Public Property GenderType() As Business.GenderType
		Get
			Return m_GenderType
		End Get
		Set(ByVal Value As Business.GenderType)
			m_GenderType = Value
		End Set
	End Property

	''' <summary>
	''' Leaves GenderType as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.GenderType)
		m_GenderType = biz
	End Sub

End Class
End Namespace
