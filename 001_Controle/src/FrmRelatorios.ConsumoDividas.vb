' Builds client debt and consumption reports from MySQL into DataGridView12.
' RelatoriosDividasJogadores_5140 shapes the grid and reads the period from fr_dataini and
' fr_datafim. It then builds one SELECT per checked kind (M, F, T), joins them with UNION into the
' shared Sql field, and calls SaldoJog_5140. ConsumoJogador_5140 runs whatever query Sql holds on
' connection1 and writes either one grid row per reader row or detailed rows with a coloured TOTAL
' row after each client's block. The radio and text handlers only toggle visibility, or set the
' shared Analitico flag and call VerifcarTipoRk.
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices

Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the query in Sql row by row, and ChkCxCAnalitico picks the layout. The unchecked
    ''' layout adds one grid row per reader row. The checked layout also keeps running totals per
    ''' client and inserts a TOTAL row whenever the Cliente value changes, so the query must return
    ''' each client's rows next to each other.
    ''' </summary>
    Private Sub ConsumoJogador_5140()
        Dim cmmd As MySqlCommand = connection1.CreateCommand
        Dim Leitor As MySqlDataReader = Nothing
        Dim jogador As String
        jogador = Nothing
        If Trim(Cbo_clientes.Text) = Nothing Then
            jogador = Nothing
        Else
            ' The combo text is expected as name, two spaces, dash, space, then the CPF. The piece
            ' after the separator is trimmed and escaped before it goes inside the quoted
            ' condition.
            Dim BuscarJogador() As String = Split(Cbo_clientes.Text, "  - ")
            Dim Jg0 As String = BuscarJogador(1)
            jogador = "cl_cpf='" & MySqlHelper.EscapeString(Trim(Jg0)) & "' AND "
        End If
        ' Closing before opening gives a freshly opened connection whether or not an earlier call
        ' left it open, since opening an already open MySqlConnection throws.
        connection1.Close()
        connection1.Open()
        ' Sql is the shared query text. Here it must return Cliente, Comprado, mo_valor and
        ' Pagado. In the detailed layout it must also return Documento, Data, Evento, Consumo,
        ' mo_tipo_pagamento, Devolvidos, mo_recebido, mo_usuario, mo_desc and mo_observacao, or
        ' the reader lookups by name throw.
        cmmd.CommandText = Sql
        Dim inc As Integer
        inc = 0

        Try
            Leitor = cmmd.ExecuteReader

        Catch ex As Exception
            ' If the query fails to run, the message is shown and no rows are added.
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim mo_cartao As String
        Dim mo_documento As String
        Dim mo_data As Date
        Dim mo_cx_id As String
        Dim mo_usuario As String
        Dim mo_fechamento As String
        Dim mo_codmat As String
        Dim Comprado, Pagocat, cpagto, Devolvidos, Recebido As Decimal
        Dim TipoPagamento As String
        Dim mo_desc As Decimal
        Dim qqTotal, Cqtotal, qpago, qDevolvidos, qRecebido As Decimal
        Dim qDesc As Decimal
        Dim mo_subtotal As Decimal
        Dim Compara_cliente, Cqdocumento As String

        Dim mo_observacao As String

        ' inc is never changed, so the loop ends only when Read returns False or a MySqlException
        ' is caught.
        Do While inc = 0
            ' Per-row values are cleared on each pass, so a NULL column in this row shows as empty
            ' or zero instead of the previous row's value. The client comparison and the running
            ' totals are not cleared here and carry across rows.
            mo_cartao = Nothing
            mo_documento = Nothing
            mo_data = Nothing
            mo_cx_id = " "
            mo_usuario = " "
            Comprado = Nothing
            Pagocat = Nothing
            cpagto = Nothing
            mo_fechamento = " "
            Devolvidos = Nothing
            Recebido = Nothing
            TipoPagamento = " "
            mo_codmat = " "
            mo_observacao = Nothing

            Try
                mo_desc = Nothing


                If Leitor.Read Then
                    Dim multiplica As Decimal


                    ' multiplica starts at zero on each row, so a row that skips the product (a
                    ' FECHAMENTO row in the detailed layout) adds nothing to the totals.
                    multiplica = 0
                    ' Summary layout: one grid row per reader row with the client, Comprado times
                    ' mo_valor, and Pagado. For example, Comprado 3 at mo_valor 20 gives 60.
                    If ChkCxCAnalitico.Checked = False Then

                        If Not IsDBNull(Leitor("Cliente")) Then mo_cartao = CStr(Leitor("Cliente"))

                        If Not IsDBNull(Leitor("Comprado")) Then Comprado = CDec(Leitor("Comprado"))

                        If Not IsDBNull(Leitor("mo_valor")) Then cpagto = CDec(Leitor("mo_valor"))
                        If Not IsDBNull(Leitor("Pagado")) Then Recebido = CDec(Leitor("Pagado"))

                        multiplica = Comprado * cpagto

                        With DataGridView12
                            .Rows.Add(mo_cartao, multiplica, Recebido)
                            .ToString()
                        End With

                    Else
                        If Not IsDBNull(Leitor("Cliente")) Then mo_cartao = CStr(Leitor("Cliente"))

                        ' Client break: when this row's client differs from the previous non-empty
                        ' one, the totals gathered so far belong to the previous client and are
                        ' written out before this row is added. The first row has no previous
                        ' client, so no TOTAL row comes before it.
                        If Trim(mo_cartao) <> vbNullString Then
                            If Trim(Compara_cliente) <> vbNullString Then
                                If Trim(mo_cartao) <> Trim(Compara_cliente) Then
                                    ' Receives the document of the previous client's last row,
                                    ' kept in Cqdocumento.
                                    DididasTotalJog(Cqdocumento)
                                    ' Balance is paid plus returned, minus the consumed total,
                                    ' minus received. For example, paid 30, returned 20, total 100
                                    ' and received 10 give -60, which colours the Saldo cell red.
                                    mo_subtotal = qpago + qDevolvidos - Cqtotal - qRecebido
                                    With DataGridView12
                                        ' The 14 values line up by position with the detail row.
                                        ' Cqtotal, qDesc, qpago, qDevolvidos and qRecebido take
                                        ' the positions of multiplica, mo_desc, Recebido,
                                        ' Devolvidos and Pagocat, and the balance, formatted with
                                        ' two decimals, goes in position 13.
                                        .Rows.Add("TOTAL", "", "", "", "", "", "", Cqtotal, qDesc, qpago, "", qDevolvidos, qRecebido, Format(mo_subtotal, "N2"))
                                        .ToString()
                                    End With
                                    DataGridView12.Refresh()
                                    ' Styling reaches the new last row through column names, so
                                    ' the grid must have columns named Cliente, Desconto, Total,
                                    ' Pago, Devolvido, Recebido and Saldo.
                                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Cliente").Style.BackColor = Color.Black
                                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Cliente").Style.ForeColor = Color.White
                                    If qDesc > 0 Then
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Desconto").Style.BackColor = Color.Yellow
                                    Else
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Desconto").Style.BackColor = Color.White
                                    End If
                                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Total").Style.BackColor = Color.LightSalmon
                                    ' Pago is green when positive and light yellow when zero; a
                                    ' negative sum keeps the default style.
                                    If qpago > 0 Then
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Pago").Style.BackColor = Color.Green
                                    ElseIf qpago = 0 Then
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Pago").Style.BackColor = Color.LightYellow
                                    End If
                                    If qDevolvidos > 0 Then
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Devolvido").Style.BackColor = Color.LightSalmon
                                    Else
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Devolvido").Style.BackColor = Color.White
                                    End If
                                    If qRecebido > 0 Then
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Recebido").Style.BackColor = Color.LightBlue
                                    Else
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Recebido").Style.BackColor = Color.White
                                    End If
                                    ' Saldo colours: negative is red, positive is blue, and zero
                                    ' is light yellow.
                                    If mo_subtotal < 0 Then
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Saldo").Style.BackColor = Color.Red
                                    ElseIf mo_subtotal > 0 Then
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Saldo").Style.BackColor = Color.Blue
                                    ElseIf mo_subtotal = 0 Then
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Saldo").Style.BackColor = Color.LightYellow
                                    Else
                                        DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Saldo").Style.BackColor = Color.Green
                                    End If
                                    ' The running totals restart here, and the current row's own
                                    ' values are then added to them further down, so the new
                                    ' client's block starts with this row.
                                    Cqtotal = Nothing
                                    qpago = Nothing
                                    qDevolvidos = Nothing
                                    qRecebido = Nothing
                                    qDesc = Nothing
                                    Compara_cliente = mo_cartao
                                End If
                            End If
                        End If
                        If Not IsDBNull(Leitor("Documento")) Then mo_documento = CStr(Leitor("Documento"))
                        If Not IsDBNull(Leitor("Data")) Then mo_data = CDate(Leitor("Data"))
                        If Not IsDBNull(Leitor("Evento")) Then mo_cx_id = CStr(Leitor("Evento"))
                        If Not IsDBNull(Leitor("Consumo")) Then mo_fechamento = CStr(Leitor("Consumo"))
                        If Not IsDBNull(Leitor("Comprado")) Then Comprado = CDec(Leitor("Comprado"))

                        If Not IsDBNull(Leitor("mo_valor")) Then cpagto = CDec(Leitor("mo_valor"))
                        If Not IsDBNull(Leitor("Pagado")) Then Recebido = CDec(Leitor("Pagado"))
                        If Not IsDBNull(Leitor("mo_tipo_pagamento")) Then TipoPagamento = CStr(Leitor("mo_tipo_pagamento"))
                        If Not IsDBNull(Leitor("Devolvidos")) Then Devolvidos = CDec(Leitor("Devolvidos"))
                        If Not IsDBNull(Leitor("mo_recebido")) Then Pagocat = CDec(Leitor("mo_recebido"))
                        If Not IsDBNull(Leitor("mo_usuario")) Then mo_usuario = CStr(Leitor("mo_usuario"))
                        ' mo_desc goes through a string before CDec, so it is parsed with the
                        ' current culture's number format.
                        If Not IsDBNull(Leitor("mo_desc")) Then mo_desc = CDec(CStr(Leitor("mo_desc")))

                        ' A Consumo value of FECHAMENTO, in any letter case, shows zero quantity
                        ' and price and adds nothing. Other rows add their product to qqTotal,
                        ' which only this detailed layout accumulates and later adds to
                        ' Txt_Total_Cta.
                        If mo_fechamento.ToUpper = "FECHAMENTO" Then
                            Comprado = 0
                            cpagto = 0
                        Else
                            multiplica = Comprado * cpagto
                            qqTotal = qqTotal + multiplica
                        End If

                        If Not IsDBNull(Leitor("mo_observacao")) Then mo_observacao = CStr(Leitor("mo_observacao"))

                        With DataGridView12
                            .Rows.Add(mo_cartao, mo_documento, mo_data, mo_cx_id.ToUpper, mo_fechamento, Comprado, cpagto, multiplica, mo_desc, Recebido, TipoPagamento, Devolvidos, Pagocat, mo_codmat, mo_observacao, mo_usuario)
                            .ToString()
                        End With
                    End If

                    ' Both layouts add to the per-client totals, but only the detailed layout's
                    ' TOTAL rows read them.
                    Cqtotal = Cqtotal + multiplica
                    qpago = qpago + Recebido
                    qDevolvidos = qDevolvidos + Devolvidos
                    qRecebido = qRecebido + Pagocat
                    qDesc = qDesc + mo_desc
                    ' Keeps this row's client and document for the break test on the next row.
                    Compara_cliente = mo_cartao
                    Cqdocumento = mo_documento
                Else
                    Exit Do
                End If


            Catch myerror As MySqlException
                ' A database error while reading shows the message and stops the loop. Rows
                ' already added stay, and the final TOTAL row below is still written.
                MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Do
            End Try
        Loop


        connection1.Close()

        ' Txt_Total_Cta must hold text that CDec can parse in the current culture, such as the
        ' 0,00 set by RelatoriosDividasJogadores_5140. The -1 lets FormatCurrency use the regional
        ' default number of decimals.
        If ChkCxCAnalitico.Checked = True Then
            Txt_Total_Cta.Text = FormatCurrency(CDec(Txt_Total_Cta.Text) + qqTotal, -1)

            ' Inside the loop a TOTAL row is written only when a new client starts, so the last
            ' client's totals are written here, after the reader is exhausted.
            If DataGridView12.Rows.Count > 0 Then
                mo_subtotal = qpago + qDevolvidos - Cqtotal - qRecebido
                With DataGridView12
                    .Rows.Add("TOTAL", "", "", "", "", "", "", Cqtotal, qDesc, qpago, "", qDevolvidos, qRecebido, Format(mo_subtotal, "N2"))
                    .ToString()
                End With
                DataGridView12.Refresh()
                DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Cliente").Style.BackColor = Color.Black
                DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Cliente").Style.ForeColor = Color.White
                If qDesc > 0 Then
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Desconto").Style.BackColor = Color.Yellow
                Else
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Desconto").Style.BackColor = Color.White
                End If
                DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Total").Style.BackColor = Color.LightSalmon
                If qpago > 0 Then
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Pago").Style.BackColor = Color.Green
                ElseIf qpago = 0 Then
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Pago").Style.BackColor = Color.LightYellow
                End If
                If qDevolvidos > 0 Then
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Devolvido").Style.BackColor = Color.LightSalmon
                Else
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Devolvido").Style.BackColor = Color.White
                End If
                If qRecebido > 0 Then
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Recebido").Style.BackColor = Color.LightBlue
                Else
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Recebido").Style.BackColor = Color.White
                End If

                If mo_subtotal < 0 Then
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Saldo").Style.BackColor = Color.Red
                ElseIf mo_subtotal > 0 Then
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Saldo").Style.BackColor = Color.Blue
                ElseIf mo_subtotal = 0 Then
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Saldo").Style.BackColor = Color.LightYellow
                Else
                    DataGridView12.Rows(DataGridView12.Rows.Count - 1).Cells("Saldo").Style.BackColor = Color.Green
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' The presence options group is shown only while a ranking id is entered.
    ''' </summary>
    Private Sub Cbo_Id_ranking_TextChanged(sender As Object, e As EventArgs) Handles Cbo_Id_ranking.TextChanged
        'VERIFICA TIPO DE RELATORIO (RANKING x PRESENCA x CAIXA) 
        If Trim(Cbo_Id_ranking.Text) = vbNullString Then
            GbxRelatorioPresenca.Visible = False
        Else
            GbxRelatorioPresenca.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on the button that becomes unchecked. Testing Checked makes only
    ''' the newly selected button set Analitico and call VerifcarTipoRk, once per switch.
    ''' </summary>
    Private Sub Rdb_Excel_Analitico_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Excel_Analitico.CheckedChanged
        'VERIFICA SE O RELATORIO SERA FEITO DE MANEIRA DETALHADA
        If Rdb_Excel_Analitico.Checked = True Then
            Analitico = True
            VerifcarTipoRk()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the detailed button, with Analitico set to False.
    ''' </summary>
    Private Sub Rdb_Excel_Sintetico_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Excel_Sintetico.CheckedChanged
        'VERIFICA SE O RELATORIO SERA FEITO  DE MANEIRA SINTETICA
        If Rdb_Excel_Sintetico.Checked = True Then
            Analitico = False
            VerifcarTipoRk()
        End If
    End Sub

    ''' <summary>
    ''' In programmatic mode a header click no longer re-sorts rows by itself, so rows keep the
    ''' order the report wrote them in, such as each TOTAL row after its client's block. An
    ''' exception leaves the remaining columns unchanged.
    ''' </summary>
    Public Sub ColunEncabeCogelado()
        'PREVINE BUG DE ORDENAMENTO DAS COLUNAS DO DATAGRIDVIEW QUANDO BUSCADO
        Try
            For j = 0 To DataGridView12.ColumnCount - 1
                DataGridView12.Columns(j).SortMode = DataGridViewColumnSortMode.Programmatic
            Next
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub RelatoriosDividasJogadores_5140()
        Dim idcliente As String

        ' DataSource is cleared first because ColumnCount cannot be set on a bound grid. Setting
        ' ColumnCount to 5 drops extra columns and adds missing ones.
        DataGridView12.DataSource = Nothing
        DataGridView12.Enabled = True
        DataGridView12.ReadOnly = True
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

        ' The ITENS column is shown only in the detailed layout, whose queries return an Itens
        ' field.
        If ChkCxCAnalitico.Checked = True Then
            DataGridView12.Columns(3).Visible = True
        Else
            DataGridView12.Columns(3).Visible = False
        End If

        DataGridView12.Columns(4).Name = "VALOR"
        DataGridView12.Columns(4).Width = 250
        DataGridView12.Columns(4).ReadOnly = True
        ' N2 formats only numeric cell values; text cells are shown as they are.
        DataGridView12.Columns(4).DefaultCellStyle.Format = "N2"
        ' The date boxes are read by position as dd/mm/yyyy: characters 0-1 are the day, 3-4 the
        ' month and 6-9 the year, reassembled below as yyyy-mm-dd for MySQL. Text shorter than ten
        ' characters makes Substring throw.
        dataini = fr_dataini.Text
        datafim = fr_datafim.Text
        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)

        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)

        ' Starts the report total at zero; ConsumoJogador_5140 adds its detailed total to this
        ' text.
        Txt_Total_Cta.Text = "0,00"

        idcliente = Nothing
        ' idcliente becomes a leading cl_cpf condition ending in AND, placed right after WHERE.
        ' Left as Nothing, it concatenates as an empty string, so every client is included.
        If Trim(Cbo_clientes.Text) = Nothing Then
            idcliente = Nothing
        Else
            Dim BuscarCliente() As String = Split(Cbo_clientes.Text, "  - ")
            ' Text without the separator is rejected before the second piece is indexed.
            If BuscarCliente.Length < 2 Then
                MsgBox("Favor verificar o nome na lista.")
                Exit Sub
            End If
            Dim Cli0 As String = BuscarCliente(1)
            idcliente = "cl_cpf='" & MySqlHelper.EscapeString(Trim(Cli0)) & "' AND "
        End If

        ' Sql is a shared field. Each checked kind appends one SELECT, and UNION joins them. UNION
        ' needs matching column counts, and within each layout the three SELECTs agree: 12 columns
        ' in the detailed layout and 9 in the summary.
        Sql = Nothing
        If ChkCxM.Checked = True Then
            ' tipo_rel is a quoted literal placed in the IN list, here limiting rows to kind M.
            tipo_rel = "'M'"
            If ChkCxCAnalitico.Checked = True Then
                ' Kind M leaves out rows whose mo_status is F. Saldo is value minus paid minus
                ' returned. For example, quantity 2 at 15 with 10 paid and 5 returned gives 15.
                Sql = "SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo, ma_nome as Itens , cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, cl_nome as Cliente,mo_id,mo_ma_status,  mo_status as A_F FROM(movimento, Caixa, cliente, material) where " & idcliente & " mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_ma_status in (" & tipo_rel & ") and mo_status <> 'F' and cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' and cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' and ma_codmat=mo_codmat group by mo_cpf,mo_ma_status,mo_cx_id,mo_codmat "
            Else
                Sql = "SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo, cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, cl_nome as Cliente, mo_status as A_F FROM(movimento, Caixa, cliente) where " & idcliente & " mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_ma_status in (" & tipo_rel & ") and mo_status <> 'F' and cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' and cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' group by mo_cpf,mo_ma_status,mo_cx_id "
            End If
        End If

        If ChkCxF.Checked = True Then
            ' The F queries filter on the literal 'F' and do not read tipo_rel.
            tipo_rel = "'F'"
            If Trim(Sql) <> vbNullString Then
                ' Plain UNION also drops rows that are identical, across or within the parts.
                Sql = Sql & " UNION "
            End If
            If ChkCxCAnalitico.Checked = True Then
                ' Kind F computes Saldo from quantities and with the opposite sign to M and T:
                ' paid plus returned minus quantity, minus received. For example, quantity 5, paid
                ' 2, returned 1 and received 0 give -2. Itens adds mo_tipo_compra in brackets when
                ' it is not blank, and grouping by mo_id keeps movements apart.
                Sql = Sql & " SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo,
IF(TRIM(mo_tipo_compra)<> '', CONCAT(ma_nome ,' (',mo_tipo_compra,')'),ma_nome) as Itens , cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total,
cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol,cast((sum(mo_pago+mo_devolvidas-mo_quantidade)-sum(mo_recebido)) as DECIMAL(10,0)) as Saldo,
cl_nome as Cliente,mo_id,mo_ma_status,  mo_status as A_F
FROM(movimento, material, cliente,Caixa)
where " & idcliente & "  mo_cx_id = cx_id
and mo_codmat = ma_codmat
and ma_status = 'F'
and mo_ma_status = 'F'
and mo_cpf = cl_cpf
AND cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' and cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "'
group by mo_cpf,mo_ma_status,mo_cx_id,mo_codmat,mo_tipo_compra,mo_id "
            Else
                ' Summary F reports quantities rather than money, rounded to whole numbers by
                ' DECIMAL(10,0). It labels the client as nickname-name when a nickname exists.
                Sql = Sql & "SELECT mo_cartao as Cartao,
DATE_FORMAT(cx_data,'%d-%m-%Y') as Data,
mo_ma_status as Tipo,
cast(sum(mo_quantidade) as DECIMAL(10,0)) as Total,
cast(sum(mo_pago) as DECIMAL(10,0)) as Pago,
cast(sum(mo_devolvidas) as DECIMAL(10,0)) as Devol,
cast((sum(mo_pago+mo_devolvidas-mo_quantidade)-sum(mo_recebido)) as DECIMAL(10,0)) as Saldo,
if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente,mo_status as A_F
FROM(movimento, material, cliente,Caixa)
where " & idcliente & " mo_cx_id = cx_id
and mo_codmat = ma_codmat
and ma_status = 'F'
and mo_ma_status = 'F'
and mo_cpf = cl_cpf
AND cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' and cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "'
group by cl_cpf,mo_cartao,mo_status,mo_cx_id"
            End If
        End If

        If ChkCxT.Checked = True Then
            tipo_rel = "'T'"
            If Trim(Sql) <> vbNullString Then
                Sql = Sql & " UNION "
            End If
            If ChkCxCAnalitico.Checked = True Then
                ' Detailed T also joins torneio on tr_id equal to mo_codmat and requires ma_status
                ' to match mo_ma_status. It subtracts mo_valor_gratuito from the summed value of
                ' each group.
                Sql = Sql & " SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo, IF(TRIM(mo_tipo_compra)<> '', CONCAT(ma_nome ,' (',mo_tipo_compra,')'),ma_nome) as Itens , cast(sum(mo_quantidade*mo_valor)-mo_valor_gratuito as decimal(10,2)) as Total, cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, sum((mo_quantidade*mo_valor)-mo_valor_gratuito - mo_pago - mo_devolvidas) as Saldo, cl_nome as Cliente,mo_id, mo_ma_status,  mo_status as A_F FROM(movimento, Caixa, cliente, material,torneio) where " & idcliente & " mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_ma_status in (" & tipo_rel & ") and mo_status <> 'F' and cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' and cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' and ma_codmat=mo_codmat  and ma_status=mo_ma_status  and tr_id=mo_codmat group by mo_cpf,mo_ma_status,mo_cx_id,mo_codmat,mo_tipo_compra,mo_id "
            Else
                ' mo_valor_gratuito is subtracted per row, inside the sum, as Saldo does. For
                ' example, two rows of 1 at 50 with 10 free each give 80.
                Sql = Sql & " SELECT mo_cartao as Cartao, DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo, cast(sum(mo_quantidade*mo_valor-mo_valor_gratuito) as decimal(10,2)) as Total, cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, sum((mo_quantidade*mo_valor)-mo_valor_gratuito - mo_pago - mo_devolvidas) as Saldo, cl_nome as Cliente, mo_status as A_F FROM(movimento, Caixa, cliente) where " & idcliente & " mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_ma_status in (" & tipo_rel & ") and mo_status <> 'F' and cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' and cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' group by mo_cpf,mo_ma_status,mo_cx_id "
            End If
        End If

        ' Nothing runs when no kind is checked, since Sql then stays empty. The ORDER BY applies
        ' to the whole union: the summary sorts by client and then by ascending Saldo, and the
        ' detailed list by client, movement id and kind, keeping each client's rows together.
        If Trim(Sql) <> vbNullString Then
            If ChkCxCAnalitico.Checked = False Then
                Sql = Sql & "   order by cliente,Saldo ASC "
            Else
                Sql = Sql & " order by Cliente,mo_id,mo_ma_status "
            End If
            SaldoJog_5140()

        End If
    End Sub
End Class
