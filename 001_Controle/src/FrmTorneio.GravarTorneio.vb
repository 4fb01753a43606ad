' Records one tournament purchase for a client card in the movimento table. It checks the card
' number and the "name - code" field, then calls Ler_torneio and Ver_cpf_5 before any pricing. One
' purchase type from CbxTipoCompra sets the price (venda), the column flags and the label, and the
' payment type then sets the paid amount and status. When altera_torneio is 0, it checks the
' client's earlier purchases (Ver_quant_tipo) against the tournament limits and inserts a new row;
' otherwise it updates the movimento row selected in DataGridView7. State moves through form-level
' fields shared with the helper methods, and most rejections set altera_torneio to 9 before
' leaving.
Imports MySql.Data.MySqlClient

Partial Public Class FrmTorneio
    Inherits Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its inputs are form controls and shared fields, and
    ''' its outcome is the database write plus altera_torneio. Any exception not handled by an inner
    ''' Try reaches the outer Catch at the end, which shows it in a message box.
    ''' </summary>
    Private Sub Grava_torneio()

        ' A blank or whitespace-only card number stops the method before any shared field is
        ' reset.
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then
            MsgBox("numero esta em branco", MsgBoxStyle.Information, "ERROR")
            ' The value 9 tells the caller the recording failed; later in this method it also
            ' steers away from the insert branch.
            altera_torneio = 9
            Exit Sub
        End If

        Try

            Dim Comando As MySqlCommand = connection.CreateCommand()
            Dim Reader As MySqlDataReader = Nothing
            Dim NomeMat As String = Nothing
            Dim saida As Integer = Nothing
            Dim ok As Integer = Nothing
            Dim mesagem1110 As String
            Dim mesagem1111 As String

            ' These shared fields are cleared on every call, so values from a previous purchase do
            ' not leak into this one; mo_status starts as "A" and changes only when a payment type
            ' is found.
            dinheiro_fichas = Nothing
            cartao_fichas = Nothing
            vale_fichas = Nothing
            tipo_pag = Nothing
            valor_pag = 0
            var_pag = Nothing
            mo_status = "A"
            mo_tipo_compra = Nothing
            mo_tipo_pagamento = Nothing
            numero = Fr_cartao_cliente_5.Text
            mo_associado = Nothing
            mo_cortesia = Nothing
            NomeMat = fr_nome_mat_cartao_5.Text
            re_fichas_bonus_dealer_dealer = 0
            re_fichas_associado = 0

            ' The name field must read like "name - code". For example, in "Ana - 123" the last
            ' hyphen is at position 5, so Mid starts at 7 and yields "123".
            If Trim(NomeMat) = Nothing Then Exit Sub

            ' Names shorter than five characters end the method silently, without a message and
            ' without touching altera_torneio.
            If NomeMat.Length.ToString < 5 Then

                Exit Sub

            End If
            Dim Pegarcodigo As String

            ' With no hyphen at all, InStrRev returns 0, so Mid starts at position 2 and only
            ' drops the first character: "Ana123" gives "na123", which the digit check below then
            ' rejects.
            Pegarcodigo = Mid(NomeMat, InStrRev(NomeMat, "-") + 2, Len(NomeMat))

            If Trim(Pegarcodigo) = Nothing Then Exit Sub

            ' The code must begin with a digit from 1 to 9. A leading zero, letter or space clears
            ' the name field and puts the focus back on it so the user can choose again.
            If "123456789".Contains(Pegarcodigo.Substring(0, 1)) Then
                codmat = Mid(NomeMat, InStrRev(NomeMat, "-") + 2, Len(NomeMat))
            Else
                fr_nome_mat_cartao_5.Text = " "
                fr_nome_mat_cartao_5.Focus()
                Exit Sub
            End If

            codmat = Pegarcodigo

            ' Runs before any price is worked out, so whatever tournament data it loads is in
            ' place for the calculations that follow.
            Ler_torneio()

            ' Each call records a quantity of one; this value is bound to @saida and stored in
            ' mo_quantidade.
            saida = 1

            Ver_cpf_5()

            If Chk_estado.Checked = True Then
                mo_associado = 1
            Else
                mo_associado = 0
            End If

            gratuito = 0
            valor_gratuito = 0
            ' A free entry applies only to the four entry types. valor_gratuito takes
            ' valor_entrada_10 before the dealer fee is added below. Example: entry 100 and fee 20
            ' give valor_gratuito 100, while valor_entrada_10 becomes 120.
            If CbxTipoCompra.Text = "Entrada" Or CbxTipoCompra.Text = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada Jackpot" Or CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then

                If Chk_Gratuito.Checked = True Then

                    gratuito = 1
                    valor_gratuito = valor_entrada_10

                Else
                    valor_gratuito = 0

                End If

            End If

            ' The dealer fee is folded into the shared valor_entrada_10, so every entry price
            ' built from it includes the fee. Reentrada, Rebuy and Rebuy duplo do not use that
            ' field and add taxa_dealer_10 to venda themselves.
            If Chk_taxa_dealer.Checked = True Then
                valor_entrada_10 = valor_entrada_10 + taxa_dealer_10
                mo_taxa_delear_estado = 1
            Else
                mo_taxa_delear_estado = 0
            End If

            If Chk_cortesia.Checked = True Then
                mo_cortesia = 1
            Else
                mo_cortesia = 0
            End If

            Dim ret As DialogResult
            ' ok counts how many purchase-type branches matched. The *_ja counters are reset here
            ' and filled by Ver_quant_tipo. The *_grava flags become the mo_entrada, mo_rebuy,
            ' mo_addon, mo_start_by and mo_reentrada columns.
            ok = 0
            entrada_ja = 0
            entrada_rebuy_ja = 0
            rebuy_ja = 0
            rebuy_duplo_ja = 0
            addon_ja = 0

            entrada_grava = 0
            entrada_rebuy_grava = 0
            rebuy_grava = 0
            rebuy_duplo_grava = 0
            addon_grava = 0
            mo_garantidos = 0

            start_by_grava = 0
            start_by_ja = 0
            reentrada_grava = 0
            reentrada_grava = 0
            reentrada_ja = 0

            ' Example with a discount still valid: valor_entrada_10 of 120 (fee included) and
            ' valdesc of 10 give venda 110. mo_garantidos is filled only by the entry types.
            If CbxTipoCompra.Text = "Entrada" Then
                entrada_grava = 1
                mo_tipo_compra = "Entrada"
                nome_tipo = "Entrada"
                tipo_entrada = ""
                tipo_entrada = "Entrada"

                ' The discount valdesc is subtracted only while the current time is earlier
                ' than datadesc.

                If datadesc <> Nothing AndAlso DateTime.Now < CDate(datadesc) Then
                    venda = valor_entrada_10 - valdesc
                Else
                    venda = valor_entrada_10
                End If
                mo_garantidos = garantidos_10

                ok = ok + 1

            End If

            ' A standalone jackpot is priced at tr_valor_start_by alone, with no dealer fee and no
            ' discount.
            If CbxTipoCompra.Text = "Jackpot" Then

                start_by_grava = 1
                mo_tipo_compra = "Jackpot"
                venda = tr_valor_start_by
                nome_tipo = "Jackpot"
                ok = ok + 1
                mo_garantidos = 0
            End If

            ' Ver_quant_tipo runs here, before the label is built, so the label can number the
            ' reentry: with reentrada_ja at 1 the label becomes "Reentrada-2".
            If CbxTipoCompra.Text = "Reentrada" Then

                Ver_quant_tipo()
                reentrada_grava = 1
                mo_tipo_compra = "Reentrada-" & reentrada_ja + 1
                venda = tr_valor_reentrada
                If Chk_taxa_dealer.Checked = True Then
                    venda = venda + taxa_dealer_10
                End If
                nome_tipo = "Reentrada"
                ok = ok + 1
                mo_garantidos = 0
            End If

            ' Rebuy_progressivo runs before the price is built. Example: entry 100, rebuy 50 and
            ' discount 10 give venda 140.
            If CbxTipoCompra.Text = "Entrada rebuy" Then
                Rebuy_progressivo()
                entrada_grava = 1
                rebuy_grava = 1
                mo_tipo_compra = "Entrada rebuy"
                nome_tipo = "Entrada rebuy"
                tipo_entrada = ""
                tipo_entrada = "Entrada rebuy"
                If datadesc <> Nothing AndAlso DateTime.Now < CDate(datadesc) Then
                    venda = (valor_entrada_10 + valor_rebuy_10) - valdesc
                Else
                    venda = valor_entrada_10 + valor_rebuy_10
                End If

                mo_garantidos = garantidos_10

                ok = ok + 1

            End If

            ' Entry plus jackpot. The label and tipo_entrada are copied straight from the combo
            ' text.
            If CbxTipoCompra.Text = "Entrada Jackpot" Then

                entrada_grava = 1
                start_by_grava = 1
                mo_tipo_compra = CbxTipoCompra.Text
                nome_tipo = CbxTipoCompra.Text
                tipo_entrada = ""
                tipo_entrada = CbxTipoCompra.Text
                If datadesc <> Nothing AndAlso DateTime.Now < CDate(datadesc) Then
                    venda = (valor_entrada_10 + tr_valor_start_by) - valdesc
                Else
                    venda = valor_entrada_10 + tr_valor_start_by
                End If

                mo_garantidos = garantidos_10

                ok = ok + 1

            End If

            ' Entry, jackpot and rebuy together. Example: 100 + 30 + 50 with a discount of 10
            ' gives venda 170.
            If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                Rebuy_progressivo()
                entrada_grava = 1
                rebuy_grava = 1
                start_by_grava = 1
                mo_tipo_compra = CbxTipoCompra.Text
                nome_tipo = CbxTipoCompra.Text
                tipo_entrada = ""
                tipo_entrada = CbxTipoCompra.Text
                If datadesc <> Nothing AndAlso DateTime.Now < CDate(datadesc) Then
                    venda = (valor_entrada_10 + tr_valor_start_by + valor_rebuy_10) - valdesc
                Else
                    venda = valor_entrada_10 + tr_valor_start_by + valor_rebuy_10
                End If

                mo_garantidos = garantidos_10

                ok = ok + 1

            End If

            ' venda may later be replaced by re_valor from the rebuy table when a row exists for
            ' the next rebuy number.
            If CbxTipoCompra.Text = "Rebuy" Then
                rebuy_grava = 1
                mo_tipo_compra = "Rebuy"
                venda = valor_rebuy_10
                If Chk_taxa_dealer.Checked = True Then
                    venda = venda + taxa_dealer_10
                End If
                nome_tipo = "Rebuy"
                ok = ok + 1
                mo_garantidos = 0
            End If

            ' The price adds tr_rebuyduploprogresfichas to the normal rebuy. Both labels are set
            ' to "Rebuy", so the later nome_tipo checks for "Rebuy" apply here too; the double
            ' case is stored through rebuy_duplo, which is taken from the combo text.
            If CbxTipoCompra.Text = "Rebuy duplo" Then
                rebuy_grava = 1
                venda = valor_rebuy_10 + tr_rebuyduploprogresfichas
                If Chk_taxa_dealer.Checked = True Then
                    venda = venda + taxa_dealer_10
                End If
                mo_tipo_compra = "Rebuy"
                nome_tipo = "Rebuy"
                ok = ok + 1
                mo_garantidos = 0
            End If

            ' The dealer-fee flag is forced to 0 for add-ons, whatever Chk_taxa_dealer shows.
            If CbxTipoCompra.Text = "AddOn" Then
                addon_grava = 1
                mo_tipo_compra = "AddOn"
                nome_tipo = "AddOn"
                venda = valor_addon_10
                ok = ok + 1
                mo_taxa_delear_estado = 0
                mo_garantidos = 0
            End If

            If ok > 1 Then
                MsgBox("Somente pode acionar um Tipo ", MsgBoxStyle.Information, "ERROR")
                altera_torneio = 9
                Exit Sub
            End If

            ' Combo text that matches none of the known types leaves ok at 0 and is rejected here.
            If ok = 0 Then
                MsgBox("Nenhum tipo selecionado ", MsgBoxStyle.Information, "ERROR")
                altera_torneio = 9
                Exit Sub
            End If

            ' The payment description is escaped with MySqlHelper.EscapeString before it goes into
            ' the quoted condition; the id found is read back from TipoPagID.
            BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySqlHelper.EscapeString(CbxPagoForma.Text) & "'")

            tipo_pag = TipoPagID

            ' There are three outcomes. Type 3 sets status "V"; type 0 means unpaid, leaving
            ' status "A" and valor_pag at 0; any other type sets status "F". In both paid cases
            ' valor_pag starts equal to venda.
            If tipo_pag = 3 Then
                dinheiro_fichas = 1
                var_pag = var_pag + 1
                tipo_pag = 3
                mo_tipo_pagamento = CbxPagoForma.Text
                valor_pag = venda
                mo_status = "V"

            ElseIf tipo_pag = 0 Then
            Else

                dinheiro_fichas = 1
                mo_tipo_pagamento = CbxPagoForma.Text
                var_pag = var_pag + 1
                valor_pag = venda
                mo_status = "F"

            End If

            ' For paid entry types the amount is rebuilt from entradaReal instead of venda. A free
            ' entry pays venda − valor_gratuito; for example, 120 − 100 = 20, the dealer fee.
            ' Otherwise, entradaReal 90, fee 20 and rebuy 50 give 160.
            If CbxTipoCompra.Text = "Entrada" Or CbxTipoCompra.Text = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada Jackpot" Or CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                If var_pag > 0 Then
                    If Chk_Gratuito.Checked = True Then
                        valor_pag = venda - valor_gratuito
                        GoTo mult
                    End If

                    If Chk_taxa_dealer.Checked = True Then
                        valor_pag = taxa_dealer_10 + entradaReal
                    Else
                        valor_pag = entradaReal
                    End If

                    If CbxTipoCompra.Text = "Entrada rebuy" Then

                        valor_pag = valor_pag + valor_rebuy_10
                    End If

                    If CbxTipoCompra.Text = "Entrada Jackpot" Then

                        valor_pag = valor_pag + tr_valor_start_by
                    End If
                    If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then

                        valor_pag = valor_pag + tr_valor_start_by
                        valor_pag = valor_pag + valor_rebuy_10
                    End If
                End If
mult:
            End If

            ' Unpaid purchases are labelled "Não pago" in mo_tipo_pagamento.
            If Trim(mo_tipo_pagamento) = Nothing Then
                mo_tipo_pagamento = "Não pago"
            End If

            If var_pag > 1 Then
                MsgBox("Selecione apenas um tipo de pagamento", MsgBoxStyle.Information, "ERROR")
                altera_torneio = 9
                Exit Sub
            End If

            ' A value of 0 in rebuy_10, tr_start_by, tr_reentrada or addon_10 is treated as the
            ' tournament not offering that option.
            If nome_tipo = "Rebuy" And rebuy_10 = 0 Then
                MsgBox("Rebuy não Existe ", MsgBoxStyle.Information, "ERROR")
                altera_torneio = 9
                Exit Sub
            End If

            If nome_tipo = "Jackpot" And tr_start_by = 0 Then
                MsgBox("Jackpot não Existe ", MsgBoxStyle.Information, "ERROR")
                altera_torneio = 9
                Exit Sub
            End If

            If nome_tipo = "Reentrada" And tr_reentrada = 0 Then
                MsgBox("Reentrada não Existe ", MsgBoxStyle.Information, "ERROR")
                altera_torneio = 9
                Exit Sub
            End If

            If nome_tipo = "Rebuy duplo" And rebuy_10 = 0 Then
                MsgBox("Rebuy não Existe ", MsgBoxStyle.Information, "ERROR")
                altera_torneio = 9
                Exit Sub
            End If

            ' Entry with rebuy in a tournament without rebuys: OK turns the purchase into a plain
            ' entry and reprices it, while Cancel aborts with altera_torneio set to 9.
            If nome_tipo = "Entrada rebuy" And rebuy_10 = 0 Then
                ret = MessageBox.Show("Não existe a opção de Rebuy para este torneio. Deseja alterar para Entrada?", " Informacão", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If ret = DialogResult.OK Then

                    Try

                        CbxTipoCompra.Text = "Entrada"
                        If CbxTipoCompra.Text = "Entrada" Then

                            mo_tipo_compra = "Entrada"
                            rebuy_grava = 0
                            entrada_grava = 1
                            nome_tipo = "Entrada"
                            If datadesc <> Nothing AndAlso DateTime.Now < CDate(datadesc) Then
                                venda = valor_entrada_10 - valdesc
                            Else
                                venda = valor_entrada_10
                            End If

                            ok = ok + 1

                        End If

                    Catch ex As Exception

                        MsgBox(ex.Message)

                    End Try

                Else
                    altera_torneio = 9
                    Exit Sub
                End If
            End If

            Dim Ret1 As DialogResult

            ' Same downgrade for entry plus jackpot. If paid, the jackpot part is taken out of
            ' valor_pag, so a paid 100 + 30 = 130 becomes 100.
            If nome_tipo = "Entrada Jackpot" And tr_start_by = 0 Then
                Ret1 = MessageBox.Show("Não existe a opção de Jackpot para este torneio. Deseja alterar para Entrada?", " Informacão", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If Ret1 = DialogResult.OK Then

                    Try

                        CbxTipoCompra.Text = "Entrada"
                        If CbxTipoCompra.Text = "Entrada" Then
                            mo_tipo_compra = "Entrada"
                            rebuy_grava = 0
                            start_by_grava = 0
                            If var_pag > 0 Then
                                valor_pag = valor_pag - tr_valor_start_by
                            End If
                            entrada_grava = 1
                            nome_tipo = "Entrada"
                            If datadesc <> Nothing AndAlso DateTime.Now < CDate(datadesc) Then
                                venda = valor_entrada_10 - valdesc
                            Else
                                venda = valor_entrada_10
                            End If

                            ok = ok + 1

                        End If

                    Catch ex As Exception

                        MsgBox(ex.Message)

                    End Try

                Else
                    altera_torneio = 9
                    Exit Sub
                End If

            End If

            If nome_tipo = "AddOn" And addon_10 = 0 Then
                MsgBox("AddOn não Existe ", MsgBoxStyle.Information, "ERROR")
                altera_torneio = 9
                Exit Sub
            End If
            ' mo_data below is put together from FrmAgora's year, month, day, hour, minute and
            ' second fields, which are read after this call.
            FrmAgora.AGORA()
            ' altera_torneio at 0 inserts a new movimento row; any other value updates the row
            ' selected in DataGridView7.
            If altera_torneio = 0 Then
                Ver_quant_tipo()
                ' When every counter is zero the client has bought nothing yet, so follow-on
                ' purchases (rebuy, add-on, jackpot) are refused until an entry exists.
                If entrada_ja = 0 And rebuy_duplo_ja = 0 And rebuy_ja = 0 And addon_ja = 0 And entrada_rebuy_ja = 0 And start_by_ja = 0 And reentrada_ja = 0 Then
                    If nome_tipo = "Rebuy" Or nome_tipo = "Rebuy duplo" Or nome_tipo = "AddOn" Or nome_tipo = "Jackpot" Then
                        MsgBox("Cliente não adquiriu entrada. Realizar a entrada primeiro.", MsgBoxStyle.Information, "ERRO")
                        altera_torneio = 9
                        Exit Sub
                    End If
                End If

                ' After an add-on, no further jackpot, reentry or rebuy is accepted for the
                ' client.
                If nome_tipo = "Jackpot" And addon_ja = 1 Then
                    MsgBox("Cliente esgotou o limite de compra neste Torneio", MsgBoxStyle.Information, "ERRO")
                    altera_torneio = 9
                    Exit Sub
                End If

                If nome_tipo = "Reentrada" And addon_ja = 1 Then
                    MsgBox("Cliente esgotou o limite de compra neste Torneio", MsgBoxStyle.Information, "ERRO")
                    altera_torneio = 9
                    Exit Sub
                End If

                If nome_tipo = "Rebuy" And addon_ja = 1 Then
                    MsgBox("Cliente esgotou o limite de compra neste Torneio", MsgBoxStyle.Information, "ERRO")
                    altera_torneio = 9
                    Exit Sub
                End If

                If nome_tipo = "Rebuy duplo" And addon_ja = 1 Then
                    MsgBox("Cliente esgotou o limite de compra neste Torneio", MsgBoxStyle.Information, "ERRO")
                    altera_torneio = 9
                    Exit Sub
                End If

                ' When the client has reached qtd_rebuy_10 rebuys, this block always ends the
                ' method: with a message if over the limit, after an add-on, or when the
                ' tournament has no add-on, and otherwise without a dialog after setting
                ' altera_torneio to 9.
                If nome_tipo = "Rebuy duplo" And rebuy_ja >= qtd_rebuy_10 Then

                    If rebuy_ja > qtd_rebuy_10 Then
                        MsgBox("Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        altera_torneio = 9
                        Exit Sub
                    End If
                    If addon_ja = 1 Then
                        MsgBox("Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        altera_torneio = 9
                        Exit Sub
                    End If
                    If addon_10 = 0 Then
                        MsgBox("Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        altera_torneio = 9
                        Exit Sub
                    End If
                    mesagem1110 = "Rebuy esgotado para este cliente. Deseja trocar por AddOn?"
                    mesagem1111 = "Pagamentos Atrasados"

                    altera_torneio = 9
                    Exit Sub
                End If

                ' This limit check applies to every purchase type: with qtd_rebuy_10 at 3 and
                ' rebuy_ja at 4, even an entry is blocked.
                If rebuy_ja > qtd_rebuy_10 Then
                    MsgBox("Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                    altera_torneio = 9
                    Exit Sub
                End If

                ' Exactly at the limit (for example, qtd_rebuy_10 3 and rebuy_ja 3) the client is
                ' offered an add-on instead, but only if no add-on was bought yet and the
                ' tournament offers one.
                If nome_tipo = "Rebuy" And rebuy_ja >= qtd_rebuy_10 Then

                    If rebuy_ja > qtd_rebuy_10 Then
                        MsgBox("Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        altera_torneio = 9
                        Exit Sub
                    End If
                    If addon_ja = 1 Then
                        MsgBox("Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        altera_torneio = 9
                        Exit Sub
                    End If
                    If addon_10 = 0 Then
                        MsgBox("Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        altera_torneio = 9
                        Exit Sub
                    End If
                    mesagem1110 = "Rebuy esgotado para este cliente. Deseja trocar por AddOn?"
                    Dim caixa As String = 20
                    mesagem1111 = "Pagamentos Atrasados"

                    ' The answer is compared with vbNo. No restores "Rebuy" and aborts; any other
                    ' answer turns the purchase into an add-on priced at valor_addon_10 with the
                    ' dealer-fee flag cleared.
                    Dim Ret99999 As Short = MsgBox(mesagem1110, caixa, mesagem1111)
                    If Ret99999 = vbNo Then
                        CbxTipoCompra.Text = "Rebuy"
                        altera_torneio = 9
                        Exit Sub
                    Else
                        CbxTipoCompra.Text = "AddOn"
                        If CbxTipoCompra.Text = "AddOn" Then

                            mo_tipo_compra = "AddOn"
                            rebuy_grava = 0
                            addon_grava = 1
                            nome_tipo = "AddOn"
                            venda = valor_addon_10
                            mo_taxa_delear_estado = 0
                            ' The paid amount follows the new price only when a payment type was
                            ' chosen; unpaid purchases keep valor_pag at 0.
                            If tipo_pag <> 0 Then
                                valor_pag = venda
                            End If
                            If ok = 0 Then
                                ok = 1
                            End If

                        End If
                    End If
                End If

                If rebuy_ja > qtd_rebuy_10 Then
                    MsgBox("Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                    altera_torneio = 9
                    Exit Sub
                End If
                If rebuy_ja > qtd_rebuy_10 Then
                    MsgBox("Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                    altera_torneio = 9
                    Exit Sub
                End If

                ' A client may buy the standalone jackpot only once per tournament.
                If nome_tipo = "Jackpot" And start_by_ja = 1 Then
                    MsgBox("Jackpot esgotado ", MsgBoxStyle.Information, "ERRO")
                    altera_torneio = 9
                    Exit Sub
                End If

                ' AtualNivelSub supplies AtualNivel, the current level. Reentry is allowed up to
                ' tr_reentrada_ate_nivel: with a limit of 6, level 6 passes and level 7 is
                ' refused.
                If nome_tipo = "Reentrada" Then
                    AtualNivelSub()
                End If
                If nome_tipo = "Reentrada" And AtualNivel > tr_reentrada_ate_nivel Then
                    MsgBox("Reentrada esgotada ", MsgBoxStyle.Information, "ERRO")
                    altera_torneio = 9
                    Exit Sub
                End If

                ' An add-on reached through the dialog above always passes this check, because
                ' that path already exited when addon_ja was 1.
                If nome_tipo = "AddOn" And addon_ja = 1 Then
                    MsgBox("Cliente esgotou o limite de compra neste Torneio", MsgBoxStyle.Information, "ERRO")
                    altera_torneio = 9
                    Exit Sub
                End If

                ' Looks up the price row for the next rebuy number (rebuy_ja + 1) of this
                ' tournament. The connection is closed and reopened first so no earlier reader
                ' stays open on it, since MySQL allows one open reader per connection.
                If CbxTipoCompra.Text = "Rebuy" Or CbxTipoCompra.Text = "Rebuy duplo" Then
                    connection.Close()
                    connection.Open()

                    Comando.CommandText = "select * from rebuy where re_id = " & torneio_id & " and re_rebuy = " & rebuy_ja + 1 & " Order by re_rebuy"

                    Try
                        Reader = Comando.ExecuteReader()
                    Catch ex As MySqlException
                        MsgBox("Error: " & ex.Message)
                        ' A failed query ends the method without changing altera_torneio.
                        Exit Sub
                    Finally

                    End Try

                    ' With a row found, a positive re_valor overrides venda, the chips and dealer
                    ' bonus are loaded, and the label becomes "Rebuy - n" with qtd_tipo1 at 2.
                    ' Without a row, the chips already in fichas_rebuy_10 are kept and qtd_tipo1
                    ' is 1.
                    If Reader.Read Then

                        If Not IsDBNull(Reader.Item("re_valor")) Then rebuy_valor = Reader.Item("re_valor")
                        If Not IsDBNull(Reader.Item("re_fichas")) Then fichas_rebuy_10 = Reader.Item("re_fichas")
                        If Not IsDBNull(Reader.Item("re_fichas_bonus_dealer")) Then tr_bonus_fichas_dealer_rebuy = Reader.Item("re_fichas_bonus_dealer")
                        If rebuy_valor > 0 Then venda = rebuy_valor
                        mo_tipo_compra = "Rebuy - " & rebuy_ja + 1
                        qtd_tipo1 = 2

                    Else
                        fichas_rebuy_pr1 = fichas_rebuy_10
                        qtd_tipo1 = 1
                    End If
                End If

                ' This flag, stored in mo_rebuy_duplo, is how a double rebuy is told apart, since
                ' its label reads "Rebuy".
                rebuy_duplo = 0
                If CbxTipoCompra.Text = "Rebuy duplo" Then
                    rebuy_duplo = 1
                End If
                ' Set again just before the insert so the row carries the code parsed from the
                ' name field.
                codmat = Pegarcodigo

                ' The rebuy table may have changed venda above, so a paid rebuy's amount is set
                ' from it again.
                If CbxTipoCompra.Text = "Rebuy" And tipo_pag <> 0 Then
                    valor_pag = venda
                ElseIf CbxTipoCompra.Text = "Rebuy duplo" And tipo_pag <> 0 Then
                    valor_pag = venda
                End If

                ' Social-action chips are recorded by GravarAcoaSocial before the movimento
                ' insert. Text that cannot convert to a number raises an exception that the outer
                ' Catch reports, and no row is inserted.
                If TxtAcSFich.Text > 0 Or Int(TxtAcSFich.Text) > 0 Then

                    GravarAcoaSocial()

                End If

                Dim acao_consumo As Integer = 0

                If ChkPagoAcoaSocial.Checked = True Then
                    acao_consumo = 1
                Else
                    acao_consumo = 0
                End If

                Dim acao_todas As Integer = 0

                If ChkTodasVendasAcaoSocial.Checked = True Then
                    acao_todas = 1
                Else
                    acao_todas = 0
                End If

                Dim mo_valor_cartao_cobrado As Decimal = 0

                ' Card fee for payment types 2 and 5: Txt_ver_precio_tipovenda × PercenCartao /
                ' 100, formatted to two decimals. Example: 150 at 3 percent gives 4.50.
                If tipo_pag = 2 Or tipo_pag = 5 Then
                    If PercenCartao > 0 Then
                        mo_valor_cartao_cobrado = Format(Txt_ver_precio_tipovenda.Text * (PercenCartao / 100), "N2")
                    End If
                End If

                mo_super_addon = 0

                ' A super add-on replaces the price with ValSuperAdddON. The paid amount follows
                ' it only when a payment form is filled in.
                If CbxTipoCompra.Text = "AddOn" Then
                    If Chk_SuperAddon.Checked = True Then
                        venda = ValSuperAdddON
                        If Trim(CbxPagoForma.Text) <> Nothing Then
                            valor_pag = ValSuperAdddON
                        End If
                        mo_super_addon = 1
                    End If
                Else
                    mo_super_addon = 0
                End If

                connection.Close()
                connection.Open()
                Comando.CommandText = Nothing
                ' Text values go in as parameters, while the flags, ids and mo_status are placed
                ' directly in the statement text. mo_ma_status is fixed as 'T', and mo_data is
                ' assembled as year-month-day hour:minute:second.
                Comando.CommandText = "INSERT INTO movimento (mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_pago,mo_cpf,mo_cx_id,mo_entrada,mo_rebuy,mo_addon,mo_ma_status,mo_status,mo_tipo_pag,mo_taxa_delear_estado,mo_associado,mo_cortesia, mo_start_by,mo_reentrada,mo_tipo_compra,mo_tipo_pagamento,mo_rebuy_duplo,mo_gratuito,mo_valor_gratuito,mo_data,mo_vale,mo_usuario,mo_valor_cartao_cobrado,mo_valor_perdealer_cobrado,mo_rac_id,mo_acao,mo_acao_todas,mo_super_addon) VALUES " & _
                " (@numero,@codmat,@saida,@venda,@pago,@cpf, " & caixa_id & "," & entrada_grava & "," & rebuy_grava & "," & addon_grava & ",'T','" & mo_status & "'," & tipo_pag & "," &
                mo_taxa_delear_estado & "," & mo_associado & "," & mo_cortesia & "," & start_by_grava & "," & reentrada_grava & ",@mo_tipo_compra,@mo_tipo_pagamento," & rebuy_duplo & "," & gratuito & ",@valor_gratuito" & ",'" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "',@vale,@usuario,@mo_valor_cartao_cobrado,@mo_valor_perdealer_cobrado," & rac_id & "," & acao_consumo & "," & acao_todas & "," & mo_super_addon & ");"

                ' Comando carries no parameters up to here, since the rebuy query used none, so
                ' each name is added once.
                Comando.Parameters.Add("@numero", MySqlDbType.VarChar)
                Comando.Parameters("@numero").Value = numero
                Comando.Parameters.AddWithValue("@codmat", codmat)
                Comando.Parameters.Add("@cpf", MySqlDbType.VarChar)
                Comando.Parameters("@cpf").Value = cpf
                Comando.Parameters.Add("@mo_tipo_compra", MySqlDbType.VarChar)
                Comando.Parameters("@mo_tipo_compra").Value = mo_tipo_compra
                Comando.Parameters.Add("@mo_tipo_pagamento", MySqlDbType.VarChar)
                Comando.Parameters("@mo_tipo_pagamento").Value = mo_tipo_pagamento
                Comando.Parameters.Add("@usuario", MySqlDbType.VarChar)
                Comando.Parameters("@usuario").Value = FrmAccessoSist.usuario_2

                Comando.Parameters.Add("@saida", MySqlDbType.Int16)
                Comando.Parameters("@saida").Value = saida
                Comando.Parameters.Add("@venda", MySqlDbType.Decimal)
                Comando.Parameters("@venda").Value = venda
                Comando.Parameters.Add("@pago", MySqlDbType.Decimal)
                Comando.Parameters("@pago").Value = valor_pag

                Comando.Parameters.Add("@valor_gratuito", MySqlDbType.Decimal)
                Comando.Parameters("@valor_gratuito").Value = valor_gratuito

                Comando.Parameters.Add("@mo_valor_cartao_cobrado", MySqlDbType.Decimal)
                Comando.Parameters("@mo_valor_cartao_cobrado").Value = mo_valor_cartao_cobrado

                Comando.Parameters.Add("@mo_valor_perdealer_cobrado", MySqlDbType.Decimal)
                Comando.Parameters("@mo_valor_perdealer_cobrado").Value = ValorPerDealer

                Dim vale As Decimal = 0

                ' The vale column receives the paid amount only when the payment form is "Vale";
                ' otherwise it stays 0.
                If CbxPagoForma.Text = "Vale" Then

                    vale = valor_pag

                End If

                Comando.Parameters.Add("@vale", MySqlDbType.Decimal)
                Comando.Parameters("@vale").Value = vale

                Try
                    ' An insert error shows the full exception and leaves the method.
                    Reader = Comando.ExecuteReader()
                Catch ex As MySqlException
                    MsgBox("Error: " & ex.ToString)
                    Exit Sub
                Finally

                End Try

            Else
                ' Update path: altera_torneio is set to 9 first. An empty grid leaves the method
                ' with nothing written, and the row id is taken from column 5 of the current row.
                altera_torneio = 9

                If DataGridView7.Rows.Count = 0 Then Exit Sub

                Dim linha As Integer = DataGridView7.CurrentCell.RowIndex
                id = DataGridView7.Rows(linha).Cells(5).Value

                connection.Close()
                connection.Open()
                Comando.CommandText = " "
                ' Only the payment and flag columns of the existing row change; mo_entregue takes
                ' the shared value entregue.
                Comando.CommandText = "update movimento set mo_entregue = " & entregue & " ,mo_tipo_pag = " & tipo_pag & " ,mo_pago = @pago ,mo_taxa_delear_estado= " & mo_taxa_delear_estado & " ,mo_associado= " & mo_associado & " ,mo_cortesia = " & mo_cortesia & " where mo_id = " & id & ";"

                Comando.Parameters.Add("@pago", MySqlDbType.Decimal)

                ' For paid rebuys, the amount comes from column 3 of the selected grid row rather
                ' than from venda.
                If CbxTipoCompra.Text = "Rebuy" And tipo_pag <> 0 Then
                    valor_pag = DataGridView7.Rows(linha).Cells(3).Value
                ElseIf CbxTipoCompra.Text = "Rebuy duplo" And tipo_pag <> 0 Then
                    valor_pag = DataGridView7.Rows(linha).Cells(3).Value
                End If

                ' When no rebuy chips were loaded, fichas_rebuy_pr1 is taken from column 8 of the
                ' same row.
                If fichas_rebuy_10 = 0 Then
                    fichas_rebuy_pr1 = DataGridView7.Rows(linha).Cells(8).Value
                End If

                Comando.Parameters("@pago").Value = valor_pag

                Try
                    Reader = Comando.ExecuteReader()
                Catch ex As MySqlException
                    MsgBox("Error: " & ex.ToString)
                    Exit Sub
                Finally
                    ' Only this update branch closes the connection in its Finally block.
                    connection.Close()
                End Try
            End If

        Catch ex As Exception

            ' Catches anything raised outside the inner handlers, such as failed text conversions,
            ' and shows the full exception; altera_torneio is left as it was at that point.
            MsgBox("Error: " & ex.ToString)

        End Try

    End Sub

End Class
