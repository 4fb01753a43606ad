' Drives part of a report form. A master checkbox toggles four cash-type checkboxes. A chain of
' combo boxes loads rankings, then the tournaments or linked rankings of the chosen ranking, then
' the players with entry movements in them, and each choice is parsed out of the combo text to
' narrow the next query. Selecting the associates report resets the other report options and shows
' its panels. A products report fills a grid with purchase and sale rows for a date range and
' totals payments and discounts. Every query uses the shared MetodoConexao.connection, closed and
' reopened before use, and form-level fields carry values between these methods and helper subs.
Imports MySql.Data.MySqlClient


Partial Public Class FrmRelatorios
    Inherits Form

    ''' <summary>
    ''' Sets all four cash-type boxes to match the master box, so unchecking it clears boxes that
    ''' were ticked one by one.
    ''' </summary>
    Private Sub ChkCxTodos_CheckedChanged(sender As Object, e As EventArgs) Handles ChkCxTodos.CheckedChanged
        If (ChkCxTodos.Checked) Then
            ChkCxM.Checked = True
            ChkCxF.Checked = True
            ChkCxT.Checked = True
            ChkCxC.Checked = True
        Else
            ChkCxM.Checked = False
            ChkCxF.Checked = False
            ChkCxT.Checked = False
            ChkCxC.Checked = False

        End If
    End Sub
