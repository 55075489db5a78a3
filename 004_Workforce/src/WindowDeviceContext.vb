' Holds a window device context and a Graphics built over it on first request, and releases both
' in Dispose. The Graphics is disposed first so GDI+ lets go of the handle before ReleaseDC
' returns it.
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Security.Permissions

Partial Friend NotInheritable Class WindowDeviceContext
    Implements IDisposable

    Private cachedGraphics As Graphics
    Private deviceContext As HandleRef
    Public Shared ReadOnly UnmanagedCodePermission As CodeAccessPermission = New SecurityPermission(SecurityPermissionFlag.UnmanagedCode)

    <DllImport("user32.dll", EntryPoint:="GetDC")> _
    Public Shared Function GetDC(ByVal hWnd As HandleRef) As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="ReleaseDC")> _
    Public Shared Function ReleaseDC(ByVal hWnd As HandleRef, ByVal hDC As HandleRef) As Integer
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If cachedGraphics IsNot Nothing Then
            cachedGraphics.Dispose()
            cachedGraphics = Nothing
        End If
        If deviceContext.Handle <> IntPtr.Zero Then
            Dim owner As New HandleRef(Nothing, IntPtr.Zero)
            ReleaseDC(owner, deviceContext)
            deviceContext = New HandleRef(Nothing, IntPtr.Zero)
        End If
    End Sub

    Public Function GetGraphics() As Graphics
        If cachedGraphics Is Nothing Then
            ' The Assert lets Graphics.FromHdc pass its unmanaged-code demand without a caller
            ' check under code access security; RevertAssert in Finally ends it even if FromHdc
            ' throws.
            UnmanagedCodePermission.Assert()
            Try
                cachedGraphics = Graphics.FromHdc(GetDeviceContext().Handle)
            Finally
                CodeAccessPermission.RevertAssert()
            End Try
        End If
        Return cachedGraphics
    End Function

End Class
