''' <summary>
''' Asks for the name of a new tournament: typed punctuation is dropped, an empty name shows an
''' error and keeps the dialog open, and a valid name is written to Frm_Configuracaoes.nome_torneio
''' before the dialog ends with OK, while cancelling clears that field.
''' </summary>
Public Class FrmDuplicate
    ''' <summary>
    ''' Characters refused while typing; the one-character string literals become Char values, and
    ''' CChar("""") gives the double quote.
    ''' </summary>
    Dim puntuacaoes As Char() = {"_", "-", "!", "~", "@", "#",
                                 "$", "%", "^", "&", "*",
                                 "(", ")", "{", "}", "[", "]",
                                 ",", ".", "\", "|", ";",
                                 "'", "+", "?", "<", ">", "'", "=", "`", CChar(""""), ":"}

    Private Sub Txt_Nome_Tr_Duplicate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_Nome.KeyPress
        ' Setting Handled drops the key before it reaches the text box, but only typed keys are
        ' checked this way.
        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Btn_confirma_Click(sender As Object, e As EventArgs) Handles Btn_confirma.Click
        ' A name made only of spaces is not empty, so it passes this check.
        If Txt_Nome.Text = "" Then
            MessageBox.Show("Favor inserir um nome para o novo torneio antes de confirmar.", "Clube Exemplo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Txt_Nome.Focus()
        Else
            Frm_Configuracaoes.nome_torneio = ""
            Frm_Configuracaoes.nome_torneio = Txt_Nome.Text
            ' Ends the dialog without closing it, so the form instance is kept (a modal form
            ' that only hides leaves the other windows disabled under Mono).
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub Btn_cancelar_Click(sender As Object, e As EventArgs) Handles Btn_cancelar.Click
        ' Clearing the shared name lets the caller tell a cancel from a confirmed name.
        Frm_Configuracaoes.nome_torneio = ""
        Me.Close()
    End Sub
End Class
