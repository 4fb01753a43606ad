' Builds the tournament and cash-register (caixa) reports of the reports form from MySQL and runs
' small lookups that fill shared form fields. Relatorio_torneios reads one row per tournament per
' caixa, puts its cx_id and mo_codmat into shared fields, and calls
' Buscar_JPOte_RAKE_TOT_PAGO_TORNEIO, which hands back J_POTE, RAKE and TOTAL_PAGO through other
' shared fields before the grid row is added. Relatorio_Caixa walks the caixas in the date range
' and calls Ler_caixa once per checked module. Nearly every query closes and reopens its
' connection first, because the MySQL connector allows only one open reader per connection and
' earlier readers are never closed explicitly.
Imports MySql.Data.MySqlClient


Partial Public Class FrmRelatorios
    Inherits Form


    ''' <summary>
    ''' Looks up one material of status 'M' by the shared dce_codmat and leaves "code-first 20 chars
    ''' of name" in dce_nome_cod, e.g. code 15 and name "Refrigerante Lata 350ml" give
    ''' "15-Refrigerante Lata 35"; dce_nome_cod stays Nothing when no row matches.
    ''' </summary>
    Sub Nomecodmat_sub()
        Dim cmd5 As MySqlCommand
        Dim dr1 As MySqlDataReader
        dr1 = Nothing
        cmd5 = connection1.CreateCommand
        ' Cleared before the query so a failed lookup never leaves the previous material's text
        ' behind.
        dce_nome_cod = Nothing
        ' Close before Open resets connection1 whatever state an earlier caller left it in,
        ' including an open reader.
        connection1.Close()
        connection1.Open()
        cmd5.CommandText = Nothing
        cmd5.CommandText = "select concat(ma_codmat,'-',substring(ma_nome,1,20)) as dce_nome_cod from material where ma_status = 'M' and ma_codmat=@dce_codmat order by ma_nome  "
        cmd5.Parameters.AddWithValue("@dce_codmat", dce_codmat)
        Try
            dr1 = cmd5.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If dr1.Read Then
            dce_nome_cod = dr1("dce_nome_cod")
        End If
        connection1.Close()
    End Sub
    ''' <summary>
    ''' Same lookup as Nomecodmat_sub but with the name first and the code last, e.g. "Refrigerante
    ''' Lata 35-15"; callers choose the order by which of the two they call.
    ''' </summary>
    Sub Dce_codmat_sub()
        Dim cmd5 As MySqlCommand
        Dim dr1 As MySqlDataReader
        dr1 = Nothing
        cmd5 = connection1.CreateCommand
        dce_nome_cod = Nothing
        connection1.Close()
        connection1.Open()
        cmd5.CommandText = Nothing
        cmd5.CommandText = "select concat(substring(ma_nome,1,20),'-',ma_codmat) as dce_nome_cod from material where ma_status = 'M' and ma_codmat=@dce_codmat order by ma_nome  "
        cmd5.Parameters.AddWithValue("@dce_codmat", dce_codmat)
        Try
            dr1 = cmd5.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        If dr1.Read Then
            dce_nome_cod = dr1("dce_nome_cod")
        End If
        connection1.Close()
    End Sub
    ''' <summary>
    ''' Reads the date of the controle_estoque row whose ce_documento equals ce_doc_id, formatted
    ''' day-month-year, into the shared ce_Data.
    ''' </summary>
    Sub Ce_data_sub()
        Dim cmd_ce_data As MySqlCommand
        Dim dr_ce_data As MySqlDataReader
        dr_ce_data = Nothing
        cmd_ce_data = connection1.CreateCommand
        connection1.Close()
        connection1.Open()
        cmd_ce_data.CommandText = Nothing
        cmd_ce_data.CommandText = "select DATE_FORMAT(ce_data,'%d-%m-%Y') as Data " &
            "from controle_estoque where ce_documento = @ce_documento"
        ' A Nothing ce_doc_id is sent as an empty string, so the query still runs and simply
        ' matches no document.
        cmd_ce_data.Parameters.AddWithValue("@ce_documento", If(ce_doc_id, String.Empty))
        Try
            dr_ce_data = cmd_ce_data.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' ce_Data is not reset here, so when no row matches it keeps whatever value it held before
        ' the call.
        If dr_ce_data.Read Then
            ce_Data = dr_ce_data("Data")
        End If
        connection1.Close()
    End Sub
    ''' <summary>
    ''' Fills Cbo_Produtos with every material of status 'M' and a positive code, shown as "name
    ''' (first 20 chars) - code" and sorted by name.
    ''' </summary>
    Sub Busca_material_cartao()
        Dim sql As String = Nothing
        Dim MyCommand As MySqlCommand
        MyCommand = connection.CreateCommand

        connection.Close()
        connection.Open()

        sql = "select concat(substring(ma_nome,1,20),' - ',ma_codmat) as nome_cod from material where ma_status = 'M' and ma_codmat > 0 order by ma_nome "
        MyCommand.CommandType = CommandType.Text
        MyCommand.CommandText = sql

        Dim dt As New DataTable

        Try
            ' DataTable.Load reads the reader to the end, which lets the connection be closed
            ' below while the combo keeps its data; on failure the combo is bound to an empty
            ' table.
            dt.Load(MyCommand.ExecuteReader())
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        With Cbo_Produtos
            .DisplayMember = "nome_cod"

            .DataSource = dt.DefaultView
            .AutoCompleteSource = AutoCompleteSource.ListItems

        End With
        ' Clearing the text after binding stops the first product from appearing as already
        ' chosen.
        Cbo_Produtos.Text = Nothing
        MyCommand.Dispose()
        MyCommand = Nothing
        connection.Close()

    End Sub

    ''' <summary>
    ''' Stops the timers and local connections, closes this form and shows the tournament-entry form
    ''' modally from the main menu.
    ''' </summary>
    Private Sub Btn_incluir_torneio_Click(sender As Object, e As EventArgs) Handles Btn_incluir_torneio.Click
        Call Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        ' Disposing the default instance makes VB create a fresh FrmIncluirTorneio on next access,
        ' so the dialog opens with no state left from an earlier use.
        FrmIncluirTorneio.Dispose()
        FrmIncluirTorneio.Close()
        ' BeginInvoke queues ShowDialog on the main menu's message loop, so the dialog opens only
        ' after this handler returns and this form has finished closing.
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmIncluirTorneio.ShowDialog()))
    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence as Btn_incluir_torneio_Click, with a fresh FrmTorneio shown
    ''' from the main menu.
    ''' </summary>
    Private Sub Btn_torneios_Click(sender As Object, e As EventArgs) Handles Btn_torneios.Click
        Call Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmTorneio.Dispose()
        FrmTorneio.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmTorneio.ShowDialog()))
    End Sub

    ''' <summary>
    ''' Same close-and-reopen sequence, with a fresh FrmRanking shown from the main menu.
    ''' </summary>
    Private Sub Btn_ranking_Click(sender As Object, e As EventArgs) Handles Btn_ranking.Click
        Call Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmRanking.Dispose()
        FrmRanking.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRanking.ShowDialog()))
    End Sub

    ''' <summary>
    ''' Builds the eight-column tournament report, one grid row per tournament per caixa in the
    ''' chosen date range, adding to the sales, paid and jackpot totals as it goes.
    ''' </summary>
    Private Sub Relatorio_torneios()
        Dim DATA_Formatada As String = Nothing
        Dim total_tx_jackpot As Decimal = Nothing
        DataGridView12.DataSource = Nothing
        DataGridView12.Enabled = True
        DataGridView12.ReadOnly = True
        DataGridView12.ColumnCount = 8

        DataGridView12.Columns(0).Name = "NOME"
        DataGridView12.Columns(0).Width = 250
        DataGridView12.Columns(0).ReadOnly = True

        DataGridView12.Columns(1).Name = "DATA"
        DataGridView12.Columns(1).Width = 250
        DataGridView12.Columns(1).ReadOnly = True

        DataGridView12.Columns(2).Name = "QTDE VENDAS"
        DataGridView12.Columns(2).Width = 250
        DataGridView12.Columns(2).ReadOnly = True

        DataGridView12.Columns(3).Name = "POTE"
        DataGridView12.Columns(3).Width = 250
        DataGridView12.Columns(3).ReadOnly = True

        DataGridView12.Columns(4).Name = "RAKE"
        DataGridView12.Columns(4).Width = 250
        DataGridView12.Columns(4).ReadOnly = True

        DataGridView12.Columns(5).Name = "VENDAS"
        DataGridView12.Columns(5).Width = 250
        DataGridView12.Columns(5).ReadOnly = True

        DataGridView12.Columns(6).Name = "TOTAL PAGO"
        DataGridView12.Columns(6).Width = 250
        DataGridView12.Columns(6).ReadOnly = True

        DataGridView12.Columns(7).Name = "RESULTADO"
        DataGridView12.Columns(7).Width = 250
        DataGridView12.Columns(7).ReadOnly = True

        dataini = Nothing
        datafim = Nothing

        dataini = fr_dataini.Text
        datafim = fr_datafim.Text

        ' Day, month and year are pulled apart so the query can compare cx_data against yyyy-mm-dd
        ' strings, with both ends inclusive.
        dia_ini = fr_dataini.Value.ToString("dd")
        mes_ini = fr_dataini.Value.ToString("MM")
        ano_ini = fr_dataini.Value.ToString("yyyy")

        dia_fim = fr_datafim.Value.ToString("dd")
        mes_fim = fr_datafim.Value.ToString("MM")
        ano_fim = fr_datafim.Value.ToString("yyyy")


        Dim cmd3 As MySqlCommand
        Dim dr1 As MySqlDataReader
        dr1 = Nothing
        cmd3 = connection.CreateCommand

        connection.Close()
        connection.Open()
        cmd3.CommandText = Nothing

        ' Groups by mo_codmat and mo_cx_id, so a tournament run in two caixas gives two rows;
        ' tipog is pasted in as the IN list for both status columns, and JACKPOT is a constant 0.0
        ' in every row.
        cmd3.CommandText = "SELECT cx_id,mo_codmat,concat(mo_codmat,'-',ma_nome) as NOME," &
            "DATE_FORMAT(mo_data,'%d-%m-%Y') as DATA, " &
            "cast(sum(mo_quantidade) as DECIMAL(10,0)) as 'QTDE VENDAS', " &
            "0.0 As 'JACKPOT', " &
            "cast(sum(mo_valor) As Decimal(10, 2)) As 'VENDAS' " &
            "FROM(movimento, material, caixa, torneio) where mo_codmat = ma_codmat  and mo_codmat = tr_id  and " &
            "mo_ma_status in (" & tipog & ") and" &
            " ma_status in (" & tipog & ") and" &
            " cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' and cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "'" &
            " and mo_cx_id = cx_id  and mo_codmat > 0 group by mo_codmat,mo_cx_id order by mo_cx_id,ma_nome"

        Try
            dr1 = cmd3.ExecuteReader()

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        fim = Nothing
        cx_id = 0
        mo_codmat = 0
        NOME = Nothing
        DATA_Formatada = Nothing
        QTDE_VENDAS = Nothing
        J_POTE = 0
        RAKE = 0
        JACKPOT = 0
        TOTAL_VENDAS = 0
        TOTAL_PAGO = 0
        RESULTADO = 0

        ' fim is never changed inside the loop; the loop ends only through Exit Sub once Read
        ' returns no more rows.
        While fim = 0
            If dr1.Read Then

                If Not IsDBNull(dr1("NOME")) Then NOME = dr1("NOME")
                If Not IsDBNull(dr1("DATA")) Then DATA_Formatada = dr1("DATA")
                If Not IsDBNull(dr1("QTDE VENDAS")) Then QTDE_VENDAS = dr1("QTDE VENDAS")
                If Not IsDBNull(dr1("cx_id")) Then cx_id = dr1("cx_id")
                If Not IsDBNull(dr1("mo_codmat")) Then mo_codmat = dr1("mo_codmat")
                If Not IsDBNull(dr1("JACKPOT")) Then JACKPOT = dr1("JACKPOT")
                If Not IsDBNull(dr1("VENDAS")) Then TOTAL_VENDAS = dr1("VENDAS")

                ' The call reads the cx_id and mo_codmat set just above and overwrites J_POTE,
                ' RAKE, TOTAL_PAGO and tr_valor, so it must run after the fields are read and
                ' before RESULTADO is computed.
                Call Buscar_JPOte_RAKE_TOT_PAGO_TORNEIO()

                ' Negative when the house took in more than it paid out, e.g. paid 500, rake 60,
                ' jackpot 0, sales 600 give 500 - 660 = -160.
                RESULTADO = TOTAL_PAGO - (RAKE + JACKPOT + TOTAL_VENDAS)

                With DataGridView12.Rows
                    ' The POTE column shows J_POTE as computed by the call above, not a value read
                    ' from the query.
                    .Add(NOME, DATA_Formatada, QTDE_VENDAS, J_POTE, RAKE, TOTAL_VENDAS, TOTAL_PAGO, RESULTADO)
                    .ToString()
                End With

                total_tx_jackpot = total_tx_jackpot + JACKPOT
                ' With late binding, String += Double adds the numbers, so these boxes must
                ' already hold a numeric text when the report starts.
                fr_total_ger_9.Text += System.Convert.ToDouble(TOTAL_VENDAS)
                fr_total_pag_9.Text += System.Convert.ToDouble(TOTAL_PAGO)
                Txt_tot_jackpot.Text = total_tx_jackpot

            Else
                Exit Sub

            End If

        End While

    End Sub

    ''' <summary>
    ''' Computes the pot (J_POTE), rake (RAKE) and total paid (TOTAL_PAGO) of one tournament in one
    ''' caixa, using four queries filtered by the shared cx_id and mo_codmat.
    ''' </summary>
    Sub Buscar_JPOte_RAKE_TOT_PAGO_TORNEIO()

        Dim MySqlCmd As MySqlCommand
        Dim MySqlRdr As MySqlDataReader
        MySqlRdr = Nothing
        MySqlCmd = connection1.CreateCommand

        Dim taxa_torneio As Decimal = Nothing

        Dim taxa_jackpot_coringa As Decimal = Nothing

        Dim garantidos As Decimal = 0.0

        Dim POTE As Decimal = Nothing

        ' Decimal and Integer locals set to Nothing start at 0, so any value a query does not
        ' return counts as zero in the formulas below.
        Dim contador As Integer = Nothing

        Dim mo_taxa_delear_estado As Integer = Nothing

        Dim tr_taxa_dealer As Decimal = Nothing

        Dim POTE_DINHEIRO As Decimal = Nothing

        connection1.Close()
        connection1.Open()
        ' Counts the entries (mo_entrada = 1) and reads the tournament's settings: tr_taxa as a
        ' rake percent, tr_taxa_dealer as a per-entry dealer fee, the guarantee, tr_pote as a pot
        ' percent and tr_pote_dinhero as a fixed pot.
        MySqlCmd.CommandText = "select count(mo_entrada) as tr_entrada," &
            "tr_taxa,tr_time_chip,tr_taxa_dealer, " &
            "tr_garantidos as Garantidos, tr_pote as Pote, tr_pote_dinhero " &
            "from movimento,torneio where mo_cx_id = " & cx_id & " " &
            "And mo_ma_status = 'T' and mo_codmat = tr_id and " &
            "mo_entrada = 1 " &
            " and mo_codmat = " & mo_codmat & " group by mo_entrada "

        Try
            MySqlRdr = MySqlCmd.ExecuteReader

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If MySqlRdr.Read Then
            If Not IsDBNull(MySqlRdr("tr_entrada")) Then contador = CStr(MySqlRdr("tr_entrada"))
            If Not IsDBNull(MySqlRdr("tr_taxa")) Then taxa_torneio = MySqlRdr("tr_taxa")

            If Not IsDBNull(MySqlRdr("tr_taxa_dealer")) Then tr_taxa_dealer = MySqlRdr("tr_taxa_dealer")
            If Not IsDBNull(MySqlRdr("garantidos")) Then garantidos = MySqlRdr("garantidos")
            If Not IsDBNull(MySqlRdr("pote")) Then POTE = MySqlRdr("pote")
            If Not IsDBNull(MySqlRdr("tr_pote_dinhero")) Then POTE_DINHEIRO = MySqlRdr("tr_pote_dinhero")

        End If
        ' Closing the connection also ends the open reader, which the next ExecuteReader on
        ' connection1 requires.
        connection1.Close()


        connection1.Open()

        ' Counts the entries flagged with mo_taxa_delear_estado = 1, i.e. the entries that owe the
        ' dealer fee.
        MySqlCmd.CommandText = "select sum(mo_taxa_delear_estado) as mo_taxa_delear_estado " &
            " from movimento where mo_cx_id = " & cx_id & " and mo_ma_status = 'T' and " &
            "mo_taxa_delear_estado = 1 " &
            " and mo_entrada= 1 " &
            " and mo_codmat = " & mo_codmat & " group by mo_entrada "


        Try
            MySqlRdr = MySqlCmd.ExecuteReader

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If MySqlRdr.Read Then
            If Not IsDBNull(MySqlRdr("mo_taxa_delear_estado")) Then mo_taxa_delear_estado = MySqlRdr("mo_taxa_delear_estado")

        End If
        connection1.Close()


        Dim sum_vendas As Decimal = 0.0

        connection1.Open()
        ' Net sales for the tournament in this caixa: all values less the free (gratuito) part,
        ' over every 'T' movement, not only entries.
        MySqlCmd.CommandText = "select " &
            "cast(sum(mo_valor)-sum(mo_valor_gratuito) as DECIMAL(10,2)) As sum_vendas " &
            "from movimento where mo_cx_id = " & cx_id & " and mo_ma_status = 'T' " &
            "and mo_codmat = " & mo_codmat

        Try
            MySqlRdr = MySqlCmd.ExecuteReader

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If MySqlRdr.Read Then

            If Not IsDBNull(MySqlRdr("sum_vendas")) Then sum_vendas = MySqlRdr("sum_vendas")
        End If
        connection1.Close()

        'Pegar o Total Pago Real
        TOTAL_PAGO = Nothing

        connection1.Open()
        MySqlCmd.CommandText = "select cast(sum(mo_pago) as DECIMAL(10,2)) As TOTAL_PAGO " &
            "from movimento where mo_cx_id = " & cx_id & " and mo_ma_status = 'T' and mo_codmat = @mo_codmat"
        MySqlCmd.Parameters.AddWithValue("@mo_codmat", mo_codmat)

        Try
            MySqlRdr = MySqlCmd.ExecuteReader

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If MySqlRdr.Read Then

            If Not IsDBNull(MySqlRdr("TOTAL_PAGO")) Then TOTAL_PAGO = MySqlRdr("TOTAL_PAGO")
        End If
        connection1.Close()
        ' tr_valor is a shared field, so after this call it holds the last tournament's net sales.
        tr_valor = sum_vendas

        Dim pote_menos_gar_sem_taxa_delear_EstadoS As Decimal = 0.0

        Dim J_pote_S As Decimal = 0.0

        Dim RAKE_S As Decimal = 0.0

        ' With a guarantee, the pot and rake come from net sales, and both are recomputed when the
        ' prize money left would fall short of the guarantee.
        If garantidos > 0 Then

            ' The dealer fee is charged on min(entries, flagged entries), e.g. 20 entries, 15
            ' flagged, fee 10 give 150.
            If contador > mo_taxa_delear_estado Then
                tr_taxa_dealer = mo_taxa_delear_estado * tr_taxa_dealer
            Else
                tr_taxa_dealer = contador * tr_taxa_dealer
            End If

            ' A fixed pot is used only when no pot percent is set; with neither set the pot is 0;
            ' otherwise it is a percent of net sales after the dealer fee. taxa_jackpot_coringa is
            ' 0 throughout this method.
            If POTE < 1 And POTE_DINHEIRO > 0 Then
                J_pote_S = POTE_DINHEIRO
            ElseIf (POTE_DINHEIRO < 1 And POTE < 1) Then
                J_pote_S = System.Math.Round((tr_valor - tr_taxa_dealer) - taxa_jackpot_coringa) * 0

            Else

                ' Math.Round on a Decimal rounds to a whole number (ties to even) before the
                ' percent is applied, e.g. sales 2000, dealer 150, POTE 5 give 1850 * 0.05 = 92.5.
                J_pote_S = System.Math.Round((tr_valor - tr_taxa_dealer) - taxa_jackpot_coringa) * (POTE / 100)
            End If

            RAKE_S = 0
            ' Continuing the example with tr_taxa 10: Round(1850 - 92.5) = 1758, times 0.10 gives
            ' a rake of 175.8.
            RAKE_S = System.Math.Round((tr_valor - tr_taxa_dealer) - J_pote_S) * (taxa_torneio / 100)

            ' A negative rake is clamped to 0 in this branch only.
            If RAKE_S < 0 Then RAKE_S = Nothing

            ' Prize money left after dealer, pot and rake; in the example 1850 - 92.5 - 175.8 =
            ' 1581.7.
            pote_menos_gar_sem_taxa_delear_EstadoS = (tr_valor - tr_taxa_dealer) - J_pote_S - RAKE_S

            ' When the guarantee exceeds what is left, the rake becomes what remains after paying
            ' the guarantee and can go negative, e.g. guarantee 2000 gives 2000 - 2000 - 150 -
            ' 92.5 = -242.5.
            If garantidos > pote_menos_gar_sem_taxa_delear_EstadoS Then
                RAKE_S = (tr_valor - garantidos - tr_taxa_dealer) - J_pote_S

                If POTE < 1 And POTE_DINHEIRO > 0 Then
                    J_pote_S = POTE_DINHEIRO
                ElseIf (POTE_DINHEIRO < 1 And POTE < 1) Then
                    J_pote_S = System.Math.Round(garantidos) * 0

                Else
                    ' The pot is then taken as a percent of the guarantee, e.g. 2000 * 0.05 = 100;
                    ' the rake above was already worked out with the earlier pot of 92.5.
                    J_pote_S = System.Math.Round(garantidos) * (POTE / 100)
                End If

            End If
        Else
            ' Without a guarantee, the dealer fee uses the same min(entries, flagged entries)
            ' rule.
            If contador > mo_taxa_delear_estado Then
                tr_taxa_dealer = mo_taxa_delear_estado * tr_taxa_dealer
            Else
                tr_taxa_dealer = contador * tr_taxa_dealer
            End If

            tr_taxa_dealer = tr_taxa_dealer
            ' When neither pot condition holds, the pot stays 0.
            If POTE < 1 And POTE_DINHEIRO > 0 Then

                J_pote_S = POTE_DINHEIRO
            ElseIf (POTE_DINHEIRO < 1 And POTE > 0) Then
                J_pote_S = System.Math.Round((tr_valor - tr_taxa_dealer) - taxa_jackpot_coringa) * (POTE / 100)
            End If
            ' No clamp in this branch, so a rake from negative net sales stays negative.
            RAKE_S = System.Math.Round(tr_valor - tr_taxa_dealer - J_pote_S) * (taxa_torneio / 100)

            pote_menos_gar_sem_taxa_delear_EstadoS = (tr_valor - RAKE_S - J_pote_S) - tr_taxa_dealer

            ' With no pot settings at all, the pot is forced to 0 after the rake has already been
            ' computed with whatever value it held.
            If POTE < 1 And POTE_DINHEIRO < 1 Then
                J_pote_S = System.Math.Round(pote_menos_gar_sem_taxa_delear_EstadoS) * 0

            End If
        End If

        ' Results go back through shared fields that Relatorio_torneios reads right after the
        ' call.
        J_POTE = J_pote_S
        RAKE = RAKE_S

    End Sub

    ''' <summary>
    ''' Checking the cash report unchecks every other report option, shows the module checkboxes and
    ''' the date range, and brings Panel_Divida_jogadores to the front; unchecking it disables the
    ''' filters and clears their combos.
    ''' </summary>
    Private Sub Chk_caixa_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_caixa.CheckedChanged
        If Chk_caixa.Checked = True Then
            ' Setting Checked on the other boxes raises their own CheckedChanged handlers whenever
            ' the value actually changes.
            ChkHistoricoDeEntrada.Checked = False
            ChkJackPot.Checked = False
            GbxRelatorioPresenca.Visible = False
            ChkCxCAnalitico.Visible = False
            Chk_NaoCompensados.Checked = False

            ChkAssociados.Checked = False
            chk_Vale.Checked = False
            Chk_AcoaSocial.Checked = False
            Panel_Ranking.Visible = False

            ChkTipoPag.Checked = False
            Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = True

            Panel_Divida_jogadores.Visible = False

            Lbl_seleccionado.Text = "CAIXA"

            Cbo_Id_ranking.Enabled = False
            Cbo_Produtos.Enabled = False
            ' Clearing the columns drops any earlier report's layout before Relatorio_Caixa builds
            ' its own five columns.
            DataGridView12.Columns.Clear()
            fr_bar_9.Checked = False
            chkRanking.Checked = False
            fr_ficha_9.Checked = False
            fr_torneio_9.Checked = False
            fr_resumo.Checked = False
            Cbo_torneios.Enabled = False
            Cbo_jogadores.Enabled = False
            Chk_movimentacao.Checked = False
            Chk_divida_jogadores.Checked = False
            Cbo_clientes.Text = Nothing
            Cbo_clientes.Enabled = False
            Txt_Total_Cta.Text = FormatCurrency("0,00")
            fr_dataini.Enabled = True
            fr_datafim.Enabled = True
            ChkCxM.Visible = True
            ChkCxF.Visible = True
            ChkCxT.Visible = True
            ChkCxC.Visible = True
            ChkConsumoJog.Checked = False

            RelatorioSToolStripMenuItem.Visible = True
            ImprimirToolStripMenuItem.Visible = False
            ChkCxTodos.Visible = True
            ' Shown here after being hidden a few lines above, so the panel ends up visible and on
            ' top.
            Panel_Divida_jogadores.BringToFront()
            Panel_Divida_jogadores.Visible = True
        Else
            Cbo_Produtos.Enabled = False
            Cbo_Id_ranking.Enabled = False
            Cbo_Id_ranking.Text = Nothing
            fr_dataini.Enabled = False
            fr_datafim.Enabled = False
            Cbo_torneios.Enabled = False
            Cbo_torneios.Text = Nothing
            Cbo_jogadores.Enabled = False
            Cbo_jogadores.Text = Nothing
            chkRanking.ForeColor = Color.Black

            LblRanking.BackColor = Color.Transparent
            LblTorneio.BackColor = Color.Transparent
            LblJogador.BackColor = Color.Transparent
        End If
    End Sub
    ''' <summary>
    ''' Builds the cash report by reading each caixa in the date range and letting Ler_caixa add
    ''' rows for every checked module, then totals the value column.
    ''' </summary>
    Private Sub Relatorio_Caixa()
        DataGridView12.DataSource = Nothing
        DataGridView12.Enabled = True
        DataGridView12.ReadOnly = True
        DataGridView12.ColumnCount = 5

        DataGridView12.Columns(0).Name = "Nº CAIXA"
        DataGridView12.Columns(0).Width = 250
        DataGridView12.Columns(0).ReadOnly = True


        DataGridView12.Columns(1).Name = "DATA DO CAIXA"
        DataGridView12.Columns(1).Width = 250
        DataGridView12.Columns(1).ReadOnly = True

        DataGridView12.Columns(2).Name = "MÓDULO"
        DataGridView12.Columns(2).Width = 250
        DataGridView12.Columns(2).ReadOnly = True

        DataGridView12.Columns(3).Name = "DESCRIÇÃO"
        DataGridView12.Columns(3).Width = 250
        DataGridView12.Columns(3).ReadOnly = True

        DataGridView12.Columns(4).Name = "VALOR(ES)"
        DataGridView12.Columns(4).Width = 250
        DataGridView12.Columns(4).ReadOnly = True
        ' N2 shows the values with two decimals and group separators in the current culture.
        DataGridView12.Columns(4).DefaultCellStyle.Format = "N2"

        dataini = fr_dataini.Text
        datafim = fr_datafim.Text

        dia_ini = fr_dataini.Value.ToString("dd")
        mes_ini = fr_dataini.Value.ToString("MM")
        ano_ini = fr_dataini.Value.ToString("yyyy")

        dia_fim = fr_datafim.Value.ToString("dd")
        mes_fim = fr_datafim.Value.ToString("MM")
        ano_fim = fr_datafim.Value.ToString("yyyy")

        Dim cmd3 As MySqlCommand
        Dim dr1 As MySqlDataReader
        dr1 = Nothing
        cmd3 = connection.CreateCommand

        connection.Close()
        connection.Open()
        cmd3.CommandText = Nothing
        cmd3.CommandText = "SELECT cx_id,DATE_FORMAT(cx_data,'%d-%m-%Y') as 'Data do caixa' FROM(caixa) where " &
            "cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' and cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' order by cx_id"

        Try
            dr1 = cmd3.ExecuteReader()

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' These shared fields are reset once before the loop, not per caixa.
        fim = Nothing
        Caixa = Nothing
        Descripcao = Nothing
        Valores = Nothing
        Data_caixa = Nothing
        Modulo = Nothing

        While fim = 0

            If dr1.Read Then

                If Not IsDBNull(dr1("cx_id")) Then Caixa = dr1("cx_id")
                If Not IsDBNull(dr1("Data do caixa")) Then Data_caixa = dr1("Data do caixa")

                ' In a single-line If, both statements after Then belong to it, so Ler_caixa runs
                ' once per checked module with Modulo set, up to four times per caixa; with no
                ' module checked, no rows are added.
                If ChkCxM.Checked Then Modulo = "M" : Call Ler_caixa()
                If ChkCxF.Checked Then Modulo = "F" : Call Ler_caixa()
                If ChkCxT.Checked Then Modulo = "T" : Call Ler_caixa()
                If ChkCxC.Checked Then Modulo = "C" : Call Ler_caixa()
            Else
                ' Exit While rather than Exit Sub, so the total below still runs when the last
                ' caixa has been read.
                Exit While
            End If

        End While
        ' Receives the name of the value column so it can total the rows the Ler_caixa calls
        ' added.
        Call Totalizador("VALOR(ES)")
    End Sub

End Class
