' Builds a tournament ranking report. It reads the tournaments linked to the ranking picked on
' FrmRelatorios and recreates a MySQL table named rank with one integer column per tournament. It
' then scores each entry and shows that table in DataGridView12. Ranking drives the whole run: it
' parses the combos, fills the module-level head arrays with tournament headers, drops and creates
' rank, then walks the entries sorted by tournament and placing. For each new tournament it calls
' Premiacao, which fills the shared prize fields that the scoring reads. All writes to rank go
' through a separate connection inside one transaction, and the grid is then bound to rank sorted
' by total.
Imports MySql.Data.MySqlClient

Module ModuloRANKING_5002
    ''' <summary>
    ''' Numeric ranking id, taken from the last "-" part of Cbo_Id_ranking. It is concatenated into
    ''' the ranking queries and is also compared against fjpr_tr_id in the factor lookups.
    ''' </summary>
    Dim id_ranking As Integer = 0
    Dim Players As Integer = 0
    ''' <summary>
    ''' First holds the joined tournament row count and serves as the upper bound when searching
    ''' vtorneio for a tournament's column. After scoring it is overwritten with the number of rows
    ''' in rank.
    ''' </summary>
    Dim r_quant As String = String.Empty
    ''' <summary>
    ''' Same tournament count, kept as a string; a value of zero ends the report with a message.
    ''' </summary>
    Dim Quant_torneio As String = String.Empty
    ''' <summary>
    ''' Index 0 of head_1 and head_2 is reserved. From index 1 on, each slot is one tournament in
    ''' date order. head_1 and head_2 are later rewritten with underscores to form table column
    ''' names, while head_3 and head_4 keep the trimmed originals.
    ''' </summary>
    Dim head_2(500) As String 'CABEÇALHO 
    Dim head_3(500) As String 'CABEÇALHO CODIGO DA COLUNA OU TORNEIO
    Dim head_4(500) As String 'CABEÇALHO NOME DO TORNEIO
    Dim head_1(500) As String 'CABEÇALHO CODIGO DA COLUNA To_torneio_nome
    Dim dataini As String = String.Empty
    Dim datafim As String = String.Empty
    ''' <summary>
    ''' Nothing here changes this value, so the While and Do loops that test it end only through
    ''' GoTo fora or Exit Do.
    ''' </summary>
    Dim fim As Integer = 0
    ''' <summary>
    ''' Current tournament id, set by the scoring loop and read by Premiacao, so it must be assigned
    ''' before Premiacao is called.
    ''' </summary>
    Dim id_torneio As String = String.Empty
    Dim total_final As Integer = 0
    Dim i_caixa As String = String.Empty
    ''' <summary>
    ''' Shared by the header loop, the create-table loop and the player search; after the search its
    ''' value is the player's slot in jogadores.
    ''' </summary>
    Dim i As Integer = 0 'Iterador
    ''' <summary>
    ''' These prize fields are filled by Premiacao for the current tournament. Ranking then reads
    ''' quant_jog as the points base, tr_per_acres_rank as the percentage boost and Valor_Premiacao
    ''' as the key for the prize factor lookup.
    ''' </summary>
    Dim Total_valor As Decimal = 0 ' Informação contida no método premiação
    Dim tr_taxa_dealer As Decimal = 0 ' Informação contida no método premiação
    Dim tr_taxa As Decimal = 0 ' Informação contida no método premiação
    Dim quant_jog As Integer = 0 ' Informação contida no método premiação
    Dim tr_garantidos As Decimal = 0 ' Informação contida no método premiação
    Dim tr_per_acres_rank As Integer = 0 ' Informação contida no método premiação
    Dim Valor_Dealer As Decimal = 0 ' Informação contida no método premiação
    Dim Valor_Taxa As Decimal = 0 ' Informação contida no método premiação
    Dim Valor_Premiacao As Decimal = 0 ' Informação contida no método premiação
    Dim tr_valor As Decimal = 0 ' Informação contida no método premiação
    Sub Ranking()
        ' verifica se a conexão está ativa, se não estiver, conecta novamente.
        If Not ConectarLocal Then
            ' Reconnects once; if ConectarLocal is still false afterwards, the empty branch below
            ' makes the sub do nothing.
            MysqlLocalConexao()
        End If
        If Not ConectarLocal Then

        Else

            'GRAVA ID DO RANKING NUMA VARIÁVEL GLOBAL

            id_ranking = 0

            ' The per-tournament count and factor queries run on connection3 through command4, so
            ' the entry reader on connection can stay open while they run.
            Dim command4 As MySqlCommand = connection3.CreateCommand()
            FrmRelatorios.DataGridView12.DataSource = Nothing
            Dim SQLReader3 As MySqlDataReader
            Dim RecTorneio() As String
            Dim RecJogador() As String

            'Retira id e nome dos conbos para que seja lido o codigo puro
            RecTorneio = FrmRelatorios.Cbo_torneios.Text.Split("-")
            ' Combo text is expected as "name-code". Without a "-" the text is cleared, so the
            ' tournament filter at the If below is not applied and the id is never read.
            If RecTorneio.Count = 1 Then
                FrmRelatorios.Cbo_torneios.Text = Nothing
            End If
            'Trata combo jogadores
            RecJogador = FrmRelatorios.Cbo_jogadores.Text.Split("-")
            ' Same check for the player combo. The CPF is later read from the second "-" part, not
            ' from the last part.
            If RecJogador.Count = 1 Then
                FrmRelatorios.Cbo_jogadores.Text = Nothing
            End If

            Dim From1 As String = Nothing



            Dim Where_Jogador As String = Nothing

            ' Sets the date pickers to the same year-month-day layout that MySQL uses.
            FrmRelatorios.fr_dataini.CustomFormat = "yyyy-MM-dd"
            FrmRelatorios.fr_datafim.CustomFormat = "yyyy-MM-dd"


            FrmRelatorios.DataGridView12.Rows.Clear()
            FrmRelatorios.DataGridView12.DataSource = Nothing
            FrmRelatorios.DataGridView12.Columns.Clear()
            FrmRelatorios.DataGridView12.ReadOnly = True
            FrmRelatorios.DataGridView12.Refresh()

            Dim command As MySqlCommand = connection.CreateCommand()
            Dim SQLReader As MySqlDataReader = Nothing

            Dim RecID_RANKING() As String


            ' A blank ranking combo ends the sub before any query or table change.
            If Trim(FrmRelatorios.Cbo_Id_ranking.Text) = Nothing Then Exit Sub
            Try
                ' The ranking id is the part after the last "-". If there is no such part or it
                ' is not numeric, the sub exits silently.
                RecID_RANKING = FrmRelatorios.Cbo_Id_ranking.Text.Split("-")
                id_ranking = RecID_RANKING(Math.Max(RecID_RANKING.Length - 1, 1))

            Catch ex As Exception
                Exit Sub
            End Try

            From1 = Nothing


            ' The tournament filter is appended to the tournament queries and to the entry query.
            ' Its parameter is added to the shared command, so every later query on command
            ' carries it.
            If Trim(FrmRelatorios.Cbo_torneios.Text) <> Nothing Then
                From1 = " And trk_tr_id = @tr_id"
                command.Parameters.AddWithValue("@tr_id", Trim(RecTorneio(Math.Max(RecTorneio.Length - 1, 1))))
            End If

            Where_Jogador = Nothing
            ' The player filter is used only in the entry query; for example, "Ana-12345678900"
            ' gives the CPF 12345678900.
            If FrmRelatorios.Cbo_jogadores.Text <> "" Then
                Where_Jogador = " And mo_cpf = @cpf"
                command.Parameters.AddWithValue("@cpf", Trim(RecJogador(1)))
            End If



            'FAZ A LEITURA DOS DADOS 
            'LÊ O NÚMERO DE TORNEIO EM UM RANKING 


            'Leitura número de torneios
            connection.Close()
            connection.Open()
            ' count(tr_id) without GROUP BY returns a single row, whose quant is the number of
            ' tournament links for this ranking after the optional filter.
            command.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id," _
                    & "concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome, count(tr_id) as quant From torneio, torneio_ranking Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & From1 & " order by tr_data"
            SQLReader = command.ExecuteReader()
            If SQLReader.Read Then
                r_quant = SQLReader("quant")
                Quant_torneio = SQLReader("quant")

            End If

            'Leitura dados torneios
            connection.Close()
            connection.Open()
            command.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,tr_garantidos," _
             & "concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome " _
             & " From torneio, torneio_ranking Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & From1 & " order by tr_data"
            ' The ordered tournament list is opened before the count check below and is read by
            ' the header loop.
            SQLReader = command.ExecuteReader()

            'VERIFICA SE RANKING TEM TORNEIO OU DEU UM PROBLEMA DE BANCO DE DADOS DESCONECTADO
            If Quant_torneio = 0 Then
                Frm_espera.Close()
                MsgBox("Não existe torneios neste ranking ")
                Exit Sub
            End If

            Dim dataitem As String = Nothing
            ' Holds each player's display name by slot, in first-seen order. The slot number is
            ' also the id in rank and the index into body_vet_contador.
            Dim jogadores(1500) As String 'Controlar vetor de jogadores

            Dim col_t As Integer = 1
            ' vtorneio(col) holds the tournament id shown in grid column col; index 0 stays empty,
            ' so it never matches.
            Dim vtorneio(500) As String

            'CAPITURA O NOME DOS CABEÇALHOS PARA PODER PLOTAR

            'Populando as colunas com os nomes e torneios

            'CRIA AS COLUNAS DO DATAGRID
            FrmRelatorios.DataGridView12.Enabled = True
            FrmRelatorios.DataGridView12.ReadOnly = True
            ' Starting with three columns gives column 1 for the first tournament and column 2 as
            ' the trailing TOTAL. Each pass then grows the count to col_t + 1.
            FrmRelatorios.DataGridView12.ColumnCount = 3
            FrmRelatorios.DataGridView12.Columns(0).Name = "Jogador"
            FrmRelatorios.DataGridView12.Columns(0).Width = 250
            FrmRelatorios.DataGridView12.Columns(0).ReadOnly = True
            Array.Clear(head_1, 0, 500)
            Array.Clear(head_2, 0, 500)
            Array.Clear(head_3, 0, 500)
            Array.Clear(head_4, 0, 500)
            head_1(0) = "Torneio"
            head_2(0) = "Jogador"
            dataini = Nothing
            datafim = Nothing
            Dim string_head2 As String = Nothing
            ' The For bound of 200 only restarts the pass; the loop is left solely by GoTo fora
            ' once the reader has no more rows.
            While fim = 0
                For i = 0 To 200
                    Try
                        If SQLReader.Read Then
                            dataitem = SQLReader("Torneio")

                            id_torneio = SQLReader("tr_id")
                            head_1(col_t) = SQLReader("Head_1")
                            head_2(col_t) = SQLReader("tr_nome")
                            head_1(col_t) = RTrim(head_1(col_t))
                            head_2(col_t) = RTrim(head_2(col_t))
                            head_3(col_t) = SQLReader("Head_1")
                            head_4(col_t) = SQLReader("tr_nome")
                            head_3(col_t) = RTrim(head_3(col_t))
                            head_4(col_t) = RTrim(head_4(col_t))
                            FrmRelatorios.DataGridView12.Columns(col_t).Name = dataitem
                            FrmRelatorios.DataGridView12.Columns(col_t).Width = 250
                            FrmRelatorios.DataGridView12.Columns(col_t).ReadOnly = True
                            vtorneio(col_t) = id_torneio

                            ' The first tournament's date goes to dataini, and datafim ends as the
                            ' last date. string_head2 grows like "(5" then "(5,8".
                            If col_t = 1 Then
                                dataini = SQLReader("Data")
                                string_head2 = "(" & id_torneio
                            Else
                                string_head2 = string_head2 & "," & id_torneio
                            End If
                            datafim = SQLReader("Data")
                            col_t = col_t + 1
                        Else
                            GoTo fora
                        End If
                        FrmRelatorios.DataGridView12.Enabled = True
                        FrmRelatorios.DataGridView12.ReadOnly = True
                        ' After each tournament the next column is added and named TOTAL. The
                        ' following tournament renames it, so only the final extra column keeps
                        ' that name.
                        FrmRelatorios.DataGridView12.ColumnCount = col_t + 1
                        FrmRelatorios.DataGridView12.Columns(col_t).Name = "TOTAL"
                        FrmRelatorios.DataGridView12.Columns(col_t).Width = 250
                        FrmRelatorios.DataGridView12.Columns(col_t).ReadOnly = True
                    Catch ex As MySqlException
                        Frm_espera.Close()
                        MsgBox("Error: " & ex.ToString)
                        Frm_espera.Show()
                        Frm_espera.Refresh()
                    End Try
                Next
            End While

            'cria a string para carregar depois os dados dos campeões
