Imports System.Runtime.InteropServices
Module ModuloExtender
    Private Const SWP_HIDEWINDOW As Integer = &H80   '/* Cannot be used with SWP_SHOWWINDOW */

    Private Const SWP_SHOWWINDOW As Integer = &H40
    ''' <summary>
    ''' This handle is passed to SetWindowPos together with SWP_SHOWWINDOW.
    ''' </summary>
    Private TaskBarHwnd As Integer = 0

    <DllImport("user32", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Private Function SetWindowPos(
    ByVal hwnd As Integer,
    ByVal hWndInsertAfter As Integer,
    ByVal x As Integer,
    ByVal y As Integer,
    ByVal cx As Integer,
    ByVal cy As Integer,
    ByVal wFlags As Integer) As Integer
    End Function

    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (
    ByVal lpClassName As String,
    ByVal lpWindowName As String) As Integer

    ''' <summary>
    ''' Sizes frmVincularCartao to the primary monitor, pins it at the origin, then maximizes it on
    ''' the first screen. If any step throws, the Catch still maximizes it at (0,0).
    ''' </summary>
    Public Sub VincularCartao()
        Try
            frmVincularCartao.Size = SystemInformation.PrimaryMonitorSize
            frmVincularCartao.WindowState = FormWindowState.Normal
            frmVincularCartao.Location = New Point(0, 0)
            frmVincularCartao.FormBorderStyle = FormBorderStyle.Fixed3D
            ' The SetWindowPos result goes only to the debug output, so a failed call does not
            ' change the flow.
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            ' AllScreens(0) is the first entry in the screen list, which need not be the primary
            ' monitor.
            Dim fullScreen As Screen = Screen.AllScreens(0)
            frmVincularCartao.StartPosition = FormStartPosition.Manual
            frmVincularCartao.Location = fullScreen.Bounds.Location + New Point(0, 0)
            frmVincularCartao.WindowState = FormWindowState.Maximized
            ' The location is set back to (0,0) after maximizing.
            frmVincularCartao.Location = New Point(0, 0)

        Catch ex As Exception
            ' On failure, the form is still maximized and placed at the origin.
            frmVincularCartao.WindowState = FormWindowState.Maximized
            frmVincularCartao.Location = New Point(0, 0)
        End Try
    End Sub
End Module
