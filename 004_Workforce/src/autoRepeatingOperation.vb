''' <summary>
''' Calls a handler on mouse down, then again from a 20 ms timer, while the button stays down, once
''' MaxDelay has passed since the last staged press.
''' </summary>
Friend NotInheritable Class AutoRepeatingOperation

    Public Sub New(ByVal op As [Delegate])
        ' Default delay is 350 ms.
        Me.New(op, 350, False)
    End Sub

    Public Sub New(ByVal op As [Delegate], ByVal maxDelay As Integer)
        Me.New(op, maxDelay, False)
    End Sub

    Public Sub New(ByVal op As [Delegate], ByVal maxDelay As Integer, ByVal returnOnMouseDown As Boolean)
        If op Is Nothing Then
            Throw New ArgumentNullException("op")
        End If
        Dim pars() As System.Reflection.ParameterInfo = op.Method.GetParameters()
        ' DoOp always invokes the handler with two arguments (sender, args), so any other
        ' signature is rejected here.
        If pars Is Nothing OrElse pars.Length <> 2 OrElse (Not GetType(EventArgs).IsAssignableFrom(pars(1).ParameterType)) Then
            Throw New ArgumentException("The handler must take two parameters, the second of type EventArgs.", "op")
        End If
        If maxDelay < 0 Then
            Throw New ArgumentException("The maximum delay must be non-negative.", "maxDelay")
        End If
        myHandler = op

        ' For example, 350 becomes a TimeSpan of 0.35 s.
        myMaxDelay = TimeSpan.FromMilliseconds(CType(maxDelay, Double))
        myReturnOnMouseDown = returnOnMouseDown
        ' GetAsyncKeyState reads physical buttons, so the primary button is the physical right one
        ' (key code 2) when buttons are swapped.
        If SystemInformation.MouseButtonsSwapped Then
            myMouseButton = Keys.RButton
        Else
            myMouseButton = Keys.LButton ' left
        End If
        ' Create a timer to poll the mouse state; it runs from a press until the button is up.
        timer = New System.Windows.Forms.Timer()
        timer.Interval = 20 ' ms
        ' The timer starts disabled, so Repeating is False until the first press.
        timer.Enabled = False
    End Sub

    Public Sub OperationMouseDown(ByVal sender As Object, ByVal args As EventArgs)
        ' Store the last thing clicked, for passing to the op function.
        ' Also used as a sentinel below.

        myArgs = args
        myObject = sender
        ' Store the current time, so the auto repeat won't start until
        ' the delay has passed.

        myMouseDown = DateTime.Now
        ' The first press is handled at once and starts the timer. In the subsequent-press
        ' branch, the start time is moved back by the delay plus 100 ms, so with 350 ms it is 450
        ' ms in the past and the next tick fires.
        If (Not Repeating) Then
            ' Handle initial press:
            DoOp()
            timer.Enabled = True
        ElseIf (Not myReturnOnMouseDown) AndAlso 0 <> GetAsyncKeyState(myMouseButton) Then
            ' This is a subsequent press (a mouse down event when the
            ' mouse button is already down). Normally these don't
            ' happen, but they can and we need to guard against it.
            ' Also, if returnOnMouseDown is set then we handle this
            ' event by waiting for the initial delay and repeating.
            ' So don't fake a mouse down in this case.
            ' Set the start time back in time so we will immediately
            ' auto repeat when the timer is next ticked.
            myMouseDown = DateTime.Now - myMaxDelay - TimeSpan.FromMilliseconds(100)
        End If
    End Sub

    Public Property MaxDelay() As TimeSpan
        Get
            Return myMaxDelay
        End Get
        Set(ByVal value As TimeSpan)
            myMaxDelay = value
        End Set
    End Property

    Public ReadOnly Property Repeating() As Boolean
        Get
            Return timer.Enabled
        End Get
    End Property

    Public WriteOnly Property TimerEnabled() As Boolean
        Set(ByVal value As Boolean)
            timer.Enabled = value
        End Set
    End Property

    Public Property ReturnOnMouseDown() As Boolean
        Get
            Return myReturnOnMouseDown
        End Get
        Set(ByVal value As Boolean)
            myReturnOnMouseDown = value
        End Set
    End Property

    Private Sub timer_Tick(ByVal sender As Object, ByVal args As EventArgs) Handles timer.Tick
        ' Polling stops once the button is up, so a released button is not repeated.
        If 0 = GetAsyncKeyState(myMouseButton) Then
            timer.Enabled = False
            Return
        End If
        If myArgs Is Nothing Then
            ' Nothing staged.
            Return
        End If
        ' Check to see if the interval is elapsed.
        Dim interval As TimeSpan = (DateTime.Now - myMouseDown)
        If interval < myMaxDelay Then
            Return
        End If

        Call DoOp()
    End Sub

    Private Sub DoOp()
        ' Exceptions from the handler are discarded, and the timer keeps running.
        Try
            ' The staged press is kept, so the timer repeats it while the button stays down. A
            ' press during the handler stages fresh arguments.
            Dim params() As Object = New Object(1) {}
            params(0) = myObject
            params(1) = myArgs

            ' Call the operation, and don't generate any stack trace interference.
            myHandler.DynamicInvoke(params)
        Catch ex As Exception
            ' Don't do anything with the exception it is sometimes a check box errors. 
        End Try
    End Sub

    Private WithEvents timer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Returns nonzero when the button is down or was pressed since the last call.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Int32) As Int16

    Private myMouseButton As Int32 ' Which button are we watching

    Private myHandler As [Delegate] ' The handler to call when it's time.
    Private myArgs As EventArgs ' The last event observed.
    Private myObject As Object
    Private myMouseDown As DateTime ' The time the mouse was last observed down.

    Private myMaxDelay As TimeSpan ' How long past the mousedown does the next click occur?

    Private myReturnOnMouseDown As Boolean ' Do we repeat while the button is still down?

End Class
