Namespace Common
''' <summary>
''' Carries a Business.Score to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class ScoreEventArgs
	Inherits EventArgs

	Private m_Score As Business.Score
	Public Property Score() As Business.Score
		Get
			Return m_Score
		End Get
		Set(ByVal Value As Business.Score)
			m_Score = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Score as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Score)
		m_Score = biz
	End Sub

End Class
End Namespace
