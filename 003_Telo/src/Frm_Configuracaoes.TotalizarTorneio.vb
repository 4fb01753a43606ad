' Fills a tournament summary on the form: the counts of entries, rebuys and add-ons, total chips,
' players still in, the average stack and the prize pool. Totalizar_torneio takes the tournament
' id from Cbo_torneios, finds the open cash register, and runs four queries in order over
' movimento and torneio, leaving its results in form-level fields and text boxes. Tm_tr_qjog fills
' the same text boxes from one row of manually entered totals in telao_tr_manual. Both routines
' share one connection and close and reopen it before each query, because each reader is left open
' and a MySqlConnection allows only one open reader at a time.
Imports MySql.Data.MySqlClient ' coloca essa informação de que vou utilizar o Mysql 
Imports MySql.Data.Types

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes the live summary for the tournament in Cbo_torneios. Steps run in order: open cash
    ''' register id, counts, chip total, display, then prize. Each later query filters on caixa_id,
    ''' so the register lookup must come first.
    ''' </summary>
    Private Sub Totalizar_torneio()
        uu_id = 0
        caixa_id = 0
        If Cbo_torneios.Text = vbNullString Then 'Se não tiver nenhum eventos na combo e clicar em exibir
            Limpa() 'Limpa todos os dados
        Else 'Faço a soma de todos os movimentos para aquele evento em especifico. 
            Dim var = Cbo_torneios.Text.Split("-") 'Aqui eu separo o id do torneio que está na combo
            ' The combo text must hold the tournament id after the last "-". Text without a "-"
            ' throws here.
            uu_id = var(Math.Max(var.Length - 1, 1))

            tr_fichas_total = 0

            Dim cmd = connection.CreateCommand 'Crio o comando
            ' The tournament id is bound once as @codmat. Every later query reuses this same
            ' command and changes only CommandText, so they all see the same parameter.
            cmd.Parameters.AddWithValue("@codmat", var(Math.Max(var.Length - 1, 1)))
            Dim rd As MySqlDataReader = Nothing

            connection.Close() 'Forço o fechamento da connection antes de utilizá-la novamente
            connection.Open() 'Abro a conexão
            ' Only the first open register read is used. If none is open, caixa_id stays 0 and the
            ' later queries filter on mo_cx_id = 0.
            cmd.CommandText = "SELECT * FROM caixa where cx_status = 'A'"

            ' On a query error the message is shown and the routine exits, so the fields and text
            ' boxes keep what they held before.
            Try
                rd = cmd.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            If rd.Read Then
                caixa_id = rd("cx_id")
            End If


            ''' Select para Preencher Entradas,Rebuys,Addons
            connection.Close() 'Forço o fechamento da connection antes de utilizá-la novamente
            connection.Open() 'Abro a conexão
            ' The next query returns one aggregate row. It holds the tournament's chip settings
            ' plus correlated counts, filtered by tournament and register: single entries, double
            ' entries, re-entries, all entries as Jogadores, single rebuys (mo_rebuy minus
            ' mo_rebuy_duplo), double rebuys, add-ons, and the fichas_torneio cards with a
            ' positive ft_valor.
            cmd.CommandText = Nothing

            'Entradas

            cmd.CommandText = "SELECT tr_taxa_dealer,sum(mo_valor) as Total_valor ,tr_fichas_entrada, tr_fichas_rebuy, tr_fichas_addon, (SELECT count(mo_entrada) from movimento Where" _
            & " mo_codmat=@codmat  and mo_cx_id=" & caixa_id & " and (mo_entrada=1)and mo_tipo_compra = 'Entrada') as Entradas," _
            & " (SELECT count(mo_entrada) from movimento Where mo_codmat=@codmat  and mo_cx_id=" & caixa_id & " and (mo_entrada=1)and mo_tipo_compra = 'Entradadupla') as Entradadupla," _
            & " (SELECT count(mo_reentrada) from movimento Where mo_codmat=@codmat  and mo_cx_id=" & caixa_id & " and (mo_reentrada=1 ))" _
            & " as Reentradas, (SELECT count(mo_entrada) from movimento Where mo_codmat=@codmat   and mo_cx_id=" & caixa_id & "  and mo_entrada=1)" _
            & " as Jogadores, (SELECT sum(mo_rebuy - mo_rebuy_duplo) from movimento Where mo_codmat=@codmat and mo_cx_id=" & caixa_id & " and mo_rebuy=1 )" _
            & " as Rebuys, (SELECT sum(mo_rebuy_duplo) from movimento Where mo_codmat=@codmat and mo_cx_id=" & caixa_id & " and mo_rebuy=1 )" _
            & " as Rebuys2, (SELECT count(mo_addon) from movimento Where mo_codmat=@codmat and mo_cx_id=" & caixa_id & " and mo_addon=1 )" _
            & " as AddOns , (SELECT count(ft_cartao) as qtd_eliminado FROM fichas_torneio where ft_torneio_id=@codmat And ft_valor >0) as qtd_jog_eliminado " _
            & " from movimento,torneio Where mo_codmat=@codmat and tr_id=mo_codmat"

            Try
                rd = cmd.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            ' The counters are cleared before reading, so a tournament with no movement (the aggregate's
            ' one row of NULLs, skipped below) shows zeros instead of the previous tournament's figures.
            tr_fichas_entrada = 0
            tr_fichas_rebuy = 0
            tr_fichas_addon = 0

            tr_entrada = 0
            tr_entradadupla = 0
            tr_reentrada = 0
            tr_jogadores = Nothing
            tr_rebuy = 0
            tr_rebuy2 = 0
            tr_addon = 0
            qtd_jog_eliminado = 0


            ' An aggregate without GROUP BY still returns a row when nothing matches, with NULL
            ' tournament columns. A NULL tr_fichas_entrada is therefore treated as "no data", and
            ' the zeros above are kept.
            If rd.Read AndAlso IsDBNull(rd("tr_fichas_entrada")) = False Then
                tr_fichas_entrada = rd("tr_fichas_entrada")
                tr_fichas_rebuy = rd("tr_fichas_rebuy")
                tr_fichas_addon = rd("tr_fichas_addon")
                tr_entrada = rd("Entradas")
                tr_entradadupla = rd("Entradadupla")
                tr_reentrada = rd("Reentradas")
                tr_jogadores = rd("jogadores") 'aqui eu crio a variavel para totalizar na tela
                If IsDBNull(rd("Rebuys")) = False Then
                    tr_rebuy = rd("Rebuys")
                End If
                If IsDBNull(rd("Rebuys2")) = False Then
                    tr_rebuy2 = rd("Rebuys2") / 1
                End If
                tr_addon = rd("AddOns") 'aqui eu crio a variavel para totalizar na tela 
                qtd_jog_eliminado = rd("qtd_jog_eliminado")
            End If

            connection.Close() 'Forço o fechamento da connection antes de utilizá-la novamente
            connection.Open() 'Abro a conexão
            ' Sums mo_qtd_fichas over status 'T' movements of this register and tournament. SUM
            ' gives NULL when no row matches, so tr_fichas_total then stays 0.
            cmd.CommandText = "SELECT sum(mo_qtd_fichas) as mo_qtd_fichas FROM movimento where mo_cx_id = " & caixa_id & " and mo_ma_status = 'T' " _
             & " and mo_codmat = @codmat order by mo_cpf"

            Try
                rd = cmd.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            If rd.Read Then
                If IsDBNull(rd("mo_qtd_fichas")) = False Then
                    tr_fichas_total = rd("mo_qtd_fichas")
                End If
            End If
            connection.Close() 'Forço o fechamento da connection antes de utilizá-la novamente

            ' "N0" shows thousands separators and no decimals, for example 125000 as 125,000 in an
            ' en-US culture.
            txt_tot_fichas.Text = Format(tr_fichas_total, "N0")
            ' Shown as entries-reentries-double entries, for example "12-3-2". The rebuy box below
            ' follows the same pattern as single-double.
            Txt_Entradas.Text = tr_entrada & "-" & tr_reentrada & "-" & tr_entradadupla
            Txt_rebuy.Text = tr_rebuy & "-" & tr_rebuy2
            Txt_AddOn.Text = tr_addon
            ' The field is reused to hold players still in: all entries minus cards with a
            ' positive value. Example: 20 entries and 14 such cards gives 6. A negative result is
            ' clamped to 0.
            qtd_jog_eliminado = tr_jogadores - qtd_jog_eliminado

            If qtd_jog_eliminado < 0 Then

                qtd_jog_eliminado = 0
            End If

            qtd_jog_eliminado = qtd_jog_eliminado

            ' When entries exist but no player remains, Pausa is called. Both operands of And are
            ' evaluated.
            If tr_jogadores > 0 And qtd_jog_eliminado = 0 Then
                Pausa()
            End If
            Txt_jog_eliminado.Text = qtd_jog_eliminado
            Try
                ' The average stack is total chips divided by players still in. Any exception from
                ' the division or the formatting is swallowed, so Txt_media keeps its previous
                ' text.
                media = (tr_fichas_total / qtd_jog_eliminado)
                Txt_media.Text = Format(media, "N0")
            Catch ex As Exception

            End Try

            'calculo dos prêmio
            connection.Open()
            ' Groups the tournament's status 'T' movements by purchase type, with double rebuys
            ' relabelled 'Rebuy2', and by the entry, rebuy, double-rebuy and add-on flags. For
            ' each group it returns the amount paid, the dealer fee summed per movement, and the
            ' rake, computed as (amount - dealer fee) * rate / 100. Rows with mo_tipo_pag = 9 or a
            ' negative mo_taxa_delear_estado are excluded.
            cmd.CommandText = "select if(mo_rebuy_duplo=1,'Rebuy2',mo_tipo_compra) as mo_tipo_compra,tr_rebuyduploprogresfichas, If (mo_entrada = 1, (sum(mo_valor)), 0) As valor_ent,If (mo_reentrada = 1, (sum(mo_valor)), 0) As valor_reent,If (mo_rebuy = 1, (sum(mo_valor)), 0) As valor_rebuy,If (mo_rebuy_duplo = 1, (sum(mo_valor)), 0) As valor_rebuy2,If (mo_addon = 1, (sum(mo_valor)), 0) As valor_addon,If(mo_entrada = 1, (sum(tr_taxa_dealer)), 0) As delear_ent,If(mo_reentrada = 1, (sum(tr_taxa_dealer)), 0) As delear_reent,if(mo_rebuy=1,(sum(tr_taxa_dealer)),0) as delear_reb,if(mo_rebuy_duplo=1,(sum(tr_rebuyduploprogresfichas)),0) as delear_reb_dup,if(mo_addon=1,(sum(tr_taxa_dealer)),0) as delear_addon,if(mo_entrada=1,(sum(mo_valor-tr_taxa_dealer)*(tr_rake_entrada/100)),0) as rake_ent,if(mo_reentrada=1,(sum(mo_valor-tr_taxa_dealer)*(tr_rake_reentrada/100)),0) as rake_reent,if(mo_rebuy=1,(sum(mo_valor-tr_taxa_dealer)*(tr_rake_rebuy/100)),0) as rake_reb,if(mo_addon=1,(sum(mo_valor-tr_taxa_dealer)*(tr_rake_addon/100)),0) as rake_addon, tr_rake_entrada, tr_rake_startby,tr_rake_reentrada, tr_rake_rebuy, tr_rake_addon,tr_rake_em_din,tr_garantidos " _
             & " from movimento,torneio " _
            & " where mo_cx_id = " & caixa_id & " and mo_ma_status='T' and mo_codmat= tr_id and mo_tipo_pag <> 9 and mo_taxa_delear_estado >= 0 " _
            & " and mo_codmat = @codmat" _
            & " group by If(mo_rebuy_duplo=1,'Rebuy2',mo_tipo_compra),mo_entrada,mo_rebuy,mo_rebuy_duplo,mo_addon " _
            & " order by If(mo_rebuy_duplo=1,'Rebuy2',mo_tipo_compra),mo_id,mo_entrada,mo_rebuy;"
            Try
                rd = cmd.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            ' Running totals over the grouped rows. They are locals, so each call starts from
            ' zero.
            Dim valor_ent As Decimal = 0
            Dim valor_reb As Decimal = 0
            Dim valor_reb_dup As Decimal = 0
            Dim valor_reent As Decimal = 0
            Dim valor_addon As Decimal = 0
            Dim rake_ent_ret As Decimal = 0
            Dim rake_reent_ret As Decimal = 0
            Dim rake_reb_ret As Decimal = 0
            Dim rake_addon_ret As Decimal = 0
            Dim tr_rake_em_din = 0
            Dim delear_ent As Decimal = 0
            Dim delear_reb As Decimal = 0
            Dim delear_reent As Decimal = 0
            Dim delear_reb_dup As Decimal = 0
            Dim delear_addon As Decimal = 0
            Dim mo_tipo_compra As String = ""
            Dim tr_rake_entrada As Decimal = 0
            Dim tr_rake_startby As Decimal = 0
            Dim tr_rake_reentrada As Decimal = 0
            Dim tr_rake_rebuy As Decimal = 0
            Dim tr_rake_addon As Decimal = 0
            Dim soma_rake As Decimal = 0
            Dim soma_delear As Decimal = 0
            Dim valor_rebuy As Decimal = 0
            Dim rake_reb As Decimal = 0
            Dim total_premio As Decimal = 0
            Dim tr_garantidos As Decimal = 0
            Dim tr_rebuyduploprogresfichas As Integer = 0

            Do While rd.Read()
                If IsDBNull(rd("mo_tipo_compra")) = False Then
                    mo_tipo_compra = rd("mo_tipo_compra")
                End If
                ' Rate, setting and guarantee columns come from torneio and repeat on every row.
                ' Each assignment overwrites the last, so the final non-null row wins.
                If IsDBNull(rd("tr_rake_entrada")) = False Then
                    tr_rake_entrada = CStr(rd("tr_rake_entrada"))
                End If
                If IsDBNull(rd("tr_rake_startby")) = False Then
                    tr_rake_startby = CStr(rd("tr_rake_startby"))
                End If
                If IsDBNull(rd("tr_rake_reentrada")) = False Then
                    tr_rake_reentrada = CStr(rd("tr_rake_reentrada"))
                End If
                If IsDBNull(rd("tr_rake_rebuy")) = False Then
                    tr_rake_rebuy = CStr(rd("tr_rake_rebuy"))
                End If
                If IsDBNull(rd("tr_rake_addon")) = False Then
                    tr_rake_addon = CStr(rd("tr_rake_addon"))
                End If
                If IsDBNull(rd("tr_rake_em_din")) = False Then
                    tr_rake_em_din = CStr(rd("tr_rake_em_din"))
                End If

                If IsDBNull(rd("valor_ent")) = False Then
                    valor_ent = valor_ent + (rd("valor_ent"))
                End If

                If IsDBNull(rd("valor_reent")) = False Then
                    valor_reent = valor_reent + (rd("valor_reent"))
                End If

                If IsDBNull(rd("valor_rebuy")) = False Then
                    ' Only the first group with a non-zero rebuy sum is kept; later groups are
                    ' ignored. A group flagged as both rebuy and double rebuy reports the same sum
                    ' in valor_rebuy2, which is added to valor_reb_dup instead.
                    If valor_reb = 0 Then 'add no dia 22/01/2020
                        valor_reb = valor_reb + (rd("valor_rebuy"))
                    End If

                End If

                If IsDBNull(rd("valor_rebuy2")) = False Then
                    valor_reb_dup = valor_reb_dup + (rd("valor_rebuy2"))
                End If

                If IsDBNull(rd("valor_addon")) = False Then
                    valor_addon = valor_addon + (rd("valor_addon"))
                End If
                If IsDBNull(rd("delear_ent")) = False Then
                    delear_ent = delear_ent + (rd("delear_ent"))
                End If
                ' Double-entry groups add their dealer fee a second time. Example: 3 double
                ' entries at fee 10 add 30 above and another 30 here, giving 60.
                If mo_tipo_compra = "Entradadupla" Then
                    delear_ent = delear_ent + (rd("delear_ent"))
                End If
                If IsDBNull(rd("delear_reent")) = False Then
                    delear_reent = delear_reent + (rd("delear_reent"))
                End If
                If IsDBNull(rd("delear_reb")) = False Then
                    ' The first non-zero dealer rebuy sum goes to delear_reb. Every later non-zero
                    ' one is added to delear_reb_dup, which is the double-rebuy dealer total used
                    ' below.
                    If delear_reb = 0 Then
                        delear_reb = rd("delear_reb")
                    Else
                        If IsDBNull(rd("delear_reb")) = False Then
                            If delear_reb > 0 Then
                                delear_reb_dup = delear_reb_dup + (rd("delear_reb"))
                            End If
                        End If
                    End If

                End If

                If IsDBNull(rd("delear_addon")) = False Then
                    delear_addon = delear_addon + (rd("delear_addon"))
                End If


                ' These per-group rake sums are kept for entries, re-entries and add-ons. The
                ' rebuy rake is recomputed from the totals after the loop.
                If IsDBNull(rd("rake_ent")) = False Then
                    rake_ent_ret = rake_ent_ret + (rd("rake_ent"))
                End If

                If IsDBNull(rd("rake_reent")) = False Then
                    rake_reent_ret = rake_reent_ret + (rd("rake_reent"))
                End If

                If IsDBNull(rd("rake_reb")) = False Then
                    rake_reb_ret = rake_reb_ret + (rd("rake_reb"))
                End If
                If IsDBNull(rd("rake_addon")) = False Then
                    rake_addon_ret = rake_addon_ret + (rd("rake_addon"))
                End If
                If IsDBNull(rd("tr_rebuyduploprogresfichas")) = False Then
                    tr_rebuyduploprogresfichas = CStr(rd("tr_rebuyduploprogresfichas"))
                End If
                If IsDBNull(rd("tr_garantidos")) = False Then
                    tr_garantidos = rd("tr_garantidos")
                End If

            Loop
            ' This replaces the rebuy rake summed per row with one figure over the totals.
            ' Example with progressive chips set: (1000 + 800 - (100 + 80 / 2)) * 10 / 100 = 166.
            rake_reb_ret = (valor_reb + valor_reb_dup - (delear_reb + If(tr_rebuyduploprogresfichas <> 0, delear_reb_dup / 2, delear_reb_dup))) * (tr_rake_rebuy / 100)
            connection.Close()
            ' The dealer total halves the double-rebuy fee when tr_rebuyduploprogresfichas is
            ' non-zero. Example with fees 200, 50, 100, 80 and 40: 200+50+100+40+40 = 430 with the
            ' setting, and 470 without it.
            If tr_rebuyduploprogresfichas <> 0 Then
                soma_delear = delear_ent + delear_reent + (delear_reb) + (delear_reb_dup / 2) + delear_addon
            Else
                soma_delear = delear_ent + delear_reent + (delear_reb) + delear_reb_dup + delear_addon
            End If
            total_premio = soma_delear


            valor_ent = valor_ent
            valor_reent = valor_reent
            valor_reb = valor_reb
            If tr_rebuyduploprogresfichas <> 0 Then
                valor_reb_dup = valor_reb_dup
            Else
                valor_reb_dup = valor_reb_dup
            End If
            ' The add-on amount is reduced by its dealer fee before the prize total is taken.
            valor_addon = valor_addon - delear_addon
            ' The prize is all amounts, minus the dealer total, minus the four rakes. Example:
            ' 2000+500+1000+800+360 - 430 - 150 - 40 - 166 - 36 = 3838.
            Dim total_premio2 As Decimal = (valor_ent + valor_reent + valor_reb + valor_reb_dup) + valor_addon - total_premio - rake_ent_ret - rake_reent_ret - rake_reb_ret - rake_addon_ret
            Dim total_premio3 As Decimal = total_premio2
            ' The guaranteed prize acts as a floor. With tr_garantidos 5000 and 3838 computed,
            ' 5000 is shown. "N2" formats the result with two decimals.
            If tr_garantidos > total_premio3 Then
                total_premio3 = tr_garantidos
            End If


            Txt_tot_premio.Text = Format(total_premio3, "N2")

            ' codmat is set only when the routine reaches this point. An early exit on a query
            ' error leaves its previous value.
            codmat = var(Math.Max(var.Length - 1, 1))

            Dim caixa_retirada As Decimal = 0
            Dim caixa_sangria As Decimal = 0
        End If
    End Sub
    ''' <summary>
    ''' Shows the manually recorded totals of the tournament chosen in Cbo_manual. No movements are
    ''' aggregated and nothing is computed.
    ''' </summary>
    Public Sub Tm_tr_qjog()
        tr_fichas_total = 0
        ' The levels grid is emptied on every call, whether or not a tournament is chosen.
        Dgv_Niveis.Rows.Clear()
        Dim cmd = connection.CreateCommand 'Crio o comando
        Dim rd As MySqlDataReader = Nothing
        ' Entries, rebuys, add-ons, chips, players and prize are zeroed here, so a missing row
        ' or column shows zero.
        tm_tr_qfichas = 0
        tr_entrada = 0
        tm_tr_qrebuy = 0
        tm_tr_qaddon = 0
        tm_tr_jogadores = 0
        tm_tr_premio = 0
        If Cbo_manual.Text = vbNullString Then 'Se não tiver nenhum eventos na combo e clicar em exibir

            Dgv_Niveis.Rows.Clear()
        Else 'Faço a soma de todos os movimentos para aquele evento em especifico. 
            ' The id is taken after the last "-", as in Totalizar_torneio, and text without a "-"
            ' throws in the same way.
            Dim var = Cbo_manual.Text.Split("-") 'Aqui eu separo o id do torneio que está na combo
            uu_id = 0
            uu_id = var(Math.Max(var.Length - 1, 1))
            es_tipo = Nothing
            ' es_tipo is set to "M" before the query runs, so it keeps that value even when the
            ' query fails.
            es_tipo = "M"

            connection.Close() 'Forço o fechamento da connection antes de utilizá-la novamente
            connection.Open() 'Abro a conexão

            cmd.Parameters.AddWithValue("@tm_tr_id", var(Math.Max(var.Length - 1, 1)))
            cmd.CommandText = "Select *  from telao_tr_manual where tm_tr_id=@tm_tr_id "
            Try
                rd = cmd.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                connection.Close()
                ' A failed query is reported and exits, leaving the grid cleared and the text
                ' boxes as they were.
                Exit Sub
            End Try
            ' Only the first matching row is read. tm_tr_qjog is stored in tr_entrada, and any
            ' NULL column keeps the zero set above.
            If rd.Read Then
                If IsDBNull(rd("tm_tr_qjog")) = False Then
                    tr_entrada = rd("tm_tr_qjog")
                End If
                If IsDBNull(rd("tm_tr_qrebuy")) = False Then
                    tm_tr_qrebuy = rd("tm_tr_qrebuy")
                End If
                If IsDBNull(rd("tm_tr_qaddon")) = False Then
                    tm_tr_qaddon = rd("tm_tr_qaddon")
                End If
                If IsDBNull(rd("tm_tr_qfichas")) = False Then
                    tm_tr_qfichas = rd("tm_tr_qfichas")
                End If
                If IsDBNull(rd("tm_tr_jogadores")) = False Then
                    tm_tr_jogadores = rd("tm_tr_jogadores")
                End If
                If IsDBNull(rd("tm_tr_data")) = False Then
                    ' The stored date is converted with CDate and assigned through the picker's
                    ' Text.
                    DateTimePicker1.Text = CDate(rd("tm_tr_data"))
                End If
                If IsDBNull(rd("tm_tr_premio")) = False Then
                    tm_tr_premio = rd("tm_tr_premio")
                End If
            End If
            ' The same text boxes used by Totalizar_torneio are filled here. Txt_jog_eliminado
            ' shows tm_tr_jogadores directly instead of a remaining-players count.
            Txt_Entradas.Text = tr_entrada
            Txt_rebuy.Text = tm_tr_qrebuy
            Txt_AddOn.Text = tm_tr_qaddon
            txt_tot_fichas.Text = Format(tm_tr_qfichas, "N0")
            Txt_tot_premio.Text = Format(tm_tr_premio, "N2")
            Txt_jog_eliminado.Text = tm_tr_jogadores

            connection.Close() 'Forço o fechamento da connection antes de utilizá-la novamente
        End If
    End Sub
End Class
