Namespace Common
''' <summary>
''' Carries a Business.Document to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class DocumentEventArgs
	Inherits EventArgs

	Private m_Document As Business.Document
	Public Property Document() As Business.Document
		Get
			Return m_Document
		End Get
		Set(ByVal Value As Business.Document)
			m_Document = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Document as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Document)
		m_Document = biz
	End Sub

End Class
End Namespace