fora:
            ' Closes the id list, for example "(5,8,12)".
            string_head2 = string_head2 & ")"
            FrmRelatorios.DataGridView12.Refresh()

            'APAGAR TABELA RANKING
            connection.Close()
            connection.Open()
            ' Errors from the drop, such as the table not existing yet, are ignored.
            Try
                command.CommandText = "drop table rank "
                SQLReader = command.ExecuteReader
            Catch ex As Exception

            End Try

            'CRIAR TABELA RANKING
            connection.Close()
            connection.Open()
            command.CommandText = Nothing
            'ALIMENTAR TABELA RANKING
            'Criação dos dados
            For i = 1 To 499
                If head_1(i) = Nothing Then
                Else
                    head_1(i) = head_1(i).Replace(" ", "_")
                    head_1(i) = head_1(i).Replace("-", "_")
                    head_2(i) = head_2(i).Replace(" ", "_")
                    head_2(i) = head_2(i).Replace("-", "_")
                    command.CommandText = command.CommandText & "`" & head_1(i) & "_" & head_2(i) & "` integer DEFAULT 0,"
                End If

            Next
            ' The new table holds id, JOGADOR, the tournament columns and TOTAL, with the primary
            ' key on JOGADOR and id.
            command.CommandText = "create table rank (id integer default 0,JOGADOR varchar(100) not null DEFAULT ' ', " & command.CommandText & " TOTAL integer default 0,  PRIMARY KEY (`Jogador`,`id`))"

            SQLReader = command.ExecuteReader
            connection.Close()
            'Gera o vencedor
            'Variáveis
            Dim factores_jp_fmp() As Decimal 'Factores multiplicadores vetor do premuio
            Dim factores_jp_fmj() As Decimal 'Factores multiplicadores vetor da pontuação 
            Dim factores_jp_fmpp() As Decimal 'Factores multiplicadores vetor do premuio
            Dim factores_jp_fmjp() As Decimal 'Factores multiplicadores vetor da pontuação 
            Dim factores_jp_fmp2() As Decimal
            Dim factores_jp_fmj2() As Decimal

            Dim rk_fac_man As Byte = 0
            Dim rk_pts_pre As Decimal = 0
            Dim p(9) As Decimal 'percentagens 1 a 9 para FRANQUIA
            Dim quant_factores As Integer = 0

            'Leitura do factor multiplicador
            'Puxei a quantidade de FATORES MULTIPLICADOR
            connection.Close()
            connection.Open()
            ' Counts the factor rows for this ranking; the arrays below are sized to that count.
            command.CommandText = "Select COUNT(fjpr_id) As quant_factores FROM factores_jp_ranking where fjpr_tr_id = " & id_ranking & ""
            SQLReader = command.ExecuteReader()
            If SQLReader.Read Then
                quant_factores = SQLReader("quant_factores")
            End If
            connection.Close()

            ReDim factores_jp_fmp(quant_factores)
            ReDim factores_jp_fmj(quant_factores)
            ReDim factores_jp_fmpp(quant_factores)
            ReDim factores_jp_fmjp(quant_factores)
            ReDim factores_jp_fmp2(quant_factores)
            ReDim factores_jp_fmj2(quant_factores)
            'Leitura do factor multiplicador
            connection.Open()
            command.CommandText = Nothing
            command.CommandText = "Select * FROM ranking WHERE rk_id = " & id_ranking & ""

            SQLReader = command.ExecuteReader()
            ' Any read failure is swallowed, leaving p and rk_fac_man at 0, which selects the
            ' scoring branch that applies no factor.
            Try

                If SQLReader.Read Then
                    p(1) = SQLReader("rk_perc_col1")
                    p(2) = SQLReader("rk_perc_col2")
                    p(3) = SQLReader("rk_perc_col3")
                    p(4) = SQLReader("rk_perc_col4")
                    p(5) = SQLReader("rk_perc_col5")
                    p(6) = SQLReader("rk_perc_col6")
                    p(7) = SQLReader("rk_perc_col7")
                    p(8) = SQLReader("rk_perc_col8")
                    p(9) = SQLReader("rk_perc_col9")
                    ' Goes through CDec before CByte, so a stored value such as 1.0 becomes 1.
                    rk_fac_man = CByte(CDec(SQLReader("rk_fac_man")))
                    rk_pts_pre = SQLReader("rk_pts_pre")
                End If
                connection.Close()
            Catch ex As Exception

            End Try
            connection.Close()
            connection.Open()
            command.CommandText = Nothing
            ' Returns one row per entry with mo_entrada = 1. ft_valor is the placing, or 9999 when
            ' no chip record matches the card. Rows are sorted by tournament and then placing, so
            ' each tournament's rows are contiguous, which the change check in the loop relies on.
            command.CommandText = " Select  " _
               & "torneio.`tr_id` As trk_tr_id, " _
               & "IFNULL(fichas_torneio.`ft_valor`,9999) As ft_valor, " _
                & "if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome, " _
               & "torneio.`tr_garantidos` As tr_garantidos, " _
                & "movimento.`mo_cx_id` As mo_cx_id " _
                & " FROM " _
                & "`torneio_ranking` torneio_ranking INNER JOIN `ranking` ranking " _
                & "On torneio_ranking.`trk_rk_id` = ranking.`rk_id` " _
               & "INNER JOIN `torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id` " _
               & "LEFT OUTER JOIN `movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat` " _
               & "LEFT OUTER JOIN `fichas_torneio` fichas_torneio On torneio.`tr_id` = fichas_torneio.`ft_torneio_id` " _
                 & "And fichas_torneio.`ft_cartao` = movimento.`mo_cartao` " _
                & "INNER JOIN `cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf` " _
               & "WHERE trk_rk_id=" & id_ranking & " And   movimento.`mo_entrada` = 1" _
               & Where_Jogador & From1 & " order by torneio.`tr_id`,ft_valor "

            Try
                SQLReader = command.ExecuteReader
            Catch ex As Exception
                Frm_espera.Close()
                MsgBox(ex.Message)
                Exit Sub
            End Try

            'Variáveis para o Ranking
            Dim quant_jog_tr As Integer = 0
            Dim body_entrada_t As Integer = 0
            Dim body_valor_col As Integer = 0
            Dim body_vet_contador(1500) As Integer
            total_final = 0
            Dim body_jogador_act As String = Nothing
            id_torneio = Nothing
            Dim body_torneio_ant As Integer = 0
            Dim body_jogador_ant As Integer = 0
            Dim fator_multiplicador_pts As Decimal = 0
            Dim fator_multiplicador_prem As Decimal = 0
            Dim string_ranking As String = Nothing

            Dim cont_torneio As Integer = 0
            Dim body_viet_jogador As Integer = 0

            ' A separate connection built from the INI settings carries a single transaction, so
            ' all rank writes are either committed or rolled back together.
            Dim connection_master As New MySqlConnection("User=" & UsuarioINI & ";Password=" & SenhaINI & ";Database=" & sCaminho & ";DataSource=" & sNomeServ & ";Port=3306;")

            Dim cmd_tran As MySqlTransaction = Nothing
            connection_master.Open()
            cmd_tran = connection_master.BeginTransaction()

            Dim cmd As MySqlCommand
            Dim jg_vazio As Integer = 0

            Try
                Dim body_pts As Integer = 0

                Do While fim = 0
                    If SQLReader.Read Then
                        id_torneio = SQLReader("trk_tr_id")
                        body_jogador_act = SQLReader("cl_nome")
                        body_valor_col = CInt(SQLReader("ft_valor"))

                        i_caixa = SQLReader("mo_cx_id")
                        'CALCULA A PREMIAÇÃO E A QUANTIDADE DE JOGADORES

                        If body_torneio_ant = id_torneio Then
                            GoTo nao_muda_torneio
                        End If
                        cont_torneio = cont_torneio + 1
                        ' Premiacao must run before scoring, because quant_jog, tr_per_acres_rank
                        ' and Valor_Premiacao come from it.
                        Premiacao()
                        body_pts = 0
                        fator_multiplicador_pts = 0
                        fator_multiplicador_prem = 0
                        connection3.Close()
                        connection3.Open()
                        ' This count only includes entries whose mo_ma_status is 'T'.
                        command4.CommandText = "Select count(mo_entrada) As quant_jog from movimento where mo_codmat = " & id_torneio & " And mo_entrada = 1 And mo_ma_status = 'T'"
                        SQLReader3 = command4.ExecuteReader()
                        If SQLReader3.Read Then
                            quant_jog_tr = CInt(SQLReader3("quant_jog"))
                        End If
                        connection3.Close()

                        'VERIFICA QUANTOS PARTICIPANTES TIVERAM COLOCAÇÃO 
                        connection3.Open()
                        ' A count of zero reuses the previous tournament's player count.
                        If quant_jog_tr > 0 Then
                            body_jogador_ant = quant_jog_tr
                        Else
                            quant_jog_tr = body_jogador_ant
                        End If
                        connection3.Close()
                        connection3.Open()
                        command4.CommandText = "Select count(ft_valor) As qtd_jog_com_col from fichas_torneio where ft_torneio_id = " & id_torneio & " And ft_valor > 0"
                        Try
                            SQLReader3 = command4.ExecuteReader()
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            Exit Sub
                        End Try
                        jg_vazio = 0
                        If SQLReader3.Read Then
                            jg_vazio = SQLReader3("qtd_jog_com_col")
                        End If
                        'APRESENTA MENSAGEM INFORMANDO QUE O JOGADOR NÃO TEM COLOCAÇÃO NO TORNEIO SELECIONADO
                        If jg_vazio < quant_jog_tr Then
                            jg_vazio = quant_jog_tr - jg_vazio
                            MsgBox("O torneio de : Nº " & id_torneio & " possui " & jg_vazio & " jogador(es) sem colocação(ões).")
                        End If
                        connection3.Close()
                        connection3.Open()
                        'VERIFICA FACTOR MULTIPLICADOR DA PONTUAÇÃO QUE DEVE SER USADO PELA QUANTIDADE DE JOGADORES DO TORNEIO
                        command4.CommandText = "SELECT fjpr_fmp FROM factores_jp_ranking where fjpr_fmj2 >" & quant_jog_tr & " And fjpr_tr_id=" & id_ranking & " limit 1"
                        SQLReader3 = command4.ExecuteReader()
                        If SQLReader3.Read Then
                            fator_multiplicador_pts = SQLReader3("fjpr_fmp")
                        End If
                        connection3.Close()
                        If fator_multiplicador_pts = 0 Then
                            fator_multiplicador_pts = 1
                        End If
                        'VERIFICA FACTOR MULTIPLICADOR DO PREMIO QUE DEVE SER USADO NO CALCULO DO PREMIO CASO A PREMIACAO FOR EM PERCENTUAL.
                        connection3.Close()
                        connection3.Open()
                        ' The prize factor is looked up against Valor_Premiacao converted by CInt,
                        ' and it also defaults to 1.
                        command4.CommandText = "SELECT fjpr_fmpp FROM factores_jp_ranking where fjpr_fmp2 >" & CInt(Valor_Premiacao) & " And fjpr_tr_id=" & id_ranking & " limit 1"
                        SQLReader3 = command4.ExecuteReader()
                        If SQLReader3.Read Then
                            fator_multiplicador_prem = SQLReader3("fjpr_fmpp")
                        End If
                        connection3.Close()
                        If fator_multiplicador_prem = 0 Then
                            fator_multiplicador_prem = 1
                        End If


