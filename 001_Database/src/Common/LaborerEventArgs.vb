Namespace Common
''' <summary>
''' Carries a Business.Laborer to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class LaborerEventArgs
	Inherits EventArgs

	Private m_Laborer As Business.Laborer
	Public Property Laborer() As Business.Laborer
		Get
			Return m_Laborer
		End Get
		Set(ByVal Value As Business.Laborer)
			m_Laborer = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Laborer as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Laborer)
		m_Laborer = biz
	End Sub

End Class
End Namespace
