Imports MySql.Data.MySqlClient
Imports System.IO
Partial Public Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gathers every value on the tournament form into shared fields, then writes one torneio row.
    ''' When altera_torneio_10 is 0 it runs an INSERT; otherwise it runs an UPDATE of the row whose
    ''' tr_id is torneio_id. After a successful write it calls Inclui_mat_torneio,
    ''' Inclui_rebuy_torneio, Inclui_niveis_torneio and Incluir_ranking, in that order. Each failure
    ''' shown to the user sets Erro to True and leaves the sub before those four calls, so callers
    ''' read Erro to learn whether the save went through.
    ''' </summary>
    Private Sub Cria_torneio()


        Dim comm As MySqlCommand
        Dim reader As MySqlDataReader = Nothing
        ' Cleared at the start so Erro reflects only this run. Every early exit below sets it back
        ' to True.
        Erro = False
        comm = connection.CreateCommand
        ' Closing first lets Open succeed whether the shared connection was left open or closed by
        ' earlier code.
        Connection.Close()
        Connection.Open()

        ' Trim makes a name of only spaces count as blank. The check runs before any other field
        ' is read, so a blank name changes nothing else on the form or in the database.
        If Trim(fr_nome_10.Text) = "" Then
            MsgBox("Nome não pode ser branco", MsgBoxStyle.Information)
            fr_nome_10.Focus()
            Erro = True
            Exit Sub
        Else
            ' The stored name is the untrimmed text. Leading or trailing spaces therefore reach
            ' tr_nome and the lookup by name after the insert.
            torneio_nome = fr_nome_10.Text
        End If
        'parte da data 

        data = fr_data_10.Text
        ' Each part is a zero-padded string taken from the picker's Value, not its Text, so the
        ' digits do not depend on how the picker displays the date. Day 5 of month 3 gives "05"
        ' and "03". The SQL joins the parts as year-month-day hour:minute:00.
        dia_tor = fr_data_10.Value.ToString("dd")
        mes_tor = fr_data_10.Value.ToString("MM")
        ano_tor = fr_data_10.Value.ToString("yyyy")

        ' "HH" is the 24-hour clock, so 9 PM gives "21". Seconds are always written as 00.
        hor_tor = fr_data_10.Value.ToString("HH")
        min_tor = fr_data_10.Value.ToString("mm")

        data = fr_datadesc.Text
        ' The same split is done for the second picker, whose parts build tr_datdesc.
        dia_desc = fr_datadesc.Value.ToString("dd")
        mes_desc = fr_datadesc.Value.ToString("MM")
        ano_desc = fr_datadesc.Value.ToString("yyyy")
        hor_desc = fr_datadesc.Value.ToString("HH")
        min_desc = fr_datadesc.Value.ToString("mm")

        ' A duplicated tournament takes the current day, month and year for both dates. It keeps
        ' the hours and minutes chosen in the pickers, since those variables are not touched here.
        If Duplicar = True Then
            dia_tor = Now.ToString("dd")
            mes_tor = Now.ToString("MM")
            ano_tor = Now.ToString("yyyy")
            dia_desc = Now.ToString("dd")
            mes_desc = Now.ToString("MM")
            ano_desc = Now.ToString("yyyy")

        End If

        ' Check boxes become 1 or 0 because these flags are concatenated straight into the SQL
        ' text rather than bound as parameters.
        If Ck_fechado.Checked = True Then
            fechado_10 = 1
        Else
            fechado_10 = 0
        End If

        If Fr_entrada_10.Checked = True Then
            entrada_10 = 1
        Else
            entrada_10 = 0
        End If

        ' In VB a blank string compares equal to Nothing, so an empty or all-space box passes this
        ' test. Writing "0" back into the box makes the form show the value actually saved. The
        ' same blank-to-0 step repeats for most numeric boxes below.
        If Trim(fr_fichas_entrada_10.Text) = Nothing Then
            fr_fichas_entrada_10.Text = 0
        End If
        fichas_entrada_10 = fr_fichas_entrada_10.Text

        If Trim(fr_valor_entrada_10.Text) = Nothing Then
            fr_valor_entrada_10.Text = 0
        End If
        valor_entrada_10 = fr_valor_entrada_10.Text

        ' Rebuy, add-on, start-by and re-entry each have an on/off flag stored as 1 or 0, next to
        ' their chip and money amounts.
        If fr_rebuy_10.Checked = True Then
            rebuy_10 = 1
        Else
            rebuy_10 = 0
        End If

        If Trim(fr_fichas_rebuy_10.Text) = Nothing Then
            fr_fichas_rebuy_10.Text = 0
        End If
        fichas_rebuy_10 = fr_fichas_rebuy_10.Text


        If Trim(fr_valor_rebuy_10.Text) = Nothing Then
            fr_valor_rebuy_10.Text = 0
        End If

        valor_rebuy_10 = fr_valor_rebuy_10.Text


        ' With more than one grid row, RowCount - 1 is taken as the rebuy count, so 4 rows give 3.
        ' The manual rebuy inputs are then locked so they cannot disagree with the grid. Otherwise
        ' the count comes from NUP_qtd_rebuy and those inputs are unlocked again.
        If DataGridView17.RowCount > 1 Then
            NUP_qtd_rebuy.Text = DataGridView17.RowCount - 1
            qtd_rebuy_10 = NUP_qtd_rebuy.Text
            NUP_qtd_rebuy.Enabled = False
            fr_fichas_rebuy_10.Enabled = False
            fr_valor_rebuy_10.Enabled = False
            Txt_bonus_fichas_dealer_Rebuy.Enabled = False
        Else

            If Trim(NUP_qtd_rebuy.Text) = Nothing Then
                NUP_qtd_rebuy.Text = 0
            End If

            qtd_rebuy_10 = NUP_qtd_rebuy.Text
            NUP_qtd_rebuy.Enabled = True
            fr_fichas_rebuy_10.Enabled = True
            fr_valor_rebuy_10.Enabled = True
            Txt_bonus_fichas_dealer_Rebuy.Enabled = True


        End If

        If fr_addon_10.Checked = True Then
            addon_10 = 1
        Else
            addon_10 = 0
        End If

        If Trim(fr_fichas_addon_10.Text) = Nothing Then
            fr_fichas_addon_10.Text = 0
        End If
        fichas_addon_10 = fr_fichas_addon_10.Text

        If Trim(fr_valor_addon_10.Text) = Nothing Then
            fr_valor_addon_10.Text = 0
        End If
        valor_addon_10 = fr_valor_addon_10.Text

        ' These four start at 0 on every save. Only mesas_com_10 is replaced later, by the
        ' per-table player count.
        ante_10 = 0
        nivel_10 = 0
        qtd_nivel_10 = 0
        mesas_com_10 = 0



        ' These are defaults for the table, draw and rake fields. Each is overwritten further down
        ' from its own control before the SQL is built.
        tr_qtd_mesas = 0
        tr_entrada_atehora = Nothing
        tr_reentrada_atehora = Nothing
        tr_sorteio_automatico = 0
        tr_sorteio_reentrada = 0
        tr_mesa_de = 0
        tr_mesa_ate = 0
        tr_sorteio_randomica = 0
        tr_rake_entrada = 0
        tr_rake_startby = 0
        tr_rake_reentrada = 0
        tr_rake_rebuy = 0
        tr_rake_addon = 0
        tr_rake_em_din = 0

        ' The rake box feeds rake, which is bound as @taxa_10 in both statements.
        If Trim(Txt_Rake.Text) = Nothing Then
            Txt_Rake.Text = 0
        End If
        rake = Txt_Rake.Text

        If Trim(fr_time_chip_10_entrada.Text) = Nothing Then
            fr_time_chip_10_entrada.Text = 0
        End If
        time_chip_10 = fr_time_chip_10_entrada.Text

        If Trim(fr_taxa_dealer_10.Text) = Nothing Then
            fr_taxa_dealer_10.Text = 0
        End If
        taxa_dealer_10 = fr_taxa_dealer_10.Text

        If Trim(fr_garantidos_10.Text) = Nothing Then
            fr_garantidos_10.Text = 0
        End If
        garantidos_10 = fr_garantidos_10.Text


        If Trim(fr_pote_10.Text) = Nothing Then
            fr_pote_10.Text = 0
        End If
        pote_10 = fr_pote_10.Text

        If Trim(Txt_perceDealer.Text) = Nothing Then
            Txt_perceDealer.Text = 0
        End If
        tr_perc_dealer = Txt_perceDealer.Text


        If Trim(Txt_Jack_pote_dinhero.Text) = Nothing Then
            ' Unlike the other defaults, this one is a money string that uses a comma as the
            ' decimal separator.
            Txt_Jack_pote_dinhero.Text = "0,00"
        End If
        ' pote_dinhero is bound as a Decimal parameter, under a different parameter name in each
        ' statement.
        pote_dinhero = Txt_Jack_pote_dinhero.Text


        If Trim(fr_valdesc.Text) = Nothing Then
            fr_valdesc.Text = 0
        End If
        valdesc = fr_valdesc.Text

        If Trim(Txt_bonus_associado_entrada.Text) = Nothing Then
            Txt_bonus_associado_entrada.Text = 0
        End If
        bonus_associado = Txt_bonus_associado_entrada.Text

        If Trim(Txt_per_acres_rank.Text) = Nothing Then
            Txt_per_acres_rank.Text = 0
        End If
        tr_per_acres_rank = Txt_per_acres_rank.Text

        If Trim(Txt_bonus_fichas_dealer_entrada.Text) = Nothing Then
            Txt_bonus_fichas_dealer_entrada.Text = 0
        End If
        tr_bonus_fichas_dealer_entrada = Txt_bonus_fichas_dealer_entrada.Text


        If Trim(Txt_bonus_fichas_cortesia_entrada.Text) = Nothing Then
            Txt_bonus_fichas_cortesia_entrada.Text = 0
        End If
        tr_bonus_fichas_cortesia_entrada = Txt_bonus_fichas_cortesia_entrada.Text


        ' Start-by follows the entry pattern: a flag, a chip count, a money value bound as a
        ' parameter, three bonus chip counts and a time-chip value.
        If Chk_Start_By.Checked = True Then
            tr_start_by = 1

        Else
            tr_start_by = 0
        End If

        If Trim(Txt_Qtd_fichas_Start_by.Text) = Nothing Then
            Txt_Qtd_fichas_Start_by.Text = 0
        End If
        tr_qtd_fichas_start_by = Txt_Qtd_fichas_Start_by.Text

        If Trim(Txt_valor_Start_by.Text) = Nothing Then
            Txt_valor_Start_by.Text = 0
        End If
        tr_valor_start_by = Txt_valor_Start_by.Text

        If Trim(Txt_bonus_associado_Start_by.Text) = Nothing Then
            Txt_bonus_associado_Start_by.Text = 0
        End If
        tr_bonus_fichas_assoc_start_by = Txt_bonus_associado_Start_by.Text

        If Trim(Txt_bonus_fichas_dealer_Start_by.Text) = Nothing Then
            Txt_bonus_fichas_dealer_Start_by.Text = 0
        End If
        tr_bonus_fichas_dealer_start_by = Txt_bonus_fichas_dealer_Start_by.Text

        If Trim(Txt_bonus_fichas_cortesia_start_by.Text) = Nothing Then
            Txt_bonus_fichas_cortesia_start_by.Text = 0
        End If
        tr_bonus_fichas_cortesia_start_by = Txt_bonus_fichas_cortesia_start_by.Text

        If Trim(fr_time_chip_10_Start_by.Text) = Nothing Then
            fr_time_chip_10_Start_by.Text = 0
        End If
        tr_time_chip_start_by = fr_time_chip_10_Start_by.Text

        ' Re-entry uses the same group of fields as start-by. Its money value is bound as
        ' @tr_valor_reentrada.
        If Chk_Reentrada.Checked = True Then
            tr_reentrada = 1

        Else
            tr_reentrada = 0
        End If

        If Trim(Txt_Qtd_fichas_Reentrada.Text) = Nothing Then
            Txt_Qtd_fichas_Reentrada.Text = 0
        End If
        tr_qtd_fichas_reentrada = Txt_Qtd_fichas_Reentrada.Text


        If Trim(Txt_valor_Reentrada.Text) = Nothing Then
            Txt_valor_Reentrada.Text = 0
        End If
        tr_valor_reentrada = Txt_valor_Reentrada.Text


        If Trim(Txt_bonus_associado_Reentrada.Text) = Nothing Then
            Txt_bonus_associado_Reentrada.Text = 0
        End If
        tr_bonus_fichas_assoc_reentrada = Txt_bonus_associado_Reentrada.Text


        If Trim(Txt_bonus_fichas_dealer_Reentrada.Text) = Nothing Then
            Txt_bonus_fichas_dealer_Reentrada.Text = 0
        End If
        tr_bonus_fichas_dealer_reentrada = Txt_bonus_fichas_dealer_Reentrada.Text


        If Trim(Txt_bonus_fichas_cortesia_reentrada.Text) = Nothing Then
            Txt_bonus_fichas_cortesia_reentrada.Text = 0
        End If
        tr_bonus_fichas_cortesia_reentrada = Txt_bonus_fichas_cortesia_reentrada.Text


        If Trim(fr_time_chip_10_Reentrada.Text) = Nothing Then
            fr_time_chip_10_Reentrada.Text = 0
        End If
        tr_time_chip_reentrada = fr_time_chip_10_Reentrada.Text
        ' These two level values are taken as typed, without the blank-to-0 step, and are
        ' concatenated unquoted into the SQL.
        tr_reentrada_ate_nivel = Msk_qtd_reentrada.Text
        tr_finalbonu_atenivel = MskFinalBonusAtenivel.Text

        If Trim(Txt_bonus_associado_Rebuy.Text) = Nothing Then
            Txt_bonus_associado_Rebuy.Text = 0
        End If

        tr_bonus_fichas_assoc_rebuy = Txt_bonus_associado_Rebuy.Text


        If Trim(Txt_bonus_fichas_dealer_Rebuy.Text) = Nothing Then
            Txt_bonus_fichas_dealer_Rebuy.Text = 0
        End If
        tr_bonus_fichas_dealer_rebuy = Txt_bonus_fichas_dealer_Rebuy.Text

        If Trim(Txt_bonus_fichas_cortesia_Rebuy.Text) = Nothing Then
            Txt_bonus_fichas_cortesia_Rebuy.Text = 0
        End If
        tr_bonus_cortesia_rebuy = Txt_bonus_fichas_cortesia_Rebuy.Text

        If Trim(fr_time_chip_10_Rebuy.Text) = Nothing Then
            fr_time_chip_10_Rebuy.Text = 0
        End If
        tr_time_chip_rebuy = fr_time_chip_10_Rebuy.Text

        If Trim(Txt_bonus_associado_AddOn.Text) = Nothing Then
            Txt_bonus_associado_AddOn.Text = 0
        End If
        tr_bonus_fichas_assoc_addon = Txt_bonus_associado_AddOn.Text

        If Trim(Txt_bonus_fichas_dealer_AddOn.Text) = Nothing Then
            Txt_bonus_fichas_dealer_AddOn.Text = 0
        End If
        tr_bonus_fichas_dealer_addon = Txt_bonus_fichas_dealer_AddOn.Text

        If Trim(Txt_bonus_fichas_cortesia_addon.Text) = Nothing Then
            Txt_bonus_fichas_cortesia_addon.Text = 0
        End If
        tr_bonus_fichas_cortesia_addon = Txt_bonus_fichas_cortesia_addon.Text

        If Trim(fr_time_chip_10_Addon.Text) = Nothing Then
            fr_time_chip_10_Addon.Text = 0
        End If
        tr_time_chip_addon = fr_time_chip_10_Addon.Text

        ' The double-rebuy settings and the no-dealer flag that follows are inlined into the SQL
        ' text as numbers.
        If Trim(Txt_Rebuy_duplo_prog.Text) = Nothing Then
            Txt_Rebuy_duplo_prog.Text = 0
        End If
        tr_rebuy_duplo_prog = Txt_Rebuy_duplo_prog.Text


        If Trim(Txt_rebuy_duplo_Factor_Soma.Text) = Nothing Then
            Txt_rebuy_duplo_Factor_Soma.Text = 0
        End If
        tr_rebuy_duplo_factor_soma = Txt_rebuy_duplo_Factor_Soma.Text


        If Trim(txtRebuyDuploProgresFichas.Text) = Nothing Then
            txtRebuyDuploProgresFichas.Text = 0
        End If
        ' This box is re-enabled on every save, whatever state it was in.
        txtRebuyDuploProgresFichas.Enabled = True
        tr_RebuyDuploProgresFichas = txtRebuyDuploProgresFichas.Text

        If chkRebyProgresSemDealer.Checked = True Then
            tr_ChkRebyProgresSemDealer = 1
        Else
            tr_ChkRebyProgresSemDealer = 0
        End If


        ' This repeats the earlier check but only ever sets 1, so fechado_10 keeps the 0 or 1
        ' chosen above.
        If Ck_fechado.Checked = True Then
            fechado_10 = 1
        End If

        ' qtd_entrada is set only when the entry box is ticked. Otherwise it keeps whatever value
        ' it held before this call.
        If Fr_entrada_10.Checked = True Then
            qtd_entrada = 1
        End If

        tr_valor_ranking = 0

        ' The ranking entry value is bound as the Decimal parameter @tr_valor_ranking.
        If Trim(Txt_Valor_da_entarad_ranking.Text) = Nothing Then
            Txt_Valor_da_entarad_ranking.Text = 0
        End If
        tr_valor_ranking = Txt_Valor_da_entarad_ranking.Text

        'nova parte

        tr_qtd_mesas = Txt_quantidade_mesas.Text


        ' This is taken without the blank-to-0 step and replaces the 0 set earlier.
        mesas_com_10 = Txt_qtd_jog_por_mesa.Text


        ' The fixed positions assume the picker text reads "dd/MM/yyyy HH:mm:ss". Characters 6-9
        ' are the year, 3-4 the month, 0-1 the day and 11-19 the time, rejoined as "yyyy-MM-dd
        ' HH:mm:ss". Text shorter than 20 characters makes Substring throw
        ' ArgumentOutOfRangeException, and nothing here catches it.
        tr_entrada_atehora = (DtpEntradaAteHora.Text.Substring(6, 4) + "-" + DtpEntradaAteHora.Text.Substring(3, 2) + "-" + DtpEntradaAteHora.Text.Substring(0, 2) + " " + DtpEntradaAteHora.Text.Substring(11, 9))
        tr_reentrada_atehora = (DtpReEntradaAteHora.Text.Substring(6, 4) + "-" + DtpReEntradaAteHora.Text.Substring(3, 2) + "-" + DtpReEntradaAteHora.Text.Substring(0, 2) + " " + DtpReEntradaAteHora.Text.Substring(11, 9))
        ' The same reordering is applied to the time-chip end, which is bound as
        ' @tr_tempo_time_chip.
        tr_tempo_time_chip = (MskFinalBonusHora.Text.Substring(6, 4) + "-" + MskFinalBonusHora.Text.Substring(3, 2) + "-" + MskFinalBonusHora.Text.Substring(0, 2) + " " + MskFinalBonusHora.Text.Substring(11, 9))


        ' Both draw flags are stored as 1 or 0 and inlined into the SQL.
        If ChkSorteioAutomatico.Checked = True Then
            tr_sorteio_automatico = 1
        Else
            tr_sorteio_automatico = 0
        End If

        If ChkSorteioReentrada.Checked = True Then
            tr_sorteio_reentrada = 1
        Else
            tr_sorteio_reentrada = 0
        End If


        ' The table range and super add-on values are taken as typed, without the blank-to-0 step.
        ' The range is inlined into the SQL, while the super add-on values are bound as
        ' parameters.
        tr_mesa_de = TxtMesaDE.Text
        tr_mesa_ate = TxtMesaATE.Text

        tr_super_addon_perfichas = TxtSuperAddOnPerFichas.Text
        tr_super_addon_pervalor = TxtSuperAddOnPerValor.Text

        If RdbSequencia.Checked = True Then
            tr_sorteio_randomica = 0
        End If
        If RdbSequencia.Checked = True Then
            tr_sorteio_randomica = 1
        End If
        ' The per-stage rake values are taken as typed and bound by AddWithValue in both
        ' statements. Only the money-or-chips flag is inlined.
        tr_rake_entrada = TxtRakeEntrada.Text
        tr_rake_startby = TxtRakeStartBy.Text
        tr_rake_reentrada = TxtRakeReentrada.Text
        tr_rake_rebuy = TxtRakeRebuy.Text
        tr_rake_addon = TxtRakeAddon.Text
        If ChkRakeDinheiro.Checked = True Then
            tr_rake_em_din = 1
        Else
            tr_rake_em_din = 0
        End If

        ' MediaRake runs after every rake field above has been read and before either SQL
        ' statement is built.
        MediaRake()


        ' 0 selects a new tournament. Any other value edits the row named by torneio_id.
        If altera_torneio_10 = 0 Then

            'Logo Evento
            If NomeArquivoFoto = Nothing Then
                ' With this default the checks below always see a file name. When no picture was
                ' chosen, the logo is read from file.png in the current working directory, so that
                ' file must exist there.
                NomeArquivoFoto = "file.png"
            End If

            If Duplicar = True Then
                ' When duplicating, logo bytes that are already held are kept. The file is read
                ' only when none are loaded.
                If tr_logo_evento Is Nothing Then

                    tr_logo_evento = Nothing

                    If NomeArquivoFoto <> Nothing Then
                        ' The file is opened read-only, and both the reader and the stream are
                        ' closed right after the single read.
                        Dim file As New FileStream(NomeArquivoFoto, FileMode.Open, FileAccess.Read)
                        Dim reader2 As New BinaryReader(file)
                        ' The whole file is read into one byte array, which is bound later as
                        ' @tr_logo_evento.
                        tr_logo_evento = reader2.ReadBytes(CType(file.Length, Integer))
                        reader2.Close()
                        file.Close()
                    End If

                End If
            Else
                ' For a new tournament, any logo left from an earlier load is dropped before the
                ' file is read.
                tr_logo_evento = Nothing

                If NomeArquivoFoto <> Nothing Then
                    Dim file As New FileStream(NomeArquivoFoto, FileMode.Open, FileAccess.Read)
                    Dim reader2 As New BinaryReader(file)
                    tr_logo_evento = reader2.ReadBytes(CType(file.Length, Integer))
                    reader2.Close()
                    file.Close()
                End If

            End If



            'fim logo evento

            comm.CommandText = " INSERT INTO torneio (tr_nome, tr_data, tr_qtdnivel,tr_fechado,tr_entrada," _
                & "tr_fichas_entrada, " _
                & " tr_valor_entrada, tr_rebuy, tr_qtd_rebuy, tr_fichas_rebuy, tr_valor_rebuy, tr_addon, " _
                & " tr_fichas_addon, tr_valor_addon, tr_ante, tr_nivel_ante, tr_mesas_com, tr_taxa,tr_time_chip,tr_tempo_time_chip, " _
                & " tr_taxa_dealer, tr_garantidos, tr_pote, tr_datdesc, tr_valdesc, tr_bonus_associado, tr_per_acres_rank,tr_pote_dinhero, tr_qtd_entrada," _
                & " tr_bonus_fichas_dealer_entrada, tr_bonus_fichas_cortesia_entrada," _
                & " tr_start_by, tr_qtd_fichas_start_by, tr_valor_start_by, tr_bonus_fichas_assoc_start_by," _
                & " tr_bonus_fichas_dealer_start_by, tr_bonus_fichas_cortesia_start_by, tr_time_chip_start_by," _
                & "tr_reentrada, tr_qtd_fichas_reentrada, tr_valor_reentrada, tr_bonus_fichas_assoc_reentrada," _
                & " tr_bonus_fichas_dealer_reentrada, tr_bonus_fichas_cortesia_reentrada, tr_time_chip_reentrada," _
                & " tr_bonus_fichas_assoc_rebuy, tr_bonus_fichas_dealer_rebuy, tr_bonus_cortesia_rebuy, tr_time_chip_rebuy," _
                & " tr_bonus_fichas_assoc_addon, tr_bonus_fichas_dealer_addon, tr_bonus_fichas_cortesia_addon, tr_time_chip_addon," _
                & " tr_rebuy_duplo_prog, tr_rebuy_duplo_factor_soma,tr_valor_ranking,tr_rebuyduploprogresfichas, tr_chkrebyprogressemdealer,tr_reentrada_ate_nivel,tr_logo_evento" _
                & ",tr_qtd_mesas,tr_entrada_atehora,tr_reentrada_atehora,tr_sorteio_automatico, tr_sorteio_reentrada,tr_mesa_de,tr_mesa_ate,tr_finalbonu_atenivel," _
                & "tr_perc_dealer,tr_super_addon_perfichas,tr_super_addon_pervalor,tr_sorteio_randomica, tr_rake_entrada,tr_rake_startby,tr_rake_reentrada,tr_rake_rebuy,tr_rake_addon,tr_rake_em_din )" _
                 & " VALUES " _
                  & " (@tr_nome,'" & ano_tor & "-" & mes_tor & "-" & dia_tor & " " & hor_tor & ":" & min_tor & ":00'," & qtd_nivel_10 & "," & fechado_10 & "," & entrada_10 & "," & fichas_entrada_10 & ",@valor_entrada_10," & rebuy_10 & "," & qtd_rebuy_10 & "," & fichas_rebuy_10 & ",@valor_rebuy_10," & addon_10 & "," & fichas_addon_10 & ",@valor_addon_10," & ante_10 & "," & nivel_10 & "," & mesas_com_10 & ",@taxa_10," & time_chip_10 & ",@tr_tempo_time_chip,@taxa_dealer_10,@garantidos_10,@pote_10,'" & ano_desc & "-" & mes_desc & "-" & dia_desc & " " & hor_desc & ":" & min_desc & ":00',@valdesc_10," & bonus_associado & "," & tr_per_acres_rank & ",@pote_dinhero," & qtd_entrada & "," & tr_bonus_fichas_dealer_entrada & "," & tr_bonus_fichas_cortesia_entrada _
                  & "," & tr_start_by & "," & tr_qtd_fichas_start_by & ",@tr_valor_start_by," & tr_bonus_fichas_assoc_start_by & "," & tr_bonus_fichas_dealer_start_by & "," & tr_bonus_fichas_cortesia_start_by & "," & tr_time_chip_start_by _
                  & "," & tr_reentrada & "," & tr_qtd_fichas_reentrada & ",@tr_valor_reentrada," & tr_bonus_fichas_assoc_reentrada & "," & tr_bonus_fichas_dealer_reentrada & "," & tr_bonus_fichas_cortesia_reentrada & "," & tr_time_chip_reentrada _
                  & "," & tr_bonus_fichas_assoc_rebuy & "," & tr_bonus_fichas_dealer_rebuy & "," & tr_bonus_cortesia_rebuy & "," & tr_time_chip_rebuy _
                  & "," & tr_bonus_fichas_assoc_addon & "," & tr_bonus_fichas_dealer_addon & "," & tr_bonus_fichas_cortesia_addon & "," & tr_time_chip_addon _
                  & "," & tr_rebuy_duplo_prog & "," & tr_rebuy_duplo_factor_soma & ",@tr_valor_ranking," & tr_RebuyDuploProgresFichas & "," & tr_ChkRebyProgresSemDealer & "," & tr_reentrada_ate_nivel & ",@tr_logo_evento ," & tr_qtd_mesas & ",@tr_entrada_atehora,@tr_reentrada_atehora," & tr_sorteio_automatico & "," & tr_sorteio_reentrada & "," & tr_mesa_de & "," & tr_mesa_ate & "," & tr_finalbonu_atenivel & ",@tr_perc_dealer,@tr_super_addon_perfichas,@tr_super_addon_pervalor," & tr_sorteio_randomica & ",@tr_rake_entrada,@tr_rake_startby,@tr_rake_reentrada,@tr_rake_rebuy,@tr_rake_addon," & tr_rake_em_din & " );"

            ' The statement mixes two styles. The two dates, the flags, the counts and the levels
            ' are concatenated into the text. The name, money amounts, the datetimes built above,
            ' the pot, the rake values and the logo are bound here. Every @name in the text needs
            ' a matching parameter, or execution fails and the catch below reports it.
            comm.Parameters.AddWithValue("@tr_nome", torneio_nome)
            comm.Parameters.AddWithValue("@tr_tempo_time_chip", tr_tempo_time_chip)

            ' The money fields are declared as MySqlDbType.Decimal first, and then their values
            ' are set by name.
            comm.Parameters.Add("@valor_entrada_10", MySqlDbType.Decimal)
            comm.Parameters("@valor_entrada_10").Value = valor_entrada_10

            comm.Parameters.Add("@valor_rebuy_10", MySqlDbType.Decimal)
            comm.Parameters("@valor_rebuy_10").Value = valor_rebuy_10

            comm.Parameters.Add("@valor_addon_10", MySqlDbType.Decimal)
            comm.Parameters("@valor_addon_10").Value = valor_addon_10

            comm.Parameters.Add("@taxa_10", MySqlDbType.Decimal)
            comm.Parameters("@taxa_10").Value = rake

            comm.Parameters.Add("@taxa_dealer_10", MySqlDbType.Decimal)
            comm.Parameters("@taxa_dealer_10").Value = taxa_dealer_10

            comm.Parameters.Add("@garantidos_10", MySqlDbType.Decimal)
            comm.Parameters("@garantidos_10").Value = garantidos_10

            comm.Parameters.Add("@pote_dinhero", MySqlDbType.Decimal)
            comm.Parameters("@pote_dinhero").Value = pote_dinhero

            comm.Parameters.Add("@valdesc_10", MySqlDbType.Decimal)
            comm.Parameters("@valdesc_10").Value = valdesc

            comm.Parameters.Add("@tr_valor_start_by", MySqlDbType.Decimal)
            comm.Parameters("@tr_valor_start_by").Value = tr_valor_start_by

            comm.Parameters.Add("@tr_valor_reentrada", MySqlDbType.Decimal)
            comm.Parameters("@tr_valor_reentrada").Value = tr_valor_reentrada

            comm.Parameters.Add("@tr_valor_ranking", MySqlDbType.Decimal)
            comm.Parameters("@tr_valor_ranking").Value = tr_valor_ranking

            ' A byte array bound by AddWithValue is sent as binary data, so the logo is stored as
            ' raw bytes.
            comm.Parameters.AddWithValue("@tr_logo_evento", tr_logo_evento)

            comm.Parameters.AddWithValue("@tr_entrada_atehora", tr_entrada_atehora)
            comm.Parameters.AddWithValue("@tr_reentrada_atehora", tr_reentrada_atehora)
            comm.Parameters.AddWithValue("@pote_10", pote_10)
            comm.Parameters.AddWithValue("@tr_perc_dealer", tr_perc_dealer)
            comm.Parameters.AddWithValue("@tr_super_addon_pervalor", tr_super_addon_pervalor)
            comm.Parameters.AddWithValue("@tr_super_addon_perfichas", tr_super_addon_perfichas)

            comm.Parameters.AddWithValue("@tr_rake_entrada", tr_rake_entrada)
            comm.Parameters.AddWithValue("@tr_rake_startby", tr_rake_startby)
            comm.Parameters.AddWithValue("@tr_rake_reentrada", tr_rake_reentrada)
            comm.Parameters.AddWithValue("@tr_rake_rebuy", tr_rake_rebuy)
            comm.Parameters.AddWithValue("@tr_rake_addon", tr_rake_addon)



            ' The INSERT is run with ExecuteReader. Its reader stays open on connection, so the
            ' connection is closed and reopened before the next command, because Connector/NET
            ' allows one open reader per connection.
            Try
                reader = comm.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Erro = True
                Exit Sub
            End Try

            connection.Close()
            connection.Open()

            ' The command still holds @tr_nome from the INSERT, so the lookup reuses it. Ordering
            ' by tr_id descending makes the highest id win when several tournaments share the
            ' name.
            comm.CommandText = "SELECT * FROM torneio where tr_nome = @tr_nome order by tr_id desc;"
            Try
                reader = comm.ExecuteReader

            Catch ex As Exception
                MsgBox(ex.Message)
                Erro = True
                Exit Sub
            End Try


            ' If no row comes back or tr_id is null, torneio_id keeps its previous value, and the
            ' four calls at the end use that value.
            If reader.Read Then
                If Not IsDBNull(reader.Item("tr_id")) Then
                    torneio_id = CStr(reader.Item("tr_id"))
                End If
            End If
            ' Reopening ends the SELECT's reader, so the helper saves start with a free
            ' connection.
            connection.Close()
            connection.Open()

        Else
            'Logo Evento
            If NomeArquivoFoto = Nothing Then
                NomeArquivoFoto = "file.png"
            End If
            ' On an edit, the logo is reread only when a picture other than the default was
            ' chosen. Otherwise tr_logo_evento keeps the bytes it already holds, and those bytes
            ' are written back unchanged.
            If NomeArquivoFoto <> Nothing And NomeArquivoFoto <> "file.png" Then

                Dim file As New FileStream(NomeArquivoFoto, FileMode.Open, FileAccess.Read)
                Dim reader2 As New BinaryReader(file)

                tr_logo_evento = reader2.ReadBytes(CType(file.Length, Integer))
                reader2.Close()
                file.Close()
            End If


            ' The UPDATE sets the same columns as the INSERT, with the same split between inlined
            ' and bound values. It picks the row by torneio_id, which is concatenated into the
            ' WHERE clause.
            comm.CommandText = "update torneio set tr_nome = @tr_nome,tr_data = '" & ano_tor & "-" & mes_tor & "-" & dia_tor & " " & hor_tor & ":" & min_tor & ":00',tr_qtdnivel=" & qtd_nivel_10 & ",tr_fechado=" & fechado_10 & ",tr_entrada=" & entrada_10 & ",tr_fichas_entrada =" & fichas_entrada_10 & ",tr_valor_entrada =@valor_entrada_10,tr_rebuy =" & rebuy_10 & ",tr_qtd_rebuy = " & qtd_rebuy_10 & ",tr_fichas_rebuy =" & fichas_rebuy_10 & ",tr_valor_rebuy =@valor_rebuy_10,tr_addon = " & addon_10 & ",tr_fichas_addon =" & fichas_addon_10 & ",tr_valor_addon = @valor_addon_10,tr_ante = " & ante_10 & ",tr_nivel_ante = " & nivel_10 & ",tr_mesas_com = " & mesas_com_10 & ",tr_taxa = @taxa_10,tr_time_chip = " & time_chip_10 & ",tr_tempo_time_chip =@tr_tempo_time_chip,tr_taxa_dealer = @taxa_dealer_10,tr_garantidos = @garantidos_10,tr_pote =@pote_10,tr_datdesc = '" & ano_desc & "-" & mes_desc & "-" & dia_desc & " " & hor_desc & ":" & min_desc & ":00',tr_valdesc = @valdesc_10,tr_bonus_associado = " & bonus_associado & ",tr_per_acres_rank = " & tr_per_acres_rank & ",tr_pote_dinhero= @tr_pote_dinhero,tr_qtd_entrada = " & qtd_entrada & ",tr_bonus_fichas_dealer_entrada = " & tr_bonus_fichas_dealer_entrada & ",tr_bonus_fichas_cortesia_entrada = " & tr_bonus_fichas_cortesia_entrada & ",tr_start_by = " & tr_start_by & ",tr_qtd_fichas_start_by = " & tr_qtd_fichas_start_by & ",tr_valor_start_by= @tr_valor_start_by,tr_bonus_fichas_assoc_start_by = " & tr_bonus_fichas_assoc_start_by & ",tr_bonus_fichas_dealer_start_by = " & tr_bonus_fichas_dealer_start_by & ",tr_bonus_fichas_cortesia_start_by = " & tr_bonus_fichas_cortesia_start_by & ",tr_time_chip_start_by  = " & tr_time_chip_start_by & ",tr_reentrada  = " & tr_reentrada & ",tr_qtd_fichas_reentrada  = " & tr_qtd_fichas_reentrada & ",tr_valor_reentrada= @tr_valor_reentrada,tr_bonus_fichas_assoc_reentrada= " & tr_bonus_fichas_assoc_reentrada & ",tr_bonus_fichas_dealer_reentrada= " & tr_bonus_fichas_dealer_reentrada & ",tr_bonus_fichas_cortesia_reentrada= " & tr_bonus_fichas_cortesia_reentrada & ",tr_time_chip_reentrada= " & tr_time_chip_reentrada & ",tr_bonus_fichas_assoc_rebuy= " & tr_bonus_fichas_assoc_rebuy & ",tr_bonus_fichas_dealer_rebuy= " & tr_bonus_fichas_dealer_rebuy & ",tr_bonus_cortesia_rebuy= " & tr_bonus_cortesia_rebuy & ",tr_time_chip_rebuy= " & tr_time_chip_rebuy & ",tr_bonus_fichas_assoc_addon= " & tr_bonus_fichas_assoc_addon & ",tr_bonus_fichas_dealer_addon= " & tr_bonus_fichas_dealer_addon & ",tr_bonus_fichas_cortesia_addon= " & tr_bonus_fichas_cortesia_addon & ",tr_time_chip_addon= " & tr_time_chip_addon & ",tr_rebuy_duplo_prog= " & tr_rebuy_duplo_prog & ",tr_rebuy_duplo_factor_soma= " & tr_rebuy_duplo_factor_soma & ",tr_valor_ranking= @tr_valor_ranking,tr_rebuyduploprogresfichas=" & tr_RebuyDuploProgresFichas & ",tr_chkrebyprogressemdealer=" & tr_ChkRebyProgresSemDealer & ",tr_reentrada_ate_nivel=" & tr_reentrada_ate_nivel & ",tr_logo_evento=@tr_logo_evento,tr_qtd_mesas=" & tr_qtd_mesas & ",tr_entrada_atehora=@tr_entrada_atehora,tr_reentrada_atehora=@tr_reentrada_atehora,tr_sorteio_automatico=" & tr_sorteio_automatico & ",tr_sorteio_reentrada=" & tr_sorteio_reentrada & ",tr_mesa_de=" & tr_mesa_de & ",tr_mesa_ate=" & tr_mesa_ate & ",tr_finalbonu_atenivel=" & tr_finalbonu_atenivel & ",tr_perc_dealer=@tr_perc_dealer,tr_super_addon_perfichas=@tr_super_addon_perfichas,tr_super_addon_pervalor=@tr_super_addon_pervalor,tr_sorteio_randomica=" & tr_sorteio_randomica & ",tr_rake_entrada=@tr_rake_entrada,tr_rake_startby=@tr_rake_startby,tr_rake_reentrada=@tr_rake_reentrada,tr_rake_rebuy=@tr_rake_rebuy,tr_rake_addon=@tr_rake_addon,tr_rake_em_din=" & tr_rake_em_din & "  where tr_id = " & torneio_id & ";"

            ' comm is created fresh for this call, and the INSERT and UPDATE branches exclude each
            ' other, so each parameter is added only once.
            comm.Parameters.AddWithValue("@tr_nome", torneio_nome)
            comm.Parameters.AddWithValue("@tr_tempo_time_chip", tr_tempo_time_chip)

            comm.Parameters.Add("@valor_entrada_10", MySqlDbType.Decimal)
            comm.Parameters("@valor_entrada_10").Value = valor_entrada_10

            comm.Parameters.Add("@valor_rebuy_10", MySqlDbType.Decimal)
            comm.Parameters("@valor_rebuy_10").Value = valor_rebuy_10

            comm.Parameters.Add("@valor_addon_10", MySqlDbType.Decimal)
            comm.Parameters("@valor_addon_10").Value = valor_addon_10

            comm.Parameters.Add("@taxa_10", MySqlDbType.Decimal)
            comm.Parameters("@taxa_10").Value = rake

            comm.Parameters.Add("@taxa_dealer_10", MySqlDbType.Decimal)
            comm.Parameters("@taxa_dealer_10").Value = taxa_dealer_10

            comm.Parameters.Add("@garantidos_10", MySqlDbType.Decimal)
            comm.Parameters("@garantidos_10").Value = garantidos_10

            ' This statement names the pot parameter @tr_pote_dinhero, while the INSERT uses
            ' @pote_dinhero. Each name must match the text of its own statement.
            comm.Parameters.Add("@tr_pote_dinhero", MySqlDbType.Decimal)
            comm.Parameters("@tr_pote_dinhero").Value = pote_dinhero

            comm.Parameters.Add("@valdesc_10", MySqlDbType.Decimal)
            comm.Parameters("@valdesc_10").Value = valdesc

            comm.Parameters.Add("@tr_valor_start_by", MySqlDbType.Decimal)
            comm.Parameters("@tr_valor_start_by").Value = tr_valor_start_by

            comm.Parameters.Add("@tr_valor_reentrada", MySqlDbType.Decimal)
            comm.Parameters("@tr_valor_reentrada").Value = tr_valor_reentrada

            comm.Parameters.Add("@tr_valor_ranking", MySqlDbType.Decimal)
            comm.Parameters("@tr_valor_ranking").Value = tr_valor_ranking

            ' Binding the held bytes on every edit means tr_logo_evento is always rewritten, even
            ' when the picture did not change.
            comm.Parameters.AddWithValue("@tr_logo_evento", tr_logo_evento)

            comm.Parameters.AddWithValue("@tr_entrada_atehora", tr_entrada_atehora)
            comm.Parameters.AddWithValue("@tr_reentrada_atehora", tr_reentrada_atehora)
            comm.Parameters.AddWithValue("@pote_10", pote_10)
            comm.Parameters.AddWithValue("@tr_perc_dealer", tr_perc_dealer)

            comm.Parameters.AddWithValue("@tr_super_addon_pervalor", tr_super_addon_pervalor)
            comm.Parameters.AddWithValue("@tr_super_addon_perfichas", tr_super_addon_perfichas)

            comm.Parameters.AddWithValue("@tr_rake_entrada", tr_rake_entrada)
            comm.Parameters.AddWithValue("@tr_rake_startby", tr_rake_startby)
            comm.Parameters.AddWithValue("@tr_rake_reentrada", tr_rake_reentrada)
            comm.Parameters.AddWithValue("@tr_rake_rebuy", tr_rake_rebuy)
            comm.Parameters.AddWithValue("@tr_rake_addon", tr_rake_addon)



            ' A failed UPDATE reports the error and leaves with Erro set, before the helper saves
            ' run.
            Try
                reader = comm.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Erro = True
                Exit Sub
            End Try
        End If


        ' Both branches reach these calls with torneio_id naming the saved row. They run only when
        ' neither statement failed.
        Inclui_mat_torneio()
        Inclui_rebuy_torneio()
        Inclui_niveis_torneio()
        Incluir_ranking()

        ' Closing the connection also ends any reader left open by the UPDATE.
        connection.Close()

    End Sub

End Class
