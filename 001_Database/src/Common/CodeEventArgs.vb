Namespace Common
''' <summary>
''' Carries a Business.Code to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class CodeEventArgs
	Inherits EventArgs

	Private m_Code As Business.Code
	Public Property Code() As Business.Code
		Get
			Return m_Code
		End Get
		Set(ByVal Value As Business.Code)
			m_Code = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Code as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Code)
		m_Code = biz
	End Sub

End Class
End Namespace
