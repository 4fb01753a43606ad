''' <summary>
''' Hides Frm_Telao when it loads, then offers three actions: exit the application, start Telao.exe
''' and end this process, or open FrmLicencaManual as a modal dialog.
''' </summary>
Public Class FrmTelaTrava

    Private Sub FrmTelaTrava_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Frm_Telao.Hide()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Application.Exit()
    End Sub

    Private Sub AtualizarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtualizarToolStripMenuItem.Click
        ' The relative path resolves against the current working directory, and the End that
        ' follows stops this process at once without raising form closing events.
        Process.Start("Telao.exe")
        End
    End Sub

    Private Sub LICENCAMANUALToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LICENCAMANUALToolStripMenuItem.Click
        FrmLicencaManual.ShowDialog()
    End Sub

End Class
