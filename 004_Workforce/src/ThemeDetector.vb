' Reports whether visual styles are in effect for the application and reads the current theme name
' through UxTheme, reusing one shared buffer between calls. Both IsThemeEnabled and GetThemeName
' end in ReadThemeName.
Imports System.Text

Friend NotInheritable Class ThemeDetector

    Private Shared nameBuffer As StringBuilder = Nothing

    Public Shared Function GetThemeName() As String
        If IsThemeEnabled() Then
            Return ReadThemeName()
        End If
        Return String.Empty
    End Function

    Private Shared Function ReadThemeName() As String
        If nameBuffer Is Nothing Then
            nameBuffer = New StringBuilder(512)
        End If
        ' Only the second buffer slot of GetCurrentThemeName is filled here; the HRESULT is not
        ' checked.
        NativeMethods.GetCurrentThemeName(Nothing, 0, nameBuffer, nameBuffer.Capacity, Nothing, 0)
        Return nameBuffer.ToString()
    End Function

    Public Shared Function IsThemeEnabled() As Boolean
        If Not OSFeature.Feature.IsPresent(OSFeature.Themes) Then
            Return False
        End If
        Dim result As Boolean
        Try
            Dim themed As Boolean = NativeMethods.IsAppThemed()
            If themed AndAlso ReadThemeName() Is String.Empty Then
                themed = False
            End If
            result = themed
        Catch ex As DllNotFoundException
            result = False
        End Try
        Return result
    End Function

End Class
