Imports Framework.Util

Public Class BaseView : Inherits MDIControl

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Empty hook for subclasses. The constructor above does not call it.
    ''' </summary>
    Overridable Sub InitializeClass()

    End Sub

    ''' <summary>
    ''' The views hook their Resize handler on Load, after the host has already sized them, so one
    ''' Resize here fits them to that size.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        OnResize(EventArgs.Empty)
    End Sub

End Class
