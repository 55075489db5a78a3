' Event argument that wraps a single Business.Accrual. The one-argument constructor stores it
' directly, and the empty constructor leaves it Nothing.
Namespace Common
Public Class AccrualEventArgs
Inherits EventArgs

   Private m_Accrual As Business.Accrual
   Public Property Accrual() As Business.Accrual
      Get
         Return m_Accrual
      End Get
      Set(ByVal Value As Business.Accrual)
         m_Accrual = Value
      End Set
   End Property

   Public Sub New()
   End Sub
   Public Sub New(ByVal biz As Business.Accrual)
      m_Accrual = biz
   End Sub

End Class
End Namespace
