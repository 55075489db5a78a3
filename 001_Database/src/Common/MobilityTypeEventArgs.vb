Namespace Common
''' <summary>
''' Carries a Business.MobilityType to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class MobilityTypeEventArgs
	Inherits EventArgs

	Private m_MobilityType As Business.MobilityType
	Public Property MobilityType() As Business.MobilityType
		Get
			Return m_MobilityType
		End Get
		Set(ByVal Value As Business.MobilityType)
			m_MobilityType = Value
		End Set
	End Property

	''' <summary>
	''' Leaves MobilityType as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.MobilityType)
		m_MobilityType = biz
	End Sub

End Class
End Namespace
