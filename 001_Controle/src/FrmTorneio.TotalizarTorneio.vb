' Totals one tournament for this form. It runs a fixed series of MySQL queries on the shared
' connection, each filtered by the cash-box id and tournament code bound as @caixa_id and @codmat.
' The results add up entries, rebuys, add-ons, start-by, time chips, dealer fees and rake into
' locals and form-level fields. tr_valor is built up by several queries and then replaced by the
' net entry money, so the order of the queries matters. The rake, prize pool and pot are then
' worked out from the tournament row's settings and the guaranteed amount. Several text boxes are
' written more than once, so the last write wins, and a stored manual adjustment can override the
' pot and dealer text at the end.
Partial Public Class FrmTorneio
    Inherits Form

    ''' <summary>
    ''' Stops before querying when the code is "0". Any query that fails to execute shows its
    ''' message and abandons the rest, so the controls keep whatever was written before that point.
    ''' </summary>
    Private Sub Totalizar_torneio()
        Dim tr_time_chip As Integer = 0
        Dim tr_fichas As Integer = 0
        Dim total_fichas As Integer = 0
        Dim tot_fich_rebuy As Integer = 0
        Dim tr_fichas_add As Integer = 0
        Dim tot_fich_reentrada As Integer = 0
        Dim tr_fichas_start_by As Integer = 0
        Dim tot_fich_add As Integer = 0
        Dim tot_fatura_rake As Decimal = 0
        Dim tr_ajuste_ As Decimal = 0
        Dim tot_perc_dealer As Decimal = 0
        Dim tot_garantido As Decimal = 0
        Dim pote_dinheiro As Decimal = 0
        Dim totpote As Decimal = 0
        Dim tr_nr_time_chip As Integer = 0
        Dim tr_tempo_time_chip As String
        Dim tr_texto_rebuy As String = Nothing
        Dim qtd_addon As Integer = 0
        Dim nr_entradas As Integer = 0
        Dim tr_start_by As Integer = 0
        Dim tr_reentrada As Integer = 0
        Dim nr_taxa_dealer As Integer = 0
        Dim tr_texto_aux As String = Nothing
        Dim tr_nr_reentrada As Integer = 0
        Dim hour_start_by As Integer = 0
        Dim tr_valor As Decimal = 0
        Dim valor_reentradas_din As Decimal = 0
        Dim valor_rebuys_din As Decimal = 0
        Dim valor_addons_din As Decimal = 0
        Dim Jackpot As Decimal = 0
        ' These form-level rebuy counters are cleared at the start so figures from an earlier
        ' total don't leak into this one.
        tr_fichas_r = 0
        nr_rebuy_1 = 0
        nr_rebuy_2 = 0
        Dim tr_nr_addon As Integer = 0

        Dim cod_mat As String = codmat
        Try

            ' Any exception while reading critical_torneio is swallowed, and codmat then keeps its
            ' previous value.
            codmat = critical_torneio
        Catch ex As Exception

        End Try
        ' A code of "0" ends the method before any query or control update.
        If codmat = "0" Then
            Exit Sub
        End If
        ' Cleared so that the branch chosen below depends only on the rebuy row read for this
        ' tournament, since rebuy_fichas is assigned only when that row has a non-null value.
        rebuy_fichas = 0
        ' ----------------------------------------------------------------------------------------------------------------------------------
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = connection.CreateCommand
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        ' Both parameters are bound once and reused by every CommandText later assigned to this
        ' same command, so each query must refer to exactly @caixa_id and @codmat.
        cmd.Parameters.AddWithValue("@caixa_id", caixa_id)
        cmd.Parameters.AddWithValue("@codmat", codmat)
        'trazendo o valor das entradas, fichas e valor do torneio-------------------------------------------------------------------------------------------------
        connection.Close()
        ' The connection is closed and reopened before each query. No reader is closed explicitly,
        ' so this reset is what lets the next ExecuteReader run on the one connection.
        connection.Open()
        ' The WHERE clause keeps only mo_entrada = 1 and the grouping is on that column, so at
        ' most one row comes back: the entry count, the money of those entries, and the
        ' per-tournament settings from the joined torneio row.
        cmd.CommandText = "select count(mo_entrada) as tr_entrada,sum(mo_valor) as tr_valor, tr_fichas_entrada as tr_fichas, tr_taxa," +
            "tr_time_chip,tr_tempo_time_chip,tr_taxa_dealer, tr_garantidos as Garantidos, tr_pote as Pote, tr_pote_dinhero from movimento,torneio where " +
            "mo_cx_id = @caixa_id And mo_ma_status = 'T' and mo_codmat = tr_id and mo_entrada = 1  and " +
            "mo_codmat = @codmat and mo_tipo_pag <> 9 " & _
            " group by mo_entrada "
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' With no paid entries there is no row, and every entry figure stays zero.
        If reader.Read Then
            If Not IsDBNull(reader("tr_entrada")) Then
                nr_entradas = CInt(CStr(reader("tr_entrada")))
            End If
            If Not IsDBNull(reader("tr_valor")) Then
                tr_valor = CDbl(reader("tr_valor"))
            End If
            If Not IsDBNull(reader("tr_fichas")) Then
                tr_fichas = reader("tr_fichas")

            End If
            If Not IsDBNull(reader("tr_time_chip")) Then
                tr_time_chip = CDbl(reader("tr_time_chip"))
            End If
            If Not IsDBNull(reader("tr_tempo_time_chip")) Then
                tr_tempo_time_chip = reader("tr_tempo_time_chip")
            End If
            If Not IsDBNull(reader("tr_taxa_dealer")) Then
                tot_perc_dealer = CDbl(reader("tr_taxa_dealer"))
            End If
            ' The configured chips per entry become total entry chips, for example 10000 chips ×
            ' 20 entries = 200000.
            tr_fichas = tr_fichas * nr_entradas
            If Not IsDBNull(reader("garantidos")) Then
                tot_garantido = CDbl(reader("garantidos"))
            End If
            If Not IsDBNull(reader("pote")) Then
                totpote = reader("pote")
            End If

            If Not IsDBNull(reader("tr_pote_dinhero")) Then
                pote_dinheiro = CDbl(reader("tr_pote_dinhero"))
            End If

        End If
        ' These accumulate the dealer fee and rake per category (entry, re-entry, rebuy, add-on)
        ' from the next query. Their sums feed the percentage rake and the displayed dealer total.
        Dim rake_ent As Decimal = 0
        Dim rake_reent As Decimal = 0
        Dim rake_reb As Decimal = 0
        Dim rake_addon As Decimal = 0
        Dim dealer_ent As Decimal = 0
        Dim dealer_reent As Decimal = 0
        Dim dealer_reb As Decimal = 0
        Dim dealer_addon As Decimal = 0
        Dim tot_dealer_antiga As Decimal = 0
        connection.Close()
        connection.Open()
        ' Grouping by mo_entrada and mo_rebuy yields one row per flag combination, and each IF
        ' fills the column matching that row's flags. Rake is the money less the dealer fee times
        ' the category's percentage. Example: three entries of 110 with a dealer fee of 10 and 10%
        ' rake give a dealer total of 30 and a rake of (330 − 30) × 0.10 = 30. Only movements with
        ' mo_taxa_delear_estado = 1 count.
        cmd.CommandText = "select If(mo_entrada = 1, (sum(tr_taxa_dealer)), 0) As delear_ent," &
          "If(mo_reentrada = 1, (sum(tr_taxa_dealer)), 0) As delear_reent," &
          "if(mo_rebuy=1,(sum(tr_taxa_dealer)),0) as delear_reb," &
          "if(mo_addon=1,(sum(tr_taxa_dealer)),0) as delear_addon," &
          "if(mo_entrada=1,(sum(mo_valor-tr_taxa_dealer)*(tr_rake_entrada/100)),0) as rake_ent," &
          "if(mo_reentrada=1,(sum(mo_valor-tr_taxa_dealer)*(tr_rake_reentrada/100)),0) as rake_reent," &
          "if(mo_rebuy=1,(sum(mo_valor-tr_taxa_dealer)*(tr_rake_rebuy/100)),0) as rake_reb," &
          "if(mo_addon=1,(sum(mo_valor-tr_taxa_dealer)*(tr_rake_addon/100)),0) as rake_addon " &
          " from movimento,torneio  where mo_cx_id = @caixa_id and mo_ma_status='T' and mo_codmat= tr_id" _
          & " and mo_tipo_pag <> 9 and mo_taxa_delear_estado = 1  and mo_codmat = @codmat group by mo_entrada,mo_rebuy order by mo_id,mo_entrada,mo_rebuy;"
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Adds up the rows, because one category can be spread over several groups.
        While reader.Read
            If Not IsDBNull(reader("delear_ent")) Then
                dealer_ent = dealer_ent + CDec(reader("delear_ent"))
            End If
            If Not IsDBNull(reader("delear_reent")) Then
                dealer_reent = dealer_reent + CDec(reader("delear_reent"))
            End If
            If Not IsDBNull(reader("delear_reb")) Then
                dealer_reb = dealer_reb + CDec(reader("delear_reb"))
            End If
            If Not IsDBNull(reader("delear_addon")) Then
                dealer_addon = dealer_addon + CDec(reader("delear_addon"))
            End If
            If Not IsDBNull(reader("rake_ent")) Then
                rake_ent = rake_ent + CDec(reader("rake_ent"))
            End If
            If Not IsDBNull(reader("rake_reent")) Then
                rake_reent = rake_reent + CDec(reader("rake_reent"))
            End If
            If Not IsDBNull(reader("rake_reb")) Then
                rake_reb = rake_reb + CDec(reader("rake_reb"))
            End If
            If Not IsDBNull(reader("rake_addon")) Then
                rake_addon = rake_addon + CDec(reader("rake_addon"))
            End If
        End While
        ' This sum is the dealer amount used later for the displayed dealer total, the
        ' fixed-amount rake and the prize.
        tot_dealer_antiga = dealer_ent + dealer_reent + dealer_reb + dealer_addon
        'totalizador dealer

        'salvando as fichas de time_cips---------------------------------------------------------------------------------------------------------------
        connection.Close()
        connection.Open()
        ' Counts entries whose mo_data is earlier than the tournament's tr_tempo_time_chip. Those
        ' entries earn the time-chip bonus.
        cmd.CommandText = "select count(mo_entrada) as tr_nr_time_chip,tr_tempo_time_chip," &
                           " tr_time_chip,mo_data from movimento,torneio  where mo_cx_id" & _
          " = @caixa_id and mo_data <tr_tempo_time_chip and mo_ma_status='T' and mo_codmat= tr_id and mo_entrada = 1 " & _
          " and mo_codmat = @codmat and mo_tipo_pag <> 9 " & " group by mo_entrada "
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read Then
            If Not IsDBNull(reader("tr_time_chip")) Then
                tr_time_chip = CInt(CStr(reader("tr_time_chip")))
            End If
            If Not IsDBNull(reader("tr_time_chip")) Then
                tr_nr_time_chip = CInt(CStr(reader("tr_nr_time_chip")))
            End If
            ' Bonus chips are the per-entry bonus times the qualifying entries, for example 5000 ×
            ' 8 = 40000.
            tr_fichas_start_by = tr_time_chip * tr_nr_time_chip
        End If

        connection.Close()
        connection.Open()
        ' The rebuy table row for this tournament decides how rebuys are counted: a zero or null
        ' re_fichas takes the aggregate path below, and any other value takes the per-customer
        ' path.
        cmd.CommandText = "SELECT * from rebuy where re_id =@codmat"
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read Then
            If Not IsDBNull(reader("re_fichas")) Then
                rebuy_fichas = reader("re_fichas")
            End If

            If Not IsDBNull(reader("re_valor")) Then
                rebuy_valor = CInt(reader("re_valor"))
            End If

        End If
        connection.Close()
        connection.Open()
        ' Aggregate path: counts rebuy rows, sums mo_rebuy_duplo as the number of doubles, and
        ' takes the rebuy chip setting from torneio.
        If rebuy_fichas = 0 Then
            cmd.CommandText = "select count(mo_rebuy) as tr_rebuy,sum(mo_rebuy_duplo) as tr_rebuy2, sum(mo_valor) as tr_valor, tr_fichas_rebuy" & _
            " as tr_fichas from movimento,torneio where mo_cx_id = @caixa_id and mo_ma_status = 'T' and mo_codmat = tr_id and " &
            "mo_rebuy = 1  and mo_codmat = @codmat and mo_tipo_pag <> 9 " & _
            " group by mo_rebuy "
            Try
                reader = cmd.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try


            If reader.Read Then
                If Not IsDBNull(reader("tr_rebuy")) Then
                    tr_rebuy = CInt(CStr(reader("tr_rebuy")))
                End If
                If Not IsDBNull(reader("tr_rebuy2")) Then
                    hour_start_by = CInt(CStr(reader("tr_rebuy2")))
                End If
                ' Singles are total rebuys minus doubles. For example, 10 rebuy rows with 3 marked
                ' double give nr_rebuy_1 = 7 and nr_rebuy_2 = 3.
                nr_rebuy_1 = tr_rebuy - hour_start_by 'aqui salvo o nr de rebuy
                nr_rebuy_2 = hour_start_by
                If Not IsDBNull(reader("tr_valor")) Then
                    tr_valor = tr_valor + CDbl(reader("tr_valor"))
                End If
                If Not IsDBNull(reader("tr_fichas")) Then
                    tr_fichas_r = reader("tr_fichas")
                End If
                ' Rebuy chips are the per-rebuy chip count times all rebuy rows, for example 20000
                ' × 10 = 200000.
                tr_fichas_r = tr_fichas_r * tr_rebuy


            End If

            ' If a second row comes back, its count is added to the singles and its chips to the
            ' rebuy chip total.
            If reader.Read Then
                If Not IsDBNull(reader("tr_rebuy")) Then
                    tr_rebuy = CInt(CStr(reader("tr_rebuy")))
                End If
                nr_rebuy_1 = nr_rebuy_1 + tr_rebuy 'aqui salvo o nr de rebuy
                tr_fichas_r = tr_fichas_r + (tr_rebuy * CInt(reader("tr_fichas")))
                '----------------------------------------------------------------------------------------------------------------------------
            End If
        Else

            ' Per-customer path: every counter and both customer fields are reset before the
            ' customer rows are walked.
            nr_rebuy = 0
            nr_rebuy_1 = 0
            nr_rebuy_2 = 0
            tr_rebuy = 0
            tr_fichas_r = 0
            cliente_nov = Nothing
            cliente_ant = Nothing
            connection.Close()
            connection.Open()
            Dim erro As Integer = 0
            ' One row per movement (mo_id is in the GROUP BY), with the customer shown as
            ' nickname-name when a nickname exists, otherwise the name alone.
            cmd.CommandText = "SELECT mo_cartao as Cartao,min(mo_data) as Data," & _
               " cast(sum(mo_quantidade * mo_valor) as DECIMAL(10,2)) as Total, " & _
               "if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente," & _
               " mo_status as A_F, sum(mo_entrada) as E," & _
               " sum(mo_rebuy) as R, sum(mo_addon) as A" & _
               " FROM(movimento, material, cliente) where mo_cx_id = @caixa_id and mo_codmat = ma_codmat and " & _
               "mo_codmat = @codmat and ma_status = 'T' and mo_ma_status = 'T' and mo_cpf = cl_cpf " & _
               "and mo_codmat > 0 and mo_rebuy = 1  and mo_tipo_pag <> 9 " & _
               " group by mo_cartao,mo_status,mo_codmat,mo_id order by mo_status,mo_cartao,mo_status,mo_codmat"
            Try
                reader = cmd.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            ' For each row, a non-null customer name is copied into cliente_nov before
            ' Ver_rebuy_cliente is called. The loop ends after the last row or on a
            ' MySqlException.
            While erro = 0

                Try
                    If reader.Read Then
                        If Not IsDBNull(reader("cliente")) Then
                            cliente_nov = reader("cliente")
                        End If
                        Ver_rebuy_cliente()
                    Else
                        Exit While
                    End If
                Catch myerror As MySql.Data.MySqlClient.MySqlException
                    MsgBox("Error: " & myerror.ToString)
                    Exit While
                Finally
                End Try
            End While
            connection.Close()
            connection.Open()
            ' On this path only the rebuy money is taken from the aggregate, and it is added to
            ' tr_valor.
            cmd.CommandText = "select count(mo_rebuy) as tr_rebuy,sum(mo_valor) as tr_valor, tr_fichas_rebuy" & _
     " as tr_fichas from movimento,torneio where mo_cx_id = @caixa_id and mo_ma_status = 'T' and mo_codmat = tr_id and " &
     "mo_rebuy = 1  and mo_codmat = @codmat and mo_tipo_pag <> 9 " & _
     " group by mo_entrada "
            Try
                reader = cmd.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            If reader.Read Then
                If Not IsDBNull(reader("tr_valor")) Then
                    tr_valor = tr_valor + CDbl(reader("tr_valor"))
                End If
            End If
        End If

        'adddon------------------------------------------------------------------------------------------------------------------
        connection.Close()
        connection.Open()
        ' Add-ons here exclude rows with mo_super_addon above zero. Those super add-ons are
        ' counted separately further down.
        cmd.CommandText = "select count(mo_addon) as tr_addon,sum(mo_valor) as tr_valor,sum(mo_qtd_fichas) as mo_qtd_fichas, tr_fichas_addon" & _
             " as tr_fichas from movimento,torneio where mo_cx_id = @caixa_id  And mo_ma_status = 'T' and mo_codmat = tr_id and " &
             "mo_addon = 1 and mo_super_addon <=0 and mo_codmat = @codmat " & _
             " and mo_tipo_pag <> 9 " & _
             " group by mo_entrada "
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read Then

            If Not IsDBNull(reader("tr_addon")) Then
                qtd_addon = CInt(CStr(reader("tr_addon")))
            End If
            If Not IsDBNull(reader("tr_valor")) Then
                tr_valor = tr_valor + CDbl(reader("tr_valor"))
            End If
            If Not IsDBNull(reader("tr_fichas")) Then
                tr_fichas_add = reader("tr_fichas")
            End If
            If Not IsDBNull(reader("mo_qtd_fichas")) Then
                ' Accumulated into the form-level field with +=, and this method never resets it.
                mo_qtd_fichas += CInt(reader("mo_qtd_fichas"))
            End If
            ' Add-on chips are the configured chips times the add-on count, for example 15000 × 4
            ' = 60000.
            tr_fichas_add = tr_fichas_add * qtd_addon
        End If

        'total time_chips
        connection.Close()
        connection.Open()
        ' Sums the chips stored on every movement of the tournament. A null or zero result makes
        ' the chip total fall back to the computed sum before display.
        cmd.CommandText = "Select sum(mo_qtd_fichas) As mo_qtd_fichas FROM movimento where mo_cx_id = @caixa_id And mo_ma_status = 'T' " & _
            " And mo_codmat = @codmat  " & _
           " and mo_tipo_pag <> 9 " & _
            "order by mo_cpf"
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read Then
            If Not IsDBNull(reader("mo_qtd_fichas")) Then
                tot_fich_add = reader("mo_qtd_fichas")
            End If
        End If

        'trazendo o valor das entradas, fichas e valor do torneio-------------------------------------------------------------------------------------------------
        ' neste ponto eu to totalizando o torneio e me preparando para listar os clientes com a taxa
        '-------------------------------------------------------------------------------------------
        connection.Close()
        connection.Open()
        ' Each dealer-fee entry has the flag set to 1, so the sum is the number of entries that
        ' paid the dealer fee.
        cmd.CommandText = "select sum(mo_taxa_delear_estado) as mo_taxa_delear_estado " & _
        " from movimento where mo_cx_id = @caixa_id and mo_ma_status = 'T' and mo_taxa_delear_estado = 1 " & _
        " and mo_entrada= 1  and mo_codmat = @codmat" & _
        " and mo_tipo_pag <> 9 " & _
        " group by mo_entrada "

        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read Then
            If Not IsDBNull(reader("mo_taxa_delear_estado")) Then
                nr_taxa_dealer = reader("mo_taxa_delear_estado")
            End If
        End If
        'start_by----------------------------------------------------------------------------------------------------------------------------
        connection.Close()
        connection.Open()
        ' Counts start-by rows and prices them at the tournament's tr_valor_start_by. The LEFT
        ' JOIN keeps movements even without a matching torneio row, and then the value is null.
        cmd.CommandText = "SELECT SUM(mo_start_by) AS tr_start_by ," & vbCrLf &
        "        SUM(mo_start_by)*tr_valor_start_by AS tr_valor" & vbCrLf &
        "        FROM movimento" & vbCrLf &
        "        LEFT JOIN torneio ON tr_id=mo_codmat where mo_cx_id = @caixa_id and mo_ma_status = 'T' and mo_start_by = 1 " & _
        " and mo_tipo_pag <> 9 " & _
        " and mo_codmat = @codmat"
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim add_start_by As Double = 0
        If reader.Read Then
            If Not IsDBNull(reader("tr_start_by")) Then
                tr_start_by = reader("tr_start_by")
            End If
            If Not IsDBNull(reader("tr_valor")) Then
                tr_valor = tr_valor + CDbl(reader("tr_valor"))
            End If
            If Not IsDBNull(reader("tr_valor")) Then
                ' Kept apart so that it can be deducted from the prize when the company condition
                ' below holds.
                add_start_by = reader("tr_valor")
            End If
        End If
        'TRAZENDO entradas, reentradas, rebuys, addons em dinte(
        connection.Close()
        connection.Open()
        ' Money per category in one pass: each flag (0 or 1) multiplies mo_valor, and entries are
        ' net of mo_valor_gratuito.
        cmd.CommandText = "select cast(sum(mo_valor*mo_entrada)-sum(mo_valor_gratuito*mo_entrada) as DECIMAL(10,2)) As sum_entradas," & _
        "cast(sum(mo_valor*mo_reentrada) as DECIMAL(10,2)) As sum_reentradas," & _
        "cast(sum(mo_valor*mo_rebuy) as DECIMAL(10,2)) As sum_rebuy," & _
        "cast(sum(mo_valor*mo_addon) as DECIMAL(10,2)) As sum_addon " & _
        "from movimento where mo_cx_id = @caixa_id and mo_ma_status = 'T'" & _
         " and mo_tipo_pag <> 9 " & _
        " and mo_codmat = @codmat"

        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read Then
            If Not IsDBNull(reader("sum_entradas")) Then
                ' Overwrites tr_valor rather than adding to it. From here on it is only the net
                ' entry money, and the sums from the earlier queries are discarded.
                tr_valor = CDbl(reader("sum_entradas"))
            End If
            If Not IsDBNull(reader("sum_reentradas")) Then
                valor_reentradas_din = CDbl(reader("sum_reentradas"))
            End If
            If Not IsDBNull(reader("sum_rebuy")) Then
                valor_rebuys_din = CDbl(reader("sum_rebuy"))
            End If
            If Not IsDBNull(reader("sum_addon")) Then
                valor_addons_din = CDbl(reader("sum_addon"))
            End If
        End If
        connection.Close()
        Dim tr_em_din As Decimal = 0
        ' Total money across all four categories, shown at the end in fr_tr_valor.
        tr_em_din = Format(tr_valor + valor_reentradas_din + valor_rebuys_din + valor_addons_din, "N2")
        'TRAZENDO A SOMA DE JACKPOT

        connection.Open()
        ' Sums movements whose purchase type is 'Jackpot'.
        cmd.CommandText = "select cast(sum(mo_valor) as DECIMAL(10,2)) As sum_Jackpot " & _
        "from movimento where mo_cx_id = @caixa_id and mo_ma_status = 'T' and mo_tipo_compra = 'Jackpot'" & _
        " and mo_tipo_pag <> 9 " & _
        " and mo_codmat = @codmat"
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read Then
            If Not IsDBNull(reader("sum_Jackpot")) Then
                Jackpot = CDbl(reader("sum_Jackpot"))
            End If
        End If
        'contando o nr de rebuys da mesa de dados e instalação do usuario

        Dim tr_nr_rebuy_mesa As Integer
        connection.Close()
        connection.Close()
        connection.Open()
        ' Counts movements flagged as both entry and rebuy.
        cmd.CommandText = "select count(mo_rebuy) as QtdRebuyEnt  from movimento  where mo_cx_id = @caixa_id and mo_ma_status='T' " & _
       " and mo_entrada = 1 and mo_rebuy=1 and mo_codmat = @codmat" & _
              " and mo_tipo_pag <> 9 " & _
        " group by mo_entrada "
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        tr_nr_rebuy_mesa = 0
        If reader.Read Then
            If Not IsDBNull(reader("QtdRebuyEnt")) Then
                tr_nr_rebuy_mesa = reader("QtdRebuyEnt")
            End If
        End If

        connection.Close()
        connection.Close()
        connection.Open()
        ' Counts rebuy movements that are not entries.
        cmd.CommandText = "select count(mo_rebuy) as QtdRebuyMesa  from movimento  where mo_cx_id = @caixa_id and mo_ma_status='T' " & _
               " and mo_entrada = 0 and mo_rebuy=1 and mo_codmat = @codmat" & _
              " and mo_tipo_pag <> 9 " & _
         " group by mo_entrada "
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim tr_nr_rebuy_operador As Integer = 0
        If reader.Read Then
            If Not IsDBNull(reader("QtdRebuyMesa")) Then
                tr_nr_rebuy_operador = reader("QtdRebuyMesa")
            End If
        End If

        'nr de addons
        connection.Close()
        connection.Open()
        ' Counts add-ons marked as super add-ons, the complement of the earlier add-on query.
        cmd.CommandText = "select count(mo_addon) as tr_addon " & _
            " from movimento,torneio " & _
            " where mo_cx_id = @caixa_id And mo_ma_status = 'T' and mo_codmat = tr_id and mo_addon = 1 and mo_super_addon =1" & _
            " and mo_tipo_pag <> 9 " & _
            " and mo_codmat = @codmat group by mo_entrada "
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim tr_nr_addon_table As Integer = 0
        If reader.Read Then
            If Not IsDBNull(reader("tr_addon")) Then
                tr_nr_addon_table = CInt(CStr(reader("tr_addon")))
            End If
        End If
        connection.Close()
        '--------------------------------------------------------------------------------------------------------------------------------------
        If tot_fich_add = 0 Then
            tot_fich_add = tr_fichas + tr_fichas_r + tr_fichas_add + tr_fichas_start_by
        End If
        fr_tr_fichas.Text = Format(tot_fich_add, "N0")
        fr_tr_entrada.Text = nr_entradas
        ' This text is replaced later by valor_start_by, so only the final assignment shows.
        Txt_tr_start_by.Text = Format(tr_start_by * tr_valor_start_by, "N2")
        Txt_Reentrada.Text = tr_reentrada
        fr_tr_garantidos.Text = tot_garantido
        ' Doubles are halved for display next to the singles, for example 6 becomes 3, giving
        ' "7-3".
        nr_rebuy_2 = nr_rebuy_2 / 2
        fr_tr_Rebuy.Text = nr_rebuy_1 & "-" & nr_rebuy_2
        qtd_addon = Convert.ToInt32(valor_addons_din)
        fr_tr_chip_time.Text = tr_nr_time_chip
        fr_tr_valor.Text = tr_valor

        'ver quanto dealer foi arrecadado
        connection.Close()
        connection.Open()
        ' Sums the dealer amount charged on each movement.
        cmd.CommandText = "SELECT cast(sum(mo_valor_perdealer_cobrado) as DECIMAL(10,2)) As TotDealer from movimento where mo_cx_id = @caixa_id and mo_ma_status = 'T'" & _
         " and mo_tipo_pag <> 9 " & _
        " and mo_codmat = @codmat"
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim tot_perc_deales As Decimal = 0
        If reader.Read Then
            If Not IsDBNull(reader("TotDealer")) Then
                tot_perc_deales = CDbl(reader("TotDealer"))
            End If
        End If
        connection.Close()
        ' Rounds to the nearest ten, for example 1234 → 12.34 → 12.3 → 1230. Math.Round's default
        ' midpoint rule applies.
        tot_perc_deales = Math.Round(tot_perc_deales / 100, 1) * 100
        TxtPerDealer.Text = Format(tot_perc_deales, "N2")
        Dim arreacadar_dealer As Decimal = 0
        Dim tot_premio As Decimal = 0
        Dim perc_pote As Decimal = 0
        Dim pote_calc As Decimal = 0
        Dim tot_comp_addon As Integer = 0
        connection.Open()
        ' Each add-on row has mo_addon = 1, so the sum is the number of add-ons. It is shown and
        ' used in the fixed-amount rake.
        cmd.CommandText = "select sum(mo_addon) as Addon  from movimento where mo_cx_id = @caixa_id and mo_ma_status = 'T' and mo_addon= 1 " & _
         " and mo_tipo_pag <> 9 " & _
        " and mo_codmat = @codmat"
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read Then
            If Not IsDBNull(reader("Addon")) Then
                tot_comp_addon = reader("Addon")
            End If
        End If
        connection.Close()
        'aqui começa o processo para desfazer as taxas
        Dim tot_peso_entrada As Decimal = 0
        Dim tot_peso_start_by As Decimal = 0
        Dim tot_peso_reentrada As Decimal = 0
        Dim tot_peso_rebuy As Decimal = 0
        Dim tot_peso_addon As Decimal = 0
        Dim tot_comp_time_chips As Integer = 0

        ' The rake fields are cleared so that a tournament row with null settings leaves zero
        ' rather than the values of a previous total.
        tr_rake_entrada = 0
        tr_rake_startby = 0
        tr_rake_reentrada = 0
        tr_rake_rebuy = 0
        tr_rake_addon = 0
        tr_rake_em_din = 0
        connection.Open()
        ' Loads the tournament settings: the manual-adjustment flag, the stored pot and dealer
        ' text, the rake per category, and the rake mode.
        cmd.CommandText = "Select * FROM torneio WHERE tr_id=@codmat"

        ' This Try covers the settings read and the rake calculation. A failure here shows its
        ' message and still lets the pot and prize steps run, unlike the earlier queries, which
        ' exit.
        Try
            reader = cmd.ExecuteReader()

            If reader.Read Then
                If Not IsDBNull(reader("tr_ajuste")) Then
                    tr_ajuste = reader("tr_ajuste")
                End If

                If Not IsDBNull(reader("tr_tot_pote")) Then
                    tr_ajuste_ = CDbl(reader("tr_tot_pote"))
                End If
                If Not IsDBNull(reader("tr_TxtPerDealer")) Then
                    tr_TxtPerDealer = CDbl(reader("tr_TxtPerDealer"))
                End If
                If Not IsDBNull(reader("tr_rake_entrada")) Then
                    tr_rake_entrada = CDbl(reader("tr_rake_entrada"))
                    ' Each tot_peso_* starts as the raw rake setting and is turned into a fraction
                    ' or an amount depending on the mode.
                    tot_peso_entrada = tr_rake_entrada
                End If
                If Not IsDBNull(reader("tr_rake_startby")) Then
                    tr_rake_startby = CDbl(reader("tr_rake_startby"))
                    tot_peso_start_by = tr_rake_startby
                End If
                If Not IsDBNull(reader("tr_rake_reentrada")) Then
                    tr_rake_reentrada = CDbl(reader("tr_rake_reentrada"))
                    tot_peso_reentrada = tr_rake_reentrada
                End If
                If Not IsDBNull(reader("tr_rake_rebuy")) Then
                    tr_rake_rebuy = CDbl(reader("tr_rake_rebuy"))
                    tot_peso_rebuy = tr_rake_rebuy
                End If
                If Not IsDBNull(reader("tr_rake_addon")) Then
                    tr_rake_addon = CDbl(reader("tr_rake_addon"))
                    tot_peso_addon = tr_rake_addon
                End If
                If Not IsDBNull(reader("tr_rake_em_din")) Then
                    tr_rake_em_din = reader("tr_rake_em_din")
                End If
            End If
            connection.Close()
            If nr_entradas > nr_taxa_dealer Then
                arreacadar_dealer = nr_taxa_dealer * tot_perc_dealer
            Else
                arreacadar_dealer = nr_entradas * tot_perc_dealer
            End If
            If tr_rebuy > 0 And nr_taxa_dealer > 0 And valor_rebuys_din > 0 Then
                arreacadar_dealer = arreacadar_dealer + (tr_rebuy * tot_perc_dealer)
            End If
            ' The dealer value used from here on is the per-category sum from the second query.
            arreacadar_dealer = tot_dealer_antiga
            tr_tot_dealer.Text = arreacadar_dealer
            ' Start-by money is the unit price times the number of entries, and it is added to the
            ' rake in both modes.
            valor_start_by = tr_valor_start_by * nr_entradas
            Txt_tr_start_by.Text = Format(valor_start_by, "N2")
            tot_fatura_rake = 0
            Try
                ' When tr_rake_em_din is zero the settings are percentages of money net of the
                ' dealer fee; otherwise they are fixed amounts per unit sold.
                If tr_rake_em_din = 0 Then
                    tot_peso_entrada = tot_peso_entrada / 100
                    tot_peso_reentrada = tot_peso_reentrada / 100
                    tot_peso_rebuy = tot_peso_rebuy / 100
                    tot_peso_addon = tot_peso_addon / 100


                    ' Example: 1000 of entry money, a dealer fee of 100 and a 10% setting give
                    ' (1000 − 100) × 0.10 = 90 of entry rake.
                    tot_fatura_rake = ((tr_valor - dealer_ent) * tot_peso_entrada)
                    tot_fatura_rake = tot_fatura_rake + ((valor_reentradas_din - dealer_reent) * tot_peso_reentrada)
                    tot_fatura_rake = tot_fatura_rake + ((valor_rebuys_din - dealer_reb) * tot_peso_rebuy)
                    tot_fatura_rake = tot_fatura_rake + ((valor_addons_din - dealer_addon) * tot_peso_addon)
                    tot_fatura_rake = tot_fatura_rake + valor_start_by
                Else
                    ' Example: 20 entries at a fixed 5 each give 100 of entry rake. Rebuys use
                    ' singles plus halved doubles, and add-ons use the add-on count.
                    tot_peso_entrada = nr_entradas * tr_rake_entrada
                    tot_peso_start_by = tr_start_by * tr_rake_startby
                    tot_peso_reentrada = tr_reentrada * tr_rake_reentrada
                    tot_peso_rebuy = (nr_rebuy_1 + nr_rebuy_2) * tr_rake_rebuy
                    tot_peso_addon = tot_comp_addon * tr_rake_addon
                    ' In fixed mode the rake total also includes the dealer amount and the
                    ' start-by money.
                    tot_fatura_rake = tot_peso_entrada + tot_peso_start_by + tot_peso_reentrada + tot_peso_rebuy + tot_peso_addon + arreacadar_dealer + valor_start_by
                    Dim int_fatura_arake As Integer = tot_peso_entrada + tot_peso_start_by + tot_peso_reentrada + tot_peso_rebuy + tot_peso_addon
                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        '        aqui começa o processo para localizar o pote
        tot_pote.Text = 0

        ' Pot mode: pote_dinheiro is used directly when there is no percentage, and the percentage
        ' becomes a fraction (5 → 0.05) when there is no money amount. With both or neither set,
        ' perc_pote stays 0.
        If totpote < 1 And pote_dinheiro > 0 Then
            perc_pote = pote_dinheiro
        ElseIf pote_dinheiro < 1 And totpote > 0 Then
            perc_pote = totpote / 100
        End If
        ' First pot figure: entry money less dealer, rake and start-by, times perc_pote. It is
        ' recomputed below.
        pote_calc = CDbl((tr_valor - arreacadar_dealer - tot_fatura_rake - valor_start_by) * perc_pote)
        ' Prize is all money minus the rake and the dealer amount. For example, 3000 + 0 + 1000 +
        ' 500 − 450 − 300 = 3750.
        tot_premio = (tr_valor + valor_reentradas_din + valor_rebuys_din + valor_addons_din) - (tot_fatura_rake) - arreacadar_dealer
        ' Under this company condition the start-by money is also taken out of the prize.
        If CodigoEmp = CodEmpZenraRel Or CodigoEmp > 0 Then
            tot_premio = tot_premio - add_start_by
        End If

        If pote_dinheiro < 1 And totpote < 1 Then
            perc_pote = Math.Round(tot_premio) * 0
        End If
        tot_pote.Text = Format(pote_calc, "N2")
        tr_tot_premio.Text = Format(tot_premio, "N2")


        ' When the prize falls short of the guarantee, the dealer amount is recomputed as entries
        ' times the per-entry fee, for example 20 × 10 = 200.
        If tot_premio < tot_garantido Then
            arreacadar_dealer = nr_entradas * tot_perc_dealer
            tr_tot_dealer.Text = Format(arreacadar_dealer, "N2")
        End If
        If arreacadar_dealer < 0 Then
            arreacadar_dealer = nr_entradas * tot_perc_dealer
            tr_tot_dealer.Text = Format(arreacadar_dealer, "N2")
            tr_tot_dealer.Text = "0,00"
        End If
        'separando o pote
        Dim pote_das_entradas As Decimal = 0
        ' When the prize exceeds the guarantee, the pot is the smaller of the excess and the
        ' percentage of net entry money. For example, 5000 − 4000 = 1000 against (3000 − 200 −
        ' 300) × 0.05 = 125 gives 125.
        If tot_premio > tot_garantido Then
            pote_calc = tot_premio - tot_garantido
            pote_das_entradas = CDbl((tr_valor - arreacadar_dealer - tot_fatura_rake) * perc_pote)
            If pote_das_entradas < pote_calc Then
                pote_calc = pote_das_entradas
            End If
        Else
            pote_calc = ((tr_valor - arreacadar_dealer - tot_fatura_rake) * perc_pote)
        End If
        ' A negative rake is clamped to zero, and the pot is then zeroed too.
        If tot_fatura_rake < 0 Then
            tot_fatura_rake = 0
            pote_calc = 0
        End If

        ' In percentage mode tot_peso_entrada is the fraction (for example 0.10), and in fixed
        ' mode it is the entry rake amount. Any rake below it zeroes the pot.
        If tot_fatura_rake < tot_peso_entrada Then pote_calc = 0
        fr_tr_addon.Text = tot_comp_addon
        tot_pote.Text = Format(pote_calc, "N2")
        tr_tot_premio.Text = Format(tot_premio, "N2")
        ' The prize text is written again further down, so the value shown is the one set there.
        tr_tot_premio.Text = Format(tr_valor, "N2")
        'ajuste do pote
        If tot_garantido > tot_premio Then
            tr_tot_premio.Text = tot_garantido
            If totpote < 1 And pote_dinheiro > 0 Then
                perc_pote = pote_dinheiro
            ElseIf pote_dinheiro < 1 And totpote < 1 Then
                perc_pote = Math.Round(tot_garantido) * 0
            Else
                perc_pote = Math.Round(tot_garantido) * (totpote / 100)
            End If
            If tr_valor * tot_peso_entrada > tot_fatura_rake Then perc_pote = "0,00"
            ' Any positive rake forces the pot text to zero in this branch.
            If tot_fatura_rake > 0 Then perc_pote = "0,00"
            tot_pote.Text = perc_pote
        End If
        ' These final writes decide what the controls show, replacing the earlier writes to the
        ' same controls.
        fr_tr_valor.Text = Format(tr_em_din, "N2")
        tr_tot_dealer.Text = Format(arreacadar_dealer, "N2")
        fr_tr_raque.Text = Format(tot_fatura_rake, "N2")
        tr_tot_premio.Text = Format(tot_premio, "N2")
        fr_tr_Rebuy.Text = nr_rebuy_1 & "-" & nr_rebuy_2
        fr_tr_garantidos.Text = Format(tot_garantido, "N2")
        ' TxtPerDealer ends up showing the start-by money, replacing the rounded dealer value
        ' written earlier.
        TxtPerDealer.Text = Format(add_start_by, "N2")
        Txt_tr_start_by.Text = Format(valor_start_by, "N2")
        Format_Rows_4()
        ' With the manual adjustment flag set to 1, the stored pot and dealer text replace the
        ' calculated ones and the checkbox is ticked. Otherwise the checkbox is cleared and the
        ' calculated values stay.
        If tr_ajuste = 1 Then
            tot_pote.Text = tr_ajuste_
            TxtPerDealer.Text = tr_TxtPerDealer
            ck_ajuste.Checked = True
            tot_pote.Text = tr_ajuste_
            TxtPerDealer.Text = tr_TxtPerDealer
            tot_pote.Text = Format(tr_ajuste_, "N2")
            TxtPerDealer.Text = Format(tr_TxtPerDealer, "N2")
        Else
            ck_ajuste.Checked = False
        End If
    End Sub

End Class
