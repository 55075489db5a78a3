Namespace Global.Common

    ''' <summary>
    ''' A control the views' Cut, Copy and Paste commands can act on when it has the focus.
    ''' </summary>
    Public Interface IEditControl
        Sub Cut()
        Sub Copy()
        Sub Paste()
    End Interface

End Namespace
