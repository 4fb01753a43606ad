' Builds a player attendance list for a ranking and exports it to an Excel workbook.
' VerifcarTipoRk reads the ranking id from the report form and checks whether the ranking groups
' other rankings. It passes that to ListaRkNormal, which loads one row per tournament and player
' into DAT. DROP_CREATE_INSERT_TABLE_REL then rebuilds the MySQL table lista_cli_ranking with one
' integer column per tournament, fills it inside a transaction and calls GerarPlanilhasExcel,
' which reads the table back, then writes, styles and saves the sheet. Much state lives in module
' fields shared between these steps, such as DAT, rk_geral, id_ranking, the counter i and the
' column-letter state used by ver_coluna and Main, so the steps only work in this order.
Imports MySql.Data.MySqlClient
Imports System.Globalization
Imports System.Globalization.CultureInfo
Imports System.Globalization.DateTimeFormatInfo
Imports System.IO
Imports System.Threading
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Module moduloListaDePesenca
    ''' <summary>
    ''' Value of the ranking's rk_geral column. 0 selects the queries over the ranking's own
    ''' tournaments, and any other value selects the queries through ranking_ranking.
    ''' </summary>
    Dim rk_geral As Integer = 0
    ''' <summary>
    ''' Ranking id parsed from the combo text. The table-building queries read it from this field
    ''' rather than from a parameter.
    ''' </summary>
    Dim id_ranking As Integer = 0
    ''' <summary>
    ''' One row per distinct tournament and player. ListaRkNormal fills it, and
    ''' DROP_CREATE_INSERT_TABLE_REL and MontarExcel read it.
    ''' </summary>
    Private DAT As New DataTable
    Dim colunas As Integer = 0
    Dim wbk As Microsoft.Office.Interop.Excel.Workbook = Nothing
    Dim wks As Microsoft.Office.Interop.Excel.Worksheet = Nothing
    Dim xlApp As Excel.Application = Nothing
    Dim xlWorkBook As Excel.Workbook = Nothing
    Dim xlWorkSheet As Excel.Worksheet = Nothing
    Dim rng As Excel.Range = Nothing
    Dim fileName As String = String.Empty
    Dim Rx As String = String.Empty
    Dim ssql As String = String.Empty
    Dim tabela As String = String.Empty
    Dim linhas As Integer = 0
    Dim ult_linhas As Integer = 0
    ''' <summary>
    ''' Player count held as text. It is also concatenated into range addresses, so arithmetic on it
    ''' converts to a number and back.
    ''' </summary>
    Dim numero_linhas As String = String.Empty
    Dim coluna As String = String.Empty
    Dim letra As String = String.Empty
    ''' <summary>
    ''' Prefix letter for columns past Z. It stays empty for A to Z and becomes A, then B, and so on
    ''' as Main rolls over.
    ''' </summary>
    Dim letra_ant As String = String.Empty
    Dim letra_receber As String = String.Empty
    Dim ultima_letra As String = String.Empty
    Dim numero As Integer = 0
    ''' <summary>
    ''' Letters of columns whose type text begins with dec, recorded by Main at index contador.
    ''' </summary>
    Dim col_excel(50000) As String
    Dim tot_excel(5000) As String
    Dim tot_exceld(5000) As String
    Dim contador As Integer = 0
    Dim ocorencias As Integer = 0
    ''' <summary>
    ''' Position, 1 to 26, of the current letter within its block of 26. Main advances it once per
    ''' column.
    ''' </summary>
    Dim w_contador As Integer = 0
    Dim col As Integer = 1
    Dim w_descricao As String = String.Empty
    Dim w_tot As String = String.Empty
    Dim w_totant As String = String.Empty
    ''' <summary>
    ''' Scratch text shared with ver_coluna and Main. It holds a cell value, a column type, or the
    ''' final row count that triggers the last column step.
    ''' </summary>
    Dim teste As String = String.Empty
    Dim numero_coluna As Integer = 0
    Dim pri_total As Integer = 0
    Dim linha_d As String = String.Empty
    Dim EMPRESA As String = String.Empty
    ''' <summary>
    ''' True gives the analytic sheet with one column per tournament. False gives only DOCUMENTO,
    ''' JOGADOR and Total.
    ''' </summary>
    Public Analitico As Boolean = False
    ''' <summary>
    ''' Entry point of the list. It parses the ranking id, reads rk_geral for it and builds the
    ''' list, then restores the thread culture and clears the form's progress text and both Excel
    ''' option buttons.
    ''' </summary>
    Public Sub VerifcarTipoRk()
        If Trim(FrmRelatorios.Cbo_Id_ranking.Text) = Nothing Then
            Exit Sub
        End If
        id_ranking = 0
        Try
            ' The id is the last dash-separated segment, so 'Liga-12' gives 12 and 'A-B-7' gives
            ' 7. Text without a dash asks for index 1 of a one-element array, and non-numeric text
            ' fails CInt. Both cases land in the Catch and end the sub with nothing built.
            Dim split As String() = FrmRelatorios.Cbo_Id_ranking.Text.Split(New Char() {"-"c})
            id_ranking = CInt(split(Math.Max(split.Length - 1, 1)))
        Catch ex As Exception
            Exit Sub
        End Try
        Dim dbCommandRk As MySqlCommand
        Dim dbDataReaderRk As MySqlDataReader
        dbCommandRk = connection.CreateCommand
        dbDataReaderRk = Nothing
        ' Closing first lets Open succeed whether or not an earlier step left the shared
        ' connection open, because Open on an open connection throws.
        connection.Close()
        connection.Open()
        dbCommandRk.CommandText = "select  * from ranking where rk_id=" & id_ranking & ""
        dbDataReaderRk = dbCommandRk.ExecuteReader()
        rk_geral = 0
        ' A missing ranking row leaves rk_geral at 0, so the ranking is handled as one with its
        ' own tournaments.
        If dbDataReaderRk.Read Then
            rk_geral = dbDataReaderRk("rk_geral")
        End If
        connection.Close()
        ' GerarPlanilhasExcel switches the thread to en-US, so the current culture is kept here
        ' and can be put back.
        Dim cultura = Thread.CurrentThread.CurrentCulture
        ListaRkNormal(id_ranking, rk_geral)
        Thread.CurrentThread.CurrentCulture = cultura
        FrmRelatorios.Txt_Linhas.Text = Nothing
        FrmRelatorios.Rdb_Excel_Analitico.Checked = False
        FrmRelatorios.Rdb_Excel_Sintetico.Checked = False
    End Sub
    ''' <summary>
    ''' Loads DAT with one row per tournament and player, then builds the table if the query
    ''' succeeds. With rkgeral 0, the tournaments are those linked to idrk in torneio_ranking, only
    ''' movements with mo_entrada = 1 count, and inner joins drop rows without a client. Otherwise
    ''' idrk is looked up in ranking_ranking and its linked rankings supply the tournaments. Every
    ''' join is then a LEFT JOIN with no mo_entrada filter, so rows can carry null tournament or
    ''' client fields.
    ''' </summary>
    Private Sub ListaRkNormal(ByVal idrk As Integer, ByVal rkgeral As Integer)
        Dim dbCommandRk As MySqlCommand = connection.CreateCommand
        Dim dbDataReaderRk As MySqlDataReader = Nothing
        ' A fresh table on each call keeps rows from an earlier ranking out of this list.
        DAT = New DataTable
        connection.Close()
        connection.Open()
        If rkgeral = 0 Then
            ' Grouping by tr_id and cl_cpf gives one row per player per tournament, so several
            ' entries by one player in one tournament count once. Ordering by tr_id keeps each
            ' tournament's rows together.
            dbCommandRk.CommandText = " Select  trk_rk_id,rk_nome,tr_id,CONCAT(tr_nome,' (',tr_id,')-',DATE_FORMAT(tr_data, '%d/%m/%Y')) AS Torneio,
 cl_cpf,if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' (',cl_cpf,')') ,cl_nome) As Cliente
 FROM `torneio_ranking` torneio_ranking
 INNER JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id`
 INNER JOIN `torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id`
 LEFT OUTER JOIN `movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat`
 LEFT OUTER JOIN `fichas_torneio` fichas_torneio On torneio.`tr_id` = fichas_torneio.`ft_torneio_id` And fichas_torneio.`ft_cartao` = movimento.`mo_cartao`
 INNER JOIN `cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf`
 WHERE trk_rk_id=" & idrk & " And movimento.`mo_entrada` = 1
 GROUP BY torneio.`tr_id`,cliente.`cl_cpf`
 order by torneio.`tr_id`,Cliente,ft_valor,cliente.`cl_cpf`;"
        Else
            dbCommandRk.CommandText = "SELECT torneio_ranking.trk_rk_id,rk_nome,tr_id,CONCAT(tr_nome,' (',tr_id,')-',DATE_FORMAT(tr_data, '%d/%m/%Y')) AS Torneio,
 cl_cpf,if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' (',cl_cpf,')') ,cl_nome) As Cliente
FROM ranking_ranking
LEFT JOIN torneio_ranking ON torneio_ranking.trk_rk_id=ranking_ranking.rk_id
LEFT JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id`
LEFT JOIN `torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id`
LEFT JOIN `movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat`
LEFT JOIN `fichas_torneio` fichas_torneio On torneio.`tr_id` = fichas_torneio.`ft_torneio_id` And fichas_torneio.`ft_cartao` = movimento.`mo_cartao`
LEFT JOIN `cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf`
WHERE ranking_ranking.trk_rk_id=" & idrk & "
 GROUP BY torneio.`tr_id`,cliente.`cl_cpf`
 order by torneio.`tr_id`,Cliente,ft_valor,cliente.`cl_cpf`;
