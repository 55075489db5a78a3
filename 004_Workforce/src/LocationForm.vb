' Wraps a location view in a form and passes each command override straight to LocationView, so
' saving, navigation, clipboard and undo all happen in the view. A record given to the constructor
' reaches the view through NotifyChange while the form is still being built. The view's
' InitializeView runs only later, when Load fires.
Imports Common
Imports Framework.Gui

Partial Class LocationForm

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call
      Title = "Location"
      AddHandler Me.Load, AddressOf LocationForm_Load
   End Sub

   Public Sub New(ByVal record As Common.Business.Location)
      MyBase.New()
      'This call is required by the Windows Form Designer.
      InitializeComponent()
      Title = "Location"
      ' The record is handed over before the Load handler is even attached, so the view holds it
      ' ahead of InitializeView.
      Me.LocationView.NotifyChange(Me, New ChangeEventArgs(New LocationEventArgs(record)))

      'Add any initialization after the InitializeComponent() call
      AddHandler Me.Load, AddressOf LocationForm_Load
   End Sub

   Private Sub LocationForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Me.LocationView.InitializeView()
   End Sub

   Public Overrides Sub CloseForm()
      Me.Close()
   End Sub
   Public Overrides Sub AddNew()
      ' A new, empty Location object goes through the same NotifyChange path the constructor uses.
      Me.LocationView.NotifyChange(Me, New ChangeEventArgs(New LocationEventArgs(New Common.Business.Location())))
   End Sub
   Public Overrides Sub Delete()
      Me.LocationView.Delete()
   End Sub
   Public Overrides Sub MoveNext()
      Me.LocationView.MoveToNext()
   End Sub
   Public Overrides Sub MovePrevious()
      Me.LocationView.MoveToPrevious()
   End Sub
   Public Overrides Sub Print()
      Me.LocationView.Print()
   End Sub
   Public Overrides Sub Export()
      Me.LocationView.Export()
   End Sub
   Public Overrides Sub SaveAndClose()
      Me.LocationView.Save()
      ' WaitToComplete keeps the thread inside Play until the sound ends, so the form closes only
      ' afterward. An exception from Save skips both.
      My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
      Me.CloseForm()
   End Sub

   Public Overrides Sub SaveAndRefresh()
      Me.LocationView.Save()
      My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
      Me.Refresh()
   End Sub
   Public Overrides Sub Cut()
      Me.LocationView.Cut()
   End Sub
   Public Overrides Sub Copy()
      Me.LocationView.Copy()
   End Sub
   Public Overrides Sub Paste()
      Me.LocationView.Paste()
   End Sub
   Public Overrides Sub Refresh()
      Me.LocationView.Refresh()
   End Sub
   Public Overrides Sub Undo()
      Me.LocationView.Undo()
   End Sub
End Class
