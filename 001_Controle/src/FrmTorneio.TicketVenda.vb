' Prints a tournament sale ticket, counts a client's earlier rebuys, deletes a sale after
' authorization and confirmation, and starts printing the sales report. The methods share
' form-level state: sale fields such as nome_tipo, entrada_ja and valor, the dgv7 grid flag, the
' deletar_as delete flag, and the two MySQL connections. Long operations are bracketed by
' Timers_false and Timers_true, and every exit after Timers_false calls Timers_true. Timers_false
' stops Timer1 and Timer2, but Timers_true restarts only Timer1.
Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws one ticket from the top down, with topmargin as the running vertical position that
    ''' each block moves down. HasMorePages is never set, so each print job gives one page.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Dim myString As String = Nothing
        Dim myfont As New Font("Tahoma", 12)
        Dim textSize As New SizeF
        Dim topmargin As Integer = 0
        Dim leftmargin As Integer = 0
        Dim RowSpacing As Integer = 0
        Dim number As Integer = 0
        Dim pag As String = Nothing
        Dim Np As Integer = 0

        pag = " np"
        ' If the amount paid is more than the total, tipo_pag is forced to 9 before the lookup.
        ' CDbl throws if either text is not numeric. The payment name printed later comes from
        ' TipoPagSing after this lookup.
        If CDbl(fr_tot_pag_5.Text) > CDbl(fr_tot_ger_5.Text) Then
            tipo_pag = 9
        End If
        BUSCAR_TIPO_PAG_ID("tp_id=" & tipo_pag & "")
        pag = TipoPagSing

        topmargin = 30 ' Reset the top margin
        leftmargin = 70 ' Reset the left margin
        myfont.Dispose()
        myfont = New Font("Tahoma", 12, FontStyle.Bold)
        ' The logo is drawn at 150 by 150 units. A drawing error is swallowed, and the 150-unit
        ' step still happens because it sits after the Try block.
        If PicLogo_evento.Image IsNot Nothing Then
            Try
                Dim w As Integer = 150
                Dim h As Integer = 150
                e.Graphics.DrawImage(tr_logo_eventoImage, leftmargin, topmargin, w, h)

            Catch ex As Exception

            End Try

            topmargin = topmargin + 150
        End If

        leftmargin = 90
        topmargin = topmargin + 20

        myfont.Dispose()
        myfont = New Font("Tahoma", 14, FontStyle.Bold)
        myString = nomemat
        textSize = e.Graphics.MeasureString(myString, myfont)
        ' Every text block uses this x formula, which centers the text on MarginBounds.X plus half
        ' of leftmargin. For example, with MarginBounds.X at 100, leftmargin at 90 and a 200-wide
        ' string, the x is 100 + CInt(0.5 * -110) = 45, so the center is 145.
        e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)

        myfont.Dispose()
        myfont = New Font("Tahoma", 12, FontStyle.Bold)
        topmargin = topmargin + 20

        ' Np is the ordinal for this purchase: the count already sold of that kind plus one. valor
        ' is the sale price minus the free amount, except for AddOn, which uses valor_addon_10.
        ' For "Rebuy duplo", valor keeps whatever value it held before. A type that matches none
        ' of these branches leaves Np at 0.
        If nome_tipo = "Entrada" Then
            Np = entrada_ja + 1
            valor = venda - valor_gratuito
        End If
        If nome_tipo = "Jackpot" Then
            Np = start_by_ja + 1
            valor = venda - valor_gratuito
        End If
        If nome_tipo = "Reentrada" Then
            Np = reentrada_ja + 1
            valor = venda - valor_gratuito
        End If
        If nome_tipo = "Entrada rebuy" Then
            Np = entrada_ja + 1 And rebuy_ja + 1
            valor = venda - valor_gratuito
        End If
        If nome_tipo = "Entrada Jackpot" Then
            Np = entrada_ja + 1 And start_by_ja + 1
            valor = venda - valor_gratuito
        End If
        If nome_tipo = "Rebuy" Then

            Np = rebuy_ja + 1
            valor = venda - valor_gratuito
        End If
        If nome_tipo = "Rebuy duplo" Then
            Np = rebuy_ja + 1
        End If
        If nome_tipo = "AddOn" Then
            Np = addon_ja + 1
            valor = valor_addon_10 - valor_gratuito
        End If
        ' This chooses the heading text. Combined types print fixed labels. The Rebuy variants may
        ' override Np first.
        If nome_tipo = "Entrada rebuy" Then
            myString = "Entrada 1- Rebuy 1"
        ElseIf nome_tipo = "Entrada Jackpot" Then
            myString = "Entrada 1"
        ElseIf nome_tipo = "Rebuy duplo" Then
            ' A qtd_tipo1 of 1 forces this ticket to number 1 and clears the flag, so the override
            ' applies to a single print only.
            If qtd_tipo1 = 1 Then
                Np = 1
                qtd_tipo1 = 0
            End If
            If Np = 0 Then
                Np = 1
            End If
            ' For example, with numero_rebuy 2 and Np 3, this gives "Rebuy duplo- (R2 - R3)".
            myString = nome_tipo & "- (R" & numero_rebuy & " - R" & Np & ")"

        ElseIf nome_tipo = "Rebuy" Then
            If qtd_tipo1 = 1 Then
                Np = 1
                qtd_tipo1 = 0
            End If

            myString = nome_tipo & "-" & Np
        Else
            myString = nome_tipo & "-" & Np
        End If

        textSize = e.Graphics.MeasureString(myString, myfont)
        e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)
        topmargin = topmargin + 30

        myfont.Dispose()
        myfont = New Font("Tahoma", 11)
        myString = nome
        textSize = e.Graphics.MeasureString(myString, myfont)
        e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)
        topmargin = topmargin + 20

        myfont.Dispose()
        myfont = New Font("Tahoma", 11)
        myString = "Doc. " & cpf
        textSize = e.Graphics.MeasureString(myString, myfont)
        e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)
        topmargin = topmargin + 30


        ' A free sale prints the computed valor with a dealer label, and a paid sale prints the
        ' price textbox as shown. If the sale is free, is not a combined type and has no dealer
        ' fee, the amount text is Nothing, but its vertical space is still used.
        If Chk_Gratuito.Checked = True Then
            If nome_tipo = "Entrada rebuy" Then
                myString = "Dealer+rebuy: R$ " & valor
            ElseIf nome_tipo = "Entrada Jackpot" Then
                myString = "Dealer+Jackpot: R$ " & valor
            Else
                If Chk_taxa_dealer.Checked = True Then
                    myString = "Dealer: R$ " & valor
                Else
                    myString = Nothing
                End If
            End If
        Else
            myString = "Valor: R$ " & Txt_ver_precio_tipovenda.Text
        End If

        myfont.Dispose()
        myfont = New Font("Tahoma", 12)
        textSize = e.Graphics.MeasureString(myString, myfont)
        e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)
        topmargin = topmargin + 20

        ' N0 formats the chip count with no decimals and with group separators from the current
        ' culture.
        myString = "Fichas  : " & Format(qtd_fichas, "N0")
        textSize = e.Graphics.MeasureString(myString, myfont)
        e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)
        ' The step is only 8 units, so the underline sits just below the chip count.
        topmargin = topmargin + 8
        myfont.Dispose()
        myfont = New Font("Tahoma", 12)
        myString = "_____________________"
        textSize = e.Graphics.MeasureString(myString, myfont)
        e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)
        ' The seat block is printed only when both the table and the position are positive.
        If MesaJog > 0 And PosicaoJog > 0 Then

            topmargin = topmargin + 20
            myfont.Dispose()
            myfont = New Font("Tahoma", 11)
            myString = "Mesa       Posição"
            textSize = e.Graphics.MeasureString(myString, myfont)
            e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)
            topmargin = topmargin + 15
            myfont.Dispose()
            myfont = New Font("Tahoma", 20, FontStyle.Bold)
            myString = MesaJog & "       " & PosicaoJog
            textSize = e.Graphics.MeasureString(myString, myfont)
            ' The extra 15 pulls the large 20-point numbers about 7 units left of the common
            ' center.
            e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - 15 - textSize.Width)), topmargin)
            topmargin = topmargin + 15
            myfont.Dispose()
            myfont = New Font("Tahoma", 12)
            myString = "_____________________"
            textSize = e.Graphics.MeasureString(myString, myfont)
            e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)

        End If

        topmargin = topmargin + 20

        ' The payment text is printed or left out under the same conditions as the amount text
        ' above.
        If Chk_Gratuito.Checked = True Then
            If nome_tipo = "Entrada rebuy" Or nome_tipo = "Entrada Jackpot" Then

                myString = "Pagamento: " & pag
            Else
                If Chk_taxa_dealer.Checked = True Then
                    myString = "Pagamento: " & pag
                Else
                    myString = Nothing
                End If

            End If
        Else
            myString = "Pagamento: " & pag
        End If

        myfont.Dispose()
        myfont = New Font("Tahoma", 10)
        textSize = e.Graphics.MeasureString(myString, myfont)
        e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)
        topmargin = topmargin + 20

        myString = "Caixa  : " & USUARIO
        textSize = e.Graphics.MeasureString(myString, myfont)
        e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)
        topmargin = topmargin + 25
        ' Under Option Strict Off, the current date and time become a string in the current
        ' culture's format.
        myString = Date.Now


        myfont.Dispose()
        myfont = New Font("Tahoma", 7)
        textSize = e.Graphics.MeasureString(myString, myfont)
        e.Graphics.DrawString(myString, myfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (leftmargin - textSize.Width)), topmargin)
        topmargin = topmargin + 10
        leftmargin = 100

        ' The footer logo is read from a folder under the current working directory. The Using
        ' block releases the image after drawing, and a missing or unreadable file is ignored.
        Try
            Dim imageSrc As String = Nothing
            imageSrc = Environment.CurrentDirectory
            imageSrc = imageSrc & "\logo_empresa\logo_impressão\logo.png"

            Dim w As Integer = 70
            Dim h As Integer = 70
            Using img As Image = Image.FromFile(imageSrc)
                e.Graphics.DrawImage(img, leftmargin, topmargin, w, h)
            End Using
        Catch ex As Exception

        End Try

        e.Graphics.RotateTransform(270)
        e.Graphics.Flush()
        myfont.Dispose()

    End Sub


    ''' <summary>
    ''' Clicking the purchase-type combo resets the displayed price, the chip count and count_rebuy.
    ''' Then, only if both the member name and the card are filled, it counts this client's rebuy
    ''' rows in the current cashier session.
    ''' </summary>
    Private Sub CbxPagamento_MouseClick(sender As Object, e As MouseEventArgs) Handles CbxTipoCompra.MouseClick

        Txt_ver_precio_tipovenda.Text = "0"
        Txt_Qtd_fichas_da_venda.Text = "0"
        count_rebuy = 0

        Dim comando_mat As MySqlCommand = connection2.CreateCommand()
        Dim reader_mat As MySqlDataReader = Nothing

        ' Comparing a string with Nothing in VB treats Nothing as an empty string, so blank or
        ' all-space text matches here.
        If Trim(fr_nome_mat_cartao_5.Text) = Nothing Then

        Else
            If Trim(Fr_cartao_cliente_5.Text) = Nothing Then
            Else

                ' Closing and then reopening gives a freshly opened connection whether it was open
                ' before or not.
                connection2.Close()
                connection2.Open()
                comando_mat.CommandText = Nothing
                ' The query counts movimento rows with mo_rebuy = 1 for this member code, card and
                ' caixa_id.
                comando_mat.CommandText = "Select count(mo_rebuy) as count_rebuy  from movimento where mo_codmat=@codmat And mo_cartao=@cartao And mo_cx_id=@cx_id And mo_rebuy=1"
                ' The code is the text after the last "-" in the name combo.
                comando_mat.Parameters.AddWithValue("@codmat", Trim(Split(fr_nome_mat_cartao_5.Text, "-").Last()))
                comando_mat.Parameters.AddWithValue("@cartao", Trim(Fr_cartao_cliente_5.Text))
                comando_mat.Parameters.AddWithValue("@cx_id", caixa_id)

                Try
                    reader_mat = comando_mat.ExecuteReader()


                Catch ex As Exception
                    ' If the query fails, a message is shown and count_rebuy stays 0.
                    MsgBox(ex.Message)
                    Exit Sub

                End Try


                If reader_mat.Read() Then


                    ' COUNT always returns one row. The DBNull check only guards the conversion
                    ' into count_rebuy.
                    If IsDBNull(reader_mat("count_rebuy")) = False Then
                        count_rebuy = CDbl(reader_mat("count_rebuy"))


                    End If
                End If
            End If

            connection2.Close()

        End If

    End Sub

    ''' <summary>
    ''' dgv7 is 1 after a mouse-up inside the grid and 0 once the pointer leaves it.
    ''' Chk_cortesia_CheckedChanged reads it to tell grid-driven changes from others.
    ''' </summary>
    Private Sub DataGridView7_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridView7.MouseUp
        dgv7 = 1
    End Sub

    Private Sub DataGridView7_MouseLeave(sender As Object, e As EventArgs) Handles DataGridView7.MouseLeave
        dgv7 = 0
    End Sub

    Private Sub Chk_cortesia_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_cortesia.CheckedChanged

        ' When the change does not come from the grid, Ver_precio_tipovenda runs, and then the
        ' price textbox is set back to its value from before the call. The text-to-Decimal
        ' conversion throws on non-numeric text.
        If dgv7 = 1 Then
        Else
            Dim taxaval As Decimal
            taxaval = Txt_ver_precio_tipovenda.Text
            Call Ver_precio_tipovenda()
            Txt_ver_precio_tipovenda.Text = taxaval
        End If
        ' The chip handler runs on every toggle, whether or not the grid was involved.
        TxtAcSFich_TextChanged(sender, e)


    End Sub

    ''' <summary>
    ''' Deletes the selected sale. It exits silently on a blank card and refuses users whose
    ''' us_master is 0. Both checks run before the timers are stopped.
    ''' </summary>
    Private Sub Bt_exclui_5_Click(sender As Object, e As EventArgs) Handles Bt_exclui_5.Click


        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then

            Exit Sub
        End If
        If us_master = 0 Then
            MsgBox("Você não é autorizado")
            Exit Sub

        End If
        Call Timers_false()
        CbxPagoForma.Text = Nothing 'localiza no combo  a ser alterado ou excluido
        pass = 0 ' busca senha
        deletar_as = 1
        ' An id of "0" means no sale is selected.
        If id = "0" Then
            MsgBox("Id nao pode estar em branco", MsgBoxStyle.Information, "ERRO")
            Call Timers_true()

            Exit Sub
        End If

        Dim VB_4_YES_NO As String

        Dim msgbx1 As String

        msgbx1 = "Excluir: " & Me.CbxTipoCompra.Text & " do Cliente: " & Me.fr_cliente_cartao_5.Text & " Tem Certeza?"

        ' The value 36 is vbYesNo (4) plus vbQuestion (32).
        VB_4_YES_NO = 36
        Dim resposta As Short = MsgBox(msgbx1, VB_4_YES_NO)

        If resposta = vbNo Then '6 YES 7 NO
            Call Timers_true()

            Exit Sub
        End If

        Dim comando As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing


        connection.Close()
        connection.Open()
        ' The linked relatorio_acaosocial row is deleted before the movimento row. An error shows
        ' a message and stops before the second delete.
        comando.CommandText = "delete FROM relatorio_acaosocial where rac_id = @rac_id ;"
        ' The same command object is reused, so after the second AddWithValue its parameter
        ' collection holds both @rac_id and @mo_id.
        comando.Parameters.AddWithValue("@rac_id", rac_id)
        Try
            reader = comando.ExecuteReader()

        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Call Timers_true()
            deletar_as = 0
            Exit Sub
        End Try
        connection.Close()
        connection.Close()
        connection.Open()
        comando.CommandText = "delete FROM movimento where mo_id = @mo_id;"
        comando.Parameters.AddWithValue("@mo_id", id)


        Try
            reader = comando.ExecuteReader()


        Catch ex As Exception
            ' If the movimento delete fails, only a message is shown, and the screen refresh below
            ' still runs.
            MsgBox(ex.Message)

        End Try

        connection.Close()

        ' Players, the last draw and the totals are refreshed before the open-sale lists are
        ' reloaded.
        Call Jog_torneio_compra()
        Call AtualizarUltimoSorteio()
        altera_torneio = 0

        CbxPagoForma.Text = Nothing 'localiza no combo  a ser alterado ou excluido

        Totalizar_torneio()
        ' When Compra_tor is 0, only the open-sale lists are reloaded, the timers resume and the
        ' method returns here.
        If Compra_tor = 0 Then

            Busca_vendas_abertas_cliente_5()
            Busca_vendas_abertas_5()
            Format_Rows_5()

            Call Timers_true()
            deletar_as = 0
            Exit Sub
        End If

        Call Busca_vendas_abertas_cliente_5()
        Call Busca_vendas_abertas_5()
        Call Ler_cartao()

        Format_Rows_4()
        Format_Rows_5()


        'TAXA dealer
        If taxa_dealer_10 = Nothing Then
            Chk_taxa_dealer.Checked = False
            Chk_taxa_dealer.Enabled = False

        Else
            Chk_taxa_dealer.Checked = True
            Chk_taxa_dealer.Visible = True
            Chk_taxa_dealer.Enabled = True

        End If
        Chk_cortesia.Visible = True
        Chk_cortesia.Enabled = True
        Chk_cortesia.Checked = False
        Chk_estado.Enabled = True
        Fr_cartao_cliente_5.Focus()
        Call LoadTorneiosRecord()
        Call Timers_true()
        deletar_as = 0
    End Sub
    ''' <summary>
    ''' Stops Timer1 and Timer2 so that timer events do not run during a delete or a print.
    ''' </summary>
    Sub Timers_false()
        Timer1.Enabled = False
        Timer2.Enabled = False

    End Sub
    ''' <summary>
    ''' Re-enables Timer1 only; Timer2 stays stopped after Timers_false.
    ''' </summary>
    Sub Timers_true()
        Timer1.Enabled = True

    End Sub
    ''' <summary>
    ''' Printing is skipped when TxtCount1 is 0 or the card is blank. If TxtCount1 is not numeric,
    ''' the conversion error is swallowed and printing goes on.
    ''' </summary>
    Private Sub Fr_imprimir_5_Click(sender As Object, e As EventArgs) Handles fr_imprimir_5.Click
        Dim num As Integer
        Try
            num = TxtCount1.Text
            If num = 0 Then Exit Sub
        Catch
        End Try
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then

            Exit Sub
        End If
        Call Timers_false()

        Try
            ' Print errors are shown, and the timers are resumed either way.
            PrintDocument3.Print()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Call Timers_true()
    End Sub

End Class
