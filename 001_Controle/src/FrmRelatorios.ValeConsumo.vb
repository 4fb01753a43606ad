' Builds the "Vale" and player-consumption reports in DataGridView12 from MySQL and handles the
' printing of the consumption report. For each checked module checkbox (M, F, T), the Vale report
' runs one grouped query and appends rows. The consumption report instead joins one SELECT per
' checked module with UNION ALL into the shared Sql field, runs it once, and writes a
' TOTAL/PAGO/DIVIDAS block whenever the client changes. The date-part fields, tipo_rel, Sql and
' Dividas are shared between methods, so each builder must set them before calling the method that
' reads them.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing


Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid as four columns and reads the period from the two pickers. It then runs
    ''' Vale_caixa_aberto_cliente once per checked module, so the rows come out grouped by module in
    ''' the order M, F, T.
    ''' </summary>
    Private Sub RelatoriosValeJogadores()
        'inicio
        DataGridView12.DataSource = Nothing
        DataGridView12.Enabled = True
        DataGridView12.ReadOnly = True

        ' Setting ColumnCount creates the unbound columns that are named below; the N2 format on
        ' column 1 takes effect because the Vale amounts are added as Decimal.
        DataGridView12.ColumnCount = 4

        DataGridView12.Columns(0).Name = "NOME"
        DataGridView12.Columns(0).Width = 250
        DataGridView12.Columns(0).ReadOnly = True
        DataGridView12.Columns(1).Name = "Cta.de"
        DataGridView12.Columns(1).Width = 250
        DataGridView12.Columns(1).ReadOnly = True
        DataGridView12.Columns(1).DefaultCellStyle.Format = "N2"
        DataGridView12.Columns(2).Name = "MÓDULO"
        DataGridView12.Columns(2).Width = 250
        DataGridView12.Columns(2).ReadOnly = True
        DataGridView12.Columns(3).Name = "DATA"
        DataGridView12.Columns(3).Width = 250
        DataGridView12.Columns(3).ReadOnly = True

        ' The substrings assume the picker text reads dd?MM?yyyy (day at 0–1, month at 3–4, year
        ' at 6–9), and any other display format yields wrong or failing parts; the parts are later
        ' joined as yyyy-mm-dd literals in the SQL.
        dataini = fr_dataini.Text
        datafim = fr_datafim.Text

        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)

        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)

        ' Each module call adds to this text instead of replacing it, so the reset must happen
        ' here, once, before the calls.
        Txt_Total_Cta.Text = "0,00"

        ' tipo_rel is a shared field that the query reads, quote marks included, inside an IN
        ' (...) list, so it has to be set immediately before each call.
        If ChkCxM.Checked = True Then
            tipo_rel = "'M'"
            Vale_caixa_aberto_cliente()
        End If

        If ChkCxF.Checked = True Then
            tipo_rel = "'F'"
            Vale_caixa_aberto_cliente()

        End If

        If ChkCxT.Checked = True Then
            tipo_rel = "'T'"
            Vale_caixa_aberto_cliente()

        End If


    End Sub

    ''' <summary>
    ''' Lists, for the module in tipo_rel, the Vale amounts per client and cash session within the
    ''' period. An optional single-client filter is taken from the combo text.
    ''' </summary>
    Private Sub Vale_caixa_aberto_cliente()

        ' The @cpf parameter can be attached before CommandText is set, because ClienteCondicao
        ' only places the @cpf reference into the text assembled below.
        Dim cmd As MySqlCommand = connection1.CreateCommand
        Dim Reader As MySqlDataReader = Nothing
        Dim ClienteCondicao As String = Nothing

        ' The combo text must be "name  - cpf" with two spaces before the dash. Without that
        ' separator the user is asked to check the name.
        If Trim(Cbo_clientes.Text) <> Nothing Then
            ' Split uses the whole two-spaces-dash string as the separator, so "Ana  - 123" gives
            ' {"Ana", "123"}, while a typed name without it gives one element and stops the
            ' report.
            Dim ClienteNome() As String = Split(Cbo_clientes.Text, "  - ")
            If ClienteNome.Length < 2 Then
                MsgBox("Favor verificar o nome na lista.")
                Exit Sub
            End If
            Dim Cliente_cpf As String = Trim(ClienteNome(1))
            ClienteCondicao = "cl_cpf=@cpf AND "
            cmd.Parameters.AddWithValue("@cpf", Cliente_cpf)
        End If

        ' Opening an already open MySqlConnection throws, so closing first lets this run whatever
        ' state an earlier report left connection1 in.
        connection1.Close()
        connection1.Open()
        ' Grouping by mo_cpf, mo_ma_status and mo_cx_id gives one row per client, module and cash
        ' session. Only movements whose payment type is Vale are summed, and both period ends are
        ' inclusive on cx_data.
        cmd.CommandText = "SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo" _
            + ", cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total" _
            + ", cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol" _
            + ", sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, cast(sum(mo_vale) As Decimal(10, 2)) As Vale" _
            + ", cl_nome as Cliente, mo_status as A_F" _
            + " FROM(movimento, Caixa, cliente) where " + ClienteCondicao + " mo_cx_id = cx_id and mo_cpf = cl_cpf" _
            + " and mo_ma_status in (" + tipo_rel + ")" _
            + " and mo_tipo_pagamento= '" + "Vale" + "'" _
            + " and cx_data >= '" + ano_ini + "-" + mes_ini + "-" + dia_ini + "'" _
            + " and cx_data <= '" + ano_fim + "-" + mes_fim + "-" + dia_fim + "'" _
            + " group by mo_cpf,mo_ma_status,mo_cx_id order by mo_cpf,mo_cx_id,mo_ma_status,mo_id"

        Dim row As Integer = 0

        Try
            Reader = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        Dim vale_dfor_entregue_vale As Decimal = 0
        Dim Vale_valor As Decimal = 0

        ' row is never changed, so the loop ends only through Exit While, either when the reader
        ' is exhausted or when a MySqlException occurs.
        While row = 0
            Try

                If Reader.Read Then

                    ' Every figure goes through CStr before CDec, so the decimal text from the
                    ' reader is parsed with the current culture.
                    Pendencia = CDec(CStr(Reader("Total")))
                    Pago = CDec(CStr(Reader("Pago")))
                    devolvidas = CDec(CStr(Reader("devol")))
                    tipo1 = CStr(Reader("Tipo"))
                    DATA = CStr(Reader("Data"))
                    NOME = CStr(Reader("Cliente"))
                    Vale_valor = (CDec(CStr(Reader("Vale"))))

                    ' Groups whose Vale sum is zero or negative are skipped; the single-letter
                    ' module codes are replaced by readable labels only for the rows that are
                    ' shown.
                    If Vale_valor > 0 Then
                        If tipo1 = "M" Then
                            tipo1 = "BAR"
                        End If

                        If tipo1 = "T" Then
                            tipo1 = "Torneio"
                        End If
                        If tipo1 = "F" Then
                            tipo1 = "Fichas"
                        End If



                        'jogadores a pagar no relatorio
                        With DataGridView12.Rows
                            ' The Vale amount goes into the "Cta.de" column, which is the
                            ' N2-formatted one.
                            .Add(New Object() {NOME, Vale_valor, tipo1, DATA})
                            .ToString()
                        End With



                        'totaliza o valor
                        Txt_Total_Cta.Text += Vale_valor
                        ' The textbox text serves as both running total and display: the amount is
                        ' added to it, then it is reformatted as currency, so Vale sums of 10 and
                        ' 5.5 end showing 15.5 in currency format.
                        Txt_Total_Cta.Text = FormatCurrency(Txt_Total_Cta.Text)

                    End If


                Else
                    ' Reaching the end of the result set is the normal way out of the loop.
                    Exit While


                End If
            Catch myerror As MySqlException
                ' Only MySqlException is caught here, so any other exception inside the loop
                ' propagates out of the method.
                MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit While
            Finally


            End Try

        End While

        connection1.Close()

    End Sub


    ''' <summary>
    ''' Produces the same six date-part fields from the pickers' Value, with zero-padded
    ''' "dd"/"MM"/"yyyy", so it does not depend on the pickers' display text.
    ''' </summary>
    Public Sub DataBusc()


        dia_ini = Format(fr_dataini.Value, "dd")
        mes_ini = Format(fr_dataini.Value, "MM")
        ano_ini = Format(fr_dataini.Value, "yyyy")

        dia_fim = Format(fr_datafim.Value, "dd")
        mes_fim = Format(fr_datafim.Value, "MM")
        ano_fim = Format(fr_datafim.Value, "yyyy")


    End Sub
    ''' <summary>
    ''' Turning this option on unchecks or hides every other report option and shows the module and
    ''' client controls. Turning it off disables and clears the combos and restores label colours.
    ''' </summary>
    Private Sub ChkConsumoJog_CheckedChanged(sender As Object, e As EventArgs) Handles ChkConsumoJog.CheckedChanged
        If ChkConsumoJog.Checked = True Then
            ChkHistoricoDeEntrada.Checked = False
            ChkJackPot.Checked = False

            GbxRelatorioPresenca.Visible = False

            Chk_NaoCompensados.Checked = False

            ChkAssociados.Checked = False


            Chk_divida_jogadores.Checked = False


            Chk_AcoaSocial.Checked = False

            chk_Vale.Checked = False


            Panel_Ranking.Visible = False

            ChkTipoPag.Checked = False

            Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = True
            Panel_Divida_jogadores.Visible = True
            Lbl_seleccionado.Text = "CONSUMO DOS JOGADORES"


            ' The client list fills Cbo_clientes, whose text the report builders split on "  - "
            ' to obtain the CPF.
            Busca_cliente_todos()
            Cbo_Id_ranking.Enabled = False
            Cbo_Produtos.Enabled = False

            ' Clearing the columns forces the next report to rebuild its own column layout from
            ' ColumnCount.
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
            ' Only the M, F and T checkboxes are read by the consumption report; ChkCxC is hidden
            ' because it has no branch there.
            ChkCxM.Visible = True
            ChkCxF.Visible = True
            ChkCxT.Visible = True
            ChkCxC.Visible = False
            ChkCxTodos.Visible = True

            RelatorioSToolStripMenuItem.Visible = True
            ImprimirToolStripMenuItem.Visible = True
        Else
            ' On uncheck the date pickers are disabled as well, so another report must re-enable
            ' them if it needs a period.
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
    ''' Builds the six-column layout and the period, then concatenates one SELECT per checked module
    ''' into the shared Sql field and hands it to ConsumoJogador. If no module is checked, Sql stays
    ''' empty and no query runs.
    ''' </summary>
    Private Sub RelatorioConsumoJogador()
        DataGridView12.DataSource = Nothing
        DataGridView12.Enabled = True
        DataGridView12.ReadOnly = True

        DataGridView12.ColumnCount = 6

        DataGridView12.Columns(0).Name = "Cliente"
        DataGridView12.Columns(0).Width = 250
        DataGridView12.Columns(0).ReadOnly = True
        DataGridView12.Columns(1).Name = "Documento"
        DataGridView12.Columns(1).Width = 250
        DataGridView12.Columns(1).ReadOnly = True
        DataGridView12.Columns(2).Name = "Data"
        DataGridView12.Columns(2).Width = 250
        DataGridView12.Columns(2).ReadOnly = True
        DataGridView12.Columns(3).Name = "Evento"
        DataGridView12.Columns(3).Width = 250
        DataGridView12.Columns(3).ReadOnly = True
        DataGridView12.Columns(4).Name = "Consumo"
        DataGridView12.Columns(4).Width = 250
        DataGridView12.Columns(4).ReadOnly = True
        DataGridView12.Columns(5).Name = "Valor"
        DataGridView12.Columns(5).Width = 250
        DataGridView12.Columns(5).ReadOnly = True
        DataGridView12.Columns(5).DefaultCellStyle.Format = "N2"
        'periodo

        dataini = fr_dataini.Text
        datafim = fr_datafim.Text

        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)

        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)

        ' ConsumoJogador later parses this text with CDec and adds the grand total, so it must
        ' start as a formatted zero.
        Txt_Total_Cta.Text = FormatCurrency(0)

        Dim Condicao As String = Nothing
        If Trim(Cbo_clientes.Text) <> Nothing Then
            Dim Nome() As String = Split(Cbo_clientes.Text, "  - ")
            If Nome.Length < 2 Then
                MsgBox("Favor verificar o nome na lista.")
                Exit Sub
            End If
            Dim cpf As String = Trim(Nome(1))
            ' The CPF is escaped and embedded as a literal because this SQL is run later as plain
            ' text, with no parameters attached.
            Condicao = "cl_cpf='" + MySqlHelper.EscapeString(cpf) + "' AND "
        End If

        ' Sql is a shared field, and this reset keeps a previous report's text from being prefixed
        ' to the new union.
        Sql = Nothing

        ' For the bar, the value is mo_valor alone, not multiplied by quantity, and any material
        ' code above zero qualifies.
        If ChkCxM.Checked = True Then
            tipo_rel = "'M'"
            ' Bar
            Sql = "SELECT cl_nome as Cliente,cl_cpf as Documento,mo_data as Data,'BAR' as Evento, ma_nome as Consumo, mo_valor as Valor" _
                  + " FROM (movimento,Caixa,material,cliente)" _
                  + " WHERE " + Condicao + " mo_cx_id = cx_id AND mo_codmat>0 AND ma_codmat=mo_codmat" _
                  + " AND cx_data >= '" + ano_ini + "-" + mes_ini + "-" + dia_ini + "'" _
                  + " AND cx_data <= '" + ano_fim + "-" + mes_fim + "-" + dia_fim + "'" _
                  + " AND mo_ma_status=" + tipo_rel + " AND cl_cpf=mo_cpf  and ma_status=mo_ma_status  "

        End If
        If ChkCxF.Checked = True Then
            tipo_rel = "'F'"
            ' Cash

            If Trim(Sql) <> Nothing Then
                ' UNION ALL keeps every row, including rows equal in all six columns.
                ' With a single module checked there is no UNION and every row is kept.
                Sql += " UNION ALL "
            End If
            ' Cash game rows are restricted to material code 4, and their value is quantity times
            ' unit value.
            Sql += " SELECT cl_nome as Cliente,cl_cpf as Documento, mo_data as Data,'Cash game' as Evento, ma_nome as Consumo, (mo_quantidade*mo_valor) as Valor" _
                  + " FROM (movimento,Caixa,material,cliente)" _
                  + " WHERE " + Condicao + "  mo_cx_id = cx_id AND mo_codmat=4 AND ma_codmat=mo_codmat" _
                  + " AND cx_data >= '" + ano_ini + "-" + mes_ini + "-" + dia_ini + "'" _
                  + " AND cx_data <= '" + ano_fim + "-" + mes_fim + "-" + dia_fim + "'" _
                  + " AND mo_ma_status=" + tipo_rel + " AND cl_cpf=mo_cpf and ma_status=mo_ma_status  "


        End If

        If ChkCxT.Checked = True Then
            tipo_rel = "'T'"

            ' TORNEIO 
            If Trim(Sql) <> Nothing Then
                Sql += " UNION ALL "
            End If
            ' Tournament rows take the event name from torneio via tr_id = mo_codmat and subtract
            ' the free portion from the value; the consumption text comes from mo_tipo_compra.
            Sql += " SELECT cl_nome as Cliente,cl_cpf as Documento,mo_data as Data,tr_nome as Evento, mo_tipo_compra as Consumo, (mo_valor-mo_valor_gratuito) as Valor " _
                      + " FROM (movimento,Caixa,torneio,cliente,material ) WHERE " + Condicao + " mo_cx_id = cx_id AND tr_id=mo_codmat" _
                      + " AND cx_data >= '" + ano_ini + "-" + mes_ini + "-" + dia_ini + "'" _
                      + " AND cx_data <= '" + ano_fim + "-" + mes_fim + "-" + dia_fim + "'" _
                      + " AND mo_ma_status=" + tipo_rel + " AND ma_codmat=mo_codmat AND cl_cpf=mo_cpf and ma_status=mo_ma_status "

        End If

        If Trim(Sql) <> Nothing Then

            ' With M and T checked, the text becomes "SELECT bar … UNION ALL SELECT torneio …
            ' ORDER BY Cliente,Data,Evento". The ORDER BY uses the column aliases, sorts the whole
            ' union, and keeps each client's rows together for the break logic.
            Sql += " ORDER BY Cliente,Data,Evento "
            ConsumoJogador()
        End If

    End Sub

    ''' <summary>
    ''' Runs Sql and writes detail rows. Whenever the client name changes, and once more at the end,
    ''' it adds TOTAL, PAGO and DIVIDAS rows coloured salmon, green and red for the client just
    ''' finished.
    ''' </summary>
    Private Sub ConsumoJogador()

        Dim cmd As MySqlCommand = connection1.CreateCommand
        Dim Reader As MySqlDataReader = Nothing
        Dim ClienteCondicao As String = Nothing

        If Trim(Cbo_clientes.Text) <> Nothing Then
            Dim ClienteNome() As String = Split(Cbo_clientes.Text, "  - ")
            Dim Cliente_cpf As String = Trim(ClienteNome(1))
            ClienteCondicao = "cl_cpf='" + Cliente_cpf + "' AND "
        End If

        connection1.Close()
        connection1.Open()
        ' Sql must already have been assembled by RelatorioConsumoJogador, including its ORDER BY.
        cmd.CommandText = Sql


        Dim row As Integer = 0

        Try
            Reader = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        Dim Cliente As String = Nothing    ' nome do cliente
        Dim Data1 As Date = Nothing      ' data
        Dim tipomvt2 As String = Nothing   ' evento
        Dim consumo As String = Nothing
        Dim Valor1 As Decimal = Nothing   ' valor
        Dim Documento As String = Nothing
        Dim ValorGeral As Decimal = 0 ' total geral
        Dim Valor3 As Decimal = 0 ' total do cliente

        Dim Cliente_ant As String = Nothing

        Dim Documento_ant As String = Nothing

        While row = 0

            ' Assigning Nothing gives 0 for the Decimal and Date.MinValue for the Date, so a NULL
            ' column leaves those defaults in the row rather than the previous row's values.
            Cliente = Nothing   ' nome do cliente
            Data1 = Nothing
            tipomvt2 = Nothing
            consumo = Nothing
            Valor1 = Nothing  ' valor
            Documento = Nothing

            Try

                If Reader.Read Then

                    If (Not IsDBNull(Reader("Cliente"))) Then
                        Cliente = CStr(Reader("Cliente"))
                    End If

                    ' The break is detected by client name, while the debt lookup uses the
                    ' previous row's document, so two clients with the same name would be merged
                    ' into one block.
                    If Trim(Cliente) <> Nothing Then
                        If Trim(Cliente_ant) <> Nothing Then
                            If Trim(Cliente) <> Trim(Cliente_ant) Then

                                ' DididasTotalJog fills the shared Dividas field for that
                                ' document; it must run before PAGO and DIVIDAS are computed.
                                DididasTotalJog(Documento_ant)

                                With DataGridView12.Rows
                                    .Add(New Object() {"TOTAL", "", "", "", "", Valor3})
                                    .ToString()
                                End With
                                Try
                                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSalmon
                                Catch ex As Exception

                                End Try

                                ' PAGO is the client's period total minus the debt, for example
                                ' TOTAL 30 and Dividas 5 give PAGO 25.
                                Dim vlr_pago As Decimal = Valor3 - Dividas
                                With DataGridView12.Rows
                                    .Add(New Object() {"PAGO", "", "", "", "", vlr_pago})
                                    .ToString()
                                End With
                                Try
                                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Green
                                Catch ex As Exception

                                End Try
                                With DataGridView12.Rows
                                    .Add(New Object() {"DIVIDAS", "", "", "", "", Dividas})
                                    .ToString()
                                End With
                                Try
                                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
                                Catch ex As Exception

                                End Try

                                ' The per-client total restarts, while ValorGeral keeps
                                ' accumulating across all clients.
                                Valor3 = 0


                                Cliente_ant = Cliente

                            End If

                        End If

                    End If

                    If (Not IsDBNull(Reader("Documento"))) Then
                        Documento = CStr(Reader("Documento"))
                    End If
                    If (Not IsDBNull(Reader("Data"))) Then
                        Data1 = CDate(Reader("Data"))
                    End If
                    If (Not IsDBNull(Reader("Evento"))) Then
                        tipomvt2 = CStr(Reader("Evento"))
                    End If

                    If (Not IsDBNull(Reader("Consumo"))) Then
                        consumo = CStr(Reader("Consumo"))
                    End If

                    If (Not IsDBNull(Reader("Valor"))) Then
                        Valor1 = CDec(Reader("Valor"))
                    End If
                    ' A NULL Valor leaves Valor1 at 0, so it adds nothing to either total.
                    ValorGeral += Valor1


                    With DataGridView12.Rows
                        .Add(New Object() {Cliente, Documento, Data1, tipomvt2.ToUpper, consumo, Valor1})
                        .ToString()
                    End With
                    Valor3 += Valor1

                    ' These hold the last detail row's client and document for the next break and
                    ' for the closing block after the loop.
                    Cliente_ant = Cliente
                    Documento_ant = Documento

                Else
                    Exit While


                End If
            Catch myerror As MySqlException
                MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit While
            Finally


            End Try

        End While

        connection1.Close()

        ' The grand total of all detail rows is added to whatever the textbox already shows.
        Txt_Total_Cta.Text = FormatCurrency(CDec(Txt_Total_Cta.Text) + ValorGeral)

        ' The last client never meets a name change inside the loop, so its block is written here;
        ' if the query returned no rows, the grid is empty and nothing is added.
        If DataGridView12.Rows.Count > 0 Then

            DididasTotalJog(Documento_ant)

            With DataGridView12.Rows
                .Add(New Object() {"TOTAL", "", "", "", "", Valor3})
                .ToString()
            End With
            Try
                DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightSalmon
            Catch ex As Exception

            End Try

            Dim vlr_pago As Decimal = Valor3 - Dividas
            With DataGridView12.Rows
                .Add(New Object() {"PAGO", "", "", "", "", vlr_pago})
                .ToString()
            End With
            Try
                DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Green
            Catch ex As Exception

            End Try
            With DataGridView12.Rows
                .Add(New Object() {"DIVIDAS", "", "", "", "", Dividas})
                .ToString()
            End With
            Try
                DataGridView12.Rows(DataGridView12.Rows.Count - 1).DefaultCellStyle.BackColor = Color.Red
            Catch ex As Exception

            End Try

        End If


    End Sub
    ''' <summary>
    ''' Adds into the shared Dividas field the open debt of one document across all of its open
    ''' ('A') movements; the query has no date filter, so the sum is not limited to the report's
    ''' period.
    ''' </summary>
    Private Sub DididasTotalJog(Documento As String)  ' verificar divida por jogador no caixa

        ' A separate connection is used because connection1 still has the consumption reader open,
        ' and a MySQL connection allows only one open reader at a time.
        Dim cmd As MySqlCommand = connection6.CreateCommand
        Dim Reader As MySqlDataReader = Nothing

        connection6.Close()
        connection6.Open()

        ' Debt per group is quantity×value − (paid + returned + discount) − free amount, for
        ' example 2×10 − (5+0+1) − 0 = 14. The inner join with cartao keeps only movements that
        ' have a card row for the same document and cash session.
        cmd.CommandText = "Select ca_numero As Cartão, if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, mo_ma_status As Despesa" _
      + ", max(cx_data) As Data, cast(sum(mo_quantidade*mo_valor-mo_valor_gratuito) as decimal(10,2)) as 'Total Consumido'" _
      + ", cast(sum((mo_quantidade*mo_valor)-(mo_pago+mo_devolvidas+mo_desc)-mo_valor_gratuito) As Decimal(10,2)) As 'Total divida',mo_cpf,mo_cx_id" _
      + " FROM(movimento, material, cliente,cartao,caixa) where  mo_cpf = @documento " _
      + " and cx_id=mo_cx_id and ca_cpf=mo_cpf and ca_cx_id=mo_cx_id  and mo_codmat = ma_codmat" _
      + " and ma_status = mo_ma_status and mo_cpf = cl_cpf and mo_status = 'A' " _
      + " group by mo_cpf,mo_ma_status,mo_cx_id order by mo_cartao"
        cmd.Parameters.AddWithValue("@documento", Documento)

        Try
            Reader = cmd.ExecuteReader()
        Catch myerror As Exception
            MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection6.Close()
            Exit Sub
        End Try

        ' Nothing sets the Decimal to 0 before the group sums are added.
        Dividas = Nothing

        Do While Reader.Read

            If Not IsDBNull((Reader("Total divida"))) Then
                Dividas += CDec(Reader("Total divida"))
            End If
        Loop
        connection6.Close()
    End Sub


    ''' <summary>
    ''' Clears the grid, refills it with ConsumoJogadorImressao, and shows a maximized print preview
    ''' whose BeginPrint and PrintPage handlers read from the grid. It then calls
    ''' Bt_confirma_9_Click to rebuild the on-screen report.
    ''' </summary>
    Private Sub ImprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem.Click

        MyConnection = connection

        Me.RelatorioTitulo = "Relatório de Consumo"

        Dim pd As New PrintDocument
        ' BeginPrint and EndPrint are wired alongside PrintPage, so the paging state is reset
        ' before each render and the page handler starts from a known state.
        AddHandler pd.PrintPage, AddressOf Me.pdRelatorios_PrintPage
        AddHandler pd.BeginPrint, New PrintEventHandler(AddressOf Me.Begin_Print)
        AddHandler pd.EndPrint, New PrintEventHandler(AddressOf Me.End_Print)

        Dim ppd As New PrintPreviewDialog

        Try

            ' ConsumoJogadorImressao must see an empty grid, and Begin_Print counts its rows, so
            ' the clearing has to come before that call and before ShowDialog.
            DataGridView12.Rows.Clear()
        Catch ex As Exception

        End Try
        DataGridView12.Refresh()

        ConsumoJogadorImressao()

        Try
            With ppd
                .Document = pd
                .WindowState = FormWindowState.Maximized
                .PrintPreviewControl.Zoom = 1.0
                .Text = "RELATÓRIO DE CONSUMO"  ' altera o texto da barra de título
                .ShowDialog()

            End With
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try

        ppd.Dispose()
        pd.Dispose()

        ' Because the grid was replaced by the print layout, the confirm handler is invoked again
        ' after the preview closes.
        Bt_confirma_9_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Resets the shared paging and grouping fields before each print run. The preview and a print
    ''' from the preview dialog each raise BeginPrint, so both start at page 1.
    ''' </summary>
    Private Sub Begin_Print(sender As Object, e As PrintEventArgs)
        ' The row count captured here is the number of grid rows the page handler has to place
        ' across pages.
        TotalLinhaGeral = DataGridView12.Rows.Count
        TotalLinhaPasou = TotalLinhaGeral

        lP = 0
        paginaAtual = 1

        Pagina = 1
        GrandTotal = Nothing
        ClienteAnt = Nothing
        Mesmo = False
        ImprimirTotal = False
    End Sub

End Class
