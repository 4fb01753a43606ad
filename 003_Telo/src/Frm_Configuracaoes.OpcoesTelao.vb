' Manages the configuration-form options that drive the big-screen form Frm_Telao: check boxes
' that show or hide the rebuy, add-on and total-chips labels, font dialogs for the blinds and
' clock labels, a maximize toggle, and a button that moves the next break one minute later. Each
' check-box handler switches the screen labels, stores a 1/0 flag in a shared variable and calls
' EspacOpcao. It then saves that flag in opcoes_enabilitade under the selected tournament id and a
' type letter, updating the row a SELECT finds or inserting a new one. All database work goes
' through the shared MetodoConexao.connection, which each handler closes and reopens between
' steps. The shared text-box Leave handler and the minute button branch on whether Rdb_Manual or
' Rdb_torneios is checked.
Imports MySql.Data.MySqlClient 'Biblioteca conector da base de dados MySql

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    'variaveis fonte blinds 
    'variaveis fontes tempo 

    Private Sub Chk_rebuy_telao_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_rebuy_telao.CheckedChanged
        ' Shows or hides the rebuy header and value on the screen and sets ope_rebuy_s_n to 1 or 0
        ' to match; that flag is the value written to the database below.
        If Chk_rebuy_telao.Checked = True Then
            Frm_Telao.Lbl_encabe_rebuy.Visible = True
            Frm_Telao.Lbl_Rebuy.Visible = True
            ope_rebuy_s_n = 1
        Else
            Frm_Telao.Lbl_encabe_rebuy.Visible = False
            Frm_Telao.Lbl_Rebuy.Visible = False
            ope_rebuy_s_n = 0
        End If

        ' EspacOpcao runs right after the visibility change and before any database step, so the
        ' screen reflects the box even when the save below exits early.
        EspacOpcao()
        ' -------------------------------------------------------------------
        Dim cmd0 As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim id_torneio As Integer = 0
        ' The tournament id comes from whichever list is active. If neither radio button is
        ' checked, the id stays 0 and the save is skipped.
        If Rdb_torneios.Checked = True Then
            ' An empty selector ends the handler after the screen change, so nothing is stored.
            If Cbo_torneios.Text = Nothing Then Exit Sub
            Dim torneio_free As String = Cbo_torneios.Text
            Dim variavel As String = torneio_free
            Dim arr As String() = variavel.Split("-")
            ' The selector text must end in a "-" followed by the tournament id. For example,
            ' "Torneio-12" gives "12", which is converted to 12.
            id_torneio = arr(Math.Max(arr.Length - 1, 1))
            ' es_tipo is shared with the other handlers: S marks a row for the tournament list and
            ' M a row for the manual list. Together with the id it picks the row in
            ' opcoes_enabilitade.
            es_tipo = Nothing
            es_tipo = "S"
        ElseIf Rdb_Manual.Checked = True Then
            If Cbo_manual.Text = Nothing Then Exit Sub
            Dim torneio_free As String = Cbo_manual.Text
            Dim variavel As String = torneio_free
            Dim arr As String() = variavel.Split("-")
            id_torneio = arr(Math.Max(arr.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "M"
        End If
        ' encontrado receives the id read back from the table, or stays 0 when no row matched.
        Dim encontrado As Integer = 0
        If Not id_torneio = 0 Then
            ' Closing before opening ensures the shared connection is freshly open, whatever state
            ' an earlier handler left it in.
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            cmd0.CommandText = Nothing
            cmd0.Parameters.Clear()
            ' These two parameters stay on cmd0 and are reused by the UPDATE or INSERT below,
            ' which only adds @ope_valor.
            cmd0.Parameters.AddWithValue("@id_torneio", id_torneio)
            cmd0.Parameters.AddWithValue("@es_tipo", es_tipo)
            cmd0.CommandText = "SELECT * FROM opcoes_enabilitade WHERE ope_torneio_id=@id_torneio AND ope_tipo=@es_tipo "
            Try
                reader = cmd0.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            'End SELECT de niveis rodapé se existe 
            If reader.Read() Then
                If Not IsDBNull("ope_torneio_id") Then
                    Try
                        encontrado = reader("ope_torneio_id")
                    Catch ex As Exception
                        encontrado = 0
                    End Try
                End If
            End If
            'End Procura se existe registo bd 
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            cmd0.Parameters.AddWithValue("@ope_valor", ope_rebuy_s_n)
            ' Example: with "Torneio-12" selected and a row for 12 and S present, encontrado is 12
            ' and the flag is updated. With no row, encontrado stays 0 and a new row is inserted
            ' holding only the id, this flag and the type.
            If encontrado = id_torneio Then
                cmd0.CommandText = Nothing
                cmd0.CommandText = "UPDATE opcoes_enabilitade SET ope_rebuy_s_n=@ope_valor WHERE ope_torneio_id =@id_torneio AND ope_tipo=@es_tipo"
            Else
                cmd0.CommandText = Nothing
                cmd0.CommandText = "INSERT INTO opcoes_enabilitade (ope_torneio_id, ope_rebuy_s_n, ope_tipo) VALUES(@id_torneio,@ope_valor,@es_tipo)"
            End If
            Try
                cmd0.ExecuteNonQuery()
            Catch ex As Exception
                ' A failed write shows the error and stops.
                MsgBox(ex.Message)
                Exit Sub
            End Try
            MetodoConexao.connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the rebuy handler, for the add-on header and value and the ope_addon_s_n flag.
    ''' </summary>
    Private Sub Chk_addon_telao_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_addon_telao.CheckedChanged
        If Chk_addon_telao.Checked = True Then
            Frm_Telao.Lbl_encabe_AddOn.Visible = True
            Frm_Telao.Lbl_Addon.Visible = True
            ope_addon_s_n = 1
        Else
            Frm_Telao.Lbl_encabe_AddOn.Visible = False
            Frm_Telao.Lbl_Addon.Visible = False
            ope_addon_s_n = 0
        End If
        EspacOpcao()
        ' -------------------------------------------------------------------------------
        Dim cmd0 As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim id_torneio As Integer = 0
        If Rdb_torneios.Checked = True Then
            If Cbo_torneios.Text = Nothing Then Exit Sub
            Dim torneio_free As String = Cbo_torneios.Text
            Dim variavel As String = torneio_free
            Dim arr As String() = variavel.Split("-")
            id_torneio = arr(Math.Max(arr.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "S"
        ElseIf Rdb_Manual.Checked = True Then
            If Cbo_manual.Text = Nothing Then Exit Sub
            Dim torneio_free As String = Cbo_manual.Text
            Dim variavel As String = torneio_free
            Dim arr As String() = variavel.Split("-")
            id_torneio = arr(Math.Max(arr.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "M"
        End If
        Dim encontrado As Integer = 0
        If Not id_torneio = 0 Then
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            cmd0.CommandText = Nothing
            cmd0.Parameters.Clear()
            cmd0.Parameters.AddWithValue("@id_torneio", id_torneio)
            cmd0.Parameters.AddWithValue("@es_tipo", es_tipo)
            cmd0.CommandText = "SELECT * FROM opcoes_enabilitade WHERE ope_torneio_id=@id_torneio AND ope_tipo=@es_tipo "
            Try
                reader = cmd0.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            'End SELECT de niveis rodapé se existe 
            If reader.Read() Then
                If Not IsDBNull("ope_torneio_id") Then
                    Try
                        encontrado = reader("ope_torneio_id")
                    Catch ex As Exception
                        encontrado = 0
                    End Try
                End If
            End If
            'End Procura se existe registo bd 
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            cmd0.Parameters.AddWithValue("@ope_valor", ope_addon_s_n)
            ' A found row with this id gets an UPDATE of ope_addon_s_n; otherwise a new row is
            ' inserted.
            If encontrado = id_torneio Then
                cmd0.CommandText = Nothing
                cmd0.CommandText = "UPDATE opcoes_enabilitade SET ope_addon_s_n=@ope_valor WHERE ope_torneio_id =@id_torneio AND ope_tipo=@es_tipo"
            Else
                cmd0.CommandText = Nothing
                cmd0.CommandText = "INSERT INTO opcoes_enabilitade (ope_torneio_id, ope_addon_s_n, ope_tipo) VALUES(@id_torneio,@ope_valor, @es_tipo)"
            End If
        End If
        ' The write sits outside the id check. When the id is 0 no SQL text was set here, and a
        ' failure is then caught without a message.
        Try
            cmd0.ExecuteNonQuery()
        Catch ex As Exception
            If Not id_torneio = 0 Then MsgBox(ex.Message)
            Exit Sub
        End Try
        MetodoConexao.connection.Close()
    End Sub


    ''' <summary>
    ''' Left empty; Txt_tot_premio's Leave event is also handled by Txt_Entradas_Leave.
    ''' </summary>
    Private Sub Txt_tot_premio_Leave(sender As Object, e As EventArgs) Handles Txt_tot_premio.Leave
    End Sub

    ''' <summary>
    ''' Shared Leave handler for all the counter text boxes. In manual mode, with Play enabled and
    ''' Save disabled, it sets altera to 1 and enables Btn_guardar. It then hands off to LeaveMaunal
    ''' in manual mode or LeaveSistema in tournament mode.
    ''' </summary>
    Private Sub Txt_Entradas_Leave(sender As Object, e As EventArgs) Handles Txt_Entradas.Leave, Txt_jog_eliminado.Leave, Txt_media.Leave, Txt_rebuy.Leave, Txt_AddOn.Leave, txt_tot_fichas.Leave, Txt_tot_premio.Leave
        If Btn_guardar.Enabled = False And Rdb_Manual.Checked = True And Btn_Play.Enabled = True Then
            altera = 1
            Btn_guardar.Enabled = True
        End If

        If Rdb_Manual.Checked Then
            'End manual chronometro
            LeaveMaunal()
        End If

        If Rdb_torneios.Checked Then
            LeaveSistema()
        End If
    End Sub

    Private Sub Btn_tamanho_texto_Blinds_Click(sender As Object, e As EventArgs) Handles Btn_Fonte4.Click
        ' Gravar guardar
        Btn_gravar_config.Enabled = True

        'font dialog blinds
        My_Font_Blinds.Font = Frm_Telao.Lbl_BlindsAtual.Font
        ' Altera_Fonte is set before the dialog opens, so a cancel also leaves it at 1.
        Altera_Fonte = 1
        ' The dialog starts on the current blinds font. On OK the font name and rounded size go to
        ' the shared tc_Blinds_* variables, and the ante and next-blinds labels are derived from
        ' them. Example: size 40 gives ante 40*0.5+5 = 25 and next blinds 40/2 = 20.
        If (My_Font_Blinds.ShowDialog() = DialogResult.OK) Then
            Frm_Telao.Lbl_BlindsAtual.Font = My_Font_Blinds.Font
            tc_Blinds_Fonte_name = My_Font_Blinds.Font.Name
            tc_Blinds_Fonte_tamhano = CInt(My_Font_Blinds.Font.Size)
            'ajusta tamnhos de fontes
            Frm_Telao.LblAntAtual.Font = New Font(tc_Blinds_Fonte_name, tc_Blinds_Fonte_tamhano * 0.5 + 5)
            Frm_Telao.Lbl_proximo_Blinds.Font = New Font(tc_Blinds_Fonte_name, tc_Blinds_Fonte_tamhano / 2)
        Else
            ' On cancel the screen layout is recomputed through Frm_Telao.ComponentesSize.
            Frm_Telao.ComponentesSize()
        End If
    End Sub


    Private Sub Btn_Fonte_Tempo_Click(sender As Object, e As EventArgs) Handles Btn_Fonte3.Click
        'Gravar guardar
        Btn_gravar_config.Enabled = True
        ' font dialog tempo
        My_Font_Tempo.Font = Frm_Telao.Lbl_Tempo_chrono.Font
        Altera_Fonte = 1
        ' Same pattern for the clock label: OK stores the font name and rounded size in
        ' tc_Tempo_*, and cancel recomputes the screen layout.
        If (My_Font_Tempo.ShowDialog() = DialogResult.OK) Then
            Frm_Telao.Lbl_Tempo_chrono.Font = My_Font_Tempo.Font
            tc_Tempo_Fonte_name = My_Font_Tempo.Font.Name
            tc_Tempo_Fonte_tamhano = CInt(My_Font_Tempo.Font.Size)
        Else
            Frm_Telao.ComponentesSize()
        End If
    End Sub

    Private Sub Btn_maximizar_Click(sender As Object, e As EventArgs) Handles Btn_maximizar.Click
        ' Toggles the screen window between maximized and normal by comparing the state's name.
        ' BringToFront then keeps this form above the screen window in both cases.
        If Frm_Telao.WindowState.ToString = "Maximized" Then
            Frm_Telao.WindowState = FormWindowState.Normal
            Me.BringToFront()
        Else
            Frm_Telao.WindowState = FormWindowState.Maximized
            Me.BringToFront()
        End If
    End Sub

    Private Sub Chk_tot_fichas_telao_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_tot_fichas_telao.CheckedChanged
        ' Shows or hides the three total-chips labels, including LblDespoisTotFichas, and sets
        ' ope_tot_fichas_s_n to 1 or 0 for the save below.
        If Chk_tot_fichas_telao.Checked = True Then
            Frm_Telao.Lbl_Encabe_totalfichas.Visible = True
            Frm_Telao.Lbl_tot_fichas.Visible = True
            Frm_Telao.LblDespoisTotFichas.Visible = True
            ope_tot_fichas_s_n = 1
        Else
            Frm_Telao.Lbl_Encabe_totalfichas.Visible = False
            Frm_Telao.Lbl_tot_fichas.Visible = False
            Frm_Telao.LblDespoisTotFichas.Visible = False
            ope_tot_fichas_s_n = 0

        End If
        EspacOpcao()
        '-----------------------------------------------------------------------------
        'abre conexao 
        Dim cmd0 As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim id_torneio As Integer = 0
        If Rdb_torneios.Checked = True Then
            If Cbo_torneios.Text = Nothing Then Exit Sub
            Dim torneio_free As String = Cbo_torneios.Text
            Dim variavel As String = torneio_free
            Dim arr As String() = variavel.Split("-")
            id_torneio = arr(Math.Max(arr.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "S"
        ElseIf Rdb_Manual.Checked = True Then
            If Cbo_manual.Text = Nothing Then Exit Sub
            Dim torneio_free As String = Cbo_manual.Text
            Dim variavel As String = torneio_free
            Dim arr As String() = variavel.Split("-")
            id_torneio = arr(Math.Max(arr.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "M"
        End If
        Dim encontrado As Integer = 0
        ' Same lookup as the rebuy handler: the SELECT on id and type decides whether the flag is
        ' updated or inserted.
        If Not id_torneio = 0 Then
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            cmd0.CommandText = Nothing
            cmd0.Parameters.Clear()
            cmd0.Parameters.AddWithValue("@id_torneio", id_torneio)
            cmd0.Parameters.AddWithValue("@es_tipo", es_tipo)
            cmd0.CommandText = "SELECT * FROM opcoes_enabilitade WHERE ope_torneio_id=@id_torneio AND ope_tipo=@es_tipo "
            Try
                reader = cmd0.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            'End SELECT de niveis rodapé se existe 
            If reader.Read() Then
                If Not IsDBNull("ope_torneio_id") Then
                    Try
                        encontrado = reader("ope_torneio_id")
                    Catch ex As Exception
                        encontrado = 0
                    End Try
                End If
            End If
            'End Procura se existe registo bd 
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            cmd0.Parameters.AddWithValue("@ope_valor", ope_tot_fichas_s_n)
            ' A found row gets an UPDATE of ope_tot_fichas_s_n; otherwise a row holding the id,
            ' this flag and the type is inserted.
            If encontrado = id_torneio Then
                cmd0.CommandText = Nothing
                cmd0.CommandText = "UPDATE opcoes_enabilitade SET ope_tot_fichas_s_n=@ope_valor WHERE ope_torneio_id =@id_torneio AND ope_tipo=@es_tipo"
            Else
                cmd0.CommandText = Nothing
                cmd0.CommandText = "INSERT INTO opcoes_enabilitade (ope_torneio_id, ope_tot_fichas_s_n,ope_tipo) VALUES(@id_torneio,@ope_valor,@es_tipo)"
            End If
        End If
        ' As in the add-on handler, this runs even when the id is 0, and the error message is
        ' shown only when an id was found.
        Try
            cmd0.ExecuteNonQuery()
        Catch ex As Exception
            If Not id_torneio = 0 Then MsgBox(ex.Message)
            Exit Sub
        End Try
        MetodoConexao.connection.Close()
    End Sub

    Private Sub Txt_Minutos_Click(sender As Object, e As EventArgs)
        ' Sets the shared flag altera_tempo to 1.
        altera_tempo = 1
    End Sub

    Private Sub Btn_Up_Click(sender As Object, e As EventArgs) Handles Btn_Up.Click
        'End Minutos prox pausa. hora
        If Btn_down.Enabled = False Then
            Btn_down.Enabled = True
        End If

        ' 59 is the ceiling for Txt_Minutos: reaching it disables Up instead of adding a minute.
        ' Otherwise the minute is added and Down is enabled once the value is above 0.
        If Txt_Minutos.Text = 59 Then
            Btn_Up.Enabled = False
        Else
            Txt_Minutos.Text += 1
            If Txt_Minutos.Text > 0 Then
                Btn_down.Enabled = True
            End If
            Dim id_torneio = 0
            If Rdb_Manual.Checked = True Then
                Dim torneio_free As String = Cbo_manual.Text
                Dim variavel As String = torneio_free
                Dim arr As String() = variavel.Split("-")
                ' Text without a "-" indexes past the split array, and a non-numeric tail fails
                ' conversion. Either way the handler exits after Txt_Minutos has already been
                ' incremented.
                Try
                    id_torneio = arr(Math.Max(arr.Length - 1, 1))
                Catch ex As Exception
                    Exit Sub
                End Try
                es_tipo = Nothing
                es_tipo = "M"
            ElseIf Rdb_torneios.Checked = True Then
                Dim torneio_free As String = Cbo_torneios.Text
                Dim variavel As String = torneio_free
                Dim arr As String() = variavel.Split("-")
                Try
                    id_torneio = arr(Math.Max(arr.Length - 1, 1))
                Catch ex As Exception
                    Exit Sub
                End Try
                es_tipo = Nothing
                es_tipo = "S"
            End If
            Dim resto_id As Integer = txt_niv_id.Text - 1
            ' Txt_Tempo_proximo_pausa must read h:m:s; each part is converted to an integer.
            Dim arr1 As String() = (Txt_Tempo_proximo_pausa.Text.Split(":"))
            Dim aumento_tempo_segundos As String = Nothing


            Dim hora As Integer = arr1(0)
            Dim minutos As Integer = arr1(1)
            Dim segundos As Integer = arr1(2)
            '--------------+
            Dim valor_progress As Integer = ProgressBar1.Value
            Dim tempo_rondas As Integer = ProgressBar1.Maximum
            '--------------+

            minutos = minutos + 1
            If minutos = 60 Then
                hora = hora + 1
                minutos = 0
            End If
            '----------------------------------------

            If hora = "1" Then
                hora = "01"
            ElseIf hora = "2" Then
                hora = "02"
            ElseIf hora = "3" Then
                hora = "03"
            ElseIf hora = "4" Then
                hora = "04"
            ElseIf hora = "5" Then
                hora = "05"
            ElseIf hora = "6" Then
                hora = "06"
            ElseIf hora = "7" Then
                hora = "07"
            ElseIf hora = "8" Then
                hora = "08"
            ElseIf hora = "9" Then
                hora = "09"
            ElseIf hora = "0" Or hora < 0 Then
                hora = "00"
            End If
            If minutos = "1" Then
                minutos = "01"
            ElseIf minutos = "2" Then
                minutos = "02"
            ElseIf minutos = "3" Then
                minutos = "03"
            ElseIf minutos = "4" Then
                minutos = "04"
            ElseIf minutos = "5" Then
                minutos = "05"
            ElseIf minutos = "6" Then
                minutos = "06"
            ElseIf minutos = "7" Then
                minutos = "07"
            ElseIf minutos = "8" Then
                minutos = "08"
            ElseIf minutos = "9" Then
                minutos = "09"
            ElseIf minutos = "0" Or minutos < "0" Then
                minutos = "00"
            End If
            'end--------------
            aumento_tempo_segundos = Format(hora, "00") & ":" & Format(minutos, "00") & ":" & Format(segundos, "00")
            '-----------------------------------------------------------
            Txt_Tempo_proximo_pausa.Text = aumento_tempo_segundos

            ' The new text is parsed back into the shared span, and m_StopTime moves to now plus
            ' that span. An unparseable text leaves m_StopTime as it was.
            If (TimeSpan.TryParse(Txt_Tempo_proximo_pausa.Text, span)) Then
                'Inicia DataTime
                m_StopTime = DateTime.Now + span
                '-------------------------------------
            End If
            'gravar tempo progress + ou -
            Minitos_segundos_0()
            '--------+
            Timer1.Interval += 60000
            ProgressBar1.Maximum += 60000
            Frm_Telao.ProgressBar1.Maximum += 60000
            ProgressBar1.Value = valor_progress
            '-------------+end
            'Da bug final de torneio bota Up =false
            Try
                ' Disables Up when the minutes plus one equal column 3 of the current level's row
                ' in Dgv_Niveis, the row at txt_niv_id - 1. Any error here, such as a missing row,
                ' is ignored.
                If CInt(Txt_Minutos.Text + 1) = Dgv_Niveis.Rows(txt_niv_id.Text - 1).Cells(3).Value Then
                    Btn_Up.Enabled = False
                End If
            Catch ex As Exception

            End Try
        End If
        'End Minutos prox pausa. hora

    End Sub
End Class
