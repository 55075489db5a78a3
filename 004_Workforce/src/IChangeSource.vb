''' <summary>
''' Something that reports a change to the content area.
''' </summary>
Friend Interface IChangeSource

    ''' <summary>
    ''' The handler of a change, as ViewHost.OnChangeRaised takes it.
    ''' </summary>
    Delegate Sub ChangedHandler(ByVal sender As Object, ByVal e As Framework.Gui.ChangeEventArgs)

End Interface
