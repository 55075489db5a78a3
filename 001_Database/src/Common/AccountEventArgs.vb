' Event argument that carries one Business.Account. The parameterless constructor leaves Account
' as Nothing until the property is set.
Namespace Common
Public Class AccountEventArgs
	Inherits EventArgs

	Private m_Account As Business.Account
	Public Property Account() As Business.Account
		Get
			Return m_Account
		End Get
		Set(ByVal Value As Business.Account)
			m_Account = value
		End Set
	End Property

	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Account)
		m_Account = biz
	End Sub

End Class
End Namespace
