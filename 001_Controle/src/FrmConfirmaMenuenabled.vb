''' <summary>
''' Password dialog of the main menu's Ferramentas. The logged user's password, checked as Frm_Bloqueo
''' checks it, unlocks: with opcao "Admin" the hidden "Menu ativados" item; with opcao Nothing ("Menu
''' ativados") the menu's hidden entries (Desconectar, Bloquear, Janelas, Trocar de caixa).
''' </summary>
Public Class FrmConfirmaMenuenabled

    Public opcao As String = Nothing

    Private Sub FrmConfirmaMenuenabled_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = FrmAccessoSist.BackColor
        Fr_senha_2.Text = Nothing
    End Sub

    Private Sub BtnConfirmar_Click(sender As Object, e As EventArgs) Handles BtnConfirmar.Click
        If Trim(Fr_senha_2.Text) = Nothing Or Fr_senha_2.Text <> FrmMenuPrincipal.txtSenha.Text Then
            MessageBox.Show("Erro de senha", "Repetir", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Fr_senha_2.Text = Nothing
            Fr_senha_2.Focus()
            Exit Sub
        End If
        Fr_senha_2.Text = Nothing
        If opcao = "Admin" Then
            FrmMenuPrincipal.MenuToolStripMenuItem.Visible = True
        Else
            FrmMenuPrincipal.ToolStripSplitButton2.Visible = True
            FrmMenuPrincipal.ToolStripSplitButton3.Visible = True
            FrmMenuPrincipal.ToolStripSplitButton4.Visible = True
            FrmMenuPrincipal.CascadaToolStripMenuItem.Visible = True
            FrmMenuPrincipal.MosaicohorizontalToolStripMenuItem.Visible = True
            FrmMenuPrincipal.MosaicoverticalToolStripMenuItem.Visible = True
            FrmMenuPrincipal.TrocarDeCaixaToolStripMenuItem1.Visible = True
        End If
        Me.Close()
    End Sub
End Class
