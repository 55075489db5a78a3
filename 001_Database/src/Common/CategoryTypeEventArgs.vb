Namespace Common
''' <summary>
''' Carries a Business.CategoryType to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class CategoryTypeEventArgs
	Inherits EventArgs

	Private m_CategoryType As Business.CategoryType
	Public Property CategoryType() As Business.CategoryType
		Get
			Return m_CategoryType
		End Get
		Set(ByVal Value As Business.CategoryType)
			m_CategoryType = Value
		End Set
	End Property

	''' <summary>
	''' Leaves CategoryType as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.CategoryType)
		m_CategoryType = biz
	End Sub

End Class
End Namespace
