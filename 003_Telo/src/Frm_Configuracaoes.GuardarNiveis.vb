' Saves a tournament's blind-level grid to the estrutura table and handles the Guardar button that
' drives that save. It also snapshots and restores the running clock display.
' Inclui_niveis_torneio_manual resolves the tournament id, deletes its old 'M' rows, then inserts
' one row per numbered grid line until the "Fim do Dia" marker. Salvar_modificacao_telao_rodando
' and Botar_modificacoes_telao_rodando are a pair sharing the *_telao_rodando fields: the first
' copies the clock state out, the second writes it back and refreshes Frm_Telao. Btn_guardar_Click
' locks the grid's last rows and, depending on the selected radio button, runs the manual or
' tournament save sequence.
Imports System.ComponentModel
Imports System.Threading
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the grid into estrutura for the manual tournament shown in Cbo_manual, always with
    ''' es_tipo "M". The id comes from the database when altera is 0 and from the combo text
    ''' otherwise.
    ''' </summary>
    Public Sub Inclui_niveis_torneio_manual()
        Dim comando As MySqlCommand = connection.CreateCommand
        Dim resultado2 As MySqlDataReader = Nothing
        ' With no tournament in the combo, nothing is deleted or inserted.
        If Cbo_manual.Text = vbNullString Then Exit Sub
        es_tipo = Nothing
        es_tipo = "M"
        ' When altera is 0 the id is whichever tm_tr_id is largest at that moment, so the matching
        ' telao_tr_manual row has to be inserted before this runs.
        If altera = 0 Then
            ' Each Close/Open pair drops the reader left open by the previous ExecuteReader, so
            ' the next command on the same connection can run.
            connection.Close()
            connection.Open()
            comando.CommandText = Nothing
            comando.CommandText = "Select max(tm_tr_id) As tm_tr_id FROM telao_tr_manual"

            Try
                resultado2 = comando.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            If resultado2.Read Then
                ' On an empty table max() returns NULL, and tm_tr_id then keeps whatever value it
                ' already held.
                If Not IsDBNull(resultado2.Item("tm_tr_id")) Then
                    tm_tr_id = resultado2.Item("tm_tr_id")
                End If
            End If

            connection.Close()
            connection.Open()
        Else
            ' Expects combo text like "name-12". The piece after the last dash is the id, and
            ' text without a dash throws here.
            Dim words As String() = Cbo_manual.Text.Split(New Char() {"-"})
            tm_tr_id = words(Math.Max(words.Length - 1, 1))
        End If

        ' uu_id is set to the same id that the delete and inserts use.
        uu_id = 0
        uu_id = tm_tr_id
        connection.Close()
        connection.Open()
        comando.CommandText = Nothing
        ' Deleting first makes the save a full replace. If the delete fails, the message is shown
        ' and nothing is inserted.
        comando.CommandText = "delete from estrutura where es_torneio_id = " & tm_tr_id & " AND es_tipo='" & es_tipo & "'"

        Try
            resultado2 = comando.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' linha is advanced by hand in step with the For Each, and every cell is read through it
        ' rather than through oRow.
        Dim oRow As DataGridViewRow
        Dim linha As Integer
        Dim sn As String
        Dim pr As String = Nothing
        linha = 0

        For Each oRow In Dgv_Niveis.Rows
            sn = Dgv_Niveis.Rows(linha).Cells(0).Value

            ' A row whose first cell is empty, zero or not a number gets es_id 0 and is skipped
            ' entirely.
            If IsNumeric(sn) = False Then
                es_id = 0
            Else
                es_id = Dgv_Niveis.Rows(linha).Cells(0).Value
            End If

            If es_id > 0 Then
                ' A DBNull cell leaves the shared field unchanged, so it inherits the previous
                ' row's value rather than being blanked.
                If Not IsDBNull(Dgv_Niveis.Rows(linha).Cells(1).Value) Then
                    es_nivel = Dgv_Niveis.Rows(linha).Cells(1).Value
                End If

                If Not IsDBNull(Dgv_Niveis.Rows(linha).Cells(2).Value) Then
                    es_ante = CStr(Dgv_Niveis.Rows(linha).Cells(2).Value)
                End If

                If Not IsDBNull(Dgv_Niveis.Rows(linha).Cells(3).Value) Then
                    es_tempo = Dgv_Niveis.Rows(linha).Cells(3).Value
                End If

                If Not IsDBNull(Dgv_Niveis.Rows(linha).Cells(4).Value) Then
                    es_sblind = CStr(Dgv_Niveis.Rows(linha).Cells(4).Value)
                End If

                If Not IsDBNull(Dgv_Niveis.Rows(linha).Cells(5).Value) Then
                    es_bblind = CStr(Dgv_Niveis.Rows(linha).Cells(5).Value)
                End If

                pr = es_nivel

                ' The "Fim do Dia" row ends the loop: it is not inserted, and no row after it is
                ' saved.
                If es_nivel = "Fim do Dia" Then
                    Exit For
                Else
                    connection.Close()
                    connection.Open()
                    comando.CommandText = "insert into estrutura (es_torneio_id, es_id, es_nivel, es_ante, es_tempo, es_sblind, es_bblind, es_tipo) values(@es_torneio_id, @es_id, @es_nivel, @es_ante, @es_tempo, @es_sblind, @es_bblind, @es_tipo)"
                    ' Parameters are cleared first so each insert carries exactly one set of
                    ' values.
                    comando.Parameters.Clear()
                    comando.Parameters.AddWithValue("@es_torneio_id", tm_tr_id)
                    comando.Parameters.AddWithValue("@es_id", es_id)
                    ' A Nothing level name or type is stored as an empty string rather than passed
                    ' as null.
                    comando.Parameters.AddWithValue("@es_nivel", If(es_nivel, ""))
                    comando.Parameters.AddWithValue("@es_ante", Convert.ToString(es_ante))
                    comando.Parameters.AddWithValue("@es_tempo", es_tempo)
                    comando.Parameters.AddWithValue("@es_sblind", Convert.ToString(es_sblind))
                    comando.Parameters.AddWithValue("@es_bblind", Convert.ToString(es_bblind))
                    comando.Parameters.AddWithValue("@es_tipo", If(es_tipo, ""))

                    ' A failed insert only shows its message; the loop goes on with the next row,
                    ' so a save can end up partial.
                    Try
                        resultado2 = comando.ExecuteReader
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If
            End If

            linha = linha + 1
        Next

        connection.Close()
        connection.Open()
        pri_torneio = 0
    End Sub

    ''' <summary>
    ''' Captures the running clock's display state into the *_telao_rodando fields so
    ''' Botar_modificacoes_telao_rodando can put it back later.
    ''' </summary>
    Public Sub Salvar_modificacao_telao_rodando()
        nome_nivel_telao_rodando = LbL_niv.Text
        nivel_telao_rodando = Lbl_Nivel_visual_cliente.Text
        minutos_telao_rodando = Txt_Minutos.Text
        segundos_telao_rodando = txt_Segundos.Text
        tempo_novo_torneio_rodando = tempo_novo
        chrono_frente_telao_rodando = chrono_frente
        tempo_prox_pausa_telao_rodando = Txt_Tempo_proximo_pausa.Text
        progressbar_telao_rodando = ProgressBar1.Value
    End Sub

    ''' <summary>
    ''' Restores the state saved by Salvar_modificacao_telao_rodando onto this form and Frm_Telao,
    ''' then redraws the big screen's clock.
    ''' </summary>
    Public Sub Botar_modificacoes_telao_rodando()
        LbL_niv.Text = nome_nivel_telao_rodando
        Lbl_Nivel_visual_cliente.Text = nivel_telao_rodando
        Txt_Minutos.Text = minutos_telao_rodando
        txt_Segundos.Text = segundos_telao_rodando
        tempo_novo = tempo_novo_torneio_rodando

        ' Timer.Interval rejects values below 1, so a zero or unset stored interval is ignored and
        ' the timer keeps its current interval.
        Try
            Timer1.Interval = tempo_novo_torneio_rodando
        Catch ex As Exception
        End Try

        chrono_frente = chrono_frente_telao_rodando
        Txt_Tempo_proximo_pausa.Text = tempo_prox_pausa_telao_rodando
        ProgressBar1.Value = progressbar_telao_rodando
        Frm_Telao.ProgressBar1.Value = progressbar_telao_rodando
        ' Single-digit text is padded to two digits, for example "7" becomes "07". Text such as
        ' "12" or "07" is left as is.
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

        If txt_Segundos.Text = "1" Then
            txt_Segundos.Text = "01"
        ElseIf txt_Segundos.Text = "2" Then
            txt_Segundos.Text = "02"
        ElseIf txt_Segundos.Text = "3" Then
            txt_Segundos.Text = "03"
        ElseIf txt_Segundos.Text = "4" Then
            txt_Segundos.Text = "04"
        ElseIf txt_Segundos.Text = "5" Then
            txt_Segundos.Text = "05"
        ElseIf txt_Segundos.Text = "6" Then
            txt_Segundos.Text = "06"
        ElseIf txt_Segundos.Text = "7" Then
            txt_Segundos.Text = "07"
        ElseIf txt_Segundos.Text = "8" Then
            txt_Segundos.Text = "08"
        ElseIf txt_Segundos.Text = "9" Then
            txt_Segundos.Text = "09"
        ElseIf txt_Segundos.Text = "0" Then
            txt_Segundos.Text = "00"
        End If

        ' The big-screen label is built from the padded values, for example minutes "07" and
        ' seconds "05" show as "07 : 05".
        Frm_Telao.CorProgres()
        Frm_Telao.Lbl_Tempo_chrono.Text = Txt_Minutos.Text & " : " & txt_Segundos.Text
    End Sub


    ''' <summary>
    ''' Saves the edited level structure, then refreshes the running display. Which sequence runs
    ''' depends on the Rdb_Manual or Rdb_torneios radio button.
    ''' </summary>
    Private Sub Btn_guardar_Click(sender As Object, e As EventArgs) Handles Btn_guardar.Click
        ' svp stays 1 for the whole save and is reset to 0 at the end.
        svp = 1

        ' More than one row is needed for both RowCount-2 and RowCount-1 to be valid row indexes.
        If Dgv_Niveis.RowCount > 1 Then
            Botar_FimdoDia()
            OrganizaGridEstruturas()
            ' In the second-to-last row only the first cell stays editable. In the last row cells
            ' 1 to 5 are locked.
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(0).ReadOnly = False
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(1).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(2).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(3).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(4).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(5).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(1).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(2).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(3).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(4).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 1).Cells(5).ReadOnly = True
        End If

        ' Manual mode writes the tournament and its structure, copies the running display, and
        ' locates the level. It then reloads the manual list and reselects the tournament by
        ' Torneio_nome so the grid shows the saved data.
        If Rdb_Manual.Checked = True Then
            Gravar_manual()
            Altera_estrutura()
            Telao_rodando_Copiar()
            Btn_acha_nivel_Click(sender, e)
            Btn_guardar.Enabled = False
            Ler_telao_manual()
            Cbo_manual.Text = Torneio_nome
            Cbo_manual_SelectedIndexChanged(sender, e)
        End If

        If Rdb_torneios.Checked = True Then
            Altera_estrutura()
            ' salva_em_pausa is 1 only while the display is copied and the level is located, and
            ' it is back to 0 afterwards.
            salva_em_pausa = 1
            Telao_rodando_Copiar()
            Btn_acha_nivel_Click(sender, e)
            salva_em_pausa = 0
        End If

        Btn_guardar.Enabled = False

        ' With fewer than two rows RowCount-2 is negative and the indexer throws. The Try swallows
        ' that and skips the locking.
        Try
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(0).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(2).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(3).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(4).ReadOnly = True
            Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(5).ReadOnly = True
        Catch ex As Exception
        End Try
        ' Columns 6 and 7 are shown again once the save finishes.
        Dgv_Niveis.Columns(6).Visible = True
        Dgv_Niveis.Columns(7).Visible = True
        svp = 0
        ' When altera is 0 the grid is emptied after saving.
        If altera = 0 Then Dgv_Niveis.Rows.Clear()
    End Sub

End Class
