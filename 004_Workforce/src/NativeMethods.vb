' Declares Win32 entry points from User32, Gdi32, UxTheme and the HTML Help control, plus two
' structures they fill, so the program can paint, query visual styles, move windows and pump
' messages directly. Each function maps to the export named in its EntryPoint. Arguments pass by
' value unless marked ByRef, in which case the native code writes back into the caller's variable.
' GDI objects created here come back as raw IntPtr handles that the caller frees with
' DeleteObject, and theme handles from OpenThemeData are closed with CloseThemeData.
Imports System.Runtime.InteropServices
Imports System.Text

Friend NotInheritable Class NativeMethods

    ''' <summary>
    ''' rect goes in as the wanted client area and comes back enlarged to the full window size for
    ''' the given style, extended style and menu flag.
    ''' </summary>
    <DllImport("User32.dll", EntryPoint:="AdjustWindowRectEx")> _
    Public Shared Function AdjustWindowRectEx(ByRef rect As NativeRect, ByVal style As Integer, ByVal hasMenu As Boolean, ByVal exStyle As Integer) As Boolean
    End Function

    ''' <summary>
    ''' HandleRef keeps the managed owner of the window handle reachable until the native call
    ''' returns.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="AnimateWindow")> _
    Public Shared Function AnimateWindow(ByVal window As HandleRef, ByVal time As UInteger, ByVal flags As UInteger) As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="BringWindowToTop")> _
    Public Shared Function BringWindowToTop(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("UxTheme.dll", EntryPoint:="CloseThemeData")> _
    Public Shared Function CloseThemeData(ByVal theme As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' The bitmap matches the device context's colour format; pair each returned handle with
    ''' DeleteObject.
    ''' </summary>
    <DllImport("Gdi32.dll", EntryPoint:="CreateCompatibleBitmap")> _
    Public Shared Function CreateCompatibleBitmap(ByVal hdc As IntPtr, ByVal width As Integer, ByVal height As Integer) As IntPtr
    End Function

    <DllImport("Gdi32.dll", EntryPoint:="CreatePatternBrush")> _
    Public Shared Function CreatePatternBrush(ByVal bitmap As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' colorRef is a Win32 COLORREF, red in the low byte, then green, then blue, the layout
    ''' ColorTranslator.ToWin32 produces.
    ''' </summary>
    <DllImport("Gdi32.dll", EntryPoint:="CreateSolidBrush")> _
    Public Shared Function CreateSolidBrush(ByVal colorRef As Integer) As IntPtr
    End Function

    <DllImport("Gdi32.dll", EntryPoint:="DeleteObject")> _
    Public Shared Function DeleteObject(ByVal obj As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Together with PeekMessage and TranslateMessage this lets code run its own message loop:
    ''' peek, translate keyboard input, then dispatch to the target window procedure.
    ''' </summary>
    <DllImport("User32", EntryPoint:="DispatchMessage", CharSet:=CharSet.Auto)> _
    Public Shared Function DispatchMessage(ByRef msg As NativeMessage) As IntPtr
    End Function

    <DllImport("User32.dll", EntryPoint:="EnableWindow")> _
    Public Shared Function EnableWindow(ByVal hWnd As IntPtr, ByVal enable As Boolean) As Boolean
    End Function

    <DllImport("gdi32.dll", EntryPoint:="ExcludeClipRect")> _
    Public Shared Function ExcludeClipRect(ByVal hdc As HandleRef, ByVal leftEdge As Integer, ByVal topEdge As Integer, ByVal rightEdge As Integer, ByVal bottomEdge As Integer) As Integer
    End Function

    <DllImport("User32.dll", EntryPoint:="FillRect")> _
    Public Shared Function FillRect(ByVal hdc As IntPtr, ByRef rect As NativeRect, ByVal brush As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Each StringBuilder receives a string of at most its max-chars count, and passing Nothing
    ''' with 0 skips that string. The Integer result is an HRESULT, 0 on success.
    ''' </summary>
    <DllImport("UxTheme.dll", EntryPoint:="GetCurrentThemeName", CharSet:=CharSet.Auto)> _
    Public Shared Function GetCurrentThemeName(ByVal themeFileName As StringBuilder, ByVal maxNameChars As Integer, ByVal colorBuffer As StringBuilder, ByVal maxColorChars As Integer, ByVal sizeBuffer As StringBuilder, ByVal maxSizeChars As Integer) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="GetForegroundWindow")> _
    Public Shared Function GetForegroundWindow() As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="GetLastActivePopup")> _
    Public Shared Function GetLastActivePopup(ByVal hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("gdi32.dll", EntryPoint:="GetTextExtentPoint32")> _
    Public Shared Function GetTextExtentPoint32(ByVal hdc As HandleRef, ByVal text As String, ByVal length As Integer, ByRef extent As Size) As Boolean
    End Function

    <DllImport("UxTheme.dll", EntryPoint:="GetThemeAppProperties")> _
    Public Shared Function GetThemeAppProperties() As Integer
    End Function

    ''' <summary>
    ''' As with the other UxTheme calls returning Integer, the result is an HRESULT; read colorRef
    ''' only when it is 0.
    ''' </summary>
    <DllImport("UxTheme.dll", EntryPoint:="GetThemeColor")> _
    Public Shared Function GetThemeColor(ByVal theme As IntPtr, ByVal partId As Integer, ByVal stateId As Integer, ByVal propertyId As Integer, ByRef colorRef As Integer) As Integer
    End Function

    <DllImport("UxTheme.dll", EntryPoint:="GetThemeEnumValue")> _
    Public Shared Function GetThemeEnumValue(ByVal theme As IntPtr, ByVal partId As Integer, ByVal stateId As Integer, ByVal propertyId As Integer, ByRef value As Integer) As Integer
    End Function

    ''' <summary>
    ''' HtmlHelpW is the Unicode export, matching CharSet.Unicode so the strings marshal as UTF-16.
    ''' </summary>
    <DllImport("hhctrl.ocx", EntryPoint:="HtmlHelpW", CharSet:=CharSet.Unicode)> _
    Public Shared Function HtmlHelp(ByVal caller As HandleRef, <MarshalAs(UnmanagedType.LPTStr)> ByVal file As String, ByVal command As Integer, ByVal data As String) As Integer
    End Function

    ''' <summary>
    ''' Reports whether visual styles apply to this application, whereas IsThemeActive reports
    ''' whether they are on for the user session.
    ''' </summary>
    <DllImport("UxTheme.dll", EntryPoint:="IsAppThemed")> _
    Public Shared Function IsAppThemed() As Boolean
    End Function

    <DllImport("UxTheme.dll", EntryPoint:="IsThemeActive")> _
    Public Shared Function IsThemeActive() As Boolean
    End Function

    <DllImport("UxTheme.dll", EntryPoint:="IsThemeBackgroundPartiallyTransparent")> _
    Public Shared Function IsThemeBackgroundPartiallyTransparent(ByVal theme As IntPtr, ByVal partId As Integer, ByVal stateId As Integer) As Boolean
    End Function

    <DllImport("User32.dll", EntryPoint:="IsWindowVisible")> _
    Public Shared Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' classList is a semicolon-separated list of theme class names; a zero return means no
    ''' matching theme data, and a non-zero handle goes to CloseThemeData when done.
    ''' </summary>
    <DllImport("UxTheme.dll", EntryPoint:="OpenThemeData", CharSet:=CharSet.Auto)> _
    Public Shared Function OpenThemeData(ByVal hWnd As HandleRef, <MarshalAs(UnmanagedType.LPWStr)> ByVal classList As String) As IntPtr
    End Function

    ''' <summary>
    ''' filterMin and filterMax of 0 accept messages of any type; removeFlag decides whether the
    ''' message stays in the queue.
    ''' </summary>
    <DllImport("User32", EntryPoint:="PeekMessage", CharSet:=CharSet.Auto)> _
    Public Shared Function PeekMessage(ByRef msg As NativeMessage, ByVal hWnd As IntPtr, ByVal filterMin As UInteger, ByVal filterMax As UInteger, ByVal removeFlag As Integer) As Boolean
    End Function

    <DllImport("gdi32.dll", EntryPoint:="SelectClipRgn")> _
    Public Shared Function SelectClipRgn(ByVal hdc As HandleRef, ByVal clipRegion As IntPtr) As Integer
    End Function

    <DllImport("Gdi32.dll", EntryPoint:="SelectObject")> _
    Public Shared Function SelectObject(ByVal hdc As IntPtr, ByVal obj As IntPtr) As IntPtr
    End Function

    <DllImport("Gdi32.dll", EntryPoint:="SetBkMode")> _
    Public Shared Function SetBkMode(ByVal hdc As IntPtr, ByVal mode As Integer) As Integer
    End Function

    <DllImport("Gdi32.dll", EntryPoint:="SetBrushOrgEx")> _
    Public Shared Function SetBrushOrgEx(ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal previous As Point()) As Boolean
    End Function

    <DllImport("Gdi32.dll", EntryPoint:="SetTextColor")> _
    Public Shared Function SetTextColor(ByVal hdc As IntPtr, ByVal colorRef As Integer) As Integer
    End Function

    <DllImport("User32.dll", EntryPoint:="SetWindowPos")> _
    Public Shared Function SetWindowPos(ByVal hWnd As IntPtr, ByVal insertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal flags As Integer) As Boolean
    End Function

    <DllImport("User32.dll", EntryPoint:="ShowWindow")> _
    Public Shared Function ShowWindow(ByVal hWnd As IntPtr, ByVal command As Integer) As Boolean
    End Function

    ''' <summary>
    ''' The ByRef Boolean is marshalled as a 4-byte Win32 BOOL, fitting actions that read or write a
    ''' single flag.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SystemParametersInfo")> _
    Public Shared Function SystemParametersInfo(ByVal action As UInteger, ByVal param As UInteger, ByRef value As Boolean, ByVal winIni As UInteger) As Boolean
    End Function

    <DllImport("User32", EntryPoint:="TranslateMessage", CharSet:=CharSet.Auto)> _
    Public Shared Function TranslateMessage(ByRef msg As NativeMessage) As IntPtr
    End Function

    ''' <summary>
    ''' Fields are laid out in declaration order, sequential being the default for a Visual Basic
    ''' structure, so that order is what the native message functions read and write.
    ''' </summary>
    Public Structure NativeMessage
        Friend Handle As IntPtr
        Friend Target As IntPtr
        Friend Code As Integer
        Friend X As Integer
        Friend Y As Integer
        Friend Time As Integer
        Friend Extra As IntPtr
    End Structure

    ''' <summary>
    ''' Four Integers in left, top, right, bottom order, the Win32 RECT layout. The fields are
    ''' private, so code outside the structure gets values into it only through native calls that
    ''' take it ByRef.
    ''' </summary>
    Public Structure NativeRect
        Private leftEdge As Integer
        Private topEdge As Integer
        Private rightEdge As Integer
        Private bottomEdge As Integer
    End Structure

End Class
