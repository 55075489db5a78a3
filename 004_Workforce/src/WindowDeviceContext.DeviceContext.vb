Imports System.Runtime.InteropServices

Partial Friend NotInheritable Class WindowDeviceContext

    ''' <summary>
    ''' The screen's device context, taken on first use and released in Dispose.
    ''' </summary>
    Private Function GetDeviceContext() As HandleRef
        If deviceContext.Handle = IntPtr.Zero Then
            deviceContext = New HandleRef(Me, GetDC(New HandleRef(Nothing, IntPtr.Zero)))
        End If
        Return deviceContext
    End Function

End Class
