Namespace Common
''' <summary>
''' Carries a Business.DocumentType to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class DocumentTypeEventArgs
	Inherits EventArgs

	Private m_DocumentType As Business.DocumentType
	Public Property DocumentType() As Business.DocumentType
		Get
			Return m_DocumentType
		End Get
		Set(ByVal Value As Business.DocumentType)
			m_DocumentType = Value
		End Set
	End Property

	''' <summary>
	''' Leaves DocumentType as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.DocumentType)
		m_DocumentType = biz
	End Sub

End Class
End Namespace
