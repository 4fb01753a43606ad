' Steps a tournament clock between levels and mirrors its state onto Frm_Telao. Moving forward
' recomputes the countdown to the next break from the levels grid. Two update routines change the
' es_estado flag of one row in the MySQL estrutura table, using type "S" for the tournament
' structure or "M" for the manual one. Both read the structure id from the text after the last
' dash of the selected combo box, share the uu_id and es_tipo fields, and pick the row from i and
' txt_niv_id. Every database command here runs on the form-wide connection, which is closed and
' reopened around each statement; the other handlers blink pause labels, scroll a banner and open
' dialogs.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data.OleDb
Imports System.Threading
Imports System.Windows

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets es_estado back to 0 on one estrutura row of the structure chosen by the radio button.
    ''' It targets row 1 when i is -1, otherwise the row whose es_id is one more than the level
    ''' shown in txt_niv_id.
    ''' </summary>
    Public Sub Ant_nivel_update_estado()

        If Rdb_torneios.Checked = True Then


            ' One command object is created here and reused for both the count and the update.
            Dim cmd_select_update As MySqlCommand = connection.CreateCommand()
            Dim rresultado_select_update As MySqlDataReader = Nothing

            ' Closing before opening lets the reopen succeed whether or not an earlier call left
            ' the shared connection open.
            connection.Close()
            connection.Open()
            ' In Visual Basic a comparison with Nothing also matches an empty string, so an empty
            ' selection leaves before any query runs.
            If Cbo_torneios.Text = Nothing Then
                Return
            Else
                connection.Close()
                connection.Open()

                ' Example: "Noite-12" splits into two parts and Math.Max(1, 1) picks index 1,
                ' giving "12"; with more dashes the last part is used.
                Dim array As String() = Cbo_torneios.Text.Split(New Char() {"-"c})
                uu_id = 0
                uu_id = array(Math.Max(array.Length - 1, 1))
                es_tipo = Nothing
                es_tipo = "S"

                cmd_select_update.CommandText = "SELECT COUNT(es_torneio_id) AS quant FROM estrutura WHERE es_torneio_id=@torneio_id AND es_tipo=@tipo "
                cmd_select_update.Parameters.AddWithValue("@torneio_id", array(Math.Max(array.Length - 1, 1)))
                cmd_select_update.Parameters.AddWithValue("@tipo", es_tipo)
                Dim total_niveis As Integer

                Try

                    ' If the count fails, its message is shown and the method stops, so no update
                    ' runs.
                    rresultado_select_update = cmd_select_update.ExecuteReader()

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try

                If (rresultado_select_update.Read()) Then
                    total_niveis = rresultado_select_update("quant")
                End If


                ' Closing the connection also ends the reader still open from the count.
                ' MySqlConnection allows one open reader at a time, so the UPDATE could not run on
                ' it otherwise.
                connection.Close()

                Dim id As Integer
                ' Example: with txt_niv_id showing 3, the row with es_id 4 is reset, and i = -1
                ' always targets es_id 1. txt_niv_id must hold a number or the addition throws.
                If i = -1 Then

                    id = 1

                Else
                    id = txt_niv_id.Text + 1

                End If

                ' Clearing the text and parameters lets the command be reused, because adding a
                ' parameter name that is already defined would throw.
                cmd_select_update.CommandText = Nothing
                cmd_select_update.Parameters.Clear()
                connection.Close()
                connection.Open()

                Dim estado As Integer
                estado = 0


                Dim array_s As String() = Cbo_torneios.Text.Split(New Char() {"-"c})
                cmd_select_update.CommandText = "UPDATE estrutura SET es_estado=@estado WHERE es_id=@id AND es_torneio_id=@torneio_id AND es_tipo=@tipo "
                cmd_select_update.Parameters.AddWithValue("@estado", estado)
                cmd_select_update.Parameters.AddWithValue("@id", id)
                cmd_select_update.Parameters.AddWithValue("@torneio_id", array_s(Math.Max(array_s.Length - 1, 1)))
                cmd_select_update.Parameters.AddWithValue("@tipo", es_tipo)


                Try

                    ' The UPDATE is run through ExecuteReader, and the Close that follows releases
                    ' that reader.
                    rresultado_select_update = cmd_select_update.ExecuteReader()

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
                connection.Close()

            End If

        Else
            'manual

            Dim cmd_select_update As MySqlCommand = connection.CreateCommand()
            ' The manual branch repeats the same steps using the Cbo_manual selection and es_tipo
            ' "M".
            Dim rresultado_select_update As MySqlDataReader = Nothing

            connection.Close()
            connection.Open()
            If Cbo_manual.Text = Nothing Then
                Return
            Else
                connection.Close()
                connection.Open()

                Dim array As String() = Cbo_manual.Text.Split(New Char() {"-"c})
                uu_id = 0
                uu_id = array(Math.Max(array.Length - 1, 1))
                es_tipo = Nothing
                es_tipo = "M"

                cmd_select_update.CommandText = "SELECT COUNT(es_torneio_id) AS quant FROM estrutura WHERE es_torneio_id=@torneio_id AND es_tipo=@tipo"
                cmd_select_update.Parameters.AddWithValue("@torneio_id", array(Math.Max(array.Length - 1, 1)))
                cmd_select_update.Parameters.AddWithValue("@tipo", es_tipo)
                Dim total_niveis As Integer

                Try

                    rresultado_select_update = cmd_select_update.ExecuteReader()

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try

                If (rresultado_select_update.Read()) Then
                    total_niveis = rresultado_select_update("quant")
                End If


                connection.Close()

                Dim id As Integer
                If i = -1 Then

                    id = 1

                Else
                    id = txt_niv_id.Text + 1

                End If

                cmd_select_update.CommandText = Nothing
                cmd_select_update.Parameters.Clear()
                connection.Close()
                connection.Open()

                Dim estado As Integer
                estado = 0

                Dim array_s As String() = Cbo_manual.Text.Split(New Char() {"-"c})
                cmd_select_update.CommandText = "UPDATE estrutura SET es_estado=@estado WHERE es_id=@id AND es_torneio_id=@torneio_id AND es_tipo=@tipo"
                cmd_select_update.Parameters.AddWithValue("@estado", estado)
                cmd_select_update.Parameters.AddWithValue("@id", id)
                cmd_select_update.Parameters.AddWithValue("@torneio_id", array_s(Math.Max(array_s.Length - 1, 1)))
                cmd_select_update.Parameters.AddWithValue("@tipo", es_tipo)


                Try

                    rresultado_select_update = cmd_select_update.ExecuteReader()

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
                connection.Close()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Moves the clock to the next level and recomputes the time left until the next break. Timer1
    ''' calls this too, so automatic advances pass through the same save guard.
    ''' </summary>
    Public Sub Btn_prox_nivel_Click(sender As System.Object, e As System.EventArgs) Handles Btn_prox_nivel.Click

        ' When svp is 0 and Btn_guardar is still enabled, unsaved blind edits block the advance
        ' and nothing else changes.
        If svp = 0 Then
            If Btn_guardar.Enabled = True Then
                MsgBox("Antes de retonar o torneio, favor salva alterações dos blinds", MsgBoxStyle.Information, "AVISO")

                Exit Sub
            End If
        End If
        ' Prize handling is refreshed by calling the checkbox handler directly with this event's
        ' arguments.
        ChKFixarPremios_CheckedChanged(sender, e)

        Btn_Ant_nivel.Enabled = True

        Chronometro_dgv()
        Btn_pausa.Enabled = False
        Btn_Play.Enabled = True

        ' Timer3 drives the blinking pause labels, so stopping it and hiding the labels on both
        ' forms ends any pause animation left from the previous level.
        Prox_break = 0
        Timer3.Stop()
        Lbl_Anim_pausa.Visible() = False
        Lbl_Anim_pausa2.Visible() = False
        Frm_Telao.Lbl_Anim_pausa2.Visible = False

        Try

            ' chrono_frente - 1 is used as a zero-based row index. An out-of-range row is caught
            ' and ignored, which leaves Play enabled.
            If Dgv_Niveis.Rows(chrono_frente - 1).Cells(1).Value = "Fim do Dia" Then



                Btn_Play.Enabled = False


            End If


        Catch ex As Exception

        End Try



        estado_avancado = "Frente"

        'iiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiiii   contagem frere por pausa
        Try

            ' Walks the grid from the current level's row (txt_niv_id is one-based), adding up
            ' column 3 minutes until it reaches a "Pausa" row. A "Fim do Dia" or empty row means
            ' no break remains, so every break countdown is hidden. A row that throws, such as an
            ' index past the grid, is skipped and the loop continues up to row 500.
            For var As Integer = Int(txt_niv_id.Text) - 1 To 500
                Try

                    If Dgv_Niveis.Rows(var).Cells(1).Value = "Pausa" Then
                        Exit For
                    ElseIf Dgv_Niveis.Rows(var).Cells(1).Value = "Fim do Dia" Or Dgv_Niveis.Rows(var).Cells(1).Value = Nothing Then
                        Prox_break = 0
                        estado = 1

                        Nivel_pass_1 = 0
                        Timer5.Enabled = False
                        Txt_min_prox_break.Text = "00"
                        Txt_segundo_prox_break.Text = "00"
                        Frm_Telao.Txt_min_prox_break.Text = "00:00:00"
                        Txt_min_prox_break.Visible = False
                        Txt_segundo_prox_break.Visible = False
                        Frm_Telao.Txt_min_prox_break.Visible = False
                        Frm_Telao.Lbl_tProx_pausa.Visible = False
                        Panel11.Visible = False
                        Txt_min_prox_break.Visible = False
                        Exit For
                    Else
                        If Prox_break = -1 Then
                            Prox_break = 0

                        End If

                        Prox_break = Prox_break + Dgv_Niveis.Rows(var).Cells(3).Value
                        Txt_min_prox_break.Visible = True
                        Txt_segundo_prox_break.Visible = True
                        Txt_min_prox_break.Visible = True
                        Frm_Telao.Txt_min_prox_break.Visible = True
                        Frm_Telao.Lbl_tProx_pausa.Visible = True
                        Panel11.Visible = True
                    End If

                Catch ex As Exception

                End Try
                ' Exit For skips this assignment. retorna_break therefore ends on the row before
                ' the one that stopped the loop, or on 500 if no row stopped it.
                retorna_break = var
            Next

            ' Example: rows of 20, 20 and 15 minutes before a Pausa sum to 55. One minute is taken
            ' off and the seconds box shows "59", so the countdown starts at 54:59. A sum of 0
            ' becomes -1, and both boxes then show "00".
            Prox_break = Prox_break - 1

            If Prox_break = -1 Then
                Prox_break = "00"
                Txt_segundo_prox_break.Text = "00"
            Else
                Txt_segundo_prox_break.Text = "59"
            End If
            Txt_min_prox_break.Text = Prox_break

            ' Single-digit minute values are padded to two characters; values of 10 and above are
            ' left as they are.
            If Txt_min_prox_break.Text = "1" Then
                Txt_min_prox_break.Text = "01"

            ElseIf Txt_min_prox_break.Text = "2" Then
                Txt_min_prox_break.Text = "02"

            ElseIf Txt_min_prox_break.Text = "3" Then
                Txt_min_prox_break.Text = "03"
            ElseIf Txt_min_prox_break.Text = "4" Then
                Txt_min_prox_break.Text = "04"
            ElseIf Txt_min_prox_break.Text = "5" Then
                Txt_min_prox_break.Text = "05"
            ElseIf Txt_min_prox_break.Text = "6" Then
                Txt_min_prox_break.Text = "06"
            ElseIf Txt_min_prox_break.Text = "7" Then
                Txt_min_prox_break.Text = "07"
            ElseIf Txt_min_prox_break.Text = "8" Then
                Txt_min_prox_break.Text = "08"
            ElseIf Txt_min_prox_break.Text = "9" Then
                Txt_min_prox_break.Text = "09"

            ElseIf Txt_min_prox_break.Text = "0" Then
                Txt_min_prox_break.Text = "00"
            End If

            b = 0
            Dim min As Integer = 0
            Dim smin As String = Nothing
            Dim s As Integer = 0
            Dim ss As Integer = 0

            ' min holds whole hours and ss the remaining minutes of Prox_break, so the text reads
            ' hours:minutes:seconds. Example: 54 gives 0 and 54, so smin is "00:54:59"; a
            ' Prox_break of 130 gives "02:10:59".
            min = Int(Prox_break / 60)

            If min = "1" Then
                min = "01"
            ElseIf min = "2" Then
                min = "02"
            ElseIf min = "3" Then
                min = "03"
            ElseIf min = "4" Then
                min = "04"
            ElseIf min = "5" Then
                min = "05"
            ElseIf min = "6" Then
                min = "06"
            ElseIf min = "7" Then
                min = "07"
            ElseIf min = "8" Then
                min = "08"
            ElseIf min = "9" Then
                min = "09"

            ElseIf min = "0" Then
                min = "00"
            End If

            ss = Int(Prox_break Mod 60)
            If ss = "1" Then
                ss = "01"
            ElseIf ss = "2" Then
                ss = "02"
            ElseIf ss = "3" Then
                ss = "03"
            ElseIf ss = "4" Then
                ss = "04"
            ElseIf ss = "5" Then
                ss = "05"
            ElseIf ss = "6" Then
                ss = "06"
            ElseIf ss = "7" Then
                ss = "07"
            ElseIf ss = "8" Then
                ss = "08"
            ElseIf ss = "9" Then
                ss = "09"

            ElseIf ss = "0" Then
                ss = "00"
            End If


            ' Format pads each part to two digits, and the seconds are taken from the seconds box.
            smin = Format(min, "00") & ":" & Format(ss, "00") & ":" & Txt_segundo_prox_break.Text

            Txt_Tempo_proximo_pausa.Text = smin
            ' m_StopTime is the wall-clock moment the break is due. It only moves when the text
            ' parses as a TimeSpan; otherwise it keeps its earlier value.
            If TimeSpan.TryParse(Txt_Tempo_proximo_pausa.Text, span) Then
                m_StopTime = DateTime.Now + span
            End If


        Catch ex As Exception

        End Try

        Try


            ' Btn_Up is disabled once the minutes box plus one equals the current level's minutes
            ' in column 3. Example: a 20-minute level with "19" in Txt_Minutos disables it.
            ' Non-numeric text or a missing row throws and leaves the button as it was.
            If CInt((Txt_Minutos.Text) + 1) = Dgv_Niveis.Rows((txt_niv_id.Text) - 1).Cells(3).Value Then
                Btn_Up.Enabled = False
            Else
                Btn_Up.Enabled = True
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Sets es_estado to 1 on the row before the displayed level, or on the last row when i equals
    ''' the row count. Example: with 10 rows, i = 10 targets es_id 10; otherwise a txt_niv_id of 5
    ''' targets es_id 4.
    ''' </summary>
    Public Sub Prox_nivel_update_estado()


        If Rdb_torneios.Checked Then
            Dim cmd_select As MySqlCommand = connection.CreateCommand()
            Dim resultado_select As MySqlDataReader = Nothing

            connection.Close()
            connection.Open()


            '####################################################################### alterado pa novo estado passar para segundo nivel
            Dim proximo_estado As Integer
            proximo_estado = 1

            If Cbo_torneios.Text = Nothing Then
                Return
            Else
                connection.Close()
                connection.Open()
                Dim array As String() = Cbo_torneios.Text.Split(New Char() {"-"c})

                uu_id = 0
                uu_id = array(Math.Max(array.Length - 1, 1))
                es_tipo = Nothing
                es_tipo = "S"


                cmd_select.CommandText = "SELECT COUNT(es_torneio_id) AS quant FROM estrutura WHERE es_torneio_id=@torneio_id AND es_tipo=@tipo "
                cmd_select.Parameters.AddWithValue("@torneio_id", array(Math.Max(array.Length - 1, 1)))
                cmd_select.Parameters.AddWithValue("@tipo", es_tipo)

                Dim total_niveis As Integer

                Try

                    resultado_select = cmd_select.ExecuteReader()

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try


                If (resultado_select.Read()) Then
                    total_niveis = resultado_select("quant")
                End If


                connection.Close()

                Dim id As Integer
                ' Here the count decides the target row whenever i has reached the last level.
                If i = total_niveis Then

                    id = total_niveis

                Else
                    id = txt_niv_id.Text - 1
                End If

                If Cbo_torneios.Text = Nothing Then
                    Return
                Else
                    connection.Close()
                    connection.Open()
                    Dim array_s As String() = Cbo_torneios.Text.Split(New Char() {"-"c})
                    uu_id = 0
                    ' uu_id is taken from the first split of the same combo text, so it matches
                    ' the id used in array_s.
                    uu_id = array(Math.Max(array.Length - 1, 1))

                    cmd_select.CommandText = Nothing
                    cmd_select.Parameters.Clear()

                    ' es_tipo still holds "S" from above, since nothing between the two statements
                    ' changes it.
                    cmd_select.CommandText = "UPDATE estrutura SET es_estado=@estado WHERE es_id=@id AND es_torneio_id=@torneio_id AND es_tipo=@tipo "
                    cmd_select.Parameters.AddWithValue("@estado", proximo_estado)
                    cmd_select.Parameters.AddWithValue("@id", id)
                    cmd_select.Parameters.AddWithValue("@torneio_id", array_s(Math.Max(array_s.Length - 1, 1)))
                    cmd_select.Parameters.AddWithValue("@tipo", es_tipo)

                    Try

                        resultado_select = cmd_select.ExecuteReader()

                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                    connection.Close()
                End If


            End If
        Else

            Dim cmd_select As MySqlCommand = connection.CreateCommand()
            Dim resultado_select As MySqlDataReader = Nothing

            connection.Close()
            connection.Open()


            '####################################################################### alterado pa novo estado passar para segundo nivel
            Dim proximo_estado As Integer
            proximo_estado = 1

            If Cbo_manual.Text = Nothing Then
                Return
            Else
                connection.Close()
                connection.Open()
                Dim array As String() = Cbo_manual.Text.Split(New Char() {"-"c})

                uu_id = 0
                uu_id = array(Math.Max(array.Length - 1, 1))
                es_tipo = Nothing
                es_tipo = "M"

                cmd_select.CommandText = "SELECT COUNT(es_torneio_id) AS quant FROM estrutura WHERE es_torneio_id=@torneio_id AND es_tipo=@tipo "
                cmd_select.Parameters.AddWithValue("@torneio_id", array(Math.Max(array.Length - 1, 1)))
                cmd_select.Parameters.AddWithValue("@tipo", es_tipo)
                Dim total_niveis As Integer


                Try

                    resultado_select = cmd_select.ExecuteReader()

                Catch ex As Exception
                    ' Unlike the tournament branch, a failed count in the manual branch exits
                    ' without a message.
                    Exit Sub
                End Try


                If (resultado_select.Read()) Then
                    total_niveis = resultado_select("quant")
                End If


                connection.Close()
                Dim id As Integer
                ' As in the tournament branch, i equal to the manual structure's row count selects
                ' its last row.
                If i = total_niveis Then

                    id = total_niveis

                Else
                    id = txt_niv_id.Text - 1
                End If

                If Cbo_manual.Text = Nothing Then
                    Return
                Else
                    connection.Close()
                    connection.Open()
                    Dim array_s As String() = Cbo_manual.Text.Split(New Char() {"-"c})
                    uu_id = 0
                    uu_id = array(Math.Max(array.Length - 1, 1))
                    es_tipo = Nothing
                    es_tipo = "M"

                    cmd_select.CommandText = Nothing
                    cmd_select.Parameters.Clear()

                    cmd_select.CommandText = "UPDATE estrutura SET es_estado=@estado WHERE es_id=@id AND es_torneio_id=@torneio_id AND es_tipo=@tipo"
                    cmd_select.Parameters.AddWithValue("@estado", proximo_estado)
                    cmd_select.Parameters.AddWithValue("@id", id)
                    cmd_select.Parameters.AddWithValue("@torneio_id", array_s(Math.Max(array_s.Length - 1, 1)))
                    cmd_select.Parameters.AddWithValue("@tipo", es_tipo)


                    Try

                        resultado_select = cmd_select.ExecuteReader()

                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                    connection.Close()
                End If


            End If
        End If


    End Sub

    ''' <summary>
    ''' Blinks the pause indicators. num's parity switches each tick between Lbl_Anim_pausa and
    ''' Lbl_Anim_pausa2, and on Frm_Telao between showing and hiding the pause label or the interval
    ''' panel.
    ''' </summary>
    Private Sub Timer3_Tick(sender As System.Object, e As System.EventArgs) Handles Timer3.Tick

        If num Mod 2 = 0 Then

            Lbl_Anim_pausa.Visible() = True
            Lbl_Anim_pausa2.Visible() = False
            Lbl_Anim_pausa.BringToFront()
            Lbl_Anim_pausa2.BringToFront()


            ' A "Pausa" level with the clock running shows "INTERVALO" and the interval panel on
            ' Frm_Telao. A paused clock on any level shows "PAUSA" and Frm_Telao's pause label
            ' instead.
            If LbL_niv.Text = "Pausa" And chrono_estado = "PAUSA" Then
                Lbl_Anim_pausa.Text = "PAUSA"
                Frm_Telao.Lbl_Anim_pausa2.Visible = True
                Frm_Telao.Lbl_Anim_pausa2.BringToFront()
                Frm_Telao.Panel_Inteval.Visible = False

            ElseIf LbL_niv.Text = "Pausa" And chrono_estado = "PLAY" Then
                Lbl_Anim_pausa.Text = "INTERVALO"
                Frm_Telao.Lbl_Anim_pausa2.Visible = False
                Frm_Telao.Panel_Inteval.Visible = True
                Frm_Telao.Panel_Inteval.BringToFront()

            Else


                Lbl_Anim_pausa.Text = "PAUSA"
                Frm_Telao.Lbl_Anim_pausa2.Visible = True
                Frm_Telao.Lbl_Anim_pausa2.BringToFront()
                Frm_Telao.Panel_Inteval.Visible = False
            End If

        Else

            Lbl_Anim_pausa.Visible() = False
            Lbl_Anim_pausa2.Visible() = True

            ' The odd tick hides whichever Frm_Telao element the even tick showed for the same
            ' state.
            If LbL_niv.Text = "Pausa" And chrono_estado = "PAUSA" Then
                Frm_Telao.Lbl_Anim_pausa2.Visible() = False

            ElseIf LbL_niv.Text = "Pausa" And chrono_estado = "PLAY" Then
                Frm_Telao.Panel_Inteval.Visible() = False
            Else

                Frm_Telao.Lbl_Anim_pausa2.Visible() = False
            End If
        End If

        num = num + 1
    End Sub

    ''' <summary>
    ''' Each Timer1 tick acts as a click on the next-level button, save guard included.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Btn_prox_nivel_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Copies the level label to Frm_Telao. It has no Handles clause, so it runs only where it is
    ''' attached with AddHandler or called directly.
    ''' </summary>
    Private Sub LbL_niv_TextChanged(sender As System.Object, e As System.EventArgs)
        Frm_Telao.Lbl_Nivel.Text = LbL_niv.Text
    End Sub

    Private Sub Btn_limpa_fonte_Click(sender As System.Object, e As System.EventArgs) Handles Btn_limpa_fonte.Click
        Btn_gravar_config.Enabled = True

        Limpa_fonte_texo()
    End Sub

    ''' <summary>
    ''' This also has no Handles clause; any error while mirroring the minutes to Frm_Telao is
    ''' ignored.
    ''' </summary>
    Private Sub Txt_Minutos_TextChanged(sender As System.Object, e As System.EventArgs)
        Try
            Frm_Telao.Lbl_Minutos.Text = Txt_Minutos.Text
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Txt_Segundos_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_Segundos.TextChanged

        Try


            Frm_Telao.Lbl_Segundos.Text = txt_Segundos.Text
        Catch ex As Exception

        End Try

        ' When the countdown reaches 00:00, Play and Pause are both disabled. Both texts must
        ' equal "00" exactly for this to trigger.
        If txt_Segundos.Text = "00" And Txt_Minutos.Text = "00" Then
            Btn_Play.Enabled = False
            Btn_pausa.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Marks the configuration as changed and opens the sound dialog modally, which blocks this
    ''' form until it closes.
    ''' </summary>
    Private Sub Btn_Tono_Click(sender As Object, e As EventArgs) Handles Btn_Sons.Click
        Btn_gravar_config.Enabled = True
        Frm_Son.ShowDialog()
    End Sub

    ''' <summary>
    ''' Moves the banner Pas pixels per tick. Once it has fully left the left edge (Left at or below
    ''' minus its width), it restarts at x 558. Only the left edge is checked, so the banner loops
    ''' only when Pas moves it leftward.
    ''' </summary>
    Private Sub Timer4_Tick(sender As System.Object, e As System.EventArgs) Handles Timer4.Tick
        Lbl_my_pub.Left = Lbl_my_pub.Left + Pas

        If Lbl_my_pub.Left <= 0 - Lbl_my_pub.Width Then
            Lbl_my_pub.Left = 558

        End If
    End Sub

    ''' <summary>
    ''' Asks for the banner text, offering the current text (or a default when it is empty) in a box
    ''' placed at 810, 500. InputBox returns an empty string on Cancel, which clears the banner. The
    ''' text goes to both forms and both scroll timers start.
    ''' </summary>
    Private Sub Btn_propagan_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Texto_pub.Click
        Btn_gravar_config.Enabled = True
        If Texto_pub = Nothing Then
            Texto_pub = "Poker Clube da Orbital Soluções de gestão"
        End If

        Texto_pub = InputBox(" ", "Ingrese Nombre Texto Publicidade", Texto_pub, 810, 500)

        Lbl_my_pub.Text = Texto_pub
        Frm_Telao.Lbl_my_pub.Text = Texto_pub
        Timer4.Start()
        Frm_Telao.Timer4.Start()
    End Sub


End Class
