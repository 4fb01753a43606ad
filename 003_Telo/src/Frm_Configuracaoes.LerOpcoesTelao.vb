' Drives the countdown and the on-screen options of the Frm_Telao form from this settings form.
' Btn_down shortens the running timer. It rewrites the minute and next-pause text boxes, then
' recomputes Timer1's interval and the maximum and value of the progress bars on both this form
' and Frm_Telao. The two checkbox handlers and Ler_opcoes_enabilitade share one pattern: take the
' id after the last "-" in whichever of Cbo_torneios or Cbo_manual its radio button selects, set
' the shared es_tipo to "S" or "M", and query opcoes_enabilitade by that id and type over the
' shared connection. Each handler writes one flag by update or insert. Ler_opcoes_enabilitade
' reads all seven flags into shared variables and applies them to the checkboxes and Frm_Telao's
' labels, and setting those checkboxes can run the handlers. Minutos_e_segundos copies uu_minutos
' and uu_segundos into the time boxes and the Frm_Telao clock label.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

#Region "DESCLARAÇÔES"
#End Region

    ''' <summary>
    ''' Runs one step down on the countdown. Errors raised inside the Try are swallowed, and control
    ''' still reaches CorProgres at the end. The Exit Sub paths skip that final call.
    ''' </summary>
    Private Sub Btn_down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_down.Click
        Try
            ' Btn_Up is re-enabled on every press, before any of the early returns below.
            If Me.Btn_Up.Enabled = False Then
                Me.Btn_Up.Enabled = True
            End If

            Dim Cont_Porbar As Integer 'CONTADOR DA PROGROSS BAR
            ' Bars restart one below their current value, clamped at 0. For example, a value of 0
            ' gives -1 and then 0. Each branch that resets the bars uses this figure as the new
            ' Value on both forms.
            Cont_Porbar = Me.ProgressBar1.Value - 1

            If Cont_Porbar = -1 Then
                Cont_Porbar = 0
            End If
            ' The text is converted to a number, lowered by one and written back unpadded, so "05"
            ' becomes "4". A non-numeric text throws, and the outer Catch swallows the exception.
            Me.Txt_Minutos.Text -= 1
            ' Dropping below zero pins the minutes at "00". When seconds remain, the bars are
            ' stretched over them. Btn_down is then disabled so the count cannot go lower.
            If Me.Txt_Minutos.Text < 0 Then
                Me.Txt_Minutos.Text = "00"
                If Me.txt_Segundos.Text > 0 Then
                    Dim temp_prx_pause As Integer
                    ' The two subtractions cancel, leaving seconds × 1000. For 30 s: 59000 - 30000
                    ' = 29000, then 59000 - 29000 = 30000 ms. The timer gets 2000 ms more than the
                    ' bar's range, so 32000 ms.
                    temp_prx_pause = (59000 - (Me.txt_Segundos.Text * 1000)) 'TEMPO DO PROXIMO PAUSA
                    temp_prx_pause = 59000 - temp_prx_pause
                    Me.Timer1.Interval = temp_prx_pause + 2000
                    Me.ProgressBar1.Maximum = temp_prx_pause + Cont_Porbar
                    Frm_Telao.ProgressBar1.Maximum = (temp_prx_pause + Cont_Porbar)
                    'LANÇAR NO TELÃO
                    Me.ProgressBar1.Value = Cont_Porbar
                    Frm_Telao.ProgressBar1.Value = Cont_Porbar
                    Frm_Telao.CorProgres()
                End If
                Me.Btn_down.Enabled = False
                Exit Sub
            Else

                ' The id is the text after the last "-" in the selected combo. With no "-", index
                ' 1 is out of range, and a non-numeric part fails conversion. Either way the
                ' handler returns before the next-pause time or the timer is touched, though
                ' Txt_Minutos has already been lowered.
                Dim uu_torneio As Integer
                uu_torneio = 0
                If Me.Rdb_Manual.Checked = True Then
                    If Me.Cbo_manual.Text = Nothing Then
                        Exit Sub
                    End If
                    Dim dt2 As String()
                    dt2 = Me.Cbo_manual.Text.Split("-")
                    Try
                        uu_torneio = dt2(Math.Max(dt2.Length - 1, 1))
                    Catch ex As Exception
                        Exit Sub
                    End Try
                    ' es_tipo is shared with the option queries: "M" when Rdb_Manual is selected,
                    ' "S" when Rdb_torneios is.
                    es_tipo = Nothing
                    es_tipo = "M"
                ElseIf Me.Rdb_torneios.Checked = True Then
                    If Me.Cbo_torneios.Text = Nothing Then
                        Exit Sub
                    End If
                    Dim dt2 As String()
                    dt2 = Me.Cbo_torneios.Text.Split("-")
                    Try
                        uu_torneio = dt2(Math.Max(dt2.Length - 1, 1))
                    Catch ex As Exception
                        Exit Sub
                    End Try
                    es_tipo = Nothing
                    es_tipo = "S"
                End If

                Dim nivel As Integer
                nivel = Me.txt_niv_id.Text - 1

                Dim n_orig() As String
                ' The next-pause text must hold three ":"-separated numbers. Fewer parts or
                ' non-numeric text throws and ends the step in the outer Catch.
                n_orig = Me.Txt_Tempo_proximo_pausa.Text.Split(":")
                Dim sInsertion As String 'TEMPO QUE SE IRA INSERIR
                Dim minutos As Integer 'NATOS PEGAR O INTEIRO
                Dim segundos As Integer 'TEMPOS PEGAR O DECIMAL
                Dim milisegundo As Integer 'TEMPOS PEGAR O DECIMAL

                sInsertion = Nothing
                minutos = n_orig(0)
                segundos = n_orig(1)
                milisegundo = n_orig(2)
                Dim cont_max As Integer
                cont_max = Me.ProgressBar1.Maximum
                ' One second is taken off, borrowing a minute when seconds run out, so "05:00:0"
                ' becomes 4 minutes 59 seconds. At 0 minutes no borrow happens, and seconds sit at
                ' -1 until clamped below.
                segundos = segundos - 1
                If segundos < 0 And minutos > 0 Then
                    minutos -= 1
                    segundos = 59
                End If

                ' minutos and segundos are Integer, so these padded strings convert back to plain
                ' numbers. The padding comes from Format(..., "00") below, and the chains' lasting
                ' effect is clamping a negative value to 0.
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
                ElseIf minutos = "0" Or minutos < 0 Then
                    minutos = "00"
                End If
                If segundos = "1" Then
                    segundos = "01"
                ElseIf segundos = "2" Then
                    segundos = "02"
                ElseIf segundos = "3" Then
                    segundos = "03"
                ElseIf segundos = "4" Then
                    segundos = "04"
                ElseIf segundos = "5" Then
                    segundos = "05"
                ElseIf segundos = "6" Then
                    segundos = "06"
                ElseIf segundos = "7" Then
                    segundos = "07"
                ElseIf segundos = "8" Then
                    segundos = "08"
                ElseIf segundos = "9" Then
                    segundos = "09"
                ElseIf segundos = "0" Or segundos < "0" Then
                    segundos = "00"
                End If
                ' The milliseconds part is written with an empty format string, so it is appended
                ' without padding.
                sInsertion = Format(minutos, "00") & ":" & Format(segundos, "00") & ":" & Format(milisegundo, "")
                Me.Txt_Tempo_proximo_pausa.Text = sInsertion


                ' On a successful parse, m_StopTime becomes now plus the new span. If parsing
                ' fails, the previous stop time stays.
                If TimeSpan.TryParse(Me.Txt_Tempo_proximo_pausa.Text, Me.span) Then
                    Me.m_StopTime = Date.Now + Me.span
                End If

                ' Minitos_segundos_0 runs before the minute text is tested, so the branch below
                ' depends on the text it leaves in Txt_Minutos and txt_Segundos.
                Minitos_segundos_0()
                If Me.Txt_Minutos.Text = "01" Then
                    ' With one minute left, the interval is the seconds plus 60 s, e.g. 01:20
                    ' gives 20000 + 60000 = 80000 ms.
                    Me.Timer1.Interval = ((Me.txt_Segundos.Text * 1000) + 60000)
                    ' Both maximums equal the new interval plus Cont_Porbar. For example, 01:20
                    ' with the bar at 5 gives 80000 + 4 = 80004.
                    Me.ProgressBar1.Maximum = ((Me.txt_Segundos.Text * 1000) + 60000 + Cont_Porbar)
                    Frm_Telao.ProgressBar1.Maximum = ((Me.txt_Segundos.Text * 1000) + 60000 + Cont_Porbar)

                    'LANÇAR NO TELÃO
                    Me.ProgressBar1.Value = Cont_Porbar
                    Frm_Telao.ProgressBar1.Value = Cont_Porbar
                ElseIf Me.Txt_Minutos.Text = "00" Then
                    ' With no whole minutes left, the interval is just the seconds in ms, so 45 s
                    ' gives 45000. Unlike the zero-minute path above, no extra 2000 ms is added.
                    Dim temp_prx_pause As Integer
                    temp_prx_pause = (59000 - (Me.txt_Segundos.Text * 1000)) 'TEMPO DO PROXIMO PAUSA
                    temp_prx_pause = 59000 - temp_prx_pause
                    Me.Timer1.Interval = temp_prx_pause
                    Me.ProgressBar1.Maximum = temp_prx_pause + Cont_Porbar
                    Frm_Telao.ProgressBar1.Maximum = temp_prx_pause + Cont_Porbar
                    'LANÇAR NO TELÃO
                    Me.ProgressBar1.Value = Cont_Porbar
                    Frm_Telao.ProgressBar1.Value = Cont_Porbar
                Else

                    ' With whole minutes remaining, the interval and both bar maximums drop by
                    ' 60000 ms. An Interval below 1 or a negative Maximum throws
                    ' ArgumentOutOfRangeException, which the outer Catch swallows.
                    Me.Timer1.Interval -= 60000
                    Me.ProgressBar1.Maximum -= 60000
                    Frm_Telao.ProgressBar1.Maximum -= 60000
                    'LANÇAR NO TELÃO
                    Me.ProgressBar1.Value = Cont_Porbar
                    Frm_Telao.ProgressBar1.Value = Cont_Porbar
                End If
            End If
        Catch ex As Exception

        End Try
        ' Recolours Frm_Telao's bar after its new Value and Maximum. This also runs after an
        ' exception swallowed above.
        Frm_Telao.CorProgres()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Opens Frm_Premiacao through its default form instance.
        Frm_Premiacao.Show()
    End Sub

    ''' <summary>
    ''' Toggling the checkbox shows or hides Lbl_Encabe_Media and Lbl_media on Frm_Telao together
    ''' and stores 1 or 0 in the shared ope_media_s_n. It then re-lays out with EspacOpcao and saves
    ''' that flag to opcoes_enabilitade for the selected entry.
    ''' </summary>
    Private Sub Chk_media_telao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_media_telao.CheckedChanged
        If Me.Chk_media_telao.Checked = True Then
            Frm_Telao.Lbl_Encabe_Media.Visible = True
            Frm_Telao.Lbl_media.Visible = True
            ope_media_s_n = 1
        Else
            Frm_Telao.Lbl_Encabe_Media.Visible = False
            Frm_Telao.Lbl_media.Visible = False
            ope_media_s_n = 0
        End If
        EspacOpcao()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim torn_id As Integer
        torn_id = 0
        Dim n As Integer

        If Me.Rdb_torneios.Checked = True Then
            If Me.Cbo_torneios.Text = Nothing Then
                Exit Sub
            End If
            Dim dt2 As String()
            dt2 = Me.Cbo_torneios.Text.Split("-")
            ' The id is the text after the last "-", e.g. "Final-12" gives 12. Here a missing "-"
            ' or a non-numeric id is not caught and leaves the handler with an exception.
            torn_id = dt2(Math.Max(dt2.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "S"
        ElseIf Me.Rdb_Manual.Checked = True Then
            If Me.Cbo_manual.Text = Nothing Then
                Exit Sub
            End If
            Dim dt2 As String()
            dt2 = Me.Cbo_manual.Text.Split("-")
            ' Same last-"-" parse for the manual combo, also without a Catch.
            torn_id = dt2(Math.Max(dt2.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "M"
        End If
        n = 0
        ' torn_id <> Nothing compares with 0, so an id of 0 skips the lookup and leaves the
        ' command below without any text.
        If torn_id <> Nothing Then
            ' Close then Open gives the query a freshly opened shared connection, whatever state
            ' earlier code left it in.
            connection.Close()
            connection.Open()

            cmd.CommandText = Nothing
            cmd.CommandText = "SELECT * FROM opcoes_enabilitade WHERE ope_torneio_id=@torn_id AND ope_tipo=@tipo "
            ' Parameters are cleared only here. @torn_id and @tipo stay on cmd and are reused by
            ' the UPDATE or INSERT, which only adds @valor.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@torn_id", torn_id)
            cmd.Parameters.AddWithValue("@tipo", es_tipo)

            Try
                reader = cmd.ExecuteReader()
            Catch ex As Exception
                Exit Sub
            End Try

            ' A matching row sets n to torn_id, so the flag is updated. With no row, n stays 0 and
            ' a new row is inserted carrying only this flag, the id and the type.
            If reader.Read Then
                If Not IsDBNull("ope_torneio_id") Then
                    Try
                        n = reader.Item("ope_torneio_id")
                    Catch ex As Exception
                        n = 0
                    End Try
                End If
            End If
            ' Closing the connection also ends the reader still open on it, which has to happen
            ' before cmd can run again on the same connection.
            connection.Close()
            connection.Open()

            If n = torn_id Then
                cmd.CommandText = Nothing
                cmd.CommandText = "UPDATE opcoes_enabilitade SET ope_media_s_n=@valor WHERE ope_torneio_id =@torn_id AND ope_tipo=@tipo"
            Else
                cmd.CommandText = Nothing
                cmd.CommandText = "INSERT INTO opcoes_enabilitade (ope_torneio_id, ope_media_s_n, ope_tipo) VALUES(@torn_id, @valor, @tipo)"
            End If
            cmd.Parameters.AddWithValue("@valor", ope_media_s_n)
        End If

        Try
            ' A failed write returns silently, without the Close below.
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Exit Sub
        End Try
        connection.Close()
    End Sub

    ''' <summary>
    ''' Follows the same steps as the media handler, for Lbl_Encabe_Premio, lbl_Premio and
    ''' ope_premio_s_n.
    ''' </summary>
    Private Sub Chk_premio_telao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_premio_telao.CheckedChanged
        If Me.Chk_premio_telao.Checked = True Then
            Frm_Telao.Lbl_Encabe_Premio.Visible = True
            Frm_Telao.lbl_Premio.Visible = True
            ope_premio_s_n = 1
        Else
            Frm_Telao.Lbl_Encabe_Premio.Visible = False
            Frm_Telao.lbl_Premio.Visible = False
            ope_premio_s_n = 0
        End If
        EspacOpcao()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim torn_id As Integer
        torn_id = 0
        Dim n As Integer

        If Me.Rdb_torneios.Checked = True Then
            If Me.Cbo_torneios.Text = Nothing Then
                Exit Sub
            End If
            Dim dt2 As String()
            dt2 = Me.Cbo_torneios.Text.Split("-")
            ' As in the media handler, a text without "-" or with a non-numeric id throws out of
            ' this handler.
            torn_id = dt2(Math.Max(dt2.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "S"
        ElseIf Me.Rdb_Manual.Checked = True Then
            If Me.Cbo_manual.Text = Nothing Then
                Exit Sub
            End If
            Dim dt2 As String()
            dt2 = Me.Cbo_manual.Text.Split("-")
            torn_id = dt2(Math.Max(dt2.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "M"
        End If
        n = 0
        If torn_id <> Nothing Then
            connection.Close()
            connection.Open()

            cmd.CommandText = Nothing
            cmd.CommandText = "SELECT * FROM opcoes_enabilitade WHERE ope_torneio_id=@torn_id AND ope_tipo=@tipo "
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@torn_id", torn_id)
            cmd.Parameters.AddWithValue("@tipo", es_tipo)

            Try
                reader = cmd.ExecuteReader()
            Catch ex As Exception
                Exit Sub

            End Try

            If reader.Read Then
                If Not IsDBNull("ope_torneio_id") Then
                    Try
                        n = reader.Item("ope_torneio_id")
                    Catch ex As Exception
                        n = 0

                    End Try
                End If

            End If
            connection.Close()
            connection.Open()

            ' Update if the lookup found the row, insert otherwise. @valor is appended to the two
            ' parameters kept from the lookup.
            If n = torn_id Then
                cmd.CommandText = Nothing
                cmd.CommandText = "UPDATE opcoes_enabilitade SET ope_premio_s_n=@valor WHERE ope_torneio_id =@torn_id AND ope_tipo=@tipo"

            Else
                cmd.CommandText = Nothing
                cmd.CommandText = "INSERT INTO opcoes_enabilitade (ope_torneio_id, ope_premio_s_n,ope_tipo) VALUES(@torn_id,@valor,@tipo)"

            End If
            ' With torn_id at 0, this line is skipped and the command keeps no text.
            cmd.Parameters.AddWithValue("@valor", ope_premio_s_n)
        End If

        Try
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            Exit Sub

        End Try
        connection.Close()
    End Sub

    ''' <summary>
    ''' Copies the shared uu_minutos and uu_segundos into the time boxes and pads a single digit 0–9
    ''' with a leading zero. Any other text, such as "15" or an already padded "05", is left as it
    ''' is.
    ''' </summary>
    Public Sub Minutos_e_segundos()
        Me.Txt_Minutos.Text = uu_minutos
        Me.txt_Segundos.Text = uu_segundos
        If Me.Txt_Minutos.Text = "1" Then
            Me.Txt_Minutos.Text = "01"
        ElseIf Me.Txt_Minutos.Text = "2" Then
            Me.Txt_Minutos.Text = "02"
        ElseIf Me.Txt_Minutos.Text = "3" Then
            Me.Txt_Minutos.Text = "03"
        ElseIf Me.Txt_Minutos.Text = "4" Then
            Me.Txt_Minutos.Text = "04"
        ElseIf Me.Txt_Minutos.Text = "5" Then
            Me.Txt_Minutos.Text = "05"
        ElseIf Me.Txt_Minutos.Text = "6" Then
            Me.Txt_Minutos.Text = "06"
        ElseIf Me.Txt_Minutos.Text = "7" Then
            Me.Txt_Minutos.Text = "07"
        ElseIf Me.Txt_Minutos.Text = "8" Then
            Me.Txt_Minutos.Text = "08"
        ElseIf Me.Txt_Minutos.Text = "9" Then
            Me.Txt_Minutos.Text = "09"
        ElseIf Me.Txt_Minutos.Text = "0" Then
            Me.Txt_Minutos.Text = "00"
        End If
        If Me.txt_Segundos.Text = "1" Then
            Me.txt_Segundos.Text = "01"
        ElseIf Me.txt_Segundos.Text = "2" Then
            Me.txt_Segundos.Text = "02"
        ElseIf Me.txt_Segundos.Text = "3" Then
            Me.txt_Segundos.Text = "03"
        ElseIf Me.txt_Segundos.Text = "4" Then
            Me.txt_Segundos.Text = "04"
        ElseIf Me.txt_Segundos.Text = "5" Then
            Me.txt_Segundos.Text = "05"
        ElseIf Me.txt_Segundos.Text = "6" Then
            Me.txt_Segundos.Text = "06"
        ElseIf Me.txt_Segundos.Text = "7" Then
            Me.txt_Segundos.Text = "07"
        ElseIf Me.txt_Segundos.Text = "8" Then
            Me.txt_Segundos.Text = "08"
        ElseIf Me.txt_Segundos.Text = "9" Then
            Me.txt_Segundos.Text = "09"
        ElseIf Me.txt_Segundos.Text = "0" Then
            Me.txt_Segundos.Text = "00"
        End If

        ' The Frm_Telao clock shows the padded values joined by a spaced colon, so 5 and 30 give
        ' "05 : 30".
        Frm_Telao.Lbl_Tempo_chrono.Text = Me.Txt_Minutos.Text & " : " & Me.txt_Segundos.Text
    End Sub

    ''' <summary>
    ''' Loads the seven display flags for the selected entry and applies them to the checkboxes and
    ''' Frm_Telao's label pairs, then re-lays out with EspacOpcao. Parse errors from the combo text
    ''' are not caught and reach the caller.
    ''' </summary>
    Public Sub Ler_opcoes_enabilitade()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim torn_id As Integer
        ' If neither radio button is checked, torn_id stays 0 and es_tipo keeps whatever an
        ' earlier call left. The query still runs with those values.
        torn_id = 0
        Dim n As Integer

        If Me.Rdb_torneios.Checked = True Then
            If Me.Cbo_torneios.Text = Nothing Then
                Exit Sub
            End If
            Dim dt2 As String()
            dt2 = Me.Cbo_torneios.Text.Split("-")
            torn_id = dt2(Math.Max(dt2.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "S"
        ElseIf Me.Rdb_Manual.Checked = True Then
            If Me.Cbo_manual.Text = Nothing Then
                Exit Sub
            End If
            Dim dt2 As String()
            dt2 = Me.Cbo_manual.Text.Split("-")
            torn_id = dt2(Math.Max(dt2.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "M"
        End If
        n = 0
        connection.Close()
        connection.Open()

        cmd.CommandText = Nothing
        cmd.CommandText = "SELECT * FROM opcoes_enabilitade WHERE ope_torneio_id=@torn_id AND ope_tipo=@tipo "
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@torn_id", torn_id)
        cmd.Parameters.AddWithValue("@tipo", es_tipo)

        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            Exit Sub

        End Try

        ' Only non-null columns overwrite the shared flags. With no row, or a null column, a flag
        ' keeps its previous value, which may have come from an entry selected earlier.
        If reader.Read Then


            If Not IsDBNull(reader.Item("ope_entrada_s_n")) Then
                ope_entrada_s_n = reader.Item("ope_entrada_s_n")
            End If
            If Not IsDBNull(reader.Item("ope_jog_s_n")) Then
                ope_jog_s_n = reader.Item("ope_jog_s_n")
            End If
            If Not IsDBNull(reader.Item("ope_rebuy_s_n")) Then
                ope_rebuy_s_n = reader.Item("ope_rebuy_s_n")
            End If
            If Not IsDBNull(reader.Item("ope_addon_s_n")) Then
                ope_addon_s_n = reader.Item("ope_addon_s_n")
            End If
            If Not IsDBNull(reader.Item("ope_tot_fichas_s_n")) Then
                ope_tot_fichas_s_n = reader.Item("ope_tot_fichas_s_n")
            End If
            If Not IsDBNull(reader.Item("ope_media_s_n")) Then
                ope_media_s_n = reader.Item("ope_media_s_n")
            End If
            If Not IsDBNull(reader.Item("ope_premio_s_n")) Then
                ope_premio_s_n = reader.Item("ope_premio_s_n")
            End If
        End If
        ' A flag equal to 1 ticks its checkbox and shows its header and value labels. Any other
        ' value unticks and hides them.
        If ope_entrada_s_n = 1 Then
            Me.Chk_entrada_telao.Checked = True
            Frm_Telao.Lbl_encabe_entradas.Visible = True
            Frm_Telao.Lbl_Entradas.Visible = True
        Else
            Me.Chk_entrada_telao.Checked = False
            Frm_Telao.Lbl_encabe_entradas.Visible = False
            Frm_Telao.Lbl_Entradas.Visible = False
        End If

        If ope_jog_s_n = 1 Then
            Me.Chk_jogadores_telao.Checked = True
            Frm_Telao.Lbl_encabe_jogadores.Visible = True
            Frm_Telao.lbl_jog_activo.Visible = True
        Else
            Me.Chk_jogadores_telao.Checked = False
            Frm_Telao.Lbl_encabe_jogadores.Visible = False
            Frm_Telao.lbl_jog_activo.Visible = False
        End If
        If ope_rebuy_s_n = 1 Then
            Me.Chk_rebuy_telao.Checked = True
            Frm_Telao.Lbl_encabe_rebuy.Visible = True
            Frm_Telao.Lbl_Rebuy.Visible = True
        Else
            Me.Chk_rebuy_telao.Checked = False
            Frm_Telao.Lbl_encabe_rebuy.Visible = False
            Frm_Telao.Lbl_Rebuy.Visible = False
        End If
        If ope_addon_s_n = 1 Then
            Me.Chk_addon_telao.Checked = True
            Frm_Telao.Lbl_encabe_AddOn.Visible = True
            Frm_Telao.Lbl_Addon.Visible = True
        Else
            Me.Chk_addon_telao.Checked = False
            Frm_Telao.Lbl_encabe_AddOn.Visible = False
            Frm_Telao.Lbl_Addon.Visible = False
        End If
        If ope_tot_fichas_s_n = 1 Then
            Me.Chk_tot_fichas_telao.Checked = True
            Frm_Telao.Lbl_Encabe_totalfichas.Visible = True
            Frm_Telao.Lbl_tot_fichas.Visible = True
        Else
            Me.Chk_tot_fichas_telao.Checked = False
            Frm_Telao.Lbl_Encabe_totalfichas.Visible = False
            Frm_Telao.Lbl_tot_fichas.Visible = False
        End If
        ' If this changes Chk_media_telao.Checked, its CheckedChanged handler runs at once,
        ' reopening the shared connection and saving ope_media_s_n for the same entry before this
        ' method goes on.
        If ope_media_s_n = 1 Then
            Me.Chk_media_telao.Checked = True
            Frm_Telao.Lbl_Encabe_Media.Visible = True
            Frm_Telao.Lbl_media.Visible = True
        Else
            Me.Chk_media_telao.Checked = False
            Frm_Telao.Lbl_Encabe_Media.Visible = False
            Frm_Telao.Lbl_media.Visible = False
        End If
        ' Changing Chk_premio_telao here likewise runs its handler, which writes ope_premio_s_n
        ' back to the table.
        If ope_premio_s_n = 1 Then
            Me.Chk_premio_telao.Checked = True
            Frm_Telao.Lbl_Encabe_Premio.Visible = True
            Frm_Telao.lbl_Premio.Visible = True
        Else
            Me.Chk_premio_telao.Checked = False
            Frm_Telao.Lbl_Encabe_Premio.Visible = False
            Frm_Telao.lbl_Premio.Visible = False
        End If
        connection.Close()
        ' EspacOpcao runs last, after every checkbox and label visibility has been set.
        EspacOpcao()
    End Sub

End Class
