Imports Common
Imports Framework.Gui

Partial Class LaborerForm

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call
      Title = "Laborer"
      AddHandler Me.Load, AddressOf LaborerForm_Load
   End Sub

   ''' <summary>
   ''' LaborerView is created inside InitializeComponent, so NotifyChange must follow it. The Load
   ''' handler runs InitializeView later.
   ''' </summary>
   Public Sub New(ByVal record As Common.Business.Laborer)
      MyBase.New()
      'This call is required by the Windows Form Designer.
      InitializeComponent()
      Title = "Laborer"
      Me.LaborerView.NotifyChange(Me, New ChangeEventArgs(New LaborerEventArgs(record)))

      'Add any initialization after the InitializeComponent() call
      AddHandler Me.Load, AddressOf LaborerForm_Load
   End Sub

   ''' <summary>
   ''' Load fires when the form is first shown, so InitializeView sees any record already passed in.
   ''' </summary>
   Private Sub LaborerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
      Me.LaborerView.InitializeView()
   End Sub

   Public Overrides Sub CloseForm()
      Me.Close()
   End Sub
   Public Overrides Sub AddNew()
      Me.LaborerView.NotifyChange(Me, New ChangeEventArgs(New LaborerEventArgs(New Common.Business.Laborer())))
   End Sub
   Public Overrides Sub Delete()
      Me.LaborerView.Delete()
   End Sub
   Public Overrides Sub MoveNext()
      Me.LaborerView.MoveToNext()
   End Sub
   Public Overrides Sub MovePrevious()
      Me.LaborerView.MoveToPrevious()
   End Sub
   Public Overrides Sub Print()
      Me.LaborerView.Print()
   End Sub
   Public Overrides Sub Export()
      Me.LaborerView.Export()
   End Sub
   ''' <summary>
   ''' Save runs first, and the blocking sound then holds the UI thread until it ends. Only after
   ''' that does CloseForm shut the form. A failing Save stops both.
   ''' </summary>
   Public Overrides Sub SaveAndClose()
      Me.LaborerView.Save()
      My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
      Me.CloseForm()
   End Sub

   Public Overrides Sub SaveAndRefresh()
      Me.LaborerView.Save()
      My.Computer.Audio.Play(Resources2.GetStream2(), AudioPlayMode.WaitToComplete)
      Me.Refresh()
   End Sub
   Public Overrides Sub Cut()
      Me.LaborerView.Cut()
   End Sub
   Public Overrides Sub Copy()
      Me.LaborerView.Copy()
   End Sub
   Public Overrides Sub Paste()
      Me.LaborerView.Paste()
   End Sub
   Public Overrides Sub Refresh()
      Me.LaborerView.Refresh()
   End Sub
   Public Overrides Sub Undo()
      Me.LaborerView.Undo()
   End Sub
End Class
