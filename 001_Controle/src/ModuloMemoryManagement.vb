''' <summary>
''' Forces a full garbage collection and waits for finalizers. On NT-based Windows, it then passes
''' -1 for both sizes to SetProcessWorkingSetSize, which asks the system to trim the process's
''' working set.
''' </summary>
Module ModuloMemoryManagement
    <System.Runtime.InteropServices.DllImport("kernel32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, EntryPoint:="SetProcessWorkingSetSize", ExactSpelling:=True, SetLastError:=True)>
    Private Function SetProcessWorkingSetSize(ByVal process As IntPtr, ByVal minimumWorkingSetSize As IntPtr, ByVal maximumWorkingSetSize As IntPtr) As Integer
    End Function
    Public Sub FlushMemory()
        GC.Collect()
        GC.WaitForPendingFinalizers()

        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            SetProcessWorkingSetSize(Process.GetCurrentProcess.Handle, New IntPtr(-1), New IntPtr(-1))
        End If
    End Sub
End Module
