' Moves a tournament clock from one level to the next. Chronometro_dgv reads the Dgv_Niveis row at
' chrono_frente and fills the current and next level fields. It sets the timer lengths on this
' form and on Frm_Telao, writes the level state to the MySQL estrutura table, and then moves
' chrono_frente forward one row. On the "Fim do Dia" row it stops every timer and asks whether to
' restart; a restart resets the tournament's rows and reloads the first level by calling itself
' again. Telao_ver runs last and copies the text fields to the Frm_Telao labels.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    Public Sub Chronometro_dgv()

        ' chrono_frente is the index of the row to load. A value of -1 becomes 0, so the first row
        ' is read.
        If chrono_frente = "-1" Then chrono_frente = 0
        ' After a step back, the index continues from chrono_atras + 1. The flag is cleared so
        ' this happens only once.
        If estado_avancado = "Atras" Then
            chrono_frente = chrono_atras + 1
            estado_avancado = Nothing
        End If
        ' If the current row cannot be read, for example because the index is past the last row,
        ' the rest of this block is skipped. The fields then keep their previous values.
        Try
            txt_niv_id.Text = Dgv_Niveis.Rows(chrono_frente).Cells(0).Value ' lê no dgv id do nivel e põe no txt_niv_id

            ' A level id of 0 or empty hides the level labels on Frm_Telao.
            If txt_niv_id.Text = "0" Or txt_niv_id.Text = Nothing Then ' condição para ver se mostra o id do nivel no telão
                Frm_Telao.Lbl_id_nivel.Visible = False
                Frm_Telao.Lbl_Nivel.Visible = False
            Else
                Frm_Telao.Lbl_id_nivel.Visible = True
                Frm_Telao.Lbl_Nivel.Visible = True
            End If
            EspacOpcao()

            LbL_niv.Text = Dgv_Niveis.Rows(chrono_frente).Cells(1).Value ' lê no dgv NIVEL e põe no Txt
            Lbl_Nivel_visual_cliente.Text = Dgv_Niveis.Rows(chrono_frente).Cells(7).Value ' lê no dgv e põe no Txt
            ' On the last row there is no next row, so the index fails and nivel_prox keeps its
            ' old value.
            Try
                nivel_prox = Dgv_Niveis.Rows(chrono_frente + 1).Cells(1).Value ' lê no dgv o NOME DO PROXIMO NIVEL
            Catch ex As Exception
            End Try
            Txt_ante_ac.Text = Dgv_Niveis.Rows(chrono_frente).Cells(2).Value ' lê no dgv ANTE e põe no Txt
            Try
                txt_ante_prox.Text = Dgv_Niveis.Rows(chrono_frente + 1).Cells(2).Value ' lê no dgv ANTE e põe no Txt proximo level (PROVISORIO)
            Catch ex As Exception
            End Try

            ' The minutes shown are the duration minus one because the seconds start at 59. For
            ' example, 20 gives "19" : "59", and a duration of 0 gives -1, which is shown as "00".
            Txt_Minutos.Text = Dgv_Niveis.Rows(chrono_frente).Cells(3).Value - 1 ' lê no dgv e coloca os minutos restantes do contador

            If Txt_Minutos.Text = "-1" Then
                Txt_Minutos.Text = "00"
            End If
        Catch ex As Exception

        End Try
        Try
            ' Minutes become milliseconds: 20 gives 1,200,000. The progress bars use the same
            ' value as their maximum. A duration of 0 is not a valid Timer interval, so the
            ' exception is caught and the previous intervals stay.
            Timer1.Interval = Dgv_Niveis.Rows(chrono_frente).Cells(3).Value * 60000 ' lê a duração desse nivel em minutos e mete no Timer 1
            ProgressBar1.Maximum = Timer1.Interval
            Frm_Telao.ProgressBar1.Maximum = Timer1.Interval ' mete a duração desse nivel na BARRA DE PROGRESSO do frm_telao
            Frm_Telao.Timer1.Interval = Dgv_Niveis.Rows(chrono_frente).Cells(3).Value * 60000 ' lê a duração desse nivel em minutos e mete no Timer 1 do Frm_telao

        Catch ex As Exception

        End Try

        ' Only the values 0 to 9 are padded to two digits, for example "7" becomes "07". A value
        ' of 10 or more is left as it is.
        If Txt_Minutos.Text = "1" Then
            Txt_Minutos.Text = "01"
        ElseIf Txt_Minutos.Text = "2" Then
            Txt_Minutos.Text = "02"
        ElseIf Txt_Minutos.Text = "3" Then
            Txt_Minutos.Text = "03"
        ElseIf Txt_Minutos.Text = "4" Then
            Txt_Minutos.Text = "04"
        ElseIf Txt_Minutos.Text = "5" Then
            Txt_Minutos.Text = "05"
        ElseIf Txt_Minutos.Text = "6" Then
            Txt_Minutos.Text = "06"
        ElseIf Txt_Minutos.Text = "7" Then
            Txt_Minutos.Text = "07"
        ElseIf Txt_Minutos.Text = "8" Then
            Txt_Minutos.Text = "08"
        ElseIf Txt_Minutos.Text = "9" Then
            Txt_Minutos.Text = "09"
        ElseIf Txt_Minutos.Text = "0" Then
            Txt_Minutos.Text = "00"
        End If

        ' Seconds reset to 59 only when a level id was read.
        If txt_niv_id.Text <> "" Then
            txt_Segundos.Text = "59" ' coloca texto nos segundos  
        End If


        ' Whatever the value of Play, the seconds become 59 when an id is present. The seconds of
        ' the countdown to the next break are reset to "00".
        If Nivel_pass_1 = 1 Then
            If Play = 1 Then
                If txt_niv_id.Text <> "" Then
                    txt_Segundos.Text = "59" ' coloca texto nos segundos 
                End If
            Else
                If txt_niv_id.Text <> "" Then
                    txt_Segundos.Text = "59" ' coloca texto nos segundos 
                End If
            End If
            Txt_segundo_prox_break.Text = "00"
        End If

        ' The current small blind is assigned before the next row is read. On the last row only
        ' the next-level field keeps its old value.
        Try
            Txt_SBlind.Text = Dgv_Niveis.Rows(chrono_frente).Cells(4).Value ' lê no Dgv Small blind e põe no Txt
            Txt_SBlind_prox_nível.Text = Dgv_Niveis.Rows(chrono_frente + 1).Cells(4).Value ' lê no Dgv Small blind e passa no próximo Txt
        Catch ex As Exception

        End Try
        ' The big blind follows the same rule as the small blind: the current value is set first,
        ' and on the last row only the next-level field stays unchanged.
        Try
            Txt_Bblind.Text = Dgv_Niveis.Rows(chrono_frente).Cells(5).Value '  lê no Dgv BIG blind e põe no Txt
            Txt_BBlind_prox_nível.Text = Dgv_Niveis.Rows(chrono_frente + 1).Cells(5).Value ' lê no Dgv BIG blind e passa no próximo Txt
        Catch ex As Exception

        End Try

        ' ############################### Update para atualizar o estado da estrutura ###############################

        Dim es_id_torneio As Integer = 0
        If Rdb_Manual.Checked = True Then

            ' The tournament id is the text after the last "-"; "X-12" gives 12. Without a
            ' hyphen, index 1 throws and the sub exits: nothing is written to the database and the
            ' level does not advance.
            Dim partsTorneio As String() = (Cbo_manual.Text).Split(New [Char]() {"-"c})
            Try
                es_id_torneio = partsTorneio(Math.Max(partsTorneio.Length - 1, 1))
            Catch ex As Exception
                Exit Sub
            End Try
            es_tipo = Nothing
            es_tipo = "M"
        End If
        ' The scheduled tournament combo is parsed in the same way. es_tipo "S" separates these
        ' rows from the "M" rows of manual structures in estrutura.
        If Rdb_torneios.Checked = True Then

            Dim partsTorneio As String() = (Cbo_torneios.Text).Split(New [Char]() {"-"c})
            Try
                es_id_torneio = partsTorneio(Math.Max(partsTorneio.Length - 1, 1))
            Catch ex As Exception
                Exit Sub
            End Try
            es_tipo = Nothing
            es_tipo = "S"
        End If

        ' The parsed tournament id is shared through the uu_id field.
        uu_id = Nothing
        uu_id = es_id_torneio

        Dim command As MySqlCommand
        command = connection.CreateCommand()

        ' The level being entered is written with state 1. A restart later writes 0 to every row
        ' of the tournament.
        Dim esta As Integer = 1

        Dim curr_level As String = Nothing
        Try
            ' es_id is the level id minus one: id "5" gives 4. An empty or non-numeric id cannot
            ' be converted, so the grid index is used instead.
            curr_level = txt_niv_id.Text - 1 ' menos 1 por causa do ID 
        Catch ex As Exception
            curr_level = chrono_frente
        End Try
        ' Closing first means Open starts from a closed connection whatever state it was left in.
        connection.Close()
        connection.Open()
        ' The update runs only when one of the radio buttons has set es_tipo.
        If es_tipo <> Nothing Then
            command.CommandText = Nothing
            command.CommandText = " UPDATE estrutura SET es_estado= @es_estado WHERE es_id=@es_id And es_torneio_id=@es_torneio_id AND es_tipo=@es_tipo"
            command.Parameters.Clear()
            command.Parameters.AddWithValue("@es_estado", esta)
            command.Parameters.AddWithValue("@es_id", curr_level)
            command.Parameters.AddWithValue("@es_torneio_id", es_id_torneio)
            command.Parameters.AddWithValue("@es_tipo", es_tipo)
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                ' A database error is shown to the user, but the clock still advances.
                MsgBox(ex.Message)
            End Try
            connection.Close()
        End If

        ' ############################### Update para atualizar o estado da estrutura ###############################

        If Son_nome = Nothing Then
            ' If no sound was chosen, Alarm.wav in the Sons folder under the application folder is
            ' used.
            Son_nome = Application.StartupPath + "\Sons\Alarm.wav"
        End If

        ' When load1 is 2 the alarm is played. The first level (index 0) never sounds.
        If load1 = 2 Then '  reativado alarme
            Try
                If chrono_frente > 0 Then
                    My.Computer.Audio.Play(Son_nome)
                End If

            Catch ex As Exception

            End Try
            Try
                If chrono_frente > 0 Then
                    My.Computer.Audio.Play(Son_nome)
                End If
            Catch ex As Exception

            End Try
        End If

        Try
            ' The day ends when the row named "Fim do Dia" sits at index RowCount - 2. For
            ' example, with 12 grid rows that is index 10.
            If Dgv_Niveis.Rows(chrono_frente).Cells(1).Value = "Fim do Dia" And chrono_frente = Dgv_Niveis.RowCount - 2 Then

                ' When load1 is 1 the end row is left without stopping anything or asking the
                ' user.
                If load1 = 1 Then
                    Exit Sub
                End If

                ' Both timers are stopped on this form and on Frm_Telao so neither clock keeps
                ' running after the end.
                Timer1.Enabled = False
                Timer2.Enabled = False
                Frm_Telao.Timer1.Enabled = False
                Frm_Telao.Timer2.Enabled = False
                Timer2.Enabled = False
                If es_tipo <> Nothing Then
                    connection.Close()
                    connection.Open()
                    command.CommandText = Nothing
                    command.CommandText = " UPDATE estrutura SET es_estado= @es_estado WHERE es_id=@es_id And es_torneio_id=@es_torneio_id AND es_tipo=@es_tipo"
                    command.Parameters.Clear()
                    command.Parameters.AddWithValue("@es_estado", esta)
                    ' The final row is marked using RowCount - 1 as es_id. For example, 12 rows
                    ' gives 11.
                    command.Parameters.AddWithValue("@es_id", Dgv_Niveis.RowCount - 1)
                    command.Parameters.AddWithValue("@es_torneio_id", es_id_torneio)
                    command.Parameters.AddWithValue("@es_tipo", es_tipo)
                    Try
                        command.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                    connection.Close()
                End If

                ' The display falls back to the id and name of the row before the end row, with
                ' blinds and time set to zero.
                txt_niv_id.Text = Dgv_Niveis.Rows(chrono_frente - 1).Cells(0).Value
                LbL_niv.Text = Dgv_Niveis.Rows(chrono_frente - 1).Cells(1).Value
                txt_Segundos.Text = "00"

                Txt_Bblind.Text = "0"
                Txt_SBlind.Text = "0"
                Txt_Minutos.Text = "00"
                Txt_ante_ac.Text = Nothing
                If Rdb_Manual.Checked = True Then Ler_niveis_torneio_manual()
                If Rdb_torneios.Checked = True Then Ler_niveis_torneio()


                Dim textoS As String
                Dim text1 As String
                Dim response As Short

                textoS = " O torneio: Nº " & es_id_torneio & " já foi encerrado. Deseja reiniciar?"   ' Define message.
                ' The default button is the second one, No, so pressing Enter does not restart.
                text1 = vbYesNo + vbCritical + vbDefaultButton2 ' define botoes

                response = MsgBox(textoS, text1)
                ' On No, the index moves past the end row, only the previous-level button stays
                ' enabled, and the sub exits before Telao_ver runs.
                If response = MsgBoxResult.No Then
                    If Rdb_Manual.Checked = True Then Ler_niveis_torneio_manual()
                    If Rdb_torneios.Checked = True Then Ler_niveis_torneio()

                    If Rdb_Manual.Checked = True Then Cbo_manual.Enabled = True
                    If Rdb_torneios.Checked = True Then Cbo_torneios.Enabled = True
                    chrono_frente = chrono_frente + 1
                    Btn_Ant_nivel.Enabled = True
                    Btn_prox_nivel.Enabled = False
                    Btn_Play.Enabled = False

                    Exit Sub
                Else
                    ' On Yes, Totalizar_torneio runs only for scheduled tournaments whose
                    ' manual-modification box is unchecked.
                    esta = 0

                    If Rdb_torneios.Checked = True Then
                        If Chk_Modificar_manualmente.Checked = False Then
                            Totalizar_torneio()
                        End If
                    End If


                    Dim command2 As MySqlCommand
                    command2 = connection2.CreateCommand()

                    connection2.Close()
                    connection2.Open()
                    command2.CommandText = Nothing
                    ' There is no es_id filter here, so every row of this tournament and type is
                    ' reset to state 0. If this fails, the sub exits with the timers stopped.
                    command2.CommandText = " UPDATE estrutura SET es_estado= @es_estado WHERE  es_torneio_id=@es_torneio_id AND es_tipo=@es_tipo"
                    command2.Parameters.AddWithValue("@es_estado", esta)
                    command2.Parameters.AddWithValue("@es_torneio_id", es_id_torneio)
                    command2.Parameters.AddWithValue("@es_tipo", es_tipo)
                    Try
                        command2.ExecuteNonQuery()
                    Catch ex As Exception
                        connection2.Close()
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                    connection2.Close()


                    If Rdb_Manual.Checked = True Then Ler_niveis_torneio_manual()
                    If Rdb_torneios.Checked = True Then Ler_niveis_torneio()

                    ' The index goes back to 0 and Prox_Pausa runs. The nested call then loads row
                    ' 0, advances the index to 1 and refreshes the display itself.
                    chrono_frente = 0
                    Call Prox_Pausa()
                    Chronometro_dgv()

                    If Rdb_Manual.Checked = True Then Cbo_manual.Enabled = True
                    If Rdb_torneios.Checked = True Then Cbo_torneios.Enabled = True
                    Btn_Ant_nivel.Enabled = False
                    Btn_prox_nivel.Enabled = True
                    Btn_Play.Enabled = True

                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        ' The index advances, so the next call reads the following row.
        chrono_frente = chrono_frente + 1

        ' The levels are reloaded after the state update, using Ler_niveis_torneio_manual or
        ' Ler_niveis_torneio depending on the selected radio button.
        If Rdb_Manual.Checked = True Then
            Dim partsTorneio As String() = (Cbo_manual.Text).Split(New [Char]() {"-"c})
            Ler_niveis_torneio_manual()

        End If

        If Rdb_torneios.Checked = True Then
            Dim partsTorneio As String() = (Cbo_torneios.Text).Split(New [Char]() {"-"c})
            Ler_niveis_torneio()

        End If

        ' Telao_ver must run after the fields are filled because it reads them.
        Telao_ver()
    End Sub
    Private Sub Telao_ver()

        ' A "0" is turned into empty text so zero blinds and antes are hidden. The visibility
        ' checks below depend on this happening first.
        If Txt_ante_ac.Text = "0" Then
            Txt_ante_ac.Text = Nothing
        End If
        If Txt_SBlind.Text = "0" Then
            Txt_SBlind.Text = Nothing
        End If
        If Txt_Bblind.Text = "0" Then
            Txt_Bblind.Text = Nothing
        End If
        If txt_ante_prox.Text = "0" Then
            txt_ante_prox.Text = Nothing
        End If
        If Txt_SBlind_prox_nível.Text = "0" Then
            Txt_SBlind_prox_nível.Text = Nothing
        End If
        If Txt_BBlind_prox_nível.Text = "0" Then
            Txt_BBlind_prox_nível.Text = Nothing
        End If

        ' With no ante, the ante labels and Panel8 are hidden and only the blinds line is used.
        If Txt_ante_ac.Text = Nothing Then ' transfere a info do nivel atual para o telao

            Frm_Telao.Lbl_BlindsAtual.Text = "BLINDS " & Txt_SBlind.Text & " / " & Txt_Bblind.Text
            Frm_Telao.Lbl_Atual_BLINDS.Visible = False
            Frm_Telao.LblAntAtual.Visible = False
            Frm_Telao.Panel8.Visible = False
            Dim ver_empty As String = Frm_Telao.Lbl_BlindsAtual.Text

            ' In VB, And binds tighter than Or. With both blinds empty the text is "BLINDS  / "
            ' (two spaces), so both tests hide the blinds panel.
            If Txt_SBlind.Text = Nothing And Txt_Bblind.Text = Nothing Or Frm_Telao.Lbl_BlindsAtual.Text = "BLINDS  / " Then
                Frm_Telao.Panel6.Visible = False
                Frm_Telao.Lbl_BlindsAtual.Visible = False
            Else

                Frm_Telao.Panel6.Visible = True
                Frm_Telao.Lbl_BlindsAtual.Visible = True
            End If

        End If

        ' With an ante, the ante label and Panel8 are shown. The blinds line is still hidden if
        ' both blinds are empty.
        If Txt_ante_ac.Text <> Nothing Then ' transfere a info do nivel atual para o telao
            Frm_Telao.Lbl_BlindsAtual.Text = "BLINDS " & Txt_SBlind.Text & " / " & Txt_Bblind.Text

            Frm_Telao.LblAntAtual.Text = "ANTE " & Txt_ante_ac.Text
            Frm_Telao.Lbl_Atual_BLINDS.Visible = True
            Frm_Telao.LblAntAtual.Visible = True
            Frm_Telao.Panel8.Visible = True

            If Txt_SBlind.Text = Nothing And Txt_Bblind.Text = Nothing Or Frm_Telao.Lbl_BlindsAtual.Text = "BLINDS  / " Then
                Frm_Telao.Panel6.Visible = False
                Frm_Telao.Lbl_BlindsAtual.Visible = False
            Else
                Frm_Telao.Panel6.Visible = True
                Frm_Telao.Lbl_BlindsAtual.Visible = True
            End If
        End If

        ' Without a next ante, the next-blinds label fills its container. With one, the ante is
        ' added in parentheses, for example "PRÓX. BLINDS 100 / 200 ( 25 ) ".
        If txt_ante_prox.Text = Nothing Then ' transfere a info do próximo nivel para o telao

            Frm_Telao.Lbl_proximo_Blinds.Text = "PRÓX. BLINDS " & Txt_SBlind_prox_nível.Text & " / " & Txt_BBlind_prox_nível.Text
            Frm_Telao.Lbl_proximo_Blinds.Dock = DockStyle.Fill
            If Txt_SBlind_prox_nível.Text = Nothing And Txt_BBlind_prox_nível.Text = Nothing Or Frm_Telao.Lbl_proximo_Blinds.Text = "PRÓX. BLINDS  / " Then
                Frm_Telao.Lbl_proximo_Blinds.Visible = False
            Else
                Frm_Telao.Lbl_proximo_Blinds.Visible = True
            End If
        Else
            Frm_Telao.Lbl_proximo_Blinds.Text = "PRÓX. BLINDS " & Txt_SBlind_prox_nível.Text & " / " & Txt_BBlind_prox_nível.Text & " ( " & txt_ante_prox.Text & " ) " ' transfere a info do próximo nivel para o telao
            ' Because the ante is appended, this label is hidden only when both next blinds are
            ' empty. After this block the clock label is set to minutes and seconds, for example
            ' "19 : 59".
            If Txt_SBlind_prox_nível.Text = Nothing And Txt_BBlind_prox_nível.Text = Nothing Or Frm_Telao.Lbl_proximo_Blinds.Text = "PRÓX. BLINDS  / " Then
                Frm_Telao.Lbl_proximo_Blinds.Visible = False
            Else
                Frm_Telao.Lbl_proximo_Blinds.Visible = True
            End If
        End If

        ' contador para os minutos no label 
        Frm_Telao.Lbl_Tempo_chrono.Text = Txt_Minutos.Text & " : " & txt_Segundos.Text

    End Sub

End Class
