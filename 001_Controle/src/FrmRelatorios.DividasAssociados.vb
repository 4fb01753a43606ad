' Builds two client reports for the form and the checkbox handlers that set them up. The debt
' report reads the date range from fr_dataini and fr_datafim and builds one SQL text from the
' checked modules: bar ('M'), chips ('F') and tournament ('T'), joined with UNION. It leaves that
' text in the shared Sql field, and Ver_caixa_aberto_cliente runs it and writes a grid row for
' each positive balance, plus a salmon "TOTAL" row per client. The associate report lists paying
' associates and adds their later closing rows from a second query. Both reports may narrow the
' results to the one CPF picked in Cbo_clientes, whose entries Busca_cliente_todos loads.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing

Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the five debt columns, fills the shared date and Sql fields, and hands off to
    ''' Ver_caixa_aberto_cliente, so that method must only run after this one has filled them.
    ''' </summary>
    Private Sub RelatoriosDividasJogadores()
        DataGridView12.DataSource = Nothing
        DataGridView12.Enabled = True
        DataGridView12.ReadOnly = True
        ' Setting ColumnCount builds unbound text columns, which lets the reader loop add rows
        ' with Rows.Add in the column order NOME, DATA, MÓDULO, ITENS, VALOR.
        DataGridView12.ColumnCount = 5

        DataGridView12.Columns(0).Name = "NOME"
        DataGridView12.Columns(0).Width = 250
        DataGridView12.Columns(0).ReadOnly = True


        DataGridView12.Columns(1).Name = "DATA"
        DataGridView12.Columns(1).Width = 250
        DataGridView12.Columns(1).ReadOnly = True

        DataGridView12.Columns(2).Name = "MÓDULO"
        DataGridView12.Columns(2).Width = 250
        DataGridView12.Columns(2).ReadOnly = True

        DataGridView12.Columns(3).Name = "ITENS"
        DataGridView12.Columns(3).Width = 250
        DataGridView12.Columns(3).ReadOnly = True
        ' ITENS is filled only by the detailed queries, so the column is hidden for the
        ' totals-only report.
        If ChkCxCAnalitico.Checked = True Then
            DataGridView12.Columns(3).Visible = True
        Else
            DataGridView12.Columns(3).Visible = False
        End If

        DataGridView12.Columns(4).Name = "VALOR"
        DataGridView12.Columns(4).Width = 250
        DataGridView12.Columns(4).ReadOnly = True
        DataGridView12.Columns(4).DefaultCellStyle.Format = "N2"

        ' The date boxes are read by fixed positions in the form dd/mm/yyyy: characters 0-1 are
        ' the day, 3-4 the month and 6-9 the year. They are later joined as yyyy-mm-dd for the
        ' query, so "dd/mm/yyyy" becomes "yyyy-mm-dd". Text shorter than ten characters makes
        ' Substring throw.
        dataini = fr_dataini.Text
        datafim = fr_datafim.Text
        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)
        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)
        ' Resets the running grand total that Ver_caixa_aberto_cliente adds each balance to.
        Txt_Total_Cta.Text = "0,00"
        'Jogadores
        Dim Filtro_cpf As String = Nothing
        ' Combo entries are "name nickname  - cpf" (see Busca_cliente_todos), so element 1 of the
        ' split is the CPF; typed text without that separator asks the user to check the name. The
        ' @cpf value itself is bound in Ver_caixa_aberto_cliente, which splits the combo again.
        If Trim(Cbo_clientes.Text) <> Nothing Then
            Dim direita As String = Nothing
            Try
                ' Index 1 exists only when the separator appears in the text, so free text typed
                ' in the combo throws here and the report stops before any query runs.
                direita = Split(Cbo_clientes.Text, "  - ")(1)
            Catch ex As Exception
                MsgBox("Favor verificar o nome na lista.")
                Exit Sub
            End Try
            ' Filtro_cpf is placed right after WHERE in every branch below, so each SELECT of the
            ' UNION gets the same CPF condition and its trailing AND joins the fixed conditions.
            Filtro_cpf = "cl_cpf=@cpf AND "
        End If


        'Filtra a consulta das contas a pagar por modulo
        Sql = Nothing
        'BAR
        If ChkCxM.Checked = True Then
            ' Each module branch puts its single status code in tipo_rel before building its
            ' SELECT. The value lands in the SQL text as IN ('M'), IN ('F') or IN ('T').
            tipo_rel = "'M'"
            'imprime para todos os caixas de todos os modulos ou apenas do selecionado
            If ChkCxCAnalitico.Checked = True Then
                'imprime o relatório de todos os itens
                Sql = "SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo, " &
                      "ma_nome as Itens , " &
                      "cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, " &
                      "cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, " &
                      "sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, " &
                      "cl_nome as Cliente,mo_id,mo_ma_status,  mo_status as A_F " &
                      "FROM(movimento, Caixa, cliente, material) where " & Filtro_cpf & " mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_ma_status in (" & tipo_rel & ") and mo_status <> 'F' and cx_data >= @dataini and cx_data <= @datafim " &
                      "and ma_codmat=mo_codmat and ma_status=mo_ma_status group by mo_cpf,mo_ma_status,mo_cx_id,mo_codmat "
            Else
                'Imprime o relatório só de totais
                Sql = "SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo, " &
                      "cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, " &
                      "cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, " &
                      "sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, " &
                      "cl_nome as Cliente, mo_status as A_F " &
                      "FROM(movimento, Caixa, cliente) where " & Filtro_cpf & " mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_ma_status in (" & tipo_rel & ") and mo_status <> 'F' and cx_data >= @dataini and cx_data <= @datafim " &
                      "group by mo_cpf,mo_ma_status,mo_cx_id "

            End If
        End If
        'FICHA
        If ChkCxF.Checked = True Then
            ' The UNION is prefixed only when an earlier module already wrote SQL. With bar and
            ' chips both checked, the text becomes "SELECT …'M'… UNION SELECT …'F'…". Both parts
            ' come from the same ChkCxCAnalitico branch, so their column lists line up.
            tipo_rel = "'F'"
            'imprime para todos os caixas de todos os modulos ou apenas do selecionado
            If Trim(Sql) <> Nothing Then Sql = Sql & " UNION "
            ' The detailed chips query shows the item name with the purchase type in parentheses
            ' when mo_tipo_compra is not blank. Grouping down to mo_id gives one row per movement.
            If ChkCxCAnalitico.Checked = True Then
                'imprime o relatório de todos os itens
                Sql = Sql & " SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo, " &
                      "IF(TRIM(mo_tipo_compra)<> '', CONCAT(ma_nome ,' (',mo_tipo_compra,')'),ma_nome) as Itens , " &
                      "cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, " &
                      "cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, " &
                      "sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, " &
                      "cl_nome as Cliente,mo_id,mo_ma_status,  mo_status as A_F " &
                      "FROM(movimento, Caixa, cliente, material) where " & Filtro_cpf & " mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_ma_status in (" & tipo_rel & ") and mo_status <> 'F' and cx_data >= @dataini and cx_data <= @datafim " &
                      "and ma_codmat=mo_codmat  and ma_status=mo_ma_status  group by mo_cpf,mo_ma_status,mo_cx_id,mo_codmat,mo_tipo_compra,mo_id "
            Else
                'Imprime o relatório só de totais
                Sql = Sql & " SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo, " &
                      "cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, " &
                      "cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, " &
                      "sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, " &
                      "cl_nome as Cliente, mo_status as A_F " &
                      "FROM(movimento, Caixa, cliente) where " & Filtro_cpf & " mo_cx_id = cx_id and mo_cpf = cl_cpf  and mo_ma_status in (" & tipo_rel & ") and mo_status <> 'F' and cx_data >= @dataini and cx_data <= @datafim " &
                      "group by mo_cpf,mo_ma_status,mo_cx_id  "

            End If
        End If
        'TORNEIO
        If ChkCxT.Checked = True Then
            ' The tournament totals subtract mo_valor_gratuito from the amount owed. The detailed
            ' query subtracts it once from the group sum, and the totals query subtracts it inside
            ' the sum for every movement. The detailed query also joins torneio on tr_id =
            ' mo_codmat.
            tipo_rel = "'T'"
            'imprime para todos os caixas de todos os modulos ou apenas do selecionado
            If Trim(Sql) <> Nothing Then Sql = Sql & " UNION "
            If ChkCxCAnalitico.Checked = True Then
                'imprime o relatório de todos os itens

                Sql = Sql & " SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo, " &
                      "IF(TRIM(mo_tipo_compra)<> '', CONCAT(ma_nome ,' (',mo_tipo_compra,')'),ma_nome) as Itens , " &
                      "cast(sum(mo_quantidade*mo_valor)-mo_valor_gratuito as decimal(10,2)) as Total, " &
                      "cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, " &
                      "sum((mo_quantidade*mo_valor)-mo_valor_gratuito - mo_pago - mo_devolvidas) as Saldo, " &
                      "cl_nome as Cliente,mo_id, mo_ma_status,  mo_status as A_F " &
                      "FROM(movimento, Caixa, cliente, material,torneio) where " & Filtro_cpf & " mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_ma_status in (" & tipo_rel & ") and mo_status <> 'F' and cx_data >= @dataini and cx_data <= @datafim " &
                      "and ma_codmat=mo_codmat  and ma_status=mo_ma_status  and tr_id=mo_codmat group by mo_cpf,mo_ma_status,mo_cx_id,mo_codmat,mo_tipo_compra,mo_id "
            Else
                'Imprime o relatório só de totais

                Sql = Sql & " SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo, " &
                      "cast(sum(mo_quantidade*mo_valor-mo_valor_gratuito) as decimal(10,2)) as Total, " &
                      "cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, " &
                      "sum((mo_quantidade*mo_valor)-mo_valor_gratuito - mo_pago - mo_devolvidas) as Saldo, " &
                      "cl_nome as Cliente, mo_status as A_F " &
                      "FROM(movimento, Caixa, cliente) where " & Filtro_cpf & " mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_ma_status in (" & tipo_rel & ") and mo_status <> 'F' and cx_data >= @dataini and cx_data <= @datafim " &
                      "group by mo_cpf,mo_ma_status,mo_cx_id "

            End If
        End If

        ' When no module box is checked, Sql stays empty and no query runs. The grid then keeps
        ' only its headers and the total stays at "0,00".
        If Trim(Sql) <> Nothing Then
            ' The ORDER BY applies to the whole UNION. The detailed sort uses mo_ma_status and
            ' mo_id, which exist only in the detailed SELECTs, so the totals report sorts by
            ' client alone. Sorting by client groups each client's rows together, which the
            ' subtotal logic in Ver_caixa_aberto_cliente needs.
            If ChkCxCAnalitico.Checked = False Then
                'imprime o relatório só de totais
                Sql = Sql + "   order by cliente "
            Else
                'Imprime o relatório detalhado
                Sql = Sql & " order by Cliente,mo_ma_status,mo_id "
            End If
            Ver_caixa_aberto_cliente()
        End If
    End Sub
    ''' <summary>
    ''' Runs the SQL text left in Sql and reads Total, Pago, devol, Tipo, Data, Cliente and Itens by
    ''' column alias. It adds one grid row per group with a positive balance and a TOTAL row each
    ''' time the client changes.
    ''' </summary>
    Private Sub Ver_caixa_aberto_cliente()
        'Pesquisa os caixas abertos do cliente e totaliza as despesas
        Dim msconta3 As MySqlCommand = connection1.CreateCommand
        Dim msreader As MySqlDataReader = Nothing
        Dim Leitura As Integer
        Dim Filtro_cpf As String = Nothing
        ' This split has no guard of its own; it relies on RelatoriosDividasJogadores, its only
        ' caller here, having already checked the separator. The @cpf parameter bound here fills
        ' the cl_cpf=@cpf placeholder that the caller put into the SQL.
        If Trim(Cbo_clientes.Text) <> Nothing Then

            Dim direita1 As String = Split(Cbo_clientes.Text, "  - ")(1)
            Filtro_cpf = "cl_cpf='" & Trim(direita1) & "' AND "
            msconta3.Parameters.AddWithValue("@cpf", Trim(direita1))

        End If
        ' Closing before opening leaves connection1 open whatever state it was in before.
        connection1.Close()
        connection1.Open()
        msconta3.CommandText = Sql
        ' The parameters are built from the same day, month and year pieces, so the yyyy-mm-dd
        ' text compares with cx_data in the query.
        msconta3.Parameters.AddWithValue("@dataini", ano_ini & "-" & mes_ini & "-" & dia_ini)
        msconta3.Parameters.AddWithValue("@datafim", ano_fim & "-" & mes_fim & "-" & dia_fim)
        ' The loop ends only through Exit While, when Read returns no more rows or fails.
        Leitura = False

        Try
            ' A failure to run the query shows the database message and leaves the grid with only
            ' its headers.
            msreader = msconta3.ExecuteReader
        Catch E As Exception
            MsgBox(E.Message)
            Exit Sub
        End Try

        Dim TotalGeral, Diferenca As Decimal

        TotalGeral = 0
        Diferenca = 0

        ' ClienteAnt holds the previous row's client name. The first row has no previous client,
        ' so no TOTAL row comes before it.
        ClienteAnt = Nothing
        While Leitura = False
            Try
                If msreader.Read() Then
                    Try
                        ' Any error while reading a row's fields, such as a NULL in a converted
                        ' column, is caught by the empty inner Catch. That row is skipped, and
                        ' ClienteAnt keeps the older name.
                        NOME = msreader("Cliente")
                        If Trim(NOME) <> Nothing Then
                            If Trim(ClienteAnt) <> Nothing Then
                                If Trim(NOME) <> Trim(ClienteAnt) Then
                                    ' A client whose groups all had zero or negative balances gets
                                    ' no TOTAL row. For example, client A with balances 30 and 20
                                    ' gets a TOTAL of 50 when client B's first row arrives, and
                                    ' the sum then starts again from zero.
                                    If TotalGeral > 0 Then
                                        With DataGridView12.Rows
                                            .Add("TOTAL", "", "", "", TotalGeral)
                                            .ToString()
                                        End With
                                        Try
                                            DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSalmon
                                        Catch ex As Exception
                                        End Try

                                        TotalGeral = 0
                                        ClienteAnt = NOME
                                    End If
                                End If
                            End If
                        End If
                        ' Pending balance is Total minus Pago plus devol, worked out here in code.
                        ' The query's Saldo column is not read.
                        Pendencia = CStr(msreader("Total"))
                        Pago = CStr(msreader("Pago"))
                        devolvidas = CStr(msreader("devol"))

                        tipo1 = msreader("Tipo")
                        DATA = msreader("Data")

                        ' For example, Total 100, Pago 60 and devol 10 give a pending balance of
                        ' 30.
                        Pendencia = Pendencia - (Pago + devolvidas)
                        Dim itens_backup As String = Nothing
                        If ChkCxCAnalitico.Checked = True Then
                            If IsDBNull(msreader("Itens")) Then
                            Else
                                itens_backup = msreader("Itens")
                            End If
                        End If

                        ' Only positive balances are shown. Fully paid groups and credits are left
                        ' out of the rows, the subtotals and the grand total.
                        If Pendencia > 0 Then
                            If tipo1 = "M" Then tipo1 = "BAR"
                            If tipo1 = "T" Then tipo1 = "TORNEIO"
                            If tipo1 = "F" Then tipo1 = "FICHAS"
                            With DataGridView12.Rows
                                .Add(NOME, DATA, tipo1, itens_backup, Pendencia)
                                .ToString()
                            End With
                            ' The grand total in Txt_Total_Cta is updated and re-shown as currency
                            ' after each shown balance.
                            Txt_Total_Cta.Text += Pendencia
                            Txt_Total_Cta.Text = FormatCurrency(Txt_Total_Cta.Text)
                            TotalGeral = TotalGeral + Pendencia
                        End If

                        ' ClienteAnt is updated for every row that reads without error, even a row
                        ' whose balance was not shown.
                        ClienteAnt = NOME
                    Catch ex As Exception


                    End Try
                Else
                    Exit While
                End If

            Catch myerror As MySqlException
                ' A database error during Read shows a message and ends the loop. The rows added
                ' up to that point stay in the grid.
                MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit While
            Finally

            End Try


        End While

        connection1.Close()

        ' Adds the last client's TOTAL row, because the loop only writes a subtotal when a
        ' different client appears.
        If DataGridView12.Rows.Count > 0 Then
            If TotalGeral > 0 Then

                With DataGridView12.Rows
                    .Add("TOTAL", "", "", "", FormatCurrency(TotalGeral))
                    .ToString()
                End With
                Try
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSalmon
                Catch ex As Exception
                End Try

            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills Cbo_clientes with one entry per client, in the form "name nickname  - cpf" and sorted
    ''' by name. Both report methods split this text to get the CPF. Any error is swallowed, so the
    ''' combo keeps whatever it held before.
    ''' </summary>
    Private Sub Busca_cliente_todos()
        Dim sql2 As String = Nothing
        Dim ds2 As DataTable
        ds2 = New DataTable
        Try
            Dim Msconta As MySqlCommand = connection.CreateCommand
            connection.Close()
            connection.Open()
            ' The two spaces before the dash are part of the separator that the reports split on,
            ' so they must stay as they are.
            sql2 = "select concat(cl_nome,' ',cl_apelido,'  - ',cl_cpf) as nome_cpf from cliente order by cl_nome "
            Msconta.CommandType = CommandType.Text
            Msconta.CommandText = sql2
            ds2.Load(Msconta.ExecuteReader)
            With Cbo_clientes
                .DataSource = ds2.DefaultView
                .DisplayMember = "nome_cpf"
                .ValueMember = "Nome_cpf"
                ' DropDown with list-item autocomplete allows free typing. That is why both
                ' reports check for the separator before using the text.
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = Nothing
                .Enabled = True
            End With
            Msconta.Dispose()
            Msconta = Nothing
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Turning on the debt report unchecks the other report options, shows the client and module
    ''' controls, reloads the client list and clears the grid columns. Turning it off disables the
    ''' date boxes and clears the ranking, tournament and player combos.
    ''' </summary>
    Private Sub Chk_divida_jogadores_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Chk_divida_jogadores.CheckedChanged
        If Chk_divida_jogadores.Checked = True Then
            ChkHistoricoDeEntrada.Checked = False
            ChkJackPot.Checked = False
            GbxRelatorioPresenca.Visible = False
            ChkCxCAnalitico.Visible = True
            Chk_NaoCompensados.Checked = False
            ChkAssociados.Checked = False
            ' Unchecking chk_Vale here runs chk_Vale's Else branch, which disables both date
            ' boxes. The later lines that enable fr_dataini and fr_datafim turn them back on after
            ' that.
            chk_Vale.Checked = False
            Panel_Ranking.Visible = False
            Chk_AcoaSocial.Checked = False
            ChkTipoPag.Checked = False
            Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = True
            Panel_Divida_jogadores.Visible = True
            Lbl_seleccionado.Text = "SALDO DE CLIENTES"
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
            Chk_movimentacao.Checked = False
            fr_dataini.Enabled = True
            fr_datafim.Enabled = True
            Chk_caixa.Checked = False
            ChkCxM.Visible = True
            ChkCxF.Visible = True
            ChkCxT.Visible = True
            ChkCxC.Visible = False
            ChkConsumoJog.Checked = False
            RelatorioSToolStripMenuItem.Visible = True
            ImprimirToolStripMenuItem.Visible = False
            ChkCxTodos.Visible = True
            fr_dataini.Enabled = True
            fr_datafim.Enabled = True
        Else
            ' Only the debt report's own off state is set here. A report checked next sets up its
            ' panels in its own handler.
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
    ''' Clears the client filter so the next report covers every client, and resets the total
    ''' display.
    ''' </summary>
    Private Sub Btn_limpa_cbo_clientes_Click(sender As System.Object, e As System.EventArgs) Handles Btn_limpa_cbo_clientes.Click
        Cbo_clientes.Text = Nothing
        Txt_Total_Cta.Text = FormatCurrency("0,00")
    End Sub
    ''' <summary>
    ''' Lists associates with cl_estado '1' and cl_pago = 1 whose association date falls in the
    ''' range, one row each with its value. Under each one it adds that CPF's closings from
    ''' relatorio_associados in the same range. The value column is then passed by name to
    ''' Totalizador.
    ''' </summary>
    Private Sub RelatorioAssociado()
        DataGridView12.DataSource = Nothing
        DataGridView12.Enabled = True
        DataGridView12.ReadOnly = True
        DataGridView12.ColumnCount = 3

        DataGridView12.Columns(0).Name = "CLIENTE(S)"
        DataGridView12.Columns(0).Width = 250
        DataGridView12.Columns(0).ReadOnly = True


        DataGridView12.Columns(1).Name = "DATA"
        DataGridView12.Columns(1).Width = 250
        DataGridView12.Columns(1).ReadOnly = True

        DataGridView12.Columns(2).Name = "VALOR(ES)"
        DataGridView12.Columns(2).Width = 250
        DataGridView12.Columns(2).ReadOnly = True
        DataGridView12.Columns(2).DefaultCellStyle.Format = "N2"

        ' Uses the same fixed dd/mm/yyyy positions as the debt report, so both date boxes must
        ' hold at least ten characters.
        dataini = fr_dataini.Text
        datafim = fr_datafim.Text

        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)
        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)

        Dim msconta As MySqlCommand = connection.CreateCommand()
        Dim msreader As MySqlDataReader = Nothing
        Dim Filtro_cpf As String = Nothing
        If Trim(Cbo_clientes.Text) <> Nothing Then
            Dim direita As String = Nothing
            ' Here a combo text without the "  - " separator ends the report with a message
            ' instead of throwing.
            Try
                direita = Split(Cbo_clientes.Text, "  - ")(1)
            Catch ex As Exception
                MsgBox("Favor verificar o nome na lista.")
                Exit Sub
            End Try
            ' Here the CPF filter is added after the cl_estado condition, so it starts with AND
            ' instead of ending with it.
            Filtro_cpf = " AND cl_cpf=@cpf "
            msconta.Parameters.AddWithValue("@cpf", Trim(direita))
        End If

        connection.Close()
        connection.Open()
        msconta.CommandText = Nothing
        ' The date condition compares the first ten characters of cl_associa_data_hora, the
        ' yyyy-mm-dd part, as text with the yyyy-mm-dd parameters. For a named associate, the
        ' Cliente column joins nickname, name and CPF; without a nickname it shows the name only.
        msconta.CommandText = "SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,'  - ',cl_cpf) ,cl_nome) as Cliente,cl_cpf, DATE_FORMAT(cl_associa_data_hora,'%d-%m-%Y') as DATA, cl_associado_valor as VALOR" +
 " FROM Cliente  WHERE cl_estado ='1'" & Filtro_cpf & " And substring(cl_associa_data_hora, 1, 10) >= @dataini AND substring(cl_associa_data_hora,1,10) <= @datafim and cl_pago=1"
        msconta.Parameters.AddWithValue("@dataini", ano_ini & "-" & mes_ini & "-" & dia_ini)
        msconta.Parameters.AddWithValue("@datafim", ano_fim & "-" & mes_fim & "-" & dia_fim)


        Try
            msreader = msconta.ExecuteReader
        Catch E As Exception
            MsgBox(E.Message)
            Exit Sub
        End Try

        Dim cliente1 As String = Nothing
        Dim DATA3 As String = Nothing
        Dim VALOR3 As Decimal = Nothing
        ' Each variable keeps the previous row's value when the current row has a NULL in that
        ' column. VALOR3 can also still hold the last closing value from the inner loop.
        While msreader.Read
            ' cl_cpf is a field outside this method. Its value here is what @ra_cpf is bound to in
            ' the closings query below.
            If Not IsDBNull(msreader("cl_cpf")) Then cl_cpf = msreader("cl_cpf")
            If Not IsDBNull(msreader("Cliente")) Then cliente1 = msreader("Cliente")
            If Not IsDBNull(msreader("DATA")) Then DATA3 = msreader("DATA")
            If Not IsDBNull(msreader("VALOR")) Then VALOR3 = msreader("VALOR")

            With DataGridView12.Rows
                .Add(cliente1, DATA3, VALOR3)
            End With

            ' The closings query runs on connection1 while msreader still holds connection open.
            ' MySqlConnection allows only one open reader on a connection at a time.
            Dim msconta1 As MySqlCommand = connection1.CreateCommand()
            Dim msreader1 As MySqlDataReader = Nothing
            connection1.Close()
            connection1.Open()
            msconta1.CommandText = Nothing
            ' Only closings with ra_fechamento = 1 whose date falls in the same range are read,
            ' matched by the associate's CPF.
            msconta1.CommandText = "SELECT DATE_FORMAT(ra_data_associado,'%d-%m-%Y') as DATA,ra_valor_assoc as VALOR" +
                                   " FROM relatorio_associados WHERE ra_cpf=@ra_cpf AND substring(ra_data_associado,1,10) >= @dataini AND substring(ra_data_associado,1,10) <= @datafim and ra_fechamento=1 "
            msconta1.Parameters.AddWithValue("@ra_cpf", cl_cpf)
            msconta1.Parameters.AddWithValue("@dataini", ano_ini & "-" & mes_ini & "-" & dia_ini)
            msconta1.Parameters.AddWithValue("@datafim", ano_fim & "-" & mes_fim & "-" & dia_fim)
            Try
                msreader1 = msconta1.ExecuteReader
            Catch E As Exception
                MsgBox(E.Message)
                ' Exit Sub here skips the Totalizador call, so the rows added so far get no total.
                Exit Sub
            End Try
            Dim DATA_ult_fecha As String = Nothing
            While msreader1.Read
                If Not IsDBNull(msreader1("DATA")) Then DATA_ult_fecha = msreader1("DATA")
                If Not IsDBNull(msreader1("VALOR")) Then VALOR3 = msreader1("VALOR")

                ' Both dates are dd-mm-yyyy text, so a closing on the same day as the association
                ' row is not added again. A closing on a different day adds a row with the
                ' client's name and the closing value.
                If DATA_ult_fecha <> DATA3 Then
                    With DataGridView12.Rows
                        .Add(cliente1, DATA_ult_fecha, VALOR3)
                    End With
                End If
            End While
            connection1.Close()
        End While
        ' Runs once, after every associate and closing row is in the grid, with the name of the
        ' value column.
        Totalizador("VALOR(ES)")

    End Sub
    ''' <summary>
    ''' Turning on the Vale view unchecks the other report options, hides the detailed option, shows
    ''' the module and client controls and reloads the client list. Turning it off disables the date
    ''' boxes and clears the ranking, tournament and player combos.
    ''' </summary>
    Private Sub Chk_Vale_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_Vale.CheckedChanged
        If chk_Vale.Checked = True Then
            ChkHistoricoDeEntrada.Checked = False
            ChkJackPot.Checked = False
            GbxRelatorioPresenca.Visible = False
            ChkCxCAnalitico.Visible = False
            Chk_NaoCompensados.Checked = False
            ' Unchecking the debt report here runs that report's Else branch, which disables the
            ' date boxes. The lines that enable them further down bring them back.
            Chk_divida_jogadores.Checked = False
            Chk_AcoaSocial.Checked = False
            ChkTipoPag.Checked = False
            Panel_Ranking.Visible = False
            Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = True
            Panel_Divida_jogadores.Visible = True
            Lbl_seleccionado.Text = "VALE"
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
            Chk_movimentacao.Checked = False
            fr_dataini.Enabled = True
            fr_datafim.Enabled = True
            Chk_caixa.Checked = False
            ChkCxM.Visible = True
            ChkCxF.Visible = True
            ChkCxT.Visible = True
            ChkCxC.Visible = False
            ChkCxTodos.Visible = True
            ChkAssociados.Checked = False
            ChkConsumoJog.Checked = False
            fr_dataini.Enabled = True
            fr_datafim.Enabled = True
            RelatorioSToolStripMenuItem.Visible = True
            ImprimirToolStripMenuItem.Visible = False
        Else
            ' Unlike the on branch, this branch leaves the panels as they are and only disables
            ' and clears the shared filter controls.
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
End Class
