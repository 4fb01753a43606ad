' Loads the configuration form's tournament lists from MySQL and reacts when a system tournament
' is picked. Ler_torneios_ranking finds the open cash register (caixa with status 'A') and binds
' the tournaments held on that register's date to Cbo_torneios. Ler_id_config and Ler_telao_manual
' fill the config-id and manual-tournament lists. Picking a tournament resets the display fields,
' timers and buttons, reloads its levels, takes the id after the last hyphen and calls
' Terminado_SN. That method checks whether the tournament's 'Fim do Dia' level is marked finished
' and offers to restart it. The shared Leendo flag makes the selection handler exit early while
' lists are being reset.
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    Public Sub Ler_torneios_ranking()

        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = connection.CreateCommand()
        Dim reader0 As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        ' The shared connection is closed and reopened before each query, which also closes any
        ' reader an earlier call left open on it.
        connection.Close()
        connection.Open()

        cmd.CommandText = "SELECT * FROM caixa where cx_status = 'A'"

        Try
            reader0 = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        ' Only the first open register is used. With no row, caixa_id keeps whatever value it
        ' already had, so the zero check below returns only if it was still 0.
        If (reader0.Read()) Then

            caixa_id = CInt(reader0("cx_id"))
        End If

        connection.Close()
        connection.Open()

        If caixa_id = 0 Then
            Return
        End If

        ' Matches tournaments whose date, formatted as yyyy-mm-dd, equals the register date. Each
        ' is labelled "name - id", e.g. "Torneio - 42", which the selection handler later splits
        ' to get 42.
        Dim select_command_text As String = "SELECT cx_data, concat(tr_nome,' - ',tr_id) as nome FROM caixa,torneio where cX_id=" & caixa_id & " and DATE_FORMAT(tr_data,'%Y-%m-%d')=cx_data"

        cmd.CommandType = CommandType.Text
        cmd.CommandText = select_command_text
        Dim data_table As New DataTable

        Try
            data_table.Load(cmd.ExecuteReader())
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        With Cbo_torneios
            .DisplayMember = "nome"
            .DataSource = data_table.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.ListItems

            ' Clearing the text can raise SelectedIndexChanged. With Leendo True the handler exits
            ' at once, so nothing is loaded until the user picks an entry.
            Leendo = True
            .Text = Nothing
        End With

        cmd.Dispose()
        cmd = Nothing

        connection.Close()
        connection.Open()

        Leendo = False

    End Sub


    Public Sub Ler_id_config()

        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = connection.CreateCommand()

        connection.Close()
        connection.Open()

        ' Ids are listed newest first (descending tc_id).
        Dim select_command_text As String = "Select tc_id from telao_conf order by tc_id desc"

        connection.Close()
        connection.Open()

        Dim conts As Integer = 0
        Dim conta As Integer = 0

        cmd.CommandType = CommandType.Text
        cmd.CommandText = select_command_text
        Dim data_table As New DataTable

        Try
            data_table.Load(cmd.ExecuteReader())
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        With Cbo_id_config
            .DisplayMember = "tc_id"
            .DataSource = data_table.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.ListItems
            .Text = Nothing
        End With
        ' A config id of 0 is shown as an empty box instead.
        If Cbo_id_config.Text = "0" Then
            Cbo_id_config.Text = Nothing
        End If
        cmd.Dispose()
        cmd = Nothing
    End Sub

    Public Sub Ler_telao_manual()

        Cbo_manual.Items.Clear()
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = connection.CreateCommand()
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Dim aux, aux2, aux3 As String

        Try

            connection.Close()
            connection.Open()

            Dim select_command_text As String = "SELECT tm_tr_nome,tm_tr_data,tm_tr_id from telao_tr_manual order by tm_tr_data desc"

            cmd = New MySql.Data.MySqlClient.MySqlCommand(select_command_text, connection)
            reader = cmd.ExecuteReader()

            While reader.Read()
                aux = reader("tm_tr_nome")
                aux2 = reader("tm_tr_data")
                aux3 = reader("tm_tr_id")

                ' Builds "name (date) -id". The text after the last hyphen is the id that
                ' Terminado_SN parses, so hyphens inside the name do no harm.
                Dim all = aux & " (" & aux2 & ") -" & aux3

                Cbo_manual.Items.Add(all)
            End While

            connection.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Cbo_manual.Text = Nothing
        Cbo_manual.Text = Nothing
        ' The list is loaded, so the user's first pick loads its levels, as the system list's
        ' binding leaves it for Cbo_torneios.
        pri_torneio = 1

        ' altera records whether a manual tournament is currently shown.
        If Cbo_manual.Text <> "" Then
            altera = 1
        Else
            altera = 0
        End If

        Txt_Entradas.Text = "0 - 0"
        Chk_Modificar_manualmente.Checked = False

    End Sub

    ''' <summary>
    ''' Resets the screen for the newly picked system tournament, reloads its totals and levels,
    ''' then runs the finished-tournament check.
    ''' </summary>
    Public Sub Cbo_torneios_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cbo_torneios.SelectedIndexChanged

        ' Set while lists are being loaded or reset, so this handler skips events raised by those
        ' steps.
        If Leendo = True Then
            Exit Sub
        End If

        MemoryManagement.FlushMemory()


        ' An empty selection clears the big-screen title and the form through Limpa instead of
        ' loading anything.
        If Cbo_torneios.Text = Nothing Then
            Frm_Telao.Lbl_Nome_Torneios.Text = Cbo_torneios.Text
            Limpa()
            Exit Sub
        End If

        ' While salva_em_pausa is 1, a new pick changes nothing.
        If salva_em_pausa = 1 Then
            Exit Sub
        End If

        ' Held True for the whole reload so the field resets below cannot re-enter this handler;
        ' it is cleared at the end.
        Leendo = True
        es_tipo = "S"
        altera = 1

        Txt_ante_ac.Text = Nothing
        txt_ante_prox.Text = Nothing
        Txt_Entradas.Text = "0 - 0"
        Txt_Minutos.Text = "00"
        Txt_Tempo_proximo_pausa.Text = "00:00:00"
        txt_Segundos.Text = "00"
        Txt_SBlind.Text = "0"
        Txt_Bblind.Text = "0"
        Txt_SBlind_prox_nível.Text = "0"
        Txt_BBlind_prox_nível.Text = "0"
        Txt_rebuy.Text = "0"
        Txt_AddOn.Text = "0"
        Txt_media.Text = "0"
        Txt_jog_eliminado.Text = "0"
        txt_tot_fichas.Text = "0"
        Txt_tot_premio.Text = "0,00"
        ProgressBar1.Value = "0"

        Timer1.Stop()
        Timer2.Stop()
        Timer3.Stop()
        Lbl_Anim_pausa2.Visible = False
        Lbl_Anim_pausa.Visible = False
        Frm_Telao.Lbl_Anim_pausa2.Visible = False

        Cbo_manual.DropDownStyle = ComboBoxStyle.DropDownList
        txt_niv_id.Text = "0"
        LbL_niv.Text = "Nível"

        Btn_pausa.Enabled = False
        Btn_Play.Enabled = False
        Btn_Ant_nivel.Enabled = False
        Btn_prox_nivel.Enabled = False

        Dgv_Niveis.Rows.Clear()

        ' Totals, levels and options are loaded before the id is parsed and the chronometer is
        ' rebuilt from the grid.
        Totalizar_torneio()
        Ler_niveis_torneio()
        Ler_opcoes_enabilitade()

        If Cbo_torneios.Text = Nothing Then
            Frm_Telao.Lbl_Nome_Torneios.Text = Cbo_torneios.Text
            Limpa()
            Exit Sub
        End If

        Dim items As String() = Cbo_torneios.Text.Split(New Char() {"-"c}) 'Extrai ID do torneio, para fazer o select na base de dados

        ' "Torneio - 42".Split("-") ends with " 42", which converts to 42.
        torneio_caixa_A = items(Math.Max(items.Length - 1, 1))
        ' Restarts the chronometer position at 0 before Chronometro_dgv rebuilds it.
        chrono_frente = 0
        Chronometro_dgv()

        ' A nonzero es skips the finished check for this one pick and is reset, so the next pick
        ' checks again.
        If es = 0 Then
            Terminado_SN()
        Else
            es = 0
        End If

        If Cbo_torneios.Text <> "" Then
            Dgv_Niveis.Enabled = True
        End If

        Dgv_Niveis.Rows(0).Cells(0).ReadOnly = True

        ' When atualizar is 2, the tournament id is looked up in ultimo_uso. If it is found, the
        ' structure form is reloaded. atualizar is reset to 0, so this runs once per request.
        If atualizar = 2 Then

            Dim cmd As MySql.Data.MySqlClient.MySqlCommand = connection.CreateCommand()
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            connection.Close()
            connection.Open()

            cmd.CommandText = Nothing
            cmd.CommandText = " SELECT uu_id From ultimo_uso WHERE uu_id=@uu_id"
            cmd.Parameters.AddWithValue("@uu_id", items(Math.Max(items.Length - 1, 1)))

            Dim esta As Integer = 0

            Try
                reader = cmd.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Return
            End Try

            If reader.Read() Then
                If IsDBNull(reader("uu_id")) = False Then
                    esta = reader("uu_id")
                End If
            End If
            atualizar = 0

            ' esta stays 0 when no row was found. The Integer is compared with the split text, so
            ' " 42" matches 42.
            If esta = items(Math.Max(items.Length - 1, 1)) Then
                Frm_Estructura_Load(sender, e)
            End If

            connection.Close()

        End If

        Chk_Modificar_manualmente.Checked = False

        Leendo = False

    End Sub

    ''' <summary>
    ''' Gets the tournament id from the manual or system list, depending on which radio button is
    ''' checked. It sets es_tipo to "M" or "S" to match, then reads the 'Fim do Dia' state for that
    ''' id and type.
    ''' </summary>
    Public Sub Terminado_SN()

        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = connection.CreateCommand()
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Dim TR_ID As Integer = 0
        Dim Estado As Integer

        If Rdb_Manual.Checked = True Then

            Dim items_torneio As String() = Cbo_manual.Text.Split(New Char() {"-"c}) 'Extrai ID do torneio, para fazer o select na base de dados

            Try
                ' Text with no hyphen splits into one element, so index 1 is out of range. The
                ' catch then returns without checking anything.
                TR_ID = items_torneio(Math.Max(items_torneio.Length - 1, 1))
            Catch ex As Exception
                Return
            End Try

            es_tipo = Nothing
            es_tipo = "M"

        End If

        If Rdb_torneios.Checked = True Then

            Dim items_torneio As String() = Cbo_torneios.Text.Split(New Char() {"-"c}) 'Extrai ID do torneio, para fazer o select na base de dados

            Try
                TR_ID = items_torneio(Math.Max(items_torneio.Length - 1, 1))
            Catch ex As Exception
                Return
            End Try
            es_tipo = Nothing
            es_tipo = "S"

        End If

        Estado = 0
        uu_id = 0
        ' Records the tournament being checked in the shared uu_id.
        uu_id = TR_ID
        connection.Close()
        connection.Open()
        cmd.CommandText = Nothing
        cmd.CommandText = " SELECT max(es_estado) as Estado From estrutura Where es_torneio_id =" & TR_ID & " And es_nivel='Fim do Dia' AND es_tipo='" & es_tipo & "'"

        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        ' No row or a NULL maximum leaves Estado at 0, which means not finished, and nothing
        ' further happens.
        If reader.Read() Then
            If IsDBNull(reader("Estado")) = False Then
                Estado = reader("Estado")
            End If
        End If

        connection.Close()

        If Estado = 1 Then

            Dim val As String = " O torneio: Nº " & TR_ID & " já foi encerrado. Deseja reiniciar?"
            ' The combined Yes/No, critical and second-button-default flags are kept as a String
            ' and turned back into a number with CInt for MsgBox.
            Dim aux As String = MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2
            Dim resposta As Int16

            resposta = MsgBox(val, CInt(aux), Nothing)

            ' Declining leaves the tournament finished. The level shown is taken from the grid's
            ' second-to-last row (index 8 when RowCount is 10), the counters are cleared, and Play
            ' stays disabled.
            If resposta = vbNo Then
                txt_niv_id.Text = Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(0).Value
                LbL_niv.Text = Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(1).Value

                txt_Segundos.Text = "00"
                Txt_Bblind.Text = "0"
                Txt_SBlind.Text = "0"
                Txt_Minutos.Text = "00"
                Txt_Tempo_proximo_pausa.Text = "00:00:00"
                Txt_ante_ac.Text = Nothing
                Limpa_variable()
                conta_pausa = 0
                pb = 0
                id_prox = 0
                Txt_SBlind_prox_nível.Text = "0"
                Txt_BBlind_prox_nível.Text = "0"
                Btn_Ant_nivel.Enabled = False
                Btn_prox_nivel.Enabled = False
                Btn_Play.Enabled = False

            Else

                ' Accepting sets es_estado to 0 on every structure row of this tournament and
                ' type. It then reloads the levels from the matching source and rebuilds the pause
                ' and chronometer data from the first level.
                Dim qr = 0

                If Rdb_torneios.Checked = True Then
                    Totalizar_torneio()
                End If

                connection.Close()
                connection.Open()

                cmd.CommandText = Nothing
                cmd.CommandText = " UPDATE estrutura SET es_estado= " & qr & " WHERE  es_torneio_id=" & TR_ID & " AND es_tipo='" & es_tipo & "'"

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return
                End Try

                connection.Close()

                If Rdb_Manual.Checked = True Then
                    Ler_niveis_torneio_manual()
                End If

                If Rdb_torneios.Checked = True Then
                    Ler_niveis_torneio()
                End If

                chrono_frente = 0
                Prox_Pausa()
                Chronometro_dgv()

                If Rdb_Manual.Checked = True Then
                    Cbo_manual.Enabled = True
                End If

                If Rdb_torneios.Checked = True Then
                    Cbo_torneios.Enabled = True
                End If

                Btn_Ant_nivel.Enabled = False
                ' After a restart the user can start play or move forward, but cannot go back from
                ' the first level.
                Btn_prox_nivel.Enabled = True
                Btn_Play.Enabled = True

            End If

        ElseIf Estado = 0 Then

        End If

    End Sub

End Class
