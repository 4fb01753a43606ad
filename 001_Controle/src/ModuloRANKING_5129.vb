' Builds a player ranking in a scratch MySQL table named rank and binds it to
' FrmRelatorios.DataGridView12. VerifcarTipoRanking reads rk_geral of the chosen ranking. A value
' of 0 sends it to Ranking, which makes one integer column per linked tournament and scores each
' entry. Any other value runs ProcesarRanking, which rewrites the per-tournament points in
' jogadores_ranking for each child ranking, and then RankingGeral, which makes one column per
' child ranking and sums those stored points. The builds share module fields such as id_ranking,
' r_quant, i and the head arrays, drop and recreate rank, and write its rows through their own
' connection inside a transaction while other readers stay open. Players are matched to rank rows
' by display name through an in-memory array whose index is the row id.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Module ModuloRANKING_5129
    ''' <summary>
    ''' Id of the selected ranking, taken from the last hyphen-separated part of Cbo_Id_ranking.Text
    ''' and concatenated into the SQL text. Each routine sets it to 0 and parses it again before
    ''' use, so no routine relies on the value another one left.
    ''' </summary>
    Dim id_ranking As Integer = 0
    Dim Players As Integer = 0
    ''' <summary>
    ''' String count from the first query of each build: the number of linked tournaments, or of
    ''' child rankings in RankingGeral. It later bounds the column lookup loops. At the end of
    ''' Ranking and RankingGeral it is overwritten with the number of rows in rank.
    ''' </summary>
    Dim r_quant As String = String.Empty
    ''' <summary>
    ''' Same count as r_quant. A value of 0 stops a build before rank is dropped. It is a String, so
    ''' the comparison with 0 converts it implicitly.
    ''' </summary>
    Dim Quant_torneio As String = String.Empty
    ''' <summary>
    ''' head_1 to head_4 are shared by all routines and cleared at the start of each build. Index 0
    ''' holds a label, and indexes from 1 hold one entry per linked tournament (or child ranking) in
    ''' query order. head_1 and head_2 at an index give the rank column for the tournament whose id
    ''' sits at the same index of the local nome_col.
    ''' </summary>
    Dim head_2(500) As String
    Dim head_3(500) As String
    Dim head_4(500) As String
    Dim head_1(500) As String
    Dim dataini As String = String.Empty
    Dim datafim As String = String.Empty
    ''' <summary>
    ''' fim is 0 and is not assigned anywhere in this module, so every While fim = 0 loop here ends
    ''' only through its GoTo or Exit While.
    ''' </summary>
    Dim fim As Integer = 0
    ''' <summary>
    ''' Current tournament id as a string, or a child ranking id in RankingGeral. It is matched
    ''' against nome_col to pick the rank column and concatenated into the per-tournament queries.
    ''' </summary>
    Dim id_torneio As String = String.Empty
    Dim total_final As Integer = 0
    ''' <summary>
    ''' mo_cx_id of the current entry. ProcesarRanking uses it, with the card number and CPF, to
    ''' find the entry's ft_qtdfichas row.
    ''' </summary>
    Dim i_caixa As String = String.Empty
    ''' <summary>
    ''' Module-wide index reused by every loop. It counts reads in the column loops and walks the
    ''' head arrays when CREATE TABLE is built. After the name search it holds the player's slot,
    ''' which is also that player's id in rank, so nothing between the search and the UPDATE may
    ''' reuse it.
    ''' </summary>
    Dim i As Integer = 0
    Dim Total_valor As Decimal = 0
    Dim tr_taxa_dealer As Decimal = 0
    Dim tr_taxa As Decimal = 0
    Dim quant_jog As Integer = 0
    Dim tr_garantidos As Decimal = 0
    Dim tr_per_acres_rank As Integer = 0
    Dim Valor_Dealer As Decimal = 0
    Dim Valor_Taxa As Decimal = 0
    Dim Valor_Premiacao As Decimal = 0
    Dim tr_valor As Decimal = 0
    ''' <summary>
    ''' Reads rk_geral of the selected ranking and chooses the build. 0 means the ranking is made of
    ''' tournaments, and Ranking builds rank from the entries. Any other value means it groups child
    ''' rankings: ProcesarRanking first recomputes jogadores_ranking for each child, and
    ''' RankingGeral then builds rank from those stored points. A ranking id with no row leaves
    ''' rk_geral at 0 and takes the Ranking route.
    ''' </summary>
    Public Sub VerifcarTipoRanking()
        ' A blank selection returns without touching the grid or the database.
        If Trim(FrmRelatorios.Cbo_Id_ranking.Text) = vbNullString Then
            Exit Sub
        End If

        Try
            ' The id is the text after the last hyphen of "name-id". With no hyphen, var(1)
            ' throws. A non-numeric id fails the Integer conversion. Both cases end the sub
            ' without a message.
            Dim var As String() = FrmRelatorios.Cbo_Id_ranking.Text.Split("-")
            id_ranking = var(Math.Max(var.Length - 1, 1))
        Catch erro As Exception
            Exit Sub
        End Try

        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim leitor As MySqlDataReader = Nothing
        ' Close before Open brings the shared connection to an open state whether or not a
        ' previous call left it open. A MySqlConnection can have only one open reader, and closing
        ' it also ends any reader still attached.
        connection.Close()
        connection.Open()
        cmd.CommandText = "select  * from ranking where rk_id=" & id_ranking & ""

        leitor = cmd.ExecuteReader
        Dim rk_geral As Integer = 0
        ' Only the first matching row is read, and its rk_geral is converted to Integer.
        If leitor.Read Then
            rk_geral = leitor("rk_geral")
        End If

        connection.Close()

        If rk_geral = 0 Then
            Ranking()
        Else
            ' The order matters: RankingGeral sums jogadores_ranking rows by child ranking, and
            ' ProcesarRanking is what rewrites those rows.
            ProcesarRanking()
            RankingGeral()
        End If
    End Sub
    ''' <summary>
    ''' Builds rank for a ranking made of tournaments: one integer column per linked tournament, one
    ''' row per player display name, and TOTAL as the player's sum over those columns. An entry
    ''' scores the fjpr_fmp factor matching its ft_valor plus rk_pts_pre, and each entry's points
    ''' are also stored in jogadores_ranking. The tournament and player combos, when they contain a
    ''' hyphen, narrow both the column list and the entries.
    ''' </summary>
    Private Sub Ranking()

        ' MysqlLocalConexao is tried once when ConectarLocal is False. If ConectarLocal is still
        ' False afterwards, nothing is built.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        If ConectarLocal = False Then
            Exit Sub
        End If
        id_ranking = 0
        Dim cmd As MySqlCommand = connection3.CreateCommand
        Dim cmd2 As MySqlCommand = connection3.CreateCommand
        Dim leitor2 As MySqlDataReader
        FrmRelatorios.DataGridView12.DataSource = Nothing

        ' A tournament selection without a hyphen carries no id, so its text is cleared and the
        ' tournament filter is skipped. With a hyphen the filter takes the last part, so "Main
        ' Event-12" filters on 12.
        Dim var_2 As String() = FrmRelatorios.Cbo_torneios.Text.Split("-")
        If var_2.Count = 1 Then
            FrmRelatorios.Cbo_torneios.Text = vbNullString
        End If

        ' The player filter uses the second hyphen part, trimmed, so "name - 123" filters on
        ' mo_cpf = 123. A selection without a hyphen is cleared instead, which turns the filter
        ' off.
        Dim var_1 As String() = FrmRelatorios.Cbo_jogadores.Text.Split("-")
        If var_1.Count = 1 Then
            FrmRelatorios.Cbo_jogadores.Text = vbNullString
        End If
        FrmRelatorios.fr_dataini.CustomFormat = "yyyy-MM-dd"
        FrmRelatorios.fr_datafim.CustomFormat = "yyyy-MM-dd"
        ' Rows, binding and columns are cleared so the headers can be rebuilt from the tournament
        ' list.
        FrmRelatorios.DataGridView12.Rows.Clear()
        FrmRelatorios.DataGridView12.DataSource = Nothing
        FrmRelatorios.DataGridView12.Columns.Clear()
        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()
        Dim cmd4 As MySqlCommand = connection.CreateCommand
        Dim leitor As MySqlDataReader = Nothing

        If Trim(FrmRelatorios.Cbo_Id_ranking.Text) = vbNullString Then
            Exit Sub
        End If

        ' Same id parsing as in VerifcarTipoRanking; on failure nothing is rebuilt.
        Try
            Dim var As String() = FrmRelatorios.Cbo_Id_ranking.Text.Split("-")
            id_ranking = var(Math.Max(var.Length - 1, 1))
        Catch erro As Exception
            Exit Sub
        End Try
        ' Parameters are added to cmd4 once and stay on it while its CommandText changes. That way
        ' both tournament queries and the entry query that append these WHERE fragments find them
        ' bound.
        Dim str_WHERE_torneio As String = Nothing
        If Trim(FrmRelatorios.Cbo_torneios.Text) <> vbNullString Then
            str_WHERE_torneio = " And trk_tr_id = @trk_tr_id"
            cmd4.Parameters.AddWithValue("@trk_tr_id", var_2(Math.Max(var_2.Length - 1, 1)))
        End If


        Dim str_WHERE_jogador As String = Nothing
        If FrmRelatorios.Cbo_jogadores.Text <> "" Then
            str_WHERE_jogador = " And mo_cpf = @mo_cpf"
            cmd4.Parameters.AddWithValue("@mo_cpf", Trim(var_1(1)))
        End If
        connection.Close()
        connection.Open()
        ' COUNT without GROUP BY yields one row. quant is therefore the number of torneio_ranking
        ' links for this ranking after the tournament filter, or 0 when there are none. This
        ' reader is opened only to read that value.
        cmd4.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome, count(tr_id) as quant From torneio, torneio_ranking Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & str_WHERE_torneio & " order by tr_data"
        leitor = cmd4.ExecuteReader
        If leitor.Read Then
            r_quant = leitor("quant")
            Quant_torneio = leitor("quant")
        End If
        connection.Close()
        connection.Open()
        ' One row per linked tournament, oldest first. This reader stays open on connection and
        ' feeds the column loop.
        cmd4.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,tr_garantidos,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome  From torneio, torneio_ranking Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & str_WHERE_torneio & " order by tr_data"
        leitor = cmd4.ExecuteReader
        ' With no tournaments, the wait form is closed, a message is shown and the routine returns
        ' before rank is dropped. The previous rank table and the already cleared grid are left as
        ' they are.
        If Quant_torneio = 0 Then
            Frm_espera.Close()
            MsgBox("Não existe torneios neste ranking ")

            Exit Sub
        End If
        Dim repetido As String = Nothing
        ' Nome_jogador maps a rank id to a player display name. Slots are filled from 0 without
        ' gaps, so the first empty slot is always the next id to insert, and the name search
        ' covers slots 0 to 1499. Entries are matched by display name, not CPF, so clients sharing
        ' a cl_nome share one row, whose CPF is the last one written.
        Dim Nome_jogador(1500) As String
        Dim cont As Integer = 1
        ' nome_col(k) is the tournament id of the k-th tournament column, the key used later to
        ' turn an entry's tournament into a rank column name.
        Dim nome_col(500) As String

        FrmRelatorios.DataGridView12.Enabled = True
        FrmRelatorios.DataGridView12.ReadOnly = True
        ' Three columns to start: Jogador, one for the first tournament and one that becomes
        ' TOTAL.
        FrmRelatorios.DataGridView12.ColumnCount = 3

        FrmRelatorios.DataGridView12.Columns(0).Name = "Jogador"
        FrmRelatorios.DataGridView12.Columns(0).Width = 250
        FrmRelatorios.DataGridView12.Columns(0).ReadOnly = True
        ' The head arrays are module fields shared with the other builds, so they are cleared
        ' here. head_1(0) and head_2(0) are labels and are skipped when columns are created.
        Array.Clear(head_1, 0, 500)
        Array.Clear(head_2, 0, 500)
        Array.Clear(head_3, 0, 500)
        Array.Clear(head_4, 0, 500)
        head_1(0) = "Torneio"
        head_2(0) = "Jogador"
        dataini = Nothing
        datafim = Nothing
        Dim nome_torneio As String = Nothing
        ' The inner Do counts up to 201 reads per pass, and the While then starts another pass.
        ' The loop really ends only at the GoTo, taken when the reader has no more rows.
        While fim = 0
            i = 0
            Do
                Try
                    If leitor.Read Then
                        ' Torneio ("id name dd-mm") names the grid column. Head_1 ("id dd-mm") and
                        ' tr_nome are right-trimmed because they become parts of a SQL column
                        ' name.
                        repetido = leitor("Torneio")
                        id_torneio = leitor("tr_id")
                        head_1(cont) = leitor("Head_1")
                        head_2(cont) = leitor("tr_nome")
                        head_1(cont) = RTrim(head_1(cont))
                        head_2(cont) = RTrim(head_2(cont))

                        head_3(cont) = leitor("Head_1")
                        head_4(cont) = leitor("tr_nome")
                        head_3(cont) = RTrim(head_3(cont))
                        head_4(cont) = RTrim(head_4(cont))

                        FrmRelatorios.DataGridView12.Columns(cont).Name = repetido
                        FrmRelatorios.DataGridView12.Columns(cont).Width = 250
                        FrmRelatorios.DataGridView12.Columns(cont).ReadOnly = True
                        nome_col(cont) = id_torneio
                        ' Rows arrive ordered by tr_data, so dataini keeps the first tournament's
                        ' date and datafim, overwritten on each row, ends with the last.
                        ' nome_torneio grows as "(12" then "(12,15" and is closed with ")" after
                        ' the loop.
                        If cont = 1 Then

                            dataini = leitor("Data")
                            nome_torneio = "(" & id_torneio
                        Else
                            nome_torneio = nome_torneio & "," & id_torneio
                        End If
                        datafim = leitor("Data")
                        cont = cont + 1
                    Else
                        GoTo sair_this
                    End If
                    FrmRelatorios.DataGridView12.Enabled = True
                    FrmRelatorios.DataGridView12.ReadOnly = True
                    ' TOTAL moves one column right on every row so it stays last. With two
                    ' tournaments: row 1 names column 1, cont becomes 2 and column 2 is TOTAL. Row
                    ' 2 renames column 2, cont becomes 3, ColumnCount becomes 4 and column 3 is
                    ' TOTAL. Columns(cont) at the top of the block therefore exists when it is
                    ' named.
                    FrmRelatorios.DataGridView12.ColumnCount = cont + 1 'se quiser uma segunda coluna basta + 1
                    FrmRelatorios.DataGridView12.Columns(cont).Name = "TOTAL"

                    FrmRelatorios.DataGridView12.Columns(cont).Width = 250

                    FrmRelatorios.DataGridView12.Columns(cont).ReadOnly = True

                Catch ex As MySqlException
                    Frm_espera.Close()
                    MsgBox("Error: " & ex.ToString)
                    Frm_espera.Show()
                    Frm_espera.Refresh()
                Finally

                End Try
                i = i + 1
            Loop Until i > 200
        End While
