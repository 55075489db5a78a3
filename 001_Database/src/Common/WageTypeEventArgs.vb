Namespace Common
''' <summary>
''' Carries a Business.WageType to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class WageTypeEventArgs
	Inherits EventArgs

	Private m_WageType As Business.WageType
	Public Property WageType() As Business.WageType
		Get
			Return m_WageType
		End Get
		Set(ByVal Value As Business.WageType)
			m_WageType = Value
		End Set
	End Property

	''' <summary>
	''' Leaves WageType as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.WageType)
		m_WageType = biz
	End Sub

End Class
End Namespace
