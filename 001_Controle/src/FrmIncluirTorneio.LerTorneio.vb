' Loads one tournament from the MySQL table torneio into the edit form and decides whether the
' form is in edit or creation state. The id is cut from the combo box text and used in a
' parameterized query. When a row comes back, each non-NULL column is copied into a form-level
' field, the fields are pushed into the controls, and the rebuy, ranking, merge and level loaders
' run. A second query counts the tournament's movement rows with status 'T', and any such row
' locks the date picker. The shared connection is closed and reopened before each query, and
' altera_torneio_10 ends as 1 only when a row was found.
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class FrmIncluirTorneio
    Inherits Form

    ''' <summary>
    ''' Expects Fr_torneio_10 to hold a combo item of the form "name  date - id". It relies on the
    ''' shared connection field and writes many form-level fields that other handlers of this
    ''' partial class read afterwards.
    ''' </summary>
    Private Sub Ler_torneio()
        ' qtd_rebuy is reset before any guard, so it is zero even on the early exits below.
        qtd_rebuy = 0
        ' While pri is 0 the method returns here, and nothing else on the form or in the fields
        ' changes.
        If pri = 0 Then
            Exit Sub
        End If
        ' The same command object serves both queries. Its parameters are cleared before each one
        ' so the second query does not carry @tr_id.
        Dim cmmd As MySqlCommand = connection.CreateCommand
        ' The reader starts as Nothing, so a failed ExecuteReader is caught by the IsNot Nothing
        ' test further down instead of throwing.
        Dim msdr_1 As MySqlDataReader = Nothing
        Dim texto_torneio As String = Nothing
        ' In VB a string compared to Nothing is compared to the empty string, so a blank or
        ' whitespace-only box counts as "no tournament": the edit flag drops to 0 and the screen
        ' is cleared.
        If Trim(Fr_torneio_10.Text) = Nothing Then
            altera_torneio_10 = 0
            Limpa_tela_cria_torneio()
            Exit Sub
        Else
            texto_torneio = Fr_torneio_10.Text
            ' The length is turned into text and compared to the number 3, so VB compares it as a
            ' number. Texts of one or two characters are treated like a blank box.
            If texto_torneio.Length.ToString < 3 Then
                altera_torneio_10 = 0
                Limpa_tela_cria_torneio()
                Exit Sub
            End If

            Try
                ' The id is taken as the text starting two characters after the last "-". For
                ' "Sunday Cup - 42" the "-" is at position 12, so Mid starts at 14 and gives "42".
                ' With no "-", InStrRev returns 0, Mid starts at 2, and "142" becomes "42". If an
                ' exception is caught here, torneio_id keeps its previous value.
                torneio_id = Mid(texto_torneio, InStrRev(texto_torneio, "-") + 2, Len(texto_torneio))

            Catch ex As Exception

            End Try
        End If
        ' Closing and reopening the shared connection ends any reader left open on it, because the
        ' connector allows only one open reader per connection.
        connection.Close()
        connection.Open()
        cmmd.CommandText = "SELECT * FROM torneio where tr_id = @tr_id;"
        cmmd.Parameters.Clear()
        ' The id goes in as text. For "Sunday Cup - 42" the query looks up tr_id = "42".
        cmmd.Parameters.AddWithValue("@tr_id", torneio_id.ToString)
        Try
            ' If execution fails, the message is shown and msdr_1 stays Nothing, so control goes
            ' to the Else branch that clears the screen.
            msdr_1 = cmmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Each column is copied only when it is not NULL. A NULL column leaves the field holding
        ' whatever the previously loaded tournament put there, except for the few fields that are
        ' reset to 0 or Nothing just before their read.
        If msdr_1 IsNot Nothing AndAlso msdr_1.Read() Then
            If Not IsDBNull(msdr_1.Item("tr_id")) Then
                ' The id read back from the row replaces the one parsed from the text box; the combo
                ' keeps the chosen item's text ("name  date - id"), which the other handlers split.
                torneio_id = CStr(msdr_1.Item("tr_id"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_nome")) Then
                torneio_nome = CStr(msdr_1.Item("tr_nome"))
            End If

            If Not IsDBNull(msdr_1.Item("tr_qtdnivel")) Then
                qtd_nivel_10 = CStr(msdr_1.Item("tr_qtdnivel"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_data")) Then
                torneio_data = CStr(msdr_1.Item("tr_data"))
            End If

            If Not IsDBNull(msdr_1.Item("tr_fechado")) Then
                fechado_10 = CStr(msdr_1.Item("tr_fechado"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_entrada")) Then
                entrada_10 = CStr(msdr_1.Item("tr_entrada"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_fichas_entrada")) Then
                fichas_entrada_10 = CStr(msdr_1.Item("tr_fichas_entrada"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_valor_entrada")) Then
                ' The decimal columns are read through CStr and then CDec, so the text is parsed
                ' with the current culture's decimal separator.
                valor_entrada_10 = CDec(CStr(msdr_1.Item("tr_valor_entrada")))
            End If

            If Not IsDBNull(msdr_1.Item("tr_rebuy")) Then
                rebuy_10 = CStr(msdr_1.Item("tr_rebuy"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_qtd_rebuy")) Then
                qtd_rebuy_10 = CStr(msdr_1.Item("tr_qtd_rebuy"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_fichas_rebuy")) Then
                fichas_rebuy_10 = CStr(msdr_1.Item("tr_fichas_rebuy"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_valor_rebuy")) Then
                valor_rebuy_10 = CDec(CStr(msdr_1.Item("tr_valor_rebuy")))
            End If

            If Not IsDBNull(msdr_1.Item("tr_addon")) Then
                addon_10 = CStr(msdr_1.Item("tr_addon"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_fichas_addon")) Then
                fichas_addon_10 = CStr(msdr_1.Item("tr_fichas_addon"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_valor_addon")) Then
                valor_addon_10 = CDec(CStr(msdr_1.Item("tr_valor_addon")))
            End If


            If Not IsDBNull(msdr_1.Item("tr_ante")) Then
                ante_10 = CStr(msdr_1.Item("tr_ante"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_nivel_ante")) Then
                nivel_10 = CStr(msdr_1.Item("tr_nivel_ante"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_mesas_com")) Then
                mesas_com_10 = CStr(msdr_1.Item("tr_mesas_com"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_taxa")) Then
                rake = CStr(msdr_1.Item("tr_taxa"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_time_chip")) Then
                time_chip_10 = CStr(msdr_1.Item("tr_time_chip"))
            End If
            ' auxTempo is declared without a value. When tr_tempo_time_chip is NULL, it keeps the
            ' Date default (00:00 on 1 January of year 1), and tempo_time_chip_10 receives that
            ' value while the picker keeps its old time.
            Dim auxTempo As Date
            If Not IsDBNull(msdr_1.Item("tr_tempo_time_chip")) Then
                auxTempo = CDate(CStr(msdr_1.Item("tr_tempo_time_chip")))
                tr_tempo_time_chip = CStr(msdr_1.Item("tr_tempo_time_chip"))
                ' The picker takes the parsed value (Mono's picker parses Text only in its exact format).
                MskFinalBonusHora.Value = auxTempo
            End If
            tempo_time_chip_10 = auxTempo

            If Not IsDBNull(msdr_1.Item("tr_taxa_dealer")) Then
                ' These four fields take the raw column object with no conversion, so the value
                ' stored depends on how the fields are declared.
                taxa_dealer_10 = msdr_1.Item("tr_taxa_dealer")
            End If
            If Not IsDBNull(msdr_1.Item("tr_garantidos")) Then
                garantidos_10 = msdr_1.Item("tr_garantidos")
            End If
            If Not IsDBNull(msdr_1.Item("tr_pote")) Then
                pote_10 = msdr_1.Item("tr_pote")
            End If
            If Not IsDBNull(msdr_1.Item("tr_perc_dealer")) Then
                tr_perc_dealer = msdr_1.Item("tr_perc_dealer")
            End If
            If Not IsDBNull(msdr_1.Item("tr_datdesc")) Then
                datadesc = CStr(msdr_1.Item("tr_datdesc"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_valdesc")) Then
                valdesc = CStr(CDec(msdr_1.Item("tr_valdesc")))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_associado")) Then
                bonus_associado = CInt(msdr_1.Item("tr_bonus_associado"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_per_acres_rank")) Then
                tr_per_acres_rank = CInt(msdr_1.Item("tr_per_acres_rank"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_pote_dinhero")) Then
                pote_dinhero = CDec(msdr_1.Item("tr_pote_dinhero"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_qtd_entrada")) Then
                qtd_entrada = CInt(msdr_1.Item("tr_qtd_entrada"))

            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_dealer_entrada")) Then
                tr_bonus_fichas_dealer_entrada = CInt(msdr_1.Item("tr_bonus_fichas_dealer_entrada"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_cortesia_entrada")) Then
                tr_bonus_fichas_cortesia_entrada = CInt(msdr_1.Item("tr_bonus_fichas_cortesia_entrada"))
            End If

            If Not IsDBNull(msdr_1.Item("tr_start_by")) Then
                tr_start_by = CInt(msdr_1.Item("tr_start_by"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_qtd_fichas_start_by")) Then
                tr_qtd_fichas_start_by = CInt(msdr_1.Item("tr_qtd_fichas_start_by"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_valor_start_by")) Then
                tr_valor_start_by = CDec(msdr_1.Item("tr_valor_start_by"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_assoc_start_by")) Then
                tr_bonus_fichas_assoc_start_by = CInt(msdr_1.Item("tr_bonus_fichas_assoc_start_by"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_dealer_start_by")) Then
                tr_bonus_fichas_dealer_start_by = CInt(msdr_1.Item("tr_bonus_fichas_dealer_start_by"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_cortesia_start_by")) Then
                tr_bonus_fichas_cortesia_start_by = CInt(msdr_1.Item("tr_bonus_fichas_cortesia_start_by"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_time_chip_start_by")) Then
                tr_time_chip_start_by = CInt(msdr_1.Item("tr_time_chip_start_by"))
            End If

            If Not IsDBNull(msdr_1.Item("tr_reentrada")) Then
                tr_reentrada = CInt(msdr_1.Item("tr_reentrada"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_qtd_fichas_reentrada")) Then
                tr_qtd_fichas_reentrada = CInt(msdr_1.Item("tr_qtd_fichas_reentrada"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_valor_reentrada")) Then
                tr_valor_reentrada = CDec(msdr_1.Item("tr_valor_reentrada"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_assoc_reentrada")) Then
                tr_bonus_fichas_assoc_reentrada = CInt(msdr_1.Item("tr_bonus_fichas_assoc_reentrada"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_dealer_reentrada")) Then
                tr_bonus_fichas_dealer_reentrada = CInt(msdr_1.Item("tr_bonus_fichas_dealer_reentrada"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_cortesia_reentrada")) Then
                tr_bonus_fichas_cortesia_reentrada = CInt(msdr_1.Item("tr_bonus_fichas_cortesia_reentrada"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_time_chip_reentrada")) Then
                tr_time_chip_reentrada = CInt(msdr_1.Item("tr_time_chip_reentrada"))
            End If

            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_assoc_rebuy")) Then
                tr_bonus_fichas_assoc_rebuy = CInt(msdr_1.Item("tr_bonus_fichas_assoc_rebuy"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_dealer_rebuy")) Then
                tr_bonus_fichas_dealer_rebuy = CInt(msdr_1.Item("tr_bonus_fichas_dealer_rebuy"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_cortesia_rebuy")) Then
                tr_bonus_cortesia_rebuy = CInt(msdr_1.Item("tr_bonus_cortesia_rebuy"))
            End If

            If Not IsDBNull(msdr_1.Item("tr_time_chip_rebuy")) Then
                tr_time_chip_rebuy = CInt(msdr_1.Item("tr_time_chip_rebuy"))
            End If

            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_assoc_addon")) Then
                tr_bonus_fichas_assoc_addon = CInt(msdr_1.Item("tr_bonus_fichas_assoc_addon"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_dealer_addon")) Then
                tr_bonus_fichas_dealer_addon = CInt(msdr_1.Item("tr_bonus_fichas_dealer_addon"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_bonus_fichas_cortesia_addon")) Then
                tr_bonus_fichas_cortesia_addon = CInt(msdr_1.Item("tr_bonus_fichas_cortesia_addon"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_time_chip_addon")) Then
                tr_time_chip_addon = CInt(msdr_1.Item("tr_time_chip_addon"))
            End If

            If Not IsDBNull(msdr_1.Item("tr_rebuy_duplo_prog")) Then
                ' CInt rounds a decimal to the nearest integer and sends halves to the even
                ' neighbour. A stored 2.5 becomes 2, and 3.5 becomes 4.
                tr_rebuy_duplo_prog = CInt(CDec(msdr_1.Item("tr_rebuy_duplo_prog")))
            End If
            If Not IsDBNull(msdr_1.Item("tr_rebuy_duplo_factor_soma")) Then
                tr_rebuy_duplo_factor_soma = CInt(CDec(msdr_1.Item("tr_rebuy_duplo_factor_soma")))
            End If


            'tr_valor_ranking
            If Not IsDBNull(msdr_1.Item("tr_valor_ranking")) Then
                tr_valor_ranking = CDec(msdr_1.Item("tr_valor_ranking"))
            End If


            ' These two fields are zeroed before their read, so a NULL column shows 0 instead of
            ' the previous tournament's value.
            tr_RebuyDuploProgresFichas = 0
            tr_ChkRebyProgresSemDealer = 0
            If Not IsDBNull(msdr_1.Item("tr_rebuyduploprogresfichas")) Then
                tr_RebuyDuploProgresFichas = CInt(CDec(msdr_1.Item("tr_rebuyduploprogresfichas")))

            End If
            If Not IsDBNull(msdr_1.Item("tr_chkrebyprogressemdealer")) Then
                tr_ChkRebyProgresSemDealer = CInt(CDec(msdr_1.Item("tr_chkrebyprogressemdealer")))

            End If
            ' This text is reformatted with "N2" after the connection closes further down.
            txtRebuyDuploProgresFichas.Text = tr_RebuyDuploProgresFichas


            'tr_super_addon_perfichas
            If Not IsDBNull(msdr_1.Item("tr_super_addon_perfichas")) Then
                tr_super_addon_perfichas = CDec(msdr_1.Item("tr_super_addon_perfichas"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_super_addon_pervalor")) Then
                tr_super_addon_pervalor = CDec(msdr_1.Item("tr_super_addon_pervalor"))
            End If

            fr_nome_10.Text = torneio_nome
            ' torneio_data is a string. Assigning it to the picker's Value converts it to a Date
            ' with the current culture.
            fr_data_10.Value = torneio_data
            ' Flag fields hold the column as text, and comparing them with 1 converts them back to
            ' numbers. "1" checks the box, and any other value unchecks it.
            If fechado_10 = 1 Then
                Ck_fechado.Checked = True
            Else
                Ck_fechado.Checked = False

            End If
            If entrada_10 = 1 Then
                Fr_entrada_10.Checked = True
            Else
                Fr_entrada_10.Checked = False

            End If
            fr_fichas_entrada_10.Text = fichas_entrada_10
            fr_valor_entrada_10.Text = valor_entrada_10

            If rebuy_10 = 1 Then
                fr_rebuy_10.Checked = True
            Else
                fr_rebuy_10.Checked = False
            End If

            NUP_qtd_rebuy.Text = qtd_rebuy_10
            fr_fichas_rebuy_10.Text = fichas_rebuy_10
            fr_valor_rebuy_10.Text = valor_rebuy_10
            If addon_10 = 1 Then
                fr_addon_10.Checked = True
            Else
                fr_addon_10.Checked = False

            End If
            fr_fichas_addon_10.Text = fichas_addon_10
            fr_valor_addon_10.Text = valor_addon_10
            Txt_Rake.Text = rake


            fr_time_chip_10_entrada.Text = time_chip_10

            fr_taxa_dealer_10.Text = taxa_dealer_10
            fr_garantidos_10.Text = garantidos_10
            fr_pote_10.Text = pote_10
            Txt_perceDealer.Text = tr_perc_dealer

            ' datadesc is parsed into a date for the discount picker. Its value comes from the
            ' last non-NULL tr_datdesc that was read.
            fr_datadesc.Value = CDate(datadesc)
            fr_valdesc.Text = valdesc

            Txt_bonus_associado_entrada.Text = bonus_associado
            Txt_per_acres_rank.Text = tr_per_acres_rank
            Txt_Jack_pote_dinhero.Text = pote_dinhero
            Txt_bonus_fichas_dealer_entrada.Text = tr_bonus_fichas_dealer_entrada
            Txt_bonus_fichas_cortesia_entrada.Text = tr_bonus_fichas_cortesia_entrada


            If tr_start_by = 1 Then
                Chk_Start_By.Checked = True
            Else
                Chk_Start_By.Checked = False

            End If

            Txt_Qtd_fichas_Start_by.Text = tr_qtd_fichas_start_by
            Txt_valor_Start_by.Text = tr_valor_start_by
            Txt_bonus_associado_Start_by.Text = tr_bonus_fichas_assoc_start_by

            Txt_bonus_fichas_dealer_Start_by.Text = tr_bonus_fichas_dealer_start_by
            Txt_bonus_fichas_cortesia_start_by.Text = tr_bonus_fichas_cortesia_start_by
            fr_time_chip_10_Start_by.Text = tr_time_chip_start_by

            If tr_reentrada = 1 Then
                Chk_Reentrada.Checked = True
            Else
                Chk_Reentrada.Checked = False

            End If

            Txt_Qtd_fichas_Reentrada.Text = tr_qtd_fichas_reentrada
            Txt_valor_Reentrada.Text = tr_valor_reentrada
            Txt_bonus_associado_Reentrada.Text = tr_bonus_fichas_assoc_reentrada

            Txt_bonus_fichas_dealer_Reentrada.Text = tr_bonus_fichas_dealer_reentrada
            Txt_bonus_fichas_cortesia_reentrada.Text = tr_bonus_fichas_cortesia_reentrada
            fr_time_chip_10_Reentrada.Text = tr_time_chip_reentrada

            ' The box is blanked before the read, but the field itself is not reset. A NULL
            ' tr_reentrada_ate_nivel therefore shows the field's previous value again.
            Msk_qtd_reentrada.Text = Nothing
            If Not IsDBNull(msdr_1.Item("tr_reentrada_ate_nivel")) Then
                tr_reentrada_ate_nivel = CInt(CDec(msdr_1.Item("tr_reentrada_ate_nivel")))
            End If

            Msk_qtd_reentrada.Text = tr_reentrada_ate_nivel

            MskFinalBonusAtenivel.Text = Nothing
            If Not IsDBNull(msdr_1.Item("tr_finalbonu_atenivel")) Then
                tr_finalbonu_atenivel = CInt(CDec(msdr_1.Item("tr_finalbonu_atenivel")))
            End If

            MskFinalBonusAtenivel.Text = tr_finalbonu_atenivel

            Txt_bonus_associado_Rebuy.Text = tr_bonus_fichas_assoc_rebuy
            Txt_bonus_fichas_dealer_Rebuy.Text = tr_bonus_fichas_dealer_rebuy
            Txt_bonus_fichas_cortesia_Rebuy.Text = tr_bonus_cortesia_rebuy
            fr_time_chip_10_Rebuy.Text = tr_time_chip_rebuy

            Txt_bonus_associado_AddOn.Text = tr_bonus_fichas_assoc_addon
            Txt_bonus_fichas_dealer_AddOn.Text = tr_bonus_fichas_dealer_addon
            Txt_bonus_fichas_cortesia_addon.Text = tr_bonus_fichas_cortesia_addon
            fr_time_chip_10_Addon.Text = tr_time_chip_addon


            Txt_Rebuy_duplo_prog.Text = tr_rebuy_duplo_prog
            Txt_rebuy_duplo_Factor_Soma.Text = tr_rebuy_duplo_factor_soma

            Txt_Valor_da_entarad_ranking.Text = tr_valor_ranking

            ' The logo is reset before the read, so a tournament without a logo cannot inherit the
            ' previous tournament's image.
            tr_logo_evento = Nothing
            If Not IsDBNull(msdr_1.Item("tr_logo_evento")) Then
                tr_logo_evento = msdr_1.Item("tr_logo_evento")


            End If


            Try
                ' With no logo, tr_logo_evento is Nothing and the MemoryStream constructor throws.
                ' Bytes that are not an image make Image.FromStream throw. In both cases the catch
                ' empties the picture box.
                Using ms As New MemoryStream(tr_logo_evento)

                    ' An image made by Image.FromStream needs its stream kept open. Copying it
                    ' into a new Bitmap lets the Using block dispose the stream while the picture
                    ' stays valid.
                    PicLogo_evento.Image = New Bitmap(Image.FromStream(ms))

                End Using
            Catch ex As Exception
                PicLogo_evento.Image = Nothing
            End Try

            ' A blank players-per-table value becomes "0". TxtMesaDE is enabled only when the
            ' number is above zero, for example 9 enables it and 0 disables it.
            Txt_qtd_jog_por_mesa.Text = mesas_com_10
            If Trim(Txt_qtd_jog_por_mesa.Text) = Nothing Then
                Txt_qtd_jog_por_mesa.Text = "0"
            End If
            If CInt(Txt_qtd_jog_por_mesa.Text) > 0 Then
                TxtMesaDE.Enabled = True
            Else
                TxtMesaDE.Enabled = False

            End If

            If Not IsDBNull(msdr_1.Item("tr_qtd_mesas")) Then
                tr_qtd_mesas = CInt(msdr_1.Item("tr_qtd_mesas"))
            End If
            Txt_quantidade_mesas.Text = tr_qtd_mesas
            ' Each of these time and flag reads has its own Try. A value that cannot be converted
            ' leaves that control as it was, and the rest of the load continues.
            Try
                If Not IsDBNull(msdr_1.Item("tr_entrada_atehora")) Then
                    tr_entrada_atehora = CStr(msdr_1.Item("tr_entrada_atehora"))
                    DtpEntradaAteHora.Value = CDate(tr_entrada_atehora)
                End If
            Catch ex As Exception

            End Try

            Try
                If Not IsDBNull(msdr_1.Item("tr_reentrada_atehora")) Then
                    tr_reentrada_atehora = CStr(msdr_1.Item("tr_reentrada_atehora"))
                    DtpReEntradaAteHora.Value = CDate(tr_reentrada_atehora)
                End If
            Catch ex As Exception

            End Try

            Try
                If Not IsDBNull(msdr_1.Item("tr_sorteio_automatico")) Then
                    tr_sorteio_automatico = CInt(msdr_1.Item("tr_sorteio_automatico"))
                    If tr_sorteio_automatico = 1 Then
                        ChkSorteioAutomatico.Checked = True
                    Else
                        ChkSorteioAutomatico.Checked = False

                    End If
                End If
            Catch ex As Exception

            End Try

            Try
                If Not IsDBNull(msdr_1.Item("tr_sorteio_reentrada")) Then
                    tr_sorteio_reentrada = CInt(msdr_1.Item("tr_sorteio_reentrada"))
                    If tr_sorteio_reentrada = 1 Then
                        ChkSorteioReentrada.Checked = True
                    Else
                        ChkSorteioReentrada.Checked = False

                    End If
                End If
            Catch ex As Exception

            End Try


            ' TxtMesaDE keeps its current text when tr_mesa_de is NULL. Blanks in either table box
            ' become "0" before the numeric checks below.
            If Not IsDBNull(msdr_1.Item("tr_mesa_de")) Then
                tr_mesa_de = CInt(msdr_1.Item("tr_mesa_de"))
                TxtMesaDE.Text = tr_mesa_de
            End If

            If Trim(TxtMesaDE.Text) = Nothing Then
                TxtMesaDE.Text = "0"
            End If
            If Trim(TxtMesaATE.Text) = Nothing Then
                TxtMesaATE.Text = "0"
            End If

            ' At this point TxtMesaATE still holds its text from before, because tr_mesa_ate is
            ' only read further down. With DE 5 and an old ATE of 3, ATE is reset to "0" before
            ' CalQtdMesas runs, and then the row's value overwrites it. CalQtdMesas runs again at
            ' the end with both values from the row.
            If CInt(TxtMesaDE.Text) > 0 Then
                If CInt(TxtMesaDE.Text) > CInt(TxtMesaATE.Text) Then
                    TxtMesaATE.Text = "0"
                End If
                TxtMesaATE.Enabled = True
                CalQtdMesas()
            Else
                TxtMesaATE.Enabled = False

            End If

            If Not IsDBNull(msdr_1.Item("tr_mesa_ate")) Then
                tr_mesa_ate = CInt(msdr_1.Item("tr_mesa_ate"))
                TxtMesaATE.Text = tr_mesa_ate
            End If
            If Not IsDBNull(msdr_1.Item("tr_sorteio_randomica")) Then
                tr_sorteio_randomica = CInt(msdr_1.Item("tr_sorteio_randomica"))
            End If
            ' A stored 1 selects RdbSequencia. Any other value, including 0 or a NULL that left
            ' the field at its previous value, selects RdbRandomica.
            If tr_sorteio_randomica = 1 Then
                RdbRandomica.Checked = False
                RdbSequencia.Checked = True
            Else
                RdbRandomica.Checked = True
                RdbSequencia.Checked = False
            End If

            TxtSuperAddOnPerFichas.Text = tr_super_addon_perfichas
            TxtSuperAddOnPerValor.Text = tr_super_addon_pervalor

            If Not IsDBNull(msdr_1.Item("tr_rake_entrada")) Then
                tr_rake_entrada = CDec(msdr_1.Item("tr_rake_entrada"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_rake_startby")) Then
                tr_rake_startby = CDec(msdr_1.Item("tr_rake_startby"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_rake_reentrada")) Then
                tr_rake_reentrada = CDec(msdr_1.Item("tr_rake_reentrada"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_rake_rebuy")) Then
                tr_rake_rebuy = CDec(msdr_1.Item("tr_rake_rebuy"))
            End If
            If Not IsDBNull(msdr_1.Item("tr_rake_addon")) Then
                tr_rake_addon = CDec(msdr_1.Item("tr_rake_addon"))
            End If

            TxtRakeEntrada.Text = tr_rake_entrada
            TxtRakeStartBy.Text = tr_rake_startby
            TxtRakeReentrada.Text = tr_rake_reentrada
            TxtRakeRebuy.Text = tr_rake_rebuy
            TxtRakeAddon.Text = tr_rake_addon
            If Not IsDBNull(msdr_1.Item("tr_rake_em_din")) Then
                tr_rake_em_din = CInt(msdr_1.Item("tr_rake_em_din"))
            End If

            ' Only a stored 1 checks ChkRakeDinheiro. A NULL column keeps the previous field
            ' value, and the box follows that value.
            If tr_rake_em_din = 1 Then
                ChkRakeDinheiro.Checked = True
            Else
                ChkRakeDinheiro.Checked = False

            End If
            ' The four loaders run only after every control is filled from the row, and before the
            ' edit flag is raised.
            Ler_rebuy_torneio()
            Buscar_ranking()
            Ler_juntar_torneio()
            Ler_niveis_torneio()

            ' altera_torneio_10 becomes 1 only on this path, where a row was found. Every other
            ' path in the method leaves it at 0.
            altera_torneio_10 = 1
            fr_nome_10.Focus()
            fr_nome_10.ReadOnly = False
        Else
            ' When no row is found or the query failed, the screen is cleared and the combo text
            ' is replaced by torneio_id alone. The name box becomes read-only.
            Limpa_tela_cria_torneio()

            Fr_torneio_10.Text = torneio_id
            altera_torneio_10 = 0
            fr_nome_10.ReadOnly = True

        End If
        ' Closing here ends the first reader, so the count query below can open a new one on the
        ' same connection.
        connection.Close()

        ' "N2" uses the current culture with two decimals and group separators. In en-US, 1500
        ' shows as "1,500.00".
        txtRebuyDuploProgresFichas.Text = Format(CDec(txtRebuyDuploProgresFichas.Text), "N2")

        connection.Open()
        ' The count runs on both paths, including when no tournament row was found. It uses
        ' torneio_id as the movement's mo_codmat and counts only rows whose status is 'T'.
        cmmd.CommandText = "SELECT count(mo_id) as Qtd FROM movimento where mo_codmat = @mo_codmat and mo_ma_status='T'"
        cmmd.Parameters.Clear()
        cmmd.Parameters.AddWithValue("@mo_codmat", torneio_id.ToString)

        Try
            msdr_1 = cmmd.ExecuteReader()
        Catch ex As Exception
            ' msdr_1 is set to Nothing so the finished reader from the first query is not read
            ' again. jaTem then stays 0.
            MsgBox(ex.Message)
            msdr_1 = Nothing
        End Try
        Dim jaTem As Integer = 0
        If msdr_1 IsNot Nothing AndAlso msdr_1.Read() Then
            If Not IsDBNull(msdr_1.Item("Qtd")) Then
                jaTem = CInt(msdr_1.Item("Qtd"))
            End If
        End If


        ' The date can be edited only while the tournament has no movement rows with status 'T'. A
        ' count of 3, for example, disables the picker.
        If jaTem = 0 Then
            fr_data_10.Enabled = True
        Else
            fr_data_10.Enabled = False
        End If
        ' This second CalQtdMesas call sees TxtMesaDE and TxtMesaATE as they were finally set from
        ' the row, or as they were left by the clearing path.
        CalQtdMesas()

        dgv_torneio_ranking.Enabled = True

    End Sub

End Class