sair_this:
        nome_torneio = nome_torneio & ")"

        FrmRelatorios.DataGridView12.Refresh()
        connection.Close()
        connection.Open()
        Try
            ' Any error from DROP is ignored, so the first build, when rank does not exist yet,
            ' still reaches the CREATE.
            cmd4.CommandText = "drop table rank "
            leitor = cmd4.ExecuteReader
        Catch ex As Exception

        End Try
        connection.Close()
        connection.Open()
        ' CommandText starts empty and collects the column definitions; the full CREATE TABLE is
        ' then wrapped around them.
        cmd4.CommandText = Nothing


        ' Spaces and hyphens become underscores, and head_1 and head_2 are joined with one. Head_1
        ' "12 dd-mm" with tr_nome "Main Event" thus gives column `12_dd_mm_Main_Event`. The arrays
        ' are rewritten in place, and the lookup in the entry loop repeats the same replacements,
        ' which change nothing the second time, so both build the same name.
        For i = 1 To 499
            If head_1(i) <> vbNullString Then
                head_1(i) = head_1(i).Replace(" ", "_")
                head_1(i) = head_1(i).Replace("-", "_")
                head_2(i) = head_2(i).Replace(" ", "_")
                head_2(i) = head_2(i).Replace("-", "_")
                cmd4.CommandText += "`" & head_1(i) & "_" & head_2(i) & "` integer DEFAULT 0,"
            End If

        Next
        ' id is the Nome_jogador slot and is the key used by the UPDATEs, and JOGADOR holds the
        ' display name. Every tournament column defaults to 0, so a player who missed a tournament
        ' shows 0 there.
        cmd4.CommandText = "create table rank (id integer default 0,JOGADOR varchar(100) not null DEFAULT ' ', " & cmd4.CommandText & " TOTAL integer default 0,CPF varchar(100) not null DEFAULT ' ',  PRIMARY KEY (`Jogador`,`id`))"
        leitor = cmd4.ExecuteReader
        connection.Close()
        Dim rk_fac_man As Byte = 0
        Dim rk_pts_pre As Decimal = 0

        Dim array_col(9) As Decimal
        Dim quant_fac As Integer = 0
        'JA BUSCA OS FATORES
        connection.Close()
        connection.Open()
        ' Factor rows are counted by fjpr_tr_id equal to the ranking id, and the count sizes the
        ' Vet_ arrays below.
        cmd4.CommandText = "Select COUNT(fjpr_id) As quant_factores FROM factores_jp_ranking where fjpr_tr_id = " & id_ranking & ""
        leitor = cmd4.ExecuteReader
        If leitor.Read Then
            quant_fac = leitor("quant_factores")
        End If
        connection.Close()
        Dim Vet_jr_fj1(quant_fac) As Decimal
        Dim Vet_jr_pontosfj1(quant_fac) As Decimal
        Dim Vet_tr_data(quant_fac) As Decimal
        Dim Vet_jr_taxafj1(quant_fac) As Decimal
        Dim Vet_jr_garantidosfj1(quant_fac) As Decimal
        Dim Vet_fjpr_fmp(quant_fac) As Decimal
        Dim rk_geral As Integer = 0
        connection.Open()
        cmd4.CommandText = Nothing

        ' Reads the ranking's settings; rk_pts_pre is added to every entry's points in the loop
        ' below. A read error is swallowed, which leaves rk_pts_pre at 0.
        cmd4.CommandText = "Select * FROM ranking WHERE rk_id = " & id_ranking & ""

        leitor = cmd4.ExecuteReader
        Try
            If leitor.Read Then
                array_col(1) = leitor("rk_perc_col1")
                array_col(2) = leitor("rk_perc_col2")
                array_col(3) = leitor("rk_perc_col3")
                array_col(4) = leitor("rk_perc_col4")
                array_col(5) = leitor("rk_perc_col5")
                array_col(6) = leitor("rk_perc_col6")
                array_col(7) = leitor("rk_perc_col7")
                array_col(8) = leitor("rk_perc_col8")
                array_col(9) = leitor("rk_perc_col9")
                rk_fac_man = CDec(leitor("rk_fac_man"))
                rk_pts_pre = leitor("rk_pts_pre")
                rk_geral = leitor("rk_geral")
            End If
            connection.Close()
        Catch

        End Try
        connection.Close()
        connection.Open()
        cmd4.CommandText = Nothing


        ' One row per entry (movimento with mo_entrada = 1) in each linked tournament, ordered by
        ' tournament and then ft_valor. ft_valor comes from the fichas_torneio row with the same
        ' tournament and card, or is 9999 when there is none. Pontos is fjpr_fmp from the
        ' factores_jp_ranking row of this ranking whose fjpr_fmj1 equals ft_valor. The INNER JOINs
        ' drop entries with no client or no matching factor. cl_nome becomes "apelido-nome" when
        ' the client has an apelido.
        cmd4.CommandText = " Select  " &
                    "torneio.`tr_id` As trk_tr_id, " &
                    "IFNULL(fichas_torneio.`ft_valor`,9999) As ft_valor, " &
                    "if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome, " &
                    "torneio.`tr_garantidos` As tr_garantidos, " &
                    "movimento.`mo_cx_id` As mo_cx_id," &
                    "cliente.`cl_cpf` As cpf ," &
                    "movimento.`mo_cartao` as cartao," &
                    "fjpr_fmp as Pontos " &
                 " FROM `torneio_ranking` torneio_ranking INNER JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id` " &
                    "INNER JOIN `torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id` " &
                    "LEFT OUTER JOIN `movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat` " &
                    "LEFT OUTER JOIN `fichas_torneio` fichas_torneio On torneio.`tr_id` = fichas_torneio.`ft_torneio_id` " &
                        "And fichas_torneio.`ft_cartao` = movimento.`mo_cartao` " &
                    "INNER JOIN `cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf` " &
                    "INNER JOIN factores_jp_ranking ON ranking.`rk_id` = fjpr_tr_id and fjpr_fmj1 = ft_valor " &
                " WHERE trk_rk_id=" & id_ranking & " And   movimento.`mo_entrada` = 1" & str_WHERE_jogador & str_WHERE_torneio & " order by torneio.`tr_id`,ft_valor "
        Try

            ' A failing entry query closes the wait form and returns before the transaction is
            ' opened. rank already exists at that point, with its columns but no rows.
            leitor = cmd4.ExecuteReader
        Catch ex As Exception
            Frm_espera.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try


        Dim quant_jogadores As Integer = Nothing
        Dim rk_jog_qpontos As Integer = Nothing
        Dim vft_valor As Integer = Nothing
        ' jogadorTorneio(slot) is the running TOTAL of the player in that slot, so each UPDATE
        ' writes the new total without reading rank back.
        Dim jogadorTorneio(1500) As Integer

        total_final = 0
        repetido = Nothing
        id_torneio = Nothing
        Dim quant_jog_anterior As Integer = Nothing
        ' Tournament id of the previous row. Starting at 0 makes the first row count as a new
        ' tournament.
        Dim Teste_repitido As Integer = Nothing
        Dim L_String As String = Nothing
        Dim jog_rk As Integer = 0
        Dim cn_jogador As Integer = 0
        ' Create new Connection object.
        Dim con As New MySqlConnection("User=" & UsuarioINI & ";Password=" & SenhaINI & ";Database=" & sCaminho & ";DataSource=" & sNomeServ & ";Port=3306;")
        ' Create SqlTransaction object.

        Dim transacao As MySqlTransaction = Nothing
        ' Open the Connection
        con.Open()
        ' rank rows go through con, a connection of its own, inside this transaction, while the
        ' entry reader keeps connection busy. The commit after the loop makes them visible
        ' together, and a MySqlException rolls them all back.
        transacao = con.BeginTransaction()
        Dim Quant_jogadores_sem_coluna = 0
        Try
            Dim ft_valor_semco As Integer = 0
            ' Each pass handles one entry; the loop ends at Exit While when the reader is
            ' exhausted.
            While fim = 0
                If leitor.Read Then
                    'Conjuto de jogador repetido e acaba de mudar de torneio
                    id_torneio = leitor("trk_tr_id")

                    repetido = leitor("cl_nome")

                    vft_valor = leitor("ft_valor")

                    i_caixa = leitor("mo_cx_id")
                    Dim cpf_jogador As String = leitor("cpf")
                    Dim cartao As String = leitor("cartao")

                    ' Pontos goes through CStr and is then converted into the Integer
                    ' rk_jog_qpontos, so a fractional factor is rounded here.
                    rk_jog_qpontos = CStr(leitor("Pontos"))

                    ' Because rows are ordered by tournament, this runs once per tournament. It
                    ' counts entries with mo_entrada = 1 and mo_ma_status = 'T', and
                    ' fichas_torneio rows with ft_valor > 0. With 20 entries and 17 such rows, the
                    ' message reports 3 players without placement. It uses connection3 because
                    ' connection still holds the entry reader.
                    If Teste_repitido <> id_torneio Then ' se testereptido<>idtorneio é porque o jogador vai mudar de torneio procura os outros dados do torneio e PROCURA a quantidades 
                        jog_rk = jog_rk + 1
                        ft_valor_semco = 0
                        connection3.Close()
                        connection3.Open()
                        cmd2.CommandText = "Select count(mo_entrada) As quant_jog from movimento where mo_codmat = " & id_torneio &
                            " And mo_entrada = 1 And mo_ma_status = 'T'"
                        leitor2 = cmd2.ExecuteReader
                        If leitor2.Read Then
                            quant_jogadores = leitor2("quant_jog")
                        End If
                        connection3.Close()
                        connection3.Open()
                        ' A tournament with no counted entries takes the previous tournament's
                        ' count.
                        If quant_jogadores > 0 Then
                            quant_jog_anterior = quant_jogadores
                        Else
                            quant_jogadores = quant_jog_anterior
                        End If
                        connection3.Close()
                        connection3.Open()
                        cmd2.CommandText = "Select count(ft_valor) As qtd_jog_com_col from fichas_torneio where ft_torneio_id = " & id_torneio & " And ft_valor > 0"
                        Try
                            leitor2 = cmd2.ExecuteReader

                        Catch exp As Exception
                            MsgBox(exp.Message)
                            Exit Sub
                        End Try

                        Quant_jogadores_sem_coluna = 0
                        If leitor2.Read Then
                            Quant_jogadores_sem_coluna = leitor2("qtd_jog_com_col")
                        End If
                        If Quant_jogadores_sem_coluna < quant_jogadores Then
                            Quant_jogadores_sem_coluna = quant_jogadores - Quant_jogadores_sem_coluna
                            MsgBox("O torneio de : Nº " & id_torneio & " possui " & Quant_jogadores_sem_coluna & " jogador(es) sem colocação(ões).")
                        End If

                    End If
                    If vft_valor > 0 And vft_valor < 10 Then
                        ft_valor_semco = ft_valor_semco + vft_valor
                    End If
                    Teste_repitido = id_torneio 'almasenvaa id_torneio  do teste repitido
                    i = 0
                    ' rk_pts_pre is added to every entry. The Decimal sum is stored in an Integer
                    ' and so rounded, with halves going to the even number: 10 + 2.5 gives 12.
                    rk_jog_qpontos = rk_jog_qpontos + rk_pts_pre 'somo os pontos preemiação ao pontos do jogador
                    ' Delete then insert leaves one jogadores_ranking row per ranking, tournament
                    ' and CPF from this pass. Rerunning the report replaces stored points, and a
                    ' CPF with two entries in one tournament keeps the later one. These run on
                    ' connection4, not in the transaction on con, so a rollback below does not
                    ' undo them.
                    Dim cmd1 As MySqlCommand = connection4.CreateCommand
                    cmd1.Parameters.AddWithValue("@cpf", cpf_jogador)
                    connection4.Close()
                    connection4.Open()

                    cmd1.CommandText = "DELETE FROM jogadores_ranking where jr_rk_id=" & id_ranking & " and jr_tr_id=" & id_torneio & " and jr_cl_cpf=@cpf "
                    Try
                        cmd1.ExecuteNonQuery()
                    Catch ex1 As Exception
                        MsgBox(ex1.Message)
                        connection4.Close()
                        Exit Sub
                    End Try
                    connection4.Close()
                    connection4.Open()
                    cmd1.CommandText = "INSERT INTO jogadores_ranking (jr_rk_id,jr_tr_id,jr_cl_cpf,jr_pontos) VALUES (" & id_ranking & "," & id_torneio & ",@cpf," & rk_jog_qpontos & " ) "
                    Try
                        cmd1.ExecuteNonQuery()
                    Catch ex1 As Exception
                        MsgBox(ex1.Message)
                        connection4.Close()
                        Exit Sub
                    End Try
                    connection4.Close()
                    i = 0
                    i = 0
                    ' Scans from slot 0 and stops at the first slot holding this name or the first
                    ' empty slot. i therefore ends as the player's slot or the next free one: with
                    ' "A" and "B" stored, "B" gives 1 and "C" gives 2. A VB String compared with
                    ' Nothing also matches an empty string.
                    Do Until i > 1499
                        If repetido = Nome_jogador(i) Then
                            GoTo rep01
                        End If
                        If Nome_jogador(i) = Nothing Then
                            GoTo rep01
                        End If

                        i = i + 1
                    Loop
