' Removes merged tournaments and their players from a final tournament at the current cash desk,
' and records a player's entry in a tournament, using MySQL statements on the form's shared
' connections. Tournament ids are taken as the text after the last "-" of a combo or grid value,
' and Ler_id_ranking fills the Ranking combo with items in the same "name - id" shape. Deleting
' one merged tournament starts with the grid click. A purchase check and a confirmation follow,
' and then Buscar_jogadores_torneio_juntado_para_deletar walks the merged tournament's players and
' clears their rows in the final tournament. The methods share state through fields such as
' torneio_id, ju_torneio_id_id, Cpfjogadores_torneio_juntado and caixa_id, so each field must be
' set before the method that reads it runs.
Imports MySql.Data.MySqlClient

Partial Public Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    'MINHAS VARIAVEIS***************
    '***************************

    Private Sub Gravar_a_entrada_do_Cpfjogadores_torneio_juntado()
        'Vamos determinar qual id é da compra efetuada por parte do jogador 
        Dim cmdX As MySqlCommand = connection3.CreateCommand()
        Dim readerX As MySqlDataReader = Nothing
        ' The CPF is the only bound parameter; the ids are concatenated into the SQL text, so
        ' torneio_id and caixa_id must hold plain numbers.
        cmdX.Parameters.AddWithValue("@cpf", Cpfjogadores_torneio_juntado)

        ' The combo text looks like "FT  23/07/2017 20H - 15". The date uses "/", so the last
        ' element is the id, here 15.
        torneio_id = Split(Fr_torneio_10.Text, "-").Last()

        ' Closing first lets the Open succeed whatever state the shared connection was left in,
        ' since Open on an already open connection throws; most statements in this file repeat
        ' this Close-then-Open pair.
        connection3.Close()
        connection3.Open()

        cmdX.CommandText = (" ")
        ' Looks for an existing entry row of this CPF in this tournament at this desk, so that
        ' calling this again for the same player does not add a second entry.
        cmdX.CommandText = "SELECT * FROM movimento WHERE  mo_codmat=" & torneio_id & " AND mo_cpf=@cpf AND mo_cx_id=" & caixa_id & " AND mo_entrada=1 AND mo_ma_status='T' ;"

        Try
            readerX = cmdX.ExecuteReader()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.ToString())
            Return
        Finally

        End Try

        ' Zero means no entry was found; a found row with a null mo_id also leaves it at zero and
        ' leads to an insert.
        Dim movimento_id_jogador As Integer = 0

        ' Only the first matching row is read; its existence is all that matters.
        If readerX.Read Then
            If IsDBNull(readerX("mo_id")) = False Then
                movimento_id_jogador = readerX("mo_id")
            End If
        Else

        End If
        ' Closing the connection also ends readerX, which must be gone before the same connection
        ' can run the insert.
        connection3.Close()

        If movimento_id_jogador = 0 Then
            connection3.Open()
            ' AGORA is called right before the FrmAgora date and time fields are read, and they
            ' are joined as year-month-day hour:minute:second for mo_data.
            FrmAgora.AGORA()
            cmdX.CommandText = (" ")
            'gravando a entrada do jogador na tabela MOVIMENTO
            cmdX.CommandText = "INSERT INTO movimento (mo_cartao,mo_codmat,mo_cpf,mo_cx_id,mo_entrada, mo_ma_status,mo_status,mo_data) VALUES " & _
                " (" & Cartaojogadores_torneio_juntado & "," & torneio_id & ",@cpf, " & caixa_id & ",'1','T','F','" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "');"

            Try

                readerX = cmdX.ExecuteReader()

            Catch ex As MySqlException

                MsgBox("Error: " & ex.ToString())
                Return
            Finally

            End Try
            connection3.Close()
        End If

    End Sub
    ''' <summary>
    ''' Acts only on a click in column 1 of a row with a Código. It refuses when the final
    ''' tournament already has purchases at this desk, asks for confirmation, and then removes the
    ''' merged tournament's players and calls Ler_torneio.
    ''' </summary>
    Private Sub DataGridView18_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView18.CellContentClick
        'Se o usuario clicar em excluir ......
        Dim linhakk As Integer = DataGridView18.CurrentCell.RowIndex
        Dim colunakk As Integer = DataGridView18.CurrentCell.ColumnIndex

        Dim commandkk As MySqlCommand = Nothing
        Dim readerkk As MySqlDataReader = Nothing
        Dim torneio_id_x As Integer

        ' Clicks on any other column do nothing.
        If colunakk = 1 Then
            commandkk = connection2.CreateCommand()

            ' A row with an empty Código has no id to parse, so the click is ignored.
            If DataGridView18.Rows(linhakk).Cells("Código").Value = "" Then
                Return
            End If
            'TRY PARA ELE SELECIONAR DO COMBO O TORNEIO NO FORMATO "FT  23/07/2017 20H - 000"
            'ENTÃO SERÁ APLICADO A FUNÇÃO SPLIT PARA DELE RETIRAR O ID DO FIM : FT  23/07/2017 20H - [000]
            Try
                ' The id is the last piece split on "-"; text without "-" is that piece whole. If it
                ' is not a number, the whole text is tried again and the handler returns.
                torneio_id_x = Split(Fr_torneio_10.Text, "-").Last()
            Catch ex As Exception
                Try
                    torneio_id_x = Fr_torneio_10.Text
                Catch ex0 As Exception
                    Return
                End Try
            End Try

            ' Código uses the same dash format as the combo. The last element is the merged
            ' tournament's id.
            ju_torneio_id_id = Split(DataGridView18.Rows(linhakk).Cells("Código").Value, "-").Last()

            ' ju_torneio_id_id stays in the shared field, where
            ' Buscar_jogadores_torneio_juntado_para_deletar reads it after the confirmation.
            connection2.Close()
            connection2.Open()
            commandkk.CommandText = Nothing
            ' A 'T' movement with a quantity for this desk and tournament is a purchase (the entry rows
            ' the merge itself writes have none). Only the first row is read.
            commandkk.CommandText = "SELECT * FROM movimento WHERE mo_cx_id=" & FrmMenuPrincipal.caixa_id & " and mo_codmat=" & torneio_id_x & " and mo_ma_status='T' and mo_quantidade > 0 "
            Try
                readerkk = commandkk.ExecuteReader()
            Catch ex As Exception
                ' On a query error the connection is closed and the command disposed before
                ' returning, so nothing is deleted.
                connection2.Close()
                commandkk.Dispose()
                MsgBox(ex.Message)
                Return
            End Try
            ' Purchases are checked against torneio_id_x, the final tournament chosen in the
            ' combo, not against the merged one in the grid row; any purchase there blocks
            ' removing every merged tournament.
            Dim movimento_id As Integer = 0
            Dim mensagem, mensagem2 As String
            If readerkk.Read Then
                If IsDBNull(readerkk("mo_id")) = False Then
                    movimento_id = readerkk("mo_id")
                End If
            End If
            connection2.Close()

            If movimento_id <> 0 Then
                mensagem = "Impossível deletar este torneio. Há jogadores com compras efetuadas no clube."
                ' 32 is the Question style with only an OK button, so the answer is OK and the
                ' handler returns whenever a purchase was found.
                mensagem2 = 32
                Dim Resposta As Short = MsgBox(mensagem, mensagem2)
                If Resposta = vbOK Then
                    connection2.Close()
                    Return
                End If
            End If

            mensagem = "O Torneio e respectivos clientes serão excluidos do torneio final. Confirme?"
            ' 36 is Question plus Yes/No; only No cancels, and Yes goes on to the deletion.
            mensagem2 = 36
            Dim Resposta1 As Short = MsgBox(mensagem, mensagem2)
            If Resposta1 = vbNo Then
                connection2.Close()
                Return
            End If

            ' Buscar reads ju_torneio_id_id set above; Ler_torneio runs after it even if Buscar
            ' returned early on an error.
            Me.Buscar_jogadores_torneio_juntado_para_deletar()
            Me.Ler_torneio()

        End If
    End Sub
    ''' <summary>
    ''' Removes what ties the player in Cpfjogadores_torneio_juntado to the final tournament
    ''' torneio_id: cards, 'T' movements, chip rows and the juntar_torneio link to ju_torneio_id_id.
    ''' Each step returns on its own error and leaves the later deletions undone.
    ''' </summary>
    Private Sub Deletar_cartaoes_vinculados_eMovimento_do_torneio_jundado()
        Dim command4inx As MySqlCommand = connection2.CreateCommand()
        ' All three shared fields must be set before this is called, because they are read here
        ' and never assigned.
        command4inx.Parameters.AddWithValue("@cpf", Cpfjogadores_torneio_juntado)
        connection2.Close()
        connection2.Open()
        command4inx.CommandText = Nothing
        ' The card deletion is not limited by tournament: every card of this CPF at the desk is
        ' removed.
        command4inx.CommandText = "DELETE FROM cartao WHERE ca_cx_id=" & FrmMenuPrincipal.caixa_id & " AND ca_cpf=@cpf" & ""
        Try
            command4inx.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        connection2.Close()
        connection2.Open()
        command4inx.CommandText = Nothing
        command4inx.CommandText = "DELETE FROM movimento WHERE mo_cx_id=" & FrmMenuPrincipal.caixa_id & "  And mo_cpf=@cpf" & " And mo_codmat=" & torneio_id & " and mo_ma_status='T' "
        Try
            command4inx.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        connection2.Close()
        connection2.Close()
        connection2.Open()
        command4inx.CommandText = Nothing
        command4inx.CommandText = "DELETE FROM fichas_torneio WHERE ft_cpf=@cpf" & " And ft_torneio_id=" & torneio_id & ""
        Try
            command4inx.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        connection2.Close()
        connection2.Close()
        connection2.Open()
        command4inx.CommandText = Nothing
        ' This link does not depend on the CPF, so it is the same row for every player of the
        ' merged tournament.
        command4inx.CommandText = "DELETE FROM juntar_torneio WHERE ju_torneio_id_id=" & ju_torneio_id_id & " And ju_torneio_id=" & torneio_id & ""
        Try
            command4inx.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        connection2.Close()
    End Sub
    ''' <summary>
    ''' For each player with chips in the merged tournament ju_torneio_id_id, deletes that player's
    ''' 'T' movements and chip rows in the final tournament torneio_id and the merge link. When the
    ''' desk has no 'T' movement left, it also deletes the player's cards at the desk.
    ''' </summary>
    Private Sub Buscar_jogadores_torneio_juntado_para_deletar()

        ' Clearing the shared player fields first means a first row with a null ft_cpf runs with
        ' no CPF rather than with one left by an earlier call.
        Cartao_torneio = Nothing
        Cpfjogadores_torneio_juntado = Nothing
        Qtd_ft_qtdfichasjogadores_torneio_juntado = Nothing

        Dim cmd4inx As MySqlCommand = connection1.CreateCommand()
        Dim reader4inx As MySqlDataReader = Nothing

        'TRY PARA ELE SELECIONAR DO COMBO O TORNEIO NO FORMATO "FT  23/07/2017 20H - 000"
        'ENTÃO SERÁ APLICADO A FUNÇÃO SPLIT PARA DELE RETIRAR O ID DO FIM : FT  23/07/2017 20H - [000]
        Try
            torneio_id = Split(Fr_torneio_10.Text, "-").Last()
        Catch ex As Exception
            Try
                torneio_id = Fr_torneio_10.Text
            Catch ex0 As Exception
                Return
            End Try
        End Try

        connection1.Close()
        connection1.Open()
        cmd4inx.CommandText = Nothing
        ' Players are the merged tournament's chip rows with ft_qtdfichas>0; players holding zero
        ' chips are left in place.
        cmd4inx.CommandText = "SELECT * FROM fichas_torneio WHERE ft_torneio_id=" & ju_torneio_id_id & " AND ft_qtdfichas>0 "
        Try
            reader4inx = cmd4inx.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        Dim fim_linha_grid_jx As Integer = 0
        ' reader4inx keeps connection1 busy for the whole loop, so every statement inside runs on
        ' connection2. The loop ends only through Exit While when Read finds no more rows, since
        ' fim_linha_grid_jx is never changed.
        While fim_linha_grid_jx = 0

            If reader4inx.Read Then

                If IsDBNull(reader4inx("ft_cpf")) = False Then
                    ' A null ft_cpf keeps the CPF of the previous row.
                    Cpfjogadores_torneio_juntado = reader4inx("ft_cpf")
                End If

                ' A new command per row binds this row's CPF to @cpf.
                Dim commandkk As MySqlCommand = connection2.CreateCommand()
                commandkk.Parameters.AddWithValue("@cpf", Cpfjogadores_torneio_juntado)

                connection2.Close()
                connection2.Open()
                commandkk.CommandText = Nothing
                commandkk.CommandText = "DELETE FROM movimento WHERE mo_cx_id=" & FrmMenuPrincipal.caixa_id & "  And mo_cpf=@cpf" & " And mo_codmat=" & torneio_id & " and mo_ma_status='T' "

                Try
                    commandkk.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return
                End Try
                connection2.Close()
                connection2.Close()
                connection2.Open()
                commandkk.CommandText = Nothing
                commandkk.CommandText = "DELETE FROM fichas_torneio WHERE ft_cpf=@cpf" & " And ft_torneio_id=" & torneio_id & ""

                Try
                    commandkk.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return
                End Try
                connection2.Close()
                connection2.Close()
                connection2.Open()
                commandkk.CommandText = Nothing
                ' Only the first iteration finds this link to delete; later rows delete nothing
                ' here.
                commandkk.CommandText = "DELETE FROM juntar_torneio WHERE ju_torneio_id_id=" & ju_torneio_id_id & " And ju_torneio_id=" & torneio_id & ""

                Try
                    commandkk.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return
                End Try
                connection2.Close()

                Dim readerxx As MySqlDataReader = Nothing
                Dim readerxx_mo_id As Decimal = Nothing

                connection2.Close()
                connection2.Open()
                commandkk.CommandText = Nothing
                ' This check covers the whole desk, not only this player: one remaining 'T'
                ' movement of any player or tournament keeps the card.
                commandkk.CommandText = "SELECT * FROM movimento WHERE mo_cx_id=" & FrmMenuPrincipal.caixa_id & " And mo_ma_status='T' "
                Try
                    readerxx = commandkk.ExecuteReader()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return
                End Try

                If readerxx.Read Then
                    If IsDBNull(readerxx("mo_id")) = False Then
                        readerxx_mo_id = CInt(readerxx("mo_id"))
                    End If
                Else
                End If
                connection2.Close()
                ' readerxx_mo_id is a Decimal, so Nothing compares as 0: no row, or a first row
                ' with a null mo_id, lets the card be deleted. For example, a remaining row with
                ' mo_id 57 sets it to 57 and the card stays.
                If readerxx_mo_id = Nothing Then

                    connection2.Close()
                    connection2.Open()
                    commandkk.CommandText = Nothing
                    ' Every card of this CPF at the desk goes, not only cards of this tournament.
                    commandkk.CommandText = "DELETE FROM cartao WHERE ca_cx_id=" & FrmMenuPrincipal.caixa_id & " AND ca_cpf=@cpf" & ""
                    Try
                        commandkk.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Return
                    End Try
                End If
            Else
                Exit While
            End If
        End While
    End Sub
    ''' <summary>
    ''' Removes all merged tournaments from the final tournament at once. It uses torneio_id as last
    ''' set by another method and does not read the combo again.
    ''' </summary>
    Private Sub Btn_deletar_todos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_deletar_todos.Click
        Dim commandkk As MySqlCommand = connection2.CreateCommand()
        Dim readerkk As MySqlDataReader = Nothing

        connection2.Close()
        connection2.Open()
        commandkk.CommandText = Nothing
        ' Purchases only: the merges' own entry rows have no quantity.
        commandkk.CommandText = "SELECT * FROM movimento WHERE mo_cx_id=" & FrmMenuPrincipal.caixa_id & " and mo_codmat=" & torneio_id & " and mo_ma_status='T' and mo_quantidade > 0 "
        Try
            readerkk = commandkk.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        Dim movimento_id As Integer = 0
        Dim mensagem, mensagem2 As String
        If readerkk.Read Then
            If IsDBNull(readerkk("mo_id")) = False Then
                movimento_id = readerkk("mo_id")
            End If
        Else
        End If
        connection2.Close()
        If movimento_id <> 0 Then
            mensagem = "Impossível deletar estes torneios. Há jogadores com compras efetuadas no clube."
            mensagem2 = 32
            ' As in the single deletion, the OK-only box returns OK, so any purchase stops the
            ' handler here.
            Dim Resposta As Short = MsgBox(mensagem, mensagem2)
            If Resposta = vbOK Then
                Return
            End If
        End If

        mensagem = "Os Torneios e respectivos clientes serão excluidos do torneio final. Confirme?"
        mensagem2 = 36
        Dim Resposta1 As Short = MsgBox(mensagem, mensagem2)
        If Resposta1 = vbNo Then
            connection2.Close()
            Return
        End If

        'Vou deletar todos os registros de entradas referentes a este torneio da tabela movimento caixa espelho
        connection2.Close()
        connection2.Open()
        commandkk.CommandText = Nothing
        ' The movements are deleted before the second confirmation, so answering No there keeps
        ' fichas_torneio and juntar_torneio while the 'T' movements are already gone.
        commandkk.CommandText = "DELETE FROM movimento WHERE mo_cx_id=" & FrmMenuPrincipal.caixa_id & " and mo_ma_status='T'  " & " And mo_codmat=" & torneio_id & ""
        Try
            commandkk.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        connection2.Close()

        mensagem = "Excluir todos os lancamentos de colocações do torneio: Nº " & torneio_id & " Tem Certeza?"
        mensagem2 = 36
        Dim Resposta3 As Short = MsgBox(mensagem, mensagem2)
        If Resposta3 = vbNo Then
            Return
        End If

        connection2.Close()
        connection2.Open()
        commandkk.CommandText = Nothing
        ' Every chip row of the final tournament is removed, not only those of merged players.
        commandkk.CommandText = "DELETE FROM fichas_torneio WHERE ft_torneio_id=" & torneio_id & ""
        Try
            commandkk.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        connection2.Close()
        connection2.Close()
        connection2.Open()
        commandkk.CommandText = Nothing
        ' Removes every merge link whose final tournament is torneio_id, whatever the merged
        ' tournament.
        commandkk.CommandText = "DELETE FROM juntar_torneio WHERE ju_torneio_id=" & torneio_id & ""
        Try
            commandkk.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        connection2.Close()
        'Vamos verificar se deste cartao emitido para o torneio juntado algum jogador ja efetuou alguma compra neste, caso positivo.
        't: vamoa deletar o cartao inserido
        connection2.Close()
        connection2.Open()
        commandkk.CommandText = Nothing

        'a condição "T" no movimento determina que deva conter neste movimento a entrada do cartao emitido.
        commandkk.CommandText = "SELECT * FROM movimento WHERE mo_cx_id=" & FrmMenuPrincipal.caixa_id & " And mo_ma_status='T' "
        Try
            readerkk = commandkk.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        ' movimento_id is still 0 here, because a nonzero value from the purchase check made the
        ' handler return; only a 'T' movement left at the desk sets it.
        If readerkk.Read Then
            If IsDBNull(readerkk("mo_id")) = False Then
                movimento_id = readerkk("mo_id")
            End If
        Else
        End If
        connection2.Close()
        If movimento_id = 0 Then
            connection2.Close()
            connection2.Open()
            commandkk.CommandText = Nothing

            ' With no 'T' movement left, every card at the desk is deleted, whatever its CPF.
            commandkk.CommandText = "DELETE FROM cartao WHERE ca_cx_id=" & FrmMenuPrincipal.caixa_id & ""
            Try
                commandkk.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                Return
            End Try
            connection2.Close()
        End If
        Me.Ler_torneio()
    End Sub
    ''' <summary>
    ''' Fills the Ranking combo with "name - id" strings ordered by name, clearing it first so
    ''' repeated calls do not duplicate items.
    ''' </summary>
    Private Sub Ler_id_ranking()
        Dim banco_de_dados As String = Nothing
        Dim cmd2inx As MySqlCommand = connection.CreateCommand()
        Dim dtr2inx As MySqlDataReader = Nothing

        Try
            connection.Close()
            connection.Open()
            Dim str3 As String = "SELECT concat(rk_nome,' - ',rk_id) as ranking FROM ranking ORDER BY rk_nome"

            cmd2inx = New MySqlCommand(str3, connection)
            Try
                dtr2inx = cmd2inx.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Me.Ranking.Items.Clear()
            ' Items are added in the order the query returns them, which is alphabetical by
            ' rk_nome.
            Do While dtr2inx.Read
                Me.Ranking.Items.Add(dtr2inx("ranking"))
            Loop

        Catch e As Exception
            MessageBox.Show(e.Message)
        Finally

            ' connection is closed on every path, including success.
            connection.Close()
        End Try
    End Sub

End Class
