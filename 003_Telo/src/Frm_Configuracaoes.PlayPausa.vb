' Runs the tournament countdown on the configuration form and mirrors it on Frm_Telao.
' Btn_Play_Click starts the timers on both forms, and Timer2_Tick then counts down each tick,
' using the Txt_Minutos and txt_Segundos text boxes as the clock's state. When the clock reaches
' 00:00 it calls Btn_prox_nivel_Click. Pausa stops the timers, turns the remaining time into
' Timer1.Interval and reopens editing. Ler_niveis_torneio fills Dgv_Niveis from the MySQL
' estrutura table, and column 3 of that grid (level length in minutes) feeds the Play and Pausa
' calculations; chrono_estado holds "PLAY" or "PAUSA" between them.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class Frm_Configuracaoes
    Inherits Form

    ''' <summary>
    ''' One countdown step. Seconds go down by one; at zero seconds the minutes go down and seconds
    ''' wrap to 59; at 00:00 the code moves to the next level.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Time left until m_StopTime, which Btn_Play_Click sets from Txt_Tempo_proximo_pausa; only
        ' its hours and minutes are used, in the next-break display.
        Dim tspt = m_StopTime.Subtract(DateTime.Now)
        Btn_Play.Enabled = False
        Btn_pausa.Enabled = True
        Dim min2 = Txt_Minutos.Text
        Dim seg2 As String
        ' This is a string comparison, so an empty seconds box sorts below "00" and is treated as
        ' "00".
        If txt_Segundos.Text > "00" Then
            seg2 = txt_Segundos.Text
        Else
            seg2 = "00"
        End If
        ' Worked example: "10" gives 10 - "01" = 9, and the box receives "9" with no leading zero
        ' until Minitos_segundos_0 runs.
        If Int(seg2) <= 59 And Int(seg2) > 0 Then
            seg2 = Int(seg2) - "01"
        ElseIf min2 = "00" AndAlso seg2 = "00" Then
            Btn_prox_nivel_Click(sender, e)

            seg2 = "59"
            ' Minutes are read again after the level change, so whatever Btn_prox_nivel_Click
            ' wrote into Txt_Minutos becomes the new countdown minutes.
            min2 = Txt_Minutos.Text
            If Rdb_torneios.Checked = True Then
                If Chk_Modificar_manualmente.Checked = False Then
                    Totalizar_torneio()
                End If
            End If
            ChKFixarPremios_CheckedChanged(sender, e)
        Else
            ' Seconds were 0 and minutes were not "00". Example: 05:00 becomes 4 and "59", and the
            ' shared Minutos counter also drops by one.
            min2 = Int(min2) - "01"
            seg2 = "59"
            Minutos = Minutos - 1
            Nivel_pass_1 = 1
            If Rdb_torneios.Checked = True Then
                If Chk_Modificar_manualmente.Checked = False Then
                    Totalizar_torneio()
                End If
            End If
        End If
        ' A numeric comparison on the string; it keeps a negative minute value from reaching the
        ' display.
        If min2 < 0 Then
            min2 = "00"
        End If
        Txt_Minutos.Text = min2
        txt_Segundos.Text = seg2

        Minitos_segundos_0()

        ' The alarm fires on the tick that enters the final minute, once the text has been
        ' normalised.
        If Txt_Minutos.Text = "00" And txt_Segundos.Text = "59" Then
            My.Computer.Audio.Play(Application.StartupPath & "\Sons\Alarm04.wav")
        End If

        ' While a pause level is running, Timer3 stays on; otherwise the pause animation labels
        ' are hidden on both forms.
        If LbL_niv.Text = "Pausa" Then
            Timer3.Start()
        Else
            Timer3.Stop()
            Lbl_Anim_pausa.Visible = False
            Lbl_Anim_pausa2.Visible = False
            Frm_Telao.Lbl_Anim_pausa2.Visible = False
            Frm_Telao.Panel_Inteval.Visible = False
        End If

        ' Btn_Play was disabled at the start of this tick, so level navigation is always locked
        ' while the clock runs.
        If Btn_Play.Enabled = False Then
            Btn_prox_nivel.Enabled = False
            Btn_Ant_nivel.Enabled = False
        End If


        ProgressBar1.Increment(1000)
        Txt_segundo_prox_break.Text = txt_Segundos.Text
        Frm_Telao.Lbl_Tempo_chrono.Text = Txt_Minutos.Text & " : " & txt_Segundos.Text

        ' True for every label except "Pausa", since "Fim do Dia" already differs from "Pausa".
        If LbL_niv.Text <> "Pausa" Or LbL_niv.Text = "Fim do Dia" Then
            ' The seconds come from txt_Segundos, not from tspt. The {2:00} format has no effect
            ' on a string argument, so the seconds appear exactly as the text shows them.
            Txt_Tempo_proximo_pausa.Text = String.Format("{0:00}:{1:00}:{2:00}",
                        tspt.Hours, tspt.Minutes, txt_Segundos.Text)
        End If
        Play = 1
    End Sub
    ''' <summary>
    ''' Locks the tournament total fields (entries, rebuys, prize, chips, eliminated, average,
    ''' add-on) against typing.
    ''' </summary>
    Sub Destabilitade_campos_manual()
        Txt_Entradas.ReadOnly = True
        Txt_rebuy.ReadOnly = True
        Txt_tot_premio.ReadOnly = True
        txt_tot_fichas.ReadOnly = True
        Txt_jog_eliminado.ReadOnly = True
        Txt_media.ReadOnly = True
        Txt_AddOn.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Reverses Destabilitade_campos_manual for the same seven fields.
    ''' </summary>
    Sub Abilitade_campos_manual()
        Txt_Entradas.ReadOnly = False
        Txt_rebuy.ReadOnly = False
        txt_tot_fichas.ReadOnly = False
        Txt_jog_eliminado.ReadOnly = False
        Txt_tot_premio.ReadOnly = False
        Txt_media.ReadOnly = False
        Txt_AddOn.ReadOnly = False

    End Sub
    '----------------------------------------------
    Sub Btn_Play_Click(sender As Object, e As EventArgs) Handles Btn_Play.Click
        ' Blocks Btn_Up when adding one minute would equal the level length in column 3 of the
        ' current level's row. For example, 19 minutes on a 20-minute level. Non-numeric text or a
        ' missing row is ignored.
        Try
            If CInt(Txt_Minutos.Text + 1) = Dgv_Niveis.Rows(CInt(txt_niv_id.Text - 1)).Cells(3).Value Then
                Btn_Up.Enabled = False
            End If

        Catch ex As Exception
            '*******Não ha break superior ao nivel selecionado****
        End Try
        ' An enabled save button means the blinds were edited and not yet saved, so play is
        ' refused.
        If Btn_guardar.Enabled = True Then
            MsgBox("Antes de retonar o torneio, favor salva alterações dos blinds", vbInformation, "AVISO")
        Else


            ' After a time change, Pausa runs first so that Timer1.Interval and the saved times
            ' are worked out again from the edited clock.
            If altera_tempo = 1 Then
                Btn_pausa_Click(sender, e)
                altera_tempo = 0
            End If


            ' m_StopTime is set only when the next-break text parses as a TimeSpan; otherwise it
            ' keeps its previous value.
            If TimeSpan.TryParse(Txt_Tempo_proximo_pausa.Text, span) Then
                m_StopTime = DateTime.Now + span
            End If

            ' The timers must be enabled on both forms together, because Pausa disables them as a
            ' set.
            Timer3.Enabled = True
            Frm_Telao.Timer2.Enabled = True
            Timer2.Enabled = True
            Timer5.Enabled = True
            Frm_Telao.Timer5.Enabled = True
            Frm_Telao.Timer1.Enabled = True
            atualizar = 0
            Timer4.Enabled = True
            Frm_Telao.Timer4.Enabled = True
            S_Denabled()
            Btn_pausa.Enabled = True
            chrono_estado = Nothing
            chrono_estado = "PLAY"

            Dgv_Niveis.ReadOnly = True
            Rdb_Manual.Enabled = False
            Rdb_torneios.Enabled = False
            Btn_Up.Enabled = False
            Btn_down.Enabled = False
            Btn_atualizar.Enabled = False

            ' In tournament mode the manual add and delete buttons stay off, and the totals and
            ' prizes are recomputed when play starts.
            If Rdb_torneios.Checked = True Then
                Btn_novo_manual.Enabled = False
                Btn_delete_manual.Enabled = False
                Btn_Duplicar.Enabled = True
                Totalizar_torneio()
                ChKFixarPremios_CheckedChanged(sender, e)
            Else
                Btn_novo_manual.Enabled = True
                Btn_delete_manual.Enabled = True
                Btn_Duplicar.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the configuration controls (config selector, save, new, delete, chip frames, logo
    ''' pickers, sounds, images, colours). Pausa calls it.
    ''' </summary>
    Sub Config_enabled()
        Cbo_id_config.Enabled = True
        Btn_gravar_config.Enabled = True
        Btn_novo_conf.Enabled = True
        Btn_Deletar_config.Enabled = True
        fr_ficha_10.Enabled = True
        fr_ficha_11.Enabled = True
        fr_ficha_12.Enabled = True
        fr_ficha_13.Enabled = True
        Btn_proc_Logo_ficha1.Enabled = True
        Btn_proc_Logo_ficha2.Enabled = True
        Btn_proc_Logo_ficha3.Enabled = True
        Btn_proc_Logo_ficha4.Enabled = True
        Btn_Texto_pub.Enabled = True
        Btn_Sons.Enabled = True
        Btn_imagen_pub.Enabled = True
        Btn_Imagen_fundo.Enabled = True
        Btn_Cor_Fondo.Enabled = True
        Btn_cor_Fonte.Enabled = True

    End Sub
    '-----------------------------------------------
    Sub Config_denabled()
        ' The exact opposite of Config_enabled, over the same control list.
        Cbo_id_config.Enabled = False
        Btn_gravar_config.Enabled = False
        Btn_novo_conf.Enabled = False
        Btn_Deletar_config.Enabled = False
        fr_ficha_10.Enabled = False
        fr_ficha_11.Enabled = False
        fr_ficha_12.Enabled = False
        fr_ficha_13.Enabled = False
        Btn_proc_Logo_ficha1.Enabled = False
        Btn_proc_Logo_ficha2.Enabled = False
        Btn_proc_Logo_ficha3.Enabled = False
        Btn_proc_Logo_ficha4.Enabled = False
        Btn_Texto_pub.Enabled = False
        Btn_Sons.Enabled = False
        Btn_imagen_pub.Enabled = False
        Btn_Imagen_fundo.Enabled = False
        Btn_Cor_Fondo.Enabled = False
        Btn_cor_Fonte.Enabled = False
    End Sub
    '-----------------------------------------------
    Private Sub Txt_niv_id_TextChanged(sender As Object, e As EventArgs) Handles txt_niv_id.TextChanged
        '--Quando o nivel é selecionado, trava no 0, ou seja, reset na barra de progreso---
        ProgressBar1.Value = 0
        ' Frm_Telao may be unavailable, so resetting its progress bar and colour must not stop the
        ' level change.
        Try
            Frm_Telao.ProgressBar1.Value = 0
            Frm_Telao.CorProgres()
        Catch ex As Exception
            '*******Não pode alterar barra de progresso****
        End Try

        ' Level id "0" means no level is selected, so the clock is zeroed and play cannot start.
        If txt_niv_id.Text = "0" Then
            txt_Segundos.Text = "00"
            Txt_Minutos.Text = "00"
            Txt_Tempo_proximo_pausa.Text = "00:00:00"
            Btn_Play.Enabled = False
            If Rdb_Manual.Checked = True Then
                Cbo_manual_SelectedIndexChanged(sender, e)
            End If
        End If
        Try
            Frm_Telao.CorProgres()
        Catch ex As Exception
            '*******Não ha Frm_Telao  ****
        End Try

        If Cbo_torneios.Text = Nothing Then
            Exit Sub
        End If
    End Sub
    '--Fução para Pausar ou Parar algumas ações temporariamente---------------------------------------------------------------
    Sub Btn_pausa_Click(sender As Object, e As EventArgs) Handles Btn_pausa.Click
        ' Delegates to Pausa, which Btn_Play_Click also calls directly when the time was altered.
        Pausa()
    End Sub

    ''' <summary>
    ''' Stops the countdown, stores the remaining time in milliseconds in Timer1.Interval and
    ''' tempo_passeu_telao_rodando, and unlocks the configuration and grid for editing.
    ''' </summary>
    Private Sub Pausa()
        If Rdb_torneios.Checked = True Then
            Btn_novo_manual.Enabled = False
            Btn_delete_manual.Enabled = False
            Btn_Duplicar.Enabled = False
        Else
            Btn_novo_manual.Enabled = True
            Btn_delete_manual.Enabled = True
            Btn_Duplicar.Enabled = True
        End If
        Dim x_tempoantes_rda As Integer = 0
        Dim x_tempoantes_play As Integer = 0
        Dim X_segundos As Integer = 0
        Dim x_ms_ps As Integer = 0
        Dim x_ms_min As Integer = 0


        ' Timer3 runs during a pause, while the countdown timers on both forms are switched off.
        Timer3.Start()

        Frm_Telao.Timer1.Enabled = False
        Timer1.Enabled = False
        Timer5.Enabled = False
        Frm_Telao.Timer2.Enabled = False
        Timer2.Enabled = False


        ' Seconds part of the clock in ms. x_ms_ps is the part of the current minute already used;
        ' for example, 20 s left gives 40000.
        X_segundos = CInt(txt_Segundos.Text * 1000)   ' Segundos em Milisegundos
        x_ms_ps = 60000 - X_segundos

        x_ms_min = CInt(Txt_Minutos.Text * 60000)    'Transforma o Minuto em Mili segundos


        Try
            ' Full length of the running level (row chrono_frente - 1, column 3) in ms; a missing
            ' row or an unreadable value leaves 0.
            x_tempoantes_rda = Dgv_Niveis.Rows(chrono_frente - 1).Cells(3).Value * 60000
        Catch ex As Exception
            '*******Nivel sem definição do tempo****
        End Try
        ' For an Integer, Nothing equals 0, so a zero or missing length falls back to one minute
        ' (60000).
        If x_tempoantes_rda = Nothing Then
            x_tempoantes_rda = 1 * 60000
        End If


        ' Stored before the "01" override below, so this keeps the level's real length.
        tempo_ante_telao_rodando = x_tempoantes_rda
        ' With one minute showing, the length is forced to 118000, which sends the calculation to
        ' the 118000 branch below.
        If Txt_Minutos.Text = "01" Then
            x_tempoantes_rda = 118 * 1000
        End If


        ' Time already used from the minutes part: level length minus the minutes shown.
        x_ms_min = x_tempoantes_rda - x_ms_min
        ' Worked example for a one-minute level at 00:20: 60000 - 0 = 60000, then 60000 - 40000 =
        ' 20000 ms left.
        If x_tempoantes_rda = 60000 Then
            tempo_novo = x_ms_min - x_ms_ps

        ElseIf x_tempoantes_rda > 60000 And Txt_Minutos.Text = "00" Then
            tempo_novo = X_segundos
        ElseIf x_tempoantes_rda = 118000 Then
            tempo_novo = x_ms_min + X_segundos
        Else
            ' Usual case: minutes and seconds left, in ms. For example, 05:20 gives 320000.
            x_ms_min = CInt(Txt_Minutos.Text * 60000)    'Transforma o Minuto em Mili segundos
            tempo_novo = x_ms_min + X_segundos

        End If
        tempo_passeu_telao_rodando = tempo_novo
        Try
            ' Timer.Interval rejects values below 1, so a zero or negative result is swallowed and
            ' the previous interval stays.
            Timer1.Interval = tempo_novo
        Catch ex As Exception
            '*******Valor Tempo Nivel Menor que 0****
        End Try

        S_Enabled()
        '--Tela de configuração ----------------------------------------------------
        Config_enabled()
        '-----------------------------------------------
        Btn_pausa.Enabled = False
        Btn_Play.Enabled = True
        Btn_guardar.Enabled = False
        Btn_atualizar.Enabled = True

        ' The level navigation buttons are reset only when pausing from a running clock. These are
        ' numeric comparisons on the level id text: the back button needs a level above 1.
        If chrono_estado = "PLAY" Then
            If txt_niv_id.Text > 1 Then
                Btn_Ant_nivel.Enabled = True
            Else
                Btn_Ant_nivel.Enabled = False
            End If

            ' Next is blocked only when the level id is beyond the grid's row count.
            If txt_niv_id.Text > Dgv_Niveis.RowCount Then
                Btn_prox_nivel.Enabled = False
            Else
                Btn_prox_nivel.Enabled = True
            End If

        End If

        chrono_estado = Nothing
        chrono_estado = "PAUSA"
        ' The grid becomes editable, but columns 0 (id), 6 (state) and 7 (level label) stay
        ' read-only.
        Dgv_Niveis.ReadOnly = False
        Rdb_Manual.Enabled = True
        Rdb_torneios.Enabled = True
        Btn_Up.Enabled = True

        ' Minutes can be lowered only while above zero.
        If Txt_Minutos.Text > 0 Then
            Btn_down.Enabled = True
        End If
        Dgv_Niveis.Columns(0).ReadOnly = True
        Dgv_Niveis.Columns(7).ReadOnly = True
        Dgv_Niveis.Columns(6).ReadOnly = True


        Try
            ' The same one-minute limit check as Btn_Play_Click, applied after Btn_Up was enabled
            ' above.
            If CInt(Txt_Minutos.Text + 1) = Dgv_Niveis.Rows(CInt(txt_niv_id.Text - 1)).Cells(3).Value Then
                Btn_Up.Enabled = False
            End If

        Catch ex As Exception
            '*******Não ha break superior ao nivel selecionado****
        End Try


    End Sub

    '--função para ler os niveis no banco de dados e enviar para tela configuração ---------------------------
    Sub Ler_niveis_torneio()


        Dim num As Integer = 0


        ' The first call only flips pri_torneio to 1 and loads nothing; every later call reloads
        ' the grid.
        If pri_torneio = "0" Then
            pri_torneio = 1
            Exit Sub
        Else
            ' The grid and all shared es_* fields are reset before each load, so a failed query
            ' leaves an empty grid.
            Dgv_Niveis.Rows.Clear()
            Prox_break = 0
            es_id = 0
            es_nivel = Nothing
            es_ante = Nothing
            es_tempo = 0
            es_tempo = 0
            es_sblind = Nothing
            es_bblind = Nothing
            my_estado = Nothing
            Dim kk As Integer = 0
            Dim COMANDOS As MySqlCommand = MetodoConexao.connection.CreateCommand()
            Dim APONTADOR As MySqlDataReader = Nothing

            Dim ativa As Integer = 0

            ' Close then Open makes sure the shared connection is freshly open whatever its
            ' previous state.
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()

            ' Without a selected tournament the load stops here, leaving the grid empty and the
            ' connection open.
            If Cbo_torneios.Text = Nothing Then
                Exit Sub
            Else

                Try
                    ' The tournament id must follow the last dash in the combo text. For example,
                    ' "Name-12" gives 12. Without a dash the error is ignored and uu_id stays 0.
                    Dim ID_SELECIONADO() As String = Cbo_torneios.Text.Split("-")
                    uu_id = 0
                    uu_id = ID_SELECIONADO(Math.Max(ID_SELECIONADO.Length - 1, 1))
                Catch ex As Exception
                    '*******ID do torneio não selecionado ****
                End Try

                es_tipo = Nothing
                es_tipo = "S"
                Dim k As String = Nothing

                ' Only structure rows of type "S" for the parsed tournament id are loaded, in
                ' es_id order, which is also the level order in the grid.
                COMANDOS.CommandText = "Select * from estrutura where es_torneio_id = @es_torneio_id AND es_tipo=@es_tipo Order by es_id"
                COMANDOS.Parameters.AddWithValue("@es_torneio_id", uu_id)
                COMANDOS.Parameters.AddWithValue("@es_tipo", es_tipo)
                Try
                    APONTADOR = COMANDOS.ExecuteReader
                Catch ex As Exception
                    '*******Sem ID cadastra para este torneio ****
                    Exit Sub
                End Try
                Dim numnivl As Integer = 0
                Dim numesta As Integer = 0
                Dim mat_estado As String = "0"
                ' Reads until the reader is empty. Only MySqlException is caught inside; it shows
                ' a message and ends the loop through ativa.
                Do Until ativa = 1
                    Try

                        If APONTADOR.Read = True Then

                            es_id = CInt(CStr(APONTADOR("es_id")))
                            es_nivel = CStr(APONTADOR("es_nivel"))
                            es_ante = CStr(APONTADOR("es_ante"))
                            es_tempo = CInt(APONTADOR("es_tempo"))

                            es_tempo = es_tempo
                            es_sblind = CStr(APONTADOR("es_sblind"))
                            es_bblind = CStr(APONTADOR("es_bblind"))
                            my_estado = CStr(APONTADOR("es_estado"))

                            ' es_estado 1 is shown as "X" and any other value as "-".
                            If CDbl(my_estado) = 1 Then
                                my_estado = "X"
                            Else
                                my_estado = Nothing
                                my_estado = "-"
                            End If

                            ' Column 7 numbers only "Nivel" rows and labels the other two types.
                            ' For example, Nivel, Nivel, Pausa, Nivel gives 1, 2, Pausa, 3. Any
                            ' other type repeats the previous label.
                            If es_nivel = "Nivel" Then
                                numesta = numesta + 1
                                mat_estado = numesta
                            ElseIf es_nivel = "Pausa" Then
                                mat_estado = "Pausa"
                            ElseIf es_nivel = "Fim do Dia" Then
                                mat_estado = "Fim do Dia"
                            End If

                            ' The eight values line up with the grid columns: id, type, ante,
                            ' time, small blind, big blind, state, label.
                            With Dgv_Niveis.Rows
                                .Add(es_id, es_nivel, es_ante, es_tempo, es_sblind, es_bblind, my_estado, mat_estado)
                                .ToString()
                            End With
                            If es_nivel = "Pausa" Then
                                prox_estado = 1
                            End If
                            ' num is the index of the row just added, which holds because the grid
                            ' was cleared first.
                            Dgv_Niveis.Rows(num).Cells(6).ReadOnly = True
                            Dgv_Niveis.Rows(num).Cells(0).ReadOnly = True

                            ' On a pause row only the time can be edited; ante and blinds are
                            ' forced to "0" and the row is coloured blue.
                            If Dgv_Niveis.Rows(num).Cells(1).Value = "Pausa" Then
                                Dgv_Niveis.Rows(num).Cells(2).ReadOnly = True
                                Dgv_Niveis.Rows(num).Cells(4).ReadOnly = True
                                Dgv_Niveis.Rows(num).Cells(5).ReadOnly = True
                                Dgv_Niveis.Rows(num).Cells(3).ReadOnly = False
                                Dgv_Niveis.Rows(num).Cells(2).Value = "0"
                                Dgv_Niveis.Rows(num).Cells(4).Value = "0"
                                Dgv_Niveis.Rows(num).Cells(5).Value = "0"
                                Dgv_Niveis.Rows(num).Cells(0).Style.BackColor = Color.CornflowerBlue
                                Dgv_Niveis.Rows(num).Cells(1).Style.BackColor = Color.CornflowerBlue
                                Dgv_Niveis.Rows(num).Cells(2).Style.BackColor = Color.CornflowerBlue
                                Dgv_Niveis.Rows(num).Cells(3).Style.BackColor = Color.CornflowerBlue
                                Dgv_Niveis.Rows(num).Cells(4).Style.BackColor = Color.CornflowerBlue
                                Dgv_Niveis.Rows(num).Cells(5).Style.BackColor = Color.CornflowerBlue
                                Dgv_Niveis.Rows(num).Cells(6).Style.BackColor = Color.CornflowerBlue
                                Dgv_Niveis.Rows(num).Cells(7).Style.BackColor = Color.CornflowerBlue
                            End If

                            ' End-of-day rows are coloured green but keep their cells editable.
                            If Dgv_Niveis.Rows(num).Cells(1).Value = "Fim do Dia" Then
                                Dgv_Niveis.Rows(num).Cells(0).Style.BackColor = Color.Green
                                Dgv_Niveis.Rows(num).Cells(1).Style.BackColor = Color.Green
                                Dgv_Niveis.Rows(num).Cells(2).Style.BackColor = Color.Green
                                Dgv_Niveis.Rows(num).Cells(3).Style.BackColor = Color.Green
                                Dgv_Niveis.Rows(num).Cells(4).Style.BackColor = Color.Green
                                Dgv_Niveis.Rows(num).Cells(5).Style.BackColor = Color.Green
                                Dgv_Niveis.Rows(num).Cells(6).Style.BackColor = Color.Green
                                Dgv_Niveis.Rows(num).Cells(7).Style.BackColor = Color.Green
                            End If


                            ' Play and next are enabled once at least one level has been read.
                            Btn_Play.Enabled = True

                            Btn_prox_nivel.Enabled = True

                            num = num + 1
                        Else
                            Exit Do
                        End If
                    Catch myerror As MySqlException
                        ' Ends the loop after showing the database error.
                        MsgBox("Error: " & myerror.ToString())
                        ativa = 1
                    Finally
                    End Try

                Loop
                prox_estado = 0
                Dgv_Niveis.Columns(6).Visible = True
                Dgv_Niveis.Columns(7).Visible = True

                Try

                    ' Locks every cell of the last two grid rows. With fewer than two rows the
                    ' index error is swallowed after the first statement.
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(0).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(1).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(2).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(3).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(4).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(5).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(6).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(7).ReadOnly = True


                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(0).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(1).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(2).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(3).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(4).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(5).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(6).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(0).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(7).ReadOnly = True

                Catch ex As Exception

                End Try
                ' Prizes are loaded after the levels, on the same open connection.
                Ler_premiacao()

                ' Automatic level generation by multiplying or adding is offered only when the
                ' grid has at most one row, and its parameters are reset to "0".
                If Dgv_Niveis.RowCount > 1 Then
                    RdbNiveisMultipli.Enabled = False
                    RdbNiveisSoma.Enabled = False
                    txtNiveisParametroAnte.Enabled = False
                    txtNiveisParametroSB.Enabled = False
                    txtNiveisParametroBB.Enabled = False

                Else
                    RdbNiveisMultipli.Enabled = True
                    RdbNiveisSoma.Enabled = True
                    txtNiveisParametroAnte.Enabled = False
                    txtNiveisParametroSB.Enabled = False
                    txtNiveisParametroBB.Enabled = False
                    txtNiveisParametroAnte.Text = "0"
                    txtNiveisParametroSB.Text = "0"
                    txtNiveisParametroBB.Text = "0"

                End If

            End If

        End If

    End Sub

End Class
