Namespace Common
''' <summary>
''' Carries a Business.Category to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class CategoryEventArgs
	Inherits EventArgs

	Private m_Category As Business.Category
	Public Property Category() As Business.Category
		Get
			Return m_Category
		End Get
		Set(ByVal Value As Business.Category)
			m_Category = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Category as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Category)
		m_Category = biz
	End Sub

End Class
End Namespace
