''' <summary>
''' Base of the start-up tasks (StartupTasks.vb) and of the commands run as one (cmdLogin). The
''' launcher calls Init; each task does its work in Execute.
''' </summary>
Friend Class IEventListener

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Runs the task.
    ''' </summary>
    Public Sub Init()
        Me.Execute()
    End Sub

    ''' <summary>
    ''' The task's work. A task that has none keeps this empty body.
    ''' </summary>
    Public Overridable Sub Execute()
    End Sub

End Class
