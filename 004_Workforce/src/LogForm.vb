' Hosts LogView and hands every overridden command to it unchanged. The two constructors differ
' only in that the second seeds the view with a Log record through NotifyChange. Both set the
' title and attach the Load handler that calls InitializeView.
Imports Common
Imports Framework.Gui

Partial Class LogForm

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call
      Title = "Log"
      AddHandler Me.Load, AddressOf LogForm_Load
   End Sub

   Public Sub New(ByVal record As Common.Business.Log)
      MyBase.New()
      'This call is required by the Windows Form Designer.
      InitializeComponent()
      Title = "Log"
      Me.LogView.NotifyChange(Me, New ChangeEventArgs(New LogEventArgs(record)))

      'Add any initialization after the InitializeComponent() call
      AddHandler Me.Load, AddressOf LogForm_Load
   End Sub

   Private Sub LogForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' This runs on Load, after either constructor has finished, so any record passed in is
      ' already with the view.
      Me.LogView.InitializeView()
   End Sub

   Public Overrides Sub CloseForm()
      Me.Close()
   End Sub
   Public Overrides Sub AddNew()
      Me.LogView.NotifyChange(Me, New ChangeEventArgs(New LogEventArgs(New Common.Business.Log())))
   End Sub
   Public Overrides Sub Delete()
      Me.LogView.Delete()
   End Sub
   Public Overrides Sub MoveNext()
      Me.LogView.MoveToNext()
   End Sub
   Public Overrides Sub MovePrevious()
      Me.LogView.MoveToPrevious()
   End Sub
   Public Overrides Sub Print()
      Me.LogView.Print()
   End Sub
   Public Overrides Sub Export()
      Me.LogView.Export()
   End Sub
   Public Overrides Sub SaveAndClose()
      Me.LogView.Save()
      My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
      Me.CloseForm()
   End Sub

   Public Overrides Sub SaveAndRefresh()
      Me.LogView.Save()
      ' Play blocks here too, so the refresh waits for the sound to finish.
      My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
      ' Refresh is overridden below, so this calls LogView.Refresh rather than only repainting the
      ' form.
      Me.Refresh()
   End Sub
   Public Overrides Sub Cut()
      Me.LogView.Cut()
   End Sub
   Public Overrides Sub Copy()
      Me.LogView.Copy()
   End Sub
   Public Overrides Sub Paste()
      Me.LogView.Paste()
   End Sub
   Public Overrides Sub Refresh()
      Me.LogView.Refresh()
   End Sub
   Public Overrides Sub Undo()
      Me.LogView.Undo()
   End Sub
End Class