#Region "Combobox Ranking"
    ''' <summary>
    ''' Fills Cbo_Id_ranking with "name - id" entries, which Ler_torneios_ranking and
    ''' Ler_Jogadore_tr_rk later split on '-' to recover the id. If the load fails, a message is
    ''' shown and the tournament and player combos stay as they were.
    ''' </summary>
    Private Sub Ler_id_ranking()

        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim reader23 As MySqlDataReader
        Dim str_sql2 As String = Nothing
        Try
            ' Closing and reopening the shared connection drops any reader an earlier query left
            ' open, since a MySQL connection serves one open reader at a time.
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()

            str_sql2 = "SELECT concat(rk_nome,' - ',rk_id) as ranking FROM ranking ORDER BY rk_nome"
            ' The value 1 is CommandType.Text, so CommandText runs as plain SQL.
            cmd.CommandType = 1
            cmd.CommandText = str_sql2
            Dim d3 As DataTable
            d3 = New DataTable
            ' DataTable.Load reads the whole result, and the combo binds to its DefaultView; Text
            ' is then cleared so no ranking appears chosen.
            d3.Load(cmd.ExecuteReader)
            With Cbo_Id_ranking
                .DisplayMember = "ranking"
                .DataSource = d3.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = Nothing
            End With
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Both boxes are enabled only when the ranking load succeeded inside the Try.
        Cbo_torneios.Enabled = True
        Cbo_jogadores.Enabled = True
    End Sub
#End Region

    ''' <summary>
    ''' When checked, clears the other report choices, hides the ranking panel and cash-type boxes,
    ''' loads the client list and enables the client combo and date fields. Cbo_clientes is disabled
    ''' and then enabled again further down, so it ends enabled. When unchecked, only the ranking,
    ''' tournament, player and date controls are disabled and cleared; the boxes hidden on checking
    ''' stay hidden.
    ''' </summary>
    Private Sub ChkAssociados_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAssociados.CheckedChanged
        If (ChkAssociados.Checked) Then
            ChkHistoricoDeEntrada.Checked = False
            ChkJackPot.Checked = False
            GbxRelatorioPresenca.Visible = False
            ChkCxCAnalitico.Visible = False
            Chk_NaoCompensados.Checked = False
            Chk_movimentacao.Checked = False
            Chk_AcoaSocial.Checked = False
            chk_Vale.Checked = False
            Panel_Ranking.Visible = False
            ChkTipoPag.Checked = False
            Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = True
            Panel_Divida_jogadores.Visible = True
            Lbl_seleccionado.Text = "ASSOCIADOS"
            Busca_cliente_todos()
            Cbo_Id_ranking.Enabled = False
            Cbo_Produtos.Enabled = False
            DataGridView12.Columns.Clear()
            fr_bar_9.Checked = False
            chkRanking.Checked = False
            fr_ficha_9.Checked = False
            fr_torneio_9.Checked = False

            fr_resumo.Checked = False
            Cbo_torneios.Enabled = False
            Cbo_jogadores.Enabled = False
            Chk_divida_jogadores.Checked = False
            Chk_caixa.Checked = False
            Cbo_clientes.Text = Nothing
            Cbo_clientes.Enabled = False
            ChkCxM.Visible = False
            ChkCxF.Visible = False
            ChkCxT.Visible = False
            ChkCxC.Visible = False
            ChkConsumoJog.Checked = False
            ChkCxTodos.Visible = False
            Txt_Total_Cta.Text = FormatCurrency("0,00")
            Cbo_clientes.Enabled = True
            fr_dataini.Enabled = True
            fr_datafim.Enabled = True
            RelatorioSToolStripMenuItem.Visible = True
            ImprimirToolStripMenuItem.Visible = False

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
#Region "Combobox torneios"
    ''' <summary>
    ''' Exits silently when no ranking is typed. Otherwise it looks up rk_geral for the ranking id.
    ''' When rk_geral is 0, Cbo_torneios gets the tournaments of that ranking. When it is nonzero,
    ''' the ranking is a general one, and Cbo_torneios gets the rankings linked to it through
    ''' ranking_ranking that are not general themselves.
    ''' </summary>
    Private Sub Ler_torneios_ranking()

        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim rd As MySqlDataReader = Nothing
        Dim str_sql As String = Nothing
        If Trim(Cbo_Id_ranking.Text) = Nothing Then
            Exit Sub
        End If
        Try

            ' The text has the form "name - id". For "Liga A - 12" the split gives "Liga A " and "
            ' 12", and the last piece, the id, is trimmed when it is bound. Text with no '-' makes
            ' ranking(1) throw, and the method exits with Cbo_torneios unchanged.
            Dim ranking As String() = Cbo_Id_ranking.Text.Split("-") ' Dividindo o valor em dois
            ' A ranking name with its own '-' still works because the last piece is taken:
            ' "Liga-Sul - 7" splits into three pieces, and index 2 gives " 7".
            id_ranking = ranking(Math.Max(ranking.Length - 1, 1))
        Catch
            Exit Sub
        End Try
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        ' Reset first, so an id with no matching row falls through to the plain tournament query.
        torneio_geral = 0
        ' The parameter stays on cmd and is reused by the list query below, since both SQL texts
        ' refer to @rk_id.
        cmd.Parameters.AddWithValue("@rk_id", Trim(id_ranking))
        cmd.CommandText = "SELECT rk_geral from ranking where rk_id = @rk_id"
        rd = cmd.ExecuteReader
        If rd.Read Then
            torneio_geral = CStr(rd("rk_geral"))
        End If
        ' The reader from the rk_geral lookup is never closed itself; closing the connection
        ' releases it before the next ExecuteReader.
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        If torneio_geral = 0 Then
            ' The date uses '/' rather than '-', so the last '-' in each entry is the one before
            ' tr_id, which Ler_Jogadore_tr_rk later picks out with Split("-").
            str_sql = "SELECT concat(tr_nome,'   ',DATE_FORMAT(tr_data,'%d/%m/%Y'),'  -  ',tr_id) as nome from torneio_ranking left join torneio on tr_id = trk_tr_id where  trk_rk_id = @rk_id ORDER BY tr_nome desc"
        Else
            ' Entries here are "name   id" with no '-' separator.
            str_sql = "SELECT concat(rk_nome,'   ',ranking_ranking.rk_id) as nome from ranking_ranking,ranking where trk_rk_id = @rk_id And ranking.rk_id=ranking_ranking.rk_id And rk_geral=0 ORDER BY ranking.rk_id,ranking.rk_nome desc"
        End If

        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        Dim i As Integer = 0
        Dim torneio As Integer
        torneio = 0
        Dim t As String
        t = Nothing

        cmd.CommandType = 1
        cmd.CommandText = str_sql
        Dim d3 As DataTable
        d3 = New DataTable
        d3.Load(cmd.ExecuteReader)
        Try
            With Cbo_torneios
                .DisplayMember = "nome"
                .DataSource = d3.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = Nothing
            End With
        Catch ex As Exception

        End Try
        cmd.Dispose()
        cmd = Nothing
        Cbo_torneios.Text = Nothing
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on Validated, so the player list reloads when focus leaves the
    ''' tournament combo, not on each keystroke. The player combo is enabled only in ranking mode.
    ''' </summary>
    Private Sub Cbo_torneios_TextChanged(sender As Object, e As EventArgs) Handles Cbo_torneios.Validated
        Ler_Jogadore_tr_rk()
        If chkRanking.Checked = True Then Cbo_jogadores.Enabled = True
    End Sub

