Namespace Common
''' <summary>
''' Carries a Business.Applicant to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class ApplicantEventArgs
	Inherits EventArgs

	Private m_Applicant As Business.Applicant
	Public Property Applicant() As Business.Applicant
		Get
			Return m_Applicant
		End Get
		Set(ByVal Value As Business.Applicant)
			m_Applicant = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Applicant as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Applicant)
		m_Applicant = biz
	End Sub

End Class
End Namespace
