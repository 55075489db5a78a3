' Event argument that carries one Business.AccountType to handlers. When built empty, AccountType
' stays Nothing until set, and the setter can replace it after construction.
Namespace Common
Public Class AccountTypeEventArgs
Inherits EventArgs

   Private m_AccountType As Business.AccountType
   Public Property AccountType() As Business.AccountType
      Get
         Return m_AccountType
      End Get
      Set(ByVal Value As Business.AccountType)
         m_AccountType = Value
      End Set
   End Property

   Public Sub New()
   End Sub
   Public Sub New(ByVal biz As Business.AccountType)
      m_AccountType = biz
   End Sub

End Class
End Namespace
