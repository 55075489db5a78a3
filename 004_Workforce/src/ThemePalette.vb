''' <summary>
''' Hands out theme-dependent colors and tracks the current visual-style name. Each ThemeColorNN
''' call goes through GetColorSource, which creates a ThemeColorSource on first use and forwards to
''' its matching ColorNN member. The theme name is read when the class is first touched and again
''' whenever UserPreferenceChanged fires, both times through RefreshThemeName and ThemeDetector.
''' Both stored values are per thread, so each thread builds its own color source and holds its own
''' name.
''' </summary>
Friend NotInheritable Class ThemePalette

    ''' <summary>
    ''' ThreadStatic gives each thread its own copy, so the value set in the shared constructor is
    ''' seen only on the thread that first used the class; other threads read Nothing until
    ''' RefreshThemeName runs on them.
    ''' </summary>
    <ThreadStatic()> _
    Private Shared themeName As String
    ''' <summary>
    ''' Per-thread cache created lazily by GetColorSource; after the shared constructor nothing here
    ''' resets it.
    ''' </summary>
    <ThreadStatic()> _
    Private Shared colorSource As ThemeColorSource

    ''' <summary>
    ''' Runs once per application domain, before any member is first used.
    ''' </summary>
    Shared Sub New()
        colorSource = Nothing
        themeName = Nothing
        ' The subscription is never removed here, so the handler stays attached for the life of
        ' the process.
        AddHandler Microsoft.Win32.SystemEvents.UserPreferenceChanged, AddressOf OnUserPreferenceChanged
        RefreshThemeName()
    End Sub

    ''' <summary>
    ''' Private so the class can't be instantiated; every member is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' The category in e is not checked, so the name is re-read on any preference change, not only
    ''' theme changes.
    ''' </summary>
    Private Shared Sub OnUserPreferenceChanged(ByVal sender As Object, ByVal e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        RefreshThemeName()
    End Sub

    ''' <summary>
    ''' ThemeDetector.GetThemeName repeats the enabled check, so theming switched off between the
    ''' two calls yields an empty string rather than Nothing.
    ''' </summary>
    Private Shared Sub RefreshThemeName()
        If ThemeDetector.IsThemeEnabled() Then
            themeName = ThemeDetector.GetThemeName()
        Else
            themeName = Nothing
        End If
    End Sub

    ''' <summary>
    ''' ThemeColor01 through ThemeColor49 each forward to the same-numbered ColorNN member of this
    ''' thread's color source, creating the source on first call.
    ''' </summary>
    Public Shared Function ThemeColor01() As Color
        Return GetColorSource().Color01()
    End Function

    Public Shared Function ThemeColor02() As Color
        Return GetColorSource().Color02()
    End Function

    Public Shared Function ThemeColor03() As Color
        Return GetColorSource().Color03()
    End Function

    Public Shared Function ThemeColor04() As Color
        Return GetColorSource().Color04()
    End Function

    Public Shared Function ThemeColor05() As Color
        Return GetColorSource().Color05()
    End Function

    Public Shared Function ThemeColor06() As Color
        Return GetColorSource().Color06()
    End Function

    Public Shared Function ThemeColor07() As Color
        Return GetColorSource().Color07()
    End Function

    Public Shared Function ThemeColor08() As Color
        Return GetColorSource().Color08()
    End Function

    Public Shared Function ThemeColor09() As Color
        Return GetColorSource().Color09()
    End Function

    Public Shared Function ThemeColor10() As Color
        Return GetColorSource().Color10()
    End Function

    Public Shared Function ThemeColor11() As Color
        Return GetColorSource().Color11()
    End Function

    Public Shared Function ThemeColor12() As Color
        Return GetColorSource().Color12()
    End Function

    Public Shared Function ThemeColor13() As Color
        Return GetColorSource().Color13()
    End Function

    Public Shared Function ThemeColor14() As Color
        Return GetColorSource().Color14()
    End Function

    Public Shared Function ThemeColor15() As Color
        Return GetColorSource().Color15()
    End Function

    Public Shared Function ThemeColor16() As Color
        Return GetColorSource().Color16()
    End Function

    Public Shared Function ThemeColor17() As Color
        Return GetColorSource().Color17()
    End Function

    Public Shared Function ThemeColor18() As Color
        Return GetColorSource().Color18()
    End Function

    Public Shared Function ThemeColor19() As Color
        Return GetColorSource().Color19()
    End Function

    Public Shared Function ThemeColor20() As Color
        Return GetColorSource().Color20()
    End Function

    ''' <summary>
    ''' Nothing when theming was off at the last refresh or no refresh has run on the calling
    ''' thread; otherwise whatever ThemeDetector returned, which may be empty.
    ''' </summary>
    Friend Shared Function GetThemeName() As String
        Return themeName
    End Function

    ''' <summary>
    ''' There is no lock, but the field is per thread, so no two threads share an instance.
    ''' </summary>
    Friend Shared Function GetColorSource() As ThemeColorSource
        If colorSource Is Nothing Then
            colorSource = New ThemeColorSource()
        End If
        Return colorSource
    End Function

    Public Shared Function ThemeColor21() As Color
        Return GetColorSource().Color21()
    End Function

    Public Shared Function ThemeColor22() As Color
        Return GetColorSource().Color22()
    End Function

    Public Shared Function ThemeColor23() As Color
        Return GetColorSource().Color23()
    End Function

    Public Shared Function ThemeColor24() As Color
        Return GetColorSource().Color24()
    End Function

    Public Shared Function ThemeColor25() As Color
        Return GetColorSource().Color25()
    End Function

    Public Shared Function ThemeColor26() As Color
        Return GetColorSource().Color26()
    End Function

    Public Shared Function ThemeColor27() As Color
        Return GetColorSource().Color27()
    End Function

    Public Shared Function ThemeColor28() As Color
        Return GetColorSource().Color28()
    End Function

    Public Shared Function ThemeColor29() As Color
        Return GetColorSource().Color29()
    End Function

    Public Shared Function ThemeColor30() As Color
        Return GetColorSource().Color30()
    End Function

    Public Shared Function ThemeColor31() As Color
        Return GetColorSource().Color31()
    End Function

    Public Shared Function ThemeColor32() As Color
        Return GetColorSource().Color32()
    End Function

    Public Shared Function ThemeColor33() As Color
        Return GetColorSource().Color33()
    End Function

    Public Shared Function ThemeColor34() As Color
        Return GetColorSource().Color34()
    End Function

    Public Shared Function ThemeColor35() As Color
        Return GetColorSource().Color35()
    End Function

    Public Shared Function ThemeColor36() As Color
        Return GetColorSource().Color36()
    End Function

    Public Shared Function ThemeColor37() As Color
        Return GetColorSource().Color37()
    End Function

    Public Shared Function ThemeColor38() As Color
        Return GetColorSource().Color38()
    End Function

    Public Shared Function ThemeColor39() As Color
        Return GetColorSource().Color39()
    End Function

    Public Shared Function ThemeColor40() As Color
        Return GetColorSource().Color40()
    End Function

    Public Shared Function ThemeColor41() As Color
        Return GetColorSource().Color41()
    End Function

    Public Shared Function ThemeColor42() As Color
        Return GetColorSource().Color42()
    End Function

    Public Shared Function ThemeColor43() As Color
        Return GetColorSource().Color43()
    End Function

    Public Shared Function ThemeColor44() As Color
        Return GetColorSource().Color44()
    End Function

    Public Shared Function ThemeColor45() As Color
        Return GetColorSource().Color45()
    End Function

    Public Shared Function ThemeColor46() As Color
        Return GetColorSource().Color46()
    End Function

    Public Shared Function ThemeColor47() As Color
        Return GetColorSource().Color47()
    End Function

    Public Shared Function ThemeColor48() As Color
        Return GetColorSource().Color48()
    End Function

    Public Shared Function ThemeColor49() As Color
        Return GetColorSource().Color49()
    End Function

End Class
