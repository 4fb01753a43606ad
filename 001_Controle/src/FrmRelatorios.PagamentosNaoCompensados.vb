' Produces payment reports on the shared grid DataGridView12 from MySQL data on movements, cash
' sessions and clients: totals per payment type, social-action amounts, and received but uncleared
' fichas payments. It also fills the payment-type combo and handles the checkbox that prepares the
' screen for the uncleared report. Each query method closes and reopens the shared connection1,
' may filter by the CPF found after the "  - " separator in the client combo text, and reads rows
' one by one into the grid. Totals are kept in Txt_Total_Cta as text. Date bounds and tipo_rel
' live in class fields shared between methods, so the order in which reports run affects what the
' next one reads.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Funcoes
Imports System.Data.SqlClient
Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists paid movements grouped per client, module, cash session, payment type and time, adding
    ''' each group to the grid with its cash plus card amount and a running total. The filters
    ''' tipo_rel and mo_tipo_pag and the date parts dia_ini through ano_fim are read here but never
    ''' set, so they must be filled before this runs.
    ''' </summary>
    Private Sub RelTipoPagamento()
        Dim cmd As MySqlCommand = connection1.CreateCommand

        Dim dataReader As MySqlDataReader = Nothing

        Dim contador As Integer

        ' cpf first holds the CPF text and later the SQL fragment placed before mo_cx_id; with no
        ' client chosen it stays Nothing and adds no text to the query.
        Dim cpf As String = Nothing

        Dim PartsCliente As [String]()
        Dim Seperador As [String] = "  - "

        If Trim(Cbo_clientes.Text) <> Nothing Then
            PartsCliente = Split(Cbo_clientes.Text, Seperador)
            ' The combo text must contain "  - " with the CPF right after it. Without the
            ' separator, Split returns one part and the user is asked to check the name.
            If PartsCliente.Length < 2 Then
                MsgBox("Favor verificar o nome na lista.")
                Exit Sub
            End If
            cpf = PartsCliente(1)
            ' The parameter can be added before CommandText is set because the same cmd object
            ' later runs the query.
            cmd.Parameters.AddWithValue("@cpf", Trim(cpf))
            cpf = "cl_cpf=@cpf AND "
        End If
        ' Closing first lets Open succeed whether or not another method left the shared connection
        ' open.
        connection1.Close()
        connection1.Open()
        ' Dates are rebuilt as year-month-day text to compare with cx_data. Sums are per group, so
        ' one grid row can cover several movements that share client, module, cash session,
        ' payment type and timestamp, and only groups with mo_pago above zero are returned.
        cmd.CommandText = "SELECT cl_nome as 'Nome', mo_ma_status as Tipo, DATE_FORMAT(mo_data,'%d/%m/%Y %H:%i:%s') as Data, mo_tipo_pagamento, cast(sum(mo_pago) as decimal(10,2)) as Pago, mo_valor_cartao_cobrado, mo_cartao as Cartao, cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, cast(sum(mo_vale) As Decimal(10, 2)) As Vale, mo_status as A_F FROM(movimento, Caixa, cliente) where " & cpf & " mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_ma_status in (" & tipo_rel & ") and mo_tipo_pag in (" & mo_tipo_pag & ")  and cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' and cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' AND mo_pago>0  group by mo_cpf,mo_ma_status,mo_cx_id,mo_tipo_pag,mo_data  order by cl_nome,mo_data,mo_ma_status,mo_id"

        contador = 0
        Try
            dataReader = cmd.ExecuteReader
        Catch myerror As Exception
            MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Txt_Total_Cta.Text = Format(0D, "N2")

        ' contador is never changed, so the loop ends only through Exit Do, when Read finds no
        ' more rows or a MySqlException is raised.
        Do While contador = 0
            Try
                If dataReader.Read Then
                    Dim nome_cliente As String = Nothing
                    Dim tipo_pg As String = Nothing
                    Dim data_msg As String = Nothing
                    Dim pagto_forma As String = Nothing
                    Dim pag_em_dinheiro As Decimal = Nothing
                    Dim pag_cartao As String = Nothing
                    Dim pag_tot As Decimal

                    nome_cliente = dataReader("Nome")
                    tipo_pg = dataReader("Tipo")
                    data_msg = dataReader("Data")
                    pagto_forma = dataReader("mo_tipo_pagamento")
                    pag_em_dinheiro = dataReader("Pago")
                    pag_cartao = dataReader("mo_valor_cartao_cobrado")
                    ' The module codes T, F and M are shown as words; any other code is shown as
                    ' read.
                    If tipo_pg = "T" Then
                        tipo_pg = "Torneio"

                    ElseIf tipo_pg = "F" Then
                        tipo_pg = "Fichas"
                    ElseIf tipo_pg = "M" Then
                        tipo_pg = "Bar"
                    End If
                    ' pag_cartao is text, and the addition converts it to a number: cash 10 and
                    ' card 5.5 give a row total of 15.5.
                    pag_tot = pag_em_dinheiro + (pag_cartao)

                    With DataGridView12.Rows
                        .Add(New Object() {nome_cliente, tipo_pg, data_msg, pagto_forma, pag_em_dinheiro, pag_cartao, pag_tot})
                        .ToString()
                    End With
                    ' Adding a Decimal to the text box value converts the text to a number and
                    ' stores the sum back as text; it is reformatted with two decimals once the
                    ' loop ends.
                    Txt_Total_Cta.Text += pag_tot
                Else
                    Exit Do
                End If

            Catch myerror As MySqlException
                MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Do
            Finally

            End Try
        Loop
        connection1.Close()

        Txt_Total_Cta.Text = Format(CDec(Txt_Total_Cta.Text), "N2")


    End Sub

    ''' <summary>
    ''' When checked, switches the screen to the uncleared-payments report: unticks the other report
    ''' options, hides their controls, shows the filter panels with the date pickers enabled and
    ''' loads the client list. When unticked, it only disables and clears the ranking, tournament
    ''' and player selectors and the date pickers.
    ''' </summary>
    Private Sub Chk_NaoCompensados_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_NaoCompensados.CheckedChanged
        If Chk_NaoCompensados.Checked = True Then

            ChkHistoricoDeEntrada.Checked = False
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
            Lbl_seleccionado.Text = "NÃO COMPENSADOS"
            Busca_cliente_todos()

            Cbo_Id_ranking.Enabled = False
            Cbo_Produtos.Enabled = False

            ' The grid loses all its columns here; the report methods in this class set
            ' ColumnCount and the column names themselves.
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

            ' The report menu entry is shown and the print entry hidden while this option is
            ' active.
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
    ''' <summary>
    ''' Lists social-action amounts per client from relatorio_acaosocial for closed records
    ''' (rac_fechamento=1) whose cash-session date lies in the picker range. It then totals the
    ''' VALOR(ES) column through Totalizador.
    ''' </summary>
    Private Sub RelatorioAcaoSocial()
        Dim cliente As String = Nothing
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

        ' The picker text is read by position in a dd/MM/yyyy layout: characters 0-1 are the day,
        ' 3-4 the month and 6-9 the year, which the query joins back as year-month-day. They are
        ' stored in class fields, so later reports reuse them.
        dataini = fr_dataini.Text
        datafim = fr_datafim.Text

        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)
        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)

        Dim filtro_data As String = Nothing
        If Trim(Cbo_clientes.Text) <> Nothing Then
            Dim parts As String()
            Try
                ' Split returns a single part when the separator is missing, so parts(1) throws
                ' and the catch below handles it.
                parts = Split(Cbo_clientes.Text, "  - ")
                cliente = parts(1)
                filtro_data = " AND rac_cpf=@cpf "
            Catch ex As Exception
                ' A client text without the separator ends the report with a message, leaving only
                ' the empty columns.
                MsgBox("Favor verificar o nome na lista.")
                Exit Sub
            End Try
        End If


        Dim cmd As MySqlCommand = connection1.CreateCommand
        Dim dataReader As MySqlDataReader = Nothing
        connection1.Close()
        connection1.Open()
        cmd.CommandText = Nothing
        cmd.CommandText = "SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,'  - ',cl_cpf) ,cl_nome) as Cliente,cl_cpf,DATE_FORMAT(cx_data,'%d-%m-%Y') as DATA,rac_valor as VALOR FROM relatorio_acaosocial,caixa,cliente WHERE rac_cx_id=cx_id " & filtro_data & " and cl_cpf=rac_cpf AND cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' AND cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' and rac_fechamento=1 "
        ' The parameter is added only when a client filter was built, matching the @cpf inside
        ' filtro_data.
        If filtro_data IsNot Nothing Then cmd.Parameters.AddWithValue("@cpf", Trim(cliente))

        Try
            dataReader = cmd.ExecuteReader
        Catch myerror As Exception
            MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Dim data_tmp As String = Nothing
        Dim valor As Decimal = Nothing
        Dim nome As String = Nothing
        ' The three variables are not cleared between rows, so a DBNull column repeats the
        ' previous row's value. A row is added only when its date text differs from DATA.
        While dataReader.Read
            If Not IsDBNull(dataReader("DATA")) Then data_tmp = dataReader("DATA")
            If Not IsDBNull(dataReader("VALOR")) Then valor = dataReader("VALOR")
            If Not IsDBNull(dataReader("Cliente")) Then nome = dataReader("Cliente")
            If data_tmp <> DATA Then
                With DataGridView12.Rows
                    .Add(New Object() {nome, data_tmp, valor})
                End With

            End If
        End While
        connection1.Close()
        ' Totalizador receives the value column's name after the connection is closed.
        Totalizador("VALOR(ES)")
    End Sub


    Private Sub BuscarTipoPag()
        Dim dataTable As New DataTable
        Dim sQuery As String = Nothing
        Try
            Dim dataReader1 As MySqlDataReader = Nothing
            Dim cmd As MySqlCommand = connection1.CreateCommand
            connection1.Close()
            connection1.Open()
            cmd.CommandType = CommandType.Text

            cmd.CommandText = SelectQueryTipoCbo
            dataReader1 = cmd.ExecuteReader
            ' The table takes its columns from the reader, which has to happen before Rows.Add;
            ' the added row fills only the first column and leaves the rest DBNull.
            dataTable.Load(dataReader1)
            dataTable.Rows.Add(New Object() {"TODOS"})
            With CbxPagoFech
                .DisplayMember = "tp_descricao"
                .DataSource = dataTable.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                ' Clearing Text leaves no type shown after binding, so the user starts from an
                ' empty box with autocomplete over the list items.
                .Text = Nothing
            End With
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection1.Close()
            Exit Sub
        End Try
        connection1.Close()
    End Sub
    ''' <summary>
    ''' Prepares a seven-column grid for uncleared payments and stores the picker date bounds in the
    ''' class fields. It then starts Txt_Total_Cta at zero and hands over to NaoCompensado, which
    ''' fills the rows and adds their sum to that total.
    ''' </summary>
    Private Sub RelatorioNaoCompensado()
        DataGridView12.DataSource = Nothing

        DataGridView12.Enabled = True
        DataGridView12.ReadOnly = True
        DataGridView12.ColumnCount = 7

        DataGridView12.Columns(0).Name = "Cliente"
        DataGridView12.Columns(0).Width = 250
        DataGridView12.Columns(0).ReadOnly = True
        DataGridView12.Columns(1).Name = "Modulo"
        DataGridView12.Columns(1).Width = 250
        DataGridView12.Columns(1).ReadOnly = True
        DataGridView12.Columns(2).Name = "Data"
        DataGridView12.Columns(2).Width = 250
        DataGridView12.Columns(2).ReadOnly = True
        DataGridView12.Columns(3).Name = "Tipo pagamento"
        DataGridView12.Columns(3).Width = 250
        DataGridView12.Columns(3).ReadOnly = True
        DataGridView12.Columns(4).Name = "Documento"
        DataGridView12.Columns(4).Width = 250
        DataGridView12.Columns(4).ReadOnly = True
        DataGridView12.Columns(5).Name = "Vencimento "
        DataGridView12.Columns(5).Width = 250
        DataGridView12.Columns(5).ReadOnly = True
        DataGridView12.Columns(6).Name = "Valor"
        DataGridView12.Columns(6).Width = 250
        DataGridView12.Columns(6).ReadOnly = True
        DataGridView12.Columns(6).DefaultCellStyle.Format = "N2"


        dataini = fr_dataini.Text
        datafim = fr_datafim.Text

        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)
        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)

        ' NaoCompensado adds its sum to this value, so it has to be reset on each run.
        Txt_Total_Cta.Text = FormatCurrency(0)

        Call NaoCompensado()
    End Sub

    ''' <summary>
    ''' Queries fichas movements whose payment was received but not yet cleared (mo_recebido&gt;0,
    ''' mo_compensado=0) within the date range, adding one grid row per movement.
    ''' </summary>
    Private Sub NaoCompensado()
        Dim cmd As MySqlCommand = connection1.CreateCommand
        Dim dataReader As MySqlDataReader = Nothing

        Dim ClienteCondicao As String
        Dim cpf As String

        Dim Leitura As Integer
        Dim PartsCliente As [String]()
        Dim Seperador As [String] = "  - "

        ' ClienteCondicao is the ON clause of the cliente join. With a client chosen it becomes
        ' cl_cpf=@cpf, and WHERE mo_cpf=cl_cpf then keeps only that client's movements.
        ClienteCondicao = "cl_cpf = mo_cpf"

        If Trim(Cbo_clientes.Text) <> Nothing Then

            Try
                PartsCliente = Split(Cbo_clientes.Text, Seperador)
                cpf = PartsCliente(1)
            Catch ex As Exception
                MsgBox("Favor verificar o nome na lista.")
                Exit Sub
            End Try
            ClienteCondicao = "cl_cpf=@cpf  "
            cmd.Parameters.AddWithValue("@cpf", Trim(cpf))

        End If

        connection1.Close()
        connection1.Open()
        ' tipo_rel is forced to 'F', so the fichas query that follows is always the one built; as
        ' tipo_rel is a class field, this value also stays for RelTipoPagamento. Caixa is joined
        ' on the date range, and WHERE mo_cx_id=cx_id then keeps only movements whose cash session
        ' lies inside it. The cl_cpf and cx_id conditions in WHERE drop rows the left joins left
        ' unmatched.
        tipo_rel = "'F'"

        'fichas  
        If tipo_rel = "'F'" Then cmd.CommandText = "SELECT IF((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,concat (cl_nome)) as 'Cliente', 'FICHAS' AS 'Modulo',  cx_data AS 'Data', tp_descricao as 'Tipo pagamento', mo_documento AS Documento, mo_data_compensado As Vencimento, mo_recebido AS Valor FROM movimento LEFT JOIN cliente ON " & ClienteCondicao & " LEFT JOIN tipospagamentos ON tp_id=mo_tipo_pag LEFT JOIN Caixa ON cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' AND cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' WHERE mo_cx_id=cx_id AND mo_ma_status=" & tipo_rel & " AND mo_recebido>0 AND mo_compensado=0 AND mo_cpf=cl_cpf;"

        Leitura = 0

        Try
            dataReader = cmd.ExecuteReader
        Catch myerror As Exception
            MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Dim varcliente As String = Nothing
        Dim varvencimento As Date = Nothing
        Dim vartipopagamento As String = Nothing
        Dim valor As Decimal = Nothing
        Dim Modulo As String = Nothing
        Dim Documento As String = Nothing
        Dim Vence As String = Nothing
        Dim data_mov As String = Nothing
        Dim TotalCalculoHistorico As Decimal = Nothing

        ' Leitura stays 0, so the loop ends only by Exit Do at the end of the rows or on a
        ' MySqlException.
        Do While Leitura = 0

            ' Values are reset per row, so a DBNull column shows empty instead of the previous
            ' row's value.
            varcliente = Nothing
            varvencimento = Nothing
            Modulo = Nothing
            vartipopagamento = Nothing
            valor = Nothing
            Documento = Nothing

            Try
                If dataReader.Read Then
                    If Not IsDBNull(dataReader("Cliente")) Then varcliente = dataReader("Cliente")
                    If Not IsDBNull(dataReader("Documento")) Then Documento = dataReader("Documento")
                    If Not IsDBNull(dataReader("Vencimento")) Then varvencimento = dataReader("Vencimento")
                    ' A DBNull Vencimento leaves varvencimento at Date's default, which formats as
                    ' 01-01-0001; that case is shown as an empty cell.
                    If varvencimento.ToString("dd-MM-yyyy") = "01-01-0001" Then
                        Vence = Nothing
                    Else
                        Vence = varvencimento.ToString("dd-MM-yyyy")
                    End If
                    If Not IsDBNull(dataReader("Modulo")) Then Modulo = dataReader("Modulo")
                    data_mov = Nothing
                    If Not IsDBNull(dataReader("Data")) Then data_mov = CDate(dataReader("Data")).ToString("dd-MM-yyyy")
                    If Not IsDBNull(dataReader("Tipo pagamento")) Then vartipopagamento = dataReader("Tipo pagamento")
                    If Not IsDBNull(dataReader("Valor")) Then valor = dataReader("Valor")
                    ' valor is reset to zero each row, so a DBNull Valor adds nothing to the
                    ' total.
                    TotalCalculoHistorico += valor
                    With DataGridView12.Rows
                        .Add(New Object() {varcliente, Modulo, data_mov, vartipopagamento, Documento, Vence, valor})
                        .ToString()
                    End With
                Else
                    Exit Do
                End If

            Catch myerror As MySqlException
                MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Do
            Finally

            End Try
        Loop

        connection1.Close()

        ' The sum is added to what Txt_Total_Cta already holds, which RelatorioNaoCompensado sets
        ' to zero, and the result is shown with two decimals.
        Txt_Total_Cta.Text = Format(CDec(Txt_Total_Cta.Text) + TotalCalculoHistorico, "N2")

    End Sub


End Class
