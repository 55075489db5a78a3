Namespace Common
''' <summary>
''' Carries a Business.VeteranType to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class VeteranTypeEventArgs
	Inherits EventArgs

	Private m_VeteranType As Business.VeteranType
	Public Property VeteranType() As Business.VeteranType
		Get
			Return m_VeteranType
		End Get
		Set(ByVal Value As Business.VeteranType)
			m_VeteranType = Value
		End Set
	End Property

	''' <summary>
	''' Leaves VeteranType as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.VeteranType)
		m_VeteranType = biz
	End Sub

End Class
End Namespace
