' Keeps a settings form in step with a MySQL database for a tournament clock. It reads and
' rewrites blind structure rows in table estrutura, saves the running clock's on-screen state into
' TR_ fields and puts it back, and fills three player grids for the selected tournament. Jogadores
' finds the open cash session, lists the players who entered in it, and calls
' Busca_mesas_posicao_mayo_que_zero for each one. That call loads table, seat, placing and
' elimination values into shared fields, and those fields decide which grid the player lands in.
' Nested lookups run on connection1 so that Reader4 can stay open on connection, and every
' querying method closes its connection before opening it.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_Configuracaoes
    ''' <summary>
    ''' Stores in tr_Conferir the es_torneio_id of the first estrutura row for tournament uu_id of
    ''' the kind picked by the radio buttons ("S" for Rdb_torneios, "M" for Rdb_Manual). When no row
    ''' matches, tr_Conferir keeps its earlier value, and when neither radio is checked es_tipo
    ''' keeps its previous kind.
    ''' </summary>
    Public Sub Confirmo_tr()
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If

        Dim command5 As MySqlCommand = connection1.CreateCommand
        Dim Reader5 As MySqlDataReader = Nothing

        ' Closing first lets the method run whether or not an earlier call left connection1 open,
        ' because opening a connection that is already open throws.
        connection1.Close()
        connection1.Open()
        '======================================================================================================
        If Rdb_torneios.Checked = True Then
            es_tipo = Nothing
            es_tipo = "S"
        ElseIf Rdb_Manual.Checked = True Then
            es_tipo = Nothing
            es_tipo = "M"
        End If
        command5.CommandText = Nothing
        command5.CommandText = "SELECT * FROM estrutura WHERE es_torneio_id=@torneio_id AND es_tipo=@es_tipo"
        command5.Parameters.AddWithValue("@torneio_id", uu_id)
        command5.Parameters.AddWithValue("@es_tipo", es_tipo)

        Try

            Reader5 = command5.ExecuteReader()
        Catch myerror As System.Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try


        If Reader5.Read Then
            If Not IsDBNull(Reader5("es_torneio_id")) Then
                tr_Conferir = Reader5("es_torneio_id")
            Else

            End If
        Else

        End If

    End Sub
    ''' <summary>
    ''' Pads a single digit in each box to two digits so the clock reads mm:ss, so "7" becomes "07".
    ''' Text that is already two digits, empty text or anything else is left unchanged.
    ''' </summary>
    Public Sub Minitos_segundos_0()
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
    End Sub
    ''' <summary>
    ''' Replaces the stored structure for one tournament and kind with the rows of Dgv_Niveis. It
    ''' deletes all estrutura rows for id x and es_tipo, then inserts one row for each grid row
    ''' whose first cell is a positive number. In manual mode with altera = 0 the id comes from
    ''' torneio_id. When neither radio is checked, x stays 0.
    ''' </summary>
    Private Sub Altera_estrutura()
        Dim x As Integer = 0
        If Rdb_Manual.Checked = True Then
            If altera = 0 Then
                x = torneio_id
            Else
                ' Takes the id after the last "-" in the combo text, so "Name-12" gives 12. Text
                ' without a "-" makes the index throw.
                Dim torneios() As String = Cbo_manual.Text.Split("-")
                x = torneios(Math.Max(torneios.Length - 1, 1))

            End If
            es_tipo = Nothing
            es_tipo = "M"
        End If
        If Rdb_torneios.Checked = True Then
            ' Tournament mode uses the same id parsing, taken from the tournament combo, with kind
            ' "S".
            Dim torneios() As String = Cbo_torneios.Text.Split("-")
            x = torneios(Math.Max(torneios.Length - 1, 1))
            es_tipo = Nothing
            es_tipo = "S"
        End If
        ' Runs before the delete, so anything it does to Dgv_Niveis is in place before the rows
        ' are read back below.
        OrganizaGridEstruturas()
        Dim command6 As MySqlCommand = connection.CreateCommand
        Dim Reader6 As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        command6.CommandText = "delete from estrutura where es_torneio_id = @torneio_id AND es_tipo = @es_tipo"
        command6.Parameters.AddWithValue("@torneio_id", x)
        command6.Parameters.AddWithValue("@es_tipo", es_tipo)

        Try

            Reader6 = command6.ExecuteReader()
        Catch myerror As System.Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        ' Reopening releases the reader left open by the delete, because a connection carries only
        ' one open reader at a time.
        connection.Close()
        connection.Open()
        command6.CommandText = Nothing
        Dim a As Integer = 0

        For i As Integer = 0 To Dgv_Niveis.RowCount - 1
            Dim naOazio As String = Dgv_Niveis.Rows(i).Cells(0).Value
            ' A row whose first cell is not numeric gets es_id 0 and is skipped by the check
            ' below.
            If IsNumeric(naOazio) = False Then
                es_id = 0
            Else
                ' A row whose id equals the grid's row count ends the method before that row and
                ' all later rows are inserted. With RowCount 6, for example, a row with id 6 stops
                ' the loop.
                If Dgv_Niveis.RowCount = naOazio Then
                    Exit Sub
                End If
                es_id = Dgv_Niveis.Rows(i).Cells(0).Value
            End If
            If es_id > 0 Then
                es_nivel = Dgv_Niveis.Rows(i).Cells(1).Value

                es_ante = Dgv_Niveis.Rows(i).Cells(2).Value

                es_tempo = Dgv_Niveis.Rows(i).Cells(3).Value

                es_sblind = Dgv_Niveis.Rows(i).Cells(4).Value

                es_bblind = Dgv_Niveis.Rows(i).Cells(5).Value
                ' Reopened before each insert to free the reader from the previous ExecuteReader.
                connection.Close()
                connection.Open()
                command6.CommandText = "insert into estrutura (es_torneio_id, es_id, es_nivel, es_ante, es_tempo, es_sblind, es_bblind, es_tipo) values(@torneio_id, @es_id, @es_nivel, @es_ante, @es_tempo, @es_sblind, @es_bblind, @es_tipo)"
                ' The command is reused from the delete, which already added @torneio_id and
                ' @es_tipo, so the parameters are cleared before being added again.
                command6.Parameters.Clear()
                command6.Parameters.AddWithValue("@torneio_id", x)
                command6.Parameters.AddWithValue("@es_id", es_id)
                command6.Parameters.AddWithValue("@es_nivel", es_nivel)
                command6.Parameters.AddWithValue("@es_ante", es_ante)
                command6.Parameters.AddWithValue("@es_tempo", es_tempo)
                command6.Parameters.AddWithValue("@es_sblind", es_sblind)
                command6.Parameters.AddWithValue("@es_bblind", es_bblind)
                command6.Parameters.AddWithValue("@es_tipo", es_tipo)
                Try

                    Reader6 = command6.ExecuteReader()
                Catch myerror As System.Exception
                    MsgBox(myerror.Message)
                    ' An insert error stops the loop, and the delete plus any rows inserted so far
                    ' remain.
                    Exit For
                End Try
            Else

            End If
            a = a + 1
        Next
    End Sub
    ''' <summary>
    ''' Saves the clock state into TR_ fields so that Telao_rodando_pegar can restore it. Resetting
    ''' first matters for TR_Cbo_torneio and TR_id_nivel, which are assigned only conditionally:
    ''' with neither radio checked or an empty level id they stay Nothing and 0.
    ''' </summary>
    Private Sub Telao_rodando_Copiar()
        TR_id_nivel = 0
        TR_nome_nivel = Nothing
        TR_minutos = 0
        TR_segundos = 0
        TR_Timer_inteval = 0
        TR_Progress_Bar_maximum = 0
        TR_Progress_Bar_Value = 0
        TR_chrono_frente = 0
        TR_tempo_prox_pausa = Nothing
        TR_Cbo_torneio = Nothing
        If Rdb_torneios.Checked = True Then
            TR_Cbo_torneio = Cbo_torneios.Text
        ElseIf Rdb_Manual.Checked = True Then
            TR_Cbo_torneio = Cbo_manual.Text
        End If
        If txt_niv_id.Text <> "" Then
            TR_id_nivel = txt_niv_id.Text
        End If
        TR_nome_nivel = LbL_niv.Text
        TR_minutos = Txt_Minutos.Text
        TR_segundos = txt_Segundos.Text
        TR_Timer_inteval = Timer1.Interval
        TR_Progress_Bar_maximum = ProgressBar1.Maximum
        TR_Progress_Bar_Value = ProgressBar1.Value
        TR_chrono_frente = chrono_frente
        TR_tempo_prox_pausa = Txt_Tempo_proximo_pausa.Text
    End Sub
    ''' <summary>
    ''' Writes the saved state back into this form, sets only the combo of the kind currently
    ''' checked, mirrors the progress bar onto Frm_Telao, and then calls Frm_Telao.CorProgres.
    ''' </summary>
    Private Sub Telao_rodando_pegar()
        If Rdb_torneios.Checked = True Then
            Cbo_torneios.Text = TR_Cbo_torneio
        ElseIf Rdb_Manual.Checked = True Then
            Cbo_manual.Text = TR_Cbo_torneio
        End If
        txt_niv_id.Text = TR_id_nivel
        LbL_niv.Text = TR_nome_nivel
        Txt_Minutos.Text = TR_minutos
        txt_Segundos.Text = TR_segundos
        Timer1.Interval = TR_Timer_inteval
        ' Maximum is set before Value because a ProgressBar throws when Value lies outside its
        ' range.
        ProgressBar1.Maximum = TR_Progress_Bar_maximum
        ProgressBar1.Value = TR_Progress_Bar_Value
        Frm_Telao.ProgressBar1.Maximum = TR_Progress_Bar_maximum
        Frm_Telao.ProgressBar1.Value = TR_Progress_Bar_Value

        Txt_Tempo_proximo_pausa.Text = TR_tempo_prox_pausa

        Frm_Telao.CorProgres()
    End Sub
    ''' <summary>
    ''' Runs the level handlers again in this order: back, back a second time if the level id is
    ''' still above 0, then forward. After that the saved snapshot is laid back over the level id,
    ''' name and clock fields those handlers changed. The padding step follows, then Telao_ver.
    ''' </summary>
    Private Sub Btn_acha_nivel_Click(sender As Object, e As EventArgs) Handles Btn_acha_nivel.Click
        Btn_Ant_nivel_Click(sender, e)
        ' The id text is compared to 0 as a number.
        If txt_niv_id.Text > 0 Then
            Btn_Ant_nivel_Click(sender, e)
        End If
        Btn_prox_nivel_Click(sender, e)
        Telao_rodando_pegar()
        Minitos_segundos_0()
        Telao_ver()
    End Sub
    ''' <summary>
    ''' With no tournament selected it does nothing for kind "M" and otherwise empties the player
    ''' grid and resets the counters. With a tournament selected it reads the open cash session,
    ''' sets up three grids and sorts each entered player into one of them.
    ''' </summary>
    Public Sub Jogadores()
        If Cbo_torneios.Text = Nothing Then
            If es_tipo = "M" Then
                Exit Sub
            End If
            With Dgv_Jogadores
                .Rows.Clear()
                .DataSource = Nothing
                .Enabled = True

                .ReadOnly = True

                txtCount.Text = "0"
                Txt_qtd_Mesas.Text = "1"
                Btn_jog_sorteio.Text = "0"
                Btn_Qtd_mesa.Text = "0"
            End With
        Else
            If ConectarLocal = False Then
                MysqlLocalConexao()
            End If
            ' Reset so that, when no caixa row has cx_status 'A', the player query runs with
            ' session 0 and returns no players.
            caixa_id = 0
            caixa_data = Nothing
            Dim command6 As MySqlCommand = connection.CreateCommand
            Dim Reader4 As MySqlDataReader = Nothing
            connection.Close()
            connection.Open()

            command6.CommandText = "SELECT * FROM caixa where cx_status = 'A'"
            Try

                Reader4 = command6.ExecuteReader()
            Catch myerror As System.Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try
            ' Only the first open session is used.
            If Reader4.Read Then
                If Not IsDBNull(Reader4("cx_id")) Then
                    caixa_id = Reader4("cx_id")
                Else

                End If
                If Not IsDBNull(Reader4("cx_data")) Then
                    caixa_data = Reader4("cx_data")
                Else

                End If
            Else

            End If
            ' Closed to release Reader4 before the command is reused for the player query, and
            ' reopened before that query runs.
            connection.Close()
            With Dgv_Jogadores
                .Rows.Clear()
                .DataSource = Nothing
                .Enabled = True

                .ReadOnly = True

                ' The column order must match the values passed to Rows.Add below: 4 here for
                ' (nome, CPF, Cartao, Torneio), and 8 in the other two grids.
                .ColumnCount = 4
                .Columns(0).Name = "JOGADORES"
                .Columns(0).Width = 250
                .Columns(0).ReadOnly = True

                .Columns(1).Name = "CPF"
                .Columns(1).Width = 250
                .Columns(1).Visible = False

                .Columns(2).Name = "Cartao"
                .Columns(2).Width = 250
                .Columns(2).Visible = False

                .Columns(3).Name = "Torneio"
                .Columns(3).Width = 250
                .Columns(3).Visible = False

            End With
            With Dgv_sorteio_jog_ja
                .Rows.Clear()
                .DataSource = Nothing
                .Enabled = True

                .ReadOnly = True

                .ColumnCount = 8
                .Columns(0).Name = "JOGADORES"
                .Columns(0).Width = 250
                .Columns(0).ReadOnly = True

                .Columns(1).Name = "CPF"
                .Columns(1).Width = 250
                .Columns(1).Visible = False

                .Columns(2).Name = "Cartao"
                .Columns(2).Width = 250
                .Columns(2).Visible = True

                .Columns(3).Name = "Torneio"
                .Columns(3).Width = 250
                .Columns(3).Visible = False

                .Columns(4).Name = "Mesa"
                .Columns(4).Width = 250
                .Columns(4).Visible = True

                .Columns(5).Name = "Posição"
                .Columns(5).Width = 250
                .Columns(5).Visible = True

                .Columns(6).Name = "Colocação"
                .Columns(6).Width = 250
                .Columns(6).Visible = True

                .Columns(7).Name = "Eliminações"
                .Columns(7).Width = 250
                .Columns(7).Visible = True
            End With
            With DataGridView_Lista_de_colocacoes
                .Rows.Clear()
                .DataSource = Nothing
                .Enabled = True

                .ReadOnly = True

                .ColumnCount = 8
                .Columns(0).Name = "JOGADORES"
                .Columns(0).Width = 250
                .Columns(0).ReadOnly = True

                .Columns(1).Name = "CPF"
                .Columns(1).Width = 250
                .Columns(1).Visible = False

                .Columns(2).Name = "Cartao"
                .Columns(2).Width = 250
                .Columns(2).Visible = True

                .Columns(3).Name = "Torneio"
                .Columns(3).Width = 250
                .Columns(3).Visible = True

                .Columns(4).Name = "Mesa"
                .Columns(4).Width = 250
                .Columns(4).Visible = True

                .Columns(5).Name = "Posição"
                .Columns(5).Width = 250
                .Columns(5).Visible = True

                .Columns(6).Name = "Colocação"
                .Columns(6).Width = 250
                .Columns(6).Visible = True

                .Columns(7).Name = "Eliminações"
                .Columns(7).Width = 250
                .Columns(7).Visible = True
            End With
            connection.Open()
            command6.CommandText = Nothing
            ' The tournament id is the part after the last "-" in the combo text.
            Dim torneios() As String = Split(Cbo_torneios.Text, "-")
            Dim sorteio As Integer = torneios(Math.Max(torneios.Length - 1, 1))
            ' Lists entries in session caixa_id with mo_ma_status 'T', mo_entrada 1 and mo_codmat
            ' equal to the tournament id, joined to cliente by CPF. The name shows as "A*B" when
            ' the nickname A is not empty and as B alone otherwise, and rows are ordered by
            ' mo_data.
            command6.CommandText = " Select mo_cpf As CPF,If((cl_apelido <> ''),concat (cl_apelido,'*',cl_nome) ,cl_nome) as Jogador,mo_cartao,mo_codmat from movimento,cliente Where mo_cx_id=@caixa_id  And mo_ma_status='T'  And cl_cpf=mo_cpf  And mo_codmat=@sorteio  And mo_entrada=1 order by mo_data"
            command6.Parameters.AddWithValue("@caixa_id", caixa_id)
            command6.Parameters.AddWithValue("@sorteio", sorteio)
            Try
                Reader4 = command6.ExecuteReader()
            Catch myerror As System.Exception
                MessageBox.Show(myerror.Message, "Clube Exemplo", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Dim lin As Integer = 0
            Dim nome As String = Nothing
            ' count_jog counts players put into Dgv_Jogadores, and qtd_jog_ant counts those put
            ' into Dgv_sorteio_jog_ja.
            count_jog = 0
            qtd_jog_ant = 0
            CPF = Nothing
            Cartao = 0
            Torneio = 0
            Dim nome_ant As String = Nothing

            ' lin never changes, so the loop ends only when Read returns False. A MySqlException
            ' inside is shown and the next Read is attempted.
            While lin = 0
                Try

                    If Reader4.Read Then

                        ' A NULL column leaves its variable holding the previous row's value.
                        If Not IsDBNull(Reader4("Jogador")) Then
                            nome = Reader4("Jogador")
                        Else

                        End If
                        If Not IsDBNull(Reader4("CPF")) Then
                            CPF = Reader4("CPF")
                        Else

                        End If
                        If Not IsDBNull(Reader4("mo_cartao")) Then
                            Cartao = Reader4("mo_cartao")
                        Else

                        End If
                        If Not IsDBNull(Reader4("mo_codmat")) Then
                            Torneio = Reader4("mo_codmat")
                        Else

                        End If
                        ' Uses the shared Torneio, Cartao and CPF just read. It runs on
                        ' connection1, so Reader4 stays open on connection.
                        Busca_mesas_posicao_mayo_que_zero()
                        ' Only adjacent rows with the same name are skipped, so names A, A, B add
                        ' A once, while A, B, A add A twice.
                        If nome <> nome_ant Then

                            ' Fields compared to Nothing match 0 when numeric. All three at 0
                            ' means not yet drawn, and the player goes to Dgv_Jogadores. Table and
                            ' seat above 0 with placing 0 means seated, and the player goes to
                            ' Dgv_sorteio_jog_ja. A placing above 0 adds the player to the
                            ' placings list regardless of the first check. A player with a table
                            ' but seat 0 and placing 0 is added to no grid.
                            If mesa_mayo_que_zero = Nothing And Posicao_mayo_que_zero = Nothing And Colocacao_mayo_que_zero = Nothing Then

                                With Dgv_Jogadores.Rows
                                    .Add(nome, CPF, Cartao, Torneio)
                                    .ToString()
                                End With
                                count_jog += 1
                            ElseIf mesa_mayo_que_zero > 0 And Posicao_mayo_que_zero > 0 And Colocacao_mayo_que_zero = Nothing Then

                                With Dgv_sorteio_jog_ja.Rows
                                    .Add(nome, CPF, Cartao, Torneio, mesa_mayo_que_zero, Posicao_mayo_que_zero, Colocacao_mayo_que_zero, qtdade)
                                    .ToString()
                                End With
                                qtd_jog_ant += 1
                            End If
                            If Colocacao_mayo_que_zero > 0 Then

                                With DataGridView_Lista_de_colocacoes.Rows
                                    .Add(nome, CPF, Cartao, Torneio, mesa_mayo_que_zero, Posicao_mayo_que_zero, Colocacao_mayo_que_zero, qtdade)
                                    .ToString()
                                End With
                            End If
                        End If
                        nome_ant = nome
                    Else
                        Exit While
                    End If
                Catch myerror As MySqlException
                    MsgBox("Error: " & myerror.ToString())
                Finally

                End Try

            End While
            connection.Close()

            LoadTorneiosRecord()
            ' Both branches yield the total of seated and unseated players, so 5 seated and 3
            ' unseated gives 8.
            If qtd_jog_ant = 0 Then
                qtd_jog_ant = count_jog
            ElseIf qtd_jog_ant > 0 Then
                qtd_jog_ant = qtd_jog_ant + count_jog
            End If
            ' Uses the Torneio left from the last row read, or 0 when the query returned no
            ' players.
            Sub_Qtd_mesas_ja_sorteio()

        End If
    End Sub
    ''' <summary>
    ''' Loads the fichas_torneio row matching the shared Torneio, Cartao and CPF, left-joined with
    ''' eliminacoes where this card is the eliminator. ft_colocacao fills the table field,
    ''' ft_posicao the seat field and ft_valor the placing field, and Jogadores chooses the grid
    ''' from this mapping. The fields are reset to 0 so that a player with no row counts as not
    ''' drawn.
    ''' </summary>
    Public Sub Busca_mesas_posicao_mayo_que_zero()
        Dim command1 As MySqlCommand = connection1.CreateCommand
        Dim Reader1 As MySqlDataReader = Nothing
        mesa_mayo_que_zero = 0
        Posicao_mayo_que_zero = 0
        Colocacao_mayo_que_zero = 0
        connection1.Close()
        connection1.Open()
        command1.CommandText = Nothing
        ' SUM without GROUP BY returns a single row even when nothing matches, and its other
        ' columns are then NULL, so the IsDBNull checks below keep the zeros. ifnull turns a
        ' player with no eliminations into 0.
        command1.CommandText = "Select *,ifnull(sum(el_qtdade),0) as eliminacoes from fichas_torneio " & " left join eliminacoes on ft_torneio_id = el_codmat and ft_cartao = el_id_eliminador " & " WHERE ft_torneio_id=@torneio AND ft_cartao=@cartao AND ft_cpf= @cpf"
        command1.Parameters.AddWithValue("@torneio", Torneio)
        command1.Parameters.AddWithValue("@cartao", Cartao)
        command1.Parameters.AddWithValue("@cpf", CPF)
        Try

            Reader1 = command1.ExecuteReader()
        Catch myerror As System.Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        If Reader1.Read Then
            If Not IsDBNull(Reader1("ft_colocacao")) Then
                mesa_mayo_que_zero = Reader1("ft_colocacao")
            Else

            End If
            If Not IsDBNull(Reader1("ft_posicao")) Then
                Posicao_mayo_que_zero = Reader1("ft_posicao")
            Else

            End If
            If Not IsDBNull(Reader1("ft_valor")) Then
                Colocacao_mayo_que_zero = Reader1("ft_valor")
            Else

            End If
            If Not IsDBNull(Reader1("eliminacoes")) Then
                qtdade = Reader1("eliminacoes")
            Else

            End If

        End If
        connection1.Close()
    End Sub
    ''' <summary>
    ''' Puts on Btn_Qtd_mesa the highest ft_colocacao among this tournament's rows with ft_valor 0,
    ''' which is the highest table number of players without a placing. Tables 1, 2 and 3 give 3,
    ''' and it gives 0 when there is no such row.
    ''' </summary>
    Public Sub Sub_Qtd_mesas_ja_sorteio()
        Dim command1 As MySqlCommand = connection1.CreateCommand
        Dim Reader1 As MySqlDataReader = Nothing
        connection1.Close()
        connection1.Open()
        Qtd_mesas_sorteio_ja = 0
        command1.CommandText = Nothing
        command1.CommandText = "Select max(ft_colocacao) as qtd_mesa from fichas_torneio WHERE ft_torneio_id=@torneio and ft_valor=0"
        command1.Parameters.AddWithValue("@torneio", Torneio)
        Try

            Reader1 = command1.ExecuteReader()
        Catch myerror As System.Exception
            MsgBox(myerror.Message)
            connection1.Close()
            Exit Sub
        End Try
        If Reader1.Read Then
            If Not IsDBNull(Reader1("qtd_mesa")) Then
                Qtd_mesas_sorteio_ja = Reader1("qtd_mesa")
            Else

            End If
        Else

        End If
        connection1.Close()
        Btn_Qtd_mesa.Text = Qtd_mesas_sorteio_ja
    End Sub

End Class
