Namespace Common
''' <summary>
''' Carries a Business.Company to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class CompanyEventArgs
	Inherits EventArgs

	Private m_Company As Business.Company
	Public Property Company() As Business.Company
		Get
			Return m_Company
		End Get
		Set(ByVal Value As Business.Company)
			m_Company = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Company as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Company)
		m_Company = biz
	End Sub

End Class
End Namespace
