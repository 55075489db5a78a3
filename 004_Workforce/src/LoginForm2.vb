' Binds LoginView1 into a form and delegates every command override to it, so the form keeps no
' state of its own beyond the view control. The form can be built blank or seeded with a Login
' record. That record travels to the view as LoginEventArgs wrapped in ChangeEventArgs.
Imports Common
Imports Framework.Gui

Partial Class LoginForm2

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call
      Title = "Login"
      AddHandler Me.Load, AddressOf LoginForm2_Load
   End Sub

   Public Sub New(ByVal record As Common.Business.Login)
      MyBase.New()
      'This call is required by the Windows Form Designer.
      InitializeComponent()
      Title = "Login"
      ' The form itself is passed as sender, so the view sees the change as coming from this form.
      Me.LoginView1.NotifyChange(Me, New ChangeEventArgs(New LoginEventArgs(record)))

      'Add any initialization after the InitializeComponent() call
      AddHandler Me.Load, AddressOf LoginForm2_Load
   End Sub

   Private Sub LoginForm2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Me.LoginView1.InitializeView()
   End Sub

   Public Overrides Sub CloseForm()
      Me.Close()
   End Sub
   Public Overrides Sub AddNew()
      ' Unlike Delete or MoveNext, adding is not a view method: the form builds the empty Login
      ' itself and pushes it as a change.
      Me.LoginView1.NotifyChange(Me, New ChangeEventArgs(New LoginEventArgs(New Common.Business.Login())))
   End Sub
   Public Overrides Sub Delete()
      Me.LoginView1.Delete()
   End Sub
   Public Overrides Sub MoveNext()
      Me.LoginView1.MoveToNext()
   End Sub
   Public Overrides Sub MovePrevious()
      Me.LoginView1.MoveToPrevious()
   End Sub
   Public Overrides Sub Print()
      Me.LoginView1.Print()
   End Sub
   Public Overrides Sub Export()
      Me.LoginView1.Export()
   End Sub
   Public Overrides Sub SaveAndClose()
      ' The order is Save, then a blocking sound, then CloseForm. A failing Save ends the call
      ' before the sound or the close.
      Me.LoginView1.Save()
      My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
      Me.CloseForm()
   End Sub

   Public Overrides Sub SaveAndRefresh()
      Me.LoginView1.Save()
      My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
      Me.Refresh()
   End Sub
   Public Overrides Sub Cut()
      Me.LoginView1.Cut()
   End Sub
   Public Overrides Sub Copy()
      Me.LoginView1.Copy()
   End Sub
   Public Overrides Sub Paste()
      Me.LoginView1.Paste()
   End Sub
   Public Overrides Sub Refresh()
      Me.LoginView1.Refresh()
   End Sub
   Public Overrides Sub Undo()
      Me.LoginView1.Undo()
   End Sub
End Class
