Namespace Common
''' <summary>
''' Carries a Business.City to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class CityEventArgs
	Inherits EventArgs

	Private m_City As Business.City
	Public Property City() As Business.City
		Get
			Return m_City
		End Get
		Set(ByVal Value As Business.City)
			m_City = Value
		End Set
	End Property

	''' <summary>
	''' Leaves City as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.City)
		m_City = biz
	End Sub

End Class
End Namespace
