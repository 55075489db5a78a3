Imports System.ComponentModel

<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class ExtendedStyle
    Inherits StyledElement
    Private extraSettings As CalendarSettings = Nothing

    Friend Sub New(ByVal bcntr As Control)
        ' The base part is set up first with the same control, and GetScale hands out this one
        ' CalendarSettings instance.
        MyBase.New(bcntr)
        extraSettings = New CalendarSettings(bcntr)
    End Sub

    Public Function GetScale() As CalendarSettings
        Return extraSettings
    End Function
End Class
