''' <summary>
''' A value handed to an IValueConsumer.
''' </summary>
Friend Interface INamedValue
End Interface
