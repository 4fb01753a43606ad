' Moves a tournament's running totals (players, chips, entries, rebuys, add-ons, prize) between
' the form's text boxes and MySQL tables, and keeps a prize grid in step with the table premiacao.
' Modificar_manualmente reads the 'S' row of opcoes_enabilitade into the boxes. LeaveSistema
' writes the same columns back to that row, and LeaveMaunal writes them to telao_tr_manual for the
' tournament picked in the manual combo. Each of these recomputes the average chips per player and
' copies the player count to a label on Frm_Telao. They share the fields torneio_id,
' tr_fichas_total, qtd_jog_eliminado and media, and they close and reopen the shared connection
' before each query. Editing the prize grid saves it in one transaction on connection4 and then
' reloads it.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the totals boxes from the chosen tournament's 'S' row, then recomputes and formats
    ''' them. It does nothing unless the manual-change box is ticked and a tournament is chosen.
    ''' </summary>
    Public Sub Modificar_manualmente()

        If Chk_Modificar_manualmente.Checked = False Then
            Exit Sub
        End If

        Dim COM As MySqlCommand = connection.CreateCommand, DR_2 As MySqlDataReader = Nothing

        ' The connection is closed before the early exit below, so returning on an empty combo
        ' also leaves it closed.
        connection.Close()

        If Cbo_torneios.Text = vbNullString Then
            Exit Sub
        End If

        Dim ope_op_qjogadores As Integer
        Dim ope_op_qfichas As Integer
        Dim ope_op_qentreent As String
        Dim ope_op_qrebuy As Integer
        Dim ope_op_qaddon As Integer
        Dim ope_op_qpremio As Integer

        Try
            ' The tournament id is the text after the last "-" in the combo entry. With no "-" or
            ' a non-numeric id, the method stops before any query runs.
            torneio_id = Split(Cbo_torneios.Text, "-").Last()
        Catch ex As Exception
            Exit Sub
        End Try

        connection.Close()
        ' Close followed by Open works whether an earlier method left the shared connection open
        ' or closed.
        connection.Open()

        COM.CommandText = vbNullString
        COM.CommandText = "SELECT * FROM opcoes_enabilitade WHERE ope_torneio_id=" & torneio_id & " AND ope_tipo='S'"

        Try
            DR_2 = COM.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' The average is reset first, so if the division further down fails, the box shows "0".
        Txt_media.Text = "0"

        ' These defaults stand when there is no row or a column is null.
        ope_op_qjogadores = 0
        ope_op_qfichas = 0
        ope_op_qentreent = "0-0"
        ope_op_qrebuy = 0
        ope_op_qaddon = 0
        ope_op_qpremio = 0

        ' Only the first row is used. A column that is null or not above zero leaves its box as it
        ' was, so zeros in the table never overwrite values already shown.
        If DR_2.Read Then

            If Not IsDBNull(DR_2.Item("op_qjogadores")) Then
                ope_op_qjogadores = DR_2.Item("op_qjogadores")
                If ope_op_qjogadores > 0 Then
                    Txt_jog_eliminado.Text = ope_op_qjogadores
                End If
            End If

            If Not IsDBNull(DR_2.Item("op_qfichas")) Then
                ope_op_qfichas = DR_2.Item("op_qfichas")
                If ope_op_qfichas > 0 Then
                    txt_tot_fichas.Text = ope_op_qfichas
                End If
            End If

            If Not IsDBNull(DR_2.Item("op_qentreent")) Then
                ope_op_qentreent = DR_2.Item("op_qentreent")
                ' op_qentreent is text, so this is a text comparison with "0", not a numeric one.
                If ope_op_qentreent > "0" Then
                    Txt_Entradas.Text = ope_op_qentreent
                End If
            End If
            If Not IsDBNull(DR_2.Item("op_qrebuy")) Then
                ope_op_qrebuy = DR_2.Item("op_qrebuy")
                If ope_op_qrebuy > 0 Then
                    Txt_rebuy.Text = ope_op_qrebuy
                End If
            End If
            If Not IsDBNull(DR_2.Item("op_qaddon")) Then
                ope_op_qaddon = DR_2.Item("op_qaddon")
                If ope_op_qaddon > 0 Then
                    Txt_AddOn.Text = ope_op_qaddon
                End If
            End If
            If Not IsDBNull(DR_2.Item("op_qpremio")) Then
                ope_op_qpremio = DR_2.Item("op_qpremio")
                If ope_op_qpremio > 0 Then
                    Txt_tot_premio.Text = ope_op_qpremio
                End If
            End If
        End If

        connection.Close()

        Try
            ' Any failure to reach the display form's label is swallowed.
            Frm_Telao.lbl_jog_activo.Text = Txt_jog_eliminado.Text
        Catch ex As Exception

        End Try

        tr_fichas_total = 0
        qtd_jog_eliminado = 0

        If txt_tot_fichas.Text = vbNullString Then
            txt_tot_fichas.Text = vbNullString
        End If

        If Txt_jog_eliminado.Text = vbNullString Then
            Txt_jog_eliminado.Text = "0"
        End If

        ' If the chips box is not a number, the total stays 0 and the average becomes 0.
        Try
            tr_fichas_total = txt_tot_fichas.Text
        Catch ex As Exception
        End Try

        ' There is no Try here, so a player count that is not a number makes the method throw to
        ' its caller.
        qtd_jog_eliminado = Txt_jog_eliminado.Text
        Try
            ' For example, 150000 chips and 30 players give 5000. If the division throws,
            ' Txt_media keeps its previous text.
            media = (tr_fichas_total / qtd_jog_eliminado)
            Txt_media.Text = media
        Catch ex As Exception
        End Try

        Try
            txt_tot_fichas.Text = Format(CInt(txt_tot_fichas.Text), "N0")
        Catch ex As Exception
        End Try

        Try
            ' CInt rounds the prize to a whole number before formatting, so it is always shown
            ' with zero decimals. For example, 1234.6 shows as 1,235.00 in an en-US culture.
            Txt_tot_premio.Text = Format(CInt(Txt_tot_premio.Text), "N2")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Makes sure the last level read from Dgv_Niveis column 1 is "Fim do Dia", and appends a
    ''' zeroed row with that label when it is not.
    ''' </summary>
    Public Sub Botar_FimdoDia()

        Dim c As Integer = 0
        ' The upper bound RowCount-2 gives RowCount-1 entries, so the grid's final row is never
        ' read.
        Dim ar(Dgv_Niveis.RowCount - 2) As String

        ' The condition only means "more than one row". The loop stops when c reaches RowCount-2.
        ' With 4 rows, ar(0..2) are filled, c ends at 2, and the new label goes to row 3.
        Do While Dgv_Niveis.RowCount - 1
            ar(c) = Dgv_Niveis.Rows(c).Cells(1).Value
            If c = Dgv_Niveis.RowCount - 2 Then
                Exit Do
            End If
            c = c + 1
        Loop
        Try
            ' With one row, ar is empty and ar(0) throws. The exception is swallowed, so nothing
            ' is added.
            If ar(c) <> "Fim do Dia" Then
                Dgv_Niveis.Rows.Add()
                Dgv_Niveis.Rows(c + 1).Cells(1).Value = "Fim do Dia"
                Dgv_Niveis.Rows(c + 1).Cells(2).Value = "0"
                Dgv_Niveis.Rows(c + 1).Cells(3).Value = "0"
                Dgv_Niveis.Rows(c + 1).Cells(4).Value = "0"
                Dgv_Niveis.Rows(c + 1).Cells(5).Value = "0"
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Recomputes the average when the totals boxes are left, then saves them to the manual
    ''' tournament picked in Cbo_manual.
    ''' </summary>
    Public Sub LeaveMaunal()


        ' Enables saving and sets altera to 1 when saving is off while play is available.
        If Btn_guardar.Enabled = False And Btn_Play.Enabled = True Then
            altera = 1
            Btn_guardar.Enabled = True
        End If

        Try
            Frm_Telao.lbl_jog_activo.Text = Txt_jog_eliminado.Text
        Catch ex As Exception

        End Try

        tr_fichas_total = 0
        qtd_jog_eliminado = 0

        If txt_tot_fichas.Text = vbNullString Then
            txt_tot_fichas.Text = "0"
        End If

        If Txt_jog_eliminado.Text = vbNullString Then
            Txt_jog_eliminado.Text = "0"
        End If

        Try
            tr_fichas_total = txt_tot_fichas.Text
        Catch ex As Exception
        End Try

        qtd_jog_eliminado = Txt_jog_eliminado.Text

        ' The average is refreshed before the combo check, so it updates even when no manual
        ' tournament is chosen.
        Try
            media = (tr_fichas_total / qtd_jog_eliminado)
            Txt_media.Text = media
        Catch ex As Exception
        End Try


        If Cbo_manual.Text = vbNullString Then
            Exit Sub
        End If

        ' Blank boxes get defaults so the update never receives empty text.
        If Txt_jog_eliminado.Text = vbNullString Then
            Txt_jog_eliminado.Text = "0"
        End If

        If Txt_jog_eliminado.Text = vbNullString Then
            Txt_jog_eliminado.Text = "0"
        End If

        If txt_tot_fichas.Text = vbNullString Then
            txt_tot_fichas.Text = "0"
        End If

        If txt_tot_fichas.Text = vbNullString Then
            txt_tot_fichas.Text = "0"
        End If

        If Txt_rebuy.Text = vbNullString Then
            Txt_rebuy.Text = "0"
        End If

        If Txt_AddOn.Text = vbNullString Then
            Txt_AddOn.Text = "0"
        End If

        If Txt_AddOn.Text = vbNullString Then
            Txt_AddOn.Text = "0"
        End If

        If Txt_tot_premio.Text = vbNullString Then
            Txt_tot_premio.Text = "0.00"
        End If
        Try
            torneio_id = Split(Cbo_manual.Text, "-").Last()
        Catch ex As Exception
            Exit Sub
        End Try

        Dim COM As MySqlCommand = connection.CreateCommand

        connection.Close()
        connection.Open()

        COM.CommandText = vbNullString
        ' Only the tournament id is concatenated into the SQL. All the totals go in as parameters.
        COM.CommandText = "UPDATE telao_tr_manual SET " & _
                                " tm_tr_jogadores=@jogadores," & _
                                " tm_tr_qfichas=@qfichas," & _
                                " tm_tr_qjog=@qjog," & _
                                " tm_tr_qrebuy=@qrebuy," & _
                                " tm_tr_qaddon=@qaddon," & _
                                " tm_tr_premio=@premio" & _
                                " WHERE tm_tr_id=" & torneio_id & ""

        COM.Parameters().AddWithValue("@jogadores", Txt_jog_eliminado.Text)
        COM.Parameters().AddWithValue("@qfichas", tr_fichas_total)
        ' The manual table's tm_tr_qjog column takes the entries box, not the player count.
        COM.Parameters().AddWithValue("@qjog", Txt_Entradas.Text)
        COM.Parameters().AddWithValue("@qrebuy", Txt_rebuy.Text)
        COM.Parameters().AddWithValue("@qaddon", Txt_AddOn.Text)
        ' The prize parameter is declared Decimal but is given the box text, which is "0.00" when
        ' the box was blank.
        COM.Parameters().Add("@premio", MySqlDbType.Decimal)
        COM.Parameters("@premio").Value() = Txt_tot_premio.Text

        Try
            COM.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' A failed update shows the message and skips the closing and formatting steps below.
            Exit Sub
        End Try

        connection.Close()

        ' Formatting happens only after the update. The chips go as the count read above, so a
        ' box grouped here by an earlier save ("150.000") is still stored whole.
        Try
            txt_tot_fichas.Text = Format(CInt(txt_tot_fichas.Text), "N0")
        Catch ex As Exception
        End Try

        Try
            ' CInt rounds the average to a whole number before N0. For example, 5000.4 shows as
            ' 5,000.
            Txt_media.Text = Format(CInt(Txt_media.Text), "N0")
        Catch ex As Exception
        End Try

        Try
            Txt_tot_premio.Text = Format(CInt(Txt_tot_premio.Text), "N2")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Like LeaveMaunal, but for the tournament in Cbo_torneios. It writes the same
    ''' opcoes_enabilitade columns, with the same 'S' filter, that Modificar_manualmente reads.
    ''' </summary>
    Public Sub LeaveSistema()

        If Btn_guardar.Enabled = False And Btn_Play.Enabled = True Then
            altera = 1
            Btn_guardar.Enabled = True
        End If

        Try
            Frm_Telao.lbl_jog_activo.Text = Txt_jog_eliminado.Text
        Catch ex As Exception

        End Try
        tr_fichas_total = 0
        qtd_jog_eliminado = 0

        If txt_tot_fichas.Text = vbNullString Then
            txt_tot_fichas.Text = "0"
        End If

        If Txt_jog_eliminado.Text = vbNullString Then
            Txt_jog_eliminado.Text = "0"
        End If

        Try
            tr_fichas_total = txt_tot_fichas.Text
        Catch ex As Exception
        End Try

        qtd_jog_eliminado = Txt_jog_eliminado.Text

        Try
            media = (tr_fichas_total / qtd_jog_eliminado)
            Txt_media.Text = media
        Catch ex As Exception
        End Try

        If Cbo_torneios.Text = vbNullString Then
            Exit Sub
        End If

        If Txt_jog_eliminado.Text = vbNullString Then
            Txt_jog_eliminado.Text = "0"
        End If

        If Txt_jog_eliminado.Text = vbNullString Then
            Txt_jog_eliminado.Text = "0"
        End If

        If txt_tot_fichas.Text = vbNullString Then
            txt_tot_fichas.Text = "0"
        End If
        If txt_tot_fichas.Text = vbNullString Then
            txt_tot_fichas.Text = "0"
        End If

        If Txt_rebuy.Text = vbNullString Then
            Txt_rebuy.Text = "0"
        End If

        If Txt_AddOn.Text = vbNullString Then
            Txt_AddOn.Text = "0"
        End If

        If Txt_AddOn.Text = vbNullString Then
            Txt_AddOn.Text = "0"
        End If

        If Txt_tot_premio.Text = vbNullString Then
            Txt_tot_premio.Text = "0.00"
        End If

        Try
            torneio_id = Split(Cbo_torneios.Text, "-").Last()
        Catch ex As Exception
            Exit Sub
        End Try

        Dim COM As MySqlCommand = connection.CreateCommand

        connection.Close()
        connection.Open()

        COM.CommandText = vbNullString
        COM.CommandText = "UPDATE opcoes_enabilitade SET " & _
                        " op_qjogadores=@jogadores," & _
                        " op_qfichas=@qfichas," & _
                        " op_qentreent=@qentreent," & _
                        " op_qrebuy=@qrebuy," & _
                        " op_qaddon=@qaddon," & _
                        " op_qpremio =@premio" & _
                        " WHERE ope_torneio_id=" & torneio_id & " AND ope_tipo='S'"

        COM.Parameters().AddWithValue("@jogadores", Txt_jog_eliminado.Text)
        ' Chips go as the count read from the box above. The other counts are passed as text.
        COM.Parameters().AddWithValue("@qfichas", tr_fichas_total)
        ' Unlike the manual table, this row stores the entries box in op_qentreent.
        COM.Parameters().AddWithValue("@qentreent", Txt_Entradas.Text)
        COM.Parameters().AddWithValue("@qrebuy", Txt_rebuy.Text)
        COM.Parameters().AddWithValue("@qaddon", Txt_AddOn.Text)
        COM.Parameters().Add("@premio", MySqlDbType.Decimal)
        COM.Parameters("@premio").Value() = Txt_tot_premio.Text

        Try
            COM.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' On failure the message is shown and no formatting happens.
            Exit Sub
        End Try

        connection.Close()

        Try
            txt_tot_fichas.Text = Format(CInt(txt_tot_fichas.Text), "N0")
        Catch ex As Exception
        End Try

        Try
            Txt_media.Text = Format(CInt(Txt_media.Text), "N0")
        Catch ex As Exception
        End Try

        Try
            Txt_tot_premio.Text = Format(CInt(Txt_tot_premio.Text), "N2")
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Escivel is set to 1 here and reset to 0 in CellEndEdit, so it is 1 only while a prize cell
    ''' is being edited.
    ''' </summary>
    Private Sub DgvPremio_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DgvPremio.CellBeginEdit
        Escivel = 1
        Dim n As Integer
        Dim N_linha As String

        Try
            ' A blank last row means a spare row already exists, so no row is added. If this check
            ' throws, a row is still added.
            If Trim(DgvPremio.Rows(DgvPremio.RowCount - 1).Cells(1).Value) = vbNullString Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        ' The label is the next place number, so with rows "1º" and "2º" filled, "3º" is appended.
        n = DgvPremio.RowCount + 1
        N_linha = n & "º"
        DgvPremio.Rows.Add(N_linha, "")

    End Sub

    ''' <summary>
    ''' Resets the prize grid to a single empty first place.
    ''' </summary>
    Public Sub Premiacoes()

        Try
            DgvPremio.Rows.Clear()
        Catch ex As Exception
        End Try

        DgvPremio.Rows.Add("1º", "")

    End Sub

    ''' <summary>
    ''' Replaces the stored prizes for the chosen tournament and type with the grid rows that have a
    ''' non-zero value, and updates the first five prize labels on Frm_Telao.
    ''' </summary>
    Public Sub GravarPremiacoes()

        ' If neither option is checked, tc_tr_id and es_tipo keep whatever values they held
        ' before.
        If Rdb_torneios.Checked = True Then

            If Cbo_torneios.Text = vbNullString Then
                Exit Sub
            End If

            Dim resu_1() As String = Cbo_torneios.Text.Split(New Char() {"-"c})
            tc_tr_id = Nothing
            ' Takes the id as the text after the last "-" in the combo entry.
            tc_tr_id = resu_1(Math.Max(resu_1.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "S"

        ElseIf Rdb_Manual.Checked = True Then

            If Cbo_manual.Text = vbNullString Then
                Exit Sub
            End If

            Dim resu_1() As String = Cbo_manual.Text.Split(New Char() {"-"c})
            tc_tr_id = Nothing
            tc_tr_id = resu_1(Math.Max(resu_1.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "M"
        End If

        connection4.Close()
        connection4.Open()

        Dim Transact_COM_4 As MySqlTransaction = Nothing
        Transact_COM_4 = connection4.BeginTransaction

        ' The delete and every insert go through connection4 and this one transaction.
        Dim com As New MySqlCommand(vbNullString, connection4, Transact_COM_4)

        connection.Close()
        connection.Open()

        com.CommandText = vbNullString

        ' The delete runs in the transaction of the inserts below, so a rollback brings the
        ' deleted rows back.
        com.CommandText = "DELETE FROM premiacao" & _
                            " WHERE pre_torneio_id=" & tc_tr_id & " AND pr_tipo='" & es_tipo & "'"
        Try
            com.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim Com_4 As MySqlCommand

        Dim Sql As String

        Try
            Dim i As Integer
            Dim pre_colocacao As String
            Dim pre_valor As String
            Dim ClmTxtTexo As String

            For i = 0 To Me.DgvPremio.RowCount - 1

                ' The place number is the text before "º", so "3º" is stored as "3".
                pre_colocacao = Split(Me.DgvPremio.Rows(i).Cells("Clpre_colocacao").Value, "º")(0)

                pre_valor = Me.DgvPremio.Rows(i).Cells("Clpre_valor").Value
                ClmTxtTexo = Me.DgvPremio.Rows(i).Cells("ClmTxtTexo").Value

                ' Nothing compares equal to "" in Visual Basic, so empty cells are skipped along
                ' with zero values. Those places are not stored and their labels are not updated.
                If pre_valor = "" Or pre_valor = vbNullString Then
                Else
                    If CDec(pre_valor) = 0 Then
                    Else
                        ' Only the first five grid rows feed the display labels. For example, the
                        ' second row becomes "2º  1,500.00 / Trophy".
                        If i = 0 Then
                            Frm_Telao.LblPr1.Text = Me.DgvPremio.Rows(i).Cells("Clpre_colocacao").Value & "  " & Format(CDec(pre_valor), "N2") & " / " & ClmTxtTexo
                        ElseIf i = 1 Then
                            Frm_Telao.LblPr2.Text = Me.DgvPremio.Rows(i).Cells("Clpre_colocacao").Value & "  " & Format(CDec(pre_valor), "N2") & " / " & ClmTxtTexo
                        ElseIf i = 2 Then
                            Frm_Telao.lblPr3.Text = Me.DgvPremio.Rows(i).Cells("Clpre_colocacao").Value & "  " & Format(CDec(pre_valor), "N2") & " / " & ClmTxtTexo
                        ElseIf i = 3 Then
                            Frm_Telao.lblPr4.Text = Me.DgvPremio.Rows(i).Cells("Clpre_colocacao").Value & "  " & Format(CDec(pre_valor), "N2") & " / " & ClmTxtTexo
                        ElseIf i = 4 Then
                            Frm_Telao.lblPr5.Text = Me.DgvPremio.Rows(i).Cells("Clpre_colocacao").Value & "  " & Format(CDec(pre_valor), "N2") & " / " & ClmTxtTexo
                        End If


                        Sql = "INSERT INTO premiacao " & _
                                    "(pre_torneio_id,pre_colocacao,pre_valor,pr_tipo,pre_texto) " & _
                                            "VALUES (" & tc_tr_id & ",@colocacao,@valor,'" & es_tipo & "',@texto)"

                        Com_4 = New MySqlCommand(Sql, connection4, Transact_COM_4)
                        Com_4.Parameters.AddWithValue("@colocacao", pre_colocacao)
                        ' A value that is not a number makes CDec throw, which rolls back the
                        ' delete and every insert.
                        Com_4.Parameters.AddWithValue("@valor", CDec(pre_valor))
                        Com_4.Parameters.AddWithValue("@texto", ClmTxtTexo & "")
                        Com_4.ExecuteNonQuery()

                    End If
                End If

            Next
            ' The commit comes only after every insert has succeeded, so the table never holds a
            ' partial prize list.
            Transact_COM_4.Commit()
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Database errors are rolled back without a message. Any other error is rolled back
            ' and shown.
            Transact_COM_4.Rollback()
        Catch ex As Exception
            Transact_COM_4.Rollback()
            MsgBox(ex.Message)
        End Try

        connection4.Close()

    End Sub

    Private Sub DgvPremio_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DgvPremio.CellEndEdit


        ' The save runs before the reload, so Ler_premiacao starts only after the transaction has
        ' been committed or rolled back.
        GravarPremiacoes()
        Ler_premiacao()

        ' Runs the prize-fixing checkbox handler, passing this edit event's arguments.
        ChKFixarPremios_CheckedChanged(sender, e)

        Escivel = 0

    End Sub


    Private Sub Dgv_Jogadores_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Dgv_Jogadores.Scroll
        ' Scrolling the players grid switches Timer7 off.
        Timer7.Enabled = False
    End Sub
End Class
