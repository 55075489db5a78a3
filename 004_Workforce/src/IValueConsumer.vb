''' <summary>
''' A form that takes a named value handed to it.
''' </summary>
Friend Interface IValueConsumer
    Sub ApplyValue(ByVal record As INamedValue)
End Interface
