' Event argument that hands a Business.Annual to handlers. Without a constructor argument, the
' Annual property starts as Nothing.
Namespace Common
Public Class AnnualEventArgs
	Inherits EventArgs

	Private m_Annual As Business.Annual
	Public Property Annual() As Business.Annual
		Get
			Return m_Annual
		End Get
		Set(ByVal Value As Business.Annual)
			m_Annual = Value
		End Set
	End Property

	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Annual)
		m_Annual = biz
	End Sub

End Class
End Namespace
