' Builds a points ranking for the ranking chosen in FrmRelatorios and shows it in DataGridView12.
' Ranking first reads the ranking's tournaments in date order to name grid columns and fill the
' head arrays. It then drops and recreates a MySQL table named rank with one integer column per
' tournament. Next it walks the player entries of those tournaments and computes points from the
' placement, the entrant count and the ranking's percentage settings, inserting or updating one
' rank row per player inside a transaction. Finally it loads rank ordered by total into the grid,
' and the module-level fields keep their values between calls.
Imports MySql.Data.MySqlClient

Module ModuloRANKING_390
    Private id_ranking As Integer = Nothing
    Private Players As Integer = Nothing
    ''' <summary>
    ''' Holds the tournament count from the first query and bounds the column lookup loop; at the
    ''' end it is overwritten with the number of rows in rank.
    ''' </summary>
    Private r_quant As String = String.Empty
    Private Quant_torneio As String = String.Empty
    ''' <summary>
    ''' Header pieces per tournament, indexed from 1 in date order: head_1 holds "tr_id dd-mm" and
    ''' head_2 the tournament name, later with spaces and hyphens turned into underscores for column
    ''' names, while head_3 and head_4 keep the trimmed text as read. With 501 slots, at most 500
    ''' tournaments fit.
    ''' </summary>
    Private head_2(500) As String
    Private head_3(500) As String
    Private head_4(500) As String
    Private head_1(500) As String
    Private dataini As String = String.Empty
    Private datafim As String = String.Empty
    ''' <summary>
    ''' No code in this module assigns fim, so it stays 0 and both While loops below end only
    ''' through Exit While.
    ''' </summary>
    Private fim As Integer = Nothing
    Private id_torneio As String = String.Empty
    Private total_final As Integer = Nothing
    Private i_caixa As String = String.Empty
    Private i As Integer = Nothing
    Friend Sub Ranking()

        ' The second check stops the report when the local connection still cannot be made after
        ' trying to reconnect.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        If ConectarLocal = False Then

            Exit Sub
        End If


        id_ranking = 0

        Dim trkCmd_2 As MySqlCommand = connection3.CreateCommand
        Dim trkDtR As MySqlDataReader = Nothing
        FrmRelatorios.DataGridView12.DataSource = Nothing

        Dim sfich() As String

        ' Combo texts are split on "-"; a text with no hyphen counts as no selection and is
        ' cleared, so the matching filter is skipped further down.
        sfich = FrmRelatorios.Cbo_torneios.Text.Split("-")
        If sfich.Count = 1 Then FrmRelatorios.Cbo_torneios.Text = Nothing

        Dim sfich_jog() As String

        sfich_jog = FrmRelatorios.Cbo_jogadores.Text.Split("-")
        If sfich_jog.Count = 1 Then FrmRelatorios.Cbo_jogadores.Text = Nothing

        FrmRelatorios.fr_dataini.CustomFormat = "yyyy-MM-dd"
        FrmRelatorios.fr_datafim.CustomFormat = "yyyy-MM-dd"


        FrmRelatorios.DataGridView12.Rows.Clear()
        FrmRelatorios.DataGridView12.DataSource = Nothing
        FrmRelatorios.DataGridView12.Columns.Clear()

        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()

        Dim comando As MySqlCommand = connection.CreateCommand


        If Trim(FrmRelatorios.Cbo_Id_ranking.Text) = Nothing Then Exit Sub
        Try
            ' The id is the last hyphen-separated piece, but never below index 1, so a text with
            ' no hyphen raises an out-of-range error and a non-numeric piece fails the Integer
            ' conversion; both end the routine through the Catch.
            Dim sfich_rk() As String = FrmRelatorios.Cbo_Id_ranking.Text.Split("-")
            id_ranking = sfich_rk(Math.Max(sfich_rk.Length - 1, 1))
        Catch ex As Exception
            Exit Sub
        End Try


        Dim torneio_1 As String
        torneio_1 = Nothing
        If Trim(FrmRelatorios.Cbo_torneios.Text) <> Nothing Then
            torneio_1 = " And   trk_tr_id = @trk_tr_id"
            ' The tournament filter is added to comando once and reused by the later queries on the
            ' same command.
            comando.Parameters.AddWithValue("@trk_tr_id", sfich(Math.Max(sfich.Length - 1, 1)))
        End If

        Dim jogadores_1 As String
        jogadores_1 = Nothing
        If Trim(FrmRelatorios.Cbo_jogadores.Text) <> Nothing Then
            jogadores_1 = " And   mo_cpf = @mo_cpf"
            ' The player filter takes the second piece of the player combo text, trimmed, as the
            ' CPF; jogadores_1 is only placed in the entries query further down.
            comando.Parameters.AddWithValue("@mo_cpf", Trim(sfich_jog(1)))
        End If

        Dim leitor As MySqlDataReader

        ' Closing and reopening the connection before each query discards any reader left open on
        ' it, since a connection serves only one open reader at a time.
        connection.Close()
        connection.Open()
        ' COUNT without GROUP BY always yields a single row with the number of tournament links of
        ' this ranking, after the optional tournament filter.
        comando.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome, count(tr_id) as quant" + " From torneio, torneio_ranking" & " Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & torneio_1 & " order by tr_data"
        leitor = comando.ExecuteReader

        If leitor.Read Then
            r_quant = leitor("quant")
            Quant_torneio = leitor("quant")

        End If
        connection.Close()
        connection.Open()

        ' Same tournaments again, now one row each in date order; this reader stays open and feeds
        ' the column loop below.
        comando.CommandText = "select  DATE_FORMAT(tr_data,'%y-%m-%d') as data,tr_id,tr_garantidos,concat(tr_id,' ',tr_nome,'  ' ,DATE_FORMAT(tr_data,'%d-%m')) as Torneio, concat(tr_id,' ',DATE_FORMAT(tr_data,'%d-%m')) as Head_1, tr_nome " & " From torneio, torneio_ranking" & " Where trk_rk_id = " & id_ranking & " And trk_tr_id=tr_id " & torneio_1 & " order by tr_data"
        leitor = comando.ExecuteReader

        'exibição do dataGridVIew

        If Quant_torneio = 0 Then
            Frm_espera.Close()

            MsgBox("Não existe torneios neste ranking ")
            Exit Sub
        End If
        Dim torneio As String

        torneio = Nothing

        ' jogadores and total_2 (declared below) share index positions: slot n is the player
        ' inserted with rank id n. k_controle is the next grid column for a tournament, starting
        ' right after Jogador at column 0.
        Dim jogadores(1500) As String
        Dim k_controle As Integer = 1
        Dim id_ky_column(500) As String


        FrmRelatorios.DataGridView12.Enabled = True
        FrmRelatorios.DataGridView12.ReadOnly = True


        ' Three columns give Jogador, the first tournament and a slot the loop names TOTAL; the
        ' count then grows by one per tournament.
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
        Dim id_torneio_series As String = Nothing

        ' The For counter only repeats reads; the outer While keeps it going until Read returns
        ' False and Exit While runs.
        While fim = 0

            For i = 0 To 200
                Try
                    If leitor.Read() Then
                        torneio = leitor("Torneio")
                        id_torneio = leitor("tr_id")
                        head_1(k_controle) = leitor("Head_1")
                        head_2(k_controle) = leitor("tr_nome")
                        head_1(k_controle) = RTrim(head_1(k_controle))
                        head_2(k_controle) = RTrim(head_2(k_controle))
                        head_3(k_controle) = leitor("Head_1")
                        head_4(k_controle) = leitor("tr_nome")
                        head_3(k_controle) = RTrim(head_3(k_controle))
                        head_4(k_controle) = RTrim(head_4(k_controle))

                        ' Each tournament takes column k_controle, then the column after it is
                        ' named TOTAL. With two tournaments: row one names column 1 and sets TOTAL
                        ' at column 2; row two renames column 2, grows the grid to four columns
                        ' and moves TOTAL to column 3.
                        FrmRelatorios.DataGridView12.Columns(k_controle).Name = torneio
                        FrmRelatorios.DataGridView12.Columns(k_controle).Width = 250
                        FrmRelatorios.DataGridView12.Columns(k_controle).ReadOnly = True
                        id_ky_column(k_controle) = id_torneio
                        ' dataini keeps the earliest date and datafim ends with the last one;
                        ' id_torneio_series grows to a list such as "(12,15" and is closed with
                        ' ")" after the loop.
                        If k_controle = 1 Then
                            dataini = leitor("Data")
                            id_torneio_series = "(" + id_torneio
                        Else
                            id_torneio_series = id_torneio_series + "," + id_torneio
                        End If
                        datafim = leitor("Data")


                        k_controle = k_controle + 1
                    Else

                        Exit While
                    End If
                    FrmRelatorios.DataGridView12.Enabled = True
                    FrmRelatorios.DataGridView12.ReadOnly = True
                    FrmRelatorios.DataGridView12.ColumnCount = k_controle + 1
                    FrmRelatorios.DataGridView12.Columns(k_controle).Name = "TOTAL"
                    FrmRelatorios.DataGridView12.Columns(k_controle).Width = 250
                    FrmRelatorios.DataGridView12.Columns(k_controle).ReadOnly = True

                Catch ex As MySqlException
                    Frm_espera.Close()

                    MsgBox("Error: " & ex.ToString) 'falha na base de dados
                    Frm_espera.Show()
                    Frm_espera.Refresh()
                Finally

                End Try

            Next

        End While

        id_torneio_series = id_torneio_series + ")"
        FrmRelatorios.DataGridView12.Refresh()

        ' deletar a tabela usada pois a cmd não tem drop table if exists
        connection.Close()
        connection.Open()
        ' A failure here is ignored because the table does not exist on the first run.
        Try
            comando.CommandText = "drop table rank "
            leitor = comando.ExecuteReader
        Catch ex As Exception

        End Try

        ' fim apagar a tabela para ser refeita

        connection.Close()
        connection.Open()
        comando.CommandText = Nothing
        ' Builds one column per tournament named head_1 + "_" + head_2 after turning spaces and
        ' hyphens into underscores; for example "12 05-03" and "Copa A" give `12_05_03_Copa_A`.
        ' Empty slots are skipped, so the columns follow date order.
        For i = 1 To 499
            If head_1(i) <> Nothing Then
                head_1(i) = head_1(i).Replace(" ", "_")
                head_1(i) = head_1(i).Replace("-", "_")
                head_2(i) = head_2(i).Replace(" ", "_")
                head_2(i) = head_2(i).Replace("-", "_")

                comando.CommandText += "`" & head_1(i) + "_" + head_2(i) & "` integer DEFAULT 0,"
            End If

        Next
        ' The tournament columns sit between JOGADOR and TOTAL, all defaulting to 0; the key on
        ' (Jogador,id) allows the same name under different ids.
        comando.CommandText = "create table rank (id integer default 0,JOGADOR varchar(100) not null DEFAULT ' ', " & comando.CommandText & " TOTAL integer default 0,  PRIMARY KEY (`Jogador`,`id`))"

        leitor = comando.ExecuteReader

        connection.Close()


        Dim pts_pre, col_percc_pre(9) As Decimal

        Dim quant_factores As Integer

        connection.Close()
        connection.Open()
        comando.CommandText = "Select COUNT(fjpr_id) As quant_factores " + "FROM factores_jp_ranking" + " where fjpr_tr_id = " & id_ranking & ""
        leitor = comando.ExecuteReader
        If leitor.Read Then
            quant_factores = leitor("quant_factores")

        End If
        connection.Close()

        connection.Open()
        comando.CommandText = Nothing

        ' rk_perc_col1 to rk_perc_col9 are the percentages for placements 1 to 9, and rk_pts_pre
        ' is added into the formula and is the whole score for placements of 10 or more. Index 0
        ' of col_percc_pre is never set and stays 0; a read failure is swallowed, leaving the
        ' values not yet read at zero.
        comando.CommandText = "Select * FROM ranking WHERE rk_id = " & id_ranking & ""

        leitor = comando.ExecuteReader
        Try
            If leitor.Read Then


                col_percc_pre(1) = leitor("rk_perc_col1")
                col_percc_pre(2) = leitor("rk_perc_col2")
                col_percc_pre(3) = leitor("rk_perc_col3")
                col_percc_pre(4) = leitor("rk_perc_col4")
                col_percc_pre(5) = leitor("rk_perc_col5")
                col_percc_pre(6) = leitor("rk_perc_col6")
                col_percc_pre(7) = leitor("rk_perc_col7")
                col_percc_pre(8) = leitor("rk_perc_col8")
                col_percc_pre(9) = leitor("rk_perc_col9")


                pts_pre = leitor("rk_pts_pre")


            End If
            connection.Close()

        Catch ex As Exception

        End Try


        connection.Close()

        connection.Open()
        comando.CommandText = Nothing

        ' One row per entry (mo_entrada = 1) in the ranking's tournaments, with the placement from
        ' fichas_torneio matched by tournament and card; a missing placement becomes 9999.
        ' Ordering by tournament keeps each tournament's rows together, which the change check on
        ' i_tr relies on, and within it orders players by placement.
        comando.CommandText = " Select " &
                             " torneio.`tr_id` As trk_tr_id," &
                             " IFNULL(fichas_torneio.`ft_valor`,9999) As ft_valor," &
                             " if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) As cl_nome," &
                             " torneio.`tr_garantidos` As tr_garantidos," &
                             " movimento.`mo_cx_id` As mo_cx_id " &
                             " FROM `torneio_ranking` torneio_ranking" &
                             " INNER JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id`" &
                             " INNER JOIN `torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id`" &
                             " LEFT OUTER JOIN `movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat`" &
                             " LEFT OUTER JOIN `fichas_torneio` fichas_torneio" &
                             " On torneio.`tr_id` = fichas_torneio.`ft_torneio_id`" &
                             " And fichas_torneio.`ft_cartao` = movimento.`mo_cartao`" &
                             " INNER JOIN `cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf`" &
                             " WHERE trk_rk_id=" & id_ranking & " And   movimento.`mo_entrada` = 1" & jogadores_1 & torneio_1 & " order by torneio.`tr_id`,ft_valor "

        Try
            leitor = comando.ExecuteReader
        Catch ex As Exception
            Frm_espera.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim total_jogadores_sql As Integer = 0
        Dim col_pts As Integer = 0
        Dim col_num_jogadores As Integer = 0
        'move para agrupar
        Dim total_2(1500) As Integer
        total_final = 0

        Dim Nome_jogador As String = Nothing

        id_torneio = Nothing
        Dim i_tot_2 As Integer = 0
        Dim i_tr As Integer = 0

        'fim def

        Dim Cmd_sql As String = Nothing
        Dim total(1500) As Integer
        Dim i_tot As Integer = 0
        Dim total_3 As Integer = 0
        Dim con As MySqlConnection = New MySqlConnection

        ' A separate connection carries the transaction for the inserts and updates, since
        ' connection is still busy with the entries reader.
        con.ConnectionString = "User=" & UsuarioINI & ";Password=" & SenhaINI & ";Database=" & sCaminho & ";DataSource=" & sNomeServ & ";Port=3306;"
        Dim tra As MySqlTransaction = Nothing

        con.Open()

        ' All rank writes go through tra, so a MySqlException rolls back the rows written in this
        ' loop.
        tra = con.BeginTransaction()
        Dim i_q_col As Integer = 0
        Try
            i_q_col = 0
            While fim = 0
                If leitor.Read() Then

                    id_torneio = leitor("trk_tr_id")
                    Nome_jogador = leitor("cl_nome")
                    col_num_jogadores = leitor("ft_valor")
                    i_caixa = leitor("mo_cx_id")
                    ' The first row of each tournament triggers the per-tournament counts; later
                    ' rows of the same tournament reuse them.
                    If i_tr <> id_torneio Then
                        i_tot = i_tot + 1


                        'inicializar variaveis
                        i_q_col = 0

                        connection3.Close()
                        connection3.Open()
                        ' The entrant count used in the points formula counts entries with status
                        ' 'T'. When a tournament returns 0, the count of the last tournament that
                        ' had entrants is reused through i_tot_2, which is still 0 before any such
                        ' tournament.
                        trkCmd_2.CommandText = "Select count(mo_entrada) As quant_jog from movimento where mo_codmat = " & id_torneio & " And mo_entrada = 1 And mo_ma_status = 'T'"

                        trkDtR = trkCmd_2.ExecuteReader
                        If trkDtR.Read Then
                            total_jogadores_sql = trkDtR("quant_jog")
                        End If
                        connection3.Close()
                        connection3.Open()
                        If total_jogadores_sql > 0 Then
                            i_tot_2 = total_jogadores_sql

                        Else
                            total_jogadores_sql = i_tot_2

                        End If
                        connection3.Close()
                        connection3.Open()

                        ' Placements above 0 are compared with the entrant count; for example 20
                        ' entrants with 18 placements shows a warning about 2 players without
                        ' placement, and processing continues.
                        trkCmd_2.CommandText = "Select count(ft_valor) As qtd_jog_com_col from fichas_torneio where ft_torneio_id = " & id_torneio & " And ft_valor > 0"

                        Try
                            trkDtR = trkCmd_2.ExecuteReader
                        Catch ex As Exception
                            MsgBox(ex.Message)
                            Exit Sub
                        End Try
                        Dim i_col_sql As Integer = 0

                        If trkDtR.Read Then
                            i_col_sql = trkDtR("qtd_jog_com_col")
                        End If

                        If i_col_sql < total_jogadores_sql Then
                            i_col_sql = total_jogadores_sql - i_col_sql
                            MsgBox("O torneio de : " + "Nº " + id_torneio + " possui " & i_col_sql & " jogador(es) sem colocação(ões).")
                        End If

                    End If

                    ' Placements 0 to 9 use (entrants + round(pts_pre)) * percentage / 100 +
                    ' entrants; placement 0 reads col_percc_pre(0), which is 0, so it scores just
                    ' the entrant count. Placement 10 or more, including the 9999 for no
                    ' placement, scores pts_pre.
                    If col_num_jogadores < 10 Then

                        ' The decimal is turned into text and split on ",", so the rounding check
                        ' needs a comma decimal separator; with no fractional part or another
                        ' separator, str_vet(1) does not exist and the Catch branch computes the
                        ' score.
                        Dim str As Decimal = ((total_jogadores_sql + (Math.Round(pts_pre))) * (col_percc_pre(col_num_jogadores) / 100)) + (total_jogadores_sql)
                        Dim str_vet() As String = str.ToString.Split(",")
                        Try
                            ' A fractional part whose first digit is 5 or more rounds the
                            ' percentage part up. Example: 21 entrants, pts_pre 10, 25%: 31 * 0.25
                            ' = 7.75, text "28,75", "75" >= "5", so col_pts = Ceiling(7.75) + 21 =
                            ' 29.
                            If str_vet(1) >= "5" Then
                                col_pts = Math.Ceiling((total_jogadores_sql + (Math.Round(pts_pre))) * (col_percc_pre(col_num_jogadores) / 100)) + total_jogadores_sql
                            Else
                                ' Storing the Decimal in the Integer col_pts rounds it to the
                                ' nearest whole number, ties to even.
                                col_pts = ((total_jogadores_sql + (Math.Round(pts_pre))) * (col_percc_pre(col_num_jogadores) / 100)) + (total_jogadores_sql)
                            End If
                        Catch ex As Exception
                            col_pts = ((total_jogadores_sql + (Math.Round(pts_pre))) * (col_percc_pre(col_num_jogadores) / 100)) + (total_jogadores_sql)

                        End Try
                    Else
                        col_pts = pts_pre

                    End If
                    If col_num_jogadores > 0 And col_num_jogadores < 10 Then i_q_col = i_q_col + col_num_jogadores
                    i_tr = id_torneio

                    i = 0
                    ' Linear search: i stops at the player's existing slot or at the first empty
                    ' one; a name already seen means its rank row exists with id i.
                    For i = 0 To 1499
                        If Nome_jogador = jogadores(i) Then
                            Exit For
                        End If
                        If jogadores(i) = Nothing Then

                            Exit For
                        End If

                    Next

                    Dim rnk As Integer = 0
                    Dim col_jogador_torneio As String = Nothing

                    ' Finds this tournament's rank column by matching id_ky_column up to r_quant;
                    ' the replacements repeat those done for CREATE TABLE and leave the already
                    ' converted names unchanged.
                    For rnk = 0 To r_quant

                        If id_ky_column(rnk) = id_torneio Then
                            If head_1(rnk) <> Nothing Then
                                head_1(rnk) = head_1(rnk).Replace(" ", "_")
                                head_1(rnk) = head_1(rnk).Replace("-", "_")
                                head_2(rnk) = head_2(rnk).Replace(" ", "_")
                                head_2(rnk) = head_2(rnk).Replace("-", "_")

                                col_jogador_torneio = col_jogador_torneio & head_1(rnk) + "_" + head_2(rnk)
                            End If
                            Exit For

                        End If


                    Next
                    ' A known player gets the tournament column set to col_pts and Total set to
                    ' the running sum in total_2; a new player is inserted with id total_3, the
                    ' same index used in jogadores and total_2, so later UPDATEs find the row by
                    ' id.
                    If Nome_jogador = jogadores(i) And jogadores(i) <> "" Then

                        total_2(i) = total_2(i) + col_pts
                        Cmd_sql = "UPDATE rank SET `" + col_jogador_torneio + "`=" & col_pts & ",Total=" & total_2(i) & " WHERE id= " & i
                    Else

                        Cmd_sql = "insert into rank (id,jogador,`" & col_jogador_torneio & "`,Total) values (" & total_3 & ",@jogador," & col_pts & "," & col_pts & ")"


                        total_2(total_3) = col_pts

                        'recebe os nome dos jogadores

                        jogadores(total_3) = Nome_jogador


                        total_3 = total_3 + 1

                    End If

                    ' The player name goes in as a parameter, while the column name and the
                    ' numbers are built into the command text.
                    Dim cmd As MySqlCommand = New MySqlCommand(Cmd_sql, con, tra)
                    cmd.Parameters.AddWithValue("@jogador", Nome_jogador)

                    cmd.ExecuteNonQuery()

                Else
                    Exit While

                End If

            End While
            ' Rows are committed together once the entries reader is exhausted.
            tra.Commit()

        Catch ex As MySqlException
            Frm_espera.Close()
            MsgBox(ex.Message)
            tra.Rollback()

            Exit Sub
        End Try


        con.Close()

        connection.Close()

        Dim Rank_mostra As MySqlCommand = connection.CreateCommand
        Dim strSQL As String = Nothing
        Dim TornDt As New DataTable
        connection.Close()
        connection.Open()

        ' The finished ranking is read back ordered by total descending, ties broken by player
        ' name, and bound as the grid's data source in place of the columns built earlier.
        strSQL = "SELECT * FROM rank order by total desc, jogador"
        Rank_mostra.CommandType = CommandType.Text
        Rank_mostra.CommandText = strSQL
        TornDt.Load(Rank_mostra.ExecuteReader)

        FrmRelatorios.DataGridView12.Columns.Clear()
        FrmRelatorios.DataGridView12.Rows.Clear()

        FrmRelatorios.DataGridView12.ReadOnly = True
        FrmRelatorios.DataGridView12.Refresh()

        With FrmRelatorios.DataGridView12
            .DataSource = TornDt

        End With
        ' Column 0 is the internal id and is hidden.
        FrmRelatorios.DataGridView12.Columns(0).Visible = False
        FrmRelatorios.DataGridView12.ReadOnly = True

        connection.Close()

        connection.Open()
        ' r_quant now holds the number of ranked players rather than the tournament count.
        comando.CommandText = "Select count(id) As quant from rank"
        leitor = comando.ExecuteReader
        If leitor.Read Then
            r_quant = leitor("quant")
        End If
        connection.Close()

        Try

        Catch ex As MySqlException
            MsgBox("Error: " & ex.ToString) 'falha na base de dados

        Finally

            ' The Try has no body, so the Finally always runs and hands column 1, the JOGADOR
            ' column, to FreezeBand1.
            FrmRelatorios.FreezeBand1(FrmRelatorios.DataGridView12.Columns(1))

        End Try

        connection.Close()

        TornDt = Nothing
    End Sub
End Module
