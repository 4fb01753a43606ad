' Handles the customer form's e-mail batching, its state-to-city lookup, the input masks for the
' document and phone fields, and CPF check-digit validation. Enviar adds one recipient per call to
' the shared email message. On every 20th call, Acumulado_bateu attaches the file, sends
' everything through the shared smtp client and empties the list. Choosing a state queries caduf
' for the state's numeric code, stores it in txtnomuf, and then loads the matching city names from
' cadcid. Several keystroke and TextChanged handlers rewrite the field text and move the caret to
' the end, so formatting happens while the user types.
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient

Partial Public Class FrmClientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues one recipient and refreshes subject, SMTP settings and sender from the form. Nothing
    ''' is sent here unless this call completes a batch.
    ''' </summary>
    Private Sub Enviar()
        If email_para <> "" And nome_para <> "" Then

            Dim adicionado As Boolean = False
            Try
                ' MailAddress throws on a malformed address. In that case the recipient is
                ' silently skipped, and adicionado stays False so the rollback below removes
                ' nothing.
                email.To.Add(New MailAddress(email_para))
                adicionado = True
            Catch ex As Exception

            End Try
            email.Subject = fr_email_assunto.Text
            smtp.Port = email_porta
            smtp.Host = email_host
            smtp.Credentials = New System.Net.NetworkCredential(email_servidor, email_senha)
            smtp.EnableSsl = email_ssl

            'FORCE O ENVIO DO REMETENTE
            Try
                email.From = New MailAddress(fr_email_de.Text, "")
            Catch ex As Exception
                ' Takes back the recipient added by this call, so that an invalid sender does not
                ' leave it queued for a later batch.
                If adicionado Then email.To.RemoveAt(email.To.Count - 1)
                MsgBox("Endereço do remetente não é válido")
                Exit Sub
            End Try

            Try
                ' acumula is shared with Acumulado_bateu, which resets it to 0. For example, 45
                ' calls trigger sends at the 20th and 40th calls, leaving 5 recipients queued.
                acumula = acumula + 1
                If acumula = 20 Then Call Acumulado_bateu()
                email_Total = email_Total + 1
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Sends one message to every queued recipient with the current attachment and body, then
    ''' resets the batch. A send failure only shows a message, and that batch's recipients are still
    ''' cleared.
    ''' </summary>
    Private Sub Acumulado_bateu()
        file_anexo = fr_email_arquivo.Text
        If file_anexo <> "" Then
            email.Attachments.Add(New Attachment(file_anexo))
        End If
        email.Body = fr_email_msg.Text
        Try
            smtp.Send(email)
        Catch ex As Exception
            MsgBox("Erro ao enviar email conta senha")
        End Try
        ' Disposing releases the attachment's file. The list is then cleared, so the same file is
        ' not attached twice in the next batch.
        For Each anexo As Attachment In email.Attachments
            anexo.Dispose()
        Next
        email.Attachments.Clear()
        email.To.Clear()
        acumula = 0

    End Sub
    Private Sub Fr_UF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles fr_UF.SelectedIndexChanged

        ' Compared with Nothing, a String means empty, so the lookup is skipped whenever a city is
        ' already typed.
        If Trim(Fr_cidade.Text) <> Nothing Then
            Exit Sub
        End If
        If ler_dtsdatosUF = 1 Then Exit Sub
        If primeira_vez <> 0 Then
            Exit Sub
        End If
        ' After this point the handler returns early until primeira_vez is reset to 0.
        primeira_vez = 1

        Fr_cidade.Items.Clear()
        Fr_cidade.Items.Remove(Fr_cidade.DisplayMember)
        Fr_cidade.Text = Nothing
        txtnomuf.Text = Nothing
        If Trim(fr_UF.Text) = Nothing Then
            Fr_cidade.Items.Clear()
            Fr_cidade.Items.Remove(Fr_cidade.DisplayMember)
            Fr_cidade.Text = Nothing
            txtnomuf.Text = Nothing
        End If

        Dim ADc As MySqlDataReader
        Try

            ' Closing first ensures the shared connection is not already open when Open is called.
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            Dim sql As String = Nothing
            sql = "SELECT * from caduf Where SQL_SIG_UF=@uf order by SQL_COD_UF ASC"
            COMMAND = New MySqlCommand(sql, MetodoConexao.connection)
            COMMAND.Parameters.AddWithValue("@uf", fr_UF.Text)
            ADc = COMMAND.ExecuteReader
            ' If several rows match, the code from the last row read is kept.
            While ADc.Read
                txtnomuf.Text = ADc.GetUInt32("SQL_COD_UF")
            End While
            MetodoConexao.connection.Close()
        Catch err As Exception
            MessageBox.Show(err.Message)
            Exit Sub
        End Try
        MetodoConexao.connection.Close()
        Try
            MetodoConexao.connection.Open()
            Dim sql As String = Nothing
            sql = "SELECT * from cadcid Where SQL_COD_UF_CID=@coduf order by SQL_COD_UF_CID ASC"
            COMMAND = New MySqlCommand(sql, MetodoConexao.connection)
            ' The state code read into txtnomuf above is the key for the city query. If the first
            ' query found nothing, the filter uses whatever text txtnomuf holds.
            COMMAND.Parameters.AddWithValue("@coduf", txtnomuf.Text)
            ADc = COMMAND.ExecuteReader


            Dim _SQL_NOM_CID As String
            While ADc.Read

                _SQL_NOM_CID = ADc.GetString("SQL_NOM_CID")
                Fr_cidade.Items.Add(_SQL_NOM_CID)
            End While
            MetodoConexao.connection.Close()
        Catch err As Exception
            MessageBox.Show(err.Message)
        End Try
    End Sub

    Private Sub Fr_UF_TextChanged(sender As Object, e As EventArgs) Handles fr_UF.TextChanged
        If ler_dtsdatosUF = 1 Then Exit Sub
        ' Clearing the state also clears the city list, the city text and the state code, unless
        ' ler_dtsdatosUF is 1.
        If Trim(fr_UF.Text) = Nothing Then
            Fr_cidade.Items.Clear()
            Fr_cidade.Items.Remove(Fr_cidade.DisplayMember)
            Fr_cidade.Text = Nothing
            txtnomuf.Text = Nothing
        End If
    End Sub

    Private Sub Chk_bon_torneios_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_estado.CheckedChanged
        If Chk_estado.Checked = True Then

            ' When Vencido is set, checking the box restarts the association date at the current
            ' moment.
            If Vencido = True Then
                DTP_Data_Assiado.Value = Now
            End If
            estado = 1
            DTP_Data_Assiado.Visible = True


            LblValorAssoc.Visible = True
            TxtValorAssoc.Visible = True
            chkPagoAssociado.Visible = True
            chkPagoAssociado.Checked = False

        Else

            estado = 0
            DTP_Data_Assiado.Visible = False
            LblValorAssoc.Visible = False
            TxtValorAssoc.Visible = False
            ' Unchecking resets the amount to zero, written with a comma as the decimal separator.
            TxtValorAssoc.Text = "0,00"
            chkPagoAssociado.Visible = False


        End If
    End Sub

    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        BtnDeletar_Click_1(sender, e)
    End Sub

    Private Sub TxtDocumento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDocumento.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Back) Then Exit Sub
        ' In this branch only digits are accepted, up to MaxLength. Each digit is appended at the
        ' end and the text is reformatted. Every key press is marked handled, so the TextBox never
        ' inserts characters itself. In the other branch, only characters found in puntuacaoes are
        ' blocked.
        If CodigoEmp = CodEmpZenraRel Or CodigoEmp > 0 Or CodigoEmp = CodEmpPelvatra Then
            If IsNumeric(e.KeyChar) AndAlso TxtDocumento.TextLength < TxtDocumento.MaxLength Then
                TxtDocumento.Text += e.KeyChar
                TxtDocumento.SelectionStart = TxtDocumento.TextLength
                formatacpf(TxtDocumento)
            End If
            e.Handled = True
        Else
            If puntuacaoes.Contains(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds separators once the text reaches lengths 3, 7 and 11. Typing 12345678901 yields
    ''' "123.456.789-01".
    ''' </summary>
    Private Sub formatacpf(ByVal txtTexto)
        If Len(txtTexto.Text) = 3 Then
            txtTexto.Text = txtTexto.Text & "."
            txtTexto.SelectionStart = Len(txtTexto.Text) + 1
        Else
            If Len(txtTexto.Text) = 7 Then
                txtTexto.Text = txtTexto.Text & "."
                txtTexto.SelectionStart = Len(txtTexto.Text) + 1
            Else
                If Len(txtTexto.Text) = 11 Then
                    txtTexto.Text = txtTexto.Text & "-"
                    txtTexto.SelectionStart = Len(txtTexto.Text) + 1
                End If
            End If
        End If
    End Sub

    Private Sub Fr_email_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles fr_email.Validating
        If Trim(fr_email.Text) = Nothing Then
            Exit Sub
        End If
        Dim ok As Boolean
        ' ok is never assigned, so it is False, and the message shows only when the pattern fails
        ' to match. On failure the field is emptied, and the Validating event is not cancelled.
        If ok = Regex.IsMatch(fr_email.Text, "^([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\.)+))([a-zA-Z]{2,}|[0-9]{1,3})(\]?)$", RegexOptions.IgnoreCase) Then
            MsgBox("e-mail não é válido; Exemplo: fulano@correio.example", vbInformation, "ERRO")
            fr_email.Text = ""
        End If
    End Sub


    Private Sub Fr_UF_KeyUp(sender As Object, e As KeyEventArgs) Handles fr_UF.KeyUp
        fr_UF.DroppedDown = True
    End Sub

    Private Sub Fr_cidade_KeyUp(sender As Object, e As KeyEventArgs) Handles Fr_cidade.KeyUp
        Fr_cidade.DroppedDown = True
    End Sub

    Private Sub DgvClientes_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvClientes.CellMouseUp
        Try
            ' A right click selects the cell under the pointer and stores the value of the row's
            ' second column in cpf. Any exception is swallowed.
            If e.Button = MouseButtons.Right Then
                cpf = DgvClientes.Rows(e.RowIndex).Cells(1).Value
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                DgvClientes.CurrentCell = DgvClientes(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Fr_cpf_TextChanged(sender As Object, e As EventArgs) Handles TxtDocumento.TextChanged

        Dim texto As String = TxtDocumento.Text

        ' Writing Text back moves the caret to the end. Editing in the middle of the field
        ' therefore jumps the cursor.
        texto = texto.ToUpper
        TxtDocumento.Text = texto
        TxtDocumento.SelectionStart = texto.Length
    End Sub

    Private Sub MTxtBx_Patota_TextChanged(sender As Object, e As EventArgs) Handles Txt_Patota.TextChanged

        Dim texto As String = Txt_Patota.Text

        texto = texto.ToUpper
        Txt_Patota.Text = texto
        Txt_Patota.SelectionStart = texto.Length
    End Sub

    Private Sub Fr_telefone_TextChanged(sender As Object, e As EventArgs) Handles fr_telefone.TextChanged

        Dim texto As String = fr_telefone.Text

        texto = texto.ToUpper
        fr_telefone.Text = texto
        fr_telefone.SelectionStart = texto.Length

    End Sub

    ''' <summary>
    ''' Runs on every key release as well as on leaving the field, so the mask is rebuilt while
    ''' typing.
    ''' </summary>
    Private Sub Fr_telefone_LostFocus(sender As Object, e As EventArgs) Handles fr_telefone.KeyUp, fr_telefone.Leave

        Call mask_fone()

    End Sub
    Private Sub mask_fone()
        ' The array is used only for its length, which is one more than the text. The extra index
        ' makes Substring throw, and the Catch ends the loop.
        Dim solotexto(fr_telefone.Text.Length) As String
        Dim solonumero As String = Nothing
        Dim i As Integer
        For i = 0 To solotexto.Length - 1
            Try
                Dim digito As String
                digito = fr_telefone.Text.Substring(i, 1)
                If IsNumeric(digito) Then
                    solonumero = solonumero & digito
                End If

            Catch ex As Exception
                Exit For
            End Try
        Next

        ' solonumero stays Nothing when no digit was found, so Length throws and x becomes 0.
        Dim x As Integer = Nothing
        Try
            x = solonumero.Length
        Catch ex As Exception
            x = 0
        End Try
        fr_telefone.Text = solonumero
        ' Only exactly 10 or 11 digits are formatted. For example, 11987654321 becomes "(11)
        ' 98765-4321", while 9 digits stay as bare digits.
        If fr_telefone.Text <> "" And x > 5 Then
            If fr_telefone.Text.Length = 10 Then
                fr_telefone.Text = "(" & fr_telefone.Text.Substring(0, 2) & ") " & fr_telefone.Text.Substring(2, 4) & "-" & fr_telefone.Text.Substring(6, 4)
            End If
            If fr_telefone.Text.Length = 11 Then
                fr_telefone.Text = "(" & fr_telefone.Text.Substring(0, 2) & ") " & fr_telefone.Text.Substring(2, 5) & "-" & fr_telefone.Text.Substring(7, 4)
            End If
        End If
    End Sub

    Private Sub Fr_UF_Click(sender As Object, e As EventArgs) Handles fr_UF.Click
        ' Clicking the state box clears both state and city, which lets the selection handler run
        ' its lookup again.
        fr_UF.Text = ""
        Fr_cidade.Items.Clear()
        Fr_cidade.Items.Remove(Fr_cidade.DisplayMember)
        Fr_cidade.Text = ""
    End Sub

    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        Frm_Bloqueo.ShowDialog()
    End Sub

    Private Sub Chk_estado_Click(sender As Object, e As EventArgs) Handles Chk_estado.Click
        altera_data_estado = 1


    End Sub

    Private Sub Chk_WhatsApp_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_WhatsApp.CheckedChanged
        If Chk_WhatsApp.Checked = True Then
            WhatsApp = 1
        Else
            WhatsApp = 0
        End If
    End Sub

    Public Sub BtnNovo_Click(sender As Object, e As EventArgs) Handles BtnNovo.Click
        Call Limpa_dados()

        ' Skipped when CodigoEmp is 5162.
        If CodigoEmp <> 5162 Then
            UpdateEstadoAssociados()
        End If

        PicFoto.Image = Nothing
        cl_foto = Nothing
        RefrescarDatos()
        txtSearch.Text = Nothing
        BtnEditar.Enabled = True
        BtnDeletar.Enabled = False
        Txt_Patota.Text = Nothing
        MTxtBx_Nivel.Value = Nothing
        altera_cli = 0
        ' The starting field depends on FrmAccessoSist.e_Sugestao_documento_cliente: 0 focuses the
        ' document box, and any other value focuses the name box.
        If FrmAccessoSist.e_Sugestao_documento_cliente = 0 Then
            TxtDocumento.Focus()
        Else
            fr_nome.Focus()
        End If

    End Sub

#Region "CPF"

    ''' <summary>
    ''' Recomputes both check digits from the first nine digits and compares them with the rest of
    ''' the string. Any non-digit left after removing dots and dashes makes CInt throw.
    ''' </summary>
    Function VerificaCPF(ByVal strCPFCliente As String) As Boolean
        Dim cpfReplace As String
        cpfReplace = strCPFCliente.Replace(".", "").Replace("-", "")

        Const num_eleven = 11
        Dim Total As Integer, D1 As Integer, D2 As Integer, n As Integer, i As Integer

        Dim strD1D2 As String, strCPFInicial As String

        strCPFInicial = Mid(cpfReplace, 1, 9)

        Total = 0
        n = 10

        For i = 0 To strCPFInicial.Length - 1
            ' Weights run from 10 down to 2. For 111444777 the total is 162, 162 Mod 11 is 8, so
            ' D1 = 3.
            Total = Total + (CInt(strCPFInicial(i).ToString()) * n)
            n = n - 1
        Next
        If (Total Mod 11) < 2 Then
            D1 = 0
        Else
            D1 = 11 - (Total Mod 11)
        End If

        strD1D2 = D1

        Total = 0
        n = 11

        ' The second pass covers the nine digits plus D1, with weights from 11 down to 2. For
        ' 1114447773 the total is 204, 204 Mod 11 is 6, so D2 = 5.
        strCPFInicial = strCPFInicial + strD1D2

        For i = 0 To strCPFInicial.Length - 1
            Total = Total + (CInt(strCPFInicial(i).ToString()) * n)
            n = n - 1
        Next
        If (Total Mod num_eleven) < 2 Then
            D2 = 0
        Else
            D2 = 11 - (Total Mod num_eleven)
        End If

        strD1D2 = strD1D2 & D2

        ' Mid starting at position 10 takes everything after the ninth digit, so "111.444.777-35"
        ' passes, and any extra trailing characters fail the comparison.
        If strD1D2 = Mid(cpfReplace, 10, cpfReplace.Length) Then
            Return True
        Else
            Return False
        End If

    End Function

#End Region

End Class
