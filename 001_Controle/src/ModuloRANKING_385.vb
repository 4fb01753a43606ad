' Builds a player ranking for the ranking chosen on FrmRelatorios. It reads the tournaments linked
' to that ranking and recreates a MySQL table named rank with one integer column per tournament.
' It then scores every player entry, writes the scores into that table and binds the sorted table
' to DataGridView12. Ranking drives the whole process, and for each new tournament among the entry
' rows it calls Valor_do_Pote_Bruto and then Dealer. Those two routines share data with it only
' through module fields: they read id_torneio and i_caixa, and they write Valor_Pote_Bruto and
' Taxa_Dealer. Tournament column names are rebuilt from the same head_1/head_2 text when the table
' is created and again on each write, so the two places must produce identical names.
Imports System.Math
Imports MySql.Data.MySqlClient


Module ModuloRANKING_385
    Dim id_ranking As Integer = Nothing
    Dim Players As Integer = Nothing 'Qtd de jogadores que participaram de cada torneio
    Dim r_quant As String = String.Empty
    Dim Quant_torneio As String = String.Empty
    ''' <summary>
    ''' head_1 to head_4 hold tournament header text at indices 1 up to the tournament count, and
    ''' index 0 holds labels. head_1 gets "id dd-mm" and head_2 gets tr_nome, and both are later
    ''' rewritten with underscores, while head_3/head_4 keep the unedited text.
    ''' </summary>
    Dim head_2(500) As String
    Dim head_3(500) As String
    Dim head_4(500) As String
    Dim head_1(500) As String
    Dim dataini As String = String.Empty
    Dim datafim As String = String.Empty
    ''' <summary>
    ''' fim is never assigned in this module, so it stays 0 and both Do While fim = 0 loops end only
    ''' through GoTo Sai1 or Exit Do.
    ''' </summary>
    Dim fim As Integer = Nothing
    Dim id_torneio As String = String.Empty
    Dim total_final As Integer = Nothing
    Dim i_caixa As String = String.Empty
    ''' <summary>
    ''' i is shared by several steps: it counts header reads, indexes column creation and, during
    ''' scoring, holds the slot that the player search found.
    ''' </summary>
    Dim i As Integer = Nothing
    ''' <summary>
    ''' Valor_do_Pote_Bruto sets this field and Ranking then reduces it in place by Taxa_Dealer,
    ''' which Dealer sets.
    ''' </summary>
    Dim Valor_Pote_Bruto As Decimal = Nothing
    Dim Taxa_Dealer As Decimal = Nothing
    Public Sub Ranking()
        ' Connection is tried once, and the report is dropped silently if the flag is still false.
        If Not ConectarLocal Then MysqlLocalConexao()
        If Not ConectarLocal Then Exit Sub

        Dim Cmd2 As MySqlCommand = connection3.CreateCommand
        Dim MyDR2 As MySqlDataReader = Nothing
        Dim obj() As String
        Dim obj2() As String

        id_ranking = Nothing
        FrmRelatorios.DataGridView12.DataSource = Nothing
        ' Text without a hyphen is not a list entry, so the filter is cleared. Otherwise the last
        ' piece of obj holds the tournament id bound to @tr_id.
        obj = FrmRelatorios.Cbo_torneios.Text.Split("-")
        If obj.Count = 1 Then FrmRelatorios.Cbo_torneios.Text = Nothing

        ' Same rule as the tournament filter, except that the second piece, obj2(1), is taken as
        ' the CPF for @cpf.
        obj2 = FrmRelatorios.Cbo_jogadores.Text.Split("-")
        If obj2.Count = 1 Then FrmRelatorios.Cbo_jogadores.Text = Nothing

        FrmRelatorios.fr_dataini.CustomFormat = "yyyy-MM-dd"
        FrmRelatorios.fr_datafim.CustomFormat = "yyyy-MM-dd"

        FrmRelatorios.DataGridView12.Rows.Clear()
        FrmRelatorios.DataGridView12.DataSource = Nothing
        FrmRelatorios.DataGridView12.Columns.Clear()
        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()

        Dim cmd21 As MySqlCommand = connection.CreateCommand
        Dim d21 As MySqlDataReader = Nothing

        If Trim(FrmRelatorios.Cbo_Id_ranking.Text) = Nothing Then Exit Sub

        Dim Torneio As String
        Dim Auxi() As String
        Dim K As Integer
        Dim Head_Up() As String
        Dim conta As Integer
        Dim Pontuacao As Integer
        Dim Players_repetidos As Integer
        Dim K3 As Integer
        Dim Pontos() As Integer
        Dim players_por_torneio As Integer
        Dim jogadores_por_torneio As Integer
        Dim Fd_Ate As Integer
        Dim Vendas_vfn_fichas As Decimal
        Dim Sql3 As String
        Dim jogadores_avaliados() As Integer
        Dim Pontuacao_1() As String
        Dim jogadores_sem_col As Integer
        Dim jogador_index As Integer
        Dim clocado_no_torneio As Integer
        Dim K2 As Integer
        Dim Fator_RANKING As Decimal
        Dim Qtd_fator_jp_ranking As Integer

        Try
            ' Expects "text-id" in the combo; the id is the last part. When it is missing or not a
            ' number, the report is silently not built.
            Dim values() As String = FrmRelatorios.Cbo_Id_ranking.Text.Split("-")
            id_ranking = CInt(values(Math.Max(values.Length - 1, 1)))
        Catch ex As Exception
            Exit Sub
        End Try

        ' Parameters added to cmd21 stay on the command when CommandText changes, which is how
        ' @tr_id and @cpf reach the entry query further down.
        Dim aux As String = Nothing
        If Trim(FrmRelatorios.Cbo_torneios.Text) <> Nothing Then
            aux = " And   trk_tr_id = @tr_id"
            cmd21.Parameters.AddWithValue("@tr_id", obj(Math.Max(obj.Length - 1, 1)))
        End If

        Dim aux2 As String = Nothing
        If Trim(FrmRelatorios.Cbo_jogadores.Text) <> Nothing Then
            aux2 = " And   mo_cpf = @cpf"
            cmd21.Parameters.AddWithValue("@cpf", Trim(obj2(1)))
        End If

        connection.Close()
        connection.Open()

        ' count(tr_id) without GROUP BY yields exactly one row: the number of tournaments in the
        ' ranking after the optional filter. r_quant later bounds the column lookup.
        cmd21.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome, count(tr_id) as quant From torneio, torneio_ranking Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & aux & " order by tr_data"

        d21 = cmd21.ExecuteReader()
        If d21.Read Then
            r_quant = d21.Item("quant")
            Quant_torneio = d21.Item("quant")
        End If

        connection.Close()
        connection.Open()

        ' Lists the same tournaments oldest first, so grid and table columns follow tr_data order.
        cmd21.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,tr_garantidos,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome  From torneio, torneio_ranking Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & aux & " order by tr_data"

        d21 = cmd21.ExecuteReader()
        ' Quant_torneio is a string and is compared numerically here. With no tournaments the
        ' report stops before any column is built.
        If Quant_torneio = 0 Then
            Frm_espera.Close()
            MsgBox("Não existe torneios neste ranking ")
            Exit Sub
        End If
        Torneio = Nothing
        ReDim Auxi(1500)
        K = 1
        ReDim Head_Up(500)
        FrmRelatorios.DataGridView12.Enabled = True
        FrmRelatorios.DataGridView12.ReadOnly = True
        ' Starting with three columns makes columns 1 and 2 exist for the first tournament and its
        ' trailing TOTAL column.
        FrmRelatorios.DataGridView12.ColumnCount = 3
        FrmRelatorios.DataGridView12.Columns(0).Name = "Jogador"
        FrmRelatorios.DataGridView12.Columns.Item(0).Width = 250
        FrmRelatorios.DataGridView12.Columns.Item(0).ReadOnly = True

        Array.Clear(head_1, 0, 500)
        Array.Clear(head_2, 0, 500)
        Array.Clear(head_3, 0, 500)
        Array.Clear(head_4, 0, 500)

        head_1(0) = "Torneio"
        head_2(0) = "Jogador"


        dataini = True
        datafim = True
        Dim lista_torneios As String = Nothing
        ' Each row fills column K, then K grows and a new last column named TOTAL is added, which
        ' the next tournament renames. For two tournaments the grid ends as Jogador, t1, t2,
        ' TOTAL. The inner loop restarts every 201 reads, and only the end of the reader leaves
        ' through Sai1.
        Do While fim = 0
            i = 0
            Do
                Try
                    If d21.Read() Then
                        Torneio = d21.Item("Torneio")
                        id_torneio = d21.Item("tr_id")
                        head_1(K) = d21.Item("Head_1")
                        head_2(K) = d21.Item("tr_nome")

                        head_1(K) = RTrim(head_1(K))
                        head_2(K) = RTrim(head_2(K))

                        head_3(K) = d21.Item("Head_1")
                        head_4(K) = d21.Item("tr_nome")

                        head_3(K) = RTrim(head_3(K))
                        head_4(K) = RTrim(head_4(K))


                        FrmRelatorios.DataGridView12.Columns(K).Name = Torneio
                        FrmRelatorios.DataGridView12.Columns.Item(K).Width = 250
                        FrmRelatorios.DataGridView12.Columns.Item(K).ReadOnly = True

                        ' Head_Up maps a column index to its tr_id, which the scoring step uses to
                        ' find the column for each entry.
                        Head_Up(K) = id_torneio

                        If K = 1 Then
                            dataini = d21.Item("Data")
                            ' lista_torneios becomes "(id1,id2,...", and the closing parenthesis
                            ' is added after the loop.
                            lista_torneios = "(" & id_torneio
                        Else
                            lista_torneios = lista_torneios & "," & id_torneio
                        End If

                        datafim = d21.Item("Data")
                        K = K + 1
                    Else
                        GoTo Sai1
                    End If
                    FrmRelatorios.DataGridView12.Enabled = True
                    FrmRelatorios.DataGridView12.ReadOnly = True
                    FrmRelatorios.DataGridView12.ColumnCount = K + 1
                    FrmRelatorios.DataGridView12.Columns(K).Name = "TOTAL"
                    FrmRelatorios.DataGridView12.Columns.Item(K).Width = 250
                    FrmRelatorios.DataGridView12.Columns.Item(K).ReadOnly = True
                Catch ex As MySqlException
                    Frm_espera.Close()
                    MsgBox("Error: " + ex.ToString())
                    Frm_espera.Show()
                    Frm_espera.Refresh()
                Finally

                End Try
                i = i + 1
            Loop Until i > 200
        Loop

Sai1:

        lista_torneios = lista_torneios & ")"
        FrmRelatorios.DataGridView12.Refresh()

        connection.Close()

        connection.Open()
        Try
            ' rank is rebuilt on every run, and the error raised when the table does not exist yet
            ' is ignored.
            cmd21.CommandText = "drop table rank "
            d21 = cmd21.ExecuteReader()
        Catch ex As Exception
        End Try

        connection.Close()
        connection.Open()
        cmd21.CommandText = Nothing

        For i = 1 To 499

            If head_1(i) <> Nothing Then

                ' For example, Head_1 "12 05-03" with tr_nome "Friday Cup" becomes column
                ' 12_05_03_Friday_Cup. Because head_1/head_2 are edited in place, the same
                ' replacements during scoring change nothing and give the same name.
                head_1(i) = head_1(i).Replace(" ", "_")
                head_1(i) = head_1(i).Replace("-", "_")

                head_2(i) = head_2(i).Replace(" ", "_")
                head_2(i) = head_2(i).Replace("-", "_")

                cmd21.CommandText += Identificador(head_1(i) & "_" & head_2(i)) & " integer DEFAULT 0,"

            End If
        Next

        ' The column list accumulated above is wrapped with id, JOGADOR and TOTAL. id equals the
        ' player's slot in Auxi and Pontos.
        cmd21.CommandText = "create table rank (id integer default 0,JOGADOR varchar(100) not null DEFAULT ' ', " & cmd21.CommandText & " TOTAL integer default 0,  PRIMARY KEY (`Jogador`,`id`))"
        d21 = cmd21.ExecuteReader()
        connection.Close()

        'Carregando os Fator de players por torneio do ranking  --inicio da funcao
        Qtd_fator_jp_ranking = Nothing


        Fator_RANKING = 0

        connection.Close()
        connection.Open()

        cmd21.CommandText = "Select COUNT(fjpr_id) As quant_factores FROM factores_jp_ranking where fjpr_tr_id = " & id_ranking & ""
        d21 = cmd21.ExecuteReader()

        If d21.Read Then
            Qtd_fator_jp_ranking = d21.Item("quant_factores")
        End If
        connection.Close()
        connection.Open()
        cmd21.CommandText = Nothing
        cmd21.CommandText = "Select * FROM ranking WHERE rk_id = " & id_ranking & ""

        d21 = cmd21.ExecuteReader()

        Try
            If d21.Read Then
                Fator_RANKING = d21.Item("rk_pts_pre")
            End If
            connection.Close()
        Catch ex As Exception

        End Try


        connection.Close()
        connection.Open()
        cmd21.CommandText = Nothing
        ' Returns one row per entry (mo_entrada = 1) in the ranking's tournaments, with the player
        ' shown as "nickname-name" when a nickname exists. ft_valor is the placement, or 9999 when
        ' no fichas_torneio row matches. Ordering by tournament groups each tournament's rows
        ' together.
        cmd21.CommandText = " Select  torneio.`tr_id` As trk_tr_id," &
            " IFNULL(fichas_torneio.`ft_valor`,9999) As ft_valor," &
            " if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome," &
            " torneio.`tr_garantidos` As tr_garantidos," &
            "torneio.`tr_valor_ranking` As tr_valor_ranking," &
            "torneio.`tr_valor_entrada` As tr_valor_entrada," &
            " movimento.`mo_cx_id` As mo_cx_id " & _
            " FROM `torneio_ranking` torneio_ranking" & _
            " INNER JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id`" & _
            " INNER JOIN `torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id`" & _
            " LEFT OUTER JOIN `movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat`" & _
            " LEFT OUTER JOIN `fichas_torneio` fichas_torneio On torneio.`tr_id` = fichas_torneio.`ft_torneio_id` And fichas_torneio.`ft_cartao` = movimento.`mo_cartao`" & _
            " INNER JOIN `cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf` WHERE trk_rk_id=" & id_ranking &
            " And   movimento.`mo_entrada` = 1" & aux2 & aux &
            " order by torneio.`tr_id`,ft_valor "

        Try
            d21 = cmd21.ExecuteReader()
        Catch ex As Exception
            Frm_espera.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try


        conta = 0
        Pontuacao = 0
        Players_repetidos = 0
        K3 = 0
        ReDim Pontos(1500)
        total_final = Nothing
        Torneio = Nothing
        id_torneio = Nothing
        players_por_torneio = 0
        jogadores_por_torneio = 0
        Fd_Ate = 0
        Vendas_vfn_fichas = 0
        Sql3 = Nothing
        ReDim jogadores_avaliados(1500)
        ReDim Pontuacao_1(1500)
        jogadores_sem_col = 0
        jogador_index = 0
        clocado_no_torneio = 0

        'conexao para atualizar ranking
        Dim conn_u3 As New MySqlConnection("User=" & UsuarioINI & ";Password=" & SenhaINI & ";Database=" & sCaminho & ";DataSource=" & sNomeServ & ";Port=3306;")
        Dim t As MySqlTransaction = Nothing
        conn_u3.Open()
        t = conn_u3.BeginTransaction
        Dim QuantidadeJogadores As Integer = 0 'Quantidade de jogadores obtida desde o aluguel fichas
        Dim Fator_de_vpb_return As Decimal = 0
        Dim Valor_Ficha As Integer = 0
        Dim Valor_Compra As Decimal = 0
        Dim Valor_Ranking As Decimal = 0
        Dim Valor_Entrada As Decimal = 0
        Dim qtd_jog_com_col As Integer = 0
        Try
            Dim K_JSC As Integer = 0


            Do While fim = 0
                If d21.Read Then

                    'captura o Id do torneio e Fator de vpb
                    id_torneio = d21.Item("trk_tr_id")
                    Torneio = d21.Item("cl_nome")
                    Valor_Ficha = d21.Item("ft_valor")
                    i_caixa = d21.Item("mo_cx_id")
                    Valor_Ranking = d21.Item("tr_valor_ranking")
                    Valor_Entrada = d21.Item("tr_valor_entrada")
                    ' jogadores_por_torneio holds the previous row's tournament id, starting at 0.
                    ' Because rows are ordered by tr_id, the per-tournament work below runs once
                    ' per tournament.
                    If jogadores_por_torneio <> id_torneio Then
                        jogadores_sem_col += 1
                        K_JSC = 0
                        connection3.Close()
                        connection3.Open()
                        Cmd2.CommandText = "Select count(mo_entrada) As quant_jog from movimento where mo_codmat = " & id_torneio & " And mo_entrada = 1 And mo_ma_status = 'T'"
                        MyDR2 = Cmd2.ExecuteReader()
                        If MyDR2.Read Then
                            QuantidadeJogadores = MyDR2.Item("quant_jog") ' Qtd de jogadores no torneio
                        End If
                        connection3.Close()
                        ' A tournament with no 'T' entries reuses the previous tournament's player
                        ' count, which is 0 for the first one.
                        If QuantidadeJogadores > 0 Then
                            players_por_torneio = QuantidadeJogadores
                        Else
                            QuantidadeJogadores = players_por_torneio
                        End If
                        'Verifica se existe jogadores sem colocação
                        connection3.Close()
                        connection3.Open()
                        Cmd2.CommandText = "Select count(ft_valor) As qtd_jog_com_col from fichas_torneio where ft_torneio_id = " & id_torneio & " And ft_valor > 0"
                        Try
                            MyDR2 = Cmd2.ExecuteReader()
                        Catch ex As Exception
                            Frm_espera.Close()
                            MsgBox(ex.Message)
                            t.Rollback()
                            conn_u3.Close()
                            Exit Sub
                        End Try
                        qtd_jog_com_col = 0
                        If MyDR2.Read Then
                            qtd_jog_com_col = MyDR2.Item("qtd_jog_com_col") ' Qtd de jogadores no torneio com coloacação
                        End If

                        ' Counts entries without a placement above 0. For example, 12 players with
                        ' 10 placements reports 2.
                        If qtd_jog_com_col < QuantidadeJogadores Then
                            qtd_jog_com_col = (QuantidadeJogadores - qtd_jog_com_col) ' Qtd de jogadores no torneio sem coloacação
                            MsgBox("O torneio de : Nº " & id_torneio & " possui " & qtd_jog_com_col & " jogador(es) sem colocação(ões).")
                        End If
                        'Relacionado Ao calculo do Vpb
                        Valor_do_Pote_Bruto()
                        Dealer()
                        ' Net pool is the gross sales minus the dealer fee. For example, 1000
                        ' gross with a fee of 20 on 10 entries gives 800.
                        Valor_Pote_Bruto = (Valor_Pote_Bruto - Taxa_Dealer)
                        'Relacionado AO CALCULO DA PONTUACAO
                        '''''''''''''''''''''''' relacionado ao fator vpb
                        connection3.Close()
                        connection3.Open()
                        ' Picks the pool factor from the row with the smallest fvpb_ate above the net pool,
                        ' rounded to a whole number. If no row matches, the factor from the
                        ' previous tournament stays. It starts at 0, which makes every score 0.
                        Cmd2.CommandText = "SELECT fvpb_fator FROM fatores_vpb_385 where fvpb_ate >" & CInt(Valor_Pote_Bruto) & " And fvpb_tr_id=" & id_ranking & " order by fvpb_ate limit 1"
                        MyDR2 = Cmd2.ExecuteReader()
                        If MyDR2.Read Then
                            Fator_de_vpb_return = MyDR2.Item("fvpb_fator")
                        End If
                        connection3.Close()
                    End If
                    ' K_JSC sums placements 1 to 9 within the current tournament and is reset when
                    ' the tournament changes.
                    If (Valor_Ficha > 0 And Valor_Ficha < 10) Then
                        K_JSC += Valor_Ficha
                    End If
                    jogadores_por_torneio = id_torneio
                    i = 0
                    'Calculo da Pontuação incio
                    If Valor_Ranking > 0 Then
                        Valor_Compra = Valor_Ranking
                    Else
                        Valor_Compra = Valor_Entrada
                    End If


                    If (Valor_Ficha > 0) Then
                        ' Score is ceil(10 * sqrt(players / place) * (1 + log10(buy + 1)) *
                        ' factor), because ^ binds before *. For example, 16 players, place 4, buy
                        ' 99 and factor 1 give 10*2*3 = 60. An unplaced 9999 gives ceil(10*0.04*3)
                        ' = 2.
                        Pontuacao = Ceiling(10 * (QuantidadeJogadores / (Valor_Ficha)) ^ 0.5 * (1 + Log10(Convert.ToDouble(Valor_Compra + 1))) * Fator_de_vpb_return)
                    Else
                        Pontuacao = 0
                    End If

                    i = 0
                    'declaração do if anterior verifica se ja foi declarada uma colocação para jogador sendo assim
                    'pode-se localizar o numero da coluna e coordenada que este estará na tabela de colocação
                    i = 0
                    ' Linear search over Auxi that stops at the player's name or at the first
                    ' empty slot. Names are stored in order, so a miss leaves i equal to
                    ' jogador_index.
                    Do
                        'se mudar para < aqui deixa de buscar pelo jogador que esta nesta pisicao
                        ' se nao encotrarum nome na lista ou chegar a 1499 é por que ainda nao encontramos o jogador
                        If (Torneio = Auxi(i)) Then
                            Exit Do
                        ElseIf Auxi(i) = Nothing Then
                            Exit Do
                        End If
                        i = i + 1
                    Loop Until i >= 1500


                    'AQUI DEFINIMOS A QTD DE COLUNAS RELACIONADAS AO TOTAL DE TORNEIOS
                    K2 = 0
                    Dim col_jogador_torneio As String = Nothing
                    ' Rebuilds the column name of the current tournament from the same header text
                    ' used in create table. If no Head_Up entry matches, the name stays empty.
                    For K2 = 0 To r_quant
                        If Head_Up(K2) = id_torneio Then
                            If head_1(K2) <> Nothing Then
                                head_1(K2) = head_1(K2).Replace(" ", "_")
                                head_1(K2) = head_1(K2).Replace("-", "_")
                                head_2(K2) = head_2(K2).Replace(" ", "_")
                                head_2(K2) = head_2(K2).Replace("-", "_")
                                'Salvando as colunas e seu tamnho para o DataGridView
                                col_jogador_torneio += head_1(K2) & "_" & head_2(K2)
                            End If
                            Exit For
                        End If
                    Next


                    ' Players are matched by the cl_nome text. A known player gets this
                    ' tournament's cell set and the running total in Pontos(i) written. A second
                    ' entry by the same player in the same tournament replaces the cell but still
                    ' adds to the total. A new player is inserted at slot jogador_index.
                    If (Torneio = Auxi(i) And Auxi(i) <> "") Then
                        'se ja somente atualiza também a posição
                        Pontos(i) += Pontuacao
                        Sql3 = "UPDATE rank SET " & Identificador(col_jogador_torneio) & "=" & Pontuacao & ",Total=" & Pontos(i) & " WHERE id= " & i
                    Else
                        Sql3 = "insert into rank (id,jogador," & Identificador(col_jogador_torneio) & ",Total) values (" & jogador_index & ",@jogador," & Pontuacao & "," & Pontuacao & ")"
                        Pontos(jogador_index) = Pontuacao
                        Auxi(jogador_index) = Torneio
                        jogador_index += 1
                    End If

                    ' Only the player name is passed as a parameter. The scores and ids are
                    ' numbers concatenated into the SQL text.
                    Dim cmd4M = New MySqlCommand(Sql3, conn_u3, t)
                    cmd4M.Parameters.AddWithValue("@jogador", Torneio)
                    cmd4M.ExecuteNonQuery()

                Else
                    Exit Do
                End If
            Loop
            ' All inserts and updates become visible together. A MySqlException rolls back every
            ' one of them and leaves rank empty.
            t.Commit()
        Catch ex As MySqlException
            Frm_espera.Close()
            MsgBox(ex.Message)
            t.Rollback()
            conn_u3.Close()
            Exit Sub
        End Try


        conn_u3.Close()

        connection.Close()
        Dim cmd2_5 As MySqlCommand = connection.CreateCommand
        Dim Sql5 As String = Nothing
        Dim resultado As DataTable = New DataTable

        connection.Close()
        connection.Open()
        'Capturando o ranking calculado
        Sql5 = "SELECT * FROM rank order by total desc, jogador"
        cmd2_5.CommandType = CommandType.Text
        cmd2_5.CommandText = Sql5
        resultado.Load(cmd2_5.ExecuteReader)

        FrmRelatorios.DataGridView12.Columns.Clear()
        FrmRelatorios.DataGridView12.Rows.Clear()
        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()

        With FrmRelatorios.DataGridView12
            .DataSource = resultado
        End With

        ' Column 0 is the internal id slot, so it is hidden.
        FrmRelatorios.DataGridView12.Columns(0).Visible = False
        FrmRelatorios.DataGridView12.ReadOnly = True

        connection.Close()
        connection.Open()
        ' r_quant now holds the number of ranked players instead of the tournament count.
        cmd21.CommandText = "Select count(id) As quant from rank"
        d21 = cmd21.ExecuteReader()
        If d21.Read Then
            r_quant = d21.Item("quant")
        End If
        connection.Close()
        Try

        Catch ex As MySqlException
            MsgBox("Error: " + ex.ToString())
        Finally
            ' Runs after the empty Try, with column 1, the JOGADOR column.
            Call FrmRelatorios.FreezeBand1(FrmRelatorios.DataGridView12.Columns(1))
        End Try

        connection.Close()
        connection.Open()
        resultado = Nothing

    End Sub
    Public Sub Valor_do_Pote_Bruto()

        Dim cmd10 As MySqlCommand = connection5.CreateCommand
        Dim d10 As MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()

        ' Gross pool for the current tournament is paid value minus free value, limited to the
        ' cash register (i_caixa) of the tournament's first entry row and to 'T' movements.
        cmd10.CommandText = "select cast(sum(mo_valor)-sum(mo_valor_gratuito) as DECIMAL(10,2)) As sum_vendas from movimento where mo_cx_id = " & i_caixa & " and mo_ma_status = 'T' and mo_codmat = " & id_torneio
        Try
            d10 = cmd10.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' When no movement matches, SUM is NULL and Valor_Pote_Bruto keeps the previous
        ' tournament's value.
        If d10.Read Then
            If Not IsDBNull(d10.Item("sum_vendas")) Then

                Valor_Pote_Bruto = d10.Item("sum_vendas")

            End If
        End If
        connection5.Close()

    End Sub
    Public Sub Dealer()
        Dim cmd13 As MySqlCommand = connection6.CreateCommand
        Dim d13 As MySqlDataReader = Nothing
        Dim mo_Qtd_taxa_delear_venda As Integer = Nothing
        Dim Vr_taxa_dealer As Decimal = Nothing

        connection6.Close()
        connection6.Open()

        cmd13.CommandText = "Select tr_taxa_dealer from torneio where tr_id= " & id_torneio & ""

        Try
            d13 = cmd13.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If d13.Read Then
            If Not IsDBNull(d13.Item("tr_taxa_dealer")) Then
                ' CInt rounds to the nearest integer with ties to even, so 12.5 becomes 12.
                Vr_taxa_dealer = CInt(d13.Item("tr_taxa_dealer"))
            End If
        End If
        connection6.Close()

        connection6.Open()
        ' Counts the tournament's entries flagged for the dealer fee. With no such entries, GROUP
        ' BY returns no row and the count stays 0.
        cmd13.CommandText = "select sum(mo_taxa_delear_estado) as mo_Qtd_taxa_delear_venda  from movimento where mo_cx_id = " & i_caixa & " and mo_ma_status = 'T' and mo_taxa_delear_estado = 1  and mo_entrada= 1  and mo_codmat = " & id_torneio & " group by mo_entrada "
        'nao interessa se a entrada foi feita com fichas gratoss
        Try
            d13 = cmd13.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If d13.Read Then
            If Not IsDBNull(d13.Item("mo_Qtd_taxa_delear_venda")) Then
                mo_Qtd_taxa_delear_venda = d13.Item("mo_Qtd_taxa_delear_venda")
            End If
        End If
        connection6.Close()

        ' For example, a fee of 20 with 10 flagged entries gives a Taxa_Dealer of 200.
        Taxa_Dealer = Vr_taxa_dealer * mo_Qtd_taxa_delear_venda
    End Sub
    ''' <summary>
    ''' Quotes a name as a MySQL identifier by doubling inner backticks and wrapping it in
    ''' backticks, so a`b becomes `a``b`. Nothing becomes an empty quoted name.
    ''' </summary>
    Private Function Identificador(ByVal nome As String) As String
        Return "`" & If(nome, String.Empty).Replace("`", "``") & "`"
    End Function
End Module
