' Drives the level structure of a tournament clock: stepping back one level in the grid of levels,
' loading a manual tournament picked in its combo box, reading that tournament's sales totals for
' the display screen, and saving the grid as a tournament's structure. A tournament is chosen by
' combo text whose last '-'-separated piece is its numeric id, and estrutura rows are keyed by
' tournament id, level id and type, "S" for the tournaments combo or "M" for the manual one.
' Form-level fields such as chrono_atras, estado_avancado, tc_tr_id and es_tipo carry state
' between calls, and the shared connection is closed and reopened around each statement.
' Frm_Telao's labels are copied from this form's fields.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the clock one level back. After a forward move (estado_avancado is "Frente") the
    ''' target index is the current level id minus one and a state row is cleared first; otherwise
    ''' the stored index just drops by one. The row at chrono_atras fills the current-level fields
    ''' and the row after it fills the "next" fields, that level's es_estado is set to 0, and the
    ''' level list is reloaded.
    ''' </summary>
    Sub Chronometro_dgv1()


        Dim sqlcmd As MySqlCommand = connection.CreateCommand()
        ' Abre cursor para leitura do banco de dados
        Dim sqlreader As MySqlDataReader = Nothing

        ' An empty level id becomes "0" so the forward branch gets a number; with id 0,
        ' chrono_atras becomes -1.
        If txt_niv_id.Text = Nothing Then
            txt_niv_id.Text = "0"

        End If
        Dim estado As Integer
        Dim id_nivel As String
        If estado_avancado = "Frente" Then
            chrono_atras = txt_niv_id.Text - 1
            estado_avancado = Nothing
            'Todos os niveis comoçam com y = 0 no estado o que quer dizer que ainda não passou o nivel, ao passar para o nivel seguinte ele passa o estado para 1 deixando assim de poder passar para frente.
            If Rdb_torneios.Checked = True Then
                If Cbo_torneios.Text = Nothing Then
                    Exit Sub
                Else
                    ' The combo text must be "name-id": the id is the last piece split on '-',
                    ' and CInt throws if it is not numeric.
                    Dim separador = New Char() {Microsoft.VisualBasic.ChrW(45)}
                    Dim words As String = Cbo_torneios.Text
                    Dim palavra() As String = words.Split(separador)
                    tc_tr_id = 0
                    ' For "Copa-12" the split gives two pieces and index 1 yields 12; for "A-B-7"
                    ' the index is 2 and yields 7.
                    tc_tr_id = CInt(palavra(Math.Max(palavra.Length - 1, 1)))


                    es_tipo = Nothing
                    es_tipo = "S"

                End If

            ElseIf Rdb_Manual.Checked = True Then
                If Cbo_manual.Text = Nothing Then
                    Exit Sub
                Else
                    Dim separador = New Char() {Microsoft.VisualBasic.ChrW(45)}
                    Dim words As String = Cbo_manual.Text
                    Dim palavra() As String = words.Split(separador)
                    tc_tr_id = 0
                    tc_tr_id = CInt(palavra(Math.Max(palavra.Length - 1, 1)))

                    es_tipo = Nothing
                    es_tipo = "M"
                End If
            End If

            uu_id = 0
            uu_id = tc_tr_id


            connection.Close()
            connection.Open()
            sqlcmd.CommandText = Nothing
            ' Sets state 0, not yet passed, on the row whose es_id is the grid's row count minus
            ' one, for this tournament and type.
            sqlcmd.CommandText = " UPDATE estrutura SET es_estado= '0' WHERE es_id=" & Dgv_Niveis.RowCount - 1 & " And es_torneio_id=" & tc_tr_id & " AND es_tipo =@es_tipo"
            sqlcmd.Parameters.Clear()
            sqlcmd.Parameters.AddWithValue("@es_tipo", If(es_tipo, ""))
            Try

                sqlcmd.ExecuteNonQuery()
            Catch ex As Exception
                ' On failure the forward marker is restored, so the next back press runs this
                ' branch again.
                estado_avancado = "Frente"
                connection.Close()
                MsgBox(ex.Message)
                Exit Sub
            End Try
            connection.Close()
        Else
            ' Back presses after the first only step the stored index; no extra state row is
            ' cleared here.
            chrono_atras = chrono_atras - 1
        End If

        Try

            ' If chrono_atras is outside the grid, for example -1, this read throws and the rest
            ' of the block is skipped, leaving the previous labels; the -1 case is handled at the
            ' end.
            txt_niv_id.Text = Dgv_Niveis.Rows(chrono_atras).Cells(0).Value
            If txt_niv_id.Text = "0" Or txt_niv_id.Text = Nothing Then
                Frm_Telao.Lbl_id_nivel.Visible = False
                Frm_Telao.Lbl_Nivel.Visible = False
            Else
                Frm_Telao.Lbl_id_nivel.Visible = True
                Frm_Telao.Lbl_Nivel.Visible = True
            End If
            EspacOpcao()
            LbL_niv.Text = Dgv_Niveis.Rows(chrono_atras).Cells(1).Value
            Lbl_Nivel_visual_cliente.Text = Dgv_Niveis.Rows(chrono_atras).Cells(7).Value

        Catch ex As Exception
        End Try
        Try
            Txt_ante_ac.Text = Dgv_Niveis.Rows(chrono_atras).Cells(2).Value
            ' On the last row the next-row read throws; the current value is already assigned, so
            ' only the "next" field keeps its old text. The blind blocks below behave the same
            ' way.
            txt_ante_prox.Text = Dgv_Niveis.Rows(chrono_atras + 1).Cells(2).Value

        Catch ex As Exception

        End Try

        Try
            ' Minutes are shown as the level's time minus one, with seconds set to 59 below: a
            ' 10-minute level starts as "09" and "59". A 0-minute level gives -1, which becomes
            ' "00".
            Txt_Minutos.Text = Dgv_Niveis.Rows(chrono_atras).Cells(3).Value - 1
        Catch ex As Exception

        End Try

        If Txt_Minutos.Text = "-1" Then
            Txt_Minutos.Text = "00"
        End If
        ' Pads single digits to two characters; values of 10 and over stay as they are.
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


        txt_Segundos.Text = "59"
        ' Nivel_pass_1 is set to 1 just after this check, so only calls after the first also reset
        ' the seconds to the next break.
        If Nivel_pass_1 = 1 Then
            txt_Segundos.Text = "59"
            Txt_segundo_prox_break.Text = "00"
        End If
        Nivel_pass_1 = 1
        Try
            Txt_SBlind.Text = Dgv_Niveis.Rows(chrono_atras).Cells(4).Value
            Txt_SBlind_prox_nível.Text = Dgv_Niveis.Rows(chrono_atras + 1).Cells(4).Value

        Catch ex As Exception

        End Try
        Try
            Txt_Bblind.Text = Dgv_Niveis.Rows(chrono_atras).Cells(5).Value
            Txt_BBlind_prox_nível.Text = Dgv_Niveis.Rows(chrono_atras + 1).Cells(5).Value

        Catch ex As Exception

        End Try


        estado = 0
        id_nivel = Nothing
        id_nivel = txt_niv_id.Text
        ' tc_tr_id is parsed only in the forward branch; on later back steps it keeps the value
        ' from an earlier call, and 0 skips the update.
        If tc_tr_id > 0 Then
            connection.Close()
            connection.Open()
            sqlcmd.CommandText = Nothing
            ' Marks the level now shown, whose id comes from txt_niv_id, as not passed.
            sqlcmd.CommandText = " UPDATE estrutura SET es_estado= " & estado & " WHERE es_id=@es_id And es_torneio_id=" & tc_tr_id & " AND es_tipo =@es_tipo"
            sqlcmd.Parameters.Clear()
            sqlcmd.Parameters.AddWithValue("@es_id", If(id_nivel, ""))
            sqlcmd.Parameters.AddWithValue("@es_tipo", If(es_tipo, ""))

            Try

                sqlcmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            connection.Close()

        End If


        ' Reloads the grid after the state change, from the list that matches the checked radio
        ' button.
        If Rdb_torneios.Checked = True Then
            Ler_niveis_torneio()
        End If
        If Rdb_Manual.Checked = True Then
            Ler_niveis_torneio_manual()
        End If
        ' -1 means the step went before the first row: the clock shows level 0 with blinds 0, the
        ' next-level fields come from row 0, and only the forward button stays enabled.
        If chrono_atras = "-1" Then
            txt_niv_id.Text = "0"
            LbL_niv.Text = "Nível"
            Txt_Bblind.Text = "0"
            Txt_BBlind_prox_nível.Text = Dgv_Niveis.Rows(0).Cells(5).Value
            Txt_SBlind.Text = "0"
            Txt_SBlind_prox_nível.Text = Dgv_Niveis.Rows(chrono_atras + 1).Cells(4).Value
            Txt_Minutos.Text = "00"
            Txt_Tempo_proximo_pausa.Text = "00:00:00"
            Txt_ante_ac.Text = Nothing
            txt_ante_prox.Text = Dgv_Niveis.Rows(chrono_atras + 1).Cells(2).Value
            Btn_Ant_nivel.Enabled = False
            Btn_prox_nivel.Enabled = True
            Telao_ver()
            Exit Sub


        Else
            Telao_ver()
        End If


    End Sub

    ''' <summary>
    ''' Runs on SelectedValueChanged. Loads the chosen manual tournament's levels, prizes, options
    ''' and sales totals, then sets chrono_frente to 0 and calls Chronometro_dgv to show its first
    ''' level.
    ''' </summary>
    Private Sub Cbo_manual_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbo_manual.SelectedValueChanged
        If Cbo_manual.Text = Nothing Then
            Exit Sub
        End If

        es_tipo = "M"
        altera = 1
        Ler_niveis_torneio_manual()

        Ler_premiacao()

        Ler_opcoes_enabilitade()
        If Cbo_manual.Text = Nothing Then
            Exit Sub
        End If
        ' Runs before Chk_Modificar_manualmente is unchecked at the end, so if the box is still
        ' checked from an earlier selection, Ventas_Info_telao exits and the totals are not
        ' reloaded by this call.
        Ventas_Info_telao()
        Dim Separador = New Char() {Microsoft.VisualBasic.ChrW(45)}
        Dim words As String = Cbo_manual.Text
        Dim words_torneio() As String = words.Split(Separador)
        torneio_caixa_A = CInt(words_torneio(Math.Max(words_torneio.Length - 1, 1)))

        chrono_frente = 0
        Chronometro_dgv()

        ' es works as a one-shot flag: a non-zero value skips Terminado_SN for this selection and
        ' is then cleared.
        If es = 0 Then
            Terminado_SN()
        Else
            es = 0
        End If
        Dim separador2 = New Char() {Microsoft.VisualBasic.ChrW(45)}
        Dim words_tor As String = Cbo_manual.Text
        Dim words_tor2() As String = words_tor.Split(separador2)

        Try
            ' The display name is the text before the first '-' and, within that, before any '(';
            ' "Sexta (Turbo)-15" shows "Sexta " with its trailing space.
            Dim Separador4 = New Char() {Microsoft.VisualBasic.ChrW(40)}
            Dim nome_tor() As String = words_tor2(0).Split(Separador4)
            Frm_Telao.Lbl_Nome_Torneios.Text = nome_tor(0)

        Catch ex As Exception
            Frm_Telao.Lbl_Nome_Torneios.Text = words_tor2(0)

        End Try
        Btn_delete_manual.Enabled = True
        Btn_Duplicar.Enabled = True
        If Cbo_manual.Text <> "" Then
            Dgv_Niveis.Enabled = True
        End If
        Prox_Pausa()

        Modificar_manualmente()


        ' Cleared only after Modificar_manualmente has run with the previous state of the box.
        Chk_Modificar_manualmente.Checked = False


    End Sub




    ''' <summary>
    ''' Fills the sales totals of the manual tournament in Cbo_manual from its telao_tr_manual row,
    ''' reading at most one row. It does nothing while manual editing is checked, and an id that
    ''' does not parse exits without a message.
    ''' </summary>
    Sub Ventas_Info_telao()
        If Chk_Modificar_manualmente.Checked = True Then
            Exit Sub
        End If

        Dim sqlcmd As MySqlCommand = connection.CreateCommand()
        ' Abre cursor para leitura do banco de dados
        Dim sqlreader As MySqlDataReader = Nothing
        connection.Close()
        If Cbo_manual.Text = Nothing Then
            Exit Sub
        End If

        Try
            Dim words As String() = Split(Cbo_manual.Text, "-")

            torneio_id = CInt(words(Math.Max(words.Length - 1, 1)))

        Catch ex As Exception
            Exit Sub
        End Try


        connection.Close()
        connection.Open()
        sqlcmd.CommandText = Nothing
        sqlcmd.CommandText = "SELECT *  FROM telao_tr_manual WHERE tm_tr_id=" & torneio_id & ""

        Try
            'abre o cursor de leitura
            sqlreader = sqlcmd.ExecuteReader()

        Catch ex As Exception
            ' captura o erro
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' The fields are reset first, so a missing row or a null column shows 0. Txt_media is not
        ' filled in this method.
        txt_tot_fichas.Text = "0"
        Txt_Entradas.Text = "0"
        Txt_rebuy.Text = "0"
        Txt_AddOn.Text = "0"
        Txt_tot_premio.Text = "0"
        Txt_media.Text = "0"
        Txt_jog_eliminado.Text = "0"
        If sqlreader.Read Then
            If Not IsDBNull(sqlreader("tm_tr_qfichas")) Then
                txt_tot_fichas.Text = CInt(sqlreader("tm_tr_qfichas"))
            End If
            If Not IsDBNull(sqlreader("tm_tr_qjog")) Then
                Txt_Entradas.Text = CInt(sqlreader("tm_tr_qjog"))
            End If
            If Not IsDBNull(sqlreader("tm_tr_qrebuy")) Then
                Txt_rebuy.Text = CInt(sqlreader("tm_tr_qrebuy"))
            End If
            If Not IsDBNull(sqlreader("tm_tr_qaddon")) Then
                Txt_AddOn.Text = CInt(sqlreader("tm_tr_qaddon"))
            End If
            If Not IsDBNull(sqlreader("tm_tr_jogadores")) Then
                Txt_jog_eliminado.Text = sqlreader("tm_tr_jogadores")
            End If
            If Not IsDBNull(sqlreader("tm_tr_premio")) Then
                Txt_tot_premio.Text = CDec(sqlreader("tm_tr_premio"))
            End If


        End If
        connection.Close()




        Try

            ' N0 adds group separators with no decimals and N2 keeps two decimals, both in the
            ' current culture; text that fails to parse is left as read.
            txt_tot_fichas.Text = Format(CInt(txt_tot_fichas.Text), "N0")
        Catch ex As Exception

        End Try
        Try
            Txt_tot_premio.Text = Format(CDec(Txt_tot_premio.Text), "N2")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Saves the grid as the structure of the tournament in Cbo_torneios with type "S": its
    ''' estrutura rows are deleted, then each grid row with a numeric id above 0 is inserted with
    ''' its name, ante, time and blinds.
    ''' </summary>
    Sub Inclui_niveis_torneio()
        If Cbo_torneios.Text = Nothing Then
            Exit Sub
        End If

        OrganizaGridEstruturas()
        Dim Separador = New Char() {Microsoft.VisualBasic.ChrW(45)}
        Dim words As String = Cbo_torneios.Text
        Dim words_torneio() As String = words.Split(Separador)
        uu_id = 0
        uu_id = words_torneio(Math.Max(words_torneio.Length - 1, 1))
        es_tipo = Nothing
        es_tipo = "S"

        Dim sqlcmd As MySqlCommand = connection.CreateCommand()
        Dim sqlreader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        sqlcmd.CommandText = "delete from estrutura where es_torneio_id = @es_torneio_id AND es_tipo = @es_tipo"
        sqlcmd.Parameters.Clear()
        sqlcmd.Parameters.AddWithValue("@es_torneio_id", CInt(words_torneio(Math.Max(words_torneio.Length - 1, 1))))
        sqlcmd.Parameters.AddWithValue("@es_tipo", es_tipo)

        Dim i As Integer
        Dim varr1 As String
        Try

            ' A failed delete exits with no message and inserts nothing.
            sqlreader = sqlcmd.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try


        i = 0
        For Each row As DataGridViewRow In Dgv_Niveis.Rows
            varr1 = Dgv_Niveis.Rows(i).Cells(0).Value
            If Not IsNumeric(varr1) Then
                ' Rows whose first cell is not numeric get es_id 0 and are not inserted.
                es_id = 0
            Else
                ' A row whose id equals the grid's row count ends the whole method, so the final
                ' Close and the reset of pri_torneio are skipped; with 5 rows, an id of "5" stops
                ' the save there.
                If Dgv_Niveis.RowCount = CDbl(varr1) Then
                    Exit Sub
                Else
                    es_id = Dgv_Niveis.Rows(i).Cells(0).Value

                End If
            End If

            If es_id > 0 Then


                es_nivel = Dgv_Niveis.Rows(i).Cells(1).Value
                es_ante = CStr(Dgv_Niveis.Rows(i).Cells(2).Value)
                es_tempo = Dgv_Niveis.Rows(i).Cells(3).Value
                es_sblind = CStr(Dgv_Niveis.Rows(i).Cells(4).Value)
                es_bblind = CStr(Dgv_Niveis.Rows(i).Cells(5).Value)

                connection.Close()
                ' Closing and reopening before each insert also closes the reader left by the
                ' previous statement, so the next command can run on the connection.
                connection.Open()
                sqlcmd.CommandText = "insert into estrutura (es_torneio_id, es_id, es_nivel, es_ante, es_tempo, es_sblind, es_bblind, es_tipo) values(@es_torneio_id," & es_id & ",@es_nivel, @es_ante," & es_tempo & ",@es_sblind,@es_bblind,@es_tipo)"
                sqlcmd.Parameters.Clear()
                sqlcmd.Parameters.AddWithValue("@es_torneio_id", CInt(words_torneio(Math.Max(words_torneio.Length - 1, 1))))
                sqlcmd.Parameters.AddWithValue("@es_nivel", If(es_nivel, ""))
                sqlcmd.Parameters.AddWithValue("@es_ante", If(es_ante, ""))
                sqlcmd.Parameters.AddWithValue("@es_sblind", If(es_sblind, ""))
                sqlcmd.Parameters.AddWithValue("@es_bblind", If(es_bblind, ""))
                sqlcmd.Parameters.AddWithValue("@es_tipo", es_tipo)
                Try

                    sqlreader = sqlcmd.ExecuteReader()

                Catch ex As Exception
                    ' captura o erro
                    connection.Close()
                    ' An insert error stops the loop; rows already inserted stay and the remaining
                    ' rows are not saved.
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
            End If

            i = i + 1
        Next
        connection.Close()

        pri_torneio = 0
    End Sub

    Private Sub Txt_ante_ac_TextChanged(sender As Object, e As EventArgs) Handles Txt_ante_ac.TextChanged

    End Sub

    Private Sub Txt_ante_prox_TextChanged(sender As Object, e As EventArgs) Handles txt_ante_prox.TextChanged

    End Sub

    ''' <summary>
    ''' Chronometro_dgv1 sets LbL_niv, so each level change copies the name to Frm_Telao and
    ''' recomputes the next break through Prox_Pausa; a failure to set the display label is ignored.
    ''' </summary>
    Private Sub LbL_niv_TextChanged_1(sender As Object, e As EventArgs) Handles LbL_niv.TextChanged
        Try
            Frm_Telao.Lbl_Nivel.Text = LbL_niv.Text

        Catch ex As Exception
        End Try

        Prox_Pausa()

    End Sub
End Class
