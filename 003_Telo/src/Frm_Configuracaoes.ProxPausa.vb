' Computes and shows the time left until the next break in a tournament level grid, and copies
' tournament figures from this settings form onto the display form Frm_Telao. Prox_Pausa walks the
' rows of Dgv_Niveis from the current level, adding up level durations until it reaches a "Pausa"
' row, then writes the countdown to both forms. Pausa_atras redraws that countdown when stepping
' backwards, using totals that Prox_Pausa saved in Pausa_reg. The fields Prox_break, conta_pausa
' and estado carry state from one call to the next. Other handlers delete or start a manual
' structure in MySQL, apply a background colour, and renumber level rows when an edit begins.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_Configuracaoes
    Inherits Form

#Region "Manual"


    ''' <summary>
    ''' Recomputes the next-break countdown. Prox_break holds the running total in minutes,
    ''' Pausa_reg and pausa_id keep one entry per break found, indexed by conta_pausa, and estado =
    ''' 1 tells the next call to restart the total at zero.
    ''' </summary>
    Public Sub Prox_Pausa()
        ' Nothing is computed until a tournament or manual structure is selected in whichever
        ' source is active.
        If (Rdb_torneios.Checked = True) Then
            If Cbo_torneios.Text = Nothing Then
                Exit Sub
            End If
        End If
        If (Rdb_Manual.Checked = True) Then
            If Cbo_manual.Text = Nothing Then
                Exit Sub
            End If
        End If

        ' While the current level is itself a break, there is no "next break" to count down, so
        ' the countdown is hidden on both forms.
        If LbL_niv.Text = "Pausa" Then
            Txt_min_prox_break.Visible = False
            Txt_segundo_prox_break.Visible = False

            Frm_Telao.Txt_min_prox_break.Visible = False
            Frm_Telao.Lbl_tProx_pausa.Visible = False

            Txt_min_prox_break.Visible = False
            Panel11.Visible = False
        Else

            ' Moving forward, the scan starts at the row index in chrono_frente.
            If estado_avancado = "Frente" Then
                id_prox = chrono_frente
            ElseIf estado_avancado = "Atras" Then
                ' Moving backward does not rescan the grid. conta_pausa is stepped back one slot,
                ' clamped so it never goes below 0, the total stored for that break is restored
                ' from Pausa_reg, and Pausa_atras redraws it.
                If conta_pausa > 0 Then

                Else
                    conta_pausa = 0
                End If
                conta_pausa = conta_pausa - 1
                If conta_pausa < 0 Then
                    conta_pausa = 0
                End If

                Prox_break = Pausa_reg(conta_pausa)
                Pausa_atras()
                conta_pausa = conta_pausa - 1
                Exit Sub
            End If

            ' estado = 2 makes this call do nothing except clear the flag back to 0.
            If estado = 2 Then
                estado = 0
                Exit Sub
            End If
            ' When the loop ends early, pb keeps the index of the row that stopped it. When no row
            ' stops it, pb ends at RowCount.
            For pb = id_prox To Dgv_Niveis.RowCount - 1

                ' A break found on an earlier call set estado = 1, so the total restarts here for
                ' the stretch after that break.
                If estado = 1 Then
                    Prox_break = 0
                    estado = 0
                End If

                ' Any row that throws, such as a non-numeric duration, is skipped silently and the
                ' scan moves on to the next row.
                Try
                    ' Column 1 holds the level type and column 3 its duration. On a break row, the
                    ' total gathered so far is stored in the next Pausa_reg slot together with the
                    ' row's column 0 number, so a later backward step can restore it.
                    If (Dgv_Niveis.Rows(pb).Cells(1).Value = "Pausa") Then

                        conta_pausa += 1
                        Pausa_reg(conta_pausa) = Prox_break
                        pausa_id(conta_pausa) = Dgv_Niveis.Rows(pb).Cells(0).Value
                        estado = 1
                        Exit For
                    ElseIf (Dgv_Niveis.Rows(pb).Cells(1).Value = "Fim do Dia") Or (Dgv_Niveis.Rows(pb).Cells(1).Value = Nothing) Then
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

                        Txt_min_prox_break.Visible = False
                        Panel11.Visible = False
                        Exit For
                    Else

                        ' -1 is the value left by the decrement at the end of an earlier call, so
                        ' it is reset before adding.
                        If Prox_break = -1 Then
                            Prox_break = 0
                        End If
                        ' Each ordinary level adds its minutes. For example, levels of 20 and 15
                        ' before a break give 35.
                        Prox_break += Dgv_Niveis.Rows(pb).Cells(3).Value
                        Txt_min_prox_break.Visible = True
                        Txt_segundo_prox_break.Visible = True

                        Frm_Telao.Txt_min_prox_break.Visible = True
                        Frm_Telao.Lbl_tProx_pausa.Visible = True

                        Txt_min_prox_break.Visible = True
                        Panel11.Visible = True
                    End If
                Catch ex As Exception

                End Try
            Next
            ' The display shows whole minutes minus one plus 59 seconds. For example, a total of
            ' 35 becomes "34" minutes and "59" seconds. A total of 0 becomes -1, which is shown as
            ' 00:00.
            Prox_break = Prox_break - 1

            If Prox_break = -1 Then
                Prox_break = "00"
                Txt_segundo_prox_break.Text = "00"
            Else
                Txt_segundo_prox_break.Text = "59"
            End If
            Txt_min_prox_break.Text = Prox_break
            ' Pads a single digit to two digits for the minutes box. Values of 10 and above are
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
            Else
                'Nada'
            End If

            If Txt_segundo_prox_break.Text <> "00" Then
                Txt_segundo_prox_break.Text = "59"
            End If

            ' Checks again the row where the scan stopped. When the loop ran past the last row,
            ' the index is out of range and the exception is ignored.
            Try
                If (Dgv_Niveis.Rows(pb).Cells(1).Value = "Fim do Dia") Then
                    Prox_break = 0
                    estado = 1
                    Timer5.Enabled = False
                    Txt_min_prox_break.Text = "00"
                    Txt_segundo_prox_break.Text = "00"
                End If
            Catch ex As Exception

            End Try

            Dim xst As Integer = 0
            b = 0
            Dim xtext_end As String = Nothing
            Dim xt_maior As Integer = 0
            Dim xt_desc As Integer = 0


            If Prox_break = "1" Then
                Prox_break = "01"
            ElseIf Prox_break = "2" Then
                Prox_break = "02"
            ElseIf Prox_break = "3" Then
                Prox_break = "03"
            ElseIf Prox_break = "4" Then
                Prox_break = "04"
            ElseIf Prox_break = "5" Then
                Prox_break = "05"
            ElseIf Prox_break = "6" Then
                Prox_break = "06"
            ElseIf Prox_break = "7" Then
                Prox_break = "07"
            ElseIf Prox_break = "8" Then
                Prox_break = "08"
            ElseIf xt_desc = "9" Then
                Prox_break = "09"
            ElseIf Prox_break = "0" Then
                Prox_break = "00"
            Else

            End If


            ' The minute total is split into hours and remaining minutes for the combined hh:mm:ss
            ' text.
            xt_desc = Int(Prox_break Mod 60)
            If xt_desc = "1" Then
                xt_desc = "01"
            ElseIf xt_desc = "2" Then
                xt_desc = "02"
            ElseIf xt_desc = "3" Then
                xt_desc = "03"
            ElseIf xt_desc = "4" Then
                xt_desc = "04"
            ElseIf xt_desc = "5" Then
                xt_desc = "05"
            ElseIf xt_desc = "6" Then
                xt_desc = "06"
            ElseIf xt_desc = "7" Then
                xt_desc = "07"
            ElseIf xt_desc = "8" Then
                xt_desc = "08"
            ElseIf xt_desc = "9" Then
                xt_desc = "09"
            ElseIf xt_desc = "0" Then
                xt_desc = "00"
            Else

            End If

            ' Int keeps only the whole hours. For example, a total of 89 gives xt_maior = 1 and
            ' xt_desc = 29.
            xt_maior = Int(Prox_break / 60)
            If xt_maior = "1" Then
                xt_maior = "01"
            ElseIf xt_maior = "2" Then
                xt_maior = "02"
            ElseIf xt_maior = "3" Then
                xt_maior = "03"
            ElseIf xt_maior = "4" Then
                xt_maior = "04"
            ElseIf xt_maior = "5" Then
                xt_maior = "05"
            ElseIf xt_maior = "6" Then
                xt_maior = "06"
            ElseIf xt_maior = "7" Then
                xt_maior = "07"
            ElseIf xt_maior = "8" Then
                xt_maior = "08"
            ElseIf xt_maior = "9" Then
                xt_maior = "09"
            ElseIf xt_maior = "0" Then
                xt_maior = "00"
            Else

            End If

            xt_desc = Int(Prox_break Mod 60)
            If xt_desc = "1" Then
                xt_desc = "01"
            ElseIf xt_desc = "2" Then
                xt_desc = "02"
            ElseIf xt_desc = "3" Then
                xt_desc = "03"
            ElseIf xt_desc = "4" Then
                xt_desc = "04"
            ElseIf xt_desc = "5" Then
                xt_desc = "05"
            ElseIf xt_desc = "6" Then
                xt_desc = "06"
            ElseIf xt_desc = "7" Then
                xt_desc = "07"
            ElseIf xt_desc = "8" Then
                xt_desc = "08"
            ElseIf xt_desc = "9" Then
                xt_desc = "09"
            ElseIf xt_desc = "0" Then
                xt_desc = "00"
            Else

            End If
            ' Format$ with "00" pads both parts. With a total of 89 the result is "01:29:59", and
            ' with 34 it is "00:34:59".
            xtext_end = Format$(xt_maior, "00") & ":" & Format$(xt_desc, "00") & ":" & Txt_segundo_prox_break.Text
            Txt_Tempo_proximo_pausa.Text = xtext_end
        End If
    End Sub

    ''' <summary>
    ''' Redraws the minute and second boxes from the Prox_break value restored by Prox_Pausa. It
    ''' uses the same minus-one and 59-second rule, but it does not update Txt_Tempo_proximo_pausa.
    ''' </summary>
    Public Sub Pausa_atras()

        Txt_min_prox_break.Visible = True
        Txt_segundo_prox_break.Visible = True


        Frm_Telao.Txt_min_prox_break.Visible = True
        Frm_Telao.Lbl_tProx_pausa.Visible = True

        Panel11.Visible = True
        ' For example, a restored total of 20 is shown as "19" and "59". A restored 0 becomes -1,
        ' which is shown as "00" and "00".
        Prox_break = Prox_break - 1

        If Prox_break = -1 Then
            Prox_break = "00"
            Txt_segundo_prox_break.Text = "00"
        Else
            Txt_segundo_prox_break.Text = "59"
        End If
        Txt_min_prox_break.Text = Prox_break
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
        Else
            'Nada'
        End If

        If Txt_segundo_prox_break.Text <> "00" Then
            Txt_segundo_prox_break.Text = "59"
        End If
    End Sub

#End Region

#Region "Frm_Ferramentas"

    ''' <summary>
    ''' Runs when the eliminated-players box changes. It mirrors that box to the display and
    ''' recomputes the average stack as total chips divided by the player count.
    ''' </summary>
    Private Sub Txt_jog_activo_Changed(sender As Object, e As EventArgs) Handles Txt_jog_eliminado.TextChanged
        Try
            Frm_Telao.lbl_jog_activo.Text = Txt_jog_eliminado.Text
        Catch ex As Exception

        End Try

        ' Both inputs are cleared first, so a failed conversion below cannot leave an old value in
        ' use.
        tr_fichas_total = Nothing
        qtd_jog_eliminado = Nothing
        If txt_tot_fichas.Text = Nothing Then
            txt_tot_fichas.Text = Nothing
        End If
        If Txt_jog_eliminado.Text = Nothing Then
            Txt_jog_eliminado.Text = Nothing
        End If
        Try
            ' Text is converted to the field's type. A non-numeric entry throws, the exception is
            ' ignored, and the field stays cleared.
            tr_fichas_total = txt_tot_fichas.Text
        Catch ex As Exception

        End Try

        Try
            qtd_jog_eliminado = Txt_jog_eliminado.Text
        Catch ex As Exception

        End Try
        Try
            ' If the conversion or the division throws, Txt_media keeps its previous text. Setting
            ' Txt_media here also triggers its TextChanged handler, which copies the value to the
            ' display.
            media = tr_fichas_total / qtd_jog_eliminado
            Txt_media.Text = media
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Txt_media_Leave(sender As Object, e As EventArgs) Handles Txt_media.Leave
        Txt_media.Text = Txt_media.Text
    End Sub

    ''' <summary>
    ''' Each of these TextChanged handlers copies a box on this form to its matching label on
    ''' Frm_Telao, and ignores any failure.
    ''' </summary>
    Private Sub Txt_media_TextChanged_1(sender As Object, e As EventArgs) Handles Txt_media.TextChanged
        Try
            Frm_Telao.Lbl_media.Text = Txt_media.Text
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Txt_rebuy_TextChanged(sender As Object, e As EventArgs) Handles Txt_rebuy.TextChanged
        Try
            Frm_Telao.Lbl_Rebuy.Text = Txt_rebuy.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Txt_AddOn_TextChanged(sender As Object, e As EventArgs) Handles Txt_AddOn.TextChanged
        Try
            Frm_Telao.Lbl_Addon.Text = Txt_AddOn.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Txt_Entradas_TextChanged(sender As Object, e As EventArgs) Handles Txt_Entradas.TextChanged
        Try
            Frm_Telao.Lbl_Entradas.Text = Txt_Entradas.Text
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Novo Manual "

    ''' <summary>
    ''' The combo text is split on hyphens and the last part is used as the manual id. Nothing
    ''' happens with an empty combo.
    ''' </summary>
    Private Sub Btn_delete_manual_Click(sender As Object, e As EventArgs) Handles Btn_delete_manual.Click
        ' The connection is closed and reopened so that each delete starts on a freshly opened
        ' connection.
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim Reader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        If Cbo_manual.Text = Nothing Then
            connection.Close()
            Exit Sub
        End If
        Dim Comb As String = Cbo_manual.Text
        Dim Partes As String() = Comb.Split(New Char() {"-"c})

        es_tipo = Nothing

        ' "M" restricts the estrutura delete to structure rows of a manual entry.
        es_tipo = "M"

        cmd.CommandText = "delete from telao_tr_manual where tm_tr_id = @id"
        ' The same command object is reused for the second delete, so this @id value also applies
        ' there.
        cmd.Parameters.AddWithValue("@id", Partes(Math.Max(Partes.Length - 1, 1)))

        ' If the manual row cannot be deleted, the method stops before touching estrutura.
        Try
            Reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        connection.Close()
        connection.Open()
        ' Only CommandText changes here. The existing @id parameter is kept and @tipo is added.
        cmd.CommandText = "delete from estrutura where es_torneio_id = @id AND es_tipo = @tipo"
        cmd.Parameters.AddWithValue("@tipo", es_tipo)

        Try
            Reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        connection.Close()

        'REFRESCAR O COMBO AO ELIMINAR
        Ler_telao_manual()
        Ler_niveis_torneio_manual()
        Limpa()
        Frm_Telao.Lbl_Nome_Torneios.Text = Nothing

        altera = 0

    End Sub

    ''' <summary>
    ''' Resets the form for entering a new manual structure. It clears the grid and prizes, blanks
    ''' the display labels, and unlocks the controls needed for editing.
    ''' </summary>
    Private Sub Btn_novo_manual_Click(sender As Object, e As EventArgs) Handles Btn_novo_manual.Click
        ' Unchecking and rechecking the active radio button raises its CheckedChanged event again,
        ' so its loading logic runs once more.
        If Rdb_torneios.Checked = True Then
            Rdb_torneios.Checked = False
            Rdb_torneios.Checked = True
        End If

        If Rdb_Manual.Checked = True Then
            Rdb_Manual.Checked = False
            Rdb_Manual.Checked = True
        End If

        Limpa()

        LimpaPremiacaoTelao()
        ' Prize data is read and then the grid rows are cleared, so the grid starts with only the
        ' single "1º" row added below. Any failure in reading is ignored.
        Try
            Ler_premiacao()
            DgvPremio.Rows.Clear()
        Catch ex As Exception

        End Try

        DgvPremio.Rows.Add("1º", "")

        Frm_Telao.Lbl_Nome_Torneios.Text = Nothing
        Frm_Telao.Lbl_Tempo_chrono.Text = "00:00"
        Frm_Telao.Lbl_BlindsAtual.Text = Nothing
        Frm_Telao.LblAntAtual.Text = Nothing
        Frm_Telao.Lbl_proximo_Blinds.Text = Nothing
        Lbl_Nivel_visual_cliente.Text = "0"
        Txt_Tempo_proximo_pausa.Text = "00:00:00"
        EnabledOpcao()
        Btn_delete_manual.Enabled = False
        Btn_Duplicar.Enabled = False


        ' DropDown style lets the user type a new name instead of picking an existing one.
        Cbo_manual.DropDownStyle = ComboBoxStyle.DropDown
        Cbo_manual.Text = Nothing
        Cbo_manual.Focus()

        altera = 0

        Dgv_Niveis.Enabled = True
        Dgv_Niveis.ReadOnly = False
        ' Column 0 holds generated row numbers, and columns 6 and 7 are not user-editable, so
        ' these stay read-only while the rest of the grid is editable.
        Dgv_Niveis.Columns(0).ReadOnly = True

        Dgv_Niveis.Columns(7).ReadOnly = True
        Dgv_Niveis.Columns(6).ReadOnly = True
        Btn_guardar.Enabled = True
        Cbo_manual.Enabled = True

    End Sub

    ''' <summary>
    ''' Sets the default display options: every statistic is shown on the display form, and the
    ''' prize panel is off.
    ''' </summary>
    Public Sub EnabledOpcao()
        Chk_jogadores_telao.Checked = True
        Chk_tot_fichas_telao.Checked = True
        Chk_media_telao.Checked = True
        Chk_entrada_telao.Checked = True
        Chk_rebuy_telao.Checked = True
        Chk_addon_telao.Checked = True
        Chk_premio_telao.Checked = False
    End Sub


#End Region

#Region "cores do sistema"

    ''' <summary>
    ''' Applies the colour named in fondo_cor to the display form, and does nothing when no colour
    ''' name is set.
    ''' </summary>
    Public Sub Cor_sistema()
        If fondo_cor = Nothing Then
            Exit Sub
        End If
        Try
            aColor = Color.FromName(fondo_cor)
            ' The background image is removed because it would otherwise cover the new background
            ' colour.
            Frm_Telao.BackgroundImage = Nothing
            Frm_Telao.BackColor = aColor
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Marks the configuration as changed, lets the user pick a colour in a modal dialog, applies
    ''' it, and clears fondo_imagen so the colour takes the place of any stored image.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Btn_Cor_Fondo.Click
        Btn_gravar_config.Enabled = True
        FrmSisteCor.ShowDialog()
        Cor_sistema()
        fondo_imagen = Nothing

    End Sub

    ''' <summary>
    ''' Before an edit begins, this handler hides columns 6 and 7, enables saving, and records the
    ''' current row's index, ante, time and blinds. It then renumbers column 0.
    ''' </summary>
    Private Sub Dgv_Niveis_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles Dgv_Niveis.CellBeginEdit
        Dgv_Niveis.Columns(6).Visible = False
        Dgv_Niveis.Columns(7).Visible = False
        Btn_guardar.Enabled = True

        Try
            linCancelar = Dgv_Niveis.CurrentRow.Index
            antes_ante = Dgv_Niveis.CurrentRow.Cells("Column4").Value
            tempo_ante = Dgv_Niveis.CurrentRow.Cells("Column3").Value
            SBlind_ante = Dgv_Niveis.CurrentRow.Cells("Dgv_Txt_Small_Bling").Value
            BBlind_ante = Dgv_Niveis.CurrentRow.Cells("Dgv_Txt_Big_Bling").Value
        Catch ex As Exception
            ' Without a current row, the values cannot be recorded and the handler stops before
            ' renumbering.
            Exit Sub
        End Try


        Dim i As Integer = 0
        Dim conta_r As Integer = 0
        i = 0
        ' Each row i gets the number i + 1 in column 0, which is then locked. With three rows the
        ' result is 1, 2, 3. The handler exits once i reaches RowCount.
        For f As Integer = 0 To Dgv_Niveis.RowCount
            f = i
            If f = 0 Then
                Dgv_Niveis.Rows(i).Cells(0).Value = 1
                conta_r = 1
            End If
            Try
                Dgv_Niveis.Rows(i).Cells(0).Value = Nothing
                Dgv_Niveis.Rows(i).Cells(0).Value = conta_r
                Dgv_Niveis.Rows(i).Cells(0).ReadOnly = True
                conta_r = conta_r + 1
            Catch ex As Exception
                Dgv_Niveis.Rows(i).Cells(0).ReadOnly = True
                Exit For
            End Try
            i = i + 1
            If i = Dgv_Niveis.RowCount Then
                Exit Sub
            End If
        Next
    End Sub

#End Region

End Class
