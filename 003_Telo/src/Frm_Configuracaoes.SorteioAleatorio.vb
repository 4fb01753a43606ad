' Seats tournament players at tables and seat numbers and stores each seat in the fichas_torneio
' table through MySQL; the same form part also records eliminations, switches the level-parameter
' boxes and pins prizes on Frm_Telao. PrimeroSorteioMesaAleatorios opens a transaction on
' connection6 and walks the rows of Dgv_Jogadores. For each row it draws a table and a seat,
' rejects pairs already given out in this run and tables whose stored count equals the per-table
' share, then calls GravarPosicaoeMesaSorteada, which writes through that same transaction.
' FechaMesas fills tables in order and draws only the seat. All these methods pass the current
' player and seat through shared form fields such as MesaJog, PosicaoJog and CartaoParaSortear, so
' those fields must be set before the write or count helpers are called.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A single generator shared by BuscarRepeticao and FechaMesas, so repeated draws come from one
    ''' sequence and not from new instances created moments apart.
    ''' </summary>
    Private Shared ReadOnly geradorSorteio As New Random()

    ''' <summary>
    ''' Draws a random table and seat for every player and writes all of them in one transaction,
    ''' then refreshes the player list through Jogadores().
    ''' </summary>
    Private Sub PrimeroSorteioMesaAleatorios()

        ' Closing first means connection6 is freshly opened whatever state it was left in, so
        ' BeginTransaction starts on a usable connection.
        connection6.Close()
        connection6.Open()
        transaction = connection6.BeginTransaction
        Dim InicioHora As String
        InicioHora = CStr(Now)


        JogadorParaSortear = Nothing
        CpfParaSortear = Nothing
        CartaoParaSortear = Nothing
        TorneioParaSortear = Nothing
        MesaJog = 0


        PosicaoJog = 0
        QtdJogSOrt = 0

        QtdJogMesa = 0


        ' Random.Next excludes its upper bound, so adding 1 makes draws cover 1 to the typed
        ' count; for example, Txt_qtd_Mesas "4" gives 5, and Next(1, 5) returns 1 to 4.
        QtdMesaDisponivelParaSortear = Convert.ToInt32(Txt_qtd_Mesas.Text) + 1
        QtdJogadoPorMesa = Convert.ToInt32(Txt_qtd_jog_por_mesa.Text) + 1

        ' This is the last zero-based row index; a txtCount of "0" gives -1, and the seating loop
        ' does not run.
        QtdJogSOrt = Convert.ToInt32(txtCount.Text) - 1

        Dim Resto As Decimal
        ' Txt_qtd_Mesas must hold a non-zero integer; with zero, this Decimal Mod throws before
        ' the Try, so the Catch blocks do not roll back.
        Resto = Convert.ToDecimal(txtCount.Text) Mod Convert.ToDecimal(Txt_qtd_Mesas.Text)
        ' Players per table, rounded up: 10 players on 4 tables give 10 / 4 = 2.5, so each table
        ' is treated as full at 3.
        ProporJogMesa = CInt(Math.Ceiling(Convert.ToInt32(txtCount.Text) / Convert.ToInt32(Txt_qtd_Mesas.Text)))


        ' Holds the "table,seat" key given to each player in this run, indexed by row; unused
        ' slots stay Nothing and never match a key.
        Dim Arr_posicao_mesa(10000) As String
        ' MesaSort and the other Random locals below all point to this one instance; none of them
        ' creates a new generator.
        Dim Sorteador As New Random()


        Try
            For j = 0 To QtdJogSOrt
                ' Rows are read by index, so Dgv_Jogadores must have at least txtCount rows or
                ' this raises an exception that rolls back the transaction.
                JogadorParaSortear = CStr(Dgv_Jogadores.Rows(j).Cells("JOGADORES").Value)
                CpfParaSortear = CStr(Dgv_Jogadores.Rows(j).Cells("CPF").Value)
                CartaoParaSortear = CStr(Dgv_Jogadores.Rows(j).Cells("Cartao").Value)
                TorneioParaSortear = CStr(Dgv_Jogadores.Rows(j).Cells("Torneio").Value)

                '''''  Procedimento para sortear mesa aleatoriamente
                Dim MesaSort As Random = Sorteador
                MesaJog = MesaSort.Next(1, QtdMesaDisponivelParaSortear)

                Dim PosicaoSort As Random = Sorteador
                PosicaoJog = PosicaoSort.Next(1, QtdJogadoPorMesa)

                ' Key for the drawn pair, e.g. table 2, seat 5 gives "2,5"; the Contains checks
                ' compare whole strings.
                SortS = MesaJog & "," & PosicaoJog

                Try
                    '''' Verificação se a mesa e a posição sorteadas já foram usadas
                    For i = 0 To 1000

                        '''' Se existir o numero então muda a posição e mesa
                        If Arr_posicao_mesa.Contains(SortS) Then
                            Dim MesaSort1 As Random = Sorteador
                            MesaJog = MesaSort1.Next(1, QtdMesaDisponivelParaSortear)
                            SortS = MesaJog & "," & PosicaoJog
                            If Arr_posicao_mesa.Contains(SortS) Then
                                Dim PosicaoSort1 As Random = Sorteador
                                PosicaoJog = PosicaoSort1.Next(1, QtdJogadoPorMesa)
                                SortS = MesaJog & "," & PosicaoJog
                                i = 0
                            End If
                        Else
                            ' Reset before the count query, so if the query fails and the helper
                            ' exits early, the table reads as empty and is accepted.
                            QtdJogMesa = 0
                            BuscarSiChegouQtdJogPorMesas()

                            ''' Se não chegou então coloca o que já buscou

                            If QtdJogMesa <> ProporJogMesa Then
                                ' Leaves only the attempt loop and keeps the current SortS,
                                ' MesaJog and PosicaoJog for the write below.
                                Exit For

                                'Não deu pra entrar na mesa então tenta outra
                            Else
                                ' The table is full, so the seat is redrawn. The table changes
                                ' only if the new key clashes; otherwise the next pass queries the
                                ' same table again.
                                Dim PosicaoSort4 As Random = Sorteador
                                PosicaoJog = PosicaoSort4.Next(1, QtdJogadoPorMesa)
                                SortS = MesaJog & "," & PosicaoJog
                                If Arr_posicao_mesa.Contains(SortS) Then
                                    Dim MesaSort2 As Random = Sorteador
                                    MesaJog = MesaSort2.Next(1, QtdMesaDisponivelParaSortear)
                                    SortS = MesaJog & "," & PosicaoJog
                                    i = 0
                                End If
                                i = 0
                            End If

                        End If
                    Next
                Catch ex As Exception

                End Try
                ' Also runs when the attempt loop threw, because its Catch is empty; the last
                ' drawn MesaJog and PosicaoJog are then written.
                GravarPosicaoeMesaSorteada()
                ' Stored only after the write so that later players see this pair as taken; slot j
                ' keeps one entry per player.
                Arr_posicao_mesa(j) = SortS

            Next


            ' Commits every seat of the run at once. A MySqlException rolls all of them back;
            ' any other exception also rolls them back and is then rethrown.
            transaction.Commit()
        Catch ex As MySqlException

            ' Attempt to rollback the transaction.
            transaction.Rollback()

        Catch ex As Exception
            transaction.Rollback()
            connection6.Close()
            Throw
        End Try
        ' Reached after a commit or after a MySqlException rollback, so a failed run still closes
        ' connection6 and calls Jogadores().
        connection6.Close()


        Dim FimHora As String
        FimHora = CStr(Now)

        Jogadores()

    End Sub

    ''' <summary>
    ''' Counts the fichas_torneio rows for Me.Torneio whose ft_colocacao equals MesaJog and stores
    ''' the count in Me.QtdJogMesa. The query runs on connection6 inside the open transaction, so it
    ''' also counts seats written earlier in this run.
    ''' </summary>
    Private Sub BuscarSiChegouQtdJogPorMesas()
        Dim _qtdFichasBancoDAdos As Integer = 0

        Dim _commandDB As MySqlCommand = New MySqlCommand(Nothing, connection6, transaction)
        Dim _readerDB As MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()

        _commandDB.CommandText = "Select count(ft_colocacao) As QtdJogMesa  FROM fichas_torneio" &
            " WHERE ft_torneio_id=@torneio And ft_colocacao=@mesa"
        _commandDB.Parameters.AddWithValue("@torneio", Me.Torneio)
        _commandDB.Parameters.AddWithValue("@mesa", MesaJog)
        Try
            _readerDB = _commandDB.ExecuteReader


        Catch ex As Exception
            ' On a query error the sub returns and QtdJogMesa keeps the value the caller set.
            Exit Sub
        End Try

        If _readerDB.Read Then
            If Not IsDBNull(_readerDB!QtdJogMesa) Then
                Me.QtdJogMesa = CInt(_readerDB!QtdJogMesa)
            End If
        End If
        ' The reader must be closed here because a MySqlConnection allows only one open reader,
        ' and GravarPosicaoeMesaSorteada next runs a command on connection6.
        _readerDB.Close()
        _commandDB.Dispose()
        connection5.Close()
    End Sub

    ''' <summary>
    ''' Checks whether the current MesaJog and PosicaoJog already have a stored row for this
    ''' tournament. If that row has a CPF, it redraws both values and calls itself again, adding one
    ''' nested call for each taken pair until a free pair is found.
    ''' </summary>
    Private Sub BuscarRepeticao()
        Dim _commandDB As MySqlCommand = connection3.CreateCommand
        Dim _readerDB As MySqlDataReader = Nothing

        connection3.Close()
        connection3.Open()

        _commandDB.CommandText = "Select * FROM fichas_torneio WHERE ft_torneio_id=@torneio And" &
                                " ft_colocacao=@mesa And" &
                                " ft_posicao=@posicao"
        _commandDB.Parameters.AddWithValue("@torneio", Me.Torneio)
        _commandDB.Parameters.AddWithValue("@mesa", MesaJog)
        _commandDB.Parameters.AddWithValue("@posicao", PosicaoJog)

        Try
            _readerDB = _commandDB.ExecuteReader


        Catch ex As Exception
            ' If the lookup fails, the current draw is kept unchanged.
            Exit Sub
        End Try
        Dim CPFGravado As String = Nothing
        If _readerDB.Read Then
            If Not IsDBNull(_readerDB!ft_cpf) Then
                CPFGravado = CStr(_readerDB!ft_cpf)
            End If
        End If
        _commandDB.Dispose()
        _readerDB.Dispose()
        ' The connection is closed before recursing, so each nested call reopens connection3 for
        ' its own lookup.
        connection3.Close()
        If CPFGravado <> Nothing Then
            Dim MesaSort As Random = geradorSorteio
            MesaJog = MesaSort.Next(1, QtdMesaDisponivelParaSortear)
            Dim PosicaoSort As Random = geradorSorteio
            PosicaoJog = PosicaoSort.Next(1, QtdJogadoPorMesa)

            BuscarRepeticao()
        End If

    End Sub

    Private Sub Cbo_manual_KeyUp(sender As Object, e As KeyEventArgs) Handles Cbo_manual.KeyUp

        Escivel = 1

    End Sub

    Private Sub Frm_Configuracaoes_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is cancelled; closes for any other reason, such as application
        ' shutdown, go ahead.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True

        Else

        End If

    End Sub


    Private Sub Btn_Tutorial_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Tutorial.Click
        MODULO = "TELAO"
        AJUDA()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Totalizar_torneio()
    End Sub
    Private Sub ContextMenuStrip2_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip2.Opening

    End Sub

    ''' <summary>
    ''' Records that the player chosen earlier in cartao_eliminador knocked out the player in the
    ''' current row of Dgv_sorteio_jog_ja. It inserts an eliminacoes row with quantity 1, then
    ''' writes a summed total into that row's "Eliminações" cell.
    ''' </summary>
    Private Sub Eliminador_1()
        If cartao_eliminador = 0 Then
            MsgBox("Não existe jogador eliminador. Clicle no nome do eliminador e depois no campo coloção do eliminado.")
            Exit Sub
        Else
        End If
        Dim command4 As MySqlCommand = connection.CreateCommand
        Dim reader5 As MySqlDataReader = Nothing
        Dim Eliminacao As Integer
        Dim Eliminacao_Total As Integer
        Eliminacao = Dgv_sorteio_jog_ja.CurrentCell.RowIndex
        Dim iColumn1 As Integer = Dgv_sorteio_jog_ja.CurrentCell.ColumnIndex
        Dim cartao_eliminado As Integer
        Dim torneio_eliminato As String = Nothing

        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(Eliminacao).Cells("Cartao").Value) Then
            ' The card text is assigned to an Integer, so a non-numeric card throws here.
            cartao_eliminado = CStr(Dgv_sorteio_jog_ja.Rows(Eliminacao).Cells("Cartao").Value)
        End If

        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(Eliminacao).Cells("Torneio").Value) Then
            torneio_eliminato = CStr(Dgv_sorteio_jog_ja.Rows(Eliminacao).Cells("Torneio").Value)
        End If


        ' Choosing the eliminator's own row cancels the pending eliminator and records nothing.
        If cartao_eliminado = cartao_eliminador Then

            cartao_eliminador = 0
            Exit Sub

        End If

        connection.Open()
        command4.CommandText = Nothing
        command4.CommandText = "INSERT INTO eliminacoes (el_codmat, el_id_eliminador, el_id_eliminado, el_qtdade) VALUES(@codmat,@eliminador,@eliminado,1);"
        command4.Parameters.AddWithValue("@codmat", torneio_eliminato)
        command4.Parameters.AddWithValue("@eliminador", cartao_eliminador)
        command4.Parameters.AddWithValue("@eliminado", cartao_eliminado)

        Try
            reader5 = command4.ExecuteReader
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.Message)
            connection.Close()
            Exit Sub
        Finally

        End Try
        connection.Close()
        '''''' bUSCAR O TOTAL DE ELIMINACOES

        connection.Open()
        command4.CommandText = Nothing
        ' command4 is reused, so the insert's parameters must be cleared before the same names are
        ' added again.
        command4.Parameters.Clear()
        command4.CommandText = "SELECT sum(el_qtdade) as Eliminacoes FROM eliminacoes WHERE el_codmat=@codmat AND el_id_Eliminador=@eliminador"
        command4.Parameters.AddWithValue("@codmat", torneio_eliminato)
        ' The sum is filtered by the eliminated card given as el_id_Eliminador, and the result
        ' goes into the eliminated player's row.
        command4.Parameters.AddWithValue("@eliminador", cartao_eliminado)


        Try
            reader5 = command4.ExecuteReader

        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub

        End Try

        If reader5.Read Then
            If Not IsDBNull(reader5!Eliminacoes) Then
                ' SUM returns NULL when no rows match, and Eliminacao_Total then stays 0.
                Eliminacao_Total = CInt(reader5!Eliminacoes)

            End If
        End If
        ' Cleared so that every elimination needs a fresh eliminator choice.
        cartao_eliminador = 0

        connection.Close()
        Dgv_sorteio_jog_ja.Rows(Eliminacao).Cells("Eliminações").Value = Eliminacao_Total


    End Sub

    Private Sub DataGridView_Lista_de_colocacoes_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Lista_de_colocacoes.CellEndEdit
        Dim command4 As MySqlCommand = connection.CreateCommand
        Dim reader5 As MySqlDataReader = Nothing
        Dim Eliminacao As Integer
        Dim Eliminacao_Total As Integer
        Eliminacao = DataGridView_Lista_de_colocacoes.CurrentCell.RowIndex
        Dim iColumn1 As Integer = DataGridView_Lista_de_colocacoes.CurrentCell.ColumnIndex
        Dim cartao_eliminado As Integer
        Dim torneio_eliminato As String = Nothing

        If Not IsDBNull(DataGridView_Lista_de_colocacoes.Rows(Eliminacao).Cells("Cartao").Value) Then
            cartao_eliminado = CStr(DataGridView_Lista_de_colocacoes.Rows(Eliminacao).Cells("Cartao").Value)
        End If


    End Sub

    Private Sub chk_eliminacoes_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_eliminacoes.CheckedChanged

    End Sub

    ''' <summary>
    ''' Saves the current player's table (ft_colocacao = MesaJog) and seat (ft_posicao = PosicaoJog)
    ''' for Me.Torneio. It first reads any row for this card to keep its ft_qtdfichas and ft_valor,
    ''' then updates that row or inserts a new one. The write uses connection6 and transaction, so
    ''' the caller must have connection6 open with a transaction started.
    ''' </summary>
    Public Sub GravarPosicaoeMesaSorteada()
        Dim _commandDB As MySqlCommand = connection.CreateCommand
        Dim _readerDB As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        ' A blank card skips the write entirely.
        If CartaoParaSortear = Nothing Then
            Exit Sub
        End If
        '''' Buscar ft_qtdfichas  e ft_valor 
        _commandDB.CommandText = "Select * FROM fichas_torneio where ft_torneio_id = @torneio And ft_cartao = @cartao"
        _commandDB.Parameters.AddWithValue("@torneio", Torneio)
        _commandDB.Parameters.AddWithValue("@cartao", CartaoParaSortear)
        Try
            _readerDB = _commandDB.ExecuteReader

        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub

        End Try
        Dim ft_qtdfichas As Integer = 0
        Dim ft_valor As Integer = 0
        Dim DELPOSICAOMESA As Integer = 0

        Try

            ' Only the first row found for the card is used.
            If _readerDB.Read Then

                If Not IsDBNull(_readerDB!ft_qtdfichas) Then
                    ft_qtdfichas = CInt(_readerDB!ft_qtdfichas)
                    ' The flag is set only when ft_qtdfichas or ft_valor is non-null; a row with
                    ' both null is treated as absent and gets an INSERT.
                    DELPOSICAOMESA = 1
                End If

                If Not IsDBNull(_readerDB!ft_valor) Then
                    ft_valor = CInt(_readerDB!ft_valor)
                    DELPOSICAOMESA = 1

                End If

            End If
        Catch
        End Try

        connection.Close()
        If DELPOSICAOMESA = 1 Then 'ATUALIZA A POSIÇÃO EM MESA, VALOR DO PREMIO E POSIÇÃO DA MESA

            ' The update also matches ft_cpf, so a stored row whose CPF differs from
            ' CpfParaSortear is left unchanged.
            strSQL = "UPDATE fichas_torneio SET " &
          " ft_qtdfichas=@qtdfichas" &
          " ,ft_colocacao=@colocacao" &
          " ,ft_valor=@valor" &
          " ,ft_posicao=@posicao" &
          "" &
          " WHERE ft_torneio_id=@torneio" &
          "" &
          " AND ft_cartao=@cartao AND ft_cpf=@cpf;"

        Else ' INSERE PARA PRIMEIRA COLOCAÇÃO NO GRID

            ' New rows start with the values read above, which are 0 when no row was found.
            strSQL = "INSERT INTO fichas_torneio " &
            "(ft_torneio_id,ft_cartao,ft_qtdfichas,ft_colocacao,ft_valor,ft_cpf,ft_posicao) VALUES (@torneio,@cartao," &
              "@qtdfichas,@colocacao,@valor,@cpf,@posicao);"
        End If


        Dim command As MySqlCommand = New MySqlCommand(strSQL, connection6, transaction)
        command.Parameters.AddWithValue("@torneio", Me.Torneio)
        command.Parameters.AddWithValue("@cartao", CartaoParaSortear)
        command.Parameters.AddWithValue("@qtdfichas", ft_qtdfichas)
        command.Parameters.AddWithValue("@colocacao", MesaJog)
        command.Parameters.AddWithValue("@valor", ft_valor)
        command.Parameters.AddWithValue("@cpf", CpfParaSortear)
        command.Parameters.AddWithValue("@posicao", PosicaoJog)
        ' Errors are not caught here; in PrimeroSorteioMesaAleatorios a MySqlException rolls back
        ' every seat of the run.
        command.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Seats players in order, table by table, skipping the table number held in NumMesaFechado.
    ''' Only the seat within each table is random, and it is kept different from earlier seats at
    ''' the same table through PosicoesJa. Each player is written through
    ''' GravarPosicaoeMesaSorteada.
    ''' </summary>
    Private Sub FechaMesas()

        JogadorParaSortear = Nothing
        CpfParaSortear = Nothing
        CartaoParaSortear = Nothing
        TorneioParaSortear = Nothing
        MesaJog = 0


        PosicaoJog = 0

        QtdMesaDisponivelParaSortear = Convert.ToInt32(Txt_qtd_Mesas.Text) + 1
        QtdJogadoPorMesa = Convert.ToInt32(Txt_qtd_jog_por_mesa.Text) + 1

        ' Tables are filled in sequence starting from table 1, not drawn at random.
        MesaJog = 1

        Dim PosicaoSorteada As Integer = 0
        Dim InicioMesa As Integer = 0

        QtdJogSOrt = Convert.ToInt32(txtCount.Text) - 1

        For j = 0 To QtdJogSOrt ' ------> Número de Jogadores <<<<<<<
            JogadorParaSortear = CStr(Dgv_Jogadores.Rows(j).Cells("JOGADORES").Value)
            CpfParaSortear = CStr(Dgv_Jogadores.Rows(j).Cells("CPF").Value)
            CartaoParaSortear = CStr(Dgv_Jogadores.Rows(j).Cells("Cartao").Value)
            TorneioParaSortear = CStr(Dgv_Jogadores.Rows(j).Cells("Torneio").Value)

            '''''  Procedimento para sortear mesa aleatoriamente

            If NumMesaFechado = MesaJog Then
                MesaJog += 1


            End If

            ' Each time eight players have been seated at a table (j = 8, 16, ...), play moves on
            ' to the next table. The loop stops once MesaJog reaches the table count plus one.
            If j - InicioMesa = 8 Then
                MesaJog += 1
                InicioMesa = j
                If QtdMesaDisponivelParaSortear = MesaJog Then

                    Exit For
                End If

            End If

            Dim PosicaoSort As Random = geradorSorteio
            ' The seat is drawn from 1 to Txt_qtd_jog_por_mesa, so that value must be at least the
            ' number of players sent to each table.
            PosicaoJog = PosicaoSort.Next(1, QtdJogadoPorMesa)

            Dim PjaExiste As Integer = 0
            ' Redraws the seat until it differs from every seat at the current table, in
            ' PosicoesJa(InicioMesa..j). Setting i to InicioMesa - 1 restarts the scan at InicioMesa
            ' after Next. PosicoesJa must be allocated with at least txtCount entries.
            For i = InicioMesa To j

                If PosicoesJa(i) = PosicaoJog Then
                    PjaExiste = PosicaoSort.Next(1, QtdJogadoPorMesa)

                    ' If the redraw gives the same taken seat, PosicaoJog stays the same and the
                    ' restarted scan hits it again, which forces another redraw.
                    If PjaExiste = PosicaoJog Then
                        i = InicioMesa - 1

                    Else
                        PosicaoJog = PjaExiste
                        i = InicioMesa - 1
                    End If
                End If
            Next


            GravarPosicaoeMesaSorteada()
            ' Stored after the write so that later players at the same table avoid this seat.
            PosicoesJa(j) = PosicaoJog

        Next

        Jogadores()

    End Sub

    ''' <summary>
    ''' Both level-mode buttons enable the three parameter boxes; unchecking does not disable them,
    ''' and only LimpaParametros_Click does.
    ''' </summary>
    Private Sub RdbNiveisMultipli_CheckedChanged(sender As Object, e As EventArgs) Handles RdbNiveisMultipli.CheckedChanged
        If RdbNiveisMultipli.Checked Then
            txtNiveisParametroAnte.Enabled = True
            txtNiveisParametroSB.Enabled = True
            txtNiveisParametroBB.Enabled = True
        End If
    End Sub

    Private Sub RdbNiveisSoma_CheckedChanged(sender As Object, e As EventArgs) Handles RdbNiveisSoma.CheckedChanged

        If RdbNiveisSoma.Checked Then
            txtNiveisParametroAnte.Enabled = True
            txtNiveisParametroSB.Enabled = True
            txtNiveisParametroBB.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Clears both modes, sets each parameter to "0", disables the boxes and re-enables
    ''' Btn_guardar.
    ''' </summary>
    Private Sub LimpaParametros_Click(sender As Object, e As EventArgs) Handles LimpaParametros.Click
        RdbNiveisMultipli.Checked = False
        RdbNiveisSoma.Checked = False
        LimpaParametros.Enabled = True
        txtNiveisParametroAnte.Text = "0"
        txtNiveisParametroSB.Text = "0"
        txtNiveisParametroBB.Text = "0"


        txtNiveisParametroAnte.Enabled = False
        txtNiveisParametroSB.Enabled = False
        txtNiveisParametroBB.Enabled = False
        Btn_guardar.Enabled = True

    End Sub

    Private Sub ChKFixarPremios_CheckedChanged(sender As Object, e As EventArgs) Handles chKFixarPremios.CheckedChanged
        Dim _rowCount As Integer

        _rowCount = DgvPremio.RowCount

        ' With no prize rows the box is unchecked at once; that change raises this handler again,
        ' which takes the same early exit.
        If _rowCount = 0 Then

            chKFixarPremios.Checked = False
            Exit Sub
        End If

        If chKFixarPremios.Checked Then
            ' While the box is checked, TimerPremios stays off and the first five prize rows are
            ' pinned to the labels.
            Frm_Telao.TimerPremios.Enabled = False

            Try
                ' Each label is set in its own Try, so a missing row or a non-numeric value blanks
                ' only that label; with 3 rows, lblPr4 and lblPr5 are cleared. "N2" shows two
                ' decimal places with group separators.
                Frm_Telao.LblPr1.Text = DgvPremio.Rows(0).Cells("Clpre_colocacao").Value & ") " & Format(CDec(DgvPremio.Rows(0).Cells("Clpre_valor").Value), "N2")
            Catch ex As Exception
                Frm_Telao.LblPr1.Text = Nothing

            End Try

            Try
                Frm_Telao.LblPr2.Text = DgvPremio.Rows(1).Cells("Clpre_colocacao").Value & ") " & Format(CDec(DgvPremio.Rows(1).Cells("Clpre_valor").Value), "N2")
            Catch ex As Exception
                Frm_Telao.LblPr2.Text = Nothing

            End Try

            Try
                Frm_Telao.lblPr3.Text = DgvPremio.Rows(2).Cells("Clpre_colocacao").Value & ") " & Format(CDec(DgvPremio.Rows(2).Cells("Clpre_valor").Value), "N2")
            Catch ex As Exception
                Frm_Telao.lblPr3.Text = Nothing
            End Try

            Try
                Frm_Telao.lblPr4.Text = DgvPremio.Rows(3).Cells("Clpre_colocacao").Value & ") " & Format(CDec(DgvPremio.Rows(3).Cells("Clpre_valor").Value), "N2")
            Catch ex As Exception
                Frm_Telao.lblPr4.Text = Nothing
            End Try
            Try
                Frm_Telao.lblPr5.Text = DgvPremio.Rows(4).Cells("Clpre_colocacao").Value & ") " & Format(CDec(DgvPremio.Rows(4).Cells("Clpre_valor").Value), "N2")
            Catch ex As Exception
                Frm_Telao.lblPr5.Text = Nothing
            End Try

        Else
            ' The five linPremio fields are set to 0 through 4, the same row indexes as the pinned
            ' labels, before TimerPremios is turned back on.
            Frm_Telao.linPremio = 0
            Frm_Telao.linPremio2 = 1
            Frm_Telao.linPremio3 = 2
            Frm_Telao.linPremio4 = 3
            Frm_Telao.linPremio5 = 4
            Frm_Telao.TimerPremios.Enabled = True
        End If


    End Sub
End Class
