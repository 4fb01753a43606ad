' Shows and settles one card's purchases at a tournament cashier: it lists the movimento rows for
' the card in numero at caixa_id, totals what was paid, returned, owed and given as vale, works
' out the change in troco and stamps a status on those rows from that result.
' Busca_vendas_abertas_cliente_5 drives the flow by calling Ver_fichas_pagas_5, which calls
' Troco_5, and then sets which tournament grid columns can be edited. Ver_rebuy_cliente separately
' advances the rebuy counters for codmat, taking chips and price per rebuy number from the rebuy
' table or from defaults. All methods share form-level fields and reuse shared connections,
' closing and reopening them between commands, which also frees readers these methods never close.
Imports MySql.Data.MySqlClient
Imports Controle.MetodoConexao

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts one more rebuy and sets rebuy_fichas and rebuy_valor for it, adding the chips to the
    ''' tournament totals.
    ''' </summary>
    Private Sub Ver_rebuy_cliente()
        Dim command1 As MySqlCommand = connection1.CreateCommand()
        Dim reader1 As MySqlDataReader = Nothing

        Dim command2 As MySqlCommand = connection2.CreateCommand()
        Dim reader2 As MySqlDataReader = Nothing

        ' With no material code nothing is counted and every counter stays as it was.
        If codmat = 0 Then
            Exit Sub
        Else
        End If

        ' Both branches run the same lookup. A change of client does not reset nr_rebuy, and only
        ' sets msg_pri when no configured row exists.
        If cliente_nov = cliente_ant Then

            nr_rebuy += 1
            nr_rebuy_2 += 1

            ' Reopening the connection frees any reader still open on it before the new query
            ' runs.
            connection1.Close()
            connection1.Open()
            ' Example: codmat 12 and nr_rebuy going from 2 to 3 looks up re_id = 12 and re_rebuy =
            ' 3.
            command1.CommandText = "SELECT * from rebuy where re_id =" & codmat & " and re_rebuy = " & nr_rebuy
            Try
                reader1 = command1.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                ' A failed query leaves nr_rebuy and nr_rebuy_2 already raised, but tr_rebuy,
                ' tr_fichas_r and cliente_ant are not updated.
                Exit Sub
            End Try

            If reader1.Read Then
                ' A null column keeps whatever value rebuy_fichas or rebuy_valor held from an
                ' earlier call.
                If Not IsDBNull(reader1.Item("re_fichas")) Then
                    rebuy_fichas = CInt(reader1.Item("re_fichas"))
                End If

                If Not IsDBNull(reader1.Item("re_valor")) Then
                    rebuy_valor = CInt(reader1.Item("re_valor"))
                End If
            Else
                ' With no configured row for this rebuy number, the _10 defaults are used and the
                ' number is kept in wnr_rebuy.
                wnr_rebuy = nr_rebuy
                rebuy_fichas = fichas_rebuy_10
                rebuy_valor = valor_rebuy_10

            End If
        Else
            nr_rebuy += 1
            nr_rebuy_2 += 1

            connection1.Close()
            connection1.Open()
            command1.CommandText = "SELECT * from rebuy where re_id =" & codmat & " and re_rebuy = " & nr_rebuy
            Try
                reader1 = command1.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

            If reader1.Read Then
                If Not IsDBNull(reader1.Item("re_fichas")) Then
                    rebuy_fichas = CInt(reader1.Item("re_fichas"))

                End If

                If Not IsDBNull(reader1.Item("re_valor")) Then
                    rebuy_valor = CInt(reader1.Item("re_valor"))
                End If

            Else
                wnr_rebuy = nr_rebuy

                msg_pri = 2
                rebuy_fichas = fichas_rebuy_10
                rebuy_valor = valor_rebuy_10

            End If

        End If

        ' Example: with a default of 5000 chips, tr_fichas_r grows by 5000 and tr_rebuy by one.
        tr_rebuy += 1
        tr_fichas_r += rebuy_fichas

        ' Storing the client makes the next call for the same client take the first branch.
        cliente_ant = cliente_nov
        connection1.Close()
    End Sub

    Private Sub Fr_nome_mat_cartao_5_Leave(sender As Object, e As System.EventArgs) Handles fr_nome_mat_cartao_5.Leave

        altera_torneio = 0

    End Sub
    ''' <summary>
    ''' Loads the card's movements into DataGridView7, recomputes totals and change, stamps the
    ''' rows' status, then adjusts the Dgvtorneios columns.
    ''' </summary>
    Private Sub Busca_vendas_abertas_cliente_5()

        ' A blank card number leaves the grid and all totals untouched.
        If Trim(numero) = Nothing Then
            Exit Sub
        End If
        Dim command As MySqlCommand = connection.CreateCommand()
        Dim sql_command As String = Nothing

        connection.Close()
        connection.Open()
        ' For entry purchases Valor is net of mo_valor_gratuito, a double rebuy shows as Rebuy2,
        ' and Pago includes the card amount charged; grouping by mo_id gives one grid row per
        ' movement.
        sql_command = "select mo_codmat as Codigo ,ma_nome as Nome ,cast(mo_quantidade as DECIMAL(10,0)) as Qtd ," _
            & " if(mo_rebuy_duplo=1,'Rebuy2',mo_tipo_compra) as tipo,if((mo_tipo_compra='Entrada' or mo_tipo_compra='Entrada rebuy' or mo_tipo_compra='Entrada Jackpot'),cast(mo_valor-mo_valor_gratuito as DECIMAL(10,0)),cast(mo_valor as DECIMAL(10,0))) as Valor," _
            & " mo_id as Id, mo_valor_cartao_cobrado as 'Vl.Financeiro',(mo_pago+mo_valor_cartao_cobrado) as Pago,mo_tipo_pagamento as Tipo_Pg ," _
            & " mo_qtd_fichas as qtd_fichas,mo_usuario as Caixa,mo_rac_id " _
            & " from movimento,material" _
            & " where mo_codmat = ma_codmat and ma_status = 'T' and mo_ma_status = 'T'" _
            & " and mo_cartao = @numero" & " and mo_cx_id = " & caixa_id _
            & " and mo_codmat = ma_codmat " _
            & " group by mo_id order by mo_id"


        command.CommandType = CommandType.Text
        command.CommandText = sql_command
        ' Only the card number is passed as a parameter; caixa_id is joined into the text.
        command.Parameters.AddWithValue("@numero", numero)

        ' Create our data table 
        Dim dt_5 As New System.Data.DataTable
        Try
            dt_5.Load(command.ExecuteReader)
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        ' dt_5 Is our datasource 
        With DataGridView7
            .AutoGenerateColumns = True
            .DataSource = dt_5

        End With

        ' The Try lets a missing column be skipped here, but the currency formats below run
        ' outside it.
        Try
            DataGridView7.Columns("id").Visible = False
            DataGridView7.Columns("mo_rac_id").Visible = False
        Catch myerror As Exception
        End Try
        DataGridView7.ReadOnly = True
        DataGridView7.Columns("Valor").DefaultCellStyle.Format = "c2"
        DataGridView7.Columns("Pago").DefaultCellStyle.Format = "c2"
        command.Dispose()
        command = Nothing

        CbxTipoCompra.Text = Nothing
        altera_torneio = 0

        id = 0

        ' Sets fr_tot_pag, fr_tot_ger, vale and troco used next; if it exits early, troco keeps
        ' its previous value.
        Ver_fichas_pagas_5()


        Dim command4 As MySqlCommand = connection.CreateCommand()
        Dim reader4 As MySqlDataReader = Nothing
        command4.Parameters.AddWithValue("@numero", numero)

        ' Example: paid 100 against a total of 150 gives troco -50 and status 'A'; paid 150 with
        ' vale 0 gives 'F'; vale 20 with troco 0 gives 'V'. A negative troco wins even when vale
        ' is positive.
        If troco < 0 Then
            command4.CommandText = "update movimento,material set mo_status = 'A' where mo_codmat = ma_codmat and ma_status = 'T' and mo_ma_status = 'T' and mo_cartao =@numero" & " and mo_cx_id =" & caixa_id

            Try
                reader4 = command4.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

        ElseIf troco >= 0 And vale <= 0 Then
            ' Only this branch reopens here; the others use the connection reopened at the end of
            ' Ver_fichas_pagas_5.
            connection.Close()
            connection.Open()
            command4.CommandText = "update movimento,material set mo_status = 'F' where mo_codmat= ma_codmat and ma_status= 'T' and mo_ma_status= 'T' and mo_cartao =@numero" & " and mo_cx_id =" & caixa_id

            Try
                reader4 = command4.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

        ElseIf vale > 0 Then
            command4.CommandText = "update movimento,material set mo_status = 'V' where mo_codmat = ma_codmat and ma_status = 'T' and mo_ma_status = 'T' and mo_cartao =@numero" & " and mo_cx_id =" & caixa_id

            Try
                reader4 = command4.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

        End If

        ' Frees the reader returned by the update before the tournament query.
        connection.Close()
        connection.Open()


        Dim command5 As MySqlCommand = connection.CreateCommand()
        Dim dt_5_2 As New System.Data.DataTable

        dt_5_2.Clear()

        ' Stm_torneio is called just before stm1 is read as the command text.
        Stm_torneio()

        connection.Close()
        connection.Open()

        command5.CommandType = CommandType.Text
        command5.CommandText = stm1

        ' Create our data table 
        Try
            ' Load errors are ignored and the load goes on to the grid setup.
            dt_5_2.Load(command5.ExecuteReader)
        Catch myerror As Exception
        End Try

        ' Without rows in Dgvtorneios the column settings are skipped.
        If Dgvtorneios.RowCount = 0 Then
            Exit Sub
        End If

        With Dgvtorneios

            ' A missing column name stops the remaining settings silently.
            Try

                Dgvtorneios.ReadOnly = False
                Dgvtorneios.Columns("Total").ReadOnly = True
                Dgvtorneios.Columns("Saldo").ReadOnly = True

                ' Mesa and Posição can be typed by hand only when tr_sorteio_automatico is not 1.
                If tr_sorteio_automatico = 1 Then
                    Dgvtorneios.Columns("Mesa").ReadOnly = True
                    Dgvtorneios.Columns("Posição").ReadOnly = True
                Else
                    Dgvtorneios.Columns("Mesa").ReadOnly = False
                    Dgvtorneios.Columns("Posição").ReadOnly = False
                End If

                Dgvtorneios.Columns("Colocação").ReadOnly = True
                Dgvtorneios.Columns("Prêmio").ReadOnly = False

                Dgvtorneios.Columns("Prêmio").DefaultCellStyle.Format = "c2"

            Catch myerror As Exception
            End Try
        End With
        command5.Dispose()
        command5 = Nothing

    End Sub

    ''' <summary>
    ''' Totals paid, returned, vale, owed and per-dealer charge for the card, shows them, then calls
    ''' Troco_5.
    ''' </summary>
    Private Sub Ver_fichas_pagas_5()

        If Trim(numero) = Nothing Then
            Exit Sub
        End If
        ' Totals start at zero so a card with no rows shows zeros.
        fr_tot_ger = 0
        fr_tot_pag = 0
        fr_tot_dev = 0
        fr_tot_rec = 0
        fr_troco_5.Text = "0"
        vale = 0
        TotPerDealer = 0
        Dim command As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        command.Parameters.AddWithValue("@numero", numero)

        connection.Close()
        connection.Open()


        ' An aggregate without GROUP BY returns one row; with no matching rows the sums are null
        ' and the zeros above remain.
        command.CommandText = "select cast(sum(mo_pago) as DECIMAL(10,2)) as Pago, cast(sum(mo_devolvidas) as DECIMAL(10,2)) as Devolvidas,cast(sum(mo_vale) As Decimal(10,2)) As Vale" _
                & " from(movimento, material) " _
            & " where mo_codmat = ma_codmat " _
            & " and ma_status = 'T' and mo_ma_status = 'T'" _
           & " and mo_cartao = @numero" & " and mo_cx_id =  " & caixa_id _
            & " order by mo_cartao,mo_id"

        Try
            reader = command.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        vale = 0
        If reader.Read Then

            If Not IsDBNull(reader.Item("Pago")) Then
                ' Converting through a string parses the decimal with the current culture.
                fr_tot_pag = CDec(CStr(reader.Item("Pago")))
            End If

            If Not IsDBNull(reader.Item("Devolvidas")) Then
                fr_tot_dev = CDec(CStr(reader.Item("Devolvidas")))
            End If

            If Not IsDBNull(reader.Item("Vale")) Then
                vale = CDbl(reader.Item("Vale"))
            End If

        End If

        fr_tot_pag_5.Text = fr_tot_pag

        connection.Close()
        ' Reopening frees the first reader, since the second query reuses the same command and
        ' connection.
        connection.Open()

        ' Example: quantity 2 at 50 plus quantity 1 at 30 with 10 free gives 100 + 30 - 10 = 120.
        command.CommandText = "select cast((sum(mo_quantidade * mo_valor)-Sum(mo_valor_gratuito)) as DECIMAL(10,2)) as Total, mo_taxa_delear_estado,sum(mo_valor_perdealer_cobrado) as TotPerDealer " _
                & " from(movimento, material) " _
            & " where mo_codmat = ma_codmat " _
            & " and ma_status = 'T' and mo_ma_status = 'T'" _
           & " and mo_cartao = @numero" & " and mo_cx_id =  " & caixa_id _
            & " order by mo_cartao,mo_id"
        Try
            reader = command.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try



        If reader.Read Then

            If Not IsDBNull(reader.Item("Total")) Then
                fr_tot_ger = CDec(CStr(reader.Item("Total")))
            End If

            ' mo_taxa_delear_estado is not reset at the start, so a null keeps its earlier value.
            If Not IsDBNull(reader.Item("mo_taxa_delear_estado")) Then
                mo_taxa_delear_estado = CInt(reader.Item("mo_taxa_delear_estado"))
            End If

            If Not IsDBNull(reader.Item("TotPerDealer")) Then
                TotPerDealer = CDbl(reader.Item("TotPerDealer"))
            End If

        End If

        ' Clearing the cash box makes Troco_5 compute troco as paid minus total.
        fr_dinheiro_5.Text = "0,00"
        fr_tot_ger_5.Text = fr_tot_ger
        fr_tot_pag_5.Text = fr_tot_pag

        connection.Close()
        connection.Open()

        ' Must run after the text boxes are filled, because Troco_5 reads the total back from
        ' fr_tot_ger_5.
        Troco_5()


    End Sub

    ''' <summary>
    ''' Computes change from the shown total, the stored paid total and the cash typed, and fills
    ''' the card amount box.
    ''' </summary>
    Private Sub Troco_5()

        If Trim(fr_tot_ger_5.Text) = Nothing Then
            fr_tot_ger_5.Text = "0"
        Else
        End If
        ' The total comes from the text box, so a typed value overrides the queried one;
        ' fr_tot_pag comes from the field.
        fr_tot_ger = CDec(fr_tot_ger_5.Text)
        Dim fr_tot_dinheiro As Decimal
        ' Blank or non-numeric cash counts as zero.
        If Trim(fr_dinheiro_5.Text) = Nothing OrElse Not IsNumeric(fr_dinheiro_5.Text) Then
            fr_tot_dinheiro = 0
        Else
            fr_tot_dinheiro = CDec(fr_dinheiro_5.Text)
        End If

        ' Example: paid 100, total 150 and cash 70 give troco 20.
        troco = (fr_tot_pag - fr_tot_ger) + fr_tot_dinheiro
        fr_troco_5.Text = troco

        If fr_dinheiro_5.Text = Nothing Then
            fr_dinheiro_5.Text = 0.0
        Else

        End If

        ' For payment types 2 and 5 the card fee is added: cash 100 with PercenCartao 3 shows
        ' 103.00.
        If tipo_pag = 2 Or tipo_pag = 5 Then
            TxtValorCartaoCobrado.Text = Format(CDbl(fr_tot_dinheiro) + CDbl(fr_tot_dinheiro * (PercenCartao / 100)), "N2")
        Else
            TxtValorCartaoCobrado.Text = Format(CDbl(fr_tot_dinheiro), "N2")
        End If


    End Sub

End Class
