' Builds a ranking report for the form FrmRelatorios. It reads the chosen ranking, tournament and
' player from its combos and lists the ranking's tournaments by date to form the grid columns. It
' then recreates a database table named rank, with one integer column per tournament. It walks the
' entry rows of those tournaments in tournament order, and on each new tournament calls Premiacao,
' which fills module fields that Ranking then reads to pick multipliers and score each entry.
' Scores go into rank inside one transaction on a separate connection, and rank is finally read
' back sorted by total and bound to DataGridView12.
Imports MySql.Data.MySqlClient
Imports System.Threading
Imports System.Xml

Module ModuloRANKING_GERAL

    ''' <summary>
    ''' Ranking id taken from the text after the last dash of Cbo_Id_ranking; it is concatenated
    ''' straight into most queries below.
    ''' </summary>
    Dim id_ranking As Integer = 0
    Dim Players As Integer = 0
    ''' <summary>
    ''' First holds the tournament count from the first query and bounds the column search in the
    ''' scoring loop; at the end it is overwritten with the number of player rows in rank.
    ''' </summary>
    Dim r_quant As String = String.Empty
    ''' <summary>
    ''' Same tournament count as r_quant, kept as a string; a value of 0 ends Ranking with a
    ''' message.
    ''' </summary>
    Dim Quant_torneio As String = String.Empty
    ''' <summary>
    ''' head_1 and head_2 hold each tournament's "id dd-mm" label and name from index 1 up, and
    ''' become rank column names once spaces and dashes are replaced. head_3 and head_4 get the same
    ''' trimmed values without the replacement.
    ''' </summary>
    Dim head_2(500) As String
    Dim head_3(500) As String
    Dim head_4(500) As String
    Dim head_1(500) As String
    Dim dataini As String = String.Empty
    Dim datafim As String = String.Empty
    ''' <summary>
    ''' Both While loops test this flag; they are left through GoTo 1 and Exit While.
    ''' </summary>
    Dim fim As Integer = 0
    Dim id_torneio As String = String.Empty
    Dim total_final As Integer = 0
    ''' <summary>
    ''' Receives mo_cx_id of the entry row being scored.
    ''' </summary>
    Dim i_caixa As String = String.Empty
    ''' <summary>
    ''' Module-level counter shared by several loops. After the player search in the scoring loop it
    ''' holds the matched or first empty slot, which then indexes head_nome and Torneio_Pontuaram.
    ''' </summary>
    Dim i As Integer = 0

    ''' <summary>
    ''' These fields are outputs of Premiacao for the tournament in id_torneio. They are reset on
    ''' each call, and Ranking reads quant_jog, tr_per_acres_rank and Valor_Premiacao right after
    ''' it.
    ''' </summary>
    Dim Total_valor As Decimal = 0.0
    Dim tr_taxa_dealer As Decimal = 0.0
    Dim tr_taxa As Decimal = 0.0
    Dim quant_jog As Integer = 0
    Dim tr_garantidos As Decimal = 0.0
    Dim tr_per_acres_rank As Integer = 0
    Dim Valor_Dealer As Decimal = 0.0
    Dim Valor_Taxa As Decimal = 0.0
    Dim Valor_Premiacao As Decimal = 0.0
    Dim tr_valor As Decimal = 0.0

    ''' <summary>
    ''' Rebuilds the rank table and the grid from scratch. It stops early with no ranking selected,
    ''' an id that can't be parsed, or a ranking without tournaments.
    ''' </summary>
    Public Sub Ranking()
        ' One attempt is made to open the local connection; if it is still closed, nothing runs.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If

        If ConectarLocal = False Then
            Exit Sub
        End If

        id_ranking = 0

        ' Command2 runs the per-tournament counts and factor lookups on connection3, apart from
        ' the reader that Command_geral keeps open on connection.
        Dim Command As MySqlCommand = connection3.CreateCommand
        Dim Command2 As MySqlCommand = connection3.CreateCommand
        Dim Data_Reader As MySqlDataReader = Nothing


        FrmRelatorios.DataGridView12.DataSource = Nothing

        ' Combo texts are "text-id" pairs. A text without a dash is cleared so that filter is
        ' skipped, and the last piece of dados below is the id after the last dash.
        Dim dados() As String = FrmRelatorios.Cbo_torneios.Text.Split(New Char() {"-"c})
        If dados.Count = 1 Then
            FrmRelatorios.Cbo_torneios.Text = Nothing
        End If

        Dim dados1() As String = FrmRelatorios.Cbo_jogadores.Text.Split(New Char() {"-"c})
        If dados1.Count = 1 Then
            FrmRelatorios.Cbo_jogadores.Text = Nothing
        End If

        ' Both date pickers get the yyyy-MM-dd display format.
        FrmRelatorios.fr_dataini.CustomFormat = "yyyy-MM-dd"
        FrmRelatorios.fr_datafim.CustomFormat = "yyyy-MM-dd"
        ' The grid is emptied of rows, binding and columns before it is rebuilt column by column.
        FrmRelatorios.DataGridView12.Rows.Clear()
        FrmRelatorios.DataGridView12.DataSource = Nothing
        FrmRelatorios.DataGridView12.Columns.Clear()
        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()

        ' ** Leva para MySQL
        Dim Command_geral As MySqlCommand = connection.CreateCommand
        Dim Leitor_TR_I As MySqlDataReader = Nothing

        If FrmRelatorios.Cbo_Id_ranking.Text = Nothing Then
            Exit Sub
        End If

        Try
            Dim textboxContents3 As String = FrmRelatorios.Cbo_Id_ranking.Text
            Dim delimiter3 As Char = "-"
            Dim substrings3() As String = textboxContents3.Split(delimiter3)
            ' The id is the last dash piece: "Liga-7" gives 7 and "A-B-12" gives 12. With no dash,
            ' Math.Max picks index 1 of a one-item array, so the exception ends the sub, as does
            ' text that isn't a number.
            id_ranking = substrings3(Math.Max(substrings3.Length - 1, 1))
        Catch cRanking As Exception
            Exit Sub
        End Try

        '************* Get Torneios desse ranking e montar o select


        Dim quer_torn As String = Nothing

        ' Parameters stay on Command_geral while its CommandText changes, so quer_torn can be
        ' appended to the later queries run on it.
        If FrmRelatorios.Cbo_torneios.Text <> "" Then
            quer_torn = " And trk_tr_id = @trk_tr_id"
            Command_geral.Parameters.AddWithValue("@trk_tr_id", dados(Math.Max(dados.Length - 1, 1)))
        End If

        Dim quer_join As String = Nothing

        If FrmRelatorios.Cbo_jogadores.Text <> "" Then
            quer_join = " And mo_cpf = @mo_cpf"
            ' Only the second dash piece is used and trimmed, so "Ana - 123" filters on mo_cpf
            ' "123".
            Command_geral.Parameters.AddWithValue("@mo_cpf", Trim(dados1(1)))
        End If

        ' Closing the connection also ends any reader still open on it, since a MySQL connection
        ' carries only one open reader; this close/open pattern repeats before each query.
        connection.Close()
        connection.Open()
        ' count(tr_id) without GROUP BY folds the rows into one, so the single Read yields how
        ' many tournaments the ranking has after the filter.
        Command_geral.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome, count(tr_id) as quant From torneio, torneio_ranking Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & quer_torn & " order by tr_data"
        Leitor_TR_I = Command_geral.ExecuteReader

        If Leitor_TR_I.Read Then
            r_quant = Leitor_TR_I.Item("quant")
            Quant_torneio = Leitor_TR_I.Item("quant")
        End If

        connection.Close()
        connection.Open()
        ' Same tournaments without the count, in date order; this reader feeds the column-building
        ' loop.
        Command_geral.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,tr_garantidos,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome  From torneio, torneio_ranking Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & quer_torn & " order by tr_data"
        Leitor_TR_I = Command_geral.ExecuteReader

        If Quant_torneio = 0 Then
            Frm_espera.Close()
            MsgBox("Não existe torneios neste ranking ")
            Exit Sub
        End If

        Dim head1 As String = Nothing

        ' Player names indexed by their id in rank; a player's slot here equals the id of their
        ' rank row.
        Dim head_nome(1500) As String
        ' Tournament columns start at 1 because column 0 is the player.
        Dim j As Integer = 1

        Dim column_name(500) As String

        FrmRelatorios.DataGridView12.Enabled = True
        FrmRelatorios.DataGridView12.ReadOnly = True
        ' Starting at 3 columns lets tournament 1 name column 1 and TOTAL take column 2. Each
        ' further tournament renames the old TOTAL column and pushes TOTAL to j, e.g. two
        ' tournaments give columns 1, 2 and TOTAL at 3.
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

        Dim novo As String = Nothing
        ' Each For pass reads up to 201 rows; when Read fails control jumps to label 1. A
        ' MySqlException on one row shows a message and the loop moves on.
        While fim = 0

            For i = 0 To 200
                Try

                    If Leitor_TR_I.Read Then
                        head1 = Leitor_TR_I.Item("Torneio")
                        id_torneio = Leitor_TR_I.Item("tr_id")

                        head_1(j) = Leitor_TR_I.Item("Head_1")
                        head_2(j) = Leitor_TR_I.Item("tr_nome")
                        head_1(j) = RTrim(head_1(j))
                        head_2(j) = RTrim(head_2(j))

                        head_3(j) = Leitor_TR_I.Item("Head_1")
                        head_4(j) = Leitor_TR_I.Item("tr_nome")
                        head_3(j) = RTrim(head_3(j))
                        head_4(j) = RTrim(head_4(j))

                        FrmRelatorios.DataGridView12.Columns(j).Name = head1
                        FrmRelatorios.DataGridView12.Columns(j).Width = 250
                        FrmRelatorios.DataGridView12.Columns(j).ReadOnly = True

                        ' column_name maps the grid column to the tournament id so the scoring
                        ' loop can find it. novo collects the ids, and since rows come in date
                        ' order dataini gets the first date and datafim the last.
                        column_name(j) = id_torneio
                        If j = 1 Then
                            dataini = Leitor_TR_I.Item("Data")
                            novo = "(" & id_torneio
                        Else
                            novo = novo & "," & id_torneio
                        End If
                        datafim = Leitor_TR_I.Item("Data")
                        j = j + 1

                    Else
                        GoTo 1
                    End If

                    FrmRelatorios.DataGridView12.Enabled = True
                    FrmRelatorios.DataGridView12.ReadOnly = True

                    FrmRelatorios.DataGridView12.ColumnCount = j + 1
                    FrmRelatorios.DataGridView12.Columns(j).Name = "TOTAL"
                    FrmRelatorios.DataGridView12.Columns(j).Width = 250
                    FrmRelatorios.DataGridView12.Columns(j).ReadOnly = True

                Catch ex As MySql.Data.MySqlClient.MySqlException
                    Frm_espera.Close()
                    MsgBox("Error: " & ex.ToString)
                    Frm_espera.Show()
                    Frm_espera.Refresh()
                Finally
                End Try

            Next

        End While
