' Saves and deletes the data of a tournament for the tournament form, and drives its new,
' duplicate, checkbox and keystroke controls and a list of other tournaments. Levels from
' DataGridView13 and rebuy tiers from DataGridView17 are saved by replacement: the stored rows for
' torneio_id are deleted and every grid row with a positive numeric first cell is inserted, in one
' ReadCommitted transaction that is committed only after the last row. Every method shares the
' form's connection and closes and reopens it before use, so each starts on a fresh open
' connection with no reader left over from an earlier command. Form fields such as torneio_id,
' es_tipo and altera_torneio_10 are read as they stand, so callers must set them first. Deletion
' is refused when a movimento row with a positive mo_id exists; otherwise the tournament's rows
' are removed table by table, each as a separate command outside any transaction.
Imports MySql.Data.MySqlClient

Partial Public Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the levels stored for torneio_id and the current es_tipo with the rows of
    ''' DataGridView13. Cell 0 is the level id, cells 1 to 5 are nivel, ante, tempo, sblind and
    ''' bblind. If the delete fails, the method returns without inserting and without a message.
    ''' </summary>
    Private Sub Inclui_niveis_torneio()
        Dim cmd3 As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        ' BeginTransaction needs an open connection, and closing first drops any reader still open
        ' from a previous command on it.
        connection.Close()
        connection.Open()

        ' The delete runs in the transaction of the inserts below, so a rollback brings the
        ' deleted levels back.
        Dim trans As MySqlTransaction
        trans = connection.BeginTransaction(IsolationLevel.ReadCommitted)
        cmd3.Transaction = trans

        cmd3.CommandText = "delete from estrutura where es_torneio_id = " & torneio_id & " AND es_tipo = @es_tipo"
        ' When es_tipo is Nothing it is bound as an empty string, so only the levels stored with
        ' an empty type are deleted, and the inserts below store the same value.
        cmd3.Parameters.AddWithValue("@es_tipo", If(es_tipo, ""))

        'Execução do comando e leitura dos dados retornados do banco
        Try
            ' ExecuteReader on a DELETE removes the rows when it runs; the reader it returns has
            ' no rows.
            reader = cmd3.ExecuteReader()
        Catch myerror As Exception
            Exit Sub
        End Try

        ' The reader left open by the delete is closed, because Connector/NET allows only one
        ' open reader per connection and the insert below could not run while it stays open.
        reader.Close()

        'Inserir
        Dim ComandoSalvar As MySqlCommand
        ComandoSalvar = connection.CreateCommand

        ComandoSalvar.Connection = connection
        ComandoSalvar.Transaction = trans
        Dim i As Integer = 0
        Dim Valor As String = Nothing
        Try
            ' The counter i is raised once per row, so Rows.Item(i) is always the row of the
            ' current pass; the loop variable row itself is not read.
            For Each row As DataGridViewRow In DataGridView13.Rows

                'VERIFICA SE É NUMÉRICO OU STRING

                Valor = DataGridView13.Rows.Item(i).Cells(0).Value

                ' IsNumeric(Nothing) is False, so a row with an empty first cell gets es_id 0 and
                ' is skipped. For example "12" gives es_id 12, and "abc" gives 0.
                If Not IsNumeric(Valor) Then

                    es_id = 0

                Else

                    es_id = DataGridView13.Rows.Item(i).Cells(0).Value

                End If


                ' Rows whose id is 0 or negative are not written, and they are gone from the table
                ' after the delete above.
                If es_id > 0 Then

                    ' A cleared cell holds DBNull and is saved empty (time 0), not with the
                    ' previous level's value.
                    es_nivel = Nothing
                    es_ante = Nothing
                    es_tempo = 0
                    es_sblind = Nothing
                    es_bblind = Nothing

                    If Not IsDBNull(DataGridView13.Rows.Item(i).Cells(1).Value) Then

                        es_nivel = DataGridView13.Rows.Item(i).Cells(1).Value

                    End If

                    If Not IsDBNull(DataGridView13.Rows.Item(i).Cells(2).Value) Then

                        es_ante = DataGridView13.Rows.Item(i).Cells(2).Value

                    End If


                    If Not IsDBNull(DataGridView13.Rows.Item(i).Cells(3).Value) Then
                        es_tempo = DataGridView13.Rows.Item(i).Cells(3).Value
                    End If
                    If Not IsDBNull(DataGridView13.Rows.Item(i).Cells(4).Value) Then
                        es_sblind = DataGridView13.Rows.Item(i).Cells(4).Value
                    End If
                    If Not IsDBNull(DataGridView13.Rows.Item(i).Cells(5).Value) Then
                        es_bblind = DataGridView13.Rows.Item(i).Cells(5).Value
                    End If

                    ' torneio_id and es_id are concatenated into the SQL text, and the remaining
                    ' columns are bound as parameters. Clear is needed because the same parameter
                    ' names are added again for each row.
                    ComandoSalvar.CommandText = "insert into estrutura (es_torneio_id, es_id, es_nivel, es_ante, es_tempo, es_sblind, es_bblind, es_tipo) values(" & torneio_id & "," & es_id & ",@es_nivel, @es_ante,@es_tempo,@es_sblind,@es_bblind,@es_tipo)"
                    ComandoSalvar.Parameters.Clear()
                    ComandoSalvar.Parameters.AddWithValue("@es_nivel", If(es_nivel, ""))
                    ComandoSalvar.Parameters.AddWithValue("@es_ante", If(es_ante, ""))
                    ' es_tempo is bound directly, so an empty time cell is stored as 0, while the
                    ' other empty cells are stored as empty strings.
                    ComandoSalvar.Parameters.AddWithValue("@es_tempo", es_tempo)
                    ComandoSalvar.Parameters.AddWithValue("@es_sblind", If(es_sblind, ""))
                    ComandoSalvar.Parameters.AddWithValue("@es_bblind", If(es_bblind, ""))
                    ComandoSalvar.Parameters.AddWithValue("@es_tipo", If(es_tipo, ""))
                    ' A failing row throws into the Catch below, so no later row is tried and the
                    ' transaction is rolled back.
                    ComandoSalvar.ExecuteNonQuery()
                End If

                i = i + 1
            Next
            ' Commit happens only after every row is inserted, so a failure on any row rolls back
            ' all inserts of this call and the delete above with them.
            trans.Commit()

        Catch ex As Exception
            ' A failing rollback is only written to the console; the original error is still shown
            ' in the message box below.
            Try
                trans.Rollback()
            Catch myerror As MySqlException
                If trans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " + myerror.GetType().ToString() + _
                                      " was encountered while attempting to roll back the transaction.")
                End If
            End Try
            MsgBox("Níveis não gravados: " & ex.Message)
        End Try
        connection.Close()
        ' pri_torneio is cleared after both a commit and a rollback, but not after the early
        ' return from a failed delete.
        pri_torneio = 0

    End Sub

    ''' <summary>
    ''' Writes the tournament's row in material with code torneio_id, status 'T' and the name in
    ''' fr_nome_10. When altera_torneio_10 is 0 a new row is inserted; otherwise the existing row
    ''' with that code and status is renamed. Only MySqlException is caught, and it ends the method
    ''' without a message; there is no transaction.
    ''' </summary>
    Private Sub Inclui_mat_torneio()

        connection.Close()
        connection.Open()
        Dim cmd2 As MySqlCommand = connection.CreateCommand
        ' Status 'T' marks the row as a tournament; the delete handler below matches material on
        ' ma_status = 'T' and movimento on mo_ma_status = 'T' for the same code.
        statusmat = "T"
        nomemat = fr_nome_10.Text
        entrada = 0
        saida = 0
        compra = 0
        venda = 0
        cmd2.CommandText = Nothing

        If altera_torneio_10 = 0 Then


            cmd2.CommandText = "INSERT INTO material (ma_codmat,ma_nome,ma_status) VALUES (" & torneio_id & ",@nomemat,'" & statusmat & "');"


        Else
            cmd2.CommandText = Nothing
            cmd2.CommandText = "update material set ma_nome = @nomemat,ma_status = '" & statusmat & "' where ma_codmat = " & torneio_id & " and ma_status =  '" & statusmat & "'"

        End If
        cmd2.Parameters.AddWithValue("@nomemat", If(nomemat, ""))

        Try

            ' The reader is not read; the Close below also closes it.
            Dim reader2 As MySqlDataReader = cmd2.ExecuteReader()

        Catch myerror As MySqlException
            Exit Sub

        Finally
        End Try

        connection.Close()
    End Sub

    ''' <summary>
    ''' Replaces the rebuy tiers stored under re_id = torneio_id with the rows of DataGridView17.
    ''' Cells 0 to 3 are the tier number, chips, dealer bonus chips and value. Unlike the level
    ''' save, a failed delete only shows its message and the inserts still run in the same
    ''' transaction.
    ''' </summary>
    Private Sub Inclui_rebuy_torneio()
        Dim cmd3 As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()

        ' The delete runs in the transaction of the inserts below, so a rollback brings the
        ' deleted tiers back.
        Dim trans As MySqlTransaction
        trans = connection.BeginTransaction(IsolationLevel.ReadCommitted)
        cmd3.Transaction = trans

        ' The delete has no type filter, so it removes every tier of the tournament.
        cmd3.CommandText = "delete from rebuy where re_id = " & torneio_id

        'Execução do comando e leitura dos dados retornados do banco
        Try
            reader = cmd3.ExecuteReader()
            reader.Close()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

        'Inserir
        Dim ComandoSalvar As MySqlCommand
        ComandoSalvar = connection.CreateCommand

        ComandoSalvar.Connection = connection
        ComandoSalvar.Transaction = trans
        Dim i As Integer = 0
        Dim Valor As String = Nothing
        ' @rebuy_valor is added once with type Decimal and only its Value changes per row, so the
        ' parameters are not cleared in the loop; the other values are concatenated into the text.
        ComandoSalvar.Parameters.Add("@rebuy_valor", MySqlDbType.Decimal)

        Try
            For Each row As DataGridViewRow In DataGridView17.Rows

                '1 VERIFICA SE É NUMÉRICO OU STRING  REBUY

                Valor = DataGridView17.Rows.Item(i).Cells(0).Value
                ' As with the levels, an empty or non-numeric first cell gives rebuy_id 0 and the
                ' row is skipped.
                If Not IsNumeric(Valor) Then
                    rebuy_id = 0
                Else
                    rebuy_id = DataGridView17.Rows.Item(i).Cells(0).Value
                End If

                '2 VERIFICA SE É NUMÉRICO OU STRING  FICHAS

                If rebuy_id > 0 Then

                    Valor = DataGridView17.Rows.Item(i).Cells(1).Value
                    ' A non-numeric chips cell does not skip the row; the tier is saved with 0
                    ' chips.
                    If Not IsNumeric(Valor) Then
                        rebuy_fichas = 0
                    Else
                        rebuy_fichas = DataGridView17.Rows.Item(i).Cells(1).Value
                    End If

                    '3 ISERE FICHAS DEALER

                    Try
                        ' If either conversion fails a message is shown and the failure goes on to
                        ' the Catch below, so no tier is saved with another row's values.
                        re_fichas_bonus_dealer = CInt(DataGridView17.Rows.Item(i).Cells(2).Value)
                        rebuy_valor = CDec(DataGridView17.Rows.Item(i).Cells(3).Value)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Throw
                    End Try

                    ' For example, torneio_id 5 and a row holding 2, 1000, 50 and 30 give
                    ' "values(5,2,1000,@rebuy_valor,50)" with @rebuy_valor bound as 30.
                    ComandoSalvar.CommandText = "insert into rebuy (re_id,re_rebuy,re_fichas,re_valor,re_fichas_bonus_dealer) values(" & torneio_id & "," & rebuy_id & "," & rebuy_fichas & ",@rebuy_valor," & re_fichas_bonus_dealer & ")"
                    ComandoSalvar.Parameters("@rebuy_valor").Value = CDec(rebuy_valor)


                    ComandoSalvar.ExecuteNonQuery()


                End If

                i = i + 1
            Next
            trans.Commit()
        Catch ex As Exception
            Try
                trans.Rollback()
            Catch myerror As MySqlException
                If trans.Connection IsNot Nothing Then
                    Console.WriteLine("An exception of type " + myerror.GetType().ToString() + _
                                      " was encountered while attempting to roll back the transaction.")
                End If
            End Try
            MsgBox("Rebuys não gravados: " & ex.Message)
        End Try
        connection.Close()

    End Sub

    ''' <summary>
    ''' Deletes the current tournament after a Yes answer. Each delete runs as its own command, and
    ''' an error only shows a message before the next one runs. A failure partway therefore leaves
    ''' the earlier tables already cleared.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Btn_Deletar.Click

        Dim Pergunta As String = "Excluir torneio: Nº " & torneio_id & " Tem Certeza?"
        ' Estilo holds the numeric style as a string, and CInt turns it back into a number: YesNo
        ' (4) plus Question (32) gives 36.
        Dim Estilo As String = (CInt(MsgBoxStyle.YesNo + MsgBoxStyle.Question))
        ' Only MsgBoxResult.No stops the deletion; with a Yes/No box the only other answer is Yes.
        Dim resp As Short = CShort(MsgBox(Pergunta, CInt(Estilo)))

        'VERIFICA A RESPOSTA E SE SIM APAGA
        If resp = CShort(MsgBoxResult.No) Then Exit Sub

        ' Declara o comando
        Dim cmd As MySqlCommand = connection.CreateCommand
        ' renomeia o datareader
        Dim reader As MySqlDataReader = Nothing
        Dim tr_id As Integer = 0

        ' Fecha e abre a conexão a cada acesso
        connection.Close()
        connection.Open()


        ' Trim of an empty or blank text equals Nothing in a Visual Basic string comparison, so a
        ' form without a tournament shown ends here and nothing is deleted.
        If Trim(Fr_torneio_10.Text) = Nothing Then Exit Sub

        ' limit 1 is enough because the check only needs to know whether any movement exists.
        cmd.CommandText = "Select * from movimento  where mo_codmat = " & torneio_id & " And mo_ma_status = 'T' limit 1"
        'ENCONTRAEXTRATO
        Try
            reader = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        ' With no movement row, or with a null or non-positive mo_id, the deletion goes on; for
        ' example, a row with mo_id 0 does not block it.
        If reader.Read() Then

            If Not IsDBNull(reader("mo_id")) Then
                tr_id = CInt(reader("mo_id"))
            End If


            If tr_id > 0 Then
                MsgBox("O torneio " & torneio_id & " está com transações, não pode ser deletado ", vbExclamation, "INFORMAÇÕES")
                Exit Sub
            End If

        End If

        ' Fecha e abre a conexão a cada acesso
        connection.Close()
        ' Closing here also closes the reader still open from the movement check, which would
        ' otherwise block the next command on this connection.
        connection.Open()

        'DELETA TORNEIO
        cmd.CommandText = "delete from torneio where tr_id = " & torneio_id

        Try
            reader = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

        ' Fecha e abre a conexão a cada acesso
        connection.Close()
        connection.Open()

        ' This removes the row that Inclui_mat_torneio writes, matched on the same code and status
        ' 'T'.
        cmd.CommandText = "delete from material where ma_codmat = " & torneio_id & " and ma_status = 'T'"

        Try
            reader = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

        ' Fecha e abre a conexão a cada acesso
        connection.Close()
        connection.Open()

        cmd.CommandText = "delete from rebuy where re_id = " & torneio_id

        Try
            reader = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

        ' Fecha e abre a conexão a cada acesso
        connection.Close()
        connection.Open()

        ' There is no es_tipo filter, so the levels of every type are removed, unlike the save,
        ' which replaces one type only.
        cmd.CommandText = "delete from estrutura where es_torneio_id = " & torneio_id

        Try
            reader = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

        connection.Close()

        connection.Open()

        cmd.CommandText = "delete from juntar_torneio where ju_torneio_id = " & torneio_id

        Try
            reader = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

        connection.Close()

        connection.Open()

        ' Every ranking link of the tournament goes with it (the rankings are linked in
        ' dgv_torneio_ranking; Cbo_id_ranking below is never filled).
        cmd.CommandText = "DELETE FROM torneio_ranking WHERE trk_tr_id = @trk_tr_id"
        ' The parameter stays in cmd.Parameters for the later ranking delete, whose text does not
        ' refer to it.
        cmd.Parameters.AddWithValue("@trk_tr_id", torneio_id)
        Try
            reader = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

        connection.Close()

        connection.Open()

        ' Without a selected ranking the form is reset.
        If Trim(Cbo_id_ranking.Text) = Nothing Then

            Inicio()

            Exit Sub

        End If



        Dim codigo As Integer = 0

        ' The combo text is expected as name-id; for "Liga-12" the split gives {"Liga", "12"} and
        ' codigo becomes 12, the last piece.
        Dim decifra As String() = Cbo_id_ranking.Text.Split("-")

        'Converte o valor
        codigo = CInt(decifra(Math.Max(decifra.Length - 1, 1)))


        ' By this point the delete above has already removed every row with this trk_tr_id.
        cmd.CommandText = "DELETE FROM torneio_ranking WHERE trk_rk_id = " & codigo & " And trk_tr_id = " & torneio_id & ";"

        Try

            reader = cmd.ExecuteReader()

        Catch myerror As MySqlException


            MsgBox("Error: " & myerror.Message)

            Exit Sub

        End Try

        connection.Close()

        Inicio()

    End Sub

    ''' <summary>
    ''' Prepares the form for a new tournament: it reloads the lists, clears the screen, then
    ''' empties DataGridView17 and enables the name, rebuy and date fields for entry.
    ''' </summary>
    Public Sub Button17_Click(sender As Object, e As EventArgs) Handles Btn_novo.Click
        'Novo torneio
        Busca_todos_torneio()

        Limpa_tela_cria_torneio()

        Ler_id_ranking()

        Ler_rebuy_torneio()

        DataGridView17.Enabled = True


        ' Rows(0) must exist here; the flag is set on a row that the Clear below removes.
        DataGridView17.Rows(0).Cells(0).ReadOnly = True

        Try
            ' Rows.Clear throws when the grid is bound to a data source; any such error is
            ' ignored, and the rows then stay.
            DataGridView17.Rows.Clear()
        Catch ex As Exception
        End Try

        fr_nome_10.ReadOnly = False

        NUP_qtd_rebuy.Text = "0"
        NUP_qtd_rebuy.Enabled = True
        fr_fichas_rebuy_10.Enabled = True
        fr_valor_rebuy_10.Enabled = True
        Txt_bonus_fichas_dealer_Rebuy.Enabled = True
        fr_data_10.Enabled = True

        fr_nome_10.Focus()

    End Sub

    ''' <summary>
    ''' Saves the form's contents as a new tournament. A blank name is refused. Setting
    ''' altera_torneio_10 and torneio_id to 0 makes the save take the insert path, the same value
    ''' that makes Inclui_mat_torneio insert rather than update. Duplicar is True only for the
    ''' duration of the Cria_torneio call.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Btn_duplicate.Click

        If Trim(fr_nome_10.Text) = Nothing Then
            MsgBox("Nome não pode ser branco", vbInformation)
            fr_nome_10.Focus()
            Exit Sub
        End If


        altera_torneio_10 = 0
        torneio_id = 0
        Duplicar = True

        Cria_torneio()

        Duplicar = False


        Busca_todos_torneio()

        Limpa_tela_cria_torneio()


    End Sub

    ''' <summary>
    ''' Money fields accept digits, ',' and '.', plus control keys such as Backspace. Any other key,
    ''' such as a letter or '-', is discarded and a message is shown.
    ''' </summary>
    Private Sub Fr_pote_10_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_pote_10.KeyPress, Txt_perceDealer.KeyPress


        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Or e.KeyChar = "." Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else

            e.Handled = True
            MsgBox("Permite so numeros", vbInformation, "ERRO")

        End If

    End Sub

    ''' <summary>
    ''' Both branches reset the entry fields to zero, so any toggle of the checkbox discards values
    ''' already typed; only the ReadOnly state differs.
    ''' </summary>
    Private Sub Fr_entrada_10_CheckedChanged(sender As Object, e As EventArgs) Handles Fr_entrada_10.CheckedChanged
        If Fr_entrada_10.Checked = True Then
            fr_fichas_entrada_10.ReadOnly = False
            fr_valor_entrada_10.ReadOnly = False
            Txt_bonus_associado_entrada.ReadOnly = False
            Txt_bonus_fichas_dealer_entrada.ReadOnly = False
            Txt_bonus_fichas_cortesia_entrada.ReadOnly = False
            fr_time_chip_10_entrada.ReadOnly = False


            fr_fichas_entrada_10.Text = "0"
            fr_valor_entrada_10.Text = "0,00"

            Txt_bonus_associado_entrada.Text = "0"
            Txt_bonus_fichas_dealer_entrada.Text = "0"
            Txt_bonus_fichas_cortesia_entrada.Text = "0"
            fr_time_chip_10_entrada.Text = "0"

        Else
            fr_fichas_entrada_10.ReadOnly = True
            fr_valor_entrada_10.ReadOnly = True
            Txt_bonus_associado_entrada.ReadOnly = True
            Txt_bonus_fichas_dealer_entrada.ReadOnly = True
            Txt_bonus_fichas_cortesia_entrada.ReadOnly = True
            fr_time_chip_10_entrada.ReadOnly = True


            fr_fichas_entrada_10.Text = "0"
            fr_valor_entrada_10.Text = "0,00"

            Txt_bonus_associado_entrada.Text = "0"
            Txt_bonus_fichas_dealer_entrada.Text = "0"
            Txt_bonus_fichas_cortesia_entrada.Text = "0"
            fr_time_chip_10_entrada.Text = "0"

        End If
    End Sub

    ''' <summary>
    ''' Both branches leave fr_fichas_rebuy_10 enabled, and NUP_qtd_rebuy is enabled here but never
    ''' disabled; unchecking only makes the fields read-only and resets them to zero.
    ''' </summary>
    Private Sub Fr_rebuy_10_CheckedChanged(sender As Object, e As EventArgs) Handles fr_rebuy_10.CheckedChanged
        If fr_rebuy_10.Checked = True Then
            NUP_qtd_rebuy.Enabled = True

            fr_fichas_rebuy_10.ReadOnly = False
            fr_valor_rebuy_10.ReadOnly = False
            fr_fichas_rebuy_10.Enabled = True
            NUP_qtd_rebuy.ReadOnly = False
            Txt_bonus_associado_Rebuy.ReadOnly = False
            Txt_bonus_fichas_dealer_Rebuy.ReadOnly = False
            Txt_bonus_fichas_cortesia_Rebuy.ReadOnly = False
            fr_time_chip_10_Rebuy.ReadOnly = False
            Txt_Rebuy_duplo_prog.ReadOnly = False
            Txt_rebuy_duplo_Factor_Soma.ReadOnly = False

            NUP_qtd_rebuy.Text = "0"

            fr_fichas_rebuy_10.Text = "0"
            fr_valor_rebuy_10.Text = "0,00"

            Txt_bonus_associado_Rebuy.Text = "0"
            Txt_bonus_fichas_dealer_Rebuy.Text = "0"
            Txt_bonus_fichas_cortesia_Rebuy.Text = "0"
            fr_time_chip_10_Rebuy.Text = "0"
            Txt_Rebuy_duplo_prog.Text = "0"
            Txt_rebuy_duplo_Factor_Soma.Text = "0"


        Else
            fr_fichas_rebuy_10.ReadOnly = True
            fr_valor_rebuy_10.ReadOnly = True
            fr_fichas_rebuy_10.Enabled = True
            NUP_qtd_rebuy.ReadOnly = True
            Txt_bonus_associado_Rebuy.ReadOnly = True
            Txt_bonus_fichas_dealer_Rebuy.ReadOnly = True
            Txt_bonus_fichas_cortesia_Rebuy.ReadOnly = True
            fr_time_chip_10_Rebuy.ReadOnly = True
            Txt_Rebuy_duplo_prog.ReadOnly = True
            Txt_rebuy_duplo_Factor_Soma.ReadOnly = True

            NUP_qtd_rebuy.Text = "0"

            fr_fichas_rebuy_10.Text = "0"
            fr_valor_rebuy_10.Text = "0,00"

            Txt_bonus_associado_Rebuy.Text = "0"
            Txt_bonus_fichas_dealer_Rebuy.Text = "0"
            Txt_bonus_fichas_cortesia_Rebuy.Text = "0"
            fr_time_chip_10_Rebuy.Text = "0"
            Txt_Rebuy_duplo_prog.Text = "0"
            Txt_rebuy_duplo_Factor_Soma.Text = "0"


        End If
    End Sub

    ''' <summary>
    ''' The super add-on fields are reset to "0.00" with a period, while the other value fields use
    ''' "0,00" with a comma.
    ''' </summary>
    Private Sub Fr_addon_10_CheckedChanged(sender As Object, e As EventArgs) Handles fr_addon_10.CheckedChanged
        If fr_addon_10.Checked = True Then
            fr_fichas_addon_10.ReadOnly = False
            fr_valor_addon_10.ReadOnly = False
            Txt_bonus_associado_AddOn.ReadOnly = False
            Txt_bonus_fichas_dealer_AddOn.ReadOnly = False
            Txt_bonus_fichas_cortesia_addon.ReadOnly = False
            fr_time_chip_10_Addon.ReadOnly = False

            fr_fichas_addon_10.Text = "0"
            fr_valor_addon_10.Text = "0,00"
            Txt_bonus_associado_AddOn.Text = "0"
            Txt_bonus_fichas_dealer_AddOn.Text = "0"
            Txt_bonus_fichas_cortesia_addon.Text = "0"
            fr_time_chip_10_Addon.Text = "0"

            TxtSuperAddOnPerFichas.ReadOnly = False
            TxtSuperAddOnPerFichas.Text = "0.00"

            TxtSuperAddOnPerValor.ReadOnly = False
            TxtSuperAddOnPerValor.Text = "0.00"

        Else

            fr_fichas_addon_10.ReadOnly = True
            fr_valor_addon_10.ReadOnly = True
            Txt_bonus_associado_AddOn.ReadOnly = True
            Txt_bonus_fichas_dealer_AddOn.ReadOnly = True
            Txt_bonus_fichas_cortesia_addon.ReadOnly = True
            fr_time_chip_10_Addon.ReadOnly = True

            fr_fichas_addon_10.Text = "0"
            fr_valor_addon_10.Text = "0,00"
            Txt_bonus_associado_AddOn.Text = "0"
            Txt_bonus_fichas_dealer_AddOn.Text = "0"
            Txt_bonus_fichas_cortesia_addon.Text = "0"
            fr_time_chip_10_Addon.Text = "0"

            TxtSuperAddOnPerFichas.ReadOnly = True
            TxtSuperAddOnPerFichas.Text = "0.00"

            TxtSuperAddOnPerValor.ReadOnly = True
            TxtSuperAddOnPerValor.Text = "0.00"

        End If
    End Sub

    ''' <summary>
    ''' Integer fields accept only digits and control keys, so ',' and '.' are rejected with a
    ''' message. Txt_per_acres_rank is also listed in Fr_garantidos_10_KeyPress, so both handlers
    ''' run for its keys, and a letter typed there shows the message from each.
    ''' </summary>
    Private Sub Fr_fichas_entrada_10_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_fichas_entrada_10.KeyPress, fr_fichas_rebuy_10.KeyPress, fr_fichas_addon_10.KeyPress, Txt_per_acres_rank.KeyPress, Txt_bonus_associado_entrada.KeyPress,
        fr_time_chip_10_entrada.KeyPress, fr_time_chip_10_Addon.KeyPress, fr_time_chip_10_Rebuy.KeyPress, Txt_bonus_fichas_dealer_AddOn.KeyPress, Txt_bonus_fichas_dealer_Rebuy.KeyPress, Txt_bonus_fichas_dealer_entrada.KeyPress,
        Txt_bonus_associado_AddOn.KeyPress, Txt_bonus_associado_Rebuy.KeyPress, fr_time_chip_10_Reentrada.KeyPress, Txt_bonus_fichas_dealer_Reentrada.KeyPress, Txt_bonus_associado_Reentrada.KeyPress, Txt_Qtd_fichas_Reentrada.KeyPress,
        fr_time_chip_10_Start_by.KeyPress, Txt_bonus_fichas_dealer_Start_by.KeyPress, Txt_bonus_associado_Start_by.KeyPress, Txt_Qtd_fichas_Start_by.KeyPress, Txt_bonus_fichas_cortesia_entrada.KeyPress, Txt_bonus_fichas_cortesia_addon.KeyPress,
        Txt_bonus_fichas_cortesia_Rebuy.KeyPress, Txt_bonus_fichas_cortesia_reentrada.KeyPress, Txt_bonus_fichas_cortesia_start_by.KeyPress, Txt_rebuy_duplo_Factor_Soma.KeyPress, Txt_Rebuy_duplo_prog.KeyPress,
        MskFinalBonusAtenivel.KeyPress, Msk_qtd_reentrada.KeyPress


        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else

            e.Handled = True
            MsgBox("Permite so numeros", vbInformation, "ERRO")

        End If

    End Sub

    ''' <summary>
    ''' Same filter as Fr_pote_10_KeyPress, which accepts digits, ',' and '.', applied to the value,
    ''' rake and percentage fields.
    ''' </summary>
    Private Sub Fr_garantidos_10_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_valdesc.KeyPress, fr_garantidos_10.KeyPress, Txt_Rake.KeyPress, fr_valor_addon_10.KeyPress, fr_valor_rebuy_10.KeyPress, fr_valor_entrada_10.KeyPress, Txt_per_acres_rank.KeyPress,
        fr_taxa_dealer_10.KeyPress, Txt_Jack_pote_dinhero.KeyPress, Txt_valor_Reentrada.KeyPress, Txt_valor_Start_by.KeyPress, Txt_Valor_da_entarad_ranking.KeyPress, TxtSuperAddOnPerValor.KeyPress, TxtSuperAddOnPerFichas.KeyPress,
        TxtRakeAddon.KeyPress, TxtRakeRebuy.KeyPress, TxtRakeReentrada.KeyPress, TxtRakeStartBy.KeyPress, TxtRakeEntrada.KeyPress

        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Or e.KeyChar = "." Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else

            e.Handled = True
            MsgBox("Permite so numeros", vbInformation, "ERRO")

        End If

    End Sub

    ''' <summary>
    ''' Fills Codigo with every tournament except id, labelled "name   dd/mm/yyyy  -  id" and
    ''' ordered newest first. Tournaments whose name is a single space are left out; for example, id
    ''' 7 lists every tournament but number 7.
    ''' </summary>
    Private Sub Ler_torneio_id(id As Integer)

        ' Declara o comando
        Dim cmd As MySqlCommand = connection.CreateCommand

        ' Fecha e abre a conexão a cada acesso
        Try
            Codigo.Items.Clear()

        Catch ex As Exception

        End Try

        connection.Close()
        connection.Open()

        Dim selecttorneios As String = Nothing
        ' CONCAT gives NULL when tr_nome or tr_data is NULL, and GetString below then throws
        ' outside any Try.
        selecttorneios = "Select concat(tr_nome,'   ',DATE_FORMAT(tr_data,'%d/%m/%Y'),'  -  ',tr_id) as torneios FROM torneio where tr_id <> " & id & " AND tr_nome <> ' ' ORDER BY tr_data desc"

        cmd = New MySqlCommand(selecttorneios, connection)
        ' renomeia o datareader
        Dim reader As MySqlDataReader = Nothing


        'Execução do comando e leitura dos dados retornados do banco
        Try
            reader = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        'Enquanto o leitor estiver lendo, insere os itens da listbox
        'Enquanto tiver registros
        'CÓDIGO
        While reader.Read()

            ' Items are added in the query order, so the combo keeps the newest-first order.
            Me.Codigo.Items.Add(reader.GetString("torneios"))

        End While

        ' Fecha conexão com o banco
        connection.Close()

    End Sub


End Class
