Imports Controle.My.MyProject

''' <summary>
''' Rankings (issue 13): FrmRanking, opened from the menu CADASTROS › RANKINGS. A club with a company code of
''' its own weighs places by hand (Pesos por colocação); company 385 keeps bands by gross pool (fatores_vpb_385);
''' company 5129 also has general rankings made of rankings, and duplicates rankings.
''' </summary>
Public Class RankingTests
    Inherits TelasDeRelatorio

    ''' <summary>Empties the ranking tables, then runs <paramref name="sql"/>.</summary>
    Private Shared Sub Arrumar(sql As String)
        Ambiente.Sql(Banco, "DELETE FROM ranking; DELETE FROM factores_jp_ranking; DELETE FROM fatores_vpb_385; DELETE FROM torneio_ranking; " &
                     "DELETE FROM ranking_ranking; DELETE FROM jogadores_ranking; DELETE FROM torneio; " & sql)
    End Sub

    ''' <summary>Opens the rankings from the menu, runs <paramref name="acao"/> on the form; returns the messages it showed.</summary>
    Private Shared Function NoRanking(acao As Action(Of Controle.FrmRanking)) As List(Of String)
        Return Dialogos(Sub() NaTela(Sub() Forms.FrmMenuPrincipal.RankingsToolStripMenuItem.PerformClick(), acao))
    End Function

    ''' <summary>Clicks the ranking named <paramref name="nome"/> in the list, as the user loads it.</summary>
    Private Shared Sub Escolher(f As Controle.FrmRanking, nome As String)
        NaGrade(f.dgv_ranking, "CellClick", 1, f.dgv_ranking.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = nome).Index)
    End Sub

    Private Shared Function Linhas(sql As String) As String
        Return String.Join(" ; ", Ambiente.Sql(Banco, sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)))
    End Function

    ''' <summary>A new ranking is saved by name; loaded from the list, its weights per place are typed in and saved with it.</summary>
    <Fact>
    Sub RankingNovoGravaComPesosPorColocacao()
        Entrar()
        Arrumar("")
        NoRanking(Sub(f)
                      f.BtnNovo.PerformClick()
                      f.txt_nome_ranking.Text = "Liga"
                      f.Txt_Pontos_pres.Text = "10"
                      f.Btn_confirmar.PerformClick()
                      Escolher(f, "Liga")
                      f.Dgv_FMJ.Rows.Add(1, Nothing, 100)
                      NaGrade(f.Dgv_FMJ, "CellEndEdit", 2, 0)
                      f.Dgv_FMJ.Rows.Add(2, Nothing, 80)
                      NaGrade(f.Dgv_FMJ, "CellEndEdit", 2, 1)
                      f.Btn_confirmar.PerformClick()
                      Assert.Equal("", f.txt_nome_ranking.Text)
                  End Sub)
        Assert.Equal("Liga,1,10", Linhas("SELECT rk_nome, CAST(rk_fac_man AS SIGNED), CAST(rk_pts_pre AS SIGNED) FROM ranking"))
        Assert.Equal("1,1,100 ; 2,2,80", Linhas("SELECT fjpr_id, CAST(fjpr_fmj1 AS SIGNED), CAST(fjpr_fmp AS SIGNED) FROM factores_jp_ranking f JOIN ranking r ON r.rk_id = f.fjpr_tr_id ORDER BY fjpr_id"))
    End Sub

    ''' <summary>Company 385 keeps its ranking's bands of gross pool and their factor in fatores_vpb_385.</summary>
    <Fact>
    Sub Ranking385GravaFaixasDoPoteBruto()
        Entrar(385)
        Arrumar("INSERT INTO ranking (rk_id, rk_nome) VALUES (5, 'Liga')")
        NoRanking(Sub(f)
                      Escolher(f, "Liga")
                      Assert.True(f.DGV_VPB.Visible)
                      f.DGV_VPB.Rows.Add(0, 1000, 1)
                      f.DGV_VPB.Rows.Add(1000, 5000, 1.5)
                      f.Btn_confirmar.PerformClick()
                  End Sub)
        Assert.Equal("1,0.00,1000.00,1.00 ; 2,1000.00,5000.00,1.50", Linhas("SELECT fvpb_id, CAST(fvpb_de AS CHAR), CAST(fvpb_ate AS CHAR), CAST(fvpb_fator AS CHAR) FROM fatores_vpb_385 WHERE fvpb_tr_id = 5 ORDER BY fvpb_id"))
    End Sub

    ''' <summary>A ranking with tournaments is kept (with a message); without, it goes with its weights.</summary>
    <Fact>
    Sub RankingComTorneiosNaoSeExclui()
        Entrar()
        Arrumar("INSERT INTO ranking (rk_id, rk_nome, rk_fac_man) VALUES (5, 'Liga', 1); INSERT INTO torneio_ranking VALUES (5, 3); " &
                "INSERT INTO factores_jp_ranking (fjpr_id, fjpr_tr_id, fjpr_fmj1, fjpr_fmp) VALUES (1, 5, 1, 100)")
        NoRanking(Sub(f)
                      Escolher(f, "Liga")
                      Dim vistos = Dialogos(Sub() f.Btn_deletar.PerformClick(), DialogResult.Yes)
                      Assert.Contains("O Ranking : 5-Liga  tem torneios cadastrados", vistos.Last())
                      Ambiente.Sql(Banco, "DELETE FROM torneio_ranking")
                      Dialogos(Sub() f.Btn_deletar.PerformClick(), DialogResult.Yes)
                      Assert.Equal(0, f.dgv_ranking.RowCount)
                  End Sub)
        Assert.Equal("0,0", Linhas("SELECT (SELECT COUNT(*) FROM ranking), (SELECT COUNT(*) FROM factores_jp_ranking)"))
    End Sub

    ''' <summary>
    ''' A tournament picked in the ranking's tournament grid is linked; its unlink button removes the link and the
    ''' points the ranking gave in that tournament, leaving the others'.
    ''' </summary>
    <Fact>
    Sub TorneioVinculaEDesvincula()
        Entrar()
        Arrumar("INSERT INTO ranking (rk_id, rk_nome, rk_fac_man) VALUES (5, 'Liga', 1); " &
                "INSERT INTO torneio (tr_id, tr_nome, tr_data) VALUES (3, 'Abril', '2024-04-10'), (4, 'Maio', '2024-05-10'); " &
                "INSERT INTO torneio_ranking VALUES (5, 4); INSERT INTO jogadores_ranking VALUES ('111', 50, 5, 3), ('111', 40, 5, 4), ('111', 30, 6, 3)")
        NoRanking(Sub(f)
                      Escolher(f, "Liga")
                      f.Dgv_torneio_ranking.Rows.Add("Abril   10/04/2024  -  3")
                      NaGrade(f.Dgv_torneio_ranking, "CellEndEdit", 0, 1)
                      Assert.Equal("5,3 ; 5,4", Linhas("SELECT * FROM torneio_ranking ORDER BY trk_tr_id"))
                      Escolher(f, "Liga")
                      Assert.Equal({"Maio   10/05/2024  -  4", "Abril   10/04/2024  -  3"}, f.Dgv_torneio_ranking.Rows.Cast(Of DataGridViewRow).Take(2).Select(Function(r) CStr(r.Cells(0).Value)))
                      NaGrade(f.Dgv_torneio_ranking, "CellContentClick", 1, 1)
                  End Sub)
        Assert.Equal("5,4", Linhas("SELECT * FROM torneio_ranking"))
        Assert.Equal("5,4,40 ; 6,3,30", Linhas("SELECT jr_rk_id, jr_tr_id, jr_pontos FROM jogadores_ranking ORDER BY jr_rk_id"))
    End Sub

    ''' <summary>
    ''' Company 5129: a ranking duplicated under a new name takes its weights along; a general ranking is made
    ''' of rankings picked in its grid (ranking_ranking), and their unlink button removes them.
    ''' </summary>
    <Fact>
    Sub Ranking5129DuplicaEJuntaRankingsNumGeral()
        Entrar(5129)
        Arrumar("INSERT INTO ranking (rk_id, rk_nome, rk_fac_man) VALUES (5, 'Liga', 1); " &
                "INSERT INTO factores_jp_ranking (fjpr_id, fjpr_tr_id, fjpr_fmj1, fjpr_fmp) VALUES (1, 5, 1, 100), (2, 5, 2, 80)")
        NoRanking(Sub(f)
                      Escolher(f, "Liga")
                      Dialogos(Sub() f.BtnDuplicar.PerformClick(), texto:="Liga B")
                      Assert.Equal("Liga B,1,1,100 ; Liga B,2,2,80", Linhas("SELECT rk_nome, fjpr_id, CAST(fjpr_fmj1 AS SIGNED), CAST(fjpr_fmp AS SIGNED) FROM ranking JOIN factores_jp_ranking ON fjpr_tr_id = rk_id WHERE rk_id <> 5 ORDER BY fjpr_id"))
                      f.txt_nome_ranking.Text = "Geral"
                      f.ChkRankingGeral.Checked = True
                      f.Btn_confirmar.PerformClick()
                      Escolher(f, "Geral")
                      Assert.True(f.PanelRankinranking.Visible)
                      f.Dgv_ranking_ranking.Rows.Add("Liga  -  5")
                      NaGrade(f.Dgv_ranking_ranking, "CellEndEdit", 0, 0)
                      Assert.Equal("5", Linhas("SELECT r.rk_id FROM ranking_ranking r JOIN ranking g ON g.rk_id = r.trk_rk_id AND g.rk_geral = 1"))
                      NaGrade(f.Dgv_ranking_ranking, "CellContentClick", 1, 0)
                  End Sub)
        Assert.Equal("", Linhas("SELECT * FROM ranking_ranking"))
    End Sub

    ''' <summary>
    ''' Importar Ranking (the list's context menu, on a ranking): the tournaments of the ranking chosen in its
    ''' submenu are added to it; one it has already is told and skipped.
    ''' </summary>
    <Fact>
    Sub ImportarRankingTrazOsTorneios()
        Entrar()
        Arrumar("INSERT INTO ranking (rk_id, rk_nome) VALUES (5, 'Liga'), (6, 'Copa'); INSERT INTO torneio_ranking VALUES (5, 3), (6, 3), (6, 4)")
        NoRanking(Sub(f)
                      Dim linha = f.dgv_ranking.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = "Liga").Index
                      GetType(DataGridView).GetMethod("OnCellMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.dgv_ranking,
                          {New DataGridViewCellMouseEventArgs(1, linha, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))})
                      Dim vistos = Dialogos(Sub() f.ImportarRankingToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Single().PerformClick())
                      Assert.Equal({"O Torneio: 3 já está neste Ranking: 5"}, vistos)
                  End Sub)
        Assert.Equal("5,3 ; 5,4", Linhas("SELECT * FROM torneio_ranking WHERE trk_rk_id = 5 ORDER BY trk_tr_id"))
    End Sub

    ''' <summary>Rankings Modelos loads the model rankings the program ships (Lib\rankingsmodelos) with their weights, once.</summary>
    <Fact>
    Sub RankingsModelosCarregamUmaVez()
        Entrar()
        Arrumar("")
        NoRanking(Sub(f)
                      f.ToolStripMenuItem3.PerformClick()
                      f.ToolStripMenuItem3.PerformClick()
                      Assert.Equal(2, f.dgv_ranking.RowCount)
                  End Sub)
        Assert.Equal("MODELO PONTOS POR COLOCAÇÃO,1,10,100 ; MODELO PONTOS POR PARTICIPAÇÃO,1,3,50",
                     Linhas("SELECT rk_nome, CAST(rk_fac_man AS SIGNED), COUNT(*), CAST(MAX(fjpr_fmp) AS SIGNED) FROM ranking JOIN factores_jp_ranking ON fjpr_tr_id = rk_id GROUP BY rk_id ORDER BY rk_nome"))
    End Sub
End Class
