Namespace Common
''' <summary>
''' Carries a Business.Succession to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class SuccessionEventArgs
	Inherits EventArgs

	Private m_Succession As Business.Succession
	Public Property Succession() As Business.Succession
		Get
			Return m_Succession
		End Get
		Set(ByVal Value As Business.Succession)
			m_Succession = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Succession as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Succession)
		m_Succession = biz
	End Sub

End Class
End Namespace
