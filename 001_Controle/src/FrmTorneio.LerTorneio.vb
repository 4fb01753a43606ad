' Reads one tournament row from MySQL into the form's shared fields, so that other code in
' FrmTorneio can work with the chosen tournament. The id is parsed from the text of
' fr_nome_mat_cartao_5, which holds a "name - id" string. The query runs on the form's shared
' connection, and each non-NULL column is copied into a field, converted with CDbl, CDate or
' implicit conversion. Many fields are reset before the read. Afterwards the text box is rewritten
' in the same "name - id" form and the connection is closed.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Drawing.Drawing2D

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the tournament whose id follows the last "-" in fr_nome_mat_cartao_5 into the form's
    ''' fields. It returns without touching the database when the text is blank, shorter than five
    ''' characters, or the id does not start with a digit from 1 to 9.
    ''' </summary>
    Private Sub Ler_torneio()

        ' Cleared on every call, including the early returns below, so a rejected entry still
        ' leaves it at zero.
        mo_garantidos = 0.0

        ' The command comes from the form-level connection, which is closed and reopened further
        ' down. The command must therefore be created before that point and used only while the
        ' connection is open.
        Dim commandPer As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim torneio As String = Nothing
        Dim torneio_id_m As String

        ' In VB, comparing a string with Nothing is also true for an empty string. Blank or
        ' whitespace-only text therefore returns before anything else runs.
        If (Trim(fr_nome_mat_cartao_5.Text) = Nothing) Then
            Return
        End If
        torneio = fr_nome_mat_cartao_5.Text
        If (Trim(torneio) = Nothing) Then
            Return
        End If
        ' Length becomes a string and is converted back for the numeric comparison. Text of four
        ' characters or fewer, such as "A-12", returns without a query.
        If (torneio.Length.ToString < 5) Then
            Return
        End If
        ' Takes everything from two characters past the last "-" to the end. For "Main Event -
        ' 42", the "-" is at position 12, so reading starts at 14 and yields "42". With no "-",
        ' InStrRev gives 0 and reading starts at position 2.
        torneio_id_m = Mid(torneio, InStrRev(torneio, "-") + 2, Len(torneio))
        ' Text ending in "- " or with nothing after the dash gives an empty id here and stops the
        ' load.
        If (Trim(torneio_id_m) = Nothing) Then
            Return
        End If

        ' Only the first character of the id is checked. "42" passes and "Main" fails. Later
        ' characters are not validated here and reach the query as they are.
        If ("123456789".Contains(torneio_id_m.Substring(0, 1))) Then
            Try
                codmat = Mid(torneio, InStrRev(torneio, "-") + 2, Len(torneio))
            Catch ex As Exception
                ' This fallback splits on every "-" and takes the third piece. For "A - B - 7"
                ' that piece is " 7", with its leading space.
                Dim s As String() = fr_nome_mat_cartao_5.Text.Split("-"c)
                torneio_id_m = s(2)
            End Try
        Else
            ' A non-numeric id empties the box and puts the cursor back in it, so the user must
            ' choose again. No field other than mo_garantidos has been touched at this point.
            fr_nome_mat_cartao_5.Text = Nothing
            fr_nome_mat_cartao_5.Focus()
            Return
        End If
        ' This is the parsed id from the text. When a row is found, it is replaced by the value
        ' stored in tr_id.
        torneio_id = torneio_id_m

        ' Closing before opening lets Open succeed whether or not an earlier call left the
        ' connection open.
        connection.Close() : connection.Open()
        commandPer.CommandText = "SELECT * FROM torneio where tr_id = @tr_id"
        ' The id is sent as a parameter, not concatenated into the SQL text.
        commandPer.Parameters.AddWithValue("@tr_id", torneio_id)
        Try
            reader = commandPer.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' These defaults are set before the read, so they hold when no row is found or a column is
        ' NULL. Fields not reset here, such as entrada_10, the rebuy values or pote_10, keep
        ' whatever an earlier load left when their column is NULL.
        fechado_10 = 0
        tr_mesas_com = 0
        tr_qtd_mesas = 0
        tr_entrada_atehora = Nothing
        tr_reentrada_atehora = Nothing
        tr_sorteio_automatico = 0
        tr_mesa_de = 0
        tr_mesa_ate = 0
        tr_finalbonu_atenivel = 0
        tr_perc_dealer = 0.0
        HoraFinalBonus = False
        tr_sorteio_randomica = 0
        nomemat = Nothing
        torneio_nome = Nothing
        tr_logo_evento = Nothing
        PicLogo_evento.Image = Nothing
        ' Only the first row is used. When no row matches (a tournament deleted since the list was
        ' loaded), no other field is reloaded, and the box text rebuilt below shows no name.
        If (reader.Read()) Then
            If (Not IsDBNull(reader.Item("tr_nome"))) Then
                nomemat = reader.Item("tr_nome")
            End If
            ' If tr_nome is NULL, nomemat stays Nothing from the reset above, and so does the
            ' tournament name.
            torneio_nome = nomemat
            If (Not IsDBNull(reader.Item("tr_id"))) Then
                ' ToString keeps torneio_id a string, whatever numeric type the column returns.
                torneio_id = reader.Item("tr_id").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_fechado"))) Then
                fechado_10 = reader.Item("tr_fechado").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_entrada"))) Then
                entrada_10 = reader.Item("tr_entrada").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_valor_entrada"))) Then
                valor_entrada_10 = reader.Item("tr_valor_entrada").ToString
                ' entradaReal receives the same entry value, and only when tr_valor_entrada is not
                ' NULL.
                entradaReal = valor_entrada_10
            End If
            If (Not IsDBNull(reader.Item("tr_fichas_entrada"))) Then
                fichas_entrada = reader.Item("tr_fichas_entrada").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_taxa_dealer"))) Then
                taxa_dealer_10 = reader.Item("tr_taxa_dealer").ToString
            End If
            ' This test uses taxa_dealer_10 even when tr_taxa_dealer was NULL, so it then sees the
            ' earlier value. A zero fee unchecks and disables the dealer-fee box. Nothing here
            ' turns it back on for a nonzero fee.
            If (taxa_dealer_10 = 0.0) Then
                Chk_taxa_dealer.Checked = False
                Chk_taxa_dealer.Enabled = False
            End If
            If (Not IsDBNull(reader.Item("tr_rebuy"))) Then
                rebuy_10 = reader.Item("tr_rebuy").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_fichas_rebuy"))) Then
                fichas_rebuy_10 = reader.Item("tr_fichas_rebuy").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_valor_rebuy"))) Then
                valor_rebuy_10 = reader.Item("tr_valor_rebuy").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_qtd_rebuy"))) Then
                qtd_rebuy_10 = reader.Item("tr_qtd_rebuy").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_qtd_rebuy"))) Then
                qtd_rebuy_duplo_10 = reader.Item("tr_qtd_rebuy").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_addon"))) Then
                addon_10 = reader.Item("tr_addon").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_fichas_addon"))) Then
                fichas_addOn = reader.Item("tr_fichas_addon").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_valor_addon"))) Then
                valor_addon_10 = reader.Item("tr_valor_addon").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_garantidos"))) Then
                ' CDbl forces a Double here. Most other columns rely on implicit conversion to the
                ' field's declared type.
                garantidos_10 = CDbl(reader.Item("tr_garantidos"))
            End If
            If (Not IsDBNull(reader.Item("tr_pote"))) Then
                pote_10 = reader.Item("tr_pote")
            End If
            If (Not IsDBNull(reader.Item("tr_datdesc"))) Then
                datadesc = reader.Item("tr_datdesc")
            End If
            If (Not IsDBNull(reader.Item("tr_valdesc"))) Then
                valdesc = CDbl(reader.Item("tr_valdesc"))
            End If
            If (Not IsDBNull(reader.Item("tr_time_chip"))) Then
                tr_time_chip = reader.Item("tr_time_chip")
            End If
            If (Not IsDBNull(reader.Item("tr_tempo_time_chip"))) Then
                ' The fixed format puts the time of day at offset 8. Substring(8, 6) then yields
                ' HHmmss, for example "143000" for 14:30:00.
                tr_tempo_time_chip = CDate(reader.Item("tr_tempo_time_chip")).ToString("yyyyMMddHHmmss")
                Dim tds5 As String = Nothing
                Try
                    tds5 = tr_tempo_time_chip.Substring(8, 6)
                    ' The string is compared with 0 as a number. "000000" (midnight) gives False,
                    ' and any other time gives True. A conversion failure is swallowed, and
                    ' HoraFinalBonus keeps the False set during the reset.
                    If (tds5 > 0) Then
                        HoraFinalBonus = True
                    Else
                        HoraFinalBonus = False
                    End If
                Catch ex As Exception

                End Try
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_associado"))) Then
                bonus_associado = reader.Item("tr_bonus_associado")
            End If
            If (Not IsDBNull(reader.Item("tr_pote_dinhero"))) Then
                pote_dinhero = CDbl(reader.Item("tr_pote_dinhero"))
            End If
            If (Not IsDBNull(reader.Item("tr_qtd_entrada"))) Then
                qtd_entrada = reader.Item("tr_qtd_entrada").ToString
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_dealer_entrada"))) Then
                tr_bonus_fichas_dealer_entrada = reader.Item("tr_bonus_fichas_dealer_entrada")
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_cortesia_entrada"))) Then
                tr_bonus_fichas_cortesia_entrada = reader.Item("tr_bonus_fichas_cortesia_entrada")
            End If
            If (Not IsDBNull(reader.Item("tr_start_by"))) Then
                tr_start_by = reader.Item("tr_start_by")
            End If
            If (Not IsDBNull(reader.Item("tr_qtd_fichas_start_by"))) Then
                tr_qtd_fichas_start_by = reader.Item("tr_qtd_fichas_start_by")
            End If
            If (Not IsDBNull(reader.Item("tr_valor_start_by"))) Then
                tr_valor_start_by = CDbl(reader.Item("tr_valor_start_by"))
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_assoc_start_by"))) Then
                tr_bonus_fichas_assoc_start_by = reader.Item("tr_bonus_fichas_assoc_start_by")
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_dealer_start_by"))) Then
                tr_bonus_fichas_dealer_start_by = reader.Item("tr_bonus_fichas_dealer_start_by")
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_cortesia_start_by"))) Then
                tr_bonus_fichas_cortesia_start_by = reader.Item("tr_bonus_fichas_cortesia_start_by")
            End If
            If (Not IsDBNull(reader.Item("tr_time_chip_start_by"))) Then
                tr_time_chip_start_by = reader.Item("tr_time_chip_start_by")
            End If
            If (Not IsDBNull(reader.Item("tr_reentrada"))) Then
                tr_reentrada = reader.Item("tr_reentrada")
            End If
            If (Not IsDBNull(reader.Item("tr_qtd_fichas_reentrada"))) Then
                tr_qtd_fichas_reentrada = reader.Item("tr_qtd_fichas_reentrada")
            End If
            If (Not IsDBNull(reader.Item("tr_valor_reentrada"))) Then
                tr_valor_reentrada = CDbl(reader.Item("tr_valor_reentrada"))
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_assoc_reentrada"))) Then
                tr_bonus_fichas_assoc_reentrada = reader.Item("tr_bonus_fichas_assoc_reentrada")
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_dealer_reentrada"))) Then
                tr_bonus_fichas_dealer_reentrada = reader.Item("tr_bonus_fichas_dealer_reentrada")
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_cortesia_reentrada"))) Then
                tr_bonus_fichas_cortesia_reentrada = reader.Item("tr_bonus_fichas_cortesia_reentrada")
            End If
            If (Not IsDBNull(reader.Item("tr_time_chip_reentrada"))) Then
                tr_time_chip_reentrada = reader.Item("tr_time_chip_reentrada")
            End If
            If (Not IsDBNull(reader.Item("tr_reentrada_ate_nivel"))) Then
                tr_reentrada_ate_nivel = reader.Item("tr_reentrada_ate_nivel")
            End If

            If (Not IsDBNull(reader.Item("tr_bonus_fichas_assoc_rebuy"))) Then
                tr_bonus_fichas_assoc_rebuy = reader.Item("tr_bonus_fichas_assoc_rebuy")
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_dealer_rebuy"))) Then
                tr_bonus_fichas_dealer_rebuy = reader.Item("tr_bonus_fichas_dealer_rebuy")
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_cortesia_rebuy"))) Then
                tr_bonus_cortesia_rebuy = reader.Item("tr_bonus_cortesia_rebuy")
            End If

            If (Not IsDBNull(reader.Item("tr_time_chip_rebuy"))) Then
                tr_time_chip_rebuy = reader.Item("tr_time_chip_rebuy")
            End If
            If (Not IsDBNull(reader.Item("tr_rebuy_duplo_prog"))) Then
                tr_rebuy_duplo_prog = reader.Item("tr_rebuy_duplo_prog")
            End If
            If (Not IsDBNull(reader.Item("tr_rebuy_duplo_factor_soma"))) Then
                tr_rebuy_duplo_factor_soma = reader.Item("tr_rebuy_duplo_factor_soma")
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_assoc_addon"))) Then
                tr_bonus_fichas_assoc_addon = reader.Item("tr_bonus_fichas_assoc_addon")
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_dealer_addon"))) Then
                tr_bonus_fichas_dealer_addon = reader.Item("tr_bonus_fichas_dealer_addon")
            End If
            If (Not IsDBNull(reader.Item("tr_bonus_fichas_cortesia_addon"))) Then
                tr_bonus_fichas_cortesia_addon = reader.Item("tr_bonus_fichas_cortesia_addon")
            End If
            If (Not IsDBNull(reader.Item("tr_time_chip_addon"))) Then
                tr_time_chip_addon = reader.Item("tr_time_chip_addon")
            End If
            If (Not IsDBNull(reader.Item("tr_taxa_dinhero"))) Then
                tr_taxa_dinhero = CDbl(reader.Item("tr_taxa_dinhero"))
            End If
            ' Cleared again right before reading, so a NULL logo column never shows the previous
            ' tournament's image.
            tr_logo_evento = Nothing
            PicLogo_evento.Image = Nothing
            If (Not IsDBNull(reader.Item("tr_logo_evento"))) Then
                tr_logo_evento = reader.Item("tr_logo_evento")
            End If
            Try
                ' If tr_logo_evento is still Nothing, creating the stream throws. The empty Catch
                ' then leaves both images empty. Bytes that are not a valid image fail in the same
                ' way.
                Using ms As New MemoryStream(tr_logo_evento)
                    PicLogo_evento.Image = Image.FromStream(ms)
                    ' The first FromStream leaves the stream past its start. Rewinding lets the
                    ' second decode read the same bytes into a separate Image kept in
                    ' tr_logo_eventoImage.
                    ms.Position = 0
                    tr_logo_eventoImage = Image.FromStream(ms)
                End Using
            Catch ex As Exception

            End Try
            If (Not IsDBNull(reader.Item("tr_mesas_com"))) Then
                tr_mesas_com = reader.Item("tr_mesas_com")
            End If
            If (Not IsDBNull(reader.Item("tr_qtd_mesas"))) Then
                tr_qtd_mesas = reader.Item("tr_qtd_mesas")
            End If
            ' tr_data and tr_sorteio_reentrada are reset only here, inside the found-row branch.
            ' When no row is found they keep their earlier values.
            tr_entrada_atehora = Nothing
            tr_reentrada_atehora = Nothing
            tr_sorteio_automatico = 0
            tr_data = Nothing
            tr_sorteio_reentrada = 0
            ' Each of these reads has its own Try. A data reader throws when a column is absent,
            ' and CDate throws on an unconvertible value. Either failure leaves just that field at
            ' its default while the rest of the row still loads.
            Try
                If (Not IsDBNull(reader.Item("tr_data"))) Then
                    tr_data = reader.Item("tr_data")
                End If
            Catch ex As Exception

            End Try
            Try
                If (Not IsDBNull(reader.Item("tr_entrada_atehora"))) Then
                    tr_entrada_atehora = CDate(reader.Item("tr_entrada_atehora"))
                End If
            Catch ex As Exception

            End Try

            Try
                If (Not IsDBNull(reader.Item("tr_reentrada_atehora"))) Then
                    tr_reentrada_atehora = CDate(reader.Item("tr_reentrada_atehora"))
                End If
            Catch ex As Exception

            End Try

            Try
                If (Not IsDBNull(reader.Item("tr_sorteio_automatico"))) Then
                    tr_sorteio_automatico = reader.Item("tr_sorteio_automatico")
                End If
            Catch ex As Exception

            End Try
            Try
                If (Not IsDBNull(reader.Item("tr_sorteio_reentrada"))) Then
                    tr_sorteio_reentrada = reader.Item("tr_sorteio_reentrada")
                End If
            Catch ex As Exception

            End Try

            If (Not IsDBNull(reader.Item("tr_mesa_de"))) Then
                tr_mesa_de = reader.Item("tr_mesa_de")
            End If

            If (Not IsDBNull(reader.Item("tr_mesa_ate"))) Then
                tr_mesa_ate = reader.Item("tr_mesa_ate")
            End If
            If (Not IsDBNull(reader.Item("tr_finalbonu_atenivel"))) Then
                tr_finalbonu_atenivel = reader.Item("tr_finalbonu_atenivel")
            End If
            If (Not IsDBNull(reader.Item("tr_perc_dealer"))) Then
                tr_perc_dealer = CDbl(reader.Item("tr_perc_dealer"))
            End If
            ' Both super add-on values are cleared first, so a NULL column does not carry over the
            ' previous tournament's setting.
            tr_super_addon_perfichas = Nothing
            tr_super_addon_pervalor = Nothing
            If (Not IsDBNull(reader.Item("tr_super_addon_perfichas"))) Then
                tr_super_addon_perfichas = CDbl(reader.Item("tr_super_addon_perfichas"))
            End If
            If (Not IsDBNull(reader.Item("tr_super_addon_pervalor"))) Then
                tr_super_addon_pervalor = CDbl(reader.Item("tr_super_addon_pervalor"))
            End If

            If (Not IsDBNull(reader.Item("tr_sorteio_randomica"))) Then
                tr_sorteio_randomica = reader.Item("tr_sorteio_randomica")
            End If
            ' The rake values follow the same clear-then-read pattern. tr_rake_em_din is reset to
            ' 0 but is not read from this row.
            tr_rake_entrada = Nothing
            tr_rake_startby = Nothing
            tr_rake_reentrada = Nothing
            tr_rake_rebuy = Nothing
            tr_rake_addon = Nothing
            tr_rake_em_din = 0
            If (Not IsDBNull(reader.Item("tr_rake_entrada"))) Then
                tr_rake_entrada = CDbl(reader.Item("tr_rake_entrada"))
            End If
            If (Not IsDBNull(reader.Item("tr_rake_startby"))) Then
                tr_rake_startby = CDbl(reader.Item("tr_rake_startby"))
            End If
            If (Not IsDBNull(reader.Item("tr_rake_reentrada"))) Then
                tr_rake_reentrada = CDbl(reader.Item("tr_rake_reentrada"))
            End If
            If (Not IsDBNull(reader.Item("tr_rake_rebuy"))) Then
                tr_rake_rebuy = CDbl(reader.Item("tr_rake_rebuy"))
            End If
            If (Not IsDBNull(reader.Item("tr_rake_addon"))) Then
                tr_rake_addon = CDbl(reader.Item("tr_rake_addon"))
            End If

        End If
        ' The box is rewritten as "name - id", the same shape the parser expects. A later call on
        ' this text therefore finds the same id: "Main Event - 42" parses back to "42". With no
        ' row or a NULL name, the text becomes " - 42". That text is still longer than four
        ' characters and parses back to "42".
        fr_nome_mat_cartao_5.Text = torneio_nome & " - " & torneio_id
        ' The purchase-type box is enabled only on this path, after a query has run. Early returns
        ' and a failed query leave its state unchanged.
        CbxTipoCompra.Enabled = True

        ' Closing the connection also ends the open reader, so the next call's Close/Open starts
        ' clean.
        connection.Close()
    End Sub
End Class
