' Restores the configuration screen and the display form Frm_Telao to the state saved in the
' ultimo_uso table when the form loads. The Load handler sets titles and tooltips, then calls
' Ler_ultimo_uso, which copies the saved tournament, config, level and clock values into shared
' uu_* fields and selects the matching combo entry. The handler then replays level advances
' through Btn_prox_nivel_Click and rebuilds the timer intervals and progress bars of both forms
' from those fields. Shared flags (load_config, load1, exit_sub, tr_Conferir) are set around these
' calls, and every exit path after the opening steps ends in VisiOpa so the display form is shown.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    Sub Frm_Estructura_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' For these two values of CodigoEmpLocal the display form's column headers are replaced
        ' with shorter captions.
        If CodigoEmpLocal = 5129 Or CodigoEmpLocal = 5003 Then
            Frm_Telao.Lbl_Nivel.Text = "NIV."
            Frm_Telao.Lbl_encabe_jogadores.Text = "JOG."
            Frm_Telao.Lbl_Encabe_totalfichas.Text = "FICH."
            Frm_Telao.Lbl_Encabe_Media.Text = "MÉD."
            Frm_Telao.Lbl_Encabe_Premio.Text = "PRÊM. R$"
            Frm_Telao.Lbl_encabe_entradas.Text = "ENT-RENT"
        End If


        If Leendo = False Then
            Me.Text = Nothing
            Dim versao_tela As String = Nothing
            ' Builds "major.minor" from versao_actual by taking the tens and the units; for
            ' example 23 gives Int(2.3) = 2 and 23 Mod 10 = 3, so the title shows "V2.3".
            versao_tela = Int(Frm_Telao.versao_actual / 10) & "." & Int(Frm_Telao.versao_actual Mod 10)
            Me.Text = "EconomiC Poker Telão V" & versao_tela & " " & My.Application.Info.Copyright & " <><><> Tela de Configurações  "

            ColunEncabeCogelado()

            Dim toolTip1 As New ToolTip()
            toolTip1.AutoPopDelay = 5000
            toolTip1.InitialDelay = 1000
            toolTip1.ReshowDelay = 500
            toolTip1.ShowAlways = True
            ' Set up the ToolTip text for the Object.
            toolTip1.SetToolTip(Btn_full_tela, "Tela cheia/Normal")
            toolTip1.SetToolTip(Btn_maximizar, "Modo Janela")
            toolTip1.SetToolTip(Btn_escondi, "Fechar")
            toolTip1.SetToolTip(Btn_Ant_nivel, "Nível anterior")
            toolTip1.SetToolTip(Btn_prox_nivel, "Próximo nível")
            toolTip1.SetToolTip(Btn_Up, "+1")
            toolTip1.SetToolTip(Btn_down, "-1")
            toolTip1.SetToolTip(Btn_pausa, "Pausa")
            toolTip1.SetToolTip(Btn_Play, "Iniciar")
            toolTip1.SetToolTip(Btn_novo_manual, "Novo")
            toolTip1.SetToolTip(Btn_guardar, "Salvar")
            toolTip1.SetToolTip(Btn_delete_manual, "Deletar")
            toolTip1.SetToolTip(Btn_Duplicar, "Duplicar")
            toolTip1.SetToolTip(Btn_novo_conf, "Novo")
            toolTip1.SetToolTip(Btn_gravar_config, "Salvar")
            toolTip1.SetToolTip(Btn_Deletar_config, "Deletar")
            toolTip1.SetToolTip(Btn_Imagen_fundo, "Imagem de fundo (Size:1154x792)")
            toolTip1.SetToolTip(Btn_Cor_Fondo, "Cor de fundo")
            toolTip1.SetToolTip(Btn_fonte1, "Cabeçalho")
            toolTip1.SetToolTip(Btn_Fonte2, "Informações(Nível,Entradas,Rebuys,AddOn...)")
            toolTip1.SetToolTip(Btn_Fonte3, "Cronômetro")
            toolTip1.SetToolTip(Btn_Fonte4, "Blinds, Próx.Blinds e Ante")
            toolTip1.SetToolTip(Btn_cor_Fonte, "Cor")
            toolTip1.SetToolTip(Btn_limpa_fonte, "Limpar")
            toolTip1.SetToolTip(Btn_monitor1, "Monitor 1")
            toolTip1.SetToolTip(Btn_monitor2, "Monitor 2")
            toolTip1.SetToolTip(Btn_monitor3, "Monitor 3")
            toolTip1.SetToolTip(Btn_monitor4, "Monitor 4")
            toolTip1.SetToolTip(Btn_Texto_pub, "Texto")
            toolTip1.SetToolTip(Btn_imagen_pub, "Imagem Pub (Size:96x96)")
            toolTip1.SetToolTip(Btn_Sons, "Sons")
            toolTip1.SetToolTip(Btn_sortear, "Sortear mesa")
            toolTip1.SetToolTip(Btn_sortear, "Sortear mesa")
            toolTip1.SetToolTip(Btn_Monitor_Sorteio1, "Monitor 1")
            toolTip1.SetToolTip(Btn_Monitor_Sorteio2, "Monitor 2")
            toolTip1.SetToolTip(Btn_Monitor_Sorteio3, "Monitor 3")
            toolTip1.SetToolTip(Btn_Monitor_Sorteio4, "Monitor 4")

            ' load_config stays 1 while the config list and prizes are loaded and until
            ' Ler_ultimo_uso returns, then drops to 0.
            load_config = 1
            Ler_id_config()
            Premiacoes()
            Cbo_id_config.Text = Nothing
        End If

        ' Fills the uu_* fields and may reset tr_Conferir, so every step below that reads those
        ' fields depends on this call coming first.
        Ler_ultimo_uso()
        load_config = 0

        ' tr_Conferir is still 0 when Ler_ultimo_uso found no saved row to confirm, or when
        ' Confirmo_tr left it at 0; the form is then only shown, with no timer restore.
        If tr_Conferir = 0 Then

            exit_sub = 1
            load1 = 2
            If Frm_Telao.Lbl_Nome_Torneios.Text = Nothing Then
                Btn_Up.Enabled = False
                Btn_down.Enabled = False
            End If
            VisiOpa()
            Exit Sub
        End If

        my_id = 2
        load1 = 1
        Btn_Deletar_config.Visible = True

        ' Gives the tournament name a white background when its text is black and a transparent
        ' one otherwise.
        If Frm_Telao.Lbl_Nome_Torneios.ForeColor = Color.Black Then
            Frm_Telao.Lbl_Nome_Torneios.BackColor = Color.White
        Else
            Frm_Telao.Lbl_Nome_Torneios.BackColor = Color.Transparent
        End If

        ' Re-runs the selection handler of whichever source (torneio or manual) is checked, so the
        ' level grid matches the combo text set by Ler_ultimo_uso; the torneio handler is skipped
        ' while Leendo is True.
        If Rdb_torneios.Checked = True Then
            If Leendo = False Then
                Cbo_torneios_SelectedIndexChanged(sender, e)
            End If
        ElseIf Rdb_Manual.Checked = True Then
            Cbo_manual_SelectedIndexChanged(sender, e)

        End If

        Dim Tempo_prox_pausa As String = Frm_Telao.Txt_min_prox_break.Text

        Try
            ' uu_id_nivel is a string; a blank value becomes "0" so the numeric comparison below
            ' does not fail.
            If Trim(uu_id_nivel) = Nothing Then
                uu_id_nivel = "0"
            End If
            If uu_id_nivel > 1 Then
                Try
                    ' The For bounds are evaluated once, so the number of clicks is fixed at
                    ' entry; with chrono_frente 1 and a saved level "4" the loop runs for i = 1,
                    ' 2, 3, three clicks in all.
                    For i As Integer = chrono_frente To uu_id_nivel - 1
                        Btn_prox_nivel_Click(sender, e)
                        Dim nome_nivel As String = Dgv_Niveis.Rows(chrono_frente).Cells(1).Value
                        ' When the grid reaches a "Fim do Dia" row it is stepped past with one
                        ' extra click and the replay stops.
                        If nome_nivel = "Fim do Dia" Then
                            Btn_prox_nivel_Click(sender, e)
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ' Any failure during the replay resets the seconds field, and the outer Try
                    ' absorbs everything else.
                    txt_Segundos.Text = "00"
                End Try
            End If

        Catch ex As Exception

        End Try
        Try
            ' When the saved level points at a "Fim do Dia" row but the saved name is a different
            ' level, the current-level fields are filled from the row before it and the next-level
            ' fields are cleared.
            If Dgv_Niveis.Rows(uu_id_nivel).Cells(1).Value = "Fim do Dia" And uu_nome_nivel <> "Fim do Dia" Then
                LbL_niv.Text = Dgv_Niveis.Rows(uu_id_nivel - 1).Cells(1).Value
                Lbl_Nivel_visual_cliente.Text = Dgv_Niveis.Rows(uu_id_nivel - 1).Cells(7).Value
                Txt_ante_ac.Text = Dgv_Niveis.Rows(uu_id_nivel - 1).Cells(2).Value
                Txt_Bblind.Text = Dgv_Niveis.Rows(uu_id_nivel - 1).Cells(4).Value
                Txt_BBlind_prox_nível.Text = Nothing
                Txt_SBlind.Text = Dgv_Niveis.Rows(uu_id_nivel - 1).Cells(5).Value
                Txt_SBlind_prox_nível.Text = Nothing
                txt_ante_prox.Text = Nothing
                Dim comm_estructura As MySqlCommand = connection.CreateCommand
                Dim DR_estructura As MySqlDataReader = Nothing

                If Rdb_torneios.Checked = True Then
                    If Cbo_torneios.Text = Nothing Then
                        VisiOpa()
                        Exit Sub
                    End If

                    ' The combo text is "name - id" as built by the queries in Ler_ultimo_uso, so
                    ' the last element holds the id. es_tipo "S" marks the torneio table and "M" the
                    ' manual one.
                    Dim split As String() = Cbo_torneios.Text.Split(New Char() {"-"c})
                    tc_tr_id = 0
                    ' Math.Max keeps the index at least 1; with "Nome - 12" the split gives two
                    ' parts and index 1 holds " 12", while a text with no "-" raises an
                    ' out-of-range exception that the surrounding Catch absorbs, skipping both
                    ' updates.
                    tc_tr_id = split(Math.Max(split.Length - 1, 1))
                    es_tipo = Nothing
                    es_tipo = "S"
                ElseIf Rdb_Manual.Checked = True Then
                    If Cbo_manual.Text = Nothing Then
                        VisiOpa()
                        Exit Sub
                    End If
                    Dim split As String() = Cbo_manual.Text.Split(New Char() {"-"c})
                    tc_tr_id = 0
                    tc_tr_id = split(Math.Max(split.Length - 1, 1))
                    es_tipo = Nothing
                    es_tipo = "M"

                End If
                connection.Close()
                connection.Open()
                comm_estructura.CommandText = Nothing
                ' Resets es_estado to '0' for the saved level row of this tournament and type; the
                ' second update below does the same for the previous row (uu_id_nivel - 1).
                comm_estructura.CommandText = " UPDATE estrutura SET es_estado= '0' WHERE es_id=@es_id And es_torneio_id=@es_torneio_id AND es_tipo =@es_tipo"
                comm_estructura.Parameters.Clear()
                comm_estructura.Parameters.AddWithValue("@es_id", uu_id_nivel)
                comm_estructura.Parameters.AddWithValue("@es_torneio_id", tc_tr_id)
                comm_estructura.Parameters.AddWithValue("@es_tipo", es_tipo)
                comm_estructura.ExecuteNonQuery()
                connection.Close()
                connection.Close()
                connection.Open()
                comm_estructura.CommandText = Nothing
                comm_estructura.CommandText = " UPDATE estrutura SET es_estado= '0' WHERE es_id=@es_id And es_torneio_id=@es_torneio_id AND es_tipo =@es_tipo"
                comm_estructura.Parameters.Clear()
                comm_estructura.Parameters.AddWithValue("@es_id", uu_id_nivel - 1)
                comm_estructura.Parameters.AddWithValue("@es_torneio_id", tc_tr_id)
                comm_estructura.Parameters.AddWithValue("@es_tipo", es_tipo)
                comm_estructura.ExecuteNonQuery()
                connection.Close()
            End If
        Catch ex As Exception
        End Try

        Dim TEMPOPROXIMAPAUSA, TEMPO_em_min_tb_estrutura, TEMPO_em_SEGUNDOS_tb_estrutura, Alarm1, Acessorio As Integer

        ' The text converts to Integer here; it still holds the level length at this point because
        ' it is overwritten with uu_minutos only further down.
        TEMPOPROXIMAPAUSA = Txt_Minutos.Text
        If TEMPOPROXIMAPAUSA = 0 Then
            Try
                ' A zero-minute "Fim do Dia" row takes its length from column 3 of the preceding
                ' row.
                If Dgv_Niveis.Rows(chrono_frente).Cells(1).Value = "Fim do Dia" Then

                    TEMPOPROXIMAPAUSA = Dgv_Niveis.Rows(chrono_frente - 1).Cells(3).Value
                End If

            Catch ex As Exception

            End Try

        End If
        TEMPO_em_SEGUNDOS_tb_estrutura = txt_Segundos.Text
        ' Full level length in milliseconds; for example 20 minutes and 30 seconds give 20*60000 +
        ' 30*1000 = 1,230,000.
        TEMPO_em_min_tb_estrutura = (TEMPOPROXIMAPAUSA * 60000) + (TEMPO_em_SEGUNDOS_tb_estrutura * 1000)
        ' Time left when the state was saved, also in milliseconds; 5 minutes 10 seconds give
        ' 310,000.
        Alarm1 = (uu_minutos * 60000) + (uu_segundos * 1000)
        ' With less than one second in the seconds field, both values are zeroed, so neither timer
        ' interval nor progress bar is changed below.
        If TEMPO_em_SEGUNDOS_tb_estrutura < 1 Then
            TEMPO_em_min_tb_estrutura = 0
            Alarm1 = 0
        End If

        Acessorio = 0
        Txt_Minutos.Text = uu_minutos
        txt_Segundos.Text = uu_segundos
        If uu_minutos = 0 Then
            ' uu_tempo_prox_pausa is expected as "hh:mm:ss"; SE(1) is the minutes part, and when
            ' it is zero only the saved seconds are shown.
            Dim SE As String() = uu_tempo_prox_pausa.Split(New Char() {":"c})
            If CInt(SE(1)) > 0 Then
                Txt_Tempo_proximo_pausa.Text = uu_tempo_prox_pausa
            Else
                Txt_Tempo_proximo_pausa.Text = "00:00:" & uu_segundos & ""
            End If
            Try
                ' In the last minute the progress bar runs over 59000 ms; with 15 seconds left the
                ' value becomes 59000 - 15000 = 44000.
                Acessorio = 59000 - (uu_segundos * 1000)
            Catch ex As Exception

            End Try
            If Alarm1 = 0 Then
            Else

                ' The interval is set only for positive values, because a Timer rejects zero or
                ' negative intervals.
                If Alarm1 > 0 Then
                    Timer1.Interval = Alarm1
                    Frm_Telao.Timer1.Interval = Alarm1
                End If

                If Acessorio > 0 Then
                    ProgressBar1.Maximum = 59000
                    Frm_Telao.ProgressBar1.Maximum = 59000
                    ProgressBar1.Value = Acessorio
                    Frm_Telao.ProgressBar1.Value = Acessorio
                End If
            End If
        Else
            Txt_Tempo_proximo_pausa.Text = uu_tempo_prox_pausa
            Try
                ' Elapsed part of the level; with the figures above 1,230,000 - 310,000 = 920,000
                ' ms, used as the progress bar value against a maximum of 1,230,000.
                Acessorio = TEMPO_em_min_tb_estrutura - Alarm1
            Catch ex As Exception

            End Try

            If Alarm1 > 0 Then
                Timer1.Interval = Alarm1
                Frm_Telao.Timer1.Interval = Alarm1
            End If

            ' The maximum is set before the value so the value never exceeds the bar's range.
            If TEMPO_em_min_tb_estrutura > 0 Then

                ProgressBar1.Maximum = TEMPO_em_min_tb_estrutura
                Frm_Telao.ProgressBar1.Maximum = TEMPO_em_min_tb_estrutura
            End If
            If Acessorio > 0 Then
                ProgressBar1.Value = Acessorio
                Frm_Telao.ProgressBar1.Value = Acessorio
            End If
        End If

        Minutos_e_segundos()

        ' exit_sub = 1 and load1 = 2 are set the same way on the early-exit path above, marking
        ' the load as finished.
        exit_sub = 1
        load1 = 2
        Txt_focus.Focus()

        tc_Blinds_Fonte_name = Frm_Telao.Lbl_BlindsAtual.Font.Name
        tc_Blinds_Fonte_tamhano = Frm_Telao.Lbl_BlindsAtual.Font.Size
        ' The next-blinds font is half the current blinds size and the ante font half plus 5; a 40
        ' pt blinds font gives 20 pt and 25 pt.
        Frm_Telao.Lbl_proximo_Blinds.Font = New Drawing.Font(tc_Blinds_Fonte_name, tc_Blinds_Fonte_tamhano / 2)
        Frm_Telao.LblAntAtual.Font = New Drawing.Font(tc_Blinds_Fonte_name, (tc_Blinds_Fonte_tamhano * 0.5) + 5)

        Frm_Telao.Timer5.Enabled = True
        Jogadores()

        sorteio_ja = 1
        Me.Focus()

        Try
            ' +1 is disabled when one more minute would equal the level's configured length in
            ' column 3 of the row for txt_niv_id; with 19 minutes shown and a 20-minute level the
            ' button is disabled. Any conversion or index failure just shows the forms and ends
            ' the load.
            If CInt(Txt_Minutos.Text + 1) = Dgv_Niveis.Rows(txt_niv_id.Text - 1).Cells(3).Value Then
                Btn_Up.Enabled = False

            Else
                Btn_Up.Enabled = True
            End If
        Catch ex As Exception
            VisiOpa()
            Exit Sub
        End Try

        ' Without a tournament name both clock adjustment buttons stay disabled, the same rule as
        ' on the early-exit path.
        If Frm_Telao.Lbl_Nome_Torneios.Text = Nothing Then
            Btn_Up.Enabled = False
            Btn_down.Enabled = False
        End If

        Frm_Telao.CorProgres()
        VisiOpa()

    End Sub


    ''' <summary>
    ''' Final step of every load path after the opening setup: makes this form and Frm_Telao fully
    ''' opaque and shows the display form.
    ''' </summary>
    Sub VisiOpa()

        Opacity = 100
        Frm_Telao.Opacity = 100
        Frm_Telao.Visible = True

    End Sub

    ''' <summary>
    ''' Reads the saved last-use row into the uu_* fields and es_tipo, selects the matching torneio
    ''' or manual entry, loads the saved config, and hands the result to Confirmo_tr. On any early
    ''' exit the uu_* fields keep the defaults set below.
    ''' </summary>
    Sub Ler_ultimo_uso()

        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        Dim comm_uu As MySqlCommand = connection1.CreateCommand
        Dim Da_uu As MySqlDataReader = Nothing

        ' Defaults used when no saved row exists: level "0", clock "00"/"00" and next break
        ' "00:00:00".
        uu_id = 0
        uu_id_config = 0
        uu_id_nivel = "0"
        uu_minutos = "00"
        uu_segundos = "00"
        uu_tempo_prox_pausa = "00:00:00"
        uu_nome_nivel = Nothing


        connection1.Close()

        If Rdb_torneios.Checked = True Then
            ' The id is the text after the last separator; torneio entries look like "nome  -  12"
            ' and manual ones like "nome (dd/mm/yyyy) -12", matching the queries further down.
            uu_id = Split(Cbo_torneios.Text, " - ").Last()
        ElseIf Rdb_Manual.Checked = True Then
            uu_id = Split(Cbo_manual.Text, " -").Last()
        End If

        ' With no id in the combo the newest ultimo_uso row (the highest uu_id) is used; if the
        ' table is empty or the maximum is 0 nothing is loaded.
        If uu_id = 0 Then

            connection1.Open()
            comm_uu.CommandText = Nothing
            comm_uu.CommandText = "SELECT MAX(uu_id) AS uu_id  FROM ultimo_uso "

            Try
                Da_uu = comm_uu.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                connection1.Close()
                Exit Sub
            End Try

            If Da_uu.Read Then
                If Not IsDBNull(Da_uu("uu_id")) Then
                    uu_id = Da_uu("uu_id")
                End If
                If uu_id = 0 Then
                    connection1.Close()
                    Exit Sub
                End If
            End If
        End If

        connection1.Close()
        connection1.Open()

        comm_uu.CommandText = Nothing
        comm_uu.CommandText = "SELECT * FROM ultimo_uso WHERE uu_id=@uu_id"
        comm_uu.Parameters.Clear()
        comm_uu.Parameters.AddWithValue("@uu_id", uu_id)

        Try
            Da_uu = comm_uu.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection1.Close()
            Exit Sub
        End Try
        ' Da_uu stays open on connection1 while the name lookups run, which is why they use
        ' connection2; a MySQL connection allows only one open reader at a time.
        If Da_uu.Read Then

            If Not IsDBNull(Da_uu("uu_id")) Then
                uu_id = Da_uu("uu_id")
            End If
            If Not IsDBNull(Da_uu("uu_tipo")) Then
                es_tipo = Da_uu("uu_tipo")
            End If
            Dim comm_tr As MySqlCommand = connection2.CreateCommand
            Dim DaL_tr As MySqlDataReader = Nothing
            ' "S" reads the name from torneio and "M" from telao_tr_manual; each query builds the
            ' same "name - id" text the combos use, and the matching radio button is checked
            ' before the combo text is set.
            If es_tipo = ("S") Then
                connection2.Close()
                connection2.Open()
                comm_tr.CommandText = Nothing
                comm_tr.CommandText = " SELECT concat(tr_nome,'  -  ',tr_id) as nome from torneio where tr_id=@uu_id"
                comm_tr.Parameters.Clear()
                comm_tr.Parameters.AddWithValue("@uu_id", uu_id)
                Try
                    DaL_tr = comm_tr.ExecuteReader
                Catch ex As Exception
                    MsgBox(ex.Message)
                    connection1.Close()
                    Exit Sub
                End Try

                If DaL_tr.Read Then
                    If Not IsDBNull(DaL_tr("nome")) Then
                        Rdb_torneios.Checked = True
                        Cbo_torneios.Text = DaL_tr("nome")
                    End If
                End If
            End If
            If es_tipo = ("M") Then
                connection2.Close()
                connection2.Open()
                comm_tr.CommandText = Nothing
                comm_tr.CommandText = " SELECT concat(tm_tr_nome,' (',DATE_FORMAT(tm_tr_data,'%d/%m/%Y'),') -',tm_tr_id) as nome from telao_tr_manual where tm_tr_id=@uu_id"
                comm_tr.Parameters.Clear()
                comm_tr.Parameters.AddWithValue("@uu_id", uu_id)
                Try
                    DaL_tr = comm_tr.ExecuteReader
                Catch ex As Exception
                    MsgBox(ex.Message)
                    connection1.Close()
                    Exit Sub
                End Try

                If DaL_tr.Read Then
                    If Not IsDBNull(DaL_tr("nome")) Then
                        Rdb_Manual.Checked = True
                        Cbo_manual.Text = DaL_tr("nome")
                    End If
                End If
            End If
            connection2.Close()

            If Not IsDBNull(Da_uu("uu_id_config")) Then
                uu_id_config = Da_uu("uu_id_config")
            End If
            ' A config id of 0 clears the config combo; any other value is placed in the combo and
            ' loaded through Ler_configuracaos.
            If uu_id_config = 0 Then
                Cbo_id_config.Text = Nothing
            Else

                Cbo_id_config.Text = uu_id_config

                Ler_configuracaos()
            End If
            ' The level and clock values are read last, after the source and config have been
            ' selected; the Load handler uses them for the replay and the timers.
            If Not IsDBNull(Da_uu("uu_id_nivel")) Then
                uu_id_nivel = Da_uu("uu_id_nivel")
            End If
            If Not IsDBNull(Da_uu("uu_minutos")) Then
                uu_minutos = Da_uu("uu_minutos")
            End If
            If Not IsDBNull(Da_uu("uu_segundos")) Then
                uu_segundos = Da_uu("uu_segundos")
            End If
            If Not IsDBNull(Da_uu("uu_tempo_prox_pausa")) Then
                uu_tempo_prox_pausa = Da_uu("uu_tempo_prox_pausa")
            End If
            If Not IsDBNull(Da_uu("uu_nome_nivel")) Then
                uu_nome_nivel = Da_uu("uu_nome_nivel")
            End If
            connection1.Close()
            ' tr_Conferir is reset only when a saved row with a nonzero id was found; Confirmo_tr
            ' then decides its final value, which the Load handler checks right after this method
            ' returns.
            If uu_id = 0 Then
            Else
                tr_Conferir = 0
                Confirmo_tr()
            End If

        End If
        connection1.Close()

    End Sub

End Class
