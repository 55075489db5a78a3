' Groups the drawing settings of one control (border line, text style, colour scheme, shadow, text
' layout and a list of dated amounts) behind a single object that a property grid can expand
' through ExpandableObjectConverter. The constructor builds every part against the same owning
' control, and each getter returns the stored instance for callers to work with.
Imports System.ComponentModel

<TypeConverter(GetType(ExpandableObjectConverter))> _
Friend NotInheritable Class AppearanceSettings
    Private borderLine As LineStyle = Nothing
    Private textSettings As TextStyle = Nothing
    Private colors As ColorScheme = Nothing
    Private shadow As ShadowSettings = Nothing
    Private amounts As List(Of DatedAmount) = Nothing
    Private layout As TextAppearance = Nothing
    Private owner As Control = Nothing


    Friend Sub New(ByVal cntr As Control)
        owner = cntr
        borderLine = New LineStyle(cntr)
        textSettings = New TextStyle(cntr)
        colors = New ColorScheme(cntr)
        shadow = New ShadowSettings(cntr)
        ' The amount list starts empty rather than Nothing, so callers can add to it right away.
        amounts = New List(Of DatedAmount)()
        layout = New TextAppearance(cntr)
    End Sub

    Public Function GetBorder() As LineStyle
        Return borderLine
    End Function

    Public Function GetTextSettings() As TextStyle
        Return textSettings
    End Function

    Public Function GetFill() As ColorScheme
        Return colors
    End Function

    Public Function GetLine() As ShadowSettings
        Return shadow
    End Function

    Public Function GetLinePlotCollection() As List(Of DatedAmount)
        Return amounts
    End Function

    Public Function GetLayout() As TextAppearance
        Return layout
    End Function

    ''' <summary>
    ''' Returns the class name in parentheses, for example "(AppearanceSettings)", which is the
    ''' collapsed text a property grid shows.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "(" & Me.GetType().Name & ")"
    End Function

End Class
