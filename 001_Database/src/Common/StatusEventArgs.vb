Namespace Common
''' <summary>
''' Carries a Business.Status to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class StatusEventArgs
	Inherits EventArgs

	Private m_Status As Business.Status
	Public Property Status() As Business.Status
		Get
			Return m_Status
		End Get
		Set(ByVal Value As Business.Status)
			m_Status = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Status as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Status)
		m_Status = biz
	End Sub

End Class
End Namespace