1:
        ' Closes the id list, e.g. ids 4 and 9 give "(4,9)".
        novo = novo & ")"
        FrmRelatorios.DataGridView12.Refresh()
        connection.Close()
        connection.Open()

        Try
            ' Any error, such as the table not existing yet, is ignored so the create below can
            ' run.
            Command_geral.CommandText = "drop table rank "
            Leitor_TR_I = Command_geral.ExecuteReader
        Catch ex As Exception

        End Try

        connection.Close()
        connection.Open()

        Command_geral.CommandText = Nothing

        ' Builds one column per tournament: head_1 "12 05-03" and head_2 "Main Event" become
        ' `12_05_03_Main_Event`. The scoring loop rebuilds the same name with the same
        ' replacements, so both must stay in step.
        For i = 1 To 499

            If head_1(i) <> Nothing Then
                head_1(i) = head_1(i).Replace(" ", "_")
                head_1(i) = head_1(i).Replace("-", "_")
                head_2(i) = head_2(i).Replace(" ", "_")
                head_2(i) = head_2(i).Replace("-", "_")
                Command_geral.CommandText += "`" & head_1(i) + "_" + head_2(i) & "` integer DEFAULT 0,"

            End If
        Next

        ' The tournament columns sit between JOGADOR and TOTAL, which is the order the grid shows
        ' after binding; the key is (Jogador, id).
        Command_geral.CommandText = "create table rank (id integer default 0,JOGADOR varchar(100) not null DEFAULT ' ', " & Command_geral.CommandText & " TOTAL integer default 0,  PRIMARY KEY (`Jogador`,`id`))"
        Leitor_TR_I = Command_geral.ExecuteReader

        connection.Close()
        Dim manual As Byte = 0
        Dim Pts_premiacao As Decimal = 0

        ' **************** pontos ****************

        Dim per_rank(9) As Decimal
        Dim quant_fatores As Integer = 0

        connection.Close()
        connection.Open()
        ' VB array bounds are upper indexes, so each factor array below has quant_fatores + 1
        ' slots.
        Command_geral.CommandText = "Select COUNT(fjpr_id) As quant_factores FROM factores_jp_ranking where fjpr_tr_id = " & id_ranking & ""
        Leitor_TR_I = Command_geral.ExecuteReader
        If Leitor_TR_I.Read Then
            quant_fatores = Leitor_TR_I.Item("quant_factores")
        End If

        connection.Close()

        Dim Pts_ranking() As Decimal = New Decimal(quant_fatores) {}

        Dim ren1() As Decimal = New Decimal(quant_fatores) {}
        Dim ren3() As Decimal = New Decimal(quant_fatores) {}
        Dim fator_fmj() As Decimal = New Decimal(quant_fatores) {}
        Dim fator_fmp() As Decimal = New Decimal(quant_fatores) {}
        Dim fator_fmpp() As Decimal = New Decimal(quant_fatores) {}

        connection.Open()
        Command_geral.CommandText = Nothing
        ' per_rank(1) to per_rank(9) hold the ranking's percentages indexed by ft_valor 1 to 9,
        ' slot 0 stays 0. rk_fac_man is converted via Decimal to a Byte, and only the value 1
        ' selects the manual scoring branches. Pts_premiacao is added to every score.
        Command_geral.CommandText = "Select * FROM ranking WHERE rk_id = " & id_ranking & ""
        Leitor_TR_I = Command_geral.ExecuteReader
        Try
            If Leitor_TR_I.Read Then
                per_rank(1) = Leitor_TR_I.Item("rk_perc_col1")
                per_rank(2) = Leitor_TR_I.Item("rk_perc_col2")
                per_rank(3) = Leitor_TR_I.Item("rk_perc_col3")
                per_rank(4) = Leitor_TR_I.Item("rk_perc_col4")
                per_rank(5) = Leitor_TR_I.Item("rk_perc_col5")
                per_rank(6) = Leitor_TR_I.Item("rk_perc_col6")
                per_rank(7) = Leitor_TR_I.Item("rk_perc_col7")
                per_rank(8) = Leitor_TR_I.Item("rk_perc_col8")
                per_rank(9) = Leitor_TR_I.Item("rk_perc_col9")
                manual = Convert.ToByte(CDec(Leitor_TR_I.Item("rk_fac_man")))
                Pts_premiacao = Leitor_TR_I.Item("rk_pts_pre")
            End If
            connection.Close()

        Catch ex As Exception
            connection.Close()
            Frm_espera.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try

        connection.Close()
        connection.Open()
        Command_geral.CommandText = Nothing

        ' One row per entry (mo_entrada = 1) of each tournament in the ranking. ft_valor becomes
        ' 9999 when no chip row matches the entry's card, and the name is "apelido-nome" when
        ' cl_apelido isn't empty. Ordering by tournament keeps each tournament's rows together,
        ' which the head_ant change test needs.
        Command_geral.CommandText = " Select  torneio.`tr_id` As trk_tr_id, IFNULL(fichas_torneio.`ft_valor`,9999) As ft_valor, if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome, torneio.`tr_garantidos` As tr_garantidos, movimento.`mo_cx_id` As mo_cx_id  " _
        & " FROM `torneio_ranking` torneio_ranking INNER JOIN " _
        & "`ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id` INNER JOIN " _
        & "`torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id` LEFT OUTER JOIN " _
        & "`movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat` LEFT OUTER JOIN " _
        & "`fichas_torneio` fichas_torneio On torneio.`tr_id` = fichas_torneio.`ft_torneio_id` And " _
        & "fichas_torneio.`ft_cartao` = movimento.`mo_cartao` INNER JOIN " _
        & "`cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf` WHERE trk_rk_id=" & id_ranking _
        & " And   movimento.`mo_entrada` = 1" & quer_join & quer_torn & " order by torneio.`tr_id`,ft_valor "

        Try
            Leitor_TR_I = Command_geral.ExecuteReader
        Catch ex As Exception
            Frm_espera.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim Quant_jog_torneio As Integer = 0
        Dim pts_torneio As Integer = 0
        Dim Pts_soma As Decimal = 0.0
        Dim pts As Integer = 0

        Dim Torneio_Pontuaram(1500) As Integer
        total_final = 0

        Dim nome As String = Nothing

        id_torneio = Nothing

        Dim vez As Integer = 0
        Dim head_ant As Integer = 0
        Dim h_torne As Integer = 0
        Dim premiacao As Decimal = 0.0
        Dim fmp3 As Decimal = 0.0
        Dim ren4 As Decimal = 0.0
        Dim sq As String = Nothing

        Dim linha_inicial As Integer = 0
        Dim linha As Integer = 0
        Dim col_anterior As Integer = 0

        ' Writes go through this separate connection because Leitor_TR_I keeps connection busy.
        ' The transaction makes every insert and update one unit, committed after the last row.
        Dim Connection13 As New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
        Dim mySqlTransaction As MySqlTransaction = Nothing


        Connection13.Open()

        mySqlTransaction = Connection13.BeginTransaction()

        Dim quant_col As Integer = 0

        Dim achou_fator As Boolean = False


        Try

            Dim coluna As Integer = 0

            While fim = 0

                If Leitor_TR_I.Read Then
                    id_torneio = Leitor_TR_I.Item("trk_tr_id")
                    nome = Leitor_TR_I.Item("cl_nome")
                    pts = Leitor_TR_I.Item("ft_valor")
                    i_caixa = Leitor_TR_I.Item("mo_cx_id")

                    ' head_ant starts at 0, so the first row and every change of tournament reload
                    ' prize data through Premiacao and reset the multipliers.
                    If head_ant <> id_torneio Then

                        linha_inicial += 1

                        ModuloRANKING_GERAL.Premiacao()
                        coluna = 0
                        fmp3 = 0
                        ren4 = 0

                        connection3.Close()
                        connection3.Open()

                        Command2.CommandText = "Select count(mo_entrada) As quant_jog from movimento where mo_codmat = " & id_torneio & " And mo_entrada = 1 And mo_ma_status = 'T'"
                        Data_Reader = Command2.ExecuteReader
                        If Data_Reader.Read Then
                            quant_jog_torneio = CInt(Data_Reader.Item("quant_jog"))
                        End If
                        connection3.Close()
                        connection3.Open()
                        ' A count of zero reuses the last nonzero count kept in vez, which is 0
                        ' before any tournament has one.
                        If quant_jog_torneio > 0 Then
                            vez = quant_jog_torneio
                        Else
                            quant_jog_torneio = vez
                        End If

                        connection3.Close()
                        connection3.Open()
                        Command2.CommandText = "Select count(ft_valor) As qtd_jog_com_col from fichas_torneio where ft_torneio_id = " & id_torneio & " And ft_valor > 0"
                        Try
                            Data_Reader = Command2.ExecuteReader
                        Catch ex As Exception
                            Frm_espera.Close()
                            MsgBox(ex.Message)
                            Exit Sub
                        End Try
                        quant_col = 0
                        If Data_Reader.Read Then
                            quant_col = Data_Reader.Item("qtd_jog_com_col")
                        End If

                        ' Example: 20 entries with 17 positive ft_valor values reports 3 players
                        ' without a place.
                        If quant_col < quant_jog_torneio Then
                            quant_col = quant_jog_torneio - quant_col
                            Frm_espera.Close()
                            MsgBox("O torneio de : Nº " & id_torneio & " possui " & quant_col & " jogador(es) sem colocação(ões).")
                            Frm_espera.Show()
                            Frm_espera.Refresh()

                        End If

                        connection3.Close()
                        connection3.Open()
                        ' Takes one factor row whose upper bound fjpr_fmj2 is at least the entry
                        ' count. With no match, fmp3 stays at the 0 set above. A zero
                        ' becomes 1 so the product stays neutral.
                        Command2.CommandText = "SELECT fjpr_fmp FROM factores_jp_ranking where fjpr_fmj2 >=" & quant_jog_torneio & " And fjpr_tr_id=" & id_ranking & " limit 1"
                        Data_Reader = Command2.ExecuteReader
                        If Data_Reader.Read Then
                            fmp3 = Data_Reader.Item("fjpr_fmp")
                        End If

                        connection3.Close()

                        If fmp3 = 0 Then
                            fmp3 = 1
                        End If

                        connection3.Close()
                        connection3.Open()
                        ' ren4 is chosen by the prize pool cut to an integer, e.g. 1500.4 is
                        ' looked up as 1500; a missing or zero value becomes 1.
                        Command2.CommandText = "SELECT fjpr_fmpp FROM factores_jp_ranking where fjpr_fmp2 >=" & CInt(Valor_Premiacao) & " And fjpr_tr_id=" & id_ranking & " limit 1"
                        Data_Reader = Command2.ExecuteReader
                        If Data_Reader.Read Then
                            ren4 = Data_Reader.Item("fjpr_fmpp")
                        End If

                        connection3.Close()

                        If ren4 = 0 Then
                            ren4 = 1
                        End If

                    End If

                    If pts > 0 And pts < 10 Then
                        coluna += pts
                    End If

                    head_ant = id_torneio

                    ' Conversão do ranking de ponto para o novo
                    pts_torneio = CInt(500 * fmp3 * ren4)
                    col_anterior = 0

                    If tr_per_acres_rank <> 0 Then
                        col_anterior = CInt(pts_torneio * (tr_per_acres_rank / 100))
                        pts_torneio = CInt((500 * fmp3 * ren4) + col_anterior)

                    End If

                    Dim ren2 As Double = 0
                    i = 0

                    ' ft_valor 1 to 9 picks that place's percentage. Anything else, including 0
                    ' and the 9999 default, gives 0. achou_fator changes only on place 1 and
                    ' otherwise keeps its value from earlier rows.
                    If pts = 1 Then

                        ren2 = per_rank(1) / 100

                        If ren2 = 0 Then
                            achou_fator = False
                        Else
                            achou_fator = True
                        End If

                    ElseIf pts = 2 Then
                        ren2 = per_rank(2) / 100
                    ElseIf pts = 3 Then
                        ren2 = per_rank(3) / 100
                    ElseIf pts = 4 Then
                        ren2 = per_rank(4) / 100
                    ElseIf pts = 5 Then
                        ren2 = per_rank(5) / 100
                    ElseIf pts = 6 Then
                        ren2 = per_rank(6) / 100
                    ElseIf pts = 7 Then
                        ren2 = per_rank(7) / 100
                    ElseIf pts = 8 Then
                        ren2 = per_rank(8) / 100
                    ElseIf pts = 9 Then
                        ren2 = per_rank(9) / 100
                    Else
                        ren2 = 0

                    End If

                    If pts_torneio = 0 Then
                        pts_torneio = 1
                    End If

                    ' Manual scoring with both multipliers neutral, which also happens when
                    ' neither lookup found a row. For example, a 30 percent place with
                    ' Pts_premiacao 10 scores 0.3 × 500 + 10 = 160.
                    If manual = 1 And ren4 = 1 And fmp3 = 1 Then


                        If ren2 > 0 Then
                            Pts_soma = ren2 * 500 + Convert.ToDouble(Pts_premiacao)
                        Else
                            If achou_fator = True Then
                                Pts_soma = Pts_premiacao
                            Else
                                Pts_soma = (quant_jog - pts) + Pts_premiacao + 1
                            End If

                        End If


                    ElseIf manual = 1 Then
                        ' Places 1 to 9 with a percentage take it of pts_torneio minus
                        ' col_anterior, so the increase is not counted twice before the step below
                        ' applies it. E.g. 900 with 20 percent gives 180 + Pts_premiacao.
                        If pts < 10 Then
                            If ren2 > 0 Then
                                Pts_soma = ren2 * (pts_torneio - col_anterior) + Convert.ToDouble(Pts_premiacao)
                            Else
                                Pts_soma = ((quant_jog - pts) * fmp3 * ren4) + Pts_premiacao

                            End If

                        Else
                            ' Large ft_valor values go negative: 20 players, 9999 and
                            ' Pts_premiacao 10 give -9968, later clamped to 0.
                            Pts_soma = (quant_jog - pts) + Pts_premiacao + 1

                        End If

                    Else
                        ' Non-manual: for 20 players and place 3 at 15 percent, 15 + 17 +
                        ' Pts_premiacao + 1. From 10 up, ren2 is always 0 here, so only
                        ' Pts_premiacao remains.
                        If pts < 10 Then
                            Pts_soma = ren2 * 100 + (quant_jog - pts) + Convert.ToDouble(Pts_premiacao) + 1
                        Else
                            Pts_soma = ren2 + Convert.ToDouble(Pts_premiacao)
                        End If
                    End If

                    ' Raises the score by the tournament's percentage, e.g. 160 with 10 becomes
                    ' 176.
                    If tr_per_acres_rank <> 0 Then
                        Pts_soma = Pts_soma * (1 + (tr_per_acres_rank / 100))
                    End If

                    If Pts_soma < 0 Then
                        Pts_soma = 0
                    End If

                    i = 0

                    ' Stops at the player's slot or at the first empty one. Slots fill in order
                    ' with linha, so an empty slot means a new player.
                    For i = 0 To 1499
                        If nome = head_nome(i) Then
                            Exit For
                        End If

                        If head_nome(i) = Nothing Then
                            Exit For
                        End If
                    Next
                    h_torne = 0
                    Dim col_jogador_torneio As String = Nothing
                    ' Finds this tournament's column among the first r_quant + 1 slots and builds
                    ' its name with the same replacements used for the create table, so the UPDATE
                    ' or INSERT hits an existing column.
                    Dim h_prim As Integer = r_quant
                    For h_torne = 0 To h_prim
                        If column_name(h_torne) = id_torneio Then

                            If head_1(h_torne) <> Nothing Then
                                head_1(h_torne) = head_1(h_torne).Replace(" ", "_")
                                head_1(h_torne) = head_1(h_torne).Replace("-", "_")
                                head_2(h_torne) = head_2(h_torne).Replace(" ", "_")
                                head_2(h_torne) = head_2(h_torne).Replace("-", "_")

                                col_jogador_torneio += head_1(h_torne) + "_" + head_2(h_torne)
                            End If
                            Exit For
                        End If

                    Next

                    ' Torneio_Pontuaram keeps each player's running total, e.g. 160 then 90 gives
                    ' Total 250. The tournament column is set, not added to, so with several
                    ' entries in one tournament it keeps the last score while Total sums them all.
                    If nome = head_nome(i) And head_nome(i) <> "" Then
                        Torneio_Pontuaram(i) = Torneio_Pontuaram(i) + CInt(Pts_soma)

                        sq = "UPDATE rank SET `" & col_jogador_torneio & "`=" & CInt(Pts_soma) & ", Total=" & Torneio_Pontuaram(i) & " WHERE id= " & i
                    Else
                        ' New players get id linha, which matches their head_nome slot so later
                        ' rows can update the same row by id.
                        sq = "insert into rank (id,jogador,`" & col_jogador_torneio & "`,Total) values (" & linha & ",@jogador," & CInt(Pts_soma) & "," & CInt(Pts_soma) & ")"
                        Torneio_Pontuaram(linha) = CInt(Pts_soma)
                        head_nome(linha) = nome
                        linha += 1

                    End If

                    ' Every statement joins the transaction; @jogador is only referenced by the
                    ' INSERT text.
                    Dim command19 As New MySqlCommand(sq, Connection13, mySqlTransaction)
                    command19.Parameters.AddWithValue("@jogador", nome)
                    command19.ExecuteNonQuery()
                Else
                    Exit While

                End If

            End While

            mySqlTransaction.Commit()

        Catch ex As MySql.Data.MySqlClient.MySqlException

            Frm_espera.Close()
            MsgBox(ex.Message)
            mySqlTransaction.Rollback()
            Exit Sub
        Finally
            Connection13.Close()
        End Try

        Connection13.Close()

        '***** PONTUAÇÃO ***** pontos

        connection.Close()

        Dim Rank_mostra As MySqlCommand = connection.CreateCommand
        Dim sSelect As String = Nothing
        Dim dtTable As New DataTable


        connection.Close()
        connection.Open()

        ' Sorted by total, highest first, ties by name.
        sSelect = "SELECT * FROM rank order by total desc, jogador"

        Rank_mostra.CommandType = CommandType.Text
        Rank_mostra.CommandText = sSelect

        dtTable.Load(Rank_mostra.ExecuteReader)

        ' Starts Formatting DataGridView for datasource
        FrmRelatorios.DataGridView12.Columns.Clear()
        FrmRelatorios.DataGridView12.Rows.Clear()
        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()
        With FrmRelatorios.DataGridView12
            .DataSource = dtTable
        End With

        ' Sets Hide Columns
        FrmRelatorios.DataGridView12.Columns(0).Visible = False
        FrmRelatorios.DataGridView12.ReadOnly = True
        connection.Close()


        connection.Open()
        ' After the report, r_quant becomes the number of players in rank.
        Command_geral.CommandText = "Select count(id) As quant from rank"
        Leitor_TR_I = Command_geral.ExecuteReader
        If Leitor_TR_I.Read Then
            r_quant = Leitor_TR_I.Item("quant")
        End If
        connection.Close()

        Try

        Catch ex As MySql.Data.MySqlClient.MySqlException
            Frm_espera.Close()
            MsgBox("Error: " & ex.ToString)
            Frm_espera.Show()
            Frm_espera.Refresh()
        Finally
            ' Column 1 is JOGADOR, passed to FreezeBand1 after the grid is bound.
            FrmRelatorios.FreezeBand1(FrmRelatorios.DataGridView12.Columns.Item(1))
        End Try

        connection.Close()

        dtTable = Nothing

    End Sub

    ''' <summary>
    ''' Loads prize data for the tournament in id_torneio into the module fields, so the caller must
    ''' set id_torneio first. One query sums mo_valor over the tournament's movimento rows, reads
    ''' the tournament's fee settings, and counts entries in a subquery.
    ''' </summary>
    Public Sub Premiacao()

        Total_valor = 0.0
        tr_taxa_dealer = 0.0
        tr_taxa = 0.0
        quant_jog = 0
        tr_garantidos = 0.0
        tr_per_acres_rank = 0
        Valor_Dealer = 0.0
        Valor_Taxa = 0.0
        Valor_Premiacao = 0.0
        tr_valor = 0.0

        ' Uses connection2 so it can run while Ranking holds readers on connection and
        ' connection3.
        Dim Command As MySqlCommand = connection2.CreateCommand
        Dim Leitor As MySqlDataReader = Nothing

        connection2.Close()
        connection2.Open()

        Command.CommandText = "SELECT sum(mo_valor) as Total_valor ,tr_taxa_dealer,tr_taxa,tr_garantidos,tr_per_acres_rank, " _
        & "(SELECT count(mo_entrada) from movimento Where mo_codmat=" & id_torneio & " and mo_entrada=1) as quant_jog " _
        & "from movimento,torneio Where mo_codmat=" & id_torneio _
        & "  and tr_id=mo_codmat"

        Leitor = Command.ExecuteReader
        If Leitor.Read Then

            Total_valor = Leitor.Item("Total_valor")

            tr_taxa_dealer = Leitor.Item("tr_taxa_dealer")
            tr_taxa = Leitor.Item("tr_taxa")
            quant_jog = Leitor.Item("quant_jog")
            tr_garantidos = Leitor.Item("tr_garantidos")
            tr_per_acres_rank = Leitor.Item("tr_per_acres_rank")

        End If

        ' Example: 20 entries at a dealer fee of 5 gives 100.
        Valor_Dealer = quant_jog * tr_taxa_dealer

        ' tr_taxa is a percentage of the total: 10 on 2000 gives 200.
        Valor_Taxa = tr_taxa * Total_valor / 100

        ' tr_valor is reset to 0 at the start of this sub and not set again, so this is the total
        ' minus Valor_Taxa, e.g. 2000 − 200 = 1800.
        Valor_Premiacao = Total_valor - tr_valor - Valor_Taxa

        ' The guaranteed amount is a floor: 1800 with tr_garantidos 2500 becomes 2500, which the
        ' ren4 lookup then uses.
        If Valor_Premiacao < tr_garantidos Then
            Valor_Premiacao = tr_garantidos
        End If

        connection2.Close()

    End Sub
End Module
