' Builds the player consumption report of FrmRelatorios in DataGridView12 from MySQL movement
' data. ConsumoJogadorImressao sets up six columns. It turns the date boxes and the chosen client
' into a UNION ALL query over the bar, cash game and tournament kinds ticked in ChkCxM, ChkCxF and
' ChkCxT, reads the result row by row and writes the sum of Valor to Txt_Total_Cta.
' RelatorioConsumoJogador_5140 builds a grouped query of the same kinds, summary or analytic
' depending on ChkCxCAnalitico, and leaves reading it to ConsumoJogador_5140 through the shared
' Sql variable. Both methods overwrite the shared Sql, tipo_rel and date-part variables on each
' call, and Totalizador sums any named grid column into Txt_Total_Cta.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills DataGridView12 with one ungrouped line per movement for the chosen period and optional
    ''' client; the grid is unbound and rows are added by hand.
    ''' </summary>
    Private Sub ConsumoJogadorImressao()
        ' Clearing DataSource first unbinds the grid, which ColumnCount and Rows.Add need in order
        ' to work.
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
        ' Only Valor gets a numeric format; N2 shows two decimals with the current culture's
        ' separators.
        DataGridView12.Columns(5).DefaultCellStyle.Format = "N2"
        DataGridView12.Refresh()

        ' The date boxes are read as dd/mm/yyyy by position: characters 0-1 are the day, 3-4 the
        ' month, 6-9 the year. A text shorter than ten characters makes Substring throw.
        dataini = fr_dataini.Text
        datafim = fr_datafim.Text
        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)
        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)
        ' Reset to a zero currency text; after the read loop it is parsed back with CDec and the
        ' period total is added to it.
        Txt_Total_Cta.Text = FormatCurrency(0)
        Dim ClienteCondicao As String = Nothing
        Dim pureCPF As String = Nothing
        ' An empty combo means all clients: ClienteCondicao stays Nothing, which concatenates as
        ' an empty string and leaves the WHERE clause without a CPF test.
        If Trim(Cbo_clientes.Text) <> Nothing Then
            ' The combo text must contain "  - " (two spaces, hyphen, space). The CPF is the piece
            ' after it. Without the separator, the user is asked to check the name.
            If UBound(Split(Cbo_clientes.Text, "  - ")) < 1 Then
                MsgBox("Favor verificar o nome na lista.")
                Exit Sub
            End If
            ' Only the piece after the first separator is used; it is trimmed when bound to @cpf.
            pureCPF = Split(Cbo_clientes.Text, "  - ")(1)
            ClienteCondicao = "cl_cpf=@cpf AND "
        End If
        Sql = Nothing
        ' Each ticked kind appends a SELECT with the same six aliased columns in the same order,
        ' as UNION ALL requires. tipo_rel is set just before its SELECT, so each one gets its own
        ' status letter. Dates are rebuilt as 'yyyy-mm-dd', and both ends are inclusive on
        ' cx_data.
        If ChkCxM.Checked = True Then
            tipo_rel = "'M'"
            ' Bar lines take any material code above zero, and Valor is mo_valor.
            Sql = "SELECT cl_nome as Cliente,cl_cpf as Documento,mo_data as Data,'BAR' as Evento, ma_nome as Consumo, mo_valor as Valor FROM (movimento,Caixa,material,cliente) WHERE " & ClienteCondicao & " mo_cx_id = cx_id AND mo_codmat>0 AND ma_codmat=mo_codmat AND cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' AND cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' AND mo_ma_status=" & tipo_rel & " AND cl_cpf=mo_cpf  and ma_status=mo_ma_status  "
        End If
        If ChkCxF.Checked = True Then
            tipo_rel = "'F'"
            ' " UNION ALL " is only inserted once a previous SELECT exists. ALL keeps rows that are
            ' identical in every column, such as two equal movements in the same second.
            If Trim(Sql) <> Nothing Then Sql &= " UNION ALL "
            ' Cash game lines take only material code 4, and Valor here is mo_pago plus
            ' mo_quantidade rather than mo_valor.
            Sql &= " SELECT cl_nome as Cliente,cl_cpf as Documento, mo_data as Data,'Cash game' as Evento, ma_nome as Consumo, (mo_pago+mo_quantidade) as Valor FROM (movimento,Caixa,material,cliente) WHERE " & ClienteCondicao & "  mo_cx_id = cx_id AND mo_codmat=4 AND ma_codmat=mo_codmat AND cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' AND cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' AND mo_ma_status=" & tipo_rel & " AND cl_cpf=mo_cpf and ma_status=mo_ma_status  "
        End If
        If ChkCxT.Checked = True Then
            tipo_rel = "'T'"
            If Trim(Sql) <> Nothing Then Sql &= " UNION ALL "
            ' Tournament lines join torneio on tr_id=mo_codmat in the FROM list, so a movement
            ' with no matching tournament is left out. Evento is the tournament name and Consumo
            ' is mo_tipo_compra.
            Sql &= " SELECT cl_nome as Cliente,cl_cpf as Documento,mo_data as Data,tr_nome as Evento, mo_tipo_compra as Consumo, mo_valor as Valor FROM (movimento,Caixa,torneio,cliente,material ) WHERE " & ClienteCondicao & " mo_cx_id = cx_id AND tr_id=mo_codmat AND cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' AND cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' AND mo_ma_status=" & tipo_rel & " AND ma_codmat=mo_codmat AND cl_cpf=mo_cpf and ma_status=mo_ma_status "
        End If
        ' With no kind ticked there is no query; the grid keeps its empty columns and the total
        ' stays at zero.
        If Trim(Sql) = Nothing Then Exit Sub
        ' An ORDER BY after the last SELECT sorts the whole union, using the aliases of the first
        ' SELECT.
        Sql &= " ORDER BY Cliente,Data,Evento "
        Dim cmd As MySqlCommand = connection1.CreateCommand()

        Dim Reader As MySqlDataReader = Nothing
        ' Closing before opening avoids the error that Open raises on a connection that is already
        ' open.
        connection1.Close()
        connection1.Open()
        cmd.CommandText = Sql
        ' @cpf is added only in the case where the CPF test was written into the SQL, so the
        ' placeholder and its parameter appear together.
        If ClienteCondicao <> Nothing Then cmd.Parameters.AddWithValue("@cpf", Trim(pureCPF))
        ' Leitura is never changed, so the loop ends only through Exit While when Read returns
        ' False or fails.
        Dim Leitura As Integer = False
        Try

            Reader = cmd.ExecuteReader()

        Catch ex As Exception
            ' A failed query shows the server message and leaves the grid with its columns but no
            ' rows.
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim cliente As String
        Dim mo_data As Date
        Dim evento, consumo As String
        Dim mo_valor As Decimal
        Dim data, Vcliente As String
        Dim totalGeral As Decimal
        Dim totalCliente As Decimal
        Dim parCliente As String
        Dim mo_documento As String
        While Leitura = False
            ' Each value is reset per row, so a NULL column shows as empty instead of the previous
            ' row's value. A NULL Valor counts as 0, and a NULL Data becomes Date.MinValue.
            cliente = Nothing
            mo_data = Nothing
            evento = Nothing
            consumo = Nothing
            mo_valor = Nothing
            mo_documento = Nothing

            Try
                If Reader.Read Then
                    If IsDBNull(Reader("Cliente")) = False Then cliente = Reader("Cliente")
                    If IsDBNull(Reader("Documento")) = False Then mo_documento = Reader("Documento")


                    If IsDBNull(Reader("Data")) = False Then mo_data = Reader("Data")
                    If IsDBNull(Reader("Evento")) = False Then evento = Reader("Evento")
                    If IsDBNull(Reader("Consumo")) = False Then consumo = Reader("Consumo")
                    If IsDBNull(Reader("Valor")) = False Then mo_valor = Reader("Valor")
                    ' totalGeral sums every Valor read; for example, rows of 10.50 and 4.50 give
                    ' 15.00.
                    totalGeral += mo_valor
                    With DataGridView12.Rows
                        .Add(cliente, mo_documento, mo_data, evento, consumo, mo_valor)
                        .ToString()

                    End With
                    totalCliente += mo_valor
                    parCliente = cliente

                Else
                    Exit While
                End If

            Catch myerror As MySqlException
                ' A read error stops the loop; rows already added stay in the grid and still count
                ' in the total.
                MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit While
            Finally

            End Try
        End While
        connection1.Close()
        ' The zero text from the start is parsed by CDec under the current culture, the period
        ' total is added, and the result is formatted back as currency.
        Txt_Total_Cta.Text = FormatCurrency(CDec(Txt_Total_Cta.Text) + totalGeral)
        DataGridView12.Refresh()
    End Sub
    ''' <summary>
    ''' Sums the named column over every grid row and writes the result with two decimals, not as
    ''' currency. A cell whose value cannot be added, such as text, is skipped by the empty Catch;
    ''' an unknown column name makes every row fail, giving 0.00.
    ''' </summary>
    Public Sub Totalizador(ByVal colunaNome As String)
        Txt_Total_Cta.Text = "0.00"
        Dim StrQtd As Decimal
        StrQtd = 0
        For c As Integer = 0 To DataGridView12.Rows.Count - 1
            Try
                StrQtd += DataGridView12.Rows(c).Cells(colunaNome).Value
            Catch myerror As Exception
            End Try
        Next
        Txt_Total_Cta.Text = Format(StrQtd, "N2")

    End Sub
    ''' <summary>
    ''' Prepares the grouped report: builds the columns and the query, then calls
    ''' ConsumoJogador_5140, which takes no arguments and so gets the query only from Sql.
    ''' </summary>
    Private Sub RelatorioConsumoJogador_5140()
        DataGridView12.DataSource = Nothing
        DataGridView12.Enabled = True
        DataGridView12.ReadOnly = True
        ' 16 columns are the analytic layout; summary mode cuts this to 3 just below.
        DataGridView12.ColumnCount = 16
        If ChkCxCAnalitico.Checked = False Then
            DataGridView12.ColumnCount = 3
            DataGridView12.Columns(0).Name = "Cliente"
            DataGridView12.Columns(0).Width = 250
            DataGridView12.Columns(0).ReadOnly = True
            DataGridView12.Columns(1).Name = "Total"
            DataGridView12.Columns(1).Width = 250
            DataGridView12.Columns(1).ReadOnly = True
            DataGridView12.Columns(1).DefaultCellStyle.Format = "N2"
            DataGridView12.Columns(2).Name = "Pago"
            DataGridView12.Columns(2).Width = 250
            DataGridView12.Columns(2).ReadOnly = True
            DataGridView12.Columns(2).DefaultCellStyle.Format = "N2"
        Else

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
            DataGridView12.Columns(5).Name = "Qtd."
            DataGridView12.Columns(5).Width = 250
            DataGridView12.Columns(5).ReadOnly = True
            DataGridView12.Columns(5).DefaultCellStyle.Format = "N2"
            DataGridView12.Columns(6).Name = "Preço"
            DataGridView12.Columns(6).Width = 250
            DataGridView12.Columns(6).ReadOnly = True
            DataGridView12.Columns(6).DefaultCellStyle.Format = "N2"
            DataGridView12.Columns(7).Name = "Total"
            DataGridView12.Columns(7).Width = 250
            DataGridView12.Columns(7).ReadOnly = True
            DataGridView12.Columns(7).DefaultCellStyle.Format = "N2"
            DataGridView12.Columns(8).Name = "Desconto"
            DataGridView12.Columns(8).Width = 250
            DataGridView12.Columns(8).ReadOnly = True
            DataGridView12.Columns(8).DefaultCellStyle.Format = "N2"
            DataGridView12.Columns(9).Name = "Pago"
            DataGridView12.Columns(9).Width = 250
            DataGridView12.Columns(9).ReadOnly = True
            DataGridView12.Columns(9).DefaultCellStyle.Format = "N2"
            DataGridView12.Columns(10).Name = "Tipo pagamento"
            DataGridView12.Columns(10).Width = 250
            DataGridView12.Columns(10).ReadOnly = True
            DataGridView12.Columns(11).Name = "Devolvido"
            DataGridView12.Columns(11).Width = 250
            DataGridView12.Columns(11).ReadOnly = True
            DataGridView12.Columns(11).DefaultCellStyle.Format = "N2"
            DataGridView12.Columns(12).Name = "Recebido"
            DataGridView12.Columns(12).Width = 250
            DataGridView12.Columns(12).ReadOnly = True
            DataGridView12.Columns(12).DefaultCellStyle.Format = "N2"
            ' Column 13 is found by the name Saldo but shown with the header Resultado, so lookups
            ' by name must use Saldo.
            DataGridView12.Columns(13).Name = "Saldo"
            DataGridView12.Columns(13).HeaderText = "Resultado"
            DataGridView12.Columns(13).Width = 250
            DataGridView12.Columns(13).ReadOnly = True
            DataGridView12.Columns(14).Name = "Observação"
            DataGridView12.Columns(14).Width = 250
            DataGridView12.Columns(14).ReadOnly = True
            DataGridView12.Columns(15).Name = "Caixa Usuário"
            DataGridView12.Columns(15).Width = 250
            DataGridView12.Columns(15).ReadOnly = True
        End If
        dataini = fr_dataini.Text
        datafim = fr_datafim.Text
        ' Same positional dd/mm/yyyy parse as in ConsumoJogadorImressao, with the same length
        ' requirement.
        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)
        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)

        Txt_Total_Cta.Text = FormatCurrency(0)
        Dim ClienteCondicao As String = Nothing
        If Trim(Cbo_clientes.Text) <> Nothing Then
            If UBound(Split(Cbo_clientes.Text, "  - ")) < 1 Then
                MsgBox("Favor verificar o nome na lista.")
                Exit Sub
            End If
            Dim pureCPF As String = Split(Cbo_clientes.Text, "  - ")(1)
            ' The query leaves this method only as text in Sql, so it carries no command
            ' parameters; the CPF is instead escaped with MySqlHelper.EscapeString and quoted
            ' inline.
            ClienteCondicao = "cl_cpf='" & MySqlHelper.EscapeString(Trim(pureCPF)) & "' AND "
        End If
        Sql = Nothing
        ' Each kind's SELECT is grouped: summary mode by client CPF, analytic mode by movement id as well.
        Dim Agrupar As String = If(ChkCxCAnalitico.Checked, " group by mo_id,mo_cpf ", " group by mo_cpf ")
        ' Each ticked kind adds a grouped SELECT with the same fourteen aliased columns in the
        ' same order, as UNION ALL needs. Bar lines here take every material with status M, with
        ' no material code test.
        If ChkCxM.Checked = True Then
            tipo_rel = "'M'"
            Sql = "SELECT cl_nome as Cliente,cl_cpf as Documento,mo_data as Data,'BAR' as Evento, ma_nome as Consumo, sum(mo_quantidade) as Comprado,sum(mo_valor) as mo_valor,sum(mo_desc) as mo_desc, sum(mo_pago) as Pagado,mo_tipo_pagamento,sum(mo_devolvidas) as Devolvidos, sum(mo_recebido) as mo_recebido,mo_usuario,mo_observacao FROM (movimento,Caixa,material,cliente) WHERE " & ClienteCondicao & " mo_cx_id = cx_id AND ma_codmat=mo_codmat AND cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' AND cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' AND mo_ma_status=" & tipo_rel & " AND cl_cpf=mo_cpf  and ma_status=mo_ma_status " & Agrupar
        End If
        If ChkCxF.Checked = True Then
            tipo_rel = "'F'"
            If Trim(Sql) <> Nothing Then Sql &= " UNION ALL "
            ' Cash game: a group whose quantities sum to 0 reports Comprado as 1, and mo_valor is
            ' taken without summing.
            Sql &= " SELECT cl_nome as Cliente,cl_cpf as Documento, mo_data as Data,'Cash game' as Evento,  ma_nome as Consumo,  IF(sum(mo_quantidade)=0,1,sum(mo_quantidade)) as Comprado,(mo_valor) as mo_valor,sum(mo_desc) as mo_desc, sum(mo_pago) as Pagado,mo_tipo_pagamento, sum(mo_devolvidas) as Devolvidos, sum(mo_recebido) as mo_recebido,mo_usuario,mo_observacao FROM (movimento,Caixa,material,cliente) WHERE " & ClienteCondicao & "  mo_cx_id = cx_id AND ma_codmat=mo_codmat AND cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' AND cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' AND mo_ma_status=" & tipo_rel & " AND cl_cpf=mo_cpf and ma_status=mo_ma_status  " & Agrupar
        End If
        If ChkCxT.Checked = True Then
            tipo_rel = "'T'"
            If Trim(Sql) <> Nothing Then Sql &= " UNION ALL "
            ' Tournament: the LEFT JOIN keeps movements with no matching tournament, labelled
            ' TORNEIO; with a match the label is TORNEIO (name). mo_valor has mo_valor_gratuito
            ' subtracted and is not summed.
            Sql &= " SELECT cl_nome as Cliente,cl_cpf as Documento,mo_data as Data,IF(tr_nome IS NULL,'TORNEIO',CONCAT('TORNEIO ','(', tr_nome,')')) as Evento, mo_tipo_compra as Consumo, sum(mo_quantidade) as Comprado,mo_valor-mo_valor_gratuito as mo_valor,sum(mo_desc) as mo_desc, sum(mo_pago) as Pagado,mo_tipo_pagamento, sum(mo_devolvidas) as Devolvidos, sum(mo_recebido) as mo_recebido,mo_usuario,mo_observacao FROM (movimento,Caixa,cliente,material ) LEFT JOIN torneio ON tr_id=mo_codmat WHERE " & ClienteCondicao & " mo_cx_id = cx_id AND cx_data >= '" & ano_ini & "-" & mes_ini & "-" & dia_ini & "' AND cx_data <= '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "' AND mo_ma_status=" & tipo_rel & " AND ma_codmat=mo_codmat AND cl_cpf=mo_cpf and ma_status=mo_ma_status " & Agrupar
        End If
        ' Nothing runs when no kind is ticked; otherwise the sort is appended and
        ' ConsumoJogador_5140 reads the finished Sql.
        If Trim(Sql) <> Nothing Then
            Sql &= " ORDER BY Cliente,Data,Evento "
            ConsumoJogador_5140()
        End If
    End Sub
End Class