;"
        End If
        Try
            ' On failure the error is shown, the connection is closed and nothing further runs.
            DAT.Load(dbCommandRk.ExecuteReader())
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection.Close()
            Exit Sub
        End Try
        DROP_CREATE_INSERT_TABLE_REL()
    End Sub
    ''' <summary>
    ''' Rebuilds lista_cli_ranking from DAT. It drops the table, reads the tournament labels and
    ''' creates one integer column per label between JOGADOR and TOTAL. It then inserts or updates
    ''' one row per player inside a transaction and, once committed, builds the spreadsheet.
    ''' </summary>
    Private Sub DROP_CREATE_INSERT_TABLE_REL()
        Dim nomes_coluna_cab(10000) As String
        ' Indexed by player slot, this counts the tournaments attended and becomes TOTAL. It is
        ' kept as text and raised with += 1; Nothing counts as 0, so the first attendance gives 1.
        Dim nomes_tabela(100000) As String
        ' Per player slot, the sheet row number given when the player was first seen, starting at
        ' 3.
        Dim coluna_tot_geral(100000) As String
        ' Tournament labels already met while filling. It is used only through Contains.
        Dim nome_coluna_periodo(100000) As String
        ' Per player slot, the CPF. A player's slot is its index here, found with IndexOf.
        Dim nome_linha_periodo(100000) As String
        ' Per player slot, how many distinct DAT rows mention the player.
        Dim nome_linha_periodo_ganho(100000) As String
        Dim tipo As Integer = 0
        Dim loops As Integer = 0
        Dim cabecalho_valores As Integer = 0
        Dim iii As Integer = 0
        ' First data row of the sheet, since rows 1 and 2 hold the title and headers.
        Dim linha_sequencia_total As Integer = 3
        ' i is the module-wide Short counter. It is reset here, used to build the column list, and
        ' then continues as the next free index into nome_coluna_periodo.
        i = 0
        Dim numero_colunas_preenchidas As Integer = 0
        Dim dbCommandDrop As MySqlCommand = connection.CreateCommand
        Dim dbDataReaderDrop As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        Try
            ' The table may not exist yet, for instance on the first run, so a failing DROP is
            ' ignored.
            dbCommandDrop.CommandText = "DROP TABLE lista_cli_ranking "
            dbDataReaderDrop = dbCommandDrop.ExecuteReader()
        Catch ex As Exception
        End Try
        connection.Close()
        connection.Open()
        '---------------------------
        If rk_geral = 0 Then
            ' Uses the same joins and filters as the DAT query for this kind of ranking but groups
            ' by tr_id only. This gives one label 'name (id)-dd/mm/yyyy' per tournament, in tr_id
            ' order.
            dbCommandDrop.CommandText = "SELECT CONCAT(tr_nome,' (',tr_id,')-',DATE_FORMAT(tr_data, '%d/%m/%Y')) AS Torneio
                               FROM `torneio_ranking` torneio_ranking
                               INNER JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id`
                               INNER JOIN `torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id`
                               LEFT OUTER JOIN `movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat`
                               LEFT OUTER JOIN `fichas_torneio` fichas_torneio On torneio.`tr_id` = fichas_torneio.`ft_torneio_id` 
                               And fichas_torneio.`ft_cartao` = movimento.`mo_cartao`
                               INNER JOIN `cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf`
                               WHERE trk_rk_id=" & id_ranking & " And movimento.`mo_entrada` = 1
                               GROUP BY tr_id
                               order by torneio.`tr_id`,ft_valor,cliente.`cl_cpf`;"
        Else
            dbCommandDrop.CommandText = "SELECT CONCAT(tr_nome,' (',tr_id,')-',DATE_FORMAT(tr_data, '%d/%m/%Y')) AS Torneio
                               FROM ranking_ranking
                               LEFT JOIN torneio_ranking ON torneio_ranking.trk_rk_id=ranking_ranking.rk_id
                               LEFT JOIN `ranking` ranking On torneio_ranking.`trk_rk_id` = ranking.`rk_id`
                               LEFT JOIN `torneio` torneio On torneio_ranking.`trk_tr_id` = torneio.`tr_id`
                               LEFT JOIN `movimento` movimento On torneio.`tr_id` = movimento.`mo_codmat`
                               LEFT JOIN `fichas_torneio` fichas_torneio On torneio.`tr_id` = fichas_torneio.`ft_torneio_id` 
                               And fichas_torneio.`ft_cartao` = movimento.`mo_cartao`
                               LEFT JOIN `cliente` cliente On movimento.`mo_cpf` = cliente.`cl_cpf`
                               WHERE ranking_ranking.trk_rk_id=" & id_ranking & "
                               GROUP BY tr_id
                               order by torneio.`tr_id`,ft_valor,cliente.`cl_cpf`;
                                ;"
        End If
        Dim num_cabecalho As Integer = 0
        Dim nome_feltro(100000) As String
        Try
            dbDataReaderDrop = dbCommandDrop.ExecuteReader()
            Do While dbDataReaderDrop.Read()
                ' The LEFT JOIN form can return a null label, and such rows get no column.
                If Not IsDBNull(dbDataReaderDrop("Torneio")) Then
                    nomes_coluna_cab(num_cabecalho) = dbDataReaderDrop("Torneio")
                    ' nome_feltro keeps the label exactly as DAT holds it, for IndexOf lookups.
                    ' nomes_coluna_cab is rewritten below into a column name at the same index.
                    nome_feltro(num_cabecalho) = dbDataReaderDrop("Torneio")
                    num_cabecalho = num_cabecalho + 1
                End If
            Loop
        Catch ex As Exception
        End Try
        connection.Close()
        connection.Open()
        dbCommandDrop.CommandText = Nothing
        ' Count over the array gives its full length, 10001, not the number of labels. The loop
        ' therefore stops at the first Nothing entry.
        Dim ultima_linha As Short = System.Linq.Enumerable.Count(nomes_coluna_cab)
        i = 0
        While i <= ultima_linha
            If nomes_coluna_cab(i) = Nothing Then
                Exit While
            End If
            ' Spaces and dashes become underscores, so 'Final (15)-dd/mm/yyyy' turns into
            ' 'Final_(15)_dd/mm/yyyy'. The backquotes around the name let parentheses and slashes
            ' stay.
            nomes_coluna_cab(i) = nomes_coluna_cab(i).Replace(" ", "_")
            nomes_coluna_cab(i) = nomes_coluna_cab(i).Replace("-", "_")
            ' Each fragment ends with a comma, which is absorbed by the TOTAL column placed after
            ' the list. With no tournaments the table holds only DOCUMENTO, JOGADOR and TOTAL.
            dbCommandDrop.CommandText &= "`" & nomes_coluna_cab(i) & "` integer DEFAULT 0,"
            i = i + 1
        End While
        ' DOCUMENTO is the primary key, so each CPF can be inserted once and later tournaments for
        ' that CPF must go through UPDATE.
        dbCommandDrop.CommandText = "create table lista_cli_ranking (DOCUMENTO varchar(100) not null DEFAULT ' ',JOGADOR varchar(100) not null DEFAULT ' ', " & dbCommandDrop.CommandText & " TOTAL integer default 0,  PRIMARY KEY (`DOCUMENTO`))"
        Try
            ' A failed CREATE, such as a label longer than MySQL allows for a column name, shows
            ' the error and stops before any insert.
            dbDataReaderDrop = dbCommandDrop.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        connection.Close()
        connection.Open()
        Dim Transacao As MySqlTransaction
        ' All inserts and updates commit together, and any exception before the commit rolls them
        ' all back. The spreadsheet is built only after a successful commit.
        Dim confirmada As Boolean = False
        Transacao = connection.BeginTransaction
        dbCommandDrop.Transaction = Transacao
        Try
            ' Each DAT row becomes one string of six fields joined by '|'. Grouping on that string
            ' drops exact duplicates and keeps first-appearance order, so rows still arrive
            ' grouped by tournament.
            For Each texto_linha_d As String In (From row As DataRow In DAT.Rows Group By val = row("trk_rk_id") & "|" & row("rk_nome") & "|" & row("tr_id") & "|" & row("Torneio") & "|" & row("cl_cpf") & "|" & row("Cliente") Into Group Where val IsNot Nothing Select linha_texto = val.ToString())
                Dim vId As String = Nothing
                Dim vNome As String = Nothing
                Dim vTid As String = Nothing
                Dim vTnome As String = Nothing
                Dim vCpf As String = Nothing
                Dim vCliente As String = Nothing
                If Trim(texto_linha_d) <> Nothing Then
                    ' Field order after the split follows the concatenation above: ranking id,
                    ' ranking name, tournament id, label, CPF and client.
                    Dim _split As String() = texto_linha_d.Split(New Char() {"|"c})
                    vId = _split(0)
                    vNome = _split(1)
                    vTid = _split(2)
                    vTnome = _split(3)
                    vCpf = _split(4)
                    vCliente = _split(5)
                    tipo = 1
                    iii = linha_sequencia_total
                    Dim achar As Integer = 0
                    ' Rows with a blank CPF, which the LEFT JOIN query can return, are skipped
                    ' entirely.
                    If Trim(vCpf) <> Nothing Then
                        ' On the first sighting of a CPF, the player is inserted with a 1 in this
                        ' tournament's column and given the next slot and sheet row.
                        If Not nome_linha_periodo.Contains(vCpf) Then
                            ' The label is located in nome_feltro, whose index matches the column
                            ' name in nomes_coluna_cab.
                            Dim indexOf As Integer = nome_feltro.ToList.IndexOf(vTnome)

                            dbCommandDrop.CommandText = "INSERT INTO lista_cli_ranking 
                                               (DOCUMENTO,JOGADOR,`" & nomes_coluna_cab(indexOf) & "`)
                                               VALUES
                                               (@documento,@jogador,1)
                                               "
                            dbCommandDrop.Parameters.Clear()
                            dbCommandDrop.Parameters.AddWithValue("@documento", vCpf)
                            ' The player's name is stored in upper case.
                            dbCommandDrop.Parameters.AddWithValue("@jogador", vCliente.ToUpper())
                            dbCommandDrop.ExecuteNonQuery()
                            tipo = tipo + 1
                            ' loops is the next free slot and achar is the slot of the current
                            ' player, which selects the counter used for TOTAL below.
                            nome_linha_periodo(loops) = vCpf
                            nome_linha_periodo_ganho(loops) = 1
                            coluna_tot_geral(loops) = linha_sequencia_total
                            achar = loops
                            loops = loops + 1
                            linha_sequencia_total = linha_sequencia_total + 1
                        Else
                            ' For a player already inserted, the slot is found by CPF and the
                            ' attendance is marked with UPDATE, since another INSERT would break
                            ' the primary key.
                            iii = nome_linha_periodo.ToList.IndexOf(vCpf)

                            achar = iii
                            Dim key As Integer = nome_linha_periodo_ganho(iii)
                            nome_linha_periodo_ganho(iii) = key + 1
                            Dim indexOf As Integer = nome_feltro.ToList.IndexOf(vTnome)

                            dbCommandDrop.CommandText = "UPDATE lista_cli_ranking 
                                               SET
                                               `" & nomes_coluna_cab(indexOf) & "`=1
                                               WHERE
                                               DOCUMENTO=@documento
                                               "
                            dbCommandDrop.Parameters.Clear()
                            dbCommandDrop.Parameters.AddWithValue("@documento", vCpf)
                            dbCommandDrop.ExecuteNonQuery()
                            ' iii ends as the player's sheet row, converted from the text kept in
                            ' coluna_tot_geral.
                            iii = coluna_tot_geral(iii)
                        End If
                        ' Both branches register a new label in nome_coluna_periodo at index i and
                        ' add one attendance to the player's slot. Only the analytic branch also
                        ' advances cabecalho_valores.
                        If Analitico Then
                            Dim valor As Integer = cabecalho_valores
                            If Not nome_coluna_periodo.Contains(vTnome) Then
                                nome_coluna_periodo(i) = vTnome
                                nomes_tabela(achar) += 1
                                cabecalho_valores = cabecalho_valores + 1
                                valor = cabecalho_valores
                                i = i + 1
                            Else
                                nomes_tabela(achar) += 1
                                valor = cabecalho_valores - 1
                            End If
                        Else
                            Dim valor As Integer = cabecalho_valores
                            If Not nome_coluna_periodo.Contains(vTnome) Then
                                nome_coluna_periodo(i) = vTnome
                                nomes_tabela(achar) += 1
                                valor = cabecalho_valores
                                i = i + 1
                            Else
                                nomes_tabela(achar) += 1
                                valor = cabecalho_valores - 1
                            End If

                        End If
                        ' TOTAL is rewritten after every attendance, so it ends as the player's
                        ' tournament count. A player seen in tournaments 15 and 17 gets a 1 in
                        ' both columns while TOTAL goes from 1 to 2.
                        dbCommandDrop.CommandText = "UPDATE lista_cli_ranking 
                                                   SET
                                                   TOTAL=" & nomes_tabela(achar) & "
                                                   WHERE
                                                   DOCUMENTO=@documento
                                                   "
                        dbCommandDrop.Parameters.Clear()
                        dbCommandDrop.Parameters.AddWithValue("@documento", vCpf)
                        dbCommandDrop.ExecuteNonQuery()
                    End If
                End If
            Next
            Transacao.Commit()
            confirmada = True

            ' The sheet is built inside the same Try, so its errors also reach the Catch below.
            GerarPlanilhasExcel()
        Catch ex As Exception
            ' Rollback after a successful Commit would throw. Once the transaction is committed,
            ' an Excel error only shows its message and the filled table stays.
            If Not confirmada Then
                Transacao.Rollback()
            End If
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads lista_cli_ranking back and writes it to a new, hidden workbook: the title in row 1,
    ''' headers in row 2 and players from row 3, sorted by TOTAL descending and then by name. It
    ''' then styles the sheet, adds borders and saves it as an .xls file before showing Excel. In
    ''' analytic mode every table column is written; otherwise only DOCUMENTO, JOGADOR and Total are
    ''' written.
    ''' </summary>
    Public Sub GerarPlanilhasExcel()
        ' Excel interop calls can fail under some non-English cultures, and en-US also makes the
        ' "N0" format below use ',' as the group separator. VerifcarTipoRk gives the culture back
        ' once the list is done.
        Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")
        appExcel = New Excel.Application
        appExcel.Visible = False
        wbk = appExcel.Workbooks.Add
        wks = wbk.Worksheets(1)
        wks.Name = "Plan1"
        tabela = "lista_cli_ranking"
        rng = wks.Range("A2:I4001")

        Dim dbDataReaderc As MySqlDataReader
        Dim dbCommandc As MySqlCommand
        dbCommandc = connection.CreateCommand
        connection.Close()
        connection.Open()

        ' DESC lists the table's columns in table order, with their type text in the Type field:
        ' DOCUMENTO, JOGADOR, the tournament columns and TOTAL.
        dbCommandc.CommandText = "desc " & tabela
        dbDataReaderc = dbCommandc.ExecuteReader()

        ' Column-letter state used by Main. Zeroing it makes the first Main call yield A.
        w_contador = 0
        ocorencias = 0
        letra_ant = Nothing
        linhas = 0
        colunas = 0
        colunas = 0
        colunas = 0
        linhas = 0
        colunas = 0
        ultima_letra = Nothing
        linhas = 1
        colunas = 1
        colunas = colunas + 1
        colunas = colunas + 1
        ' Headers go to row 2, and the header loops start from column 1.
        linhas = 2
        colunas = 1
        Dim nome_de_coluna_banco(1000) As String
        numero_coluna = 0
        Dim vetor_tipo(1000) As String
        col = 0
        ' Header cells are written from column 1 with underscores turned back into spaces. The
        ' dash removed when the column was named is not restored, so 'Final_(15)_dd/mm/yyyy' shows
        ' as 'Final (15) dd/mm/yyyy'.
        If Analitico = True Then
            Do While dbDataReaderc.Read()
                teste = dbDataReaderc("Field")
                nome_de_coluna_banco(col) = teste
                teste = dbDataReaderc("type")
                vetor_tipo(col) = teste

                Dim campo As String = nome_de_coluna_banco(col)
                Try
                    Dim stringteste() As String = nome_de_coluna_banco(col).Split(New Char() {"_"c})
                    campo = Replace(nome_de_coluna_banco(col), "_", " ")
                Catch ex As Exception
                End Try
                col = col + 1
                wks.Cells(linhas, col).Value = campo

                numero_coluna = numero_coluna + 1
            Loop
        End If
        ' Synthetic mode fixes three columns. Its 'decr' type text starts with 'dec', which is the
        ' test ver_coluna uses to apply the decimal number format.
        If Analitico <> True Then
            nome_de_coluna_banco(0) = "DOCUMENTO"
            vetor_tipo(0) = "varchar"
            wks.Cells(linhas, 1).Value = nome_de_coluna_banco(0)
            nome_de_coluna_banco(1) = "JOGADOR"
            vetor_tipo(1) = "varchar"
            wks.Cells(linhas, 2).Value = nome_de_coluna_banco(1)
            nome_de_coluna_banco(2) = "Total"
            vetor_tipo(2) = "decr"
            wks.Cells(linhas, 3).Value = nome_de_coluna_banco(2)
            numero_coluna = 3
        End If
        connection.Close()
        connection.Open()
        If tabela = "lista_cli_ranking" Then
            ' COUNT gives the number of players, because DOCUMENTO is the primary key and holds
            ' one row per player.
            dbCommandc.CommandText = "select distinct count(DOCUMENTO) as numero_linhas from " & tabela
        End If


        dbDataReaderc = dbCommandc.ExecuteReader()
        linhas = 2
        col = 1
        If dbDataReaderc.Read Then
            numero_linhas = CType(dbDataReaderc("numero_linhas"), String)
        End If
        ' The + 1 converts the text to a number and back, so 12 players give '13'. Ranges below
        ' use numero_linhas + 1, here 14, which is the last data row because data starts at row 3.
        numero_linhas = numero_linhas + 1
        ult_linhas = 2
        connection.Close()
        connection.Open()
        If tabela = "lista_cli_ranking" Then
            ' Sorting by total descending puts the most frequent players first, with ties broken
            ' by name.
            dbCommandc.CommandText = "select * from " & tabela & " order by total desc,jogador"
        End If
        If Analitico <> True Then
            ' In synthetic mode the select is narrowed to the three fixed columns, matching
            ' nome_de_coluna_banco.
            dbCommandc.CommandText = "select documento,jogador,total from " & tabela & " order by total desc,jogador"
        End If
        dbDataReaderc = dbCommandc.ExecuteReader()
        linhas = 3
        col = 1
        pri_total = 0
        Dim trava_fornec As Integer = 0
        contador = 0
        Dim contador_linhas As Integer = 0
        ' Each record is written cell by cell from column 1 to numero_coluna, reading the field
        ' whose name sits at index col - 1.
        Do While dbDataReaderc.Read
            contador_linhas = contador_linhas + 1
            Do
                If Analitico Then
                    teste = dbDataReaderc(nome_de_coluna_banco(col - 1))
                Else
                    teste = dbDataReaderc(nome_de_coluna_banco(col - 1))
                End If

                ' Columns after JOGADOR hold integers, written as text formatted with 'N0'. Under
                ' en-US this gives no decimals and commas between thousands.
                If col > 2 Then
                    wks.Cells(linhas, col).Value = Format(CInt(teste), "N0")
                Else
                    wks.Cells(linhas, col).Value = teste
                End If
                teste = vetor_tipo(col)
                ' Inside the loop, ver_coluna runs only during the first record. vetor_tipo is
                ' read at index col, so the last column's type is empty and skipped there; the
                ' extra call after the loop makes up that step.
                If trava_fornec = 0 Then
                    ver_coluna()
                End If
                col = col + 1
                If col > numero_coluna Then
                    Exit Do
                End If
            Loop While True
            col = 1
            trava_fornec = 1
            ' Progress text on the report form, such as '3 de: 14' while row 3 is written for 12
            ' players.
            FrmRelatorios.Txt_Linhas.Text = linhas & " de: " & numero_linhas + 1
            linhas = linhas + 1
            FrmRelatorios.Txt_Linhas.Refresh()

            w_totant = w_tot
        Loop
        ' The row count is passed as teste so ver_coluna takes one more step, bringing
        ' ultima_letra to the last column. A count shorter than three characters makes the dec
        ' test throw inside its Try, and that error is ignored.
        teste = contador_linhas
        ver_coluna()
        With wks
            ' The title uses the combo text before its first dash, in upper case.
            .Cells(1, 1) = "LISTA DE PRESENÇA DE JOGADORES : " & Split(FrmRelatorios.Cbo_Id_ranking.Text.ToUpper(), "-")(0)
        End With
        If Analitico = False Then

            With wks.Range("A1:" & ultima_letra & "1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 20
                    .Name = "Arial"
                End With
                .EntireRow.AutoFit()
            End With
        Else
            With wks.Range("A1:" & ultima_letra & "1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 20
                    .Name = "Arial"
                End With
                .EntireRow.AutoFit()
            End With

        End If


        ' Row 1 is merged across all written columns so the title spans the table.
        wks.Range(wks.Cells(1, 1), wks.Cells(1, numero_coluna)).Merge()
        With wks.Range("A2:" & ultima_letra & linhas)
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"
            End With
        End With
        ' The borders cover the headers and data, from row 2 to the last player row.
        With wks.Range("A2:" & ultima_letra & numero_linhas + 1)
            With .Borders(Excel.XlBordersIndex.xlEdgeLeft)
                .LineStyle = Excel.XlLineStyle.xlDouble
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With .Borders(Excel.XlBordersIndex.xlEdgeRight)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With .Borders(Excel.XlBordersIndex.xlInsideVertical)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With .Borders(Excel.XlBordersIndex.xlInsideHorizontal)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
        End With
        With wks
            .Columns("A:" & ultima_letra).EntireColumn.AutoFit()
        End With
        ' Header captions are set again after styling, and the last column is captioned TOTAL
        ' whatever the table called it.
        wks.Cells(2, 1) = "DOCUMENTO"
        ' Column A and the TOTAL column get the same fill colour index as the title, framing the
        ' table.
        With wks.Range("A2:A" & numero_linhas + 1)
            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 14
                .Name = "Arial"
            End With
        End With
        wks.Cells(2, 2) = "JOGADOR"
        With wks.Range("A2:" & ultima_letra & "2")
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 30
                .Size = 14
                .Name = "Arial"
            End With
        End With
        wks.Cells(2, numero_coluna) = "TOTAL"
        With wks.Range(ultima_letra & "2" & ":" & ultima_letra & numero_linhas + 1)
            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 14
                .Name = "Arial"
            End With
        End With
        wks.Cells.EntireColumn.AutoFit()
        ' The file name carries the current time down to the second, in the form 'Lista de
        ' Jogadores ddMMyyyyHHmmss.xls'.
        fileName = Environment.CurrentDirectory
        If Analitico = True Then
            fileName = "Lista de Jogadores " & Now.ToString("ddMMyyyyHHmmss") & ".xls"
        Else
            fileName = "Lista de Jogadores " & Now.ToString("ddMMyyyyHHmmss") & ".xls"
        End If
        Try
            ' xlExcel8 is the Excel 97-2003 format, which matches the .xls extension.
            wks.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)
        Catch ex As Exception
            ' Style 20 is Yes/No buttons with the critical icon. No closes the workbook without
            ' saving and quits Excel. Yes retries once, and a second failure does the same
            ' silently.
            Dim dr As Short = MsgBox("Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha.", 20, Nothing)
            If dr = vbNo Then
                wbk.Close(False)
                appExcel.Quit()
                Exit Sub
            Else
                Try
                    wks.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)
                Catch exc As Exception
                    wbk.Close(False)
                    appExcel.Quit()
                    Exit Sub
                End Try

            End If
        End Try
        ' Excel is shown only after a successful save, leaving the workbook open for the user.
        appExcel.Visible = True
    End Sub
    ''' <summary>
    ''' Advances the column letter for one column. A blank teste does nothing. Otherwise Main moves
    ''' letra on, a type text starting with dec gets the #,##0.00 format for that column, and
    ''' ultima_letra records the letter reached.
    ''' </summary>
    Private Sub ver_coluna()
        If Trim(teste) = Nothing Then
            Exit Sub
        End If
        Main()
        Try
            If teste.Substring(0, 3) = "dec" Then
                ' The format runs from row 1 to ten rows past numero_linhas, covering every data
                ' row.
                wks.Range(letra & "1:" & letra & numero_linhas + 10).NumberFormat = "#,##0.00"
            End If
        Catch ex As Exception
        End Try
        ultima_letra = letra
    End Sub
    ''' <summary>
    ''' Steps the column letter by one, from A to Z and then on to AA. It records decimal column
    ''' letters in col_excel and styles the row 1 cell of that column in grey, 8-point Tahoma.
    ''' </summary>
    Public Sub Main()
        w_contador = w_contador + 1
        ' After Z the position restarts at 1 and the prefix moves on, so the 27th call yields AA
        ' and the 53rd yields BA.
        If w_contador > 26 Then
            w_contador = 1
            ocorencias = ocorencias + 1
            numero = ocorencias + 64
            letra_ant = Chr(numero)
        End If
        numero = w_contador + 64
        letra = letra_ant & Chr(numero)


        Try
            ' Short teste values make Substring throw, and the empty Catch treats them as
            ' non-decimal.
            If teste.Substring(0, 3) = "dec" Then
                col_excel(contador) = letra
            End If
        Catch ex As Exception

        End Try

        ' contador counts every step, so col_excel entries sit at the step index rather than
        ' packed together.
        contador = contador + 1
        With wks.Range(letra & "1" & ":" & letra & "1")
            .Interior.ColorIndex = 16
            With .Font
                .ColorIndex = 1
                .Size = 8
                .Name = "Tahoma"
                .Bold = False
            End With
        End With
    End Sub
    ''' <summary>
    ''' Turns col into a letter for columns 1 to 182, A to FZ. It writes 'Total Geral' in column C
    ''' of the row after numero_linhas and a SUM formula for column col on that row. It then styles
    ''' the row 1 cells of that column and of A, B and C.
    ''' </summary>
    Public Sub anterior()
        If col < 27 Then
            numero = col + 64
            letra = Chr(numero)
        End If
        ' Each block of 26 columns gets its own prefix, so col 30 gives 30 - 26 + 64 = 68, 'D',
        ' and the letter becomes 'AD'.
        If col > 26 And col < 53 Then
            numero = col - 26 + 64
            letra = "A" & Chr(numero)
        End If
        If col > 52 And col < 79 Then
            numero = col - 52 + 64
            letra = "B" & Chr(numero)
        End If
        If col > 78 And col < 105 Then
            numero = col - 78 + 64
            letra = "C" & Chr(numero)
        End If
        If col > 104 And col < 131 Then
            numero = col - 104 + 64
            letra = "D" & Chr(numero)
        End If
        If col > 130 And col < 157 Then
            numero = col - 130 + 64
            letra = "E" & Chr(numero)
        End If
        If col > 156 And col < 183 Then
            numero = col - 156 + 64
            letra = "F" & Chr(numero)
        End If
        With wks
            .Cells(CDbl(numero_linhas) + 1, 3).Value = "Total Geral"
            If Trim(letra_ant) <> Nothing Then
                ' When a prefix letter is set, the formula also adds the cell of column letra_ant
                ' on the same total row.
                .Cells(CDbl(numero_linhas) + 1, col).Value = "=sum(" & letra & "2: " & letra & numero_linhas & ")+" & letra_ant & CStr(CDbl(numero_linhas) + 1)
            Else
                .Cells(CDbl(numero_linhas) + 1, col).Value = "=sum(" & letra & "2: " & letra & numero_linhas & ")"
            End If

        End With
        With wks.Range(letra & "1" & ":" & letra & "1")
            .Interior.ColorIndex = 16
            With .Font
                .ColorIndex = 1
                .Size = 8
                .Name = "Tahoma"
                .Bold = False
            End With
        End With
        coluna = "A"
        With wks.Range(coluna & "1" & ":" & coluna & "1")
            .Interior.ColorIndex = 16
            With .Font
                .ColorIndex = 1
                .Size = 8
                .Name = "Tahoma"
                .Bold = False
            End With
        End With
        coluna = "B"
        With wks.Range(coluna & "1" & ":" & coluna & "1")
            .Interior.ColorIndex = 16
            With .Font
                .ColorIndex = 1
                .Size = 8
                .Name = "Tahoma"
                .Bold = False
            End With
        End With
        coluna = "C"
        With wks.Range(coluna & "1" & ":" & coluna & "1")
            .Interior.ColorIndex = 16
            With .Font
                .ColorIndex = 1
                .Size = 8
                .Name = "Tahoma"
                .Bold = False
            End With
        End With
    End Sub

    ''' <summary>
    ''' Excel instance shared by GerarPlanilhasExcel and MontarExcel, each of which creates a new
    ''' one.
    ''' </summary>
    Dim appExcel As Excel.Application = Nothing
    ''' <summary>
    ''' Missing.Value stands for an omitted optional argument in interop calls.
    ''' </summary>
    Dim misValue As Object = System.Reflection.Missing.Value
    Dim Columna As String = String.Empty
    ''' <summary>
    ''' Shared counter also used by DROP_CREATE_INSERT_TABLE_REL. As a Short it holds at most 32767.
    ''' </summary>
    Dim i As Short = 0
    Dim j As Short = 0
    Private dgv_rows As Integer = 0
    Private ultima_columna As Integer = 0
    Private columna_final As String = Nothing
    Dim texto As String = String.Empty
    ''' <summary>
    ''' Holds the TOTAL column number as text, and then its letters once Letra_columna has run.
    ''' </summary>
    Dim columna_f As String = String.Empty
    ''' <summary>
    ''' Builds the sheet straight from DAT without the MySQL table. Headers go in row 3 and each
    ''' player gets a row from row 4 with CPF and name. Each tournament gets a column from column 3,
    ''' marked with 1 in analytic mode, and a TOTAL column follows the last tournament. DAT must
    ''' list each tournament's rows together, because a repeated label is written to the latest
    ''' tournament column, c_a - 1.
    ''' </summary>
    Private Sub MontarExcel()
        columna_f = Nothing
        dgv_rows = 0
        appExcel = New Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = CType(xlWorkBook.Sheets(1), Excel.Worksheet)
        Dim linha As Integer = 3
        Dim numero_colunas_preenchidas As Integer = 0

        Dim nomes_tabela(100000) As String
        Dim coluna_tot_geral(100000) As String
        Dim nome_coluna_periodo(100000) As String
        Dim nome_linha_periodo(100000) As String
        Dim nome_linha_periodo_ganho(100000) As String
        Dim loops As Integer = 0
        Dim numero_sequencial_lin_d As Integer = 0
        Dim linha_sequencia_total As Integer = 0
        ' columna_f has just been set to Nothing, which converts to 0 here.
        Dim c_ultima_coluna_a As Integer = columna_f
        Dim ii As Integer = 0

        With xlWorkSheet
            linha = 3
            xlWorkSheet.Cells(linha, 1) = "DOCUMENTO"
            xlWorkSheet.Cells(linha, 2) = "JOGADOR"
            linha = 4
            numero_sequencial_lin_d = 3
            i = 0
            ' c_a is the next free tournament column. It starts at 3, after DOCUMENTO and JOGADOR.
            Dim c_a As Integer = 3
            For Each texto_linha_d As String In (From row As DataRow In DAT.Rows Group By val = row("trk_rk_id") & "|" & row("rk_nome") & "|" & row("tr_id") & "|" & row("Torneio") & "|" & row("cl_cpf") & "|" & row("Cliente") Into Group Where val IsNot Nothing Select linha_texto = val.ToString())
                Dim vId As String = Nothing
                Dim vNome As String = Nothing
                Dim vTid As String = Nothing
                Dim vTnome As String = Nothing
                Dim vCpf As String = Nothing
                Dim vCliente As String = Nothing
                If Trim(texto_linha_d) <> Nothing Then
                    Dim _split As String() = texto_linha_d.Split(New Char() {"|"c})
                    vId = _split(0)
                    vNome = _split(1)
                    vTid = _split(2)
                    vTnome = _split(3)
                    vCpf = _split(4)
                    vCliente = _split(5)
                    numero_colunas_preenchidas = 1
                    linha_sequencia_total = linha
                    Dim achar As Integer = 0
                    If Trim(vCpf) <> Nothing Then
                        ' A new CPF takes the next sheet row, with the CPF in column 1 shaded like
                        ' the title and the name upper-cased in column 2. The name cell gets the
                        ' same shading only in analytic mode.
                        If Not nome_linha_periodo.Contains(vCpf) Then
                            xlWorkSheet.Cells(linha, numero_colunas_preenchidas) = vCpf
                            With xlWorkSheet.Range(xlWorkSheet.Cells(linha, numero_colunas_preenchidas), xlWorkSheet.Cells(linha, numero_colunas_preenchidas))
                                .Interior.ColorIndex = 30
                                With .Font
                                    .ColorIndex = 2
                                    .Size = 12
                                    .Name = "Arial"
                                End With
                            End With
                            numero_colunas_preenchidas = numero_colunas_preenchidas + 1
                            xlWorkSheet.Cells(linha, numero_colunas_preenchidas) = vCliente.ToUpper()
                            If Analitico Then
                                With xlWorkSheet.Range(xlWorkSheet.Cells(linha, numero_colunas_preenchidas), xlWorkSheet.Cells(linha, numero_colunas_preenchidas))
                                    .Interior.ColorIndex = 30
                                    With .Font
                                        .ColorIndex = 2
                                        .Size = 12
                                        .Name = "Arial"
                                    End With
                                End With
                            Else
                                With xlWorkSheet.Range(xlWorkSheet.Cells(linha, numero_colunas_preenchidas), xlWorkSheet.Cells(linha, numero_colunas_preenchidas))
                                    .Interior.ColorIndex = 2
                                    With .Font
                                        .ColorIndex = 30
                                        .Size = 12
                                        .Name = "Arial"
                                    End With
                                End With
                            End If
                            nome_linha_periodo(loops) = vCpf
                            nome_linha_periodo_ganho(loops) = 1
                            coluna_tot_geral(loops) = linha_sequencia_total
                            achar = loops
                            loops = loops + 1
                            linha = linha + 1
                        Else
                            ' For a known CPF, the slot comes from nome_linha_periodo and the
                            ' sheet row from coluna_tot_geral.
                            linha_sequencia_total = nome_linha_periodo.ToList.IndexOf(vCpf)

                            achar = linha_sequencia_total
                            Dim key As Integer = nome_linha_periodo_ganho(linha_sequencia_total)
                            nome_linha_periodo_ganho(linha_sequencia_total) = key + 1
                            linha_sequencia_total = coluna_tot_geral(achar)
                        End If
                        If Analitico Then
                            Dim valor As Integer = c_a
                            ' A label not yet seen opens the next column: the label is written in
                            ' header row 3 and the player gets a 1 there. A label already seen
                            ' means the current tournament, so the 1 goes to c_a - 1.
                            If Not nome_coluna_periodo.Contains(vTnome) Then
                                xlWorkSheet.Cells(3, c_a) = vTnome
                                nome_coluna_periodo(i) = vTnome
                                xlWorkSheet.Cells(linha_sequencia_total, c_a) = "1"
                                With xlWorkSheet.Range(xlWorkSheet.Cells(linha_sequencia_total, c_a), xlWorkSheet.Cells(linha_sequencia_total, c_a))
                                    .Interior.ColorIndex = 2
                                    With .Font
                                        .ColorIndex = 30
                                        .Size = 12
                                        .Name = "Arial"
                                    End With
                                End With
                                nomes_tabela(achar) += 1
                                c_a = c_a + 1
                                valor = c_a
                                i = i + 1
                            Else
                                xlWorkSheet.Cells(linha_sequencia_total, c_a - 1) = "1"
                                With xlWorkSheet.Range(xlWorkSheet.Cells(linha_sequencia_total, c_a - 1), xlWorkSheet.Cells(linha_sequencia_total, c_a - 1))
                                    .Interior.ColorIndex = 2
                                    With .Font
                                        .ColorIndex = 30
                                        .Size = 12
                                        .Name = "Arial"
                                    End With
                                End With
                                nomes_tabela(achar) += 1
                                valor = c_a - 1
                            End If
                        Else
                            ' Synthetic mode only styles the cell and counts the attendance. No
                            ' tournament column is filled in, and c_a stays at 3, so TOTAL lands
                            ' in column 3.
                            Dim valor As Integer = c_a
                            If Not nome_coluna_periodo.Contains(vTnome) Then
                                nome_coluna_periodo(i) = vTnome
                                With xlWorkSheet.Range(xlWorkSheet.Cells(linha_sequencia_total, c_a), xlWorkSheet.Cells(linha_sequencia_total, c_a))
                                    .Interior.ColorIndex = 2
                                    With .Font
                                        .ColorIndex = 30
                                        .Size = 12
                                        .Name = "Arial"
                                    End With
                                End With
                                nomes_tabela(achar) += 1
                                valor = c_a
                                i = i + 1
                            Else
                                With xlWorkSheet.Range(xlWorkSheet.Cells(linha_sequencia_total, c_a), xlWorkSheet.Cells(linha_sequencia_total, c_a))
                                    .Interior.ColorIndex = 2
                                    With .Font
                                        .ColorIndex = 30
                                        .Size = 12
                                        .Name = "Arial"
                                    End With
                                End With
                                nomes_tabela(achar) += 1
                                valor = c_a - 1
                            End If

                        End If
                    End If
                End If
                FrmRelatorios.Txt_Linhas.Text = linha & "...."
            Next
            ' After the loop c_a is one past the last tournament column, and that column becomes
            ' the TOTAL column.
            columna_f = c_a
            Dim til As Integer = nomes_tabela.Count() - 1
            ' Player slots are filled from 0 without gaps, so the first empty row entry ends the
            ' totals.
            For ii = 0 To til
                If coluna_tot_geral(ii) = Nothing Then
                    Exit For
                End If
                linha_sequencia_total = coluna_tot_geral(ii)

                xlWorkSheet.Cells(linha_sequencia_total, c_a) = nomes_tabela(ii)

            Next

        End With
        ' dgv_rows is the last player row, which Borda_Excel uses as the bottom of the bordered
        ' range.
        dgv_rows = linha - 1
        Columna = columna_f
        Letra_columna()
        With xlWorkSheet.Range("A1:" & Columna & "1")
            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 20
                .Name = "Arial"
            End With
            .Merge()
            .VerticalAlignment = Excel.Constants.xlCenter
            .HorizontalAlignment = Excel.Constants.xlCenter
            .Value = "LISTA DE PRESENÇA DE JOGADORES"
        End With
        ' Row 2 repeats the full combo text as the ranking caption, merged across the table width.
        With xlWorkSheet.Range("A2:" & Columna & "2")
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 30
                .Size = 15
                .Name = "Arial"
            End With
            .Merge()
            .VerticalAlignment = Excel.Constants.xlCenter
            .HorizontalAlignment = Excel.Constants.xlCenter
            .Value = "RANKING : " & FrmRelatorios.Cbo_Id_ranking.Text
        End With
        With xlWorkSheet.Range("A3:" & Columna & "3")

            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 13
                .Name = "Arial"
            End With
        End With
        With xlWorkSheet.Range(Columna & "3:" & Columna & "3")

            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 13
                .Name = "Arial"
            End With
            .Value = "TOTAL"
        End With
        ' The TOTAL column is shaded from row 4 down to linha_sequencia_total, which the totals
        ' loop left at the last player's row.
        With xlWorkSheet.Range(Columna & "4:" & Columna & linha_sequencia_total)

            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 12
                .Name = "Arial"
            End With
        End With

        Borda_Excel()
        fileName = Environment.CurrentDirectory
        fileName &= "\Lista de Jogadores " & Now.ToString("ddMMyyyyHHmmss") & ".xls"
        Try
            ' Any earlier file with this name is removed before SaveAs writes the workbook.
            File.Delete(fileName)
        Catch ex As Exception
            ' If deleting fails, the user is asked what to do. No gives up, and Yes tries once
            ' more and gives up silently on a second failure. In both cases the workbook stays
            ' open and hidden.
            Dim dr As Short = MsgBox("Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha.", 20, Nothing)
            If dr = vbNo Then
                Exit Sub
            Else
                Try
                    File.Delete(fileName)
                Catch exc As Exception
                    Exit Sub
                End Try

            End If
        End Try

        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()

        xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)
        appExcel.Visible = True


    End Sub
    ''' <summary>
    ''' Converts the column number in columna_f into letters by repeated base-26 division, and
    ''' stores the text in Columna and columna_f.
    ''' </summary>
    Private Sub Letra_columna()
        Dim dividendo As Long = 0
        Dim resto As Byte = 0
        Dim temp As String = 0
        dividendo = columna_f
        Do
            ' Subtracting one before Mod maps 26 to Z instead of wrapping. For 28, the first pass
            ' gives remainder 1 ('B') with quotient 1, and the second gives remainder 0 ('A') with
            ' quotient 0, which ends the loop.
            resto = (dividendo - 1) Mod 26
            ' Each letter is put in front of the text built so far, so the most significant letter
            ' ends up first.
            temp = Chr(resto + 65) & temp
            dividendo = (dividendo - resto) \ 26
        Loop While dividendo > 0

        Columna = temp
        columna_f = Columna
    End Sub
    ''' <summary>
    ''' Draws thin borders around and inside A3 to the TOTAL column at row dgv_rows, with a double
    ''' line on the left edge. columna_f must hold letters and dgv_rows the last player row, and
    ''' errors from the range are ignored.
    ''' </summary>
    Public Sub Borda_Excel()
        Columna = "A"
        Try
            With xlWorkSheet
                With .Range("A3:" & columna_f & dgv_rows)
                    With .Borders(Excel.XlBordersIndex.xlEdgeLeft)
                        .LineStyle = Excel.XlLineStyle.xlDouble
                        .ColorIndex = 0
                        .TintAndShade = 0
                        .Weight = Excel.XlBorderWeight.xlThin
                    End With
                    With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = 0
                        .TintAndShade = 0
                        .Weight = Excel.XlBorderWeight.xlThin
                    End With
                    With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = 0
                        .TintAndShade = 0
                        .Weight = Excel.XlBorderWeight.xlThin
                    End With
                    With .Borders(Excel.XlBordersIndex.xlEdgeRight)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = 0
                        .TintAndShade = 0
                        .Weight = Excel.XlBorderWeight.xlThin
                    End With
                    With .Borders(Excel.XlBordersIndex.xlInsideVertical)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = 0
                        .TintAndShade = 0
                        .Weight = Excel.XlBorderWeight.xlThin
                    End With
                    With .Borders(Excel.XlBordersIndex.xlInsideHorizontal)
                        .LineStyle = Excel.XlLineStyle.xlContinuous
                        .ColorIndex = 0
                        .TintAndShade = 0
                        .Weight = Excel.XlBorderWeight.xlThin
                    End With
                End With

            End With
        Catch ex As Exception
        End Try
    End Sub
End Module
