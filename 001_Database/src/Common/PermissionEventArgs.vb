Namespace Common
''' <summary>
''' Carries a Business.Permission to event handlers. Handlers can replace it through the setter.
''' </summary>
Public Class PermissionEventArgs
	Inherits EventArgs

	Private m_Permission As Business.Permission
	Public Property Permission() As Business.Permission
		Get
			Return m_Permission
		End Get
		Set(ByVal Value As Business.Permission)
			m_Permission = Value
		End Set
	End Property

	''' <summary>
	''' Leaves Permission as Nothing until it is set.
	''' </summary>
	Public Sub New()
	End Sub
	Public Sub New(ByVal biz As Business.Permission)
		m_Permission = biz
	End Sub

End Class
End Namespace
