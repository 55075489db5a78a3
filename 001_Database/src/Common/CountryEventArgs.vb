Namespace Common
''' <summary>
''' Carries a Business.Country to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class CountryEventArgs
	Inherits EventArgs

	Private m_Country As Business.Country
	Public Property Country() As Business.Country
		Get
			Return m_Country
		End Get
		Set(ByVal Value As Business.Country)
			m_Country = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Country as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Country)
		m_Country = biz
	End Sub

End Class
End Namespace
