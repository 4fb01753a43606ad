' Resets the main menu's reports item background to transparent when this reports form closes,
' clearing any highlight.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    Private Sub FrmRelatorios_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        FrmMenuPrincipal.RelatoriosToolStripMenuItem.BackColor = Color.Transparent
    End Sub

End Class
