''' <summary>
''' Requires implementers to expose a readable and writable string Name property.
''' </summary>
Public Interface IApplicationItem
    Property Name() As String

End Interface 'IApplicationItem
