Namespace Common
''' <summary>
''' Carries a Business.Role to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class RoleEventArgs
	Inherits EventArgs

	Private m_Role As Business.Role
	Public Property Role() As Business.Role
		Get
			Return m_Role
		End Get
		Set(ByVal Value As Business.Role)
			m_Role = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Role as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Role)
		m_Role = biz
	End Sub

End Class
End Namespace
