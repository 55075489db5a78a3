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

    Private Declare Function SetProcessWorkingSetSize Lib "kernel32.dll" ( _
        ByVal process As IntPtr, ByVal minimumWorkingSetSize As IntPtr, ByVal maximumWorkingSetSize As IntPtr) As Integer
End Class
