' Loads a tournament's manual level structure from the MySQL table estrutura into the Dgv_Niveis
' grid, and steps the running clock back one level. Ler_niveis_torneio_manual parses the
' tournament id from Cbo_manual and reads rows of type "M" in es_id order. For each row it adds a
' grid row with a display number, locks cells, and colours break and end-of-day rows. It then
' enables or locks the structure generator controls depending on whether any rows loaded.
' Btn_Ant_nivel_Click reads that same grid to rebuild the countdown to the next "Pausa" row and to
' reset Timer1 and the progress bars on this form and on Frm_Telao.
Imports System.Windows.Forms
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ' informações será todos os dados do torneio=================================================

    '=============================================================================================

    Public Sub Ler_niveis_torneio_manual()
        ' Only element o = 0 of the shared arrays below is reset, so higher indexes keep whatever
        ' they held.
        Dim o As Integer = 0
        ' The first call only flips pri_torneio to 1 and loads nothing; every later call reloads
        ' the grid.
        If pri_torneio = "0" Then
            pri_torneio = 1
        Else
            ' Clearing before any exit means each early Exit Sub below leaves the grid empty.
            Dgv_Niveis.Rows.Clear()
            es_id = 0
            es_nivel = Nothing
            es_ante = Nothing
            es_tempo = 0
            es_tempo = 0
            es_sblind = Nothing
            es_bblind = Nothing
            my_estado = Nothing
            Id_Nivel(o) = 0
            Ante(o) = 0
            Nivel(o) = Nothing
            Tempo(o) = 0
            Sblind(o) = 0
            Bblind(o) = 0
            my_estado1(o) = Nothing
            Dim linha As Integer = 0
            Dim comando As MySqlCommand = MetodoConexao.connection.CreateCommand()
            Dim leitor As MySqlDataReader = Nothing
            Dim fim As Integer = 0
            ' Closing and then reopening the shared connection makes sure it is open before the
            ' reader runs, whatever state it was left in.
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            If Cbo_manual.Text = Nothing Then
                Exit Sub
            End If
            Dim torneio_id As Integer = 0
            ' The combo text must hold the tournament id after the last "-". A text without "-",
            ' or with an id that is not a number, ends the Sub with the grid empty.
            Dim partes() As String = Cbo_manual.Text.Split("-"c)
            Dim contador_nivel As Integer
            Dim nivel_exibido As String
            Try
                ' Math.Max keeps the index at 1 or more, so "Torneio A-12" gives partes(1) = "12",
                ' which is assigned as 12. "A-B-7" takes the last part, "7".
                torneio_id = partes(Math.Max(partes.Length - 1, 1))
            Catch ex As Exception
                Exit Sub
            End Try
            ' uu_id and es_tipo still hold the parsed id and "M" after the Sub ends.
            uu_id = 0
            uu_id = torneio_id
            es_tipo = Nothing
            es_tipo = "M"
            ' The id and type are passed as parameters. Ordering by es_id sets the order of the
            ' grid rows, which later code walks by index.
            comando.CommandText = "select * from estrutura where es_torneio_id = @es_torneio_id AND es_tipo = @es_tipo Order by es_id"
            comando.Parameters.AddWithValue("@es_torneio_id", torneio_id)
            comando.Parameters.AddWithValue("@es_tipo", es_tipo)
            Try
                leitor = comando.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            ' Only "Nivel" rows advance the counter, so breaks take no number. For example, Nivel,
            ' Nivel, Pausa, Nivel show as 1, 2, Pausa, 3.
            contador_nivel = 0
            nivel_exibido = "0"
            Do While fim = 0
                Try
                    If leitor.Read() Then
                        ' A DBNull column skips its assignment, so that field keeps the value from
                        ' the previous row, or the reset value on the first row.
                        If Not IsDBNull(leitor("es_id")) Then es_id = CStr(leitor("es_id"))
                        If Not IsDBNull(leitor("es_nivel")) Then es_nivel = CStr(leitor("es_nivel"))
                        If Not IsDBNull(leitor("es_ante")) Then es_ante = CStr(leitor("es_ante"))
                        If Not IsDBNull(leitor("es_tempo")) Then es_tempo = CInt(leitor("es_tempo"))
                        es_tempo = es_tempo
                        If Not IsDBNull(leitor("es_sblind")) Then es_sblind = CStr(leitor("es_sblind"))
                        If Not IsDBNull(leitor("es_bblind")) Then es_bblind = CStr(leitor("es_bblind"))
                        If Not IsDBNull(leitor("es_estado")) Then my_estado = CStr(leitor("es_estado"))
                        ' A stored state of 1 is shown as "X", and any other value as "-".
                        If my_estado = 1 Then
                            my_estado = "X"
                        Else
                            my_estado = Nothing
                            my_estado = "-"
                        End If
                        ' A type other than these three keeps the previous row's display number.
                        If es_nivel = "Nivel" Then
                            contador_nivel = contador_nivel + 1
                            nivel_exibido = contador_nivel
                        ElseIf es_nivel = "Pausa" Then
                            nivel_exibido = "Pausa"
                        ElseIf es_nivel = "Fim do Dia" Then
                            nivel_exibido = "Fim do Dia"
                        End If
                        With Dgv_Niveis.Rows
                            ' This column order (0 id, 1 type, 2 ante, 3 time, 4 small blind, 5
                            ' big blind, 6 state, 7 display number) is what every cell index below
                            ' relies on.
                            .Add(es_id, es_nivel, es_ante, es_tempo, es_sblind, es_bblind, my_estado, nivel_exibido)
                            .ToString()
                        End With
                        ' prox_estado is set to 1 on a break row but is forced back to 0 after the
                        ' loop.
                        If es_nivel = "Pausa" Then
                            prox_estado = 1
                        End If
                        ' linha matches the index of the row just added because the grid was
                        ' cleared first and each read adds exactly one row.
                        Dgv_Niveis.Rows(linha).Cells(6).ReadOnly = True
                        Dgv_Niveis.Rows(linha).Cells(0).ReadOnly = True
                        ' On a break row only the time cell (3) stays editable. Ante and both
                        ' blinds are forced to "0" and locked, and the row is painted blue.
                        If Dgv_Niveis.Rows(linha).Cells(1).Value = "Pausa" Then
                            Dgv_Niveis.Rows(linha).Cells(2).ReadOnly = True
                            Dgv_Niveis.Rows(linha).Cells(4).ReadOnly = True
                            Dgv_Niveis.Rows(linha).Cells(5).ReadOnly = True
                            Dgv_Niveis.Rows(linha).Cells(3).ReadOnly = False
                            Dgv_Niveis.Rows(linha).Cells(2).Value = "0"
                            Dgv_Niveis.Rows(linha).Cells(4).Value = "0"
                            Dgv_Niveis.Rows(linha).Cells(5).Value = "0"
                            Dgv_Niveis.Rows(linha).Cells(0).Style.BackColor = Color.CornflowerBlue
                            Dgv_Niveis.Rows(linha).Cells(1).Style.BackColor = Color.CornflowerBlue
                            Dgv_Niveis.Rows(linha).Cells(2).Style.BackColor = Color.CornflowerBlue
                            Dgv_Niveis.Rows(linha).Cells(3).Style.BackColor = Color.CornflowerBlue
                            Dgv_Niveis.Rows(linha).Cells(4).Style.BackColor = Color.CornflowerBlue
                            Dgv_Niveis.Rows(linha).Cells(5).Style.BackColor = Color.CornflowerBlue
                            Dgv_Niveis.Rows(linha).Cells(6).Style.BackColor = Color.CornflowerBlue
                            Dgv_Niveis.Rows(linha).Cells(7).Style.BackColor = Color.CornflowerBlue
                        End If
                        ' End-of-day rows are only recoloured green. Their value cells keep the
                        ' editability already set.
                        If Dgv_Niveis.Rows(linha).Cells(1).Value = "Fim do Dia" Then
                            Dgv_Niveis.Rows(linha).Cells(0).Style.BackColor = Color.Green
                            Dgv_Niveis.Rows(linha).Cells(1).Style.BackColor = Color.Green
                            Dgv_Niveis.Rows(linha).Cells(2).Style.BackColor = Color.Green
                            Dgv_Niveis.Rows(linha).Cells(3).Style.BackColor = Color.Green
                            Dgv_Niveis.Rows(linha).Cells(4).Style.BackColor = Color.Green
                            Dgv_Niveis.Rows(linha).Cells(5).Style.BackColor = Color.Green
                            Dgv_Niveis.Rows(linha).Cells(6).Style.BackColor = Color.Green
                            Dgv_Niveis.Rows(linha).Cells(7).Style.BackColor = Color.Green
                        End If
                        ' The play and next-level buttons become enabled only when at least one
                        ' row was read.
                        Btn_Play.Enabled = True
                        Btn_prox_nivel.Enabled = True
                        Dgv_Niveis.Rows(linha).Cells(0).ReadOnly = True
                        linha = linha + 1
                    Else
                        Exit Do
                    End If
                Catch ex As MySqlException
                    ' A MySqlException is reported and the loop ends. Other exceptions
                    ' leave the Sub.
                    MsgBox("Error: " & ex.ToString())
                    Exit Do
                End Try
            Loop
            ' The reader is closed before the connection is reused, since a MySqlConnection allows
            ' only one open reader.
            leitor.Close()
            comando.Dispose()
            prox_estado = 0
            Dgv_Niveis.Columns(6).Visible = True
            Dgv_Niveis.Columns(7).Visible = True
            Try
                ' Locks every cell of the last two grid rows. With fewer than two rows the
                ' negative index throws, and the empty Catch skips the rest of this block.
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(0).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(1).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(2).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(3).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(4).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(5).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(7).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(0).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(1).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(2).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(3).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(4).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(5).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(6).ReadOnly = True
                Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(7).ReadOnly = True
            Catch ex As Exception

            End Try
            OrganizaGridEstruturas()
            ' With one row or none, the add and multiply options are enabled and the three
            ' parameter boxes are zeroed and disabled. With more rows, all of these are disabled.
            If Not Dgv_Niveis.RowCount > 1 Then
                RdbNiveisMultipli.Enabled = True
                RdbNiveisSoma.Enabled = True
                txtNiveisParametroAnte.Enabled = False
                txtNiveisParametroSB.Enabled = False
                txtNiveisParametroBB.Enabled = False
                txtNiveisParametroAnte.Text = "0"
                txtNiveisParametroSB.Text = "0"
                txtNiveisParametroBB.Text = "0"
            Else
                RdbNiveisMultipli.Enabled = False
                RdbNiveisSoma.Enabled = False
                txtNiveisParametroAnte.Enabled = False
                txtNiveisParametroSB.Enabled = False
                txtNiveisParametroBB.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Goes back one level, recalculates the time left until the next break, and resets Timer1 and
    ''' both progress bars from the minute and second text boxes.
    ''' </summary>
    Private Sub Btn_Ant_nivel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ant_nivel.Click
        ' When svp is 0 and the save button is still enabled, the user is warned and nothing else
        ' changes.
        If svp = 0 Then
            If Btn_guardar.Enabled = True Then
                MsgBox("Antes de retonar o torneio, favor salva alterações dos blinds", MsgBoxStyle.Information, "AVISO")
                Exit Sub
            End If
        End If
        ChKFixarPremios_CheckedChanged(sender, e)
        Play = 2
        Btn_prox_nivel.Enabled = True
        Chronometro_dgv1()
        ' Prox_break starts at 0 here; the loop below adds level minutes to it.
        Prox_break = 0
        Btn_pausa.Enabled = False
        Btn_Play.Enabled = True
        Timer3.Stop()

        ''esconde avisa pause
        Lbl_Anim_pausa.Visible = False
        Lbl_Anim_pausa2.Visible = False
        Frm_Telao.Lbl_Anim_pausa2.Visible = False

        ' A level id of "1" is the first level, so going back further is disabled.
        If txt_niv_id.Text = "1" Then
            Btn_Ant_nivel.Enabled = False
            Nivel_pass_1 = 0
        End If

        estado_avancado = "Atras"
        '=================================================================================================
        'inicio buscar avançado
        For i As Integer = ((txt_niv_id.Text) - 1) To 500
            Try
                If Dgv_Niveis.Rows(i).Cells(1).Value = "Pausa" Then
                    Exit For
                End If
                ' An end-of-day or empty type cell hides the break countdown and drops any minutes
                ' summed so far. Prox_break 0 becomes -1 below and is shown as 00.
                If Dgv_Niveis.Rows(i).Cells(1).Value = "Fim do Dia" Or Dgv_Niveis.Rows(i).Cells(1).Value = Nothing Then
                    Prox_break = 0
                    estado = 1
                    Nivel_pass_1 = 0
                    Timer5.Enabled = False
                    Txt_min_prox_break.Text = "00"
                    Txt_segundo_prox_break.Text = "00"
                    Frm_Telao.Txt_min_prox_break.Text = "00:00:00"
                    Txt_min_prox_break.Visible = False
                    Txt_segundo_prox_break.Visible = False
                    Txt_min_prox_break.Visible = False
                    Frm_Telao.Txt_min_prox_break.Visible = False
                    Frm_Telao.Lbl_tProx_pausa.Visible = False
                    Panel11.Visible = False
                    Exit For
                Else
                    If Prox_break = -1 Then
                        Prox_break = 0
                    End If
                    ' Adds the row's time in minutes from column 3. For example, from level 2 with
                    ' two 20-minute rows before a Pausa, Prox_break is 40.
                    Prox_break = Prox_break + Dgv_Niveis.Rows(i).Cells(3).Value
                    Txt_min_prox_break.Visible = True
                    Txt_segundo_prox_break.Visible = True
                    Txt_min_prox_break.Visible = True
                    Frm_Telao.Txt_min_prox_break.Visible = True
                    Frm_Telao.Lbl_tProx_pausa.Visible = True
                    Panel11.Visible = True

                End If

            Catch ex As Exception

            End Try

            retorna_break = i
        Next
        ' One minute is taken off because the seconds box shows 59, so 40 minutes display as
        ' 39:59.
        Prox_break = Prox_break - 1

        ' -1 here means there is no countdown, so both boxes show 00.
        If Prox_break = -1 Then
            Prox_break = "00"
            Txt_segundo_prox_break.Text = "00"
        Else
            Txt_segundo_prox_break.Text = "59"
        End If
        Txt_min_prox_break.Text = Prox_break
        '*************************************************************************************************************************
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
        ' This keeps the 00 set for an empty countdown; otherwise the seconds end as 59.
        If Txt_segundo_prox_break.Text <> "00" Then Txt_segundo_prox_break.Text = "59"
        '*************************************************************************************************************************
        b = 0
        Dim tempo_break As String = Nothing
        Dim horas_break As Integer = 0
        Dim minutos_break As Integer = 0
        ' Splits the minutes into hours and minutes for an HH:MM:SS text with the seconds box, so
        ' 94 minutes give 01:34:59. The zero padding comes from Format with "00", since
        ' horas_break and minutos_break are Integers.
        horas_break = Int(Prox_break / 60)
        If horas_break = "1" Then
            horas_break = "01"
        ElseIf horas_break = "2" Then
            horas_break = "02"
        ElseIf horas_break = "3" Then
            horas_break = "03"
        ElseIf horas_break = "4" Then
            horas_break = "04"
        ElseIf horas_break = "5" Then
            horas_break = "05"
        ElseIf horas_break = "6" Then
            horas_break = "06"
        ElseIf horas_break = "7" Then
            horas_break = "07"
        ElseIf horas_break = "8" Then
            horas_break = "08"
        ElseIf horas_break = "9" Then
            horas_break = "09"
        ElseIf horas_break = "0" Then
            horas_break = "00"
        End If

        ' Mod 60 keeps the minutes below an hour; the hours come from the division above.
        minutos_break = (Prox_break Mod 60)
        If minutos_break = "1" Then
            minutos_break = "01"
        ElseIf minutos_break = "2" Then
            minutos_break = "02"
        ElseIf minutos_break = "3" Then
            minutos_break = "03"
        ElseIf minutos_break = "4" Then
            minutos_break = "04"
        ElseIf minutos_break = "5" Then
            minutos_break = "05"
        ElseIf minutos_break = "6" Then
            minutos_break = "06"
        ElseIf minutos_break = "7" Then
            minutos_break = "07"
        ElseIf minutos_break = "8" Then
            minutos_break = "08"
        ElseIf minutos_break = "9" Then
            minutos_break = "09"
        ElseIf minutos_break = "0" Then
            minutos_break = "00"
        End If
        tempo_break = Format((horas_break), "00") + ":" + Format((minutos_break), "00") + ":" + Txt_segundo_prox_break.Text
        Txt_Tempo_proximo_pausa.Text = tempo_break
        '**************************************************************************************************************
        Try
            ' The Up button is disabled when the current minutes plus one equal the level's full
            ' time, for example "19" on a 20-minute level. A failed conversion leaves the Sub
            ' before the timer is reset.
            If CInt(Txt_Minutos.Text + 1) = Dgv_Niveis.Rows(txt_niv_id.Text - 1).Cells(3).Value Then
                Btn_Up.Enabled = False
            Else
                Btn_Up.Enabled = True
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        '*******************************************************************************************************
        Try
            If Txt_Minutos.Text = "01" Then
                ' This is the general formula with one minute: 60000 plus the seconds.
                Timer1.Interval = (txt_Segundos.Text * 1000) + 60000
                ProgressBar1.Maximum = (txt_Segundos.Text * 1000) + 60000
                Frm_Telao.ProgressBar1.Maximum = (txt_Segundos.Text * 1000) + 60000
                ProgressBar1.Value = 0
                Frm_Telao.ProgressBar1.Value = 0
            ElseIf Txt_Minutos.Text = "00" Then
                Dim Valor_novo As Integer
                Valor_novo = 59000 - (txt_Segundos.Text * 1000)
                Valor_novo = 59000 - Valor_novo
                Timer1.Interval = Valor_novo
                ProgressBar1.Maximum = Valor_novo
                Frm_Telao.ProgressBar1.Maximum = Valor_novo
                ProgressBar1.Value = 0
                Frm_Telao.ProgressBar1.Value = 0
            Else
                ' Each minute counts as 60000 ms, plus 1000 ms per unit of
                ' txt_Segundos. For example, 10 minutes and 30 seconds give 10*60000 + 30000 =
                ' 630000 ms. The timer and both progress bars get the same value, so the bars on
                ' both forms fill in step with one tick.
                Timer1.Interval = ((Txt_Minutos.Text) * 60000) + ((txt_Segundos.Text) * 1000)
                ProgressBar1.Maximum = ((Txt_Minutos.Text) * 60000) + ((txt_Segundos.Text) * 1000)
                Frm_Telao.ProgressBar1.Maximum = ((Txt_Minutos.Text) * 60000) + ((txt_Segundos.Text) * 1000)
                ProgressBar1.Value = 0
                Frm_Telao.ProgressBar1.Value = 0
            End If
        Catch ex As Exception

        End Try
        '*************************************************************************************************************************
        Frm_Telao.CorProgres()
        Frm_Telao.CorProgres()
    End Sub
End Class
