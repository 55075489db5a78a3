Namespace Common
''' <summary>
''' Carries a Business.Position to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class PositionEventArgs
	Inherits EventArgs

	Private m_Position As Business.Position
	Public Property Position() As Business.Position
		Get
			Return m_Position
		End Get
		Set(ByVal Value As Business.Position)
			m_Position = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Position as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Position)
		m_Position = biz
	End Sub

End Class
End Namespace
