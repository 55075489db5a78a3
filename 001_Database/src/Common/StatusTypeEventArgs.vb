Namespace Common
''' <summary>
''' Carries a Business.StatusType to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class StatusTypeEventArgs
	Inherits EventArgs

	Private m_StatusType As Business.StatusType
	Public Property StatusType() As Business.StatusType
		Get
			Return m_StatusType
		End Get
		Set(ByVal Value As Business.StatusType)
			m_StatusType = Value
		End Set
	End Property

	''' <summary>
	''' Leaves StatusType as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.StatusType)
		m_StatusType = biz
	End Sub

End Class
End Namespace
