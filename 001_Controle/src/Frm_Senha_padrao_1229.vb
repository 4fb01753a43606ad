''' <summary>
''' Asks for the default password before a stored password is shown (Frm_func_garcom's Mostrar senha,
''' FrmUsuarios' Mostrar senha). The caller compares Senha_padrao with "1229" and clears it when it matches.
''' </summary>
Public Class Frm_Senha_padrao_1229

    Public Senha_padrao As String = Nothing

    Private Sub Frm_Senha_padrao_1229_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = FrmAccessoSist.BackColor
    End Sub

    Private Sub BtnConfirmar_Click(sender As Object, e As EventArgs) Handles BtnConfirmar.Click
        Senha_padrao = Txt_senha_padrao.Text
        Txt_senha_padrao.Text = Nothing
        Me.Close()
    End Sub
End Class
