' Confirms a tournament sale for the client card on screen and keeps the chip counts stored with
' each sale in step. Bt_confirma_5_Click validates the sale, writes one movement row (two for
' "Rebuy duplo"), and then calls Registrar_qtd_fichas. That method stamps the final chip count on
' the newest movimento row. Ver_cpf_5 resolves the card to a client. Ver_quant_tipo loads what the
' card has already bought in the selected tournament, and Rebuy_progressivo loads the price and
' chips for the card's next rebuy level. All of these share the form's fields and the connection
' and connection2 objects, which each method closes and reopens before querying.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Media
Imports System.Linq
Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

#Region "ATUALISAR_Tornio"
    ''' <summary>
    ''' Timer ticks reuse the Button4 click handler, so a periodic refresh does exactly what that
    ''' button does.
    ''' </summary>
    Private Sub Timer_Atualizar_vendas_Tick(sender As Object, e As EventArgs)
        Button4_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Looks up the row for the next rebuy level: with rebuy_ja = 2 it reads re_rebuy = 3 for this
    ''' tournament. If no row matches, valor_rebuy_10, fichas_rebuy_10 and
    ''' tr_bonus_fichas_dealer_rebuy keep their previous values.
    ''' </summary>
    Sub Rebuy_progressivo()
        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim dr As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        cmd.CommandText = "select * from rebuy where re_id = @torneio_id And re_rebuy = @re_rebuy Order by re_rebuy"
        cmd.Parameters.AddWithValue("@torneio_id", torneio_id)
        cmd.Parameters.AddWithValue("@re_rebuy", rebuy_ja + 1)
        Try
            dr = cmd.ExecuteReader()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.Message)
            Return
        Finally
        End Try
        If (dr.Read()) Then
            If Not IsDBNull(dr("re_valor")) Then
                valor_rebuy_10 = CDbl(dr("re_valor"))
            End If
            If Not IsDBNull(dr("re_fichas")) Then
                fichas_rebuy_10 = dr("re_fichas")
            End If
            If Not IsDBNull(dr("re_fichas_bonus_dealer")) Then
                tr_bonus_fichas_dealer_rebuy = dr("re_fichas_bonus_dealer")
            End If
        End If
        connection.Close()
    End Sub
    ''' <summary>
    ''' Writes mo_qtd_fichas onto whichever movimento row has the highest mo_id. Callers must
    ''' therefore run it straight after the sale's row has been recorded, or the count lands on
    ''' another sale.
    ''' </summary>
    Sub Registrar_qtd_fichas()
        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim dr As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        cmd.CommandText = "SELECT max(mo_id) as id from movimento "
        Dim id_alter As Integer
        Try
            dr = cmd.ExecuteReader()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.Message)
            Return
        Finally
        End Try
        ' On an empty table MAX returns NULL, id_alter stays 0, and the update below then targets
        ' mo_id 0.
        If (dr.Read()) Then
            If Not IsDBNull(dr("id")) Then
                id_alter = dr("id")
            End If
        End If
        connection.Close()

        connection.Open()
        cmd.CommandText = " "
        cmd.CommandText = "update movimento set mo_qtd_fichas = @mo_qtd_fichas where mo_id = @mo_id;"
        cmd.Parameters.AddWithValue("@mo_qtd_fichas", mo_qtd_fichas)
        cmd.Parameters.AddWithValue("@mo_id", id_alter)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.Message)
            Return
        Finally
        End Try
        connection.Close()

    End Sub
