Namespace Common
''' <summary>
''' Carries a Business.District to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class DistrictEventArgs
	Inherits EventArgs

	Private m_District As Business.District
	Public Property District() As Business.District
		Get
			Return m_District
		End Get
		Set(ByVal Value As Business.District)
			m_District = Value
		End Set
	End Property

	''' <summary>
	''' Leaves District as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.District)
		m_District = biz
	End Sub

End Class
End Namespace