rep01:

                    Dim j0 As Integer = 0
                    Dim complemento As String = Nothing

                    ' Finds the column for this entry's tournament by matching nome_col with
                    ' id_torneio and rebuilds its name as the CREATE TABLE did. r_quant, the
                    ' tournament count, is the last index searched.
                    For j0 = 0 To CInt(r_quant)
                        If nome_col(j0) = id_torneio Then
                            If head_1(j0) <> vbNullString Then
                                head_1(j0) = head_1(j0).Replace(" ", "_")
                                head_1(j0) = head_1(j0).Replace("-", "_")
                                head_2(j0) = head_2(j0).Replace(" ", "_")
                                head_2(j0) = head_2(j0).Replace("-", "_")
                                complemento = complemento & head_1(j0) & "_" & head_2(j0)
                            End If
                            Exit For
                        End If
                    Next
                    ' An ft_valor of 0 scores 0 in rank. jogadores_ranking already holds the value
                    ' computed before this step.
                    If vft_valor = 0 Then
                        rk_jog_qpontos = 0
                    End If
                    ' A name already in a slot adds to its running total and updates that row's
                    ' tournament column and Total. A new name is inserted at id cn_jogador with
                    ' Total equal to these points. For example, 10 points in the first tournament
                    ' inserts id 0 with Total 10, and 7 in the next updates id 0 to Total 17. The
                    ' repetido <> "" test keeps an empty name from matching an empty slot, so such
                    ' entries are inserted as new rows.
                    If repetido = Nome_jogador(i) And repetido <> "" Then

                        jogadorTorneio(i) = jogadorTorneio(i) + rk_jog_qpontos
                        L_String = "UPDATE rank SET `" & complemento & "`=" & rk_jog_qpontos & ",Total=" & jogadorTorneio(i) & ",CPF=@cpf WHERE id= " & i
                    Else 'NOME_JOGADOR(I) ASSUME A VALOR DE NÇAO TEM ESTE JOGADOR E COMECAR AUM NOVO
                        L_String = "insert into rank (id,jogador,`" & complemento & "`,Total,CPF) values (" & cn_jogador & ",@jogador," & rk_jog_qpontos & "," & rk_jog_qpontos & ",@cpf)"
                        jogadorTorneio(cn_jogador) = rk_jog_qpontos
                        Nome_jogador(cn_jogador) = repetido
                        cn_jogador = cn_jogador + 1
                    End If
                    ' Both parameters are bound on every statement; the UPDATE uses only @cpf, the
                    ' INSERT both.
                    Dim cmd_gravar As New MySqlCommand(L_String, con, transacao)
                    cmd_gravar.Parameters.AddWithValue("@jogador", repetido)
                    cmd_gravar.Parameters.AddWithValue("@cpf", cpf_jogador)
                    cmd_gravar.ExecuteNonQuery()

                Else
                    Exit While
                End If

            End While
            transacao.Commit()
        Catch ex As MySqlException
            Frm_espera.Close()
            MsgBox(ex.Message)
            ' Rolls back all rank writes of this build and returns; Finally closes con in every
            ' case.
            transacao.Rollback()
            Exit Sub
        Finally
            con.Close()
        End Try
        con.Close()
        connection.Close()
        Dim cmd_jog As MySqlCommand = connection.CreateCommand
        Dim jog_string As String = Nothing
        Dim dt As New DataTable()
        connection.Close()
        connection.Open()

        ' Ordered by TOTAL descending, then by name, which is the order the grid shows.
        jog_string = "SELECT *" &
                      " FROM rank" &
                       " order by total desc, jogador"

        cmd_jog.CommandType = CommandType.Text
        cmd_jog.CommandText = jog_string
        dt.Load(cmd_jog.ExecuteReader())
        FrmRelatorios.DataGridView12.Columns.Clear()
        FrmRelatorios.DataGridView12.Rows.Clear()
        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()
        FrmRelatorios.DataGridView12.DataSource = dt
        ' Column 0 is the slot id and is hidden, leaving JOGADOR first.
        FrmRelatorios.DataGridView12.Columns(0).Visible = False
        FrmRelatorios.DataGridView12.ReadOnly = True

        connection.Close()
        connection.Open()
        ' r_quant now holds the number of players in rank.
        cmd4.CommandText = "Select count(id) As quant from rank"
        leitor = cmd4.ExecuteReader
        If leitor.Read Then
            r_quant = leitor("quant")
        End If
        connection.Close()
        Try
        Catch ex As MySqlException
            MsgBox("Error: " & ex.ToString)

        Finally
            ' The Finally always runs, so column 1 (JOGADOR) is passed to
            ' FrmRelatorios.FreezeBand1 after the grid is bound.
            FrmRelatorios.FreezeBand1(FrmRelatorios.DataGridView12.Columns(1))
        End Try
        connection.Close()
        dt = Nothing
    End Sub
    ''' <summary>
    ''' Builds rank for a ranking that groups other rankings: one integer column per child ranking
    ''' linked through ranking_ranking, and one row per player. Each cell is the player's summed
    ''' jr_pontos in that child from jogadores_ranking, and TOTAL is the sum over children. It reads
    ''' only stored points, so it depends on ProcesarRanking having run first. Only the player
    ''' filter applies; the tournament combo is just cleared when it has no hyphen.
    ''' </summary>
    Private Sub RankingGeral()
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        If ConectarLocal = False Then
            Exit Sub
        End If
        id_ranking = 0
        Dim cmd As MySqlCommand = connection3.CreateCommand
        Dim cmd2 As MySqlCommand = connection3.CreateCommand
        Dim leitor2 As MySqlDataReader = Nothing
        FrmRelatorios.DataGridView12.DataSource = Nothing

        Dim var_2 As String() = FrmRelatorios.Cbo_torneios.Text.Split("-")
        If var_2.Count = 1 Then
            FrmRelatorios.Cbo_torneios.Text = vbNullString
        End If

        Dim var_1 As String() = FrmRelatorios.Cbo_jogadores.Text.Split("-")
        If var_1.Count = 1 Then
            FrmRelatorios.Cbo_jogadores.Text = vbNullString
        End If
        FrmRelatorios.fr_dataini.CustomFormat = "yyyy-MM-dd"
        FrmRelatorios.fr_datafim.CustomFormat = "yyyy-MM-dd"
        FrmRelatorios.DataGridView12.Rows.Clear()
        FrmRelatorios.DataGridView12.DataSource = Nothing
        FrmRelatorios.DataGridView12.Columns.Clear()
        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()
        Dim cmd4 As MySqlCommand = connection.CreateCommand
        Dim leitor As MySqlDataReader = Nothing

        If Trim(FrmRelatorios.Cbo_Id_ranking.Text) = vbNullString Then
            Exit Sub
        End If

        Try
            Dim var As String() = FrmRelatorios.Cbo_Id_ranking.Text.Split("-")
            id_ranking = var(Math.Max(var.Length - 1, 1))
        Catch erro As Exception
            Exit Sub
        End Try
        Dim str_WHERE_jogador As String = Nothing
        ' The player filter here is on jr_cl_cpf. It is bound once to cmd4 and kept for the points
        ' query that appends str_WHERE_jogador.
        If FrmRelatorios.Cbo_jogadores.Text <> "" Then
            str_WHERE_jogador = " And jr_cl_cpf = @jr_cl_cpf"
            cmd4.Parameters.AddWithValue("@jr_cl_cpf", Trim(var_1(1)))
        End If
        connection.Close()
        connection.Open()
        ' Number of child rankings linked with trk_rk_id equal to the selected ranking; it drives
        ' the column count and the bounds below.
        cmd4.CommandText = "SELECT count(ranking.rk_id) as quant FROM ranking_ranking LEFT JOIN ranking ON ranking.rk_id=ranking_ranking.rk_id WHERE trk_rk_id=" & id_ranking & ";"
        leitor = cmd4.ExecuteReader
        If leitor.Read Then
            r_quant = leitor("quant")
            Quant_torneio = leitor("quant")
        End If
        connection.Close()
        connection.Open()
        ' One row per child ranking with its name and id. The name serves as the grid header and,
        ' with underscores, as the rank column name.
        cmd4.CommandText = "SELECT ranking.rk_nome as Ranking, ranking.rk_id as IDRanking, CONCAT(ranking.rk_nome) as Head_1 FROM ranking_ranking LEFT JOIN ranking ON ranking.rk_id=ranking_ranking.rk_id WHERE trk_rk_id=" & id_ranking & ";"
        leitor = cmd4.ExecuteReader
        ' With no linked child rankings, the wait form is closed and the routine returns before
        ' rank is dropped.
        If Quant_torneio = 0 Then
            Frm_espera.Close()
            MsgBox("Não existe ranking neste ranking ")
            Exit Sub
        End If
        Dim repetido As String = Nothing
        Dim Nome_jogador(1500) As String
        Dim cont As Integer = 1
        Dim nome_col(500) As String

        FrmRelatorios.DataGridView12.Enabled = True
        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.ColumnCount = 3

        FrmRelatorios.DataGridView12.Columns(0).Name = "Jogador"
        FrmRelatorios.DataGridView12.Columns(0).Width = 250
        FrmRelatorios.DataGridView12.Columns(0).ReadOnly = True
        Array.Clear(head_1, 0, 500)
        Array.Clear(head_2, 0, 500)
        Array.Clear(head_3, 0, 500)
        Array.Clear(head_4, 0, 500)
        head_1(0) = "Ranking"
        head_2(0) = "Jogador"
        dataini = Nothing
        datafim = Nothing
        Dim nome_torneio As String = Nothing
        ' Same column loop as in Ranking, but keyed by child ranking: nome_col(k) gets the child
        ' id and head_1(k) its name, and no dates are kept.
        While fim = 0
            i = 0
            Do
                Try
                    If leitor.Read Then
                        repetido = leitor("Ranking")
                        id_torneio = leitor("IDRanking")
                        head_1(cont) = leitor("Head_1")
                        head_2(cont) = leitor("Ranking")
                        head_1(cont) = RTrim(head_1(cont))
                        head_2(cont) = RTrim(head_2(cont))

                        head_3(cont) = leitor("Head_1")
                        head_4(cont) = leitor("Ranking")
                        head_3(cont) = RTrim(head_3(cont))
                        head_4(cont) = RTrim(head_4(cont))

                        FrmRelatorios.DataGridView12.Columns(cont).Name = repetido
                        FrmRelatorios.DataGridView12.Columns(cont).Width = 250
                        FrmRelatorios.DataGridView12.Columns(cont).ReadOnly = True
                        nome_col(cont) = id_torneio
                        If cont = 1 Then

                            nome_torneio = "(" & id_torneio
                        Else
                            nome_torneio = nome_torneio & "," & id_torneio
                        End If
                        cont = cont + 1
                    Else
                        GoTo sai_this_Louvado
                    End If
                    FrmRelatorios.DataGridView12.Enabled = True
                    FrmRelatorios.DataGridView12.ReadOnly = True
                    FrmRelatorios.DataGridView12.ColumnCount = cont + 1 'se quiser uma segunda coluna basta + 1
                    FrmRelatorios.DataGridView12.Columns(cont).Name = "TOTAL"

                    FrmRelatorios.DataGridView12.Columns(cont).Width = 250

                    FrmRelatorios.DataGridView12.Columns(cont).ReadOnly = True

                Catch ex As MySqlException
                    Frm_espera.Close()
                    MsgBox("Error: " & ex.ToString)
                    Frm_espera.Show()
                    Frm_espera.Refresh()
                Finally

                End Try
                i = i + 1
            Loop Until i > 200
        End While
sai_this_Louvado:
        nome_torneio = nome_torneio & ")"

        FrmRelatorios.DataGridView12.Refresh()
        connection.Close()
        connection.Open()
        Try
            cmd4.CommandText = "drop table rank "
            leitor = cmd4.ExecuteReader
        Catch ex As Exception

        End Try
        connection.Close()
        connection.Open()
        cmd4.CommandText = Nothing
        ' The child count bounds the column list. Each column is named by head_1 alone, with
        ' spaces and hyphens turned into underscores, so a child named "Etapa Norte" gives column
        ' `Etapa_Norte`.
        Dim limite_c As Integer = r_quant

        For i = 1 To limite_c
            If head_1(i) <> vbNullString Then
                head_1(i) = head_1(i).Replace(" ", "_")
                head_1(i) = head_1(i).Replace("-", "_")
                head_2(i) = head_2(i).Replace(" ", "_")
                head_2(i) = head_2(i).Replace("-", "_")
                cmd4.CommandText += "`" & head_1(i) & "` integer DEFAULT 0,"
            End If

        Next

        cmd4.CommandText = "create table rank (id integer default 0,JOGADOR varchar(100) not null DEFAULT ' ', " & cmd4.CommandText & " TOTAL integer default 0,CPF varchar(100) not null DEFAULT ' ',  PRIMARY KEY (`Jogador`,`id`))"
        leitor = cmd4.ExecuteReader
        connection.Close()
        connection.Open()
        cmd4.CommandText = Nothing
        ' Each result row is one player in one child ranking, grouped by jr_rk_id and CPF and
        ' limited to rows with jr_pontos > 0, with points SUM(jr_pontos). When the selected
        ' ranking is 4, 6 or 8, rows of child ranking 3, 5 or 7 respectively take ft_qtdfichas
        ' from the joined fichas_torneio row instead. Ordering by jr_rk_id keeps each child's rows
        ' together for the change test in the loop.
        If id_ranking = 4 Then
            cmd4.CommandText = "SELECT jr_rk_id,jr_cl_cpf, IF((cl_apelido <> ''), CONCAT (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome,IF(jr_rk_id=3,(ft_qtdfichas),SUM(jr_pontos)) AS jr_pontos FROM ranking_ranking LEFT JOIN jogadores_ranking ON jr_rk_id=rk_id LEFT JOIN cliente ON cl_cpf=jr_cl_cpf LEFT JOIN fichas_torneio ON ft_cpf=jr_cl_cpf AND ft_torneio_id=jr_tr_id WHERE trk_rk_id=" & id_ranking & " " & str_WHERE_jogador & " AND  jr_pontos >0 GROUP BY jr_rk_id,cl_cpf ORDER BY jr_rk_id,jr_pontos desc"
        ElseIf id_ranking = 6 Then
            cmd4.CommandText = "SELECT jr_rk_id,jr_cl_cpf, IF((cl_apelido <> ''), CONCAT (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome,IF(jr_rk_id=5,(ft_qtdfichas),SUM(jr_pontos)) AS jr_pontos FROM ranking_ranking LEFT JOIN jogadores_ranking ON jr_rk_id=rk_id LEFT JOIN cliente ON cl_cpf=jr_cl_cpf LEFT JOIN fichas_torneio ON ft_cpf=jr_cl_cpf AND ft_torneio_id=jr_tr_id WHERE trk_rk_id=" & id_ranking & " " & str_WHERE_jogador & " AND  jr_pontos >0 GROUP BY jr_rk_id,cl_cpf ORDER BY jr_rk_id,jr_pontos desc"
        ElseIf id_ranking = 8 Then
            cmd4.CommandText = "SELECT jr_rk_id,jr_cl_cpf, IF((cl_apelido <> ''), CONCAT (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome,IF(jr_rk_id=7,(ft_qtdfichas),SUM(jr_pontos)) AS jr_pontos FROM ranking_ranking LEFT JOIN jogadores_ranking ON jr_rk_id=rk_id LEFT JOIN cliente ON cl_cpf=jr_cl_cpf LEFT JOIN fichas_torneio ON ft_cpf=jr_cl_cpf AND ft_torneio_id=jr_tr_id WHERE trk_rk_id=" & id_ranking & " " & str_WHERE_jogador & " AND  jr_pontos >0 GROUP BY jr_rk_id,cl_cpf ORDER BY jr_rk_id,jr_pontos desc"
        Else
            cmd4.CommandText = "SELECT jr_rk_id,jr_cl_cpf, IF((cl_apelido <> ''), CONCAT (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome,SUM(jr_pontos) AS jr_pontos FROM ranking_ranking LEFT JOIN jogadores_ranking ON jr_rk_id=rk_id LEFT JOIN cliente ON cl_cpf=jr_cl_cpf LEFT JOIN fichas_torneio ON ft_cpf=jr_cl_cpf AND ft_torneio_id=jr_tr_id WHERE trk_rk_id=" & id_ranking & " " & str_WHERE_jogador & " AND  jr_pontos >0 GROUP BY jr_rk_id,cl_cpf ORDER BY jr_rk_id,jr_pontos desc"
        End If


        Try

            leitor = cmd4.ExecuteReader
        Catch ex As Exception
            Frm_espera.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try


        Dim quant_jogadores As Integer = Nothing
        Dim rk_jog_qpontos As Integer = Nothing
        Dim vft_valor As Integer = Nothing
        Dim jogadorTorneio(1500) As Integer

        total_final = 0
        repetido = Nothing
        id_torneio = Nothing
        Dim quant_jog_anterior As Integer = Nothing
        Dim Teste_repitido As Integer = Nothing
        Dim L_String As String = Nothing
        Dim jog_rk As Integer = 0
        Dim cn_jogador As Integer = 0
        ' Create new Connection object.
        Dim con As New MySqlConnection("User=" & UsuarioINI & ";Password=" & SenhaINI & ";Database=" & sCaminho & ";DataSource=" & sNomeServ & ";Port=3306;")
        ' Create SqlTransaction object.

        Dim transacao As MySqlTransaction = Nothing
        ' Open the Connection
        con.Open()
        transacao = con.BeginTransaction()
        Dim Quant_jogadores_sem_coluna = 0
        Try
            Dim ft_valor_semco As Integer = 0
            While fim = 0
                If leitor.Read Then
                    'Conjuto de jogador repetido e acaba de mudar de torneio
                    Try
                        ' A DBNull jr_rk_id cannot be converted to the String id_torneio. The
                        ' exception ends the loop, and the rows written so far are still
                        ' committed.
                        id_torneio = leitor("jr_rk_id")
                    Catch ex2 As Exception
                        Exit While
                    End Try

                    repetido = leitor("cl_nome")
                    rk_jog_qpontos = 0
                    ' NULL points count as 0.
                    If Not IsDBNull(leitor("jr_pontos")) Then
                        rk_jog_qpontos = leitor("jr_pontos")
                    End If

                    Dim cpf_jogador As String = leitor("jr_cl_cpf")

                    ' Here a change of child ranking is only counted; no per-tournament checks run
                    ' in this build.
                    If Teste_repitido <> id_torneio Then ' se testereptido<>idtorneio é porque o jogador vai mudar de torneio procura os outros dados do torneio e PROCURA a quantidades 
                        jog_rk = jog_rk + 1


                    End If
                    If vft_valor > 0 And vft_valor < 10 Then
                        ft_valor_semco = ft_valor_semco + vft_valor
                    End If
                    Teste_repitido = id_torneio 'almasenvaa id_torneio  do teste repitido
                    i = 0
                    i = 0
                    ' Same slot search as in Ranking: i ends as the player's slot or the next free
                    ' one.
                    Do Until i > 1499
                        If repetido = Nome_jogador(i) Then
                            GoTo rep01
                        End If
                        If Nome_jogador(i) = Nothing Then
                            GoTo rep01
                        End If
                        i = i + 1
                    Loop
rep01:


                    Dim j0 As Integer = 0
                    Dim complemento As String = Nothing

                    ' Finds the child ranking's column by its id. The name is head_1 alone,
                    ' matching this routine's CREATE TABLE.
                    For j0 = 0 To r_quant
                        If nome_col(j0) = id_torneio Then
                            If head_1(j0) <> vbNullString Then
                                head_1(j0) = head_1(j0).Replace(" ", "_")
                                head_1(j0) = head_1(j0).Replace("-", "_")
                                head_2(j0) = head_2(j0).Replace(" ", "_")
                                head_2(j0) = head_2(j0).Replace("-", "_")
                                complemento = complemento & head_1(j0)
                            End If
                            Exit For
                        End If
                    Next

                    ' Same insert-or-update as in Ranking, with one cell per child ranking: 30
                    ' points in one child and 12 in another give a Total of 42. Nothing is written
                    ' to jogadores_ranking here.
                    If repetido = Nome_jogador(i) And repetido <> "" Then

                        jogadorTorneio(i) = jogadorTorneio(i) + rk_jog_qpontos
                        L_String = "UPDATE rank SET `" & complemento & "`=" & rk_jog_qpontos & ",Total=" & jogadorTorneio(i) & ",CPF=@cpf WHERE id= " & i

                    Else 'NOME_JOGADOR(I) ASSUME A VALOR DE NÇAO TEM ESTE JOGADOR E COMECAR AUM NOVO
                        L_String = "insert into rank (id,jogador,`" & complemento & "`,Total,CPF) values (" & cn_jogador & ",@jogador," & rk_jog_qpontos & "," & rk_jog_qpontos & ",@cpf)"
                        jogadorTorneio(cn_jogador) = rk_jog_qpontos
                        Nome_jogador(cn_jogador) = repetido
                        cn_jogador = cn_jogador + 1
                    End If
                    Dim cmd_gravar As New MySqlCommand(L_String, con, transacao)
                    cmd_gravar.Parameters.AddWithValue("@jogador", repetido)
                    cmd_gravar.Parameters.AddWithValue("@cpf", cpf_jogador)
                    cmd_gravar.ExecuteNonQuery()

                Else
                    Exit While
                End If

            End While
            transacao.Commit()
        Catch ex As MySqlException
            Frm_espera.Close()
            MsgBox(ex.Message)
            transacao.Rollback()
            Exit Sub
        Finally
            con.Close()
        End Try
        con.Close()
        connection.Close()
        Dim cmd_jog As MySqlCommand = connection.CreateCommand
        Dim jog_string As String = Nothing
        Dim dt As New DataTable()
        connection.Close()
        connection.Open()

        jog_string = "SELECT *" &
                      " FROM rank" &
                       " order by total desc, jogador"

        cmd_jog.CommandType = CommandType.Text
        cmd_jog.CommandText = jog_string
        dt.Load(cmd_jog.ExecuteReader())
        FrmRelatorios.DataGridView12.Columns.Clear()
        FrmRelatorios.DataGridView12.Rows.Clear()
        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()
        FrmRelatorios.DataGridView12.DataSource = dt
        FrmRelatorios.DataGridView12.Columns(0).Visible = False
        FrmRelatorios.DataGridView12.ReadOnly = True

        connection.Close()
        connection.Open()
        cmd4.CommandText = "Select count(id) As quant from rank"
        leitor = cmd4.ExecuteReader
        If leitor.Read Then
            r_quant = leitor("quant")
        End If
        connection.Close()
        Try
        Catch ex As MySqlException
            MsgBox("Error: " & ex.ToString)

        Finally
            FrmRelatorios.FreezeBand1(FrmRelatorios.DataGridView12.Columns(1))
        End Try
        connection.Close()
        dt = Nothing
        ' Grid headers come from rank's column names, and underscores are shown as spaces, so
        ' `Etapa_Norte` reads "Etapa Norte" while the table column keeps its underscores. Errors
        ' on a single column are ignored.
        For i1 As Integer = 0 To FrmRelatorios.DataGridView12.ColumnCount - 1
            Try
                FrmRelatorios.DataGridView12.Columns(i1).HeaderText =
              Replace(FrmRelatorios.DataGridView12.Columns(i1).HeaderText, "_", " ")
            Catch ex As Exception
            End Try
        Next i1

    End Sub
    ''' <summary>
    ''' Recomputes jogadores_ranking for each child of the selected ranking whose own rk_geral is 0,
    ''' one child per pass. Each pass rebuilds rank from the child's tournaments, reads the child's
    ''' column percentages and rk_pts_pre, scores every entry and replaces its jogadores_ranking
    ''' row. rank is dropped and recreated per child, so only jogadores_ranking carries results
    ''' between passes. The table keeps the last child's data until RankingGeral rebuilds it. No
    ''' filters apply and the grid is not touched.
    ''' </summary>
    Private Sub ProcesarRanking()
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        If ConectarLocal = False Then
            Exit Sub
        End If
        id_ranking = 0
        Try
            Dim var As String() = FrmRelatorios.Cbo_Id_ranking.Text.Split("-")
            id_ranking = var(Math.Max(var.Length - 1, 1))
        Catch erro As Exception
            Exit Sub
        End Try
        ' The child list is read on connection5, and that reader stays open for the whole outer
        ' loop. Every query inside therefore uses connection, connection3, connection4 or con.
        Dim cmd_traz_rk As MySqlCommand = connection5.CreateCommand
        Dim leitor As MySqlDataReader
        connection5.Close()
        connection5.Open()
        ' Children are the ranking_ranking rows with trk_rk_id equal to the selected id whose
        ' ranking row has rk_geral = 0.
        cmd_traz_rk.CommandText = "select ranking_ranking.trk_rk_id as trk_rk_id , ranking_ranking.rk_id as rk_id " &
                             " from ranking_ranking,ranking" &
                             " WHERE trk_rk_id=" & id_ranking & " and ranking.rk_id=ranking_ranking.rk_id" &
                             " And rk_geral=0 "


        Try
            leitor = cmd_traz_rk.ExecuteReader
        Catch ex As Exception
            Frm_espera.Close()
            MsgBox("Não existe torneios neste ranking ")
            Exit Sub
        End Try
        While leitor.Read
            Dim id_ranking_primeiro As Integer = 0
            ' A NULL rk_id leaves id_ranking_primeiro at 0.
            If Not IsDBNull(leitor("rk_id")) Then
                id_ranking_primeiro = leitor("rk_id")
            End If
            Dim cmd2 As MySqlCommand = connection3.CreateCommand
            Dim leitor2 As MySqlDataReader
            Dim cmd As MySqlCommand = connection.CreateCommand
            Dim leitor1 As MySqlDataReader = Nothing
            ' Both filter fragments stay Nothing, so the queries below cover every tournament and
            ' entry of the child.
            Dim str_WHERE_torneio As String = Nothing
            Dim str_WHERE_jogador As String = Nothing

            connection.Close()
            connection.Open()
            ' Same tournament count as in Ranking, for the current child.
            cmd.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome, count(tr_id) as quant From torneio, torneio_ranking Where trk_rk_id = " & id_ranking_primeiro & " And trk_tr_id=tr_id " & str_WHERE_torneio & " order by tr_data"
            leitor1 = cmd.ExecuteReader
            If leitor1.Read Then
                r_quant = leitor1("quant")
                Quant_torneio = leitor1("quant")
            End If
            connection.Close()
            connection.Open()
            cmd.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,tr_garantidos,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome  From torneio, torneio_ranking Where trk_rk_id = " & id_ranking_primeiro & " And trk_tr_id=tr_id " & str_WHERE_torneio & " order by tr_data"
            leitor1 = cmd.ExecuteReader
            ' A child without linked tournaments ends the whole routine, so the children after it
            ' keep their old jogadores_ranking rows. ProcesarRanking_ruim shows a message and goes
            ' on instead.
            If Quant_torneio = 0 Then
                Frm_espera.Close()
                MsgBox("Não existe torneios neste ranking ")
                Exit Sub
            End If
            Dim repetido As String = Nothing
            Dim Nome_jogador(1500) As String
            Dim cont As Integer = 1
            Dim nome_col(500) As String

            Array.Clear(head_1, 0, 500)
            Array.Clear(head_2, 0, 500)
            Array.Clear(head_3, 0, 500)
            Array.Clear(head_4, 0, 500)
            head_1(0) = "Torneio"
            head_2(0) = "Jogador"
            dataini = Nothing
            datafim = Nothing
            Dim nome_torneio As String = Nothing
            ' Same loop as in Ranking, without grid columns. It fills head_1, head_2 and nome_col
            ' for this child's tournaments.
            While fim = 0
                i = 0
                Do
                    Try
                        If leitor1.Read Then
                            repetido = leitor1("Torneio")
                            id_torneio = leitor1("tr_id")
                            head_1(cont) = leitor1("Head_1")
                            head_2(cont) = leitor1("tr_nome")
                            head_1(cont) = RTrim(head_1(cont))
                            head_2(cont) = RTrim(head_2(cont))

                            head_3(cont) = leitor1("Head_1")
                            head_4(cont) = leitor1("tr_nome")
                            head_3(cont) = RTrim(head_3(cont))
                            head_4(cont) = RTrim(head_4(cont))

                            nome_col(cont) = id_torneio
                            If cont = 1 Then

                                dataini = leitor1("Data")
                                nome_torneio = "(" & id_torneio
                            Else
                                nome_torneio = nome_torneio & "," & id_torneio
                            End If
                            datafim = leitor1("Data")
                            cont = cont + 1
                        Else
                            GoTo sair_this
                        End If

                    Catch ex As MySqlException
                        Frm_espera.Close()
                        MsgBox("Error: " & ex.ToString)
                        Frm_espera.Show()
                        Frm_espera.Refresh()
                    Finally

                    End Try
                    i = i + 1
                Loop Until i > 200
            End While
sair_this:
            nome_torneio = nome_torneio & ")"

            connection.Close()
            connection.Open()
            'drop tabela
            Try
                ' rank is dropped and recreated for every child; errors from DROP are ignored.
                cmd.CommandText = "drop table rank "
                leitor1 = cmd.ExecuteReader
            Catch ex As Exception

            End Try
            connection.Close()
            connection.Open()
            cmd.CommandText = Nothing

            ' Column names are built as in Ranking, e.g. `12_dd_mm_Main_Event`, so the lookup in
            ' the entry loop finds them.
            For i = 1 To 499
                If head_1(i) <> vbNullString Then
                    head_1(i) = head_1(i).Replace(" ", "_")
                    head_1(i) = head_1(i).Replace("-", "_")
                    head_2(i) = head_2(i).Replace(" ", "_")
                    head_2(i) = head_2(i).Replace("-", "_")
                    cmd.CommandText += "`" & head_1(i) & "_" & head_2(i) & "` integer DEFAULT 0,"
                End If

            Next
            cmd.CommandText = "create table rank (id integer default 0,JOGADOR varchar(100) not null DEFAULT ' ', " & cmd.CommandText & " TOTAL integer default 0,CPF varchar(100) not null DEFAULT ' ',  PRIMARY KEY (`Jogador`,`id`))"
            leitor1 = cmd.ExecuteReader
            connection.Close()
            Dim rk_fac_man As Byte = 0
            Dim rk_pts_pre As Decimal = 0

            Dim array_col(9) As Decimal
            Dim quant_fac As Integer = 0
            'JA BUSCA OS FATORES
            connection.Close()
            connection.Open()

            cmd.CommandText = "Select COUNT(fjpr_id) As quant_factores FROM factores_jp_ranking where fjpr_tr_id = " & id_ranking_primeiro & ""
            leitor1 = cmd.ExecuteReader
            If leitor1.Read Then
                quant_fac = leitor1("quant_factores")
            End If
            connection.Close()
            Dim Vet_jr_fj1(quant_fac) As Decimal
            Dim Vet_jr_pontosfj1(quant_fac) As Decimal
            Dim Vet_tr_data(quant_fac) As Decimal
            Dim Vet_jr_taxafj1(quant_fac) As Decimal
            Dim Vet_jr_garantidosfj1(quant_fac) As Decimal
            Dim Vet_fjpr_fmp(quant_fac) As Decimal
            Dim rk_geral As Integer = 0
            connection.Open()
            cmd.CommandText = Nothing

            ' array_col(k) takes rk_perc_colk, the points for ft_valor k from 1 to 9, and
            ' rk_pts_pre gives the points for an ft_valor of 10 or more. A read error is swallowed
            ' and leaves zeros.
            cmd.CommandText = "Select * FROM ranking WHERE rk_id = " & id_ranking_primeiro & ""

            leitor1 = cmd.ExecuteReader
            Try
                If leitor1.Read Then
                    array_col(1) = leitor1("rk_perc_col1")
                    array_col(2) = leitor1("rk_perc_col2")
                    array_col(3) = leitor1("rk_perc_col3")
                    array_col(4) = leitor1("rk_perc_col4")
                    array_col(5) = leitor1("rk_perc_col5")
                    array_col(6) = leitor1("rk_perc_col6")
                    array_col(7) = leitor1("rk_perc_col7")
                    array_col(8) = leitor1("rk_perc_col8")
                    array_col(9) = leitor1("rk_perc_col9")
                    rk_fac_man = CDec(leitor1("rk_fac_man"))
                    rk_pts_pre = leitor1("rk_pts_pre")
                    rk_geral = leitor1("rk_geral")
                End If
                connection.Close()
            Catch

            End Try
            connection.Close()
            connection.Open()
            cmd.CommandText = Nothing


            ' Same entry query as in Ranking, but without the factores_jp_ranking join. Every
            ' entry with a client is kept and its points are worked out in code, with ft_valor
            ' 9999 when no fichas_torneio row matches.
            cmd.CommandText = " Select  " &
                        "torneio.`tr_id` As trk_tr_id, " &
                        "IFNULL(fichas_torneio.`ft_valor`,9999) As ft_valor, " &
                        "if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome, " &
                        "torneio.`tr_garantidos` As tr_garantidos, " &
                        "movimento.`mo_cx_id` As mo_cx_id," &
                        "cliente.`cl_cpf` As cpf ," &
                        "movimento.`mo_cartao` as cartao " &
                     " FROM `torneio_ranking` torneio_ranking INNER JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id` " &
                        "INNER JOIN `torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id` " &
                        "LEFT OUTER JOIN `movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat` " &
                        "LEFT OUTER JOIN `fichas_torneio` fichas_torneio On torneio.`tr_id` = fichas_torneio.`ft_torneio_id` " &
                            "And fichas_torneio.`ft_cartao` = movimento.`mo_cartao` " &
                        "INNER JOIN `cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf` " &
                     "WHERE trk_rk_id=" & id_ranking_primeiro & " And   movimento.`mo_entrada` = 1" & str_WHERE_jogador & str_WHERE_torneio & " order by torneio.`tr_id`,ft_valor "
            Try

                leitor1 = cmd.ExecuteReader
            Catch ex As Exception
                Frm_espera.Close()
                MsgBox(ex.Message)
                Exit Sub
            End Try


            Dim quant_jogadores As Integer = Nothing
            Dim rk_jog_qpontos As Integer = Nothing
            Dim vft_valor As Integer = Nothing
            Dim jogadorTorneio(1500) As Integer

            total_final = 0
            repetido = Nothing
            id_torneio = Nothing
            Dim quant_jog_anterior As Integer = Nothing
            Dim Teste_repitido As Integer = Nothing
            Dim L_String As String = Nothing
            Dim jog_rk As Integer = 0
            Dim cn_jogador As Integer = 0
            ' Create new Connection object.
            Dim con As New MySqlConnection("User=" & UsuarioINI & ";Password=" & SenhaINI & ";Database=" & sCaminho & ";DataSource=" & sNomeServ & ";Port=3306;")
            ' Create SqlTransaction object.

            Dim transacao As MySqlTransaction = Nothing
            ' Open the Connection
            con.Open()
            transacao = con.BeginTransaction()
            Dim Quant_jogadores_sem_coluna = 0
            Try
                Dim ft_valor_semco As Integer = 0
                While fim = 0
                    If leitor1.Read Then
                        'Conjuto de jogador repetido e acaba de mudar de torneio
                        id_torneio = leitor1("trk_tr_id")

                        repetido = leitor1("cl_nome")

                        vft_valor = leitor1("ft_valor")


                        i_caixa = leitor1("mo_cx_id")
                        Dim cpf_jogador As String = leitor1("cpf")
                        Dim cartao As String = leitor1("cartao")

                        ' Runs once per tournament, as in Ranking. It counts the tournament's
                        ' entries and its placed fichas_torneio rows, and warns when some entries
                        ' have no placement.
                        If Teste_repitido <> id_torneio Then ' se testereptido<>idtorneio é porque o jogador vai mudar de torneio procura os outros dados do torneio e PROCURA a quantidades 
                            jog_rk = jog_rk + 1
                            ft_valor_semco = 0
                            connection3.Close()
                            connection3.Open()
                            cmd2.CommandText = "Select count(mo_entrada) As quant_jog from movimento where mo_codmat = " & id_torneio &
                                " And mo_entrada = 1 And mo_ma_status = 'T'"
                            leitor2 = cmd2.ExecuteReader
                            If leitor2.Read Then
                                quant_jogadores = leitor2("quant_jog")
                            End If
                            connection3.Close()
                            connection3.Open()
                            If quant_jogadores > 0 Then
                                quant_jog_anterior = quant_jogadores
                            Else
                                quant_jogadores = quant_jog_anterior
                            End If
                            connection3.Close()
                            connection3.Open()
                            cmd2.CommandText = "Select count(ft_valor) As qtd_jog_com_col from fichas_torneio where ft_torneio_id = " & id_torneio & " And ft_valor > 0"
                            Try
                                leitor2 = cmd2.ExecuteReader
                            Catch exp As Exception
                                MsgBox(exp.Message)
                                connection5.Close()
                                Exit Sub
                            End Try

                            Quant_jogadores_sem_coluna = 0
                            If leitor2.Read Then
                                Quant_jogadores_sem_coluna = leitor2("qtd_jog_com_col")
                            End If
                            If Quant_jogadores_sem_coluna < quant_jogadores Then
                                Quant_jogadores_sem_coluna = quant_jogadores - Quant_jogadores_sem_coluna
                                MsgBox("O torneio de : Nº " & id_torneio & " possui " & Quant_jogadores_sem_coluna & " jogador(es) sem colocação(ões).")
                            End If

                        End If
                        If vft_valor > 0 And vft_valor < 10 Then
                            ft_valor_semco = ft_valor_semco + vft_valor
                        End If
                        Teste_repitido = id_torneio 'almasenvaa id_torneio  do teste repitido
                        i = 0
                        'codigo que busca os pontos inseridos na coluna
                        If id_torneio = 3 Or id_torneio = 4 Or id_torneio = 5 Then
                            connection3.Close()
                            connection3.Open()
                            cmd2.Parameters.Clear()
                            cmd2.Parameters.AddWithValue("@cpf", cpf_jogador)
                            cmd2.CommandText = "Select ft_qtdfichas from fichas_torneio where ft_torneio_id = " & id_torneio & " and ft_cpf=@cpf and ft_cartao=" & cartao & " and ft_cx_id=" & i_caixa & "  "

                            Try
                                leitor2 = cmd2.ExecuteReader
                            Catch ex As Exception
                                MsgBox(ex.Message)
                                connection5.Close()
                                Exit Sub
                            End Try

                            Quant_jogadores_sem_coluna = 0
                            If leitor2.Read Then
                                rk_jog_qpontos = leitor2("ft_qtdfichas")
                            End If
                            connection3.Close()
                        Else
                            ' Other tournaments score by placement. An ft_valor of 0 to 9 indexes
                            ' array_col, where index 0 is never filled and so scores 0. A value of
                            ' 10 or more, including the 9999 for no fichas row, scores rk_pts_pre.
                            ' Format with N2 followed by CInt rounds to a whole number, so a
                            ' percentage of 12.4 gives 12.
                            If vft_valor < 10 Then
                                rk_jog_qpontos = CInt(Format(array_col(vft_valor), "N2"))
                            Else
                                rk_jog_qpontos = CInt(Format(rk_pts_pre, "N2"))
                            End If
                        End If

                        ' Stored under id_ranking_primeiro, the child id, which is where
                        ' RankingGeral groups them. As in Ranking, delete then insert replaces the
                        ' stored points.
                        Dim cmd5 As MySqlCommand = connection4.CreateCommand
                        cmd5.Parameters.AddWithValue("@cpf", cpf_jogador)
                        connection4.Close()
                        connection4.Open()
                        cmd5.CommandText = "DELETE FROM jogadores_ranking where jr_rk_id=" & id_ranking_primeiro & " and jr_tr_id=" & id_torneio & " and jr_cl_cpf=@cpf "
                        Try
                            cmd5.ExecuteNonQuery()
                        Catch ex1 As Exception
                            MsgBox(ex1.Message)
                            connection4.Close()
                            connection5.Close()
                            Exit Sub
                        End Try
                        connection4.Close()
                        connection4.Open()
                        cmd5.CommandText = "INSERT INTO jogadores_ranking (jr_rk_id,jr_tr_id,jr_cl_cpf,jr_pontos) VALUES (" & id_ranking_primeiro & "," & id_torneio & ",@cpf," & rk_jog_qpontos & " ) "
                        Try
                            cmd5.ExecuteNonQuery()
                        Catch ex1 As Exception
                            MsgBox(ex1.Message)
                            connection4.Close()
                            connection5.Close()
                            Exit Sub
                        End Try
                        connection4.Close()
                        i = 0
                        i = 0
                        ' Same slot search as in Ranking.
                        Do Until i > 1499
                            If repetido = Nome_jogador(i) Then
                                GoTo rep01
                            End If
                            If Nome_jogador(i) = Nothing Then
                                GoTo rep01
                            End If

                            i = i + 1
                        Loop
rep01:

                        Dim j0 As Integer = 0
                        Dim complemento As String = Nothing

                        ' Same column lookup as in Ranking, bounded by this child's tournament
                        ' count.
                        For j0 = 0 To r_quant
                            If nome_col(j0) = id_torneio Then
                                If head_1(j0) <> vbNullString Then
                                    head_1(j0) = head_1(j0).Replace(" ", "_")
                                    head_1(j0) = head_1(j0).Replace("-", "_")
                                    head_2(j0) = head_2(j0).Replace(" ", "_")
                                    head_2(j0) = head_2(j0).Replace("-", "_")
                                    complemento = complemento & head_1(j0) & "_" & head_2(j0)
                                End If
                                Exit For
                            End If
                        Next
                        ' For placement-scored entries, ft_valor 0 already scored 0 from
                        ' array_col(0). For tournaments 3, 4 and 5 this zeroes the ft_qtdfichas
                        ' points in rank only.
                        If vft_valor = 0 Then
                            rk_jog_qpontos = 0
                        End If
                        ' Same insert-or-update as in Ranking; this per-child rank table is
                        ' dropped on the next pass.
                        If repetido = Nome_jogador(i) And repetido <> "" Then

                            jogadorTorneio(i) = jogadorTorneio(i) + rk_jog_qpontos
                            L_String = "UPDATE rank SET `" & complemento & "`=" & rk_jog_qpontos & ",Total=" & jogadorTorneio(i) & ",CPF=@cpf WHERE id= " & i

                        Else 'NOME_JOGADOR(I) ASSUME A VALOR DE NÇAO TEM ESTE JOGADOR E COMECAR AUM NOVO
                            L_String = "insert into rank (id,jogador,`" & complemento & "`,Total,CPF) values (" & cn_jogador & ",@jogador," & rk_jog_qpontos & "," & rk_jog_qpontos & ",@cpf)"
                            jogadorTorneio(cn_jogador) = rk_jog_qpontos
                            Nome_jogador(cn_jogador) = repetido
                            cn_jogador = cn_jogador + 1
                        End If
                        Dim cmd_gravar As New MySqlCommand(L_String, con, transacao)
                        cmd_gravar.Parameters.AddWithValue("@jogador", repetido)
                        cmd_gravar.Parameters.AddWithValue("@cpf", cpf_jogador)
                        cmd_gravar.ExecuteNonQuery()

                    Else
                        Exit While
                    End If

                End While
                ' Each child commits its own transaction. A MySqlException rolls back only this
                ' child's rank rows, closes connection5 and ends the routine, leaving earlier
                ' children committed.
                transacao.Commit()
            Catch ex As MySqlException
                Frm_espera.Close()
                MsgBox(ex.Message)
                transacao.Rollback()
                connection5.Close()
                Exit Sub
            Finally
                con.Close()
            End Try
            con.Close()
            connection.Close()
        End While

        ' Closing connection5 ends the child reader once all children are processed.
        connection5.Close()

    End Sub
    ''' <summary>
    ''' Repeats ProcesarRanking step for step, with the same queries, point rules and
    ''' jogadores_ranking writes. It differs only when a child has no linked tournaments: that child
    ''' gets a message with its id and the pass continues. The result is a rank table with only the
    ''' fixed columns and no points written for that child.
    ''' </summary>
    Private Sub ProcesarRanking_ruim()
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        If ConectarLocal = False Then
            Exit Sub
        End If
        id_ranking = 0
        Try
            Dim var As String() = FrmRelatorios.Cbo_Id_ranking.Text.Split("-")
            id_ranking = var(Math.Max(var.Length - 1, 1))
        Catch erro As Exception
            Exit Sub
        End Try
        Dim cmd_traz_rk As MySqlCommand = connection5.CreateCommand
        Dim leitor As MySqlDataReader
        connection5.Close()
        connection5.Open()
        ' Same child list as in ProcesarRanking, read on connection5 and kept open for the outer
        ' loop.
        cmd_traz_rk.CommandText = "select ranking_ranking.trk_rk_id as trk_rk_id , ranking_ranking.rk_id as rk_id " &
                             " from ranking_ranking,ranking" &
                             " WHERE trk_rk_id=" & id_ranking & " and ranking.rk_id=ranking_ranking.rk_id" &
                             " And rk_geral=0 "


        Try
            leitor = cmd_traz_rk.ExecuteReader
        Catch ex As Exception
            Frm_espera.Close()
            MsgBox("Não existe torneios neste ranking ")
            Exit Sub
        End Try
        ' One pass per child ranking, as in ProcesarRanking.
        While leitor.Read
            Dim id_ranking_primeiro As Integer = 0
            If Not IsDBNull(leitor("rk_id")) Then
                id_ranking_primeiro = leitor("rk_id")
            End If
            Dim cmd2 As MySqlCommand = connection3.CreateCommand
            Dim leitor2 As MySqlDataReader
            Dim cmd As MySqlCommand = connection.CreateCommand
            Dim leitor1 As MySqlDataReader = Nothing
            Dim str_WHERE_torneio As String = Nothing
            Dim str_WHERE_jogador As String = Nothing

            connection.Close()
            connection.Open()
            cmd.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome, count(tr_id) as quant From torneio, torneio_ranking Where trk_rk_id = " & id_ranking_primeiro & " And trk_tr_id=tr_id " & str_WHERE_torneio & " order by tr_data"
            leitor1 = cmd.ExecuteReader
            If leitor1.Read Then
                r_quant = leitor1("quant")
                Quant_torneio = leitor1("quant")
            End If
            connection.Close()
            connection.Open()
            cmd.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,tr_garantidos,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome  From torneio, torneio_ranking Where trk_rk_id = " & id_ranking_primeiro & " And trk_tr_id=tr_id " & str_WHERE_torneio & " order by tr_data"
            leitor1 = cmd.ExecuteReader
            ' No early exit here. With zero tournaments, the column loop reads nothing, rank gets
            ' only id, JOGADOR, TOTAL and CPF, and the entry query returns no rows.
            If Quant_torneio = 0 Then
                Frm_espera.Close()
                MsgBox("Torneio nao existe jogadores " & id_ranking_primeiro)
            End If
            Dim repetido As String = Nothing
            Dim Nome_jogador(1500) As String
            Dim cont As Integer = 1
            Dim nome_col(500) As String

            Array.Clear(head_1, 0, 500)
            Array.Clear(head_2, 0, 500)
            Array.Clear(head_3, 0, 500)
            Array.Clear(head_4, 0, 500)
            head_1(0) = "Torneio"
            head_2(0) = "Jogador"
            dataini = Nothing
            datafim = Nothing
            Dim nome_torneio As String = Nothing
            ' Fills head_1, head_2 and nome_col for this child's tournaments, leaving through the
            ' GoTo when the reader is empty.
            While fim = 0
                i = 0
                Do
                    Try
                        If leitor1.Read Then
                            repetido = leitor1("Torneio")
                            id_torneio = leitor1("tr_id")
                            head_1(cont) = leitor1("Head_1")
                            head_2(cont) = leitor1("tr_nome")
                            head_1(cont) = RTrim(head_1(cont))
                            head_2(cont) = RTrim(head_2(cont))

                            head_3(cont) = leitor1("Head_1")
                            head_4(cont) = leitor1("tr_nome")
                            head_3(cont) = RTrim(head_3(cont))
                            head_4(cont) = RTrim(head_4(cont))

                            nome_col(cont) = id_torneio
                            If cont = 1 Then

                                dataini = leitor1("Data")
                                nome_torneio = "(" & id_torneio
                            Else
                                nome_torneio = nome_torneio & "," & id_torneio
                            End If
                            datafim = leitor1("Data")
                            cont = cont + 1
                        Else
                            GoTo sair_this
                        End If

                    Catch ex As MySqlException
                        Frm_espera.Close()
                        MsgBox("Error: " & ex.ToString)
                        Frm_espera.Show()
                        Frm_espera.Refresh()
                    Finally

                    End Try
                    i = i + 1
                Loop Until i > 200
            End While
sair_this:
            nome_torneio = nome_torneio & ")"

            connection.Close()
            connection.Open()
            'drop tabela
            Try
                cmd.CommandText = "drop table rank "
                leitor1 = cmd.ExecuteReader
            Catch ex As Exception

            End Try
            connection.Close()
            connection.Open()
            cmd.CommandText = Nothing

            ' Same column naming as in Ranking.
            For i = 1 To 499
                If head_1(i) <> vbNullString Then
                    head_1(i) = head_1(i).Replace(" ", "_")
                    head_1(i) = head_1(i).Replace("-", "_")
                    head_2(i) = head_2(i).Replace(" ", "_")
                    head_2(i) = head_2(i).Replace("-", "_")
                    cmd.CommandText += "`" & head_1(i) & "_" & head_2(i) & "` integer DEFAULT 0,"
                End If

            Next
            cmd.CommandText = "create table rank (id integer default 0,JOGADOR varchar(100) not null DEFAULT ' ', " & cmd.CommandText & " TOTAL integer default 0,CPF varchar(100) not null DEFAULT ' ',  PRIMARY KEY (`Jogador`,`id`))"
            leitor1 = cmd.ExecuteReader
            connection.Close()
            Dim rk_fac_man As Byte = 0
            Dim rk_pts_pre As Decimal = 0

            Dim array_col(9) As Decimal
            Dim quant_fac As Integer = 0
            'JA BUSCA OS FATORES
            connection.Close()
            connection.Open()

            cmd.CommandText = "Select COUNT(fjpr_id) As quant_factores FROM factores_jp_ranking where fjpr_tr_id = " & id_ranking_primeiro & ""
            leitor1 = cmd.ExecuteReader
            If leitor1.Read Then
                quant_fac = leitor1("quant_factores")
            End If
            connection.Close()
            Dim Vet_jr_fj1(quant_fac) As Decimal
            Dim Vet_jr_pontosfj1(quant_fac) As Decimal
            Dim Vet_tr_data(quant_fac) As Decimal
            Dim Vet_jr_taxafj1(quant_fac) As Decimal
            Dim Vet_jr_garantidosfj1(quant_fac) As Decimal
            Dim Vet_fjpr_fmp(quant_fac) As Decimal
            Dim rk_geral As Integer = 0
            connection.Open()
            cmd.CommandText = Nothing

            ' Same settings as in ProcesarRanking: array_col for ft_valor 1 to 9, and rk_pts_pre
            ' for 10 or more.
            cmd.CommandText = "Select * FROM ranking WHERE rk_id = " & id_ranking_primeiro & ""

            leitor1 = cmd.ExecuteReader
            Try
                If leitor1.Read Then
                    array_col(1) = leitor1("rk_perc_col1")
                    array_col(2) = leitor1("rk_perc_col2")
                    array_col(3) = leitor1("rk_perc_col3")
                    array_col(4) = leitor1("rk_perc_col4")
                    array_col(5) = leitor1("rk_perc_col5")
                    array_col(6) = leitor1("rk_perc_col6")
                    array_col(7) = leitor1("rk_perc_col7")
                    array_col(8) = leitor1("rk_perc_col8")
                    array_col(9) = leitor1("rk_perc_col9")
                    rk_fac_man = CDec(leitor1("rk_fac_man"))
                    rk_pts_pre = leitor1("rk_pts_pre")
                    rk_geral = leitor1("rk_geral")
                End If
                connection.Close()
            Catch

            End Try
            connection.Close()
            connection.Open()
            cmd.CommandText = Nothing


            ' Same entry query as in ProcesarRanking, without the factor join.
            cmd.CommandText = " Select  " &
                        "torneio.`tr_id` As trk_tr_id, " &
                        "IFNULL(fichas_torneio.`ft_valor`,9999) As ft_valor, " &
                        "if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome, " &
                        "torneio.`tr_garantidos` As tr_garantidos, " &
                        "movimento.`mo_cx_id` As mo_cx_id," &
                        "cliente.`cl_cpf` As cpf ," &
                        "movimento.`mo_cartao` as cartao " &
                     " FROM `torneio_ranking` torneio_ranking INNER JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id` " &
                        "INNER JOIN `torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id` " &
                        "LEFT OUTER JOIN `movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat` " &
                        "LEFT OUTER JOIN `fichas_torneio` fichas_torneio On torneio.`tr_id` = fichas_torneio.`ft_torneio_id` " &
                            "And fichas_torneio.`ft_cartao` = movimento.`mo_cartao` " &
                        "INNER JOIN `cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf` " &
                     "WHERE trk_rk_id=" & id_ranking_primeiro & " And   movimento.`mo_entrada` = 1" & str_WHERE_jogador & str_WHERE_torneio & " order by torneio.`tr_id`,ft_valor "
            Try

                leitor1 = cmd.ExecuteReader
            Catch ex As Exception
                Frm_espera.Close()
                MsgBox(ex.Message)
                Exit Sub
            End Try


            Dim quant_jogadores As Integer = Nothing
            Dim rk_jog_qpontos As Integer = Nothing
            Dim vft_valor As Integer = Nothing
            Dim jogadorTorneio(1500) As Integer

            total_final = 0
            repetido = Nothing
            id_torneio = Nothing
            Dim quant_jog_anterior As Integer = Nothing
            Dim Teste_repitido As Integer = Nothing
            Dim L_String As String = Nothing
            Dim jog_rk As Integer = 0
            Dim cn_jogador As Integer = 0
            ' Create new Connection object.
            Dim con As New MySqlConnection("User=" & UsuarioINI & ";Password=" & SenhaINI & ";Database=" & sCaminho & ";DataSource=" & sNomeServ & ";Port=3306;")
            ' Create SqlTransaction object.

            Dim transacao As MySqlTransaction = Nothing
            ' Open the Connection
            con.Open()
            transacao = con.BeginTransaction()
            Dim Quant_jogadores_sem_coluna = 0
            Try
                Dim ft_valor_semco As Integer = 0
                While fim = 0
                    If leitor1.Read Then
                        'Conjuto de jogador repetido e acaba de mudar de torneio
                        id_torneio = leitor1("trk_tr_id")

                        repetido = leitor1("cl_nome")

                        vft_valor = leitor1("ft_valor")


                        i_caixa = leitor1("mo_cx_id")
                        Dim cpf_jogador As String = leitor1("cpf")
                        Dim cartao As String = leitor1("cartao")

                        ' Runs once per tournament, with the same entry and placement counts and
                        ' warning as in Ranking.
                        If Teste_repitido <> id_torneio Then ' se testereptido<>idtorneio é porque o jogador vai mudar de torneio procura os outros dados do torneio e PROCURA a quantidades 
                            jog_rk = jog_rk + 1
                            ft_valor_semco = 0
                            connection3.Close()
                            connection3.Open()
                            cmd2.CommandText = "Select count(mo_entrada) As quant_jog from movimento where mo_codmat = " & id_torneio &
                                " And mo_entrada = 1 And mo_ma_status = 'T'"
                            leitor2 = cmd2.ExecuteReader
                            If leitor2.Read Then
                                quant_jogadores = leitor2("quant_jog")
                            End If
                            connection3.Close()
                            connection3.Open()
                            If quant_jogadores > 0 Then
                                quant_jog_anterior = quant_jogadores
                            Else
                                quant_jogadores = quant_jog_anterior
                            End If
                            connection3.Close()
                            connection3.Open()
                            cmd2.CommandText = "Select count(ft_valor) As qtd_jog_com_col from fichas_torneio where ft_torneio_id = " & id_torneio & " And ft_valor > 0"
                            Try
                                leitor2 = cmd2.ExecuteReader

                            Catch exp As Exception
                                MsgBox(exp.Message)
                                Exit Sub
                            End Try

                            Quant_jogadores_sem_coluna = 0
                            If leitor2.Read Then
                                Quant_jogadores_sem_coluna = leitor2("qtd_jog_com_col")
                            End If
                            If Quant_jogadores_sem_coluna < quant_jogadores Then
                                Quant_jogadores_sem_coluna = quant_jogadores - Quant_jogadores_sem_coluna
                                MsgBox("O torneio de : Nº " & id_torneio & " possui " & Quant_jogadores_sem_coluna & " jogador(es) sem colocação(ões).")
                            End If

                        End If
                        If vft_valor > 0 And vft_valor < 10 Then
                            ft_valor_semco = ft_valor_semco + vft_valor
                        End If
                        Teste_repitido = id_torneio 'almasenvaa id_torneio  do teste repitido
                        i = 0
                        'codigo que busca os pontos inseridos na coluna
                        If id_torneio = 3 Or id_torneio = 4 Or id_torneio = 5 Then
                            connection3.Close()
                            connection3.Open()
                            cmd2.Parameters.Clear()
                            cmd2.Parameters.AddWithValue("@cpf", cpf_jogador)
                            cmd2.CommandText = "Select ft_qtdfichas from fichas_torneio where ft_torneio_id = " & id_torneio & " and ft_cpf=@cpf and ft_cartao=" & cartao & " and ft_cx_id=" & i_caixa & "  "

                            Try
                                leitor2 = cmd2.ExecuteReader
                            Catch ex As Exception
                                MsgBox(ex.Message)
                                Exit Sub
                            End Try

                            Quant_jogadores_sem_coluna = 0
                            If leitor2.Read Then
                                rk_jog_qpontos = leitor2("ft_qtdfichas")
                            End If
                            connection3.Close()
                        Else
                            If vft_valor < 10 Then
                                rk_jog_qpontos = CInt(Format(array_col(vft_valor), "N2"))
                            Else
                                rk_jog_qpontos = CInt(Format(rk_pts_pre, "N2"))
                            End If
                        End If

                        Dim cmd5 As MySqlCommand = connection4.CreateCommand
                        cmd5.Parameters.AddWithValue("@cpf", cpf_jogador)
                        connection4.Close()
                        connection4.Open()
                        ' Replaces the child's stored points for this tournament and CPF, on
                        ' connection4 outside the transaction.
                        cmd5.CommandText = "DELETE FROM jogadores_ranking where jr_rk_id=" & id_ranking_primeiro & " and jr_tr_id=" & id_torneio & " and jr_cl_cpf=@cpf "
                        Try
                            cmd5.ExecuteNonQuery()
                        Catch ex1 As Exception
                            MsgBox(ex1.Message)
                            connection4.Close()
                            Exit Sub
                        End Try
                        connection4.Close()
                        connection4.Open()
                        cmd5.CommandText = "INSERT INTO jogadores_ranking (jr_rk_id,jr_tr_id,jr_cl_cpf,jr_pontos) VALUES (" & id_ranking_primeiro & "," & id_torneio & ",@cpf," & rk_jog_qpontos & " ) "
                        Try
                            cmd5.ExecuteNonQuery()
                        Catch ex1 As Exception
                            MsgBox(ex1.Message)
                            connection4.Close()
                            Exit Sub
                        End Try
                        connection4.Close()
                        i = 0
                        i = 0
                        ' Same slot search as in Ranking.
                        Do Until i > 1499
                            If repetido = Nome_jogador(i) Then
                                GoTo rep01
                            End If
                            If Nome_jogador(i) = Nothing Then
                                GoTo rep01
                            End If

                            i = i + 1
                        Loop
rep01:

                        Dim j0 As Integer = 0
                        Dim complemento As String = Nothing

                        ' Same column lookup as in Ranking.
                        For j0 = 0 To r_quant
                            If nome_col(j0) = id_torneio Then
                                If head_1(j0) <> vbNullString Then
                                    head_1(j0) = head_1(j0).Replace(" ", "_")
                                    head_1(j0) = head_1(j0).Replace("-", "_")
                                    head_2(j0) = head_2(j0).Replace(" ", "_")
                                    head_2(j0) = head_2(j0).Replace("-", "_")
                                    complemento = complemento & head_1(j0) & "_" & head_2(j0)
                                End If
                                Exit For
                            End If
                        Next
                        If vft_valor = 0 Then
                            rk_jog_qpontos = 0
                        End If
                        ' Same insert-or-update as in Ranking.
                        If repetido = Nome_jogador(i) And repetido <> "" Then

                            jogadorTorneio(i) = jogadorTorneio(i) + rk_jog_qpontos
                            L_String = "UPDATE rank SET `" & complemento & "`=" & rk_jog_qpontos & ",Total=" & jogadorTorneio(i) & ",CPF=@cpf WHERE id= " & i

                        Else 'NOME_JOGADOR(I) ASSUME A VALOR DE NÇAO TEM ESTE JOGADOR E COMECAR AUM NOVO
                            L_String = "insert into rank (id,jogador,`" & complemento & "`,Total,CPF) values (" & cn_jogador & ",@jogador," & rk_jog_qpontos & "," & rk_jog_qpontos & ",@cpf)"
                            jogadorTorneio(cn_jogador) = rk_jog_qpontos
                            Nome_jogador(cn_jogador) = repetido
                            cn_jogador = cn_jogador + 1
                        End If
                        Dim cmd_gravar As New MySqlCommand(L_String, con, transacao)
                        cmd_gravar.Parameters.AddWithValue("@jogador", repetido)
                        cmd_gravar.Parameters.AddWithValue("@cpf", cpf_jogador)
                        cmd_gravar.ExecuteNonQuery()

                    Else
                        Exit While
                    End If

                End While
                ' Commits this child's rank rows. On a MySqlException they are rolled back and the
                ' routine returns.
                transacao.Commit()
            Catch ex As MySqlException
                Frm_espera.Close()
                MsgBox(ex.Message)
                transacao.Rollback()
                Exit Sub
            End Try
            con.Close()
            connection.Close()
        End While

        connection5.Close()

    End Sub

End Module
