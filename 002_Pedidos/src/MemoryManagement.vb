Imports System.Runtime.InteropServices
''' <summary>
''' Forces a garbage collection, waits for finalizers, then on Windows NT asks the operating system
''' to trim the process working set.
''' </summary>
Module MemoryManagement
    Public ImprimirAnterior As Boolean = True
    Public Sub FlushMemory()
        GC.Collect()
        ' Lets pending finalizers finish before the working set is trimmed.
        GC.WaitForPendingFinalizers()
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            ' Passing -1 for both sizes asks Windows to remove as many pages as possible from the
            ' working set.
            SetProcessWorkingSetSize(System.Diagnostics.Process.GetCurrentProcess().Handle, New IntPtr(-1), New IntPtr(-1))
        End If
    End Sub

    <DllImport("kernel32.dll", EntryPoint:="SetProcessWorkingSetSize", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Function SetProcessWorkingSetSize(ByVal process As IntPtr, ByVal minimumWorkingSetSize As IntPtr, ByVal maximumWorkingSetSize As IntPtr) As Integer
    End Function
End Module