#End Region

#Region "Combobox Jogador"
    ''' <summary>
    ''' Fills Cbo_jogadores with "name  - cpf" entries for clients whose movement rows on the
    ''' ranking's tournaments have mo_entrada = 1. Rows are grouped by cl_nome, and ft_valor falls
    ''' back to 9999 where the client has no fichas_torneio row for the card.
    ''' </summary>
    Private Sub Ler_Jogadore_tr_rk()

        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim str_sql As String = Nothing
        ' Exits when there is no ranking, or when no tournament is typed and chkRanking is
        ' unchecked. With chkRanking checked, an empty tournament passes and can reach the
        ' all-tournaments query.
        If (Trim(Cbo_Id_ranking.Text) = Nothing) Or ((Trim(Cbo_torneios.Text) = Nothing) And chkRanking.Checked = False) Then Exit Sub
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        Dim ranking As String() = Cbo_Id_ranking.Text.Split("-") ' Dividindo o valor em dois
        ' In ranking mode with no tournament chosen, players from every tournament of the ranking
        ' are listed. Otherwise the list is limited to the tournament id taken after the last '-'.
        If Cbo_Id_ranking.Enabled = True And Cbo_torneios.Enabled = True And Cbo_torneios.Text = "" Then
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()


            str_sql = "SELECT  torneio.`tr_id` AS trk_tr_id, IFNULL(fichas_torneio.`ft_valor`,9999) AS ft_valor, concat(cl_nome,'  - ',cl_cpf)as Jogador  FROM `torneio_ranking` torneio_ranking INNER JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id` INNER JOIN `torneio` torneio ON torneio_ranking.`trk_tr_id` = torneio.`tr_id` LEFT OUTER JOIN `movimento` movimento ON torneio.`tr_id` = movimento.`mo_codmat` LEFT OUTER JOIN `fichas_torneio` fichas_torneio ON torneio.`tr_id` = fichas_torneio.`ft_torneio_id` AND fichas_torneio.`ft_cartao` = movimento.`mo_cartao` INNER JOIN `cliente` cliente ON movimento.`mo_cpf` = cliente.`cl_cpf` WHERE trk_rk_id=@rk_id AND   movimento.`mo_entrada` = 1  group by cl_nome order by cl_nome"

        Else
            ' This branch needs a tournament. It is reached, for example, when Cbo_torneios is
            ' disabled, and then empty text ends the method.
            If Trim(Cbo_torneios.Text) = Nothing Then Exit Sub
            Dim Torneios As String() = Cbo_torneios.Text.Split("-") ' Dividindo o valor em torneio
            str_sql = "SELECT  torneio.`tr_id` AS trk_tr_id, IFNULL(fichas_torneio.`ft_valor`,9999) AS ft_valor, concat(cl_nome,'  - ',cl_cpf) as Jogador  FROM `torneio_ranking` torneio_ranking INNER JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id` INNER JOIN `torneio` torneio ON torneio_ranking.`trk_tr_id` = torneio.`tr_id` LEFT OUTER JOIN `movimento` movimento ON torneio.`tr_id` = movimento.`mo_codmat` LEFT OUTER JOIN `fichas_torneio` fichas_torneio ON torneio.`tr_id` = fichas_torneio.`ft_torneio_id` AND fichas_torneio.`ft_cartao` = movimento.`mo_cartao` INNER JOIN `cliente` cliente ON movimento.`mo_cpf` = cliente.`cl_cpf` WHERE trk_rk_id=@rk_id AND   movimento.`mo_entrada` = 1 AND trk_tr_id=@tr_id  group by cl_nome order by cl_nome"
            ' Takes the id after the last '-': "Torneio X   dd/mm/yyyy  -  31" gives "  31",
            ' trimmed to "31".
            cmd.Parameters.AddWithValue("@tr_id", Trim(Torneios(Math.Max(Torneios.Length - 1, 1))))

        End If
        ' Same last-piece rule as in Ler_torneios_ranking, applied to the ranking text for both
        ' queries.
        cmd.Parameters.AddWithValue("@rk_id", Trim(ranking(Math.Max(ranking.Length - 1, 1))))

        cmd.CommandType = 1
        cmd.CommandText = str_sql

        Dim d7 As DataTable
        d7 = New DataTable
        d7.Load(cmd.ExecuteReader)

        Dim y(500) As String

        With Cbo_jogadores
            .DisplayMember = "Jogador"
            .DataSource = d7.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteSource = AutoCompleteSource.ListItems
            .Text = Nothing
        End With
        cmd.Dispose()
        cmd = Nothing
        ' The connection is left closed here; later callers reopen it through their own Close/Open
        ' pair.
        MetodoConexao.connection.Close()
        Cbo_jogadores.Text = Nothing
    End Sub

#End Region

    ''' <summary>
    ''' Shared by four fields. Enter moves focus forward and Escape moves it back by sending Tab or
    ''' Shift+Tab. SuppressKeyPress keeps the key itself from reaching the control.
    ''' </summary>
    Private Sub Fr_dataini_KeyDown(sender As Object, e As KeyEventArgs) Handles fr_total_pag_9.KeyDown, fr_total_ger_9.KeyDown, fr_datafim.KeyDown, fr_dataini.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Leaving the end date puts focus on the confirm button.
    ''' </summary>
    Private Sub Fr_datafim_Leave(sender As Object, e As EventArgs) Handles fr_datafim.Leave
        Bt_confirma_9.Focus()
    End Sub
    ''' <summary>
    ''' Builds a seven-column grid. It adds "Compra" rows from controle_estoque_itens and "Venda"
    ''' rows from movimento joined to caixa within the date range, optionally for one product chosen
    ''' in Cbo_Produtos. It then sums paid amounts and discounts of movements with mo_codmat = 0 and
    ''' status 'M', fills the total boxes and sorts the rows by the Data column.
    ''' </summary>
    Sub Relatorio_Produtos_entrada_e_saida()
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        ' tipog is pasted into "mo_ma_status in (...)". When checked it becomes in ('M').
        ' Otherwise it is in (NULL), which matches no row in SQL, so the sales section then adds
        ' nothing.
        tipog = "NULL"
        If Chk_movimentacao.Checked = True Then
            tipog = "'M'"
        End If
        dce_codmat = Nothing
        ce_Data = Nothing
        ce_doc_id = Nothing
        fr_total_ger_9.Text = "0"
        fr_total_pag_9.Text = "0"
        Txt_tot_compra.Text = "0"
        Txt_tot_jackpot.Text = "0"
        Txt_Total_Desconto.Text = "0"


        ' Each total box is set to "0" and then formatted, so the boxes show a currency zero until
        ' the queries overwrite them.
        fr_total_ger_9.Text = FormatCurrency(fr_total_ger_9.Text)
        fr_total_pag_9.Text = FormatCurrency(fr_total_pag_9.Text)
        Txt_tot_compra.Text = FormatCurrency(Txt_tot_compra.Text)
        Txt_tot_jackpot.Text = FormatCurrency(Txt_tot_jackpot.Text)
        Txt_Total_Desconto.Text = FormatCurrency(Txt_Total_Desconto.Text)

        Dim Produto As String = Nothing
        Dim doc As String = Nothing
        Dim Tipo As String = Nothing
        Dim Data As String = Nothing
        Dim Quantidade As Integer = 0
        Dim Quant As Integer = 0
        Dim vl_unit As Decimal = 0.0
        Dim vl_unit_print As Decimal = 0.0
        Dim vl_total As Decimal = 0.0
        Dim vl_total_print As Decimal = 0.0

        DataGridView12.DataSource = Nothing
        DataGridView12.Enabled = True
        DataGridView12.ReadOnly = True
        ' The grid is unbound here. The seven columns must stay in the same order as the seven
        ' values passed to Rows.Add in both loops.
        DataGridView12.ColumnCount = 7

        DataGridView12.Columns(0).Name = "Produtos"
        DataGridView12.Columns(0).Width = 250
        DataGridView12.Columns(0).ReadOnly = True
        DataGridView12.Columns(1).Name = "Documento"
        DataGridView12.Columns(1).Width = 250
        DataGridView12.Columns(1).ReadOnly = True
        DataGridView12.Columns(2).Name = "Tipo"
        DataGridView12.Columns(2).Width = 250
        DataGridView12.Columns(2).ReadOnly = True
        DataGridView12.Columns(3).Name = "Data"
        DataGridView12.Columns(3).Width = 250
        DataGridView12.Columns(3).ReadOnly = True
        DataGridView12.Columns(4).Name = "Quantidade"
        DataGridView12.Columns(4).Width = 250
        DataGridView12.Columns(4).ReadOnly = True
        DataGridView12.Columns(5).Name = "Valor Unit."
        DataGridView12.Columns(5).Width = 250
        DataGridView12.Columns(5).ReadOnly = True
        DataGridView12.Columns(6).Name = "Valor Total"
        DataGridView12.Columns(6).Width = 250
        DataGridView12.Columns(6).ReadOnly = True

        dataini = Nothing
        datafim = Nothing
        dataini = fr_dataini.Text
        datafim = fr_datafim.Text
        ' Expects the date text laid out as DD/MM/YYYY, at least ten characters long. Day, month
        ' and year are cut out by position and rejoined as YYYY-MM-DD for MySQL.
        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)
        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)
        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim rd As MySqlDataReader = Nothing
        Dim soma_compra As Decimal = 0
        Dim fim As Integer = 0
        Dim total As Decimal = 0
        Dim str_sql As String = Nothing
        ' Both date parameters stay on cmd and serve all four queries of this method.
        cmd.Parameters.AddWithValue("@data_ini", ano_ini & "-" & mes_ini & "-" & dia_ini)
        cmd.Parameters.AddWithValue("@data_fim", ano_fim & "-" & mes_fim & "-" & dia_fim)

        Try
            ' The product code is the piece after the first '-'. Text without '-' throws on
            ' produtos(1), and the method exits with column headers but no rows.
            If Trim(Cbo_Produtos.Text) <> Nothing Then
                Dim produtos As String() = Cbo_Produtos.Text.Split("-")
                str_sql = " and dce_codmat = @dce_codmat"
                cmd.Parameters.AddWithValue("@dce_codmat", Trim(produtos(1)))
            End If
        Catch ex As Exception

            Exit Sub
        End Try

        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        cmd.CommandText = ""

        ' Stock-item rows in the range, optionally for one product, ordered by document.
        cmd.CommandText = "SELECT * FROM controle_estoque_itens " &
                          " Where dce_Data >= @data_ini And dce_Data <= @data_fim" & str_sql & " ORDER BY dce_documento"
        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        fim = 0
        Dim i As Integer = 0
        Dim num As Integer = 0
        Dim grand_total_vl_compra As Decimal = 0
        Dim grand_total_vl_jackpot As Decimal = 0
        Dim grand_quantidade As Integer = 0

        ' fim never changes. The loop ends only through Exit While, when Read returns False or fails.
        While fim = 0
            Try
                i = i + 1
                If rd.Read Then
                    total = 0
                    ' dce_codmat is set before Dce_codmat_sub runs, and the name shown is read
                    ' from dce_nome_cod afterwards. When dce_codmat is null, Produto keeps the
                    ' previous row's name.
                    If IsDBNull(rd("dce_codmat")) = False Then
                        Produto = CStr(CInt(rd("dce_codmat")))
                        dce_codmat = CInt(Produto)


                        Dce_codmat_sub()

                        Produto = dce_nome_cod
                    End If
                    ' Rows whose product resolves to an empty name add nothing to the grid or the
                    ' totals.
                    If Produto <> "" Then
                        If IsDBNull(rd("dce_documento")) = False Then
                            doc = CStr(rd("dce_documento"))
                            ce_doc_id = doc
                        End If
                        Tipo = "Compra"

                        ' ce_doc_id is set from this row's document before Ce_data_sub runs, and
                        ' ce_Data then becomes the date shown.
                        Ce_data_sub()
                        Data = ce_Data

                        If IsDBNull(rd("dce_quantidade")) = False Then Quantidade = rd("dce_quantidade")
                        Dim valor_unit As Decimal = 0
                        Dim impost As Decimal = 0
                        If IsDBNull(rd("dce_valor_unit")) = False Then valor_unit = rd("dce_valor_unit")
                        If IsDBNull(rd("dce_imposto")) = False Then impost = rd("dce_imposto")
                        Quant = Quantidade
                        vl_unit = valor_unit
                        ' Line total is quantity times unit price plus tax: 3 × 2.50 + 0.75 =
                        ' 8.25.
                        vl_total = (Quantidade * (valor_unit)) + impost

                        With DataGridView12.Rows
                            .Add(Produto, doc, Tipo, Data, Quantidade, vl_unit, vl_total)
                            .ToString()
                        End With
                        num = 1
                        grand_total_vl_compra = grand_total_vl_compra + vl_total
                        ' vl_total_print stays 0 in this loop, so the jackpot sum gains nothing
                        ' from purchases.
                        grand_total_vl_jackpot = grand_total_vl_jackpot + vl_total_print
                    End If
                Else
                    Exit While
                End If
            Catch ex As MySqlException 'pega as exceções.
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit While
            Finally
            End Try
        End While
        Txt_tot_compra.Text = grand_total_vl_compra
        Txt_tot_jackpot.Text = grand_total_vl_jackpot

        'Relatório das vendas
        Dim Consumo As Decimal = 0.0
        Dim sb_total_pag As Decimal = 0
        Dim cliente_temp As String = Nothing
        Try
            ' Applies the same product filter to sales. With no product chosen, "mo_codmat =
            ' mo_codmat" keeps the WHERE clause well-formed and passes every non-null code.
            ' dce_codmat is set here for the name lookup in the loop.
            If Trim(Cbo_Produtos.Text) <> Nothing Then
                Dim produtos As String() = Cbo_Produtos.Text.Split("-")
                str_sql = Nothing
                str_sql = "mo_codmat = @mo_codmat"
                cmd.Parameters.AddWithValue("@mo_codmat", Trim(produtos(1)))
                dce_codmat = CInt(Trim(produtos(1)))
            Else
                str_sql = "mo_codmat = mo_codmat"
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        cmd.CommandText = Nothing

        ' Sums quantity per product and cash session (mo_cx_id). Data, Valor_venda and mo_id are
        ' not aggregated, so each comes from one row of the group. cliente_temp is Nothing, so
        ' nothing is appended.
        cmd.CommandText = "SELECT mo_codmat as Produto,DATE_FORMAT(mo_data,'%d-%m-%Y') as Data, cast(sum(mo_quantidade) as DECIMAL(10,0)) as Quantidade,mo_valor as Valor_venda, mo_id" &
        " FROM(movimento,caixa) where " & str_sql & " and mo_ma_status in (" & tipog & ") and cx_data >= @data_ini and cx_data <= @data_fim and mo_codmat > 0 and mo_cx_id = cx_id" & cliente_temp & " group by mo_codmat,mo_cx_id"

        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Produto = Nothing
        doc = Nothing
        Tipo = Nothing
        Data = Nothing
        Quantidade = 0
        Quant = 0
        vl_unit = 0.0
        vl_unit_print = 0.0
        vl_total = 0.0
        vl_total_print = 0.0

        fim = 0
        i = 0
        grand_total_vl_compra = 0
        grand_total_vl_jackpot = 0
        Dim grand_quant As Integer = 0
        Dim total_pago As Decimal = 0
        Dim total_desconto As Decimal = 0
        While fim = 0
            Try
                i = i + 1
                If rd.Read Then
                    ' With a product chosen, dce_codmat already holds its code from the filter
                    ' step, so the row's Produto column is not read.
                    If Trim(Cbo_Produtos.Text) <> Nothing Then
                        Produto = Nothing
                        Nomecodmat_sub()
                        Produto = dce_nome_cod
                    Else
                        If IsDBNull(rd("Produto")) = False Then Produto = CStr(rd("Produto"))
                        dce_codmat = CInt(Produto)
                        Nomecodmat_sub()
                        Produto = dce_nome_cod

                    End If

                    If IsDBNull(rd("mo_id")) = False Then doc = CStr(rd("mo_id"))
                    Tipo = "Venda"


                    If IsDBNull(rd("Data")) = False Then Data = CStr(rd("Data"))
                    If IsDBNull(rd("Quantidade")) = False Then Quantidade = CStr(rd("Quantidade"))
                    If IsDBNull(rd("Valor_venda")) = False Then vl_unit = CDec(rd("Valor_venda"))

                    ' Sale total is summed quantity times sale price: 4 × 3.00 = 12.00. It is
                    ' added to grand_total_vl_jackpot, which becomes the general total at the end.
                    vl_total = Quantidade * vl_unit
                    With DataGridView12.Rows
                        .Add(Produto, doc, Tipo, Data, Quantidade, vl_unit, vl_total)
                        .ToString()

                    End With
                    grand_total_vl_jackpot = grand_total_vl_jackpot + vl_total
                Else
                    Exit While
                End If
            Catch ex As MySqlException 'pega as exceções.
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit While
            Finally
            End Try
        End While
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        cmd.CommandText = Nothing

        ' Payment rows (mo_codmat = 0, status 'M') are summed per cash session, and the loop below
        ' adds the group sums. The product filter does not apply here.
        cmd.CommandText = "select sum(mo_pago) as Pago" &
                          " FROM(movimento,caixa) where mo_codmat=0  and mo_ma_status='M' and cx_data >= @data_ini and cx_data <= @data_fim and mo_cx_id = cx_id" & cliente_temp & " group by mo_codmat,mo_cx_id"
        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        While rd.Read
            If IsDBNull(rd("Pago")) = False Then total_pago = total_pago + rd("Pago")
        End While
        With fr_total_pag_9
            ' With a product chosen, the box keeps the formatted zero set at the start and its
            ' visibility is not changed.
            If Trim(Cbo_Produtos.Text) = Nothing Then .Text = total_pago
            If Trim(Cbo_Produtos.Text) = Nothing Then .Visible = True
        End With


        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        cmd.CommandText = Nothing

        ' Discounts are summed the same way as payments and shown whether or not a product is
        ' chosen.
        cmd.CommandText = "Select sum(mo_desc) As total_desconto" &
                          " FROM(movimento,caixa) where mo_codmat=0  And mo_ma_status='M' and cx_data >= @data_ini and cx_data <= @data_fim and mo_cx_id = cx_id" & cliente_temp & " group by mo_codmat,mo_cx_id"
        Try
            rd = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        While rd.Read
            If IsDBNull(rd("total_desconto")) = False Then total_desconto = total_desconto + rd("total_desconto")
        End While
        With Txt_Total_Desconto
            .Text = total_desconto
        End With


        ' fr_total_ger_9 is written after Total_geral returns, so its final value is the sales
        ' total from the second loop.
        Total_geral()
        With fr_total_ger_9
            .Text = grand_total_vl_jackpot
        End With
        DataGridView12.ReadOnly = True
        ' Purchase and sale rows end up ordered by the Data column. Sale dates are text in
        ' dd-mm-yyyy form, so they are compared as that text.
        DataGridView12.Sort(DataGridView12.Columns(3), System.ComponentModel.ListSortDirection.Ascending)
        cmd.Dispose()
        cmd = Nothing
        MetodoConexao.connection.Close()
    End Sub


End Class
