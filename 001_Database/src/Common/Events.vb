' Declares ten event-handler delegate types, one per event-argument class, so events can be raised
' and handled with a typed payload instead of a plain EventArgs.
Option Strict On

Namespace Common
    ''' <summary>
    ''' A handler attached to an event of any of these types receives the raising object as sender
    ''' and the matching argument class as e.
    ''' </summary>
    Public Delegate Sub UserEventHandler(sender As Object, e As UserEventArgs)
    Public Delegate Sub TargetEventHandler(sender As Object, e As TargetEventArgs)
    Public Delegate Sub StatusTypeEventHandler(sender As Object, e As StatusTypeEventArgs)
    Public Delegate Sub StatusEventHandler(sender As Object, e As StatusEventArgs)
    Public Delegate Sub SuccessionEventHandler(sender As Object, e As SuccessionEventArgs)
    Public Delegate Sub WeekEventHandler(sender As Object, e As WeekEventArgs)
    Public Delegate Sub WageTypeEventHandler(sender As Object, e As WageTypeEventArgs)
    Public Delegate Sub VeteranTypeEventHandler(sender As Object, e As VeteranTypeEventArgs)
    Public Delegate Sub WageEventHandler(sender As Object, e As WageEventArgs)
    Public Delegate Sub WeekDayEventHandler(sender As Object, e As WeekDayEventArgs)
End Namespace
