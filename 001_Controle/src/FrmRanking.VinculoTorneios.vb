' Handles the ranking form's grid and text events: picking a ranking loads its data and linked
' tournaments, the tournament grid links and unlinks tournaments, and the two factor grids are
' read, regenerated or saved. Selecting a row in dgv_ranking sets altera_ranking to 1 and
' id_ranking, and the factor-grid edit handlers do nothing until that has happened. Tournament ids
' move between the grid and the database as the tail of the "name  date  -  id" text built by
' Ler_torneio_id, split on "-". Most steps close and reopen the shared MetodoConexao connections
' before use, and linha, cmd, READER and the factor values are form members shared across
' handlers. Factor rows are saved by deleting and reinserting them in one transaction.
Imports MySql.Data.MySqlClient

Partial Public Class FrmRanking
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs after a cell edit in the player factor grid, but only once a ranking has been picked
    ''' (altera_ranking is set to 1 in Dgv_ranking_CellClick). The row values are copied into local
    ''' arrays inside a Try that ignores errors, so on row 0 the read of row linha - 1 throws and is
    ''' skipped. With manual factors checked the manual player factors are rebuilt and reread;
    ''' Load_factoresRecord runs either way.
    ''' </summary>
    Private Sub Dgv_FMJ_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_FMJ.CellEndEdit


        If altera_ranking = 0 Then
            Return
        End If
        ' Each array has 501 slots (0 to 500), so a row index above 500 throws and is swallowed by
        ' the Try below.
        Dim arraynome(500), arrayfmj1(500), arrayfmj2(500), arrayfmpD(500), arrayfmpA(500), arrayfmppo(500) As Object
        Dim i As Integer = 0
        linha = Dgv_FMJ.CurrentCell.RowIndex
        If ChkB_Factores_Manualmente.Checked Then

            If ChkB_Factores_Manualmente.Checked Then
                Try
                    arraynome(linha) = Dgv_FMJ.Rows(linha).Cells(0).Value
                    arrayfmj1(linha) = Dgv_FMJ.Rows(linha).Cells(1).Value
                    arrayfmj2(linha) = Dgv_FMJ.Rows(linha).Cells(2).Value

                    arrayfmpD(linha - 1) = Dgv_FMJ.Rows(linha - 1).Cells(0).Value
                    arrayfmpA(linha - 1) = Dgv_FMJ.Rows(linha - 1).Cells(1).Value
                    arrayfmppo(linha - 1) = Dgv_FMJ.Rows(linha - 1).Cells(2).Value
                Catch ex As Exception

                End Try


            End If


            Factores_manualmente_Jogadores()
            Ler_Fatores_tr_jprk()
        End If
        Load_factoresRecord()
    End Sub

    ''' <summary>
    ''' Same flow as Dgv_FMJ_CellEndEdit for the pot factor grid, calling Factores_manualmente_pote
    ''' instead of the player variant.
    ''' </summary>
    Private Sub Dgv_FMP_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_FMP.CellEndEdit


        If altera_ranking = 0 Then
            Return
        End If
        Dim arraynome(500), arrayfmj1(500), arrayfmj2(500), arrayfmpD(500), arrayfmpA(500), arrayfmppo(500) As Object
        linha = Dgv_FMP.CurrentCell.RowIndex
        If ChkB_Factores_Manualmente.Checked Then

            If ChkB_Factores_Manualmente.Checked Then
                Try
                    arraynome(linha) = Dgv_FMP.Rows(linha).Cells(0).Value
                    arrayfmj1(linha) = Dgv_FMP.Rows(linha).Cells(1).Value
                    arrayfmj2(linha) = Dgv_FMP.Rows(linha).Cells(2).Value

                    arrayfmpD(linha - 1) = Dgv_FMP.Rows(linha - 1).Cells(0).Value
                    arrayfmpA(linha - 1) = Dgv_FMP.Rows(linha - 1).Cells(1).Value
                    arrayfmppo(linha - 1) = Dgv_FMP.Rows(linha - 1).Cells(2).Value
                Catch ex As Exception

                End Try
            End If

            Factores_manualmente_pote()
            Ler_Fatores_tr_jprk()
        End If
        Load_factoresRecord()
    End Sub


    ''' <summary>
    ''' The confirm, delete and name controls are enabled first, even when the id turns out to be
    ''' blank.
    ''' </summary>
    Private Sub Txt_id_ranking_Leave(sender As Object, e As EventArgs) Handles txt_id_ranking.Leave
        Try
            Btn_confirmar.Enabled = True
            Btn_deletar.Enabled = True
            txt_nome_ranking.Enabled = True

            ' A blank id leaves through Exit Sub inside the Try, so only in that case is
            ' Buscar_torneios_ranking below skipped.
            If Trim(txt_id_ranking.Text) = vbNullString Then Exit Sub

            id_ranking = txt_id_ranking.Text

            Ler_datos(id_ranking)

        Catch ex As Exception
            ' If reading the ranking fails the box is cleared, and Buscar_torneios_ranking still
            ' runs with whatever id_ranking holds.
            txt_id_ranking.Clear()
        End Try

        Buscar_torneios_ranking()
    End Sub

    Private Sub Txt_Pontos_pres_Validated(sender As Object, e As EventArgs) Handles Txt_Pontos_pres.Validated
        ' A box left empty is set to 0, so it never stays blank after validation.
        If Trim(Txt_Pontos_pres.Text) = vbNullString Then
            Txt_Pontos_pres.Text = 0
        End If
    End Sub


    Private Sub Dgv_torneio_ranking_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_torneio_ranking.CellClick
        ' Tournaments can only be edited in the grid once a ranking id is typed;
        ' Load_Torneio_RankingRecord runs in both cases.
        If Trim(txt_id_ranking.Text) = vbNullString Then
            Dgv_torneio_ranking.ReadOnly = True
        Else
            Dgv_torneio_ranking.ReadOnly = False
        End If

        Load_Torneio_RankingRecord()
    End Sub

    Private Sub Dgv_torneio_ranking_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_torneio_ranking.CellContentClick

        ' The shared connection is closed and reopened so the commands below start on a freshly
        ' opened link.
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        linha = Dgv_torneio_ranking.CurrentCell.RowIndex
        Dim col = Dgv_torneio_ranking.CurrentCell.ColumnIndex
        ' Column 1 works as the unlink button. Cell 0 holds the text built in Ler_torneio_id,
        ' ending in "  -  " and tr_id, so the last element of the split on "-" is the tournament
        ' id: "... -  42" gives "  42", trimmed to 42.
        If col = 1 Then
            Dim str As String = Nothing
            Dim id_torneio As Integer = 0
            Try
                str = Split(Dgv_torneio_ranking.Rows(linha).Cells(0).Value, "-").Last()
                id_torneio = Trim(str)
            Catch ex As Exception
                Exit Sub
            End Try

            ' Both deletes go in one command: the player rows for this ranking and tournament are
            ' removed first, then the link row itself. Only a MySqlException is caught; its
            ' message is shown and the grid is not refreshed.
            cmd.CommandText = "DELETE FROM jogadores_ranking WHERE jr_rk_id = " & id_ranking & " And jr_tr_id = " & id_torneio & ";DELETE FROM torneio_ranking WHERE trk_rk_id = " & id_ranking & " And trk_tr_id = " & id_torneio & ";"
            Try
                DR = cmd.ExecuteReader
            Catch ex As MySqlException
                MsgBox("Error: " & ex.Message)
                Return

            Finally

            End Try

            ' Closing the connection also closes the reader left by the delete, before the list
            ' and grid are reloaded.
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()


            Buscar_torneios_ranking()
            Load_Torneio_RankingRecord()

        End If
    End Sub

    Private Sub Dgv_ranking_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_ranking.CellClick
        ' Picking a ranking row turns on editing: altera_ranking = 1 lets the factor grid edit
        ' handlers run, and the factor grids and buttons are enabled.
        altera_ranking = 1
        Dgv_FMJ.Enabled = True
        Dgv_FMP.Enabled = True
        DGV_VPB.Enabled = True
        Btn_confirmar.Enabled = True
        Btn_deletar.Enabled = True
        BtnDuplicar.Enabled = True


        ' The controls stay enabled even when the chosen row has no id; this line leaves before
        ' anything is loaded.
        If Trim(dgv_ranking.CurrentRow.Cells(0).Value.ToString) = vbNullString Then Exit Sub

        Try
            ' Errors from reading the id, the tournament list or the ranking data are ignored, and
            ' the steps below still run with the previous id_ranking if the id could not be read.
            id_ranking = CStr(dgv_ranking.Rows(e.RowIndex).Cells(0).Value)
            Ler_torneio_id()
            Ler_datos(id_ranking)
        Catch ex As Exception
        End Try
        ' A general ranking lists the other, non-general rankings and shows their panel; otherwise
        ' the linked tournaments are listed.
        If ChkRankingGeral.Checked = True Then
            Ler_Ranking_id()
            PanelRankinranking.Visible = True
            Buscar_ranking_ranking()
            Load_ranking_rankingRecord()
        Else
            Buscar_torneios_ranking()
        End If

        ' For codigo_empresa equal to CodEmpCaltaNia only the VBP factors are read. Rdb_Usar_Sim
        ' checked skips the VBP read and the generated factors, but not the manual ones.
        If FrmMenuPrincipal.codigo_empresa = ModuloCodigoEmpPersonalizar.CodEmpCaltaNia Then
            If Rdb_Usar_Sim.Checked = False Then
                Ler_Fatores_VBP()
            End If
        Else
            If ChkB_Factores_Manualmente.Checked Then
                Ler_Fatores_tr_jprk()
            ElseIf ChkB_Factores_Manualmente.Checked = False Then
                If Rdb_Usar_Sim.Checked = False Then
                    Factores_Pote()
                    Factores_Jogadores()
                End If
            End If
        End If
        ' The grids and percentages are refreshed last, after whichever factor source above ran.
        Load_Torneio_RankingRecord()
        Load_factoresRecord()
        Calpercentagem()

    End Sub

    Private Sub Txt_Pontos_pres_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_Pontos_pres.KeyPress
        ' Only digits and control keys such as Backspace reach the box; any other key is dropped
        ' with a message, so no sign or decimal separator can be typed.
        If Char.IsDigit(e.KeyChar) Then

            e.Handled = False

        ElseIf Char.IsControl(e.KeyChar) Then

            e.Handled = False

        Else

            e.Handled = True
            MsgBox("Permite so numeros")

        End If
    End Sub

    Private Sub Txt_perc_col1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _
        txt_perc_col1.KeyPress, txt_perc_col9.KeyPress, txt_perc_col8.KeyPress, txt_perc_col7.KeyPress,
        txt_perc_col6.KeyPress, txt_perc_col5.KeyPress, txt_perc_col4.KeyPress, txt_perc_col3.KeyPress,
        txt_perc_col2.KeyPress
        ' Same digit-only filter shared by the nine percentage boxes, so percentages can only be
        ' typed as whole numbers.
        If Char.IsDigit(e.KeyChar) Then

            e.Handled = False

        ElseIf Char.IsControl(e.KeyChar) Then

            e.Handled = False

        Else

            e.Handled = True
            MsgBox("Permite so numeros")

        End If
    End Sub

    Private Sub Ler_torneio_id()
        ' Fills the tournament column's drop-down list, and is skipped when load_tor is 1. The
        ' grid rows are cleared first, so existing links vanish from view until they are loaded
        ' again.
        If load_tor = 1 Then Exit Sub


        Try
            Dgv_torneio_ranking.Rows.Clear()
        Catch ex As Exception

        End Try

        Try
            Dgv_Clm1.Items.Clear()

        Catch ex As Exception

        End Try


        Try

            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()

            Dim strSQL As String
            ' Each item reads name, date as dd/mm/yyyy, "  -  " and tr_id, newest first; the grid
            ' handlers split the trailing id off this text. Tournaments whose name equals ' ' are
            ' left out.
            strSQL = "Select concat(tr_nome,'   ',DATE_FORMAT(tr_data,'%d/%m/%Y'),'  -  ',tr_id) as torneios " & "FROM torneio where tr_nome <> ' ' ORDER BY tr_data desc"
            cmd = New MySqlCommand(strSQL, MetodoConexao.connection)

            Try
                READER = cmd.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)

            End Try
            While READER.Read()
                Dgv_Clm1.Items.Add(READER.Item("torneios"))

            End While
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' The Finally closes the connection and it is reopened after, so the method ends with
            ' the shared connection open for the next caller.
            MetodoConexao.connection.Close()
        End Try
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
    End Sub

    ''' <summary>
    ''' Fills the ranking drop-down of Dgv_ranking_ranking with other rankings: the current
    ''' id_ranking is excluded and only rows with rk_geral = 0 are listed.
    ''' </summary>
    Private Sub Ler_Ranking_id()


        Try
            Dgv_ranking_ranking.Rows.Clear()
        Catch ex As Exception

        End Try

        Try
            DgvCboRanking.Items.Clear()

        Catch ex As Exception

        End Try


        Try


            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()

            Dim strSQL As String
            ' Items read "name  -  id", the same text shape as the tournament items; they are
            ' ordered by rk_id ascending, then rk_nome descending.
            strSQL = "Select concat(rk_nome,'  -  ',rk_id) as Ranking " & "FROM ranking where rk_id <> " & id_ranking & " And rk_geral=0 ORDER BY rk_id,rk_nome desc"
            cmd = New MySqlCommand(strSQL, MetodoConexao.connection)

            Try
                READER = cmd.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)

            End Try
            While READER.Read()
                DgvCboRanking.Items.Add(READER.Item("Ranking"))

            End While
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            MetodoConexao.connection.Close()
        End Try
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
    End Sub

    Public Sub Button4_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click
        ' The refresh button only resets the form through Limpa_dados.
        Limpa_dados()
    End Sub

    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        ' The menu delete reuses the delete button's handler.
        BtnEliminar_Click(sender, e)
    End Sub

    Private Sub Btn_duplicate_Click(sender As Object, e As EventArgs) Handles Btn_duplicate.Click

        MsgBox("Não esta disponível")

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Me.Close()
    End Sub


    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        Frm_Bloqueo.ShowDialog()
    End Sub
    Private Sub Txt_nome_ranking_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nome_ranking.KeyPress

        ' Any character found in puntuacaoes is dropped from the ranking name as it is typed.
        If Me.puntuacaoes.Contains(e.KeyChar) Then

            e.Handled = True

        End If
    End Sub

    Private Sub Dgv_torneio_ranking_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_torneio_ranking.CellEndEdit
        ' Saves a new tournament link when a tournament is picked in the grid: the id is split
        ' from the cell text, checked against torneio_ranking through connection1 and inserted
        ' through connection.
        Dim comando As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim dataReader As MySqlDataReader = Nothing

        Dim comando1 As MySqlCommand = MetodoConexao.connection1.CreateCommand
        Dim reader1 As MySqlDataReader = Nothing

        Dim colum As Integer = 0
        Dim rk_id As Integer = 0
        linha = e.RowIndex
        colum = e.ColumnIndex
        ' Mono raises this before the grid's new row holds the picked tournament: run it again, once, when it does.
        If Dgv_torneio_ranking.Rows(linha).IsNewRow AndAlso sender IsNot Nothing Then BeginInvoke(New Action(Sub() Dgv_torneio_ranking_CellEndEdit(Nothing, e))) : Exit Sub


        Try
            ' The id is the last "-" piece: "Name   dd/mm/yyyy  -  42" splits into "Name
            ' dd/mm/yyyy  " and "  42", so a "-" inside the name still leaves the id last.
            ' Math.Max makes the index at least 1, so text with no "-" throws and the Catch below
            ' leaves quietly.
            Dim split() As String = Dgv_torneio_ranking.Rows(linha).Cells(0).Value.Split("-")

            ' A blank cell exits here, but a cell with no value at all already fails at the split
            ' above and leaves through the Catch.
            If Trim(Dgv_torneio_ranking.Rows(linha).Cells(0).Value) = vbNullString Then Exit Sub
            ' execute a query to to get data from model before save new torneio
            MetodoConexao.connection1.Close()
            MetodoConexao.connection1.Open()
            comando1.CommandText = Nothing
            comando1.CommandText = "SELECT trk_tr_id FROM torneio_ranking WHERE trk_rk_id=" & id_ranking & " and trk_tr_id=@trk_tr_id"
            ' The tournament id goes in as a parameter, while id_ranking is joined into the query
            ' text.
            comando1.Parameters.AddWithValue("@trk_tr_id", Trim(split(Math.Max(split.Length - 1, 1))))
            reader1 = comando1.ExecuteReader()
            If reader1.Read() Then
                rk_id = reader1("trk_tr_id")
                ' A link for this ranking and tournament already exists, so the user is warned,
                ' both connections are closed and nothing is inserted.
                If rk_id = split(Math.Max(split.Length - 1, 1)) Then
                    MsgBox("O torneio    " & split(Math.Max(split.Length - 1, 1)) & "   já está vínculado con o ranking   " & id_ranking, MsgBoxStyle.Exclamation, "ERRO")
                    MetodoConexao.connection.Close()
                    MetodoConexao.connection1.Close()
                    Exit Sub
                End If
            End If
            MetodoConexao.connection1.Close()

            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()

            comando.CommandText = Nothing
            ' The insert is only built here; it runs below, after the connection used for the
            ' check has been closed.
            comando.CommandText = "INSERT INTO torneio_ranking (trk_rk_id,trk_tr_id) VALUES(" & id_ranking & ",@trk_tr_id);"
            comando.Parameters.AddWithValue("@trk_tr_id", Trim(split(Math.Max(split.Length - 1, 1))))

        Catch ex As Exception
            Exit Sub

        End Try

        Try
            Try
                ' An insert error shows its message and skips the refresh; otherwise the
                ' connection is closed and Load_Torneio_RankingRecord redraws the links.
                dataReader = comando.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Return
            End Try

        Catch myerror As MySqlException
            MsgBox(myerror.Message)
            Return
        Finally
        End Try


        MetodoConexao.connection.Close()
        Load_Torneio_RankingRecord()

    End Sub

    ''' <summary>
    ''' Replaces every factor row of the current ranking. The old rows are deleted and the new
    ''' rows inserted inside one transaction on connection5, so a rollback brings the deleted
    ''' rows back.
    ''' </summary>
    Private Sub ExecuteSqlTransaction_Registrar_factores()
        Dim comando As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim dataReader As MySqlDataReader = Nothing
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        Dim quant As Integer = 0
        comando.CommandText = Nothing
        ' Counts the ranking's current factor rows; fjpr_tr_id holds the ranking id here, compared
        ' as quoted text. quant only decides whether the delete below runs.
        comando.CommandText = "Select COUNT(fjpr_id) As quant from factores_jp_ranking where  fjpr_tr_id = '" & id_ranking & "'"
        dataReader = comando.ExecuteReader()
        If dataReader.Read() Then
            quant = CStr(dataReader("quant"))

        End If
        If quant > 0 Then
            MetodoConexao.connection.Close()

        End If

        MetodoConexao.connection.Close()

        ' Start a local transaction
        Dim sqlCmd As String = Nothing
        Dim sqlTrans As MySqlTransaction = Nothing

        ' All writes go through connection5 under one transaction, so the delete and the inserts
        ' commit or roll back together.
        MetodoConexao.connection5.Close()
        MetodoConexao.connection5.Open()
        ' Enlist connection in a local transaction
        comando.Connection = MetodoConexao.connection5
        sqlTrans = MetodoConexao.connection5.BeginTransaction()
        comando.Transaction = sqlTrans


        ' The parameters are added once, and only their values change for each insert.
        comando.Parameters.Add("@fjpr_fmj1", MySqlDbType.Decimal)
        comando.Parameters.Add("@fjpr_fmj2", MySqlDbType.Decimal)
        comando.Parameters.Add("@fjpr_fmp", MySqlDbType.Decimal)
        comando.Parameters.Add("@fjpr_fmp1", MySqlDbType.Decimal)
        comando.Parameters.Add("@fjpr_fmp2", MySqlDbType.Decimal)
        comando.Parameters.Add("@fjpr_fmpp", MySqlDbType.Decimal)


        Dim tamgf As Integer
        Dim tamgfm As Integer
        Dim tam_max As Integer = 0
        ' tam_max is the higher last row index of the two grids. When one grid is shorter, its
        ' fields keep the values of its last read row, so later rows repeat them: with FMP rows 0
        ' to 2 and FMJ rows 0 to 5, rows 3 to 5 are saved with FMP row 2.
        tamgf = Dgv_FMP.RowCount - 1
        tamgfm = Dgv_FMJ.RowCount - 1
        If tamgf < tamgfm Then
            tam_max = tamgfm
        Else
            tam_max = tamgf
        End If

        'atualiza as query para atualizar os factores fmj e fmp e fmpp do ranking selecionado 
        fm_id = 1
        Try
            If quant > 0 Then
                comando.CommandText = "DELETE FROM factores_jp_ranking WHERE fjpr_tr_id = '" & id_ranking & "' "
                comando.ExecuteNonQuery()
            End If

            ' Row i of both grids becomes one database row, pairing the player range and points
            ' with the pot range and points at the same index.
            For i = 0 To tam_max
                If i <= tamgf Then
                    fmpDe = Dgv_FMP.Rows(i).Cells(0).Value
                    fmpATE = Dgv_FMP.Rows(i).Cells(1).Value
                    fmpponto = Dgv_FMP.Rows(i).Cells(2).Value
                End If
                If i <= tamgfm Then
                    fmjDe = CDec(CStr(Dgv_FMJ.Rows(i).Cells(0).Value))
                    fmjATE = CDec(CStr(Dgv_FMJ.Rows(i).Cells(1).Value))
                    fmjponto = CDec(CStr(Dgv_FMJ.Rows(i).Cells(2).Value))
                End If


                ' A row is written only if either points value is nonzero; fm_id grows only then,
                ' so saved ids run 1, 2, 3 without gaps even when rows are skipped.
                If fmjponto <> 0 Or fmpponto <> 0 Then

                    sqlCmd = "INSERT INTO factores_jp_ranking (fjpr_id, fjpr_tr_id, fjpr_fmj1, fjpr_fmj2, fjpr_fmp ,fjpr_fmp1 ,fjpr_fmp2, fjpr_fmpp)" _
                   & " VALUES (" & fm_id & "," & id_ranking & ",@fjpr_fmj1,@fjpr_fmj2,@fjpr_fmp,@fjpr_fmp1,@fjpr_fmp2,@fjpr_fmpp)"

                    'muda o texto SqlCmd pora o comman
                    comando.CommandText = sqlCmd

                    comando.Parameters("@fjpr_fmj1").Value = fmjDe
                    comando.Parameters("@fjpr_fmj2").Value = fmjATE
                    comando.Parameters("@fjpr_fmp").Value = fmjponto
                    comando.Parameters("@fjpr_fmp1").Value = fmpDe
                    comando.Parameters("@fjpr_fmp2").Value = fmpATE
                    comando.Parameters("@fjpr_fmpp").Value = fmpponto


                    comando.ExecuteNonQuery()

                    fm_id += 1
                End If
            Next

            'executa a Transaction Commit que confirma que todos as Querys foram executadas
            sqlTrans.Commit()
        Catch myerror As Exception
            ' Any error rolls back both the delete and the inserts, so the ranking keeps its
            ' previous factors, and the message is shown.
            sqlTrans.Rollback()
            MsgBox("Error: " & myerror.Message)
        End Try

        MetodoConexao.connection5.Close()
    End Sub

    Private Sub LblCOunt_DGV_FMJ_TextChanged(sender As Object, e As EventArgs) Handles lblCOunt_DGV_FMJ.TextChanged
        ' A count label showing -1 is shown as 0 instead.
        If lblCOunt_DGV_FMJ.Text = "-1" Then
            lblCOunt_DGV_FMJ.Text = "0"
        End If
    End Sub
    Private Sub Factores_Pote()

        ' Builds pot factor rows in Dgv_FMP from the shared values: start fmp2 + fmp1_p, end fmp2
        ' + fmp2_p, points fmpp + fmp_pp. If fmp, fmp2 and fmpp are all 0, the grid is cleared and
        ' nothing is built. The grid is not cleared beforehand, so new rows are appended after any
        ' already there.
        Dim i2 As Integer = 0
        Dim cont As Integer = 0

        Dim pt_fmjs(3) As Decimal

        Try
            pt_fmjs(1) = fmp2 + fmp1_p
            pt_fmjs(2) = fmp2 + fmp2_p
            pt_fmjs(3) = fmpp + fmp_pp
            ' Only the pass with i = 1 does anything, and it holds the all-zero check.
            For i As Integer = 0 To 3
                If i = 1 And fmp = 0 And fmp2 = 0 And fmpp = 0 Then
                    Dgv_FMP.Rows.Clear()
                    Exit Sub
                End If
                If i = 3 Then Exit For
            Next


            Dim i1 As Integer = 0
            ' At most 151 rows are added; any exception ends the loop, is ignored, and leaves the
            ' rows added so far in place.
            For i = 0 To 150

                ' From the third pass on, row i1 is set read-only before the next row is added.
                If i1 > 1 Then Dgv_FMP.Rows(i1).ReadOnly = True

                Me.Dgv_FMP.Rows.Add(pt_fmjs(1), pt_fmjs(2), pt_fmjs(3))

                Me.Dgv_FMP.Rows.ToString()
                ' Every new range is stepped by fmp2_p, so it starts fmp1_p past the end of the
                ' one before. With fmp2 100, fmp1_p 0 and fmp2_p 50, row 0 runs from 100 to 150
                ' and row 1 from 150 to 200. The points are stepped from the value in row 0,
                ' column 0, since i2 and cont stay 0.
                pt_fmjs(1) += fmp2_p
                pt_fmjs(2) += fmp2_p
                If pt_fmjs(1) > 10500 Then
                    ' Past 10500 the upper bound is set to 99999 and the points to 2.
                    pt_fmjs(2) = 99999D
                    pt_fmjs(3) = 2D
                Else
                    pt_fmjs(3) += Dgv_FMP.Rows(i2).Cells(cont).Value + fmp_pp
                End If

                If pt_fmjs(1) > 10501 Then
                    Dgv_FMP.Rows.RemoveAt(pt_fmjs(1))
                End If

                i1 += 1
            Next

        Catch ex As Exception
        End Try

        ' After the Try the all-zero check runs again and clears the grid; the loop exits on its
        ' second pass.
        For cont = 0 To 1
            If cont = 0 And fmp = 0 And fmp2 = 0 And fmpp = 0 Then
                Try
                    Dgv_FMP.Rows.Clear()
                Catch ex As Exception
                End Try

            End If
            If cont = 1 Then Exit Sub
        Next


    End Sub

End Class