nao_muda_torneio:
                        'Calcula pontuação máxima que é todos os participantes menos os eliminado, isso em caso de não ter a exceção da 

                        'CASO NÃO É MUITO ALARMANTE COM REAIS (CASO O JOGADOR NÃO TIVER A COMPOSIÇÃO DE FICHAS EM SEU TORNEIO)
                        If body_valor_col > 0 And body_valor_col < 10 Then
                            body_pts = body_pts + body_valor_col
                        End If
                        body_torneio_ant = id_torneio
                        Dim quant_jog_para_factores As Decimal = 0
                        i = 0 'Contador utilizado para colocar a pontuação do jogador no próixmo torneio sem eliminar o jogo que ele colocou
                        ' Points base is entries minus placing plus one. With 20 entries, 1st
                        ' place gives 20 and 20th gives 1, while the 9999 default gives a large
                        ' negative.
                        quant_jog_para_factores = quant_jog - body_valor_col + 1
                        ' rk_fac_man 1 multiplies by the prize factor, and 0 uses the base alone;
                        ' both add rk_pts_pre. For example, 20 * 1.5 + 2 = 32.
                        If rk_fac_man = 1 Then
                            body_entrada_t = (quant_jog_para_factores * fator_multiplicador_prem) + rk_pts_pre 'CÁLCULO QUE CONSIDERA OS PARTICIPANTES EM GERAL
                        ElseIf rk_fac_man = 0 Then
                            body_entrada_t = quant_jog_para_factores + rk_pts_pre
                        End If

                        ' The boost result is stored in an Integer, so 32 * 1.10 = 35.2 becomes
                        ' 35.
                        If tr_per_acres_rank <> 0 Then
                            body_entrada_t = body_entrada_t * (1 + (tr_per_acres_rank / 100))
                        End If
                        If body_entrada_t < 0 Then
                            body_entrada_t = 0
                        End If


                        ' Only places 1 to 3 get the bonus, taken from p(1) to p(3).
                        If body_valor_col = 1 Then
                            body_entrada_t = body_entrada_t + p(1)
                        ElseIf body_valor_col = 2 Then
                            body_entrada_t = body_entrada_t + p(2)
                        ElseIf body_valor_col = 3 Then
                            body_entrada_t = body_entrada_t + p(3)
                        End If

                        i = 0

                        'CAPITURA O NOME DOS CABEÇALHOS PARA PODER PLOTAR
                        i = 0
                        ' Linear search that stops at the player's slot or at the first empty
                        ' slot, which becomes the new player's index.
                        Do
                            If body_jogador_act = jogadores(i) Then
                                Exit Do
                            End If
                            If jogadores(i) = Nothing Then
                                Exit Do
                            End If
                            i = i + 1
                        Loop While i <= 1499
                        Dim col_a As Integer = 0
                        Dim string_sql_col_a As String = Nothing
                        ' Finds the column index of the current tournament and rebuilds the same
                        ' underscored name used in create table.
                        For col_a = 0 To r_quant
                            If vtorneio(col_a) = id_torneio Then

                                If head_1(col_a) = Nothing Then
                                Else
                                    head_1(col_a) = head_1(col_a).Replace(" ", "_")
                                    head_1(col_a) = head_1(col_a).Replace("-", "_")
                                    head_2(col_a) = head_2(col_a).Replace(" ", "_")
                                    head_2(col_a) = head_2(col_a).Replace("-", "_")

                                    string_sql_col_a = string_sql_col_a & head_1(col_a) & "_" & head_2(col_a)
                                End If
                                Exit For
                            End If
                        Next
                        ' A placing of 0 scores nothing.
                        If body_valor_col = 0 Then
                            body_entrada_t = 0
                        End If

                        ' Players are matched by display name. A known player gets this
                        ' tournament's column set to the new points and Total set to the running
                        ' sum kept in body_vet_contador.
                        If body_jogador_act = jogadores(i) And jogadores(i) <> "" Then
                            body_vet_contador(i) = body_vet_contador(i) + body_entrada_t
                            string_ranking = "UPDATE rank SET `" & string_sql_col_a & "`=" & body_entrada_t & ",Total=" & body_vet_contador(i) & " WHERE id= " & i
                        Else

                            ' A new player is inserted under the next free slot number, with the
                            ' tournament column and Total both set to the first points.
                            string_ranking = "insert into rank (id,jogador,`" & string_sql_col_a & "`,Total) values (" &
                                body_viet_jogador & ",@jogador," &
                                body_entrada_t & "," & body_entrada_t & ")"
                            body_vet_contador(body_viet_jogador) = body_entrada_t
                            jogadores(body_viet_jogador) = body_jogador_act
                            body_viet_jogador = body_viet_jogador + 1

                        End If


                        ' Each write runs inside the master transaction. The name parameter is
                        ' only referenced by the insert statement.
                        cmd = New MySqlCommand(string_ranking, connection_master, cmd_tran)
                        cmd.Parameters.AddWithValue("@jogador", body_jogador_act)
                        cmd.ExecuteNonQuery()

                    Else
                        Exit Do
                    End If
                Loop
                ' Commits only after the entry reader is exhausted.
                cmd_tran.Commit()
            Catch ex2 As MySqlException
                Frm_espera.Close()
                MsgBox(ex2.Message)
                cmd_tran.Rollback()
                Exit Sub

            End Try

            connection_master.Close()
            connection.Close()

            'FAZ A LEITURA DOS DADOS

            Dim Rank_mostra As MySqlCommand = connection.CreateCommand()
            Dim sql As String = Nothing
            Dim dtTable As New DataTable
            connection.Close()
            connection.Open()
            ' Reads rank back sorted by total, highest first, with ties ordered by player name.
            sql = "SELECT * FROM rank order by total desc, jogador"

            Rank_mostra.CommandType = CommandType.Text
            Rank_mostra.CommandText = sql


            dtTable.Load(Rank_mostra.ExecuteReader)


            FrmRelatorios.DataGridView12.Columns.Clear()
            FrmRelatorios.DataGridView12.Rows.Clear()
            FrmRelatorios.DataGridView12.ReadOnly = True
            FrmRelatorios.DataGridView12.Refresh()

            With FrmRelatorios.DataGridView12
                .DataSource = dtTable
            End With
            ' Hides the id column, so the player name shows first.
            FrmRelatorios.DataGridView12.Columns(0).Visible = False
            FrmRelatorios.DataGridView12.ReadOnly = True


            connection.Close()
            connection.Open()
            ' r_quant now holds the number of ranked players.
            command.CommandText = "Select count(id) As quant from rank"
            SQLReader = command.ExecuteReader
            If SQLReader.Read Then
                r_quant = SQLReader("quant")
            End If
            connection.Close()


            Try

            Catch ex As MySqlException
                MsgBox("Error: " & ex.ToString)

            Finally
                ' The Finally block always runs and passes column 1, JOGADOR, to FreezeBand1.
                FrmRelatorios.FreezeBand1(FrmRelatorios.DataGridView12.Columns(1))

            End Try
            connection.Close()

            dtTable = Nothing

        End If


    End Sub
    ''' <summary>
    ''' Fills the module prize fields for the tournament in id_torneio; Ranking calls it once each
    ''' time the tournament changes.
    ''' </summary>
    Sub Premiacao()
        ' The reset keeps one tournament's values from carrying into the next when the query
        ' returns no row.
        Total_valor = 0
        tr_taxa_dealer = 0
        tr_taxa = 0
        quant_jog = 0
        tr_garantidos = 0
        tr_per_acres_rank = 0

        Valor_Dealer = 0
        Valor_Taxa = 0
        Valor_Premiacao = 0
        tr_valor = 0
        'definição das variaveis de premiação e taxa
        'FORMULÁRIO DE CALCULO DOS VALORES DA PREMIAÇÃO
        Dim Command As MySqlCommand = connection2.CreateCommand()
        Dim SQLReader As MySqlDataReader = Nothing

        'variaveis de calculos
        connection2.Close()
        connection2.Open()
        ' Sums mo_valor over the tournament's movements and counts entries with mo_entrada = 1 in
        ' a subquery, joined to the tournament's fee settings.
        Command.CommandText = "SELECT sum(mo_valor) as Total_valor ,tr_taxa_dealer,tr_taxa,tr_garantidos,tr_per_acres_rank, (SELECT count(mo_entrada) from movimento Where mo_codmat=" & id_torneio & " and mo_entrada=1) as quant_jog from movimento,torneio Where mo_codmat=" & id_torneio & "  and tr_id=mo_codmat"
        SQLReader = Command.ExecuteReader()
        If SQLReader.Read Then
            Total_valor = SQLReader("Total_valor")
            tr_taxa_dealer = SQLReader("tr_taxa_dealer")
            tr_taxa = SQLReader("tr_taxa")
            quant_jog = SQLReader("quant_jog")
            tr_garantidos = SQLReader("tr_garantidos")
            tr_per_acres_rank = SQLReader("tr_per_acres_rank")
        End If

        ' For example, 20 players at a dealer fee of 5 gives 100. A 10 percent fee on a total of
        ' 2000 gives 200, and the prize becomes 2000 - 0 - 200 = 1800.
        Valor_Dealer = quant_jog * tr_taxa_dealer
        Valor_Taxa = (tr_taxa * Total_valor) / 100
        Valor_Premiacao = (Total_valor - tr_valor) - Valor_Taxa
        ' The guaranteed amount is a floor: with tr_garantidos 2500, a prize of 1800 becomes 2500.
        If Valor_Premiacao < tr_garantidos Then
            Valor_Premiacao = tr_garantidos
        End If
        connection2.Close()
    End Sub

End Module
