' Clears the main menu's bar-sales item highlight by resetting its background to transparent when
' this form closes.
Partial Public Class FrmVendasBar
    Inherits System.Windows.Forms.Form

    Public WithEvents fr_cliente_cartao As ComboBox

    Private Sub VendasBar_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        FrmMenuPrincipal.VendasBarToolStripMenuItem1.BackColor = Color.Transparent
    End Sub
End Class
