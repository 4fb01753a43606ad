' Saves, deletes and loads rows of the ranking table for a ranking form, and fills the grids that
' show a ranking's tournaments, linked rankings and multiplier factors. Ler_datos reads one
' ranking into shared fields and sets altera_ranking to 1 when the row exists; Btn_confirmar_Click
' later uses that flag to choose UPDATE over INSERT. Mostra_dados copies the same fields into the
' controls and, depending on the company code, the manual-factor flag and Rdb_Usar_Sim, loads
' factor rows into DGV_VPB or into Dgv_FMJ and Dgv_FMP. Each query runs right after the one shared
' connection is closed and reopened. After a save or a delete, the form is reset through
' BtnNovo_Click.
Imports MySql.Data.MySqlClient
Partial Public Class FrmRanking
    Inherits System.Windows.Forms.Form

    Public WithEvents Ranking As ToolStripMenuItem

    ''' <summary>
    ''' Saves the ranking shown on the form. It stops at the name check, builds the SQL from the
    ''' shared fields once Bota_dados has run, executes it, stores the factor rows, and then resets
    ''' the form.
    ''' </summary>
    Private Sub Btn_confirmar_Click(sender As Object, e As EventArgs) Handles Btn_confirmar.Click

        ' Comparing a string with Nothing in VB treats Nothing as "", so a blank or all-space name
        ' is rejected here, and so is the name "0".
        If Trim(txt_nome_ranking.Text) = Nothing Or Trim(txt_nome_ranking.Text) = "0" Then
            MsgBox("Nome ranking não pode ser branco", MsgBoxStyle.Information, "ERRO")
            txt_nome_ranking.Focus()
            Exit Sub
        End If

        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim DR As MySqlDataReader = Nothing

        ' Closing the connection also ends any reader still open on it, and a MySqlConnection
        ' needs that before a new command can run. This close-then-open pair appears before every
        ' query in this file.
        connection.Close()
        connection.Open()
        Bota_dados()
        If altera_ranking = 1 Then 'fazer update
            cmd.CommandText = Nothing
            ' Only the name, the twelve factor values and the preset points go in as parameters.
            ' The nine percentages, fact_manu, rk_geral and the id are written into the SQL text
            ' as their string form. The parameter names do not match the columns one to one: @fmp
            ' fills rk_fmp1 and @fmpp fills rk_fmp_p.
            cmd.CommandText = "UPDATE ranking SET rk_nome = @nome,rk_fmj1 = @fmj1, rk_fmj2 = @fmj2, rk_fmjp = @fmjp, rk_fmj1_p = @fmj1_p, rk_fmj2_p = @fmj2_p, " _
            & " rk_fmjp_p = @fmjp_p, rk_fmp1 = @fmp, rk_fmp2 = @fmp2, rk_fmp_p = @fmpp, rk_fmp1_p = @fmp1_p, rk_fmp2_p = @fmp2_p , rk_fmp_pp = @fmp_pp, rk_perc_col1 = " & p1 & ", rk_perc_col2 = " & p2 &
            ", rk_perc_col3 = " & p3 & ", rk_perc_col4 = " & p4 & ", rk_perc_col5 = " & p5 & ", rk_perc_col6 = " & p6 & ", rk_perc_col7 = " & p7 & ", rk_perc_col8 = " & p8 &
            ", rk_perc_col9 = " & p9 & ",rk_pts_pre = @pts_pre,rk_fac_man = " & fact_manu & ", rk_geral=" & rk_geral & "     WHERE rk_id = " & id_ranking
        Else
            cmd.CommandText = Nothing
            ' Both lists have 25 entries, and their order has to stay in step. rk_id is left out,
            ' so the database supplies it and LastInsertedId reads it back after execution. @fmp
            ' and @fmpp map to rk_fmp1 and rk_fmp_p, the same pairing as in the UPDATE.
            cmd.CommandText = "INSERT INTO ranking (rk_nome,rk_fmj1, rk_fmj2, rk_fmjp, rk_fmj1_p, rk_fmj2_p, rk_fmjp_p, rk_fmp1, rk_fmp2, rk_fmp_p, rk_fmp1_p, rk_fmp2_p, rk_fmp_pp, rk_perc_col1," _
            & "rk_perc_col2, rk_perc_col3,rk_perc_col4, rk_perc_col5, rk_perc_col6, rk_perc_col7, rk_perc_col8, rk_perc_col9, rk_pts_pre, rk_fac_man,rk_geral) VALUES (@nome,@fmj1,@fmj2,@fmjp,@fmj1_p,@fmj2_p,@fmjp_p,@fmp,@fmp2,@fmpp,@fmp1_p,@fmp2_p,@fmp_pp," & p1 & "," & p2 & "," & p3 & "," & p4 & "," & p5 &
            "," & p6 & "," & p7 & "," & p8 & ", " & p9 & ",@pts_pre," & fact_manu & "," & rk_geral & ")"
        End If

        ' Both statements use the same parameter names, so this one set of parameters serves
        ' whichever text was chosen above.
        cmd.Parameters.Add("@nome", MySqlDbType.VarChar) : cmd.Parameters("@nome").Value = nome_ranking
        cmd.Parameters.Add("@fmj1", MySqlDbType.Decimal) : cmd.Parameters("@fmj1").Value = fmj
        cmd.Parameters.Add("@fmj2", MySqlDbType.Decimal) : cmd.Parameters("@fmj2").Value = fmj2
        cmd.Parameters.Add("@fmjp", MySqlDbType.Decimal) : cmd.Parameters("@fmjp").Value = fmjp
        cmd.Parameters.Add("@fmj1_p", MySqlDbType.Decimal) : cmd.Parameters("@fmj1_p").Value = fmj1_p
        cmd.Parameters.Add("@fmj2_p", MySqlDbType.Decimal) : cmd.Parameters("@fmj2_p").Value = fmj2_p
        cmd.Parameters.Add("@fmjp_p", MySqlDbType.Decimal) : cmd.Parameters("@fmjp_p").Value = fmjp_p
        cmd.Parameters.Add("@fmp", MySqlDbType.Decimal) : cmd.Parameters("@fmp").Value = fmp
        cmd.Parameters.Add("@fmp2", MySqlDbType.Decimal) : cmd.Parameters("@fmp2").Value = fmp2
        cmd.Parameters.Add("@fmpp", MySqlDbType.Decimal) : cmd.Parameters("@fmpp").Value = fmpp
        cmd.Parameters.Add("@fmp1_p", MySqlDbType.Decimal) : cmd.Parameters("@fmp1_p").Value = fmp1_p
        cmd.Parameters.Add("@fmp2_p", MySqlDbType.Decimal) : cmd.Parameters("@fmp2_p").Value = fmp2_p
        cmd.Parameters.Add("@fmp_pp", MySqlDbType.Decimal) : cmd.Parameters("@fmp_pp").Value = fmp_pp
        cmd.Parameters.Add("@pts_pre", MySqlDbType.Decimal) : cmd.Parameters("@pts_pre").Value = pontos_pre
        Try
            ' The Finally block runs RefrescarDatos even when the Catch leaves the method with
            ' Exit Sub, so the displayed data is refreshed after a failed save as well.
            DR = cmd.ExecuteReader()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.ToString)
            Exit Sub
        Finally
            RefrescarDatos()
        End Try

        ' A new or duplicated ranking's factors go under the id it was given.
        If altera_ranking = 0 Then id_ranking = cmd.LastInsertedId

        ' These two checks are independent. When manual factors are off and LDMFormula is True,
        ' the factor registration runs twice. A duplicate takes the factors shown in the grids.
        If ChkB_Factores_Manualmente.Checked = False Or Duplicar Then
            ExecuteSqlTransaction_Registrar_factores()
        End If

        If LDMFormula = True Then
            ExecuteSqlTransaction_Registrar_factores()
        End If

        connection.Close()
        connection.Open()
        ' The VPB factor step runs only for this company code. Mostra_dados uses the same test to
        ' decide when to load fatores_vpb_385.
        If FrmMenuPrincipal.codigo_empresa = CodEmpCaltaNia Then
            Factores_Mutiplicoes_VPB_385()
        End If

        ' The handler ends by calling the Novo button's handler directly, with the same sender and
        ' arguments; the delete handler ends the same way.
        BtnNovo_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Deletes the current ranking only when nothing is linked to it. A general ranking is checked
    ''' against ranking_ranking, and any other ranking against torneio_ranking. The ranking row is
    ''' deleted first and its factor rows second.
    ''' </summary>
    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles Btn_deletar.Click
        If Trim(txt_nome_ranking.Text) = Nothing Or Trim(txt_nome_ranking.Text) = "0" Then
            MsgBox("Por favor indica o Ranking que quer eliminar", MsgBoxStyle.Information, "ERRO")
            txt_nome_ranking.Focus()
            Exit Sub
        End If
        Dim msg_apagar As String = "Excluir o Ranking : " & txt_nome_ranking.Text & "-" & txt_id_ranking.Text & " Tem Certeza?"
        ' MsgBoxStyle.YesNo (4) + DefaultButton1 (0) + Question (32) gives 36. Storing it in a
        ' String works because VB converts it implicitly, both here and when it is passed to
        ' MsgBox.
        Dim style As String = MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1 + MsgBoxStyle.Question
        Dim btnMsg As Short = MsgBox(msg_apagar, style)
        If btnMsg = vbNo Then
            Exit Sub
        End If

        ' Cleared first, so an id left over from an earlier check cannot block this delete.
        tr_id = Nothing

        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim DR As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()
        Bota_dados()
        Dim msg As String = Nothing
        If ChkRankingGeral.Checked = True Then
            ' Looks for rankings listed under this one. A single row found is enough to refuse the
            ' delete.
            cmd.CommandText = "Select rk_id from ranking_ranking where trk_rk_id = '" & id_ranking & "'"
            DR = cmd.ExecuteReader
            If DR.Read Then
                tr_id = DR("rk_id")
            End If
            msg = " O Ranking : " & id_ranking & "-" & txt_nome_ranking.Text & "  tem ranking cadastrados"
        Else
            cmd.CommandText = "Select trk_tr_id from torneio_ranking where trk_rk_id = '" & id_ranking & "'"
            DR = cmd.ExecuteReader
            If DR.Read Then
                tr_id = DR("trk_tr_id")
            End If
            msg = " O Ranking : " & id_ranking & "-" & txt_nome_ranking.Text & "  tem torneios cadastrados"
        End If


        ' If no linked row was read, tr_id stays Nothing, and Trim of it compares equal to
        ' Nothing, so the deletion goes ahead.
        If Trim(tr_id) <> Nothing Then

            MsgBox(msg, MsgBoxStyle.Information, "DELETAR")
            tr_id = Nothing
            Exit Sub

        End If

        connection.Close()
        connection.Open()
        ' If this delete fails, the method exits before the factor rows are touched and without
        ' calling RefrescarDatos.
        cmd.CommandText = "DELETE FROM ranking WHERE rk_id = " & id_ranking & ";"
        Try
            DR = cmd.ExecuteReader()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.ToString)
            Exit Sub
        End Try
        connection.Close()
        connection.Open()
        ' The factor rows of a ranking are keyed by fjpr_tr_id, which holds the ranking id. If
        ' this second delete fails, the ranking row stays deleted and the Finally block still
        ' refreshes the data.
        cmd.CommandText = "DELETE FROM factores_jp_ranking WHERE fjpr_tr_id = " & id_ranking
        Try
            DR = cmd.ExecuteReader()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.ToString)
            Exit Sub
        Finally
            RefrescarDatos()
        End Try
        connection.Close() 'encerra a conexão com o banco de dados
        cmd.Dispose()
        cmd = Nothing
        BtnNovo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Fills Dgv_torneio_ranking with one text cell per tournament linked to id_ranking, newest
    ''' tournament first.
    ''' </summary>
    Private Sub Buscar_torneios_ranking()

        Dgv_torneio_ranking.Rows.Clear()


        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim DR As MySqlDataReader = Nothing
        connection.Close()

        connection.Open()

        Dim quant_torneio As Integer = 0

        cmd.CommandText = "SELECT COUNT(trk_rk_id) as quant from torneio_ranking where trk_rk_id = " & id_ranking & ""
        DR = cmd.ExecuteReader()
        If DR.Read Then
            quant_torneio = CInt(CStr(DR("quant")))
        End If
        connection.Close()
        connection.Open()
        ' Each cell reads as the tournament name, its date in day/month/year form, then a dash and
        ' the tournament id. For example, tournament 17 shows its name, its date, then "-  17".
        cmd.CommandText = "SELECT concat(tr_nome,'   ',DATE_FORMAT(tr_data,'%d/%m/%Y'),'  -  ',tr_id) as nome from torneio_ranking,torneio where trk_rk_id = " & id_ranking & " And trk_tr_id = tr_id order by tr_data desc"
        DR = cmd.ExecuteReader()

        Dim total As Integer = 0
        Dim r As Integer = 0
        Dim tr_nome As String = Nothing


        While DR.Read()
            tr_nome = DR("nome")
            With Dgv_torneio_ranking.Rows
                .Add(New Object() {tr_nome})
                .ToString()
            End With
        End While
        connection.Close()
        connection.Open()

    End Sub

    ''' <summary>
    ''' Fills Dgv_ranking_ranking with the rankings listed under id_ranking in ranking_ranking, each
    ''' shown as name, a dash and its id.
    ''' </summary>
    Private Sub Buscar_ranking_ranking()

        Dgv_ranking_ranking.Rows.Clear()


        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim DR As MySqlDataReader = Nothing
        connection.Close()

        connection.Open()

        Dim quant_torneio As Integer = 0

        cmd.CommandText = "SELECT COUNT(trk_rk_id) as quant from ranking_ranking where trk_rk_id = " & id_ranking & ""
        DR = cmd.ExecuteReader()
        If DR.Read Then
            quant_torneio = CInt(CStr(DR("quant")))
        End If
        connection.Close()
        connection.Open()
        ' Only rankings that are not general themselves (rk_geral=0) are listed. The DESC applies
        ' only to rk_nome, so the rows come out in ascending rk_id order.
        cmd.CommandText = "SELECT concat(ranking.rk_nome,'  -  ',ranking.rk_id) as Ranking from ranking_ranking,ranking where trk_rk_id = " & id_ranking & " And ranking.rk_id=ranking_ranking.rk_id And rk_geral=0 ORDER BY ranking.rk_id,ranking.rk_nome desc"
        DR = cmd.ExecuteReader()

        Dim total As Integer = 0
        Dim r As Integer = 0
        Dim Nome As String = Nothing


        While DR.Read()
            Nome = DR("Ranking")
            With Dgv_ranking_ranking.Rows
                .Add(New Object() {Nome})
                .ToString()
            End With
        End While
        connection.Close()

    End Sub

    ''' <summary>
    ''' Loads ranking idranking into the shared fields and shows it. A found row sets altera_ranking
    ''' to 1, so the next save updates it. A missing row clears the fields and sets the id to 0, so
    ''' the next save inserts.
    ''' </summary>
    Private Sub Ler_datos(idranking As Integer)

        Dim DR As MySqlDataReader = Nothing
        Dim cmd As MySqlCommand = connection.CreateCommand
        ' The text box gets the shared id_ranking as it stands before the query, not the idranking
        ' argument.
        txt_id_ranking.Text = id_ranking
        altera_ranking = 0
        connection.Close()
        connection.Open()
        cmd.CommandText = "select * from ranking where rk_id = '" & idranking & "'"
        DR = cmd.ExecuteReader()

        If DR.Read Then

            ' The id goes through CStr before CLng, so any numeric type the reader returns ends up
            ' as a Long.
            id_ranking = CLng(CStr(DR("rk_id")))
            nome_ranking = DR("rk_nome")
            fmj = DR("rk_fmj1")
            fmj2 = DR("rk_fmj2")
            fmjp = DR("rk_fmjp")

            fmj1_p = DR("rk_fmj1_p")
            fmj2_p = DR("rk_fmj2_p")
            fmjp_p = DR("rk_fmjp_p")

            fmp = DR("rk_fmp1")
            fmp2 = DR("rk_fmp2")
            fmpp = DR("rk_fmp_p")

            fmp1_p = DR("rk_fmp1_p")
            fmp2_p = DR("rk_fmp2_p")
            fmp_pp = DR("rk_fmp_pp")

            p1 = DR("rk_perc_col1")
            p2 = DR("rk_perc_col2")
            p3 = DR("rk_perc_col3")
            p4 = DR("rk_perc_col4")
            p5 = DR("rk_perc_col5")
            p6 = DR("rk_perc_col6")
            p7 = DR("rk_perc_col7")
            p8 = DR("rk_perc_col8")
            p9 = DR("rk_perc_col9")

            pontos_pre = DR("rk_pts_pre")
            fact_manu = DR("rk_fac_man")
            rk_geral = DR("rk_geral")

            altera_ranking = 1
        Else
            ' The string "0" is converted implicitly into id_ranking.
            id_ranking = "0"
            nome_ranking = Nothing
            altera_ranking = 0
            Limpa_dados()
        End If

        Mostra_dados()

    End Sub

    ''' <summary>
    ''' Copies the shared fields into the form. It then chooses which factor grid to load and from
    ''' where.
    ''' </summary>
    Private Sub Mostra_dados()

        txt_nome_ranking.Text = nome_ranking
        ' Math.Round rounds halves to the nearest even number, so 2.5 shows as 2 and 3.5 shows as
        ' 4.
        Txt_Pontos_pres.Text = Math.Round(pontos_pre)
        txt_perc_col1.Text = p1
        txt_perc_col2.Text = p2
        txt_perc_col3.Text = p3
        txt_perc_col4.Text = p4
        txt_perc_col5.Text = p5
        txt_perc_col6.Text = p6
        txt_perc_col7.Text = p7
        txt_perc_col8.Text = p8
        txt_perc_col9.Text = p9


        ' Both known values lock the checkbox after setting it. Any other value of fact_manu
        ' leaves the checkbox's state and Enabled as they were.
        If fact_manu = 1 Then
            ChkB_Factores_Manualmente.Checked = True
            ChkB_Factores_Manualmente.Enabled = False
        ElseIf fact_manu = 0 Then
            ChkB_Factores_Manualmente.Checked = False
            ChkB_Factores_Manualmente.Enabled = False
        End If

        If FrmMenuPrincipal.codigo_empresa = CodEmpCaltaNia Then
            ' When Rdb_Usar_Sim is checked, no factor grid is touched and the grids keep their
            ' earlier contents.
            If Rdb_Usar_Sim.Checked = False Then
                DGV_VPB.Rows.Clear()
                connection.Close()
                connection.Open()

                cmd.CommandText = "SELECT * from fatores_vpb_385 where fvpb_tr_id=" & id_ranking & ""
                DR = cmd.ExecuteReader()
                Dim r As Integer = 0
                Dim v As Integer = 0
                Dim de As Decimal = 0
                Dim ate As Decimal = 0
                Dim f As Decimal = 0

                ' The loop leaves through Exit While, either when Read returns False or when a
                ' MySqlException is caught; nothing inside it changes fim.
                While fim = 0
                    Try
                        If DR.Read() Then
                            de = DR("fvpb_de")
                            ate = DR("fvpb_ate")
                            f = DR("fvpb_fator")
                            With DGV_VPB.Rows
                                ' Each grid row gets the range start, the range end and the
                                ' factor, in that column order.
                                .Add(New Object() {de, ate, f})
                                .ToString()
                            End With
                        Else
                            Exit While
                        End If
                    Catch ex As MySqlException
                        MsgBox("Error: " & ex.ToString)
                        Exit While
                    Finally
                    End Try
                End While
            End If
        Else
            If Rdb_Usar_Sim.Checked = False Then
                ' For manual factors, each factores_jp_ranking row is split across two grids at
                ' the same row index. Dgv_FMJ gets fmj1, fmj2 and fmp, and Dgv_FMP gets fmp1, fmp2
                ' and fmpp; both also get the row's fjpr_id.
                If fact_manu = 1 Then
                    Dgv_FMJ.Rows.Clear()
                    Dgv_FMP.Rows.Clear()
                    connection.Close()
                    connection.Open()
                    cmd.CommandText = "SELECT * from factores_jp_ranking where fjpr_tr_id = " & id_ranking
                    DR = cmd.ExecuteReader()
                    Dim r = 0
                    Dim v = 0
                    Dim m1 As Decimal = 0
                    Dim m2 As Decimal = 0
                    Dim m3 As Decimal = 0
                    ' These p1 to p3 are locals of this block. They hide the percentage fields
                    ' only here, so the percentages shown above are not overwritten.
                    Dim p1 As Decimal = 0
                    Dim p2 As Decimal = 0
                    Dim p3 As Decimal = 0
                    While fim = 0
                        Try
                            If DR.Read() Then
                                m1 = DR("fjpr_fmj1")
                                m2 = DR("fjpr_fmj2")
                                m3 = DR("fjpr_fmp")
                                p1 = DR("fjpr_fmp1")
                                p2 = DR("fjpr_fmp2")
                                p3 = DR("fjpr_fmpp")
                                With Dgv_FMJ.Rows
                                    .Add(New Object() {m1, m2, m3, DR("fjpr_id")})
                                    .ToString()
                                End With
                                With Dgv_FMP.Rows
                                    .Add(New Object() {p1, p2, p3, DR("fjpr_id")})
                                    .ToString()
                                End With
                            Else
                                Exit While
                            End If
                        Catch ex As MySqlException
                            MsgBox("Error: " & ex.ToString)
                            Exit While
                        Finally
                        End Try
                    End While

                Else
                ' Without manual factors, each grid gets exactly two rows from the ranking's own
                ' columns: row 0 holds the first set and row 1 holds the _p set. An exception
                ' leaves the grids as far as they were filled.
                Try
                    Dgv_FMJ.Rows.Clear()
                    Dgv_FMJ.Rows.Add()
                    Dgv_FMJ.Rows.Add()
                    Dgv_FMJ.Rows(0).Cells(0).Value = fmj
                    Dgv_FMJ.Rows(0).Cells(1).Value = fmj2
                    Dgv_FMJ.Rows(0).Cells(2).Value = fmjp
                    Dgv_FMJ.Rows(1).Cells(0).Value = fmj1_p
                    Dgv_FMJ.Rows(1).Cells(1).Value = fmj2_p
                    Dgv_FMJ.Rows(1).Cells(2).Value = fmjp_p

                    Dgv_FMP.Rows.Clear()
                    Dgv_FMP.Rows.Add()
                    Dgv_FMP.Rows.Add()
                    Dgv_FMP.Rows(0).Cells(0).Value = fmp
                    Dgv_FMP.Rows(0).Cells(1).Value = fmp2
                    Dgv_FMP.Rows(0).Cells(2).Value = fmpp
                    Dgv_FMP.Rows(1).Cells(0).Value = fmp1_p
                    Dgv_FMP.Rows(1).Cells(1).Value = fmp2_p
                    Dgv_FMP.Rows(1).Cells(2).Value = fmp_pp

                Catch ex As Exception

                End Try
                End If
            End If
        End If
        ' Only the rk_geral=0 case hides PanelRankinranking; when the value is 1, the panel's
        ' visibility is not changed here.
        If rk_geral = 1 Then
            ChkRankingGeral.Checked = True
        Else
            ChkRankingGeral.Checked = False
            PanelRankinranking.Visible = False
        End If

        ' Runs last, once every text box holds its value.
        FormatoDinheiro()

    End Sub

    ''' <summary>
    ''' One handler shared by the listed inputs. Enter moves focus to the next control, and Escape
    ''' moves it back, because "+" in SendKeys means Shift, giving Shift+Tab. SuppressKeyPress keeps
    ''' the key itself from reaching the control.
    ''' </summary>
    Private Sub Txt_id_ranking_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_nome_ranking.KeyDown, txt_id_ranking.KeyDown, txt_perc_col1.KeyDown, txt_perc_col9.KeyDown, txt_perc_col8.KeyDown, txt_perc_col7.KeyDown, txt_perc_col6.KeyDown, txt_perc_col5.KeyDown, txt_perc_col4.KeyDown, txt_perc_col3.KeyDown, txt_perc_col2.KeyDown, txt_perc_max.KeyDown, Txt_Pontos_pres.KeyDown, ChkB_Factores_Manualmente.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub

End Class
