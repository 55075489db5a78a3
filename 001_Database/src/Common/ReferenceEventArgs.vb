Namespace Common
''' <summary>
''' Carries a Business.Reference to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class ReferenceEventArgs
	Inherits EventArgs

	Private m_Reference As Business.Reference
	Public Property Reference() As Business.Reference
		Get
			Return m_Reference
		End Get
		Set(ByVal Value As Business.Reference)
			m_Reference = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Reference as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Reference)
		m_Reference = biz
	End Sub

End Class
End Namespace
