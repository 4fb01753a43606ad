' Saves manual tournaments to MySQL, resets the panel and the Frm_Telao display to default values,
' and stores the display toggles for each tournament. Gravar_manual reads the tournament id from
' the end of Cbo_manual's text. It updates that row, or it inserts a new row when no id can be
' parsed and then reads the row back to rebuild the combo text. The checkbox handlers show or hide
' labels on Frm_Telao and call EspacOpcao. They then write a flag into opcoes_enabilitade, keyed
' by tournament id and by type "S" or "M". All database work uses the shared
' MetodoConexao.connection. It is closed and reopened before each new command, which also ends any
' reader still open on it.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the current manual tournament's counters. It uses the shared flag altera and the
    ''' fields torneio_id, datanasc and Torneio_nome, which this method both reads and overwrites.
    ''' </summary>
    Public Sub Gravar_manual()

        ' In VB, comparing a string with Nothing is also true when the string is empty. So an
        ' empty combo saves nothing, and blank numeric boxes get "0" so the CInt calls below don't
        ' throw on them.
        If Cbo_manual.Text = Nothing Then
            Exit Sub
        End If
        If Txt_jog_eliminado.Text = Nothing Then
            Txt_jog_eliminado.Text = "0"
        End If
        If Txt_jog_eliminado.Text = Nothing Then
            Txt_jog_eliminado.Text = "0"
        End If
        If txt_tot_fichas.Text = Nothing Then
            txt_tot_fichas.Text = "0"
        End If
        If txt_tot_fichas.Text = Nothing Then
            txt_tot_fichas.Text = "0"
        End If
        If Txt_rebuy.Text = Nothing Then
            Txt_rebuy.Text = "0"
        End If
        If Txt_AddOn.Text = Nothing Then
            Txt_AddOn.Text = "0"
        End If
        If Txt_AddOn.Text = Nothing Then
            Txt_AddOn.Text = "0"
        End If
        If Txt_tot_premio.Text = Nothing Then
            Txt_tot_premio.Text = "0.00"
        End If

        Dim comando As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        ' When duplicating, the picker is first set to the current time, so the copy is stored
        ' with today's date rather than the source date.
        If Duplicacao = 1 Then
            DateTimePicker1.Value = Now
        End If
        datanasc = DateTimePicker1.Value
        If datanasc = Nothing Then
            datanasc = "01/01/0101"
        End If
        ' The date is split into two-digit day, two-digit month and four-digit year strings. Day
        ' d, month m and year y give "dd/MM/yyyy" in Torneio_data and "yyyy/MM/dd" in the @data
        ' parameter.
        datanasc_dia = Format(Convert.ToDateTime(datanasc), "dd")
        If datanasc_dia = "  " Then
            datanasc = "01/01/0101"
            datanasc_dia = Format(Convert.ToDateTime(datanasc), "dd")
        End If
        datanasc_mes = Format(Convert.ToDateTime(datanasc), "MM")
        datanasc_ano = Format(Convert.ToDateTime(datanasc), "yyyy")

        Dim Torneio_data As String = datanasc_dia & "/" & datanasc_mes & "/" & datanasc_dia
        Torneio_data = datanasc_dia & "/" & datanasc_mes & "/" & datanasc_ano
        Dim torneio_nome_sql As String = Nothing
        Try
            ' The combo text is expected as "name (date) -id", the form built further down. For
            ' "Final (date) -12", the last token is "12" and the name is the text before "(", with
            ' the trailing space trimmed later.
            Dim strTokens() As String = Cbo_manual.Text.Split("-")
            ' With no "-" in the text, LastIndexOf returns -1 and Substring throws. For a plain
            ' typed name such as "Torneio A", control therefore jumps to the catch.
            torneio_nome_sql = Split(Cbo_manual.Text.Substring(0, Cbo_manual.Text.LastIndexOf("-")), "(")(0)
            torneio_id = strTokens(Math.Max(strTokens.Length - 1, 1))

        Catch ex As Exception
            ' A failed parse forces the insert path. When parsing succeeds, altera keeps whatever
            ' value it already had, so the caller decides between update and insert.
            altera = 0
        End Try
        If altera = 1 Then
            comando.CommandText = Nothing
            ' tm_tr_qfichas and tm_tr_premio are placed in the SQL text as CInt values rather than
            ' parameters. A box that can't be converted throws here, outside any Try. tm_tr_qjog
            ' takes the raw Txt_Entradas text.
            comando.CommandText = "update telao_tr_manual set tm_tr_data = @data, tm_tr_nome = @nome, tm_tr_qjog = @qjog, tm_tr_qrebuy = @qrebuy, tm_tr_qaddon = @qaddon, tm_tr_qfichas = " & CInt(txt_tot_fichas.Text) & ", tm_tr_jogadores= @jogadores, tm_tr_premio = " & CInt(Txt_tot_premio.Text) & "  where tm_tr_id =" & torneio_id & ";"
            comando.Parameters.AddWithValue("@data", datanasc_ano & "/" & datanasc_mes & "/" & datanasc_dia)
            comando.Parameters.AddWithValue("@nome", Trim(torneio_nome_sql))
            comando.Parameters.AddWithValue("@qjog", Txt_Entradas.Text)
            comando.Parameters.AddWithValue("@qrebuy", Txt_rebuy.Text)
            comando.Parameters.AddWithValue("@qaddon", Txt_AddOn.Text)
            comando.Parameters.AddWithValue("@jogadores", Txt_jog_eliminado.Text)
            Try


                ' ExecuteReader runs the UPDATE. The reader stays open until the connection is
                ' closed at the end of the method.
                reader = comando.ExecuteReader()


            Catch ex As Exception


                MsgBox(ex.Message)

            End Try
        Else
            ' A new row always gets '0' for tm_tr_qjog, and its name is the full combo text as
            ' typed, not the trimmed part before "(".
            comando.CommandText = "INSERT INTO telao_tr_manual (tm_tr_data, tm_tr_nome, tm_tr_qjog, tm_tr_qrebuy, tm_tr_qaddon, tm_tr_qfichas, tm_tr_jogadores, tm_tr_premio) VALUES " & " (@data, @nome, '0',@qrebuy,@qaddon,'" & CInt(txt_tot_fichas.Text) & "',@jogadores,'" & CInt(Txt_tot_premio.Text) & "')" & ";"
            comando.Parameters.AddWithValue("@data", datanasc_ano & "/" & datanasc_mes & "/" & datanasc_dia)
            comando.Parameters.AddWithValue("@nome", Cbo_manual.Text)
            comando.Parameters.AddWithValue("@qrebuy", Txt_rebuy.Text)
            comando.Parameters.AddWithValue("@qaddon", Txt_AddOn.Text)
            comando.Parameters.AddWithValue("@jogadores", Txt_jog_eliminado.Text)
            Try


                reader = comando.ExecuteReader()


            Catch ex As Exception


                MsgBox(ex.Message)
                Exit Sub
            End Try
            ' The reopen drops the INSERT's reader so the SELECT can run. The parameters are
            ' cleared because @nome would otherwise be added twice.
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            comando.Parameters.Clear()
            ' Among rows with this name, the highest id comes first, so reader.Read picks the row
            ' with the largest tm_tr_id.
            comando.CommandText = "SELECT * FROM telao_tr_manual where tm_tr_nome = @nome order by tm_tr_id desc;"
            comando.Parameters.AddWithValue("@nome", Cbo_manual.Text)
            Try

                reader = comando.ExecuteReader()


            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try


            If reader.Read Then

                If Not IsDBNull(reader("tm_tr_id")) = True Then

                    torneio_id = CStr(reader("tm_tr_id"))
                    Torneio_data = CStr(reader("tm_tr_data"))
                    Dim nome_lido As String = CStr(reader("tm_tr_nome"))
                    ' The combo text is rebuilt in the "name (date) -id" form that the parse at
                    ' the top reads back. For name N, stored date D and id 7 it becomes "N (D)
                    ' -7", and the date is the database's own text.
                    Torneio_nome = nome_lido & " (" & Torneio_data & ") -" & torneio_id
                    Cbo_manual.Text = Torneio_nome

                End If
            End If
        End If
        ' The connection is closed on every path that reaches here, both update and insert. This
        ' also releases the reader left by either branch.
        MetodoConexao.connection.Close()

    End Sub

    ''' <summary>
    ''' Locks the selection, playback and manual-editing controls. Dgv_Niveis is left unchanged
    ''' here, though S_Enabled turns it on.
    ''' </summary>
    Public Sub S_Denabled()

        Cbo_torneios.Enabled = False
        Cbo_manual.Enabled = False
        Btn_Play.Enabled = False
        Btn_guardar.Enabled = False
        Btn_Ant_nivel.Enabled = False
        Btn_prox_nivel.Enabled = False
        Btn_delete_manual.Enabled = False
        Btn_novo_manual.Enabled = False
        Btn_Duplicar.Enabled = False

    End Sub

    Public Sub S_Enabled()

        Cbo_torneios.Enabled = True
        Cbo_manual.Enabled = True
        Dgv_Niveis.Enabled = True

        Btn_Play.Enabled = True
        Btn_guardar.Enabled = True

        Btn_Ant_nivel.Enabled = True
        Btn_prox_nivel.Enabled = True

        ' The manual-only buttons (new, delete, duplicate) are enabled only when tournament mode
        ' is not selected.
        If Rdb_torneios.Checked = True Then
            Btn_novo_manual.Enabled = False
            Btn_delete_manual.Enabled = False
            Btn_Duplicar.Enabled = False
        Else
            Btn_novo_manual.Enabled = True
            Btn_delete_manual.Enabled = True
            Btn_Duplicar.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Returns the form and the Frm_Telao progress bar to an idle state. All three timers stop, the
    ''' level grid is emptied and made read-only, and the playback buttons are disabled until a
    ''' tournament is loaded again.
    ''' </summary>
    Public Sub Limpa()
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
        ' Both progress bars are zeroed before Frm_Telao.CorProgres is called at the end, so it
        ' runs on the reset value.
        ProgressBar1.Value = "0"
        Frm_Telao.ProgressBar1.Value = "0"
        Timer1.Stop()
        Timer2.Stop()
        Timer3.Stop()
        Lbl_Anim_pausa2.Visible = False
        Lbl_Anim_pausa.Visible = False
        Frm_Telao.Lbl_Anim_pausa2.Visible = False
        txt_niv_id.Text = "0"
        LbL_niv.Text = "Nível"
        Cbo_torneios.Text = Nothing
        Cbo_manual.Text = Nothing
        Btn_pausa.Enabled = False
        Btn_Play.Enabled = False
        Btn_guardar.Enabled = False
        Btn_Up.Enabled = False
        Btn_down.Enabled = False

        Btn_Ant_nivel.Enabled = False
        Btn_prox_nivel.Enabled = False
        Dgv_Niveis.Rows.Clear()
        Dgv_Niveis.ReadOnly = True
        ' The prize box is reset with a comma decimal, while Gravar_manual fills a blank prize box
        ' with "0.00".
        Txt_tot_premio.Text = "0,00"

        Frm_Telao.CorProgres()

    End Sub

    ''' <summary>
    ''' Font errors are swallowed by the empty catch. ComponentesSize and Limpa_cor_texo still run
    ''' afterwards, so the layout and colour reset happen even if a font assignment fails.
    ''' </summary>
    Public Sub Limpa_fonte_texo()
        Try

            Frm_Telao.Lbl_Nivel.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_id_nivel.Font = New Font("Arial Narrow", 30, FontStyle.Bold)

            Frm_Telao.Lbl_encabe_entradas.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_Entradas.Font = New Font("Arial Narrow", 30, FontStyle.Bold)

            Frm_Telao.Lbl_encabe_jogadores.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.lbl_jog_activo.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_encabe_rebuy.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_Rebuy.Font = New Font("Bold", 27)
            Frm_Telao.Lbl_encabe_AddOn.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_Addon.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_Encabe_totalfichas.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_tot_fichas.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_Encabe_Media.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_media.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_Encabe_Premio.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.lbl_Premio.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            ' The prize label also gets a fixed size, not just a font, so ComponentesSize starts
            ' from known dimensions.
            Frm_Telao.lbl_Premio.Size = New Size(210, 37)
            Frm_Telao.Lbl_Nome_Torneios.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_Tempo_chrono.Font = New Font("Arial Narrow", 155, FontStyle.Bold)
            Frm_Telao.Lbl_BlindsAtual.Font = New Font("Arial Narrow", 55, FontStyle.Bold)
            Frm_Telao.LblAntAtual.Font = New Font("Arial Narrow", 30, FontStyle.Bold)
            Frm_Telao.Lbl_proximo_Blinds.Font = New Font("Arial Narrow", 24, FontStyle.Bold)


        Catch ex As Exception

        End Try
        Frm_Telao.ComponentesSize()
        Limpa_cor_texo()

    End Sub

    ''' <summary>
    ''' Every display label goes back to white except Lbl_proximo_Blinds, which is set to Moccasin.
    ''' </summary>
    Public Sub Limpa_cor_texo()

        Frm_Telao.Lbl_Nivel.ForeColor = Color.White
        Frm_Telao.Lbl_id_nivel.ForeColor = Color.White

        Frm_Telao.Lbl_encabe_entradas.ForeColor = Color.White
        Frm_Telao.Lbl_Entradas.ForeColor = Color.White

        Frm_Telao.Lbl_encabe_jogadores.ForeColor = Color.White
        Frm_Telao.lbl_jog_activo.ForeColor = Color.White
        Frm_Telao.Lbl_encabe_rebuy.ForeColor = Color.White
        Frm_Telao.Lbl_Rebuy.ForeColor = Color.White
        Frm_Telao.Lbl_encabe_AddOn.ForeColor = Color.White
        Frm_Telao.Lbl_Addon.ForeColor = Color.White
        Frm_Telao.Lbl_Encabe_Media.ForeColor = Color.White
        Frm_Telao.Lbl_media.ForeColor = Color.White
        Frm_Telao.Lbl_Tempo_chrono.ForeColor = Color.White
        Frm_Telao.Lbl_BlindsAtual.ForeColor = Color.White
        Frm_Telao.Lbl_Atual_BLINDS.ForeColor = Color.White
        Frm_Telao.LblAntAtual.ForeColor = Color.White
        Frm_Telao.Lbl_proximo_Blinds.ForeColor = Color.Moccasin
        Frm_Telao.Lbl_Encabe_totalfichas.ForeColor = Color.White
        Frm_Telao.Lbl_tot_fichas.ForeColor = Color.White
        Frm_Telao.Lbl_Encabe_Premio.ForeColor = Color.White
        Frm_Telao.lbl_Premio.ForeColor = Color.White
        Frm_Telao.Lbl_Nome_Torneios.ForeColor = Color.White

    End Sub

    Public Sub Limpa_variable()
        e = Nothing
        b = Nothing
        r = Nothing
        i = Nothing
    End Sub

    Private Sub Chk_Data_e_Hora_telao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Data_e_Hora_telao.CheckedChanged

        ' Only the branch that shows the label is wrapped in a Try. The hide branch runs without
        ' one.
        If Chk_Data_e_Hora_telao.Checked = True Then
            Try
                Frm_Telao.Lbl_now.Visible = True
            Catch ex As Exception

            End Try

        Else
            Frm_Telao.Lbl_now.Visible = False
        End If

    End Sub

    Private Sub Btn_cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cbo_id_config.Enabled = True

        Btn_Deletar_config.Visible = True
    End Sub

    Private Sub Chk_entrada_telao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_entrada_telao.CheckedChanged
        ' ope_entrada_s_n is the 1/0 flag stored for this tournament. EspacOpcao runs after the
        ' visibility change, before anything is saved.
        ope_entrada_s_n = 0
        If Chk_entrada_telao.Checked = True Then
            Frm_Telao.Lbl_encabe_entradas.Visible = True
            Frm_Telao.Lbl_Entradas.Visible = True
            ope_entrada_s_n = 1
        Else
            Frm_Telao.Lbl_encabe_entradas.Visible = False
            Frm_Telao.Lbl_Entradas.Visible = False
            ope_entrada_s_n = 0
        End If
        EspacOpcao()

        Dim comando As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        Dim Id As Integer = 0
        ' Type "S" rows belong to Cbo_torneios and type "M" rows to manual tournaments. The id is
        ' the text after the last "-".
        If Rdb_torneios.Checked = True Then


            If Cbo_torneios.Text = Nothing Then
                Exit Sub
            End If
            Dim strtokenx() As String = Cbo_torneios.Text.Split("-")
            ' In tournament mode the last token is converted to Integer implicitly, so non-numeric
            ' text throws here. In manual mode TryParse leaves Id at 0 instead.
            Id = strtokenx(Math.Max(strtokenx.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "S"


        ElseIf Rdb_Manual.Checked = True Then


            If Cbo_manual.Text = Nothing Then
                Exit Sub
            End If
            Dim strtokenx() As String = Cbo_manual.Text.Split("-")
            If strtokenx.Length > 1 Then Integer.TryParse(strtokenx(strtokenx.Length - 1), Id)
            es_tipo = Nothing
            es_tipo = "M"

        End If
        Dim ver As Integer = 0
        ' Comparing an Integer with Nothing tests for 0, so an unparsed or missing id skips the
        ' database step entirely.
        If Id = Nothing Then

        Else
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()

            comando.CommandText = Nothing
            comando.CommandText = "SELECT * FROM opcoes_enabilitade WHERE ope_torneio_id=" & Id & " AND ope_tipo='" & es_tipo & "' "


            Try

                reader = comando.ExecuteReader()

            Catch ex As Exception

                MsgBox(ex.Message)
                Exit Sub

            End Try

            ' ver takes the stored id when a row exists. For Id 12 with an existing row, ver is 12
            ' and the UPDATE is chosen. With no row, ver stays 0 and the INSERT is chosen.
            If reader.Read Then
                If Not IsDBNull("ope_torneio_id") Then
                    Try
                        ver = CInt(reader("ope_torneio_id"))
                    Catch ex As Exception
                        ver = 0
                    End Try
                End If
            End If
            ' The reopen releases the SELECT's reader so the write command can run on the same
            ' connection.
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            If ver = Id Then
                comando.CommandText = Nothing
                comando.CommandText = "UPDATE opcoes_enabilitade SET ope_entrada_s_n=" & ope_entrada_s_n & " WHERE ope_torneio_id=" & Id & " AND ope_tipo='" & es_tipo & "'"

            Else

                comando.CommandText = Nothing
                ' The insert writes only this flag with the id and type. Other option columns are
                ' not set by this handler.
                comando.CommandText = "INSERT INTO opcoes_enabilitade (ope_torneio_id, ope_entrada_s_n, ope_tipo) VALUES(" & Id & "," & ope_entrada_s_n & ",'" & es_tipo & "')"

            End If

            Try


                comando.ExecuteNonQuery()

            Catch ex As Exception

                ' A failed write is dropped without a message, and the label visibility already
                ' changed above stays as it is.
                Exit Sub

            End Try
        End If


    End Sub

    ''' <summary>
    ''' Same save pattern as the entries toggle, but for the players flag ope_jog_s_n. Turning it
    ''' off also hides LblDepoisJogadores, which the on branch does not show again.
    ''' </summary>
    Private Sub Chk_jogadores_telao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_jogadores_telao.CheckedChanged
        If Chk_jogadores_telao.Checked = True Then
            Frm_Telao.Lbl_encabe_jogadores.Visible = True
            Frm_Telao.lbl_jog_activo.Visible = True
            ope_jog_s_n = 1
        Else
            Frm_Telao.Lbl_encabe_jogadores.Visible = False
            Frm_Telao.lbl_jog_activo.Visible = False
            Frm_Telao.LblDepoisJogadores.Visible = False
            ope_jog_s_n = 0
        End If
        EspacOpcao()
        Dim comando As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        Dim Id As Integer = 0
        If Rdb_torneios.Checked = True Then


            If Cbo_torneios.Text = Nothing Then
                Exit Sub
            End If
            Dim strtokenx() As String = Cbo_torneios.Text.Split("-")
            Id = strtokenx(Math.Max(strtokenx.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "S"


        ElseIf Rdb_Manual.Checked = True Then


            If Cbo_manual.Text = Nothing Then
                Exit Sub
            End If
            Dim strtokenx() As String = Cbo_manual.Text.Split("-")
            If strtokenx.Length > 1 Then Integer.TryParse(strtokenx(strtokenx.Length - 1), Id)
            es_tipo = Nothing
            es_tipo = "M"

        End If
        Dim ver As Integer = 0
        If Id = Nothing Then

        Else
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()

            comando.CommandText = Nothing
            comando.CommandText = "SELECT * FROM opcoes_enabilitade WHERE ope_torneio_id=" & Id & " AND ope_tipo='" & es_tipo & "' "


            Try

                reader = comando.ExecuteReader()

            Catch ex As Exception

                MsgBox(ex.Message)
                Exit Sub

            End Try

            If reader.Read Then
                If Not IsDBNull("ope_torneio_id") Then
                    Try
                        ver = CInt(reader("ope_torneio_id"))
                    Catch ex As Exception
                        ver = 0
                    End Try
                End If
            End If
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            If ver = Id Then
                comando.CommandText = Nothing
                comando.CommandText = "UPDATE opcoes_enabilitade SET ope_jog_s_n=" & ope_jog_s_n & " WHERE ope_torneio_id =" & Id & " AND ope_tipo='" & es_tipo & "'"
            Else
                comando.CommandText = Nothing
                comando.CommandText = "INSERT INTO opcoes_enabilitade (ope_torneio_id, ope_jog_s_n,ope_tipo) VALUES(" & Id & "," & ope_jog_s_n & ",'" & es_tipo & "')"
            End If
        End If
        ' This call sits outside the Id check. When Id is 0 no CommandText was set in this
        ' handler, so the call throws and the catch exits without closing the connection.
        Try

            comando.ExecuteNonQuery()

        Catch ex As Exception

            Exit Sub

        End Try
        MetodoConexao.connection.Close()
    End Sub

End Class