#End Region

    ''' <summary>
    ''' Confirms the sale selected in CbxTipoCompra for the card in Fr_cartao_cliente_5. Every
    ''' successful path ends by refreshing the grids, totals and tournament record and re-enabling
    ''' the timers that Timers_false switched off for the duration.
    ''' </summary>
    Private Sub Bt_confirma_5_Click(sender As Object, e As EventArgs) Handles Bt_confirma_5.Click
        If fechado_10 = 1 Then
            MsgBox("Este torneio esta fechado proibido vendas")
            Exit Sub
        End If

        ' The credit warning appears only when credit checking is on, the charge exceeds the
        ' limit, no payment form is chosen, and the client has a nonzero limit. Style 36 is Yes/No
        ' with a question icon, and answering No cancels the sale.
        If FrmAccessoSist.e_limite_cred = 1 Then
            If CDbl(TxtLimiteCred.Text) < CDbl(Me.TxtValorCartaoCobrado.Text) Then
                If Trim(CbxPagoForma.Text) = Nothing Then
                    If LimiteCredito.cl_limite_credito <> 0 Then
                        Dim st3 As String = "O Limite de Crédito do " & Chr(10) & "Cliente : " & nome & Chr(10) & "Cartão : " & numero & Chr(10) & "está insuficiente. Continuar?"
                        Dim st4 As String = 36
                        Dim iAns3 As Short
                        iAns3 = CShort(MsgBox(st3, st4))
                        If iAns3 = vbNo Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        If Trim(CbxPagoForma.Text) <> Nothing Then
            If SocioNoDia Then
                FechamentoAssociado()
                SocioNoDia = False
            End If
        End If
        Limparft_cartao()
        Timers_false()
        ' atualisar_as stays 1 while the sale is being processed and is reset to 0 on the exits
        ' that finish it.
        atualisar_as = 1
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then
            atualisar_as = 0
            Exit Sub
        End If
        If Trim(CbxTipoCompra.Text) = Nothing Then
            Exit Sub
        End If
        rebuy_grvd = 0
        fichas_rebuy_pr = Nothing
        fichas_rebuy_pr1 = 0
        qtd_fichas = 0
        valor_rebuy1 = 0
        valor_rebuy = 0
        qtd_tipo1 = 0
        qtd_rebuy_duplo_comp = 0
        Dim quantum_fich_saca As Integer = 0
        ' The chip amount typed in TxtAcSFich is captured here, because the box is reset to 0
        ' later, before the chip count is registered.
        If Int(TxtAcSFich.Text) > 0 Then
            quantum_fich_saca = Int(TxtAcSFich.Text)
        End If
        If tr_sorteio_automatico = 1 Or tr_sorteio_reentrada = 1 Then
            BotarSorteioJa_para_sorteio()
            VerificarAtualMesaPosicao()
            SubSorteio_Apartir_Mesa()
            SubSorteio_Apartir_Posicao()
        End If
        ' A double rebuy is recorded as two separate rebuys. ValorPerDealer and the typed chip
        ' amount are halved so that each record carries half. The Integer assignment rounds to
        ' even, so 5 becomes 2 and 7 becomes 4.
        If CbxTipoCompra.Text = "Rebuy duplo" Then
            ValorPerDealer = ValorPerDealer / 2
            quantum_fich_saca = quantum_fich_saca / 2
            Verifica_qtd_rebuy()
            If no_mais_rebuy = 1 Then
                no_mais_rebuy = 0
                Timers_true()
                atualisar_as = 0
                Exit Sub
            Else
                Grava_torneio()
            End If
            ' The rebuy number is one past what the card has already bought, or 1 when
            ' qtd_rebuy_prg is 0.
            numero_rebuy = rebuy_ja + 1
            If qtd_rebuy_prg = 0 Then
                numero_rebuy = 1
            End If
            ' First half of the pair, written with vez = 1. Its price is kept in
            ' valor_tot_rebuy_duplo and its chips in fichas_tot_rebuy before the second rebuy is
            ' written with vez = 0. For example, with 3000 chips per rebuy and 10 chips typed,
            ' each movement row gets 3005, and qtd_fichas ends at 6000.
            vez = 1
            valor_tot_rebuy_duplo = venda
            GRebuy_fichas()
            mo_qtd_fichas = qtd_fichas + quantum_fich_saca
            Registrar_qtd_fichas()
            fichas_tot_rebuy = qtd_fichas
            vez = 0
            Grava_torneio()
            GRebuy_fichas()
            mo_qtd_fichas = qtd_fichas + quantum_fich_saca
            Registrar_qtd_fichas()
            fichas_tot_rebuy += qtd_fichas
            ' valor and qtd_fichas are set to the combined totals of both halves, so later steps
            ' such as printing see the whole double rebuy.
            valor = valor_tot_rebuy_duplo + venda
            qtd_fichas = fichas_tot_rebuy
            ' altera_torneio = 9 means the sale was handled as an alteration, so the screen is
            ' refreshed and nothing is printed.
            If altera_torneio = 9 Then
                es = 1
                altera_torneio = 0
                CbxPagoForma.Text = Nothing
                Totalizar_torneio()
                Busca_vendas_abertas_cliente_5()
                Busca_vendas_abertas_5()
                Format_Rows_4()
                Colocacao_format4()
                Format_Rows_5()
                Ler_cartao()
                Timer1.Enabled = True
                LoadTorneiosRecord()
                Fr_cartao_cliente_5.Focus()
                Timers_true()
                atualisar_as = 0
                Exit Sub
            End If
            If FrmMenuPrincipal.e_imprimir = 1 Then
                If altera_torneio = 0 Then
                    nome_tipo = "Rebuy duplo"
                    PrintDocument2.Print()
                End If
            End If
            Fr_cartao_cliente_5.Focus()
            Busca_vendas_abertas_5()
            Busca_vendas_abertas_cliente_5()
            altera_torneio = 0
            Ver_fichas_pagas_5()
            CbxPagoForma.Text = Nothing
            Fr_cartao_cliente_5.Focus()
            TxtAcSDin.Text = Format(0, "N2")
            TxtAcSFich.Text = Format(0, "N0")
        Else
            If CbxTipoCompra.Text = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada" Or CbxTipoCompra.Text = "Entrada Jackpot" Or CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                If tr_mesas_com > 0 And tr_qtd_mesas > 0 And tr_sorteio_automatico = 1 Then
                    ' Entry is refused once the number of drawn players equals tr_mesas_com times
                    ' tr_qtd_mesas; with 10 and 5 that happens at the 50th player.
                    If (tr_mesas_com * tr_qtd_mesas) = JogJaSortNoTorneio Then
                        Dim msg1, Cpt1 As String
                        msg1 = "Todas as mesas já estão preenchidas."
                        Cpt1 = "Sorteio de mesa."
                        MsgBox(msg1, vbExclamation, Cpt1)
                        Exit Sub
                    End If
                End If
                ' The deadline is enforced only when tr_entrada_atehora is set and falls after
                ' tr_data. Once that time has passed, entries are refused.
                If tr_entrada_atehora <> Nothing AndAlso CDate(tr_data) < CDate(tr_entrada_atehora) Then
                    If CDate(tr_entrada_atehora) < Now Then 'Compara se hora de entrada é menor que o horario actual.
                        MsgBox("Venda negada. Já passou a hora de venda de Entrada.", vbCritical + vbOKOnly, "Venda de Torneio.")
                        Exit Sub
                    End If
                End If
            End If
            If CbxTipoCompra.Text = "Reentrada" Then
                If tr_reentrada_atehora <> Nothing AndAlso CDate(tr_data) < CDate(tr_reentrada_atehora) Then
                    If CDate(tr_reentrada_atehora) < Now Then 'Compara se hora de reentrada é menor que o horario actual.
                        MsgBox("Venda negada. Já passou a hora de venda de Reentrada.", vbCritical + vbOKOnly, "Venda de Torneio.")
                        Exit Sub
                    End If
                End If
                ' For a new reentry, a seat is drawn now when reentry draws are on; otherwise the
                ' player's table and position are freed.
                If altera_torneio = 0 Then
                    If tr_mesas_com > 0 And tr_qtd_mesas > 0 And tr_sorteio_reentrada = 1 Then
                        PrimeroSorteioMesaAleatorios()
                    Else
                        LiberarMesaPosicao()
                    End If
                End If
            End If
            Verifica_qtd_entrada()
            If altera_torneio = 9 Then
                es = 1
                altera_torneio = 0
                CbxPagoForma.Text = Nothing
                Totalizar_torneio()
                Busca_vendas_abertas_cliente_5()
                Busca_vendas_abertas_5()
                Format_Rows_4()
                Colocacao_format4()
                Format_Rows_5()
                Ler_cartao()
                Timer1.Enabled = True
                LoadTorneiosRecord()
                Fr_cartao_cliente_5.Focus()
                Timers_true()
                Exit Sub
            End If
            ' Only one movement is recorded for these types. The type-specific chip routines below
            ' run after it, and Registrar_qtd_fichas later attaches the chip count to that row.
            Grava_torneio()
            rac_id = 0
            TxtAcSDin.Text = Format(0, "N2")
            TxtAcSFich.Text = Format(0, "N0")
            If CbxTipoCompra.Text = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada" Or CbxTipoCompra.Text = "Entrada Jackpot" Or CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                Entrada_fichas()
                If tr_mesas_com > 0 And tr_qtd_mesas > 0 And tr_sorteio_automatico = 1 Then
                    PrimeroSorteioMesaAleatorios()
                End If
            End If

            If CbxTipoCompra.Text = "Jackpot" Then
                Start_by_fichas()
            End If
            If CbxTipoCompra.Text = "Reentrada" Then
                Reentrada_fichas()
                If altera_torneio = 0 Then
                    If tr_mesas_com > 0 And tr_qtd_mesas > 0 And tr_sorteio_reentrada = 1 Then
                        ' Shows the seat chosen by the earlier PrimeroSorteioMesaAleatorios call,
                        ' held in MesaJog and PosicaoJog.
                        MsgBox("O Jogador " & nome & " vai na " & Chr(10) & "Mesa     : " & MesaJog & Chr(10) & "Posição : " & PosicaoJog, vbInformation + vbOKOnly, "Sorteio mesa.")
                    Else
                        LiberarMesaPosicao()
                    End If
                End If
            End If
            If CbxTipoCompra.Text = "Rebuy" Then
                GRebuy_fichas()
            End If
            If CbxTipoCompra.Text = "AddOn" Then
                AddOn_fichas()
            End If
            If altera_torneio = 9 Then
                altera_torneio = 0
                es = 1
                altera_torneio = 0
                CbxPagoForma.Text = Nothing
                Totalizar_torneio()
                Busca_vendas_abertas_cliente_5()
                Busca_vendas_abertas_5()
                Format_Rows_4()
                Colocacao_format4()
                Format_Rows_5()
                Ler_cartao()
                Timer1.Enabled = True
                LoadTorneiosRecord()
                Fr_cartao_cliente_5.Focus()
                Timers_true()
                atualisar_as = 0
                VerificarAcaoSocial()
                Exit Sub
            End If
            ' Combined sale types scale the typed chips: 10 becomes 20 for "Entrada rebuy" and
            ' "Entrada Jackpot", and 30 for "Entrada Jackpot rebuy".
            If CbxTipoCompra.Text = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada Jackpot" Then
                quantum_fich_saca = quantum_fich_saca * 2
            End If
            If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                quantum_fich_saca = quantum_fich_saca * 3
            End If
            mo_qtd_fichas = qtd_fichas + quantum_fich_saca
            Registrar_qtd_fichas()
            If FrmMenuPrincipal.e_imprimir = 1 Then
                If altera_torneio = 0 Then
                    ' A print failure is swallowed so that the refresh below still runs after the
                    ' sale has been saved.
                    Try
                        PrintDocument2.Print()
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
        ' The common ending clears the courtesy and free-sale state. A later sale therefore starts
        ' with those options off and Chk_Gratuito disabled.
        Chk_cortesia.Checked = False
        es = 1
        altera_torneio = 0
        CbxPagoForma.Text = Nothing
        Totalizar_torneio()
        Busca_vendas_abertas_cliente_5()
        Busca_vendas_abertas_5()
        Format_Rows_4()
        Colocacao_format4()
        Format_Rows_5()
        Ler_cartao()
        LoadTorneiosRecord()
        Fr_cartao_cliente_5.Focus()
        Ver_precio_tipovenda()
        Timers_true()
        Chk_Gratuito.Checked = False
        gratuito = 0
        valor_gratuito = 0
        Chk_Gratuito.Enabled = False
        atualisar_as = 0
        VerificarAcaoSocial()
    End Sub
    ''' <summary>
    ''' Zeroes the already-bought and to-record counters before a new card is read.
    ''' rebuy_duplo_grava starts at -1 instead of 0, and start_by_ja and reentrada_ja are left
    ''' untouched.
    ''' </summary>
    Private Sub Reiniciar_variable()
        entrada_ja = 0
        entrada_rebuy_ja = 0
        rebuy_duplo_ja = 0
        rebuy_ja = 0
        addon_ja = 0
        entrada_grava = 0
        entrada_rebuy_grava = 0
        rebuy_duplo_grava = -1
        rebuy_grava = 0
        addon_grava = 0
    End Sub
    ''' <summary>
    ''' Resolves the typed card number to its client through the CPF shared by cartao and cliente,
    ''' restricted to the current cash register. A blank number or "0" is ignored.
    ''' </summary>
    Private Sub Ver_cpf_5()
        numero = Fr_cartao_cliente_5.Text
        If numero = "0" Then
            Exit Sub
        End If
        If Trim(numero) = Nothing Then
            Exit Sub
        End If

        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim dr As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        cmd.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf And ca_numero = @numero And ca_cx_id = @caixa_id;"
        cmd.Parameters.AddWithValue("@numero", numero)
        cmd.Parameters.AddWithValue("@caixa_id", caixa_id)

        Try
            dr = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        If dr.Read() Then
            If Not IsDBNull(dr("ca_numero")) Then
                numero = dr("ca_numero")
            End If
            If Not IsDBNull(dr("cl_nome")) Then
                nome = dr("cl_nome")
            End If
            If Not IsDBNull(dr("cl_cpf")) Then
                cpf = dr("cl_cpf")
            End If

            ' Marks the card as resolved, then reopens the connection so that
            ' Ver_caixa_aberto_cliente starts from a fresh connection.
            verifica = 3

            connection.Close()
            connection.Open()
            Ver_caixa_aberto_cliente()
            connection.Close()
            connection.Open()
            ' The client name is added to the combo only when texto_torneio is blank, which keeps
            ' the same client from being added repeatedly.
            If Trim(texto_torneio) = Nothing Then
                texto_torneio = nome
                fr_cliente_cartao_5.Items.Add(texto_torneio)
                fr_cliente_cartao_5.SelectedIndex = 0
            End If

        Else
            ' An unlinked card clears both the client combo and the card box and returns focus so
            ' that the operator can read another card.
            If Trim(fr_cliente_cartao_5.Text) <> Nothing Then
                fr_cliente_cartao_5.Text = Nothing
            End If
            MsgBox("Error: Cartão não vinculado")
            If Trim(Fr_cartao_cliente_5.Text) <> Nothing Then
                Fr_cartao_cliente_5.Text = Nothing
            End If
            Fr_cartao_cliente_5.Focus()
        End If
        ' The connection is reopened at the end, so callers find it open.
        connection.Close()
        connection.Open()
    End Sub
    Private Sub Ver_quant_tipo()
        If Trim(fr_nome_mat_cartao_5.Text) = Nothing Then
            Exit Sub
        End If
        ' The id is the text after the last "-": "Name - 12" gives codmat 12. Without a "-", the
        ' whole text is taken, and converting it to codmat throws unless it is all digits.
        codmat = Trim(Split(fr_nome_mat_cartao_5.Text, "-").Last())

        Dim cmd2 As MySqlCommand = connection2.CreateCommand()
        Dim dr As MySqlDataReader = Nothing
        connection2.Close()
        connection2.Open()
        ' The sums cover all of the card's movements for this register and tournament. Without
        ' GROUP BY they return a single row, so the ORDER BY has no effect.
        cmd2.CommandText = "SELECT sum(mo_entrada) as entrada,sum(mo_rebuy) as rebuy,sum(mo_addon) as addon,sum(mo_start_by) as start_by,sum(mo_reentrada) as reentrada  FROM movimento  where mo_cartao = @numero and mo_cx_id = @caixa_id and mo_codmat = @codmat order by mo_id desc"
        cmd2.Parameters.AddWithValue("@numero", numero)
        cmd2.Parameters.AddWithValue("@caixa_id", caixa_id)
        cmd2.Parameters.AddWithValue("@codmat", codmat)
        Try
            dr = cmd2.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        ' If the card has no matching movements, every SUM is NULL and the *_ja fields keep their
        ' earlier values. Reiniciar_variable therefore needs to run first for entrada_ja, rebuy_ja
        ' and addon_ja to read as 0.
        If dr.Read() Then
            If Not IsDBNull(dr("entrada")) Then
                entrada_ja = CStr(dr("entrada"))
            End If
            If Not IsDBNull(dr("rebuy")) Then
                rebuy_ja = CStr(dr("rebuy"))
            End If
            If Not IsDBNull(dr("addon")) Then
                addon_ja = CStr(dr("addon"))
            End If
            If Not IsDBNull(dr("start_by")) Then
                start_by_ja = CStr(dr("start_by"))
            End If
            If Not IsDBNull(dr("reentrada")) Then
                reentrada_ja = CStr(dr("reentrada"))
            End If
        End If
        ' connection2 is left open for the next caller.
        connection2.Close()
        connection2.Open()
    End Sub
End Class
