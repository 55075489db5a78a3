Friend NotInheritable Class MemoryTrimmer

    Private Sub New()
    End Sub

    ''' <summary>
    ''' This removes cruft from the
    ''' memory heap when called
    ''' </summary>
    ''' <remarks>Use this with caution, because memory is cheap and disk paging
    ''' is expensive, therefore if you are always paging then your app is slower</remarks>
    Public Shared Sub TrimWorkingSet()
        ' setting the working set
        ' sizes to -1 forces a working set trim
        GC.Collect()
        GC.WaitForPendingFinalizers()
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            ' The trim only runs on NT-based Windows.
            SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess().Handle, New IntPtr(-1), New IntPtr(-1))
        End If
    End Sub

    ''' <summary>
    ''' p0 is the process handle; p1 and p2 are the minimum and maximum working set sizes.
    ''' </summary>
    Private Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" ( _
        ByVal p0 As IntPtr, ByVal p1 As IntPtr, ByVal p2 As IntPtr) As Integer
End Class
