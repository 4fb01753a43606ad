' Builds a points ranking for the ranking chosen in FrmRelatorios and shows it in DataGridView12.
' Ranking first reads the ranking's tournaments in date order, then drops and recreates a MySQL
' table named rank with one integer column per tournament. It then scores every entry row and
' writes those scores in one transaction on a separate connection. Finally it loads the table
' sorted by total. Module fields carry state between steps: head arrays and dtorneio map
' tournament slots to column names, and id_torneio and Players pass data to and from
' Players_kings. The tournament list must therefore be read before the table is created and before
' scoring.
Imports Controle.MetodoConexao
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices

Module ModuloRANKING_388

    Dim id_ranking As Integer = 0
    ''' <summary>
    ''' Players is written by Players_kings for the current id_torneio and read by the points
    ''' formula, so id_torneio must be set before each call.
    ''' </summary>
    Dim Players As Integer = 0

    ''' <summary>
    ''' r_quant first holds the tournament count and bounds the column search during scoring; at the
    ''' end it is overwritten with the number of rows in rank.
    ''' </summary>
    Dim r_quant As String = String.Empty
    Dim Quant_torneio As String = String.Empty


    ''' <summary>
    ''' The head arrays are indexed by tournament slot, starting at 1. head_1 holds "id dd-mm" and
    ''' head_2 the tournament name, and together they form each column name of rank. Index 0 holds
    ''' labels that the column loops, which start at 1, never read.
    ''' </summary>
    Dim head_2(500) As String
    Dim head_3(500) As String
    Dim head_4(500) As String
    Dim head_1(500) As String
    Dim dataini As String = String.Empty
    Dim datafim As String = String.Empty
    ''' <summary>
    ''' fim is only compared with 0 and never changed here, so both Do While fim = 0 loops end only
    ''' through Exit Do when their reader has no more rows.
    ''' </summary>
    Dim fim As Integer = 0

    ''' <summary>
    ''' id_torneio is a String shared with Players_kings and compared against the ids stored in
    ''' dtorneio.
    ''' </summary>
    Dim id_torneio As String = String.Empty
    Dim total_final As Integer = 0
    Dim i_caixa As String = String.Empty
    ''' <summary>
    ''' The module-level i serves as a loop counter in several places and, after the player search,
    ''' as the player's slot; Players_kings does not touch it.
    ''' </summary>
    Dim i As Integer = 0

    ''' <summary>
    ''' Needs a Cbo_Id_ranking text whose last dash-separated part is numeric. The tournament and
    ''' player combos act as optional filters.
    ''' </summary>
    Friend Sub Ranking()

        ' A failed check triggers one attempt to open the local connection, and the report ends
        ' silently if it still fails.
        If Not MetodoConexao.ConectarLocal Then

            MetodoConexao.MysqlLocalConexao()
        End If

        If Not MetodoConexao.ConectarLocal Then
            Exit Sub
        End If

        id_ranking = 0

        Dim command_teste As MySqlCommand = MetodoConexao.connection3.CreateCommand
        Dim reader_local As MySqlDataReader = Nothing

        FrmRelatorios.DataGridView12.DataSource = Nothing

        ' A combo text with no dash is cleared, so the later blank checks treat it as no filter;
        ' for example, a bare "Torneio" becomes Nothing.
        Dim i_res1 As String() = FrmRelatorios.Cbo_torneios.Text.Split("-")
        If i_res1.Count = 1 Then
            FrmRelatorios.Cbo_torneios.Text = Nothing
        End If
        Dim j_res1 As String() = FrmRelatorios.Cbo_jogadores.Text.Split("-")
        If j_res1.Count = 1 Then
            FrmRelatorios.Cbo_jogadores.Text = Nothing
        End If


        FrmRelatorios.fr_dataini.CustomFormat = "yyyy-MM-dd"
        FrmRelatorios.fr_datafim.CustomFormat = "yyyy-MM-dd"

        FrmRelatorios.DataGridView12.Rows.Clear()
        FrmRelatorios.DataGridView12.DataSource = Nothing
        FrmRelatorios.DataGridView12.Columns.Clear()
        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()

        Dim command As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        If Trim(FrmRelatorios.Cbo_Id_ranking.Text) = Nothing Then
            Exit Sub
        Else
            Dim ii_res1 As String() = FrmRelatorios.Cbo_Id_ranking.Text.Split("-")
            Try
                ' The id is the part after the last dash. Text without a dash, or a non-numeric id,
                ' ends the report silently.
                id_ranking = ii_res1(Math.Max(ii_res1.Length - 1, 1))
            Catch ex As Exception
                Exit Sub
            End Try
        End If

        Dim cond_tor As String = Nothing
        If Trim(FrmRelatorios.Cbo_torneios.Text) <> Nothing Then
            cond_tor = " And   trk_tr_id = @trk_tr_id"
            ' The tournament id is taken after the last dash. The parameter stays on command for
            ' every later query, because the same command object is reused.
            command.Parameters.AddWithValue("@trk_tr_id", i_res1(Math.Max(i_res1.Length - 1, 1)))
        End If

        Dim cond_jog As String = Nothing
        If Trim(FrmRelatorios.Cbo_jogadores.Text) <> Nothing Then
            cond_jog = " And   mo_cpf = @mo_cpf"
            ' The CPF is the second dash-separated segment, trimmed; for example, "X - 123" gives
            ' "123", and any further segments are ignored.
            command.Parameters.AddWithValue("@mo_cpf", Trim(j_res1(1)))
        End If

        ' Closing and reopening before each query discards the previous reader, since a
        ' MySqlConnection allows only one open reader at a time.
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        ' COUNT without GROUP BY returns a single row, whose quant is the number of tournament
        ' links for this ranking after the tournament filter.
        command.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome, count(tr_id) as quant From torneio, torneio_ranking Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & cond_tor & " order by tr_data"

        reader = command.ExecuteReader()
        If reader.Read Then
            r_quant = reader("quant")
            Quant_torneio = reader("quant")
        End If

        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        ' This query returns one row per tournament in date order and is consumed by the
        ' column-building loop below.
        command.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,tr_garantidos,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome  From torneio, torneio_ranking Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & cond_tor & " order by tr_data"

        reader = command.ExecuteReader()

        ' The string count is compared numerically, so "0" shows the message and ends the report.
        If Quant_torneio = 0 Then
            Frm_espera.Close()
            MsgBox("Não existe torneios neste ranking ")
            Exit Sub
        End If

        Dim namefield As String = Nothing
        ' Nome_jogador and Total are parallel arrays indexed by player slot; a slot's index is
        ' also the id of that player's row in rank.
        Dim Nome_jogador(1500) As String
        ' c is the next tournament slot; slot 0 belongs to the player column.
        Dim c As Integer = 1
        Dim dtorneio(500) As String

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

        head_1(0) = "Torneio"

        head_2(0) = "Jogador"
        dataini = Nothing
        datafim = Nothing
        Dim codtorneio As String = Nothing

        ' Each tournament row fills the head arrays at slot c, names the grid column, stores its
        ' id in dtorneio(c) and extends codtorneio. For example, ids 5, 8 and 12 give "(5,8,12".
        ' The For limit only repeats the inner pass; reading continues until the reader is empty.
        Do While fim = 0
            For i = 0 To 200
                Try
                    If reader.Read Then
                        namefield = reader("Torneio")
                        id_torneio = reader("tr_id")
                        head_1(c) = reader("Head_1")
                        head_2(c) = reader("tr_nome")
                        head_1(c) = RTrim(head_1(c))
                        head_2(c) = RTrim(head_2(c))

                        head_3(c) = reader("Head_1")
                        head_4(c) = reader("tr_nome")
                        head_3(c) = RTrim(head_3(c))
                        head_4(c) = RTrim(head_4(c))

                        FrmRelatorios.DataGridView12.Columns(c).Name = namefield
                        FrmRelatorios.DataGridView12.Columns(c).Width = 250
                        FrmRelatorios.DataGridView12.Columns(c).ReadOnly = True

                        dtorneio(c) = id_torneio
                        If c = 1 Then
                            dataini = reader("Data")
                            codtorneio = "(" & id_torneio
                        Else
                            codtorneio = codtorneio & "," & id_torneio
                        End If

                        datafim = reader("Data")

                        c = c + 1
                    Else
                        Exit Do
                    End If

                    ' After each row the grid grows to c+1 columns, and the last one is named
                    ' TOTAL. After three tournaments the columns are Jogador, the three
                    ' tournaments and TOTAL.
                    FrmRelatorios.DataGridView12.Enabled = True
                    FrmRelatorios.DataGridView12.ReadOnly = True
                    FrmRelatorios.DataGridView12.ColumnCount = c + 1
                    FrmRelatorios.DataGridView12.Columns(c).Name = "TOTAL"
                    FrmRelatorios.DataGridView12.Columns(c).Width = 250
                    FrmRelatorios.DataGridView12.Columns(c).ReadOnly = True

                Catch myerror As MySqlException

                    ' On a MySqlException the message is shown and the wait form is reopened, so
                    ' the loop moves on to the next read.
                    Frm_espera.Close()
                    MsgBox("Error: " & myerror.ToString)
                    Frm_espera.Show()
                    Frm_espera.Refresh()

                Finally

                End Try

            Next

        Loop

        ' Closes the id list, turning "(5,8,12" into "(5,8,12)".
        codtorneio = codtorneio & ")"

        FrmRelatorios.DataGridView12.Refresh()

        'drop da tabela 
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        ' A failed drop, such as when the table does not exist yet, is ignored, so creation still
        ' proceeds.
        Try
            command.CommandText = "drop table rank "
            reader = command.ExecuteReader()
        Catch myerror As Exception

        End Try
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        command.CommandText = Nothing

        ' Spaces and dashes become underscores in head_1 and head_2 in place. For example, "12
        ' 05-03" with "Noite Especial" becomes the column `12_05_03_Noite_Especial`. Scoring later
        ' rebuilds the same name from these arrays.
        For i = 1 To 499

            If Not head_1(i) = Nothing Then

                head_1(i) = head_1(i).Replace(" ", "_")
                head_1(i) = head_1(i).Replace("-", "_")
                head_2(i) = head_2(i).Replace(" ", "_")
                head_2(i) = head_2(i).Replace("-", "_")

                command.CommandText = command.CommandText & "`" & head_1(i) & "_" & head_2(i) & "` integer DEFAULT 0,"
            End If

        Next

        ' The column list built above already ends with a comma, so TOTAL follows it directly. The
        ' key is the pair (Jogador, id).
        command.CommandText = "create table rank (id integer default 0,JOGADOR varchar(100) not null DEFAULT ' ', " & command.CommandText & " TOTAL integer default 0,  PRIMARY KEY (`Jogador`,`id`))"

        reader = command.ExecuteReader()

        MetodoConexao.connection.Close()

        Dim colocacao As Integer = 0
        Dim pontos_pre As Decimal = 0D
        Dim quant_factores As Integer = 0

        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        'Pega a quantidade de factores da bonificação jp
        command.CommandText = "Select COUNT(fjpr_id) As quant_factores FROM factores_jp_ranking where fjpr_tr_id = " & id_ranking & ""
        ' Stores the number of factores_jp_ranking rows whose fjpr_tr_id equals the ranking id in
        ' quant_factores.
        reader = command.ExecuteReader()
        If reader.Read Then
            quant_factores = reader("quant_factores")
        End If
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        command.CommandText = Nothing
        ' pontos_pre is the ranking's base points added to every scored row; a read error leaves
        ' it at 0.
        command.CommandText = "Select * FROM ranking WHERE rk_id = " & id_ranking & ""
        reader = command.ExecuteReader()
        Try
            If reader.Read Then
                pontos_pre = reader("rk_pts_pre")
            End If
            MetodoConexao.connection.Close()
        Catch ex As Exception

        End Try
        MetodoConexao.connection.Close()

        MetodoConexao.connection.Open()
        command.CommandText = Nothing


        ' Returns one row per entry (mo_entrada = 1) in the ranking's tournaments, ordered by
        ' tournament and then position. A missing chip record gives ft_valor 9999, which sorts
        ' last. The name is "apelido-nome" when a nickname exists.
        command.CommandText = " Select  torneio.`tr_id` As trk_tr_id, IFNULL(fichas_torneio.`ft_valor`,9999) As ft_valor, if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome, torneio.`tr_garantidos` As tr_garantidos, movimento.`mo_cx_id` As mo_cx_id  FROM `torneio_ranking` torneio_ranking INNER JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id` INNER JOIN `torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id` LEFT OUTER JOIN `movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat` LEFT OUTER JOIN `fichas_torneio` fichas_torneio On torneio.`tr_id` = fichas_torneio.`ft_torneio_id` And fichas_torneio.`ft_cartao` = movimento.`mo_cartao` INNER JOIN `cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf` WHERE trk_rk_id=" & id_ranking & " And   movimento.`mo_entrada` = 1" & cond_jog & cond_tor & " order by torneio.`tr_id`,ft_valor "

        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            Frm_espera.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim quant_jog As Integer = 0

        Dim pontos_torneio As Integer = 0


        ' Total(slot) keeps each player's running sum, mirrored in the TOTAL column.
        Dim Total(1500) As Integer
        total_final = 0

        Dim Jogadores As String = Nothing
        id_torneio = 0

        Dim I_quant_jog As Integer = 0
        Dim I_id_torneio As Integer = 0



        Dim comando_ins As String = Nothing
        Dim rproc As Integer = 0
        Dim rank_pos As Integer = 0


        ' All writes to rank go through this separate connection and its transaction, so a
        ' MySqlException during scoring rolls back every insert and update together.
        Dim myconnPOnto As New MySqlConnection("User=" & MetodoLerLogiconINI.UsuarioINI & ";Password=" & MetodoLerLogiconINI.SenhaINI & ";Database=" & MetodoConexao.sCaminho & ";DataSource=" & MetodoConexao.sNomeServ & ";Port=3306;")
        Dim transPonto As MySqlTransaction = Nothing
        myconnPOnto.Open()
        transPonto = myconnPOnto.BeginTransaction()

        Dim qtd_jog_com_col As Integer = 0
        Try
            Dim qtd_jog As Integer = 0
            Do While fim = 0
                If reader.Read Then

                    id_torneio = reader("trk_tr_id")
                    Jogadores = reader("cl_nome")
                    colocacao = CInt(reader("ft_valor"))
                    i_caixa = reader("mo_cx_id")

                    ' Runs once per new tournament, because rows arrive grouped by tournament id.
                    If Not I_id_torneio = id_torneio Then
                        rproc = rproc + 1

                        qtd_jog = 0

                        MetodoConexao.connection3.Close()
                        MetodoConexao.connection3.Open()

                        ' quant_jog counts entries with status 'T'. When it is 0, the previous
                        ' tournament's count in I_quant_jog is used instead.
                        command_teste.CommandText = "Select count(mo_entrada) As quant_jog from movimento where mo_codmat = " & id_torneio & " And mo_entrada = 1 And mo_ma_status = 'T'"

                        reader_local = command_teste.ExecuteReader()
                        If reader_local.Read Then
                            quant_jog = CInt(reader_local("quant_jog"))
                        End If
                        MetodoConexao.connection3.Close()
                        MetodoConexao.connection3.Open()
                        If quant_jog > 0 Then
                            I_quant_jog = quant_jog
                        Else
                            quant_jog = I_quant_jog
                        End If

                        MetodoConexao.connection3.Close()
                        MetodoConexao.connection3.Open()
                        ' Counts placements above 0 in fichas_torneio to warn about unplaced
                        ' entrants.
                        command_teste.CommandText = "Select count(ft_valor) As qtd_jog_com_col from fichas_torneio where ft_torneio_id = " & id_torneio & " And ft_valor > 0"

                        Try
                            reader_local = command_teste.ExecuteReader()
                        Catch ex As Exception
                            Frm_espera.Close()
                            MsgBox(ex.Message)
                            transPonto.Rollback()
                            myconnPOnto.Close()
                            Exit Sub
                        End Try
                        qtd_jog_com_col = 0

                        If reader_local.Read Then
                            qtd_jog_com_col = reader_local("qtd_jog_com_col")
                        End If
                        ' For example, 20 entrants and 17 placements produce a warning about 3
                        ' players without a placement.
                        If qtd_jog_com_col < quant_jog Then
                            qtd_jog_com_col = quant_jog - qtd_jog_com_col
                            MsgBox("O torneio de : Nº " & id_torneio & " possui " & qtd_jog_com_col & " jogador(es) " & "sem colocação(ões).")
                        End If
                    End If

                    If colocacao > 0 And colocacao < 10 Then
                        qtd_jog = qtd_jog + colocacao
                    End If

                    I_id_torneio = id_torneio

                    i = 0
                    ' Refreshes Players for the current id_torneio on every row, not only on a
                    ' tournament change.
                    Players_kings()

                    ' Rows with no chip record carry 9999, which still passes this test. With
                    ' Players=16 and quant_jog=16 they give 9×4÷99.995×2 ≈ 0.72, and with
                    ' pontos_pre=10, CInt rounds 10.72 to 11.
                    If colocacao > 0 Then
                        ' Points per row are 9 × √Players ÷ √position × entrants^0.25, plus the
                        ' ranking's base points. For example, Players=16, position=4 and
                        ' quant_jog=16 give 9×4÷2×2 = 36, and with pontos_pre=10 that is 46. When
                        ' colocacao is 0 or less, the row scores no points.
                        pontos_torneio = CInt(9 * ((Players ^ (0.5)) / (colocacao ^ (0.5)) * (quant_jog ^ (0.25))) + pontos_pre)
                    Else
                        pontos_torneio = 0
                    End If
                    i = 0

                    i = 0

                    ' Names are appended to Nome_jogador in order, with no gaps. The search stops at
                    ' the first match or the first empty slot, which is also where a new player
                    ' would go.
                    Do While i <= 1499
                        'pesquisar
                        If Jogadores = Nome_jogador(i) Then Exit Do
                        If Nome_jogador(i) = Nothing Then Exit Do
                        i = i + 1
                    Loop

                    Dim sql_pontos_tor As MySqlCommand

                    Dim cont_coun As Integer = 0

                    Dim col_jogador_torneio As String = Nothing
                    ' The tournament count from the first query is the highest dtorneio slot to
                    ' search.
                    Dim j_res As Integer = r_quant
                    cont_coun = 0

                    ' Finds the slot whose stored id matches the row's tournament and rebuilds the
                    ' same column name used in CREATE TABLE; slot 0 is empty and never matches.
                    Do While cont_coun <= j_res
                        If dtorneio(cont_coun) = id_torneio Then
                            If Not head_1(cont_coun) = Nothing Then

                                head_1(cont_coun) = head_1(cont_coun).Replace(" ", "_")
                                head_1(cont_coun) = head_1(cont_coun).Replace("-", "_")
                                head_2(cont_coun) = head_2(cont_coun).Replace(" ", "_")
                                head_2(cont_coun) = head_2(cont_coun).Replace("-", "_")

                                col_jogador_torneio = col_jogador_torneio & head_1(cont_coun) & "_" & head_2(cont_coun)

                            End If

                            Exit Do
                        End If

                        cont_coun += 1
                    Loop


                    ' id in rank is always the player's slot in Nome_jogador and Total, because
                    ' inserts use rank_pos for both. An UPDATE can therefore address the row by
                    ' the search index i.
                    If Jogadores = Nome_jogador(i) And Not Nome_jogador(i) = "" Then
                        Total(i) = Total(i) + pontos_torneio

                        ' The tournament column is set to this row's points, while Total
                        ' accumulates across all of the player's rows.
                        comando_ins = "UPDATE rank SET `" & col_jogador_torneio & "`=" & pontos_torneio & ",Total=" & Total(i) _
                                & " WHERE id= " & i
                    Else
                        ' A new player takes slot rank_pos, which equals the empty slot the search
                        ' stopped at. For example, the first player gets id 0 and Total(0).
                        comando_ins = "insert into rank (id,jogador,`" & col_jogador_torneio & "`,Total) values (" &
                                        rank_pos & ",@jogador," & pontos_torneio & "," & pontos_torneio & ")"

                        Total(rank_pos) = pontos_torneio
                        Nome_jogador(rank_pos) = Jogadores
                        rank_pos += 1
                    End If
                    ' Each statement is bound to transPonto. The @jogador parameter is added for
                    ' both forms but appears only in the insert.
                    sql_pontos_tor = New MySqlCommand(comando_ins, myconnPOnto, transPonto)
                    sql_pontos_tor.Parameters.AddWithValue("@jogador", Jogadores)
                    sql_pontos_tor.ExecuteNonQuery()

                Else
                    Exit Do
                End If
            Loop
            ' Nothing is visible in rank to other connections until this commit.
            transPonto.Commit()

        Catch myerror As MySqlException

            ' On a MySqlException all of this run's scoring is undone and the report ends.
            Frm_espera.Close()
            MsgBox(myerror.Message)
            transPonto.Rollback()
            myconnPOnto.Close()
            Exit Sub

        End Try

        myconnPOnto.Close()

        MetodoConexao.connection.Close()
        'criar command da tabela
        Dim commad_rank As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim var_jogador As String = Nothing

        Dim datatable As DataTable = New DataTable()
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        ' Players are ordered by total, highest first, with ties broken by name.
        var_jogador = "SELECT * FROM rank order by total desc, jogador"
        commad_rank.CommandType = CommandType.Text
        commad_rank.CommandText = var_jogador
        datatable.Load(commad_rank.ExecuteReader())
        FrmRelatorios.DataGridView12.Columns.Clear()
        FrmRelatorios.DataGridView12.Rows.Clear()
        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()
        With FrmRelatorios.DataGridView12
            .DataSource = datatable
        End With

        ' Column 0 is the internal id slot, so only JOGADOR, the tournament columns and TOTAL
        ' remain visible.
        FrmRelatorios.DataGridView12.Columns(0).Visible = False
        FrmRelatorios.DataGridView12.ReadOnly = True

        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        'definir as rows emq que vao ficar 

        command.CommandText = "Select count(id) As quant from rank"
        ' r_quant now holds the number of ranked players.
        reader = command.ExecuteReader()
        If reader.Read Then
            r_quant = reader("quant")
        End If

        MetodoConexao.connection.Close()
        Try

        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.ToString)
        Finally
            ' The Finally always passes the JOGADOR column, index 1 of the bound table, to
            ' FreezeBand1.
            FrmRelatorios.FreezeBand1(FrmRelatorios.DataGridView12.Columns(1))
        End Try

        MetodoConexao.connection.Close()
        ' The shared connection is left open when the method returns.
        MetodoConexao.connection.Open()

        datatable = Nothing
    End Sub


    ''' <summary>
    ''' Counts the chip records of the tournament in id_torneio and stores the result in Players,
    ''' using connection5 so the readers open on Ranking's other connections are not disturbed.
    ''' </summary>
    Sub Players_kings()

        Dim command As MySqlCommand = connection5.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()
        command.CommandText = Nothing
        ' COUNT(ft_valor) counts only rows whose ft_valor is not null; for example, 16 such rows
        ' give Players = 16.
        command.CommandText = "Select count(ft_valor) as Players FROM fichas_torneio WHERE ft_torneio_id=" & id_torneio & ""
        reader = command.ExecuteReader()
        If reader.Read Then

            Players = reader("Players")
        End If
        ' If no row is read, Players keeps its value from the previous call.
        connection5.Close()

    End Sub

End Module
