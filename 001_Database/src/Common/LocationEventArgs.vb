Namespace Common
''' <summary>
''' Carries a Business.Location to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class LocationEventArgs
	Inherits EventArgs

	Private m_Location As Business.Location
	Public Property Location() As Business.Location
		Get
			Return m_Location
		End Get
		Set(ByVal Value As Business.Location)
			m_Location = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Location as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Location)
		m_Location = biz
	End Sub

End Class
End Namespace
