Imports Framework.Util

Public Class BaseView : Inherits MDIControl

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Empty hook for subclasses. The constructor above does not call it.
    ''' </summary>
    Overridable Sub InitializeClass()

    End Sub

End Class
