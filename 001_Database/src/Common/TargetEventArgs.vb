Namespace Common
''' <summary>
''' Carries a Business.Target to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class TargetEventArgs
	Inherits EventArgs

	Private m_Target As Business.Target
	Public Property Target() As Business.Target
		Get
			Return m_Target
		End Get
		Set(ByVal Value As Business.Target)
			m_Target = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Target as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Target)
		m_Target = biz
	End Sub

End Class
End Namespace
