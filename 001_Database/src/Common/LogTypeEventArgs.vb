Namespace Common
''' <summary>
''' Carries a Business.LogType to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class LogTypeEventArgs
	Inherits EventArgs

	Private m_LogType As Business.LogType
	Public Property LogType() As Business.LogType
		Get
			Return m_LogType
		End Get
		Set(ByVal Value As Business.LogType)
			m_LogType = Value
		End Set
	End Property

	''' <summary>
	''' Leaves LogType as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.LogType)
		m_LogType = biz
	End Sub

End Class
End Namespace
