Namespace Common
''' <summary>
''' Carries a Business.County to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class CountyEventArgs
	Inherits EventArgs

	Private m_County As Business.County
	Public Property County() As Business.County
		Get
			Return m_County
		End Get
		Set(ByVal Value As Business.County)
			m_County = Value
		End Set
	End Property

	''' <summary>
	''' Leaves County as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.County)
		m_County = biz
	End Sub

End Class
End Namespace
