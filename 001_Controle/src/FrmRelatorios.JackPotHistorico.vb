Imports MySql.Data.MySqlClient

Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a per-client statement in DataGridView12 from the query held in the form's Sql field.
    ''' The result must expose Cliente, Saldo, Pago, devol, Tipo and Data columns, and also Itens
    ''' when ChkCxCAnalitico is checked. Rows are expected to be grouped by client, because a
    ''' subtotal row is emitted each time the Cliente value changes. Txt_Total_Cta collects a grand
    ''' total across all clients.
    ''' </summary>
    Private Sub SaldoJog_5140()
        Dim command, command2 As MySqlCommand
        Dim Reader, Reader2 As MySqlDataReader
        Dim linha As String
        Dim SQL_Cliente As String = Nothing
        Dim Clientes_CPF() As String

        command = connection1.CreateCommand
        If Trim(Cbo_clientes.Text) <> Nothing Then
            Clientes_CPF = Split(Cbo_clientes.Text, "  - ")
            Dim CPF As String = Clientes_CPF(1)
            SQL_Cliente = "cl_cpf='" & Trim(CPF) & "' AND "
        Else

        End If
        ' Closing before opening makes the Open call succeed whether connection1 was left open or
        ' closed by an earlier report.
        connection1.Close()
        connection1.Open()
        command.CommandText = Me.Sql
        Dim fim As Integer = 0
        Try
            ' If the query itself fails, the error is shown and the method returns before any row
            ' or subtotal is added to the grid.
            Reader = command.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        Dim TOTAL As Decimal = 0
        Dim TOTAL_Descontos As Decimal = 0
        Dim TOTAL_FICHA_COMPRADAS As Decimal
        Dim MO_codmat As Integer
        ' ClienteAnt is the client of the previously read row. It starts empty, so the first row
        ' never triggers a subtotal.
        ClienteAnt = Nothing

        ' The loop ends either through Exit While when Read returns no more rows, or through fim =
        ' 1 when Read raises a MySqlException.
        While (fim = 0)
            Try

                If Reader.Read Then
                    Try
                        NOME = Reader("Cliente")
                        If Trim(NOME) <> Nothing Then
                            If Trim(ClienteAnt) <> Nothing Then
                                ' A client break happens only when both the current and the
                                ' previous names are non-blank and differ. At this point tipo1
                                ' still holds the mapped type of the previous client's last row,
                                ' so that row decides the subtotal colour. For FICHAS, a positive
                                ' total gets a blue row and a negative one a red row; a zero total
                                ' gets no row.
                                If Trim(NOME) <> Trim(ClienteAnt) Then
                                    'totalisador  
                                    If tipo1 = "FICHAS" Then
                                        If TOTAL > 0 Then

                                            DataGridView12.Rows.Add("TOTAL", "", "", "", TOTAL)
                                            Try
                                                ' The colour is applied to the last grid row, which
                                                ' is the TOTAL row just added. Any styling failure
                                                ' is swallowed so that the report keeps going.
                                                DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Blue
                                                DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                                            Catch erroCor As Exception
                                            End Try
                                            TOTAL = 0
                                            ClienteAnt = NOME
                                        ElseIf TOTAL < 0 Then

                                            DataGridView12.Rows.Add("TOTAL", "", "", "", TOTAL)
                                            Try
                                                DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                                                DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                                            Catch erroCor As Exception
                                            End Try
                                            TOTAL = 0
                                            ClienteAnt = NOME
                                        End If

                                    Else
                                        ' For any type other than FICHAS, every non-zero subtotal
                                        ' is shown in red. A zero subtotal is skipped, and TOTAL
                                        ' stays zero for the next client.
                                        If TOTAL <> 0 Then

                                            DataGridView12.Rows.Add("TOTAL", "", "", "", TOTAL)
                                            Try
                                                DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                                                DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                                            Catch erroCor As Exception
                                            End Try
                                            TOTAL = 0
                                            ClienteAnt = NOME
                                        End If

                                    End If
                                End If
                            End If
                        End If
                        'FIM  totalisador  
                        Pendencia = CDec(CStr(Reader("Saldo")))
                        Pago = CDec(CStr(Reader("Pago")))
                        devolvidas = CDec(CStr(Reader("devol")))
                        ' Any exception while reading or converting this row's fields lands in the
                        ' empty Catch below. The row is then dropped, and ClienteAnt is not
                        ' updated for it.
                        tipo1 = Reader("Tipo")
                        DATA = Reader("Data")
                        Dim ITENS_BAR As String = Nothing
                        ' Bar item details are only shown in the analytic mode. A null Itens
                        ' leaves the cell as Nothing.
                        If ChkCxCAnalitico.Checked = True Then
                            If (Not IsDBNull(Reader("Itens"))) Then
                                ITENS_BAR = Reader("Itens")
                            End If
                        End If

                        ' Rows with a zero balance are not listed and do not change TOTAL, but
                        ' they still update ClienteAnt below.
                        If Pendencia <> 0 Then

                            ' Bar (M) and tournament (T) balances have their sign flipped before
                            ' display. For example, a Saldo of 50 with Tipo M appears as BAR −50,
                            ' while chip (F) balances keep their sign.
                            If tipo1 = "M" Then
                                tipo1 = "BAR"
                                Pendencia = Pendencia * (-1)
                            End If
                            If tipo1 = "T" Then
                                tipo1 = "TORNEIO"
                                Pendencia = Pendencia * (-1)
                            End If
                            If tipo1 = "F" Then
                                tipo1 = "FICHAS"
                            End If

                            'grid
                            DataGridView12.Rows.Add(NOME, DATA, tipo1, ITENS_BAR, Pendencia)
                            'soma
                            Txt_Total_Cta.Text += Pendencia
                            ' The text box holds the running grand total over all clients. Its
                            ' current text is combined numerically with Pendencia, then
                            ' re-formatted as currency after every listed row.
                            Txt_Total_Cta.Text = FormatCurrency(Txt_Total_Cta.Text)
                            'TOTALIZADOR 
                            TOTAL = TOTAL + Pendencia
                        End If

                        ' Recording the client here is what lets the next row detect a change of
                        ' client.
                        ClienteAnt = NOME

                    Catch vazio As Exception
                    End Try
                Else
                    Exit While
                End If

            Catch myerror As MySqlException
                MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' A database error during Read stops the loop. The rows already added stay in the
                ' grid and still receive the final subtotal below.
                fim = 1
            Finally

            End Try
        End While
        'Fim final do loop total de clientes 
        connection1.Close()
        'totalisador 
        If DataGridView12.Rows.Count > 0 Then

            ' This emits the last client's subtotal, which the loop never reaches because no
            ' following row changes the name. It uses the same colour rules, keyed on the type of
            ' the last row read, and is skipped when the grid is empty.
            If tipo1 = "FICHAS" Then
                If TOTAL > 0 Then

                    DataGridView12.Rows.Add("TOTAL", "", "", "", TOTAL)
                    Try
                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Blue
                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                    Catch erroCor As Exception
                    End Try
                    TOTAL = 0
                    ClienteAnt = NOME
                ElseIf TOTAL < 0 Then

                    DataGridView12.Rows.Add("TOTAL", "", "", "", TOTAL)
                    Try
                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                    Catch erroCor As Exception
                    End Try
                    TOTAL = 0
                    ClienteAnt = NOME
                End If

            Else
                If TOTAL <> 0 Then

                    DataGridView12.Rows.Add("TOTAL", "", "", "", TOTAL)
                    Try
                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.ForeColor = Color.White
                    Catch erroCor As Exception
                    End Try
                    TOTAL = 0
                    ClienteAnt = NOME
                End If

            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Turns on the entry-history report mode. Checking the box clears the other report options,
    ''' shows the client and date panels, and removes the grid's columns so the next report can
    ''' build its own. Unchecking it disables the date fields and clears the tournament, player and
    ''' ranking selections.
    ''' </summary>
    Private Sub ChkHistoricoDeEntrada_CheckedChanged(sender As Object, e As EventArgs) Handles ChkHistoricoDeEntrada.CheckedChanged
        If ChkHistoricoDeEntrada.Checked = True Then
            Chk_NaoCompensados.Checked = False
            ' Unchecking ChkJackPot here runs its handler's Else branch, which disables the date
            ' fields. That only happens when ChkJackPot was checked, since CheckedChanged fires
            ' only on an actual change. The later lines re-enable the dates, so this order must
            ' stay.
            ChkJackPot.Checked = False
            GbxRelatorioPresenca.Visible = False
            ChkCxCAnalitico.Visible = False
            Panel_Divida_jogadores.BringToFront()
            Panel_Divida_jogadores.Visible = True
            ChkConsumoJog.Checked = False
            ChkAssociados.Checked = False
            Chk_divida_jogadores.Checked = False
            Chk_AcoaSocial.Checked = False
            chk_Vale.Checked = False
            Panel_Ranking.Visible = False
            ChkTipoPag.Checked = False
            Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = True
            Panel_Divida_jogadores.Visible = True
            Lbl_seleccionado.Text = "Histórico de Entrada"
            Busca_cliente_todos()
            Cbo_Id_ranking.Enabled = False
            Cbo_Produtos.Enabled = False
            ' Clearing the columns drops any layout left by an earlier report.
            ' RelatorioHistoricoDeEntrada then rebuilds the columns from its bound DataTable.
            DataGridView12.Columns.Clear()
            fr_bar_9.Checked = False
            chkRanking.Checked = False
            fr_ficha_9.Checked = False
            fr_torneio_9.Checked = False
            fr_resumo.Checked = False
            Cbo_torneios.Enabled = False
            Cbo_jogadores.Enabled = False
            Chk_movimentacao.Checked = False
            ' These two lines run after the other options were unchecked, so they win over any
            ' Else branch that disabled the dates along the way.
            fr_dataini.Enabled = True
            fr_datafim.Enabled = True
            Chk_caixa.Checked = False
            ChkCxM.Visible = False
            ChkCxF.Visible = False
            ChkCxT.Visible = False
            ChkCxC.Visible = False
            ChkCxTodos.Visible = False
            RelatorioSToolStripMenuItem.Visible = True
            ImprimirToolStripMenuItem.Visible = False
        Else
            ' The Else branch runs both when the user unchecks the box and when another mode
            ' unchecks it programmatically.
            Cbo_Produtos.Enabled = False
            Cbo_Id_ranking.Enabled = False
            Cbo_Id_ranking.Text = Nothing
            fr_dataini.Enabled = False
            fr_datafim.Enabled = False
            Cbo_torneios.Enabled = False
            Cbo_torneios.Text = Nothing
            Cbo_jogadores.Enabled = False
            Cbo_jogadores.Text = Nothing
            chkRanking.ForeColor = System.Drawing.Color.Black
            LblRanking.BackColor = Color.Transparent
            LblTorneio.BackColor = Color.Transparent
            LblJogador.BackColor = Color.Transparent
        End If
    End Sub
    ''' <summary>
    ''' Turns on the jackpot report mode. It mirrors the entry-history handler, but also disables
    ''' Panel17 while the mode is active and re-enables it when the mode is turned off.
    ''' </summary>
    Private Sub ChkJackPot_CheckedChanged(sender As Object, e As EventArgs) Handles ChkJackPot.CheckedChanged
        If ChkJackPot.Checked = True Then
            ChkHistoricoDeEntrada.Checked = False
            Panel17.Enabled = False
            Chk_NaoCompensados.Checked = False
            GbxRelatorioPresenca.Visible = False
            ChkCxCAnalitico.Visible = False
            Panel_Divida_jogadores.BringToFront()
            Panel_Divida_jogadores.Visible = True
            ChkConsumoJog.Checked = False
            ChkAssociados.Checked = False
            Chk_divida_jogadores.Checked = False
            Chk_AcoaSocial.Checked = False
            chk_Vale.Checked = False
            Panel_Ranking.Visible = False
            ChkTipoPag.Checked = False
            Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = True
            Panel_Divida_jogadores.Visible = True
            Lbl_seleccionado.Text = "JACK POT"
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
            ChkCxM.Visible = False
            ChkCxF.Visible = False
            ChkCxT.Visible = False
            ChkCxC.Visible = False
            ChkCxTodos.Visible = False
            RelatorioSToolStripMenuItem.Visible = True
            ImprimirToolStripMenuItem.Visible = False
        Else
            ' Panel17 is only re-enabled here, so it stays disabled for as long as the jackpot
            ' mode is checked.
            Panel17.Enabled = True
            Cbo_Produtos.Enabled = False
            Cbo_Id_ranking.Enabled = False
            Cbo_Id_ranking.Text = Nothing
            fr_dataini.Enabled = False
            fr_datafim.Enabled = False
            Cbo_torneios.Enabled = False
            Cbo_torneios.Text = Nothing
            Cbo_jogadores.Enabled = False
            Cbo_jogadores.Text = Nothing
            chkRanking.ForeColor = System.Drawing.Color.Black
            LblRanking.BackColor = Color.Transparent
            LblTorneio.BackColor = Color.Transparent
            LblJogador.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Button1 shares the behaviour of Bt_confirma_9 by calling that handler directly.
        Bt_confirma_9_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Lists the jackpot amount for each tournament with cash movements in the selected date range,
    ''' and writes the sum of those amounts to Txt_Total_Cta. A second query on connection2 counts
    ''' each tournament's entries, so that a dealer fee per entry can be removed from sales before
    ''' the jackpot share is applied.
    ''' </summary>
    Private Sub RelatorioJackPot()
        ' The DataSource is detached first, because rows are added by hand below and a bound grid
        ' does not accept Rows.Add.
        DataGridView12.DataSource = Nothing

        DataGridView12.Enabled = True
        DataGridView12.ReadOnly = True

        DataGridView12.ColumnCount = 4
        DataGridView12.Columns(0).Name = "Código"
        DataGridView12.Columns(0).Width = 250
        DataGridView12.Columns(0).ReadOnly = True

        DataGridView12.Columns(1).Name = "Torneio"
        DataGridView12.Columns(1).Width = 250
        DataGridView12.Columns(1).ReadOnly = True
        DataGridView12.Columns(2).Name = "Data"
        DataGridView12.Columns(2).Width = 250
        DataGridView12.Columns(2).ReadOnly = True
        DataGridView12.Columns(3).Name = "Jack Pot"
        DataGridView12.Columns(3).Width = 250
        DataGridView12.Columns(3).ReadOnly = True
        DataGridView12.Columns(3).DefaultCellStyle.Format = "N2"

        dataini = fr_dataini.Text
        datafim = fr_datafim.Text

        ' The date fields are read at fixed positions, so the text must be in dd/mm/yyyy form. For
        ' example, "05/03/2024" gives day 05, month 03 and year 2024, which becomes "2024-03-05"
        ' for the query. These values are form-level fields shared with the other reports.
        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)

        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)


        ' The total starts as formatted currency, but after a successful run it is replaced by a
        ' plain N2 number.
        Txt_Total_Cta.Text = FormatCurrency(0)
        Dim Obs As String = Nothing

        Try
            Dim command As MySqlCommand
            Dim Reader As MySqlDataReader = Nothing
            Dim Clientes_CPF() As String

            command = connection.CreateCommand
            connection.Close()
            connection.Open()
            ' Sales are the movement values minus their free portion, grouped per tournament.
            ' per_jp is tr_pote/100 when tr_pote is positive, so a tr_pote of 5 gives 0.05.
            ' Otherwise it is tr_pote_dinhero as stored.
            command.CommandText = "SELECT tr_id AS 'Código',tr_nome AS 'Torneio',DATE_FORMAT(tr_data, '%d/%m/%Y %H:%i') AS 'Data',
                               CAST(sum(mo_valor)-SUM(mo_valor_gratuito) AS DECIMAL(10,2)) AS sum_vendas,
                               IF(tr_pote>0,(tr_pote/100),tr_pote_dinhero) AS per_jp,tr_taxa_dealer,DATE_FORMAT(cx_data, '%Y/%m/%d')  as cx_data
                               FROM (caixa,movimento,torneio)
                               WHERE 
                               cx_data >= @data_ini
                               AND cx_data <= @data_fim
                               AND mo_cx_id = cx_id
                               AND mo_ma_status = 'T'
                               AND mo_tipo_pag <> 9
                               AND tr_id=mo_codmat
                               GROUP BY tr_id
                               ORDER BY tr_id;"
            command.Parameters.AddWithValue("@data_ini", ano_ini & "-" & mes_ini & "-" & dia_ini)
            command.Parameters.AddWithValue("@data_fim", ano_fim & "-" & mes_fim & "-" & dia_fim)
            Reader = command.ExecuteReader
            Dim Total_jackpot As Decimal = 0
            While Reader.Read
                Dim tr_id As Integer = 0
                Dim tr_nome As String = Nothing
                Dim tr_data As String = Nothing
                Dim sum_vendas As Decimal = 0
                Dim per_jp As Decimal = 0
                Dim cx_data As String = Nothing
                Dim tr_taxa_dealer As Decimal = 0
                Dim jackpot As Decimal = 0

                If Not IsDBNull(Reader("Código")) Then
                    tr_id = Reader("Código")
                End If
                If Not IsDBNull(Reader("Torneio")) Then
                    tr_nome = Reader("Torneio")
                End If
                If Not IsDBNull(Reader("Data")) Then
                    tr_data = Reader("Data")
                End If
                If Not IsDBNull(Reader("sum_vendas")) Then
                    sum_vendas = Reader("sum_vendas")
                End If
                If Not IsDBNull(Reader("per_jp")) Then
                    per_jp = Reader("per_jp")
                End If
                If Not IsDBNull(Reader("tr_taxa_dealer")) Then
                    tr_taxa_dealer = Reader("tr_taxa_dealer")
                End If
                If Not IsDBNull(Reader("cx_data")) Then
                    cx_data = Reader("cx_data")
                End If

                Dim total_jackpot_est_bar As Decimal = 0
                Try
                    Dim command2 As MySqlCommand
                    Dim Reader2 As MySqlDataReader = Nothing

                    ' A separate connection is needed because the outer reader keeps connection
                    ' busy. A MySQL connection allows only one open reader at a time.
                    command2 = connection2.CreateCommand
                    connection2.Close()
                    connection2.Open()
                    ' Both bounds use the same @cx_data, so only entries (mo_entrada = 1) on the
                    ' outer row's cash day are counted for this tournament.
                    command2.CommandText = "SELECT count(mo_taxa_delear_estado) as mo_taxa_delear_estado
                                    FROM (caixa,movimento,torneio)
                                    WHERE
                                    cx_data >= @cx_data
                                    AND cx_data <= @cx_data
                                    AND mo_cx_id = cx_id
                                    AND mo_ma_status = 'T'
                                    AND mo_tipo_pag <> 9
                                    AND tr_id=mo_codmat
                                    AND mo_entrada=1
                                    AND tr_id=@tr_id
                                    GROUP BY tr_id
                                    ORDER BY tr_id"
                    command2.Parameters.AddWithValue("@cx_data", cx_data)
                    command2.Parameters.AddWithValue("@tr_id", tr_id)
                    Reader2 = command2.ExecuteReader
                    If Reader2.Read Then
                        If Not IsDBNull(Reader2("mo_taxa_delear_estado")) Then
                            ' When no entry rows match, the count stays 0 and no dealer fee is
                            ' subtracted.
                            total_jackpot_est_bar = CInt(Reader2("mo_taxa_delear_estado"))
                        End If
                    End If
                    connection2.Close()

                    ' Worked example: sales of 1000, a dealer fee of 10 and 20 entries give 1000 −
                    ' 200 = 800. With per_jp at 0.05, the jackpot is 40.00.
                    sum_vendas = sum_vendas - (total_jackpot_est_bar * tr_taxa_dealer)
                    ' Formatting with N2 and assigning back to a Decimal rounds the jackpot to two
                    ' decimal places.
                    jackpot = Format(sum_vendas * per_jp, "N2")
                Catch ex As Exception
                    ' If the count query fails, jackpot stays 0, but the tournament row is still
                    ' added and adds nothing to the total.
                    MsgBox(ex.Message)
                End Try
                Total_jackpot = Total_jackpot + jackpot

                DataGridView12.Rows.Add(tr_id, tr_nome, tr_data, jackpot)

            End While
            Reader.Close()
            connection.Close()
            ' Any exception in the outer query goes to the Catch below. That stops the listing
            ' where it was, and the total is not written.
            Txt_Total_Cta.Text = Format(Total_jackpot, "N2")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RelatorioHistoricoDeEntrada()
        dataini = fr_dataini.Text
        datafim = fr_datafim.Text
        ' Same fixed-position dd/mm/yyyy parsing as the jackpot report, into the same shared
        ' fields.
        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)
        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)
        Txt_Total_Cta.Text = FormatCurrency(0)
        Dim Obs As String = Nothing
        Dim Clientes_CPF() As String
        Dim Sql As String = Nothing
        Dim CPF_Filtro As String = Nothing
        ' The client combo text is expected to look like "name  - cpf". A blank combo means all
        ' clients.
        If Trim(Cbo_clientes.Text) <> Nothing Then
            Clientes_CPF = Split(Cbo_clientes.Text, "  - ")
            ' Text without the separator (for example, a name typed by hand) cannot yield a CPF,
            ' so the report stops with a message.
            If Clientes_CPF.Length < 2 Then
                MsgBox("Favor verificar o nome na lista.")
                Exit Sub
            End If
            Dim CPF As String = Clientes_CPF(1)
            CPF_Filtro = Trim(CPF)
            ' This fragment is spliced into the start of the WHERE clause. The @cpf parameter is
            ' added only when the fragment is present, so the two always match.
            Sql = "ca_cpf=@cpf AND "
        Else
        End If
        Dim QRY As String = Nothing
        Try
            Dim command As MySqlCommand
            command = connection.CreateCommand
            connection.Close()
            connection.Open()

            ' Each Sim/Não flag comes from a subquery over the same cash session (mo_cx_id =
            ' cx_id) and player. Bar uses status M quantities, Torneio uses status T entries, and
            ' Cash Game uses status F quantities with mo_codmat = 4. A null or zero sum yields
            ' Não.
            QRY = "SELECT
                   cl_cpf AS 'Documento',
                   IF((cl_apelido <> ''),CONCAT(cl_nome,'-',cl_apelido) ,cl_nome) AS 'Jogador',
                   DATE_FORMAT(cx_data, '%d/%m/%Y') as 'Data Caixa',
                   ca_numero AS 'Cartão',
                   IF((SELECT SUM(mo_quantidade) FROM movimento WHERE mo_cx_id=cx_id AND mo_cpf=cl_cpf AND mo_ma_status='M' GROUP BY cl_cpf)>0,'Sim','Não')  AS 'Bar',
                   IF((SELECT SUM(mo_entrada) FROM movimento WHERE mo_cx_id=cx_id AND mo_cpf=cl_cpf AND mo_ma_status='T' GROUP BY cl_cpf)>0,'Sim','Não')  AS 'Torneio',
                   IF((SELECT SUM(mo_quantidade) FROM movimento WHERE mo_cx_id=cx_id AND mo_cpf=cl_cpf AND mo_ma_status='F' AND mo_codmat=4 GROUP BY cl_cpf)>0,'Sim','Não')  AS 'Cash Game'
                   FROM (caixa,cartao,cliente)
                   WHERE  " & Sql & "
                   cx_data >= @data_ini
                   AND cx_data <= @data_fim 
                   AND ca_cx_id = cx_id
                   AND cl_cpf=ca_cpf 
                   ORDER BY Jogador,cx_data,ca_numero;"



            command.CommandType = CommandType.Text
            command.CommandText = QRY
            If CPF_Filtro IsNot Nothing Then
                command.Parameters.AddWithValue("@cpf", CPF_Filtro)
            End If
            command.Parameters.AddWithValue("@data_ini", ano_ini & "-" & mes_ini & "-" & dia_ini)
            command.Parameters.AddWithValue("@data_fim", ano_fim & "-" & mes_fim & "-" & dia_fim)
            Dim dt As New DataTable
            Try
                ' If loading fails, the error is shown but the empty table is still bound below,
                ' which clears the previous report from the grid.
                dt.Load(command.ExecuteReader())
            Catch myerror As Exception
                MessageBox.Show(myerror.Message, "Casa Modelo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            With DataGridView12
                ' Columns are generated from the query aliases, so renaming an alias renames the
                ' grid header.
                .AutoGenerateColumns = True
                .DataSource = dt
                .AutoResizeColumns()
            End With
            DataGridView12.ReadOnly = True
            command.Dispose()
            command = Nothing
            connection.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Casa Modelo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
