Imports Controle.My.MyProject

''' <summary>
''' Rankings: FrmRanking, opened from the menu CADASTROS › RANKINGS. A club with a company code of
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

    ''' <summary>Picks <paramref name="item"/> in the combo of the grid's empty last row and ends the edit, as the user's Enter does.</summary>
    Private Shared Sub EscolherNaLinhaNova(g As DataGridView, item As String)
        g.CurrentCell = g(0, g.NewRowIndex)
        g.BeginEdit(True)
        Dim combo = CType(g.EditingControl, ComboBox)
        combo.SelectedIndex = combo.Items.IndexOf(item)
        g.EndEdit()
        Application.DoEvents()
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

    ''' <summary>
    ''' A weight row is saved under its own record, shown in the grid's id column: the first record has only pot weights,
    ''' so it has no row among the places, and editing the place row of the second record leaves the first as it was.
    ''' </summary>
    <Fact>
    Sub RankingPesoEditadoFicaNoSeuRegistro()
        Entrar()
        Arrumar("INSERT INTO ranking (rk_id, rk_nome, rk_fac_man) VALUES (5, 'Liga', 1); " &
                "INSERT INTO factores_jp_ranking (fjpr_id, fjpr_tr_id, fjpr_fmj1, fjpr_fmp, fjpr_fmp2, fjpr_fmpp) VALUES (1, 5, 0, 0, 1000, 1), (2, 5, 1, 100, 0, 0)")
        NoRanking(Sub(f)
                      Escolher(f, "Liga")
                      f.Dgv_FMJ.Rows(0).Cells(2).Value = 90
                      NaGrade(f.Dgv_FMJ, "CellEndEdit", 2, 0)
                  End Sub)
        Assert.Equal("1,0,0,1000 ; 2,1,90,0", Linhas("SELECT fjpr_id, CAST(fjpr_fmj1 AS SIGNED), CAST(fjpr_fmp AS SIGNED), CAST(fjpr_fmp2 AS SIGNED) FROM factores_jp_ranking ORDER BY fjpr_id"))
    End Sub

    ''' <summary>
    ''' A ranking weighed by formula: its bands of players and of pot follow one another, each starting one past the end
    ''' of the one before, and are saved so.
    ''' </summary>
    <Fact>
    Sub RankingPorFormulaGravaFaixasSeguidas()
        Entrar()
        Arrumar("INSERT INTO ranking (rk_id, rk_nome, rk_fac_man, rk_fmj1, rk_fmj2, rk_fmjp, rk_fmj1_p, rk_fmj2_p, rk_fmjp_p, rk_fmp1, rk_fmp2, rk_fmp_p, rk_fmp1_p, rk_fmp2_p, rk_fmp_pp) " &
                "VALUES (5, 'Liga', 0, 1, 10, 1, 1, 10, 0.1, 100, 1000, 1, 1, 1000, 0.1)")
        NoRanking(Sub(f)
                      Escolher(f, "Liga")
                      f.Btn_confirmar.PerformClick()
                  End Sub)
        Assert.Equal("11,20,1001,2000 ; 21,30,2001,3000", Linhas("SELECT CAST(fjpr_fmj1 AS SIGNED), CAST(fjpr_fmj2 AS SIGNED), CAST(fjpr_fmp1 AS SIGNED), CAST(fjpr_fmp2 AS SIGNED) FROM factores_jp_ranking WHERE fjpr_id IN (3, 4) ORDER BY fjpr_id"))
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
    ''' A tournament picked in the ranking's tournament grid is linked; one picked again is told and kept once; its unlink
    ''' button removes the link and the points the ranking gave in that tournament, leaving the others'.
    ''' </summary>
    <Fact>
    Sub TorneioVinculaEDesvincula()
        Entrar()
        Arrumar("INSERT INTO ranking (rk_id, rk_nome, rk_fac_man) VALUES (5, 'Liga', 1); " &
                "INSERT INTO torneio (tr_id, tr_nome, tr_data) VALUES (3, 'Abril', '2024-04-10'), (4, 'Maio', '2024-05-10'); " &
                "INSERT INTO torneio_ranking VALUES (5, 4); INSERT INTO jogadores_ranking VALUES ('111', 50, 5, 3), ('111', 40, 5, 4), ('111', 30, 6, 3)")
        NoRanking(Sub(f)
                      Escolher(f, "Liga")
                      EscolherNaLinhaNova(f.Dgv_torneio_ranking, "Abril   10/04/2024  -  3")
                      Assert.Equal("5,3 ; 5,4", Linhas("SELECT * FROM torneio_ranking ORDER BY trk_tr_id"))
                      Dim vistos = Dialogos(Sub() EscolherNaLinhaNova(f.Dgv_torneio_ranking, "Maio   10/05/2024  -  4"))
                      Assert.Equal({"O torneio      4   já está vínculado con o ranking   5"}, vistos)
                      Escolher(f, "Liga")
                      Assert.Equal({"Maio   10/05/2024  -  4", "Abril   10/04/2024  -  3"}, f.Dgv_torneio_ranking.Rows.Cast(Of DataGridViewRow).Take(2).Select(Function(r) CStr(r.Cells(0).Value)))
                      NaGrade(f.Dgv_torneio_ranking, "CellContentClick", 1, 1)
                  End Sub)
        Assert.Equal("5,4", Linhas("SELECT * FROM torneio_ranking"))
        Assert.Equal("5,4,40 ; 6,3,30", Linhas("SELECT jr_rk_id, jr_tr_id, jr_pontos FROM jogadores_ranking ORDER BY jr_rk_id"))
    End Sub

    ''' <summary>
    ''' Company 5129: a ranking duplicated under a new name takes its weights along; a general ranking is made
    ''' of rankings picked in its grid (ranking_ranking), one picked again is told and kept once, and their unlink
    ''' button removes them; the panel's count follows.
    ''' </summary>
    <Fact>
    Sub Ranking5129DuplicaEJuntaRankingsNumGeral()
        Entrar(5129)
        Arrumar("INSERT INTO ranking (rk_id, rk_nome, rk_fac_man) VALUES (5, 'Liga', 1), (6, 'Copa', 0); " &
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
                      EscolherNaLinhaNova(f.Dgv_ranking_ranking, "Liga  -  5")
                      EscolherNaLinhaNova(f.Dgv_ranking_ranking, "Copa  -  6")
                      Assert.Equal("5 ; 6", Linhas("SELECT r.rk_id FROM ranking_ranking r JOIN ranking g ON g.rk_id = r.trk_rk_id AND g.rk_geral = 1 ORDER BY r.rk_id"))
                      Dim vistos = Dialogos(Sub() EscolherNaLinhaNova(f.Dgv_ranking_ranking, "Liga  -  5"))
                      Assert.Contains("O Ranking      5   já está vínculado con o ranking", vistos.Single())
                      NaGrade(f.Dgv_ranking_ranking, "CellContentClick", 1, 0)
                      Assert.Equal("1", f.Label28.Text)
                  End Sub)
        Assert.Equal("6", Linhas("SELECT rk_id FROM ranking_ranking"))
    End Sub

    ''' <summary>Company 5129: the unlink button on the general ranking's empty last row unlinks nothing and leaves the screen working.</summary>
    <Fact>
    Sub Ranking5129DesvincularNaLinhaVaziaNadaFaz()
        Entrar(5129)
        Arrumar("INSERT INTO ranking (rk_id, rk_nome, rk_fac_man) VALUES (5, 'Liga', 1); INSERT INTO ranking (rk_id, rk_nome, rk_geral) VALUES (9, 'Geral', 1); INSERT INTO ranking_ranking VALUES (5, 9)")
        NoRanking(Sub(f)
                      Escolher(f, "Geral")
                      NaGrade(f.Dgv_ranking_ranking, "CellContentClick", 1, f.Dgv_ranking_ranking.NewRowIndex)
                  End Sub)
        Assert.Equal("5", Linhas("SELECT rk_id FROM ranking_ranking"))
    End Sub

    ''' <summary>Company 5129: a ranking picked into a general ranking whose link the database refuses is told with the database's message.</summary>
    <Fact>
    Sub Ranking5129VinculoRecusadoEAvisado()
        Entrar(5129)
        Arrumar("INSERT INTO ranking (rk_id, rk_nome, rk_fac_man) VALUES (5, 'Liga', 1); INSERT INTO ranking (rk_id, rk_nome, rk_geral) VALUES (9, 'Geral', 1); DROP TRIGGER IF EXISTS recusa; " &
                "CREATE TRIGGER recusa BEFORE INSERT ON ranking_ranking FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'Vinculo recusado'")
        Try
            NoRanking(Sub(f)
                          Escolher(f, "Geral")
                          Assert.Equal({"Vinculo recusado"}, Dialogos(Sub() EscolherNaLinhaNova(f.Dgv_ranking_ranking, "Liga  -  5")))
                      End Sub)
        Finally
            Ambiente.Sql(Banco, "DROP TRIGGER recusa")
        End Try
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
    ''' <summary>
    ''' Two tournaments of the ranking Liga: Ana, Bia and Caio place 1-2-3 in Abril; Caio and Ana 1-2 in "Copa (final)".
    ''' Liga weighs places 1-3 by hand (100, 80, 65; percentages 50/30/20) and company 385 by its one pool band;
    ''' the general ranking Geral is made of Liga.
    ''' </summary>
    Private Shared Sub Temporada()
        Arrumar("DELETE FROM movimento; DELETE FROM cliente; DELETE FROM caixa; DELETE FROM fichas_torneio; " &
            "INSERT INTO caixa VALUES (901, '2024-03-10', 'F'), (902, '2024-03-17', 'F'); " &
            "INSERT INTO cliente (cl_cpf, cl_nome, cl_apelido) VALUES ('111', 'Ana', 'Aninha'), ('222', 'Bia', ''), ('333', 'Caio', ''); " &
            "INSERT INTO torneio (tr_id, tr_nome, tr_data, tr_taxa, tr_valor_entrada) VALUES (20, 'Abril', '2024-03-10 20:00', 10, 100), (21, 'Copa (final)', '2024-03-17 20:00', 10, 100); " &
            "INSERT INTO movimento (mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_pago, mo_cartao, mo_entrada) VALUES " &
            "('111', 901, 20, 'T', 1, 100, 100, 7, 1), ('222', 901, 20, 'T', 1, 100, 100, 8, 1), ('333', 901, 20, 'T', 1, 100, 100, 9, 1), ('111', 902, 21, 'T', 1, 100, 100, 7, 1), ('333', 902, 21, 'T', 1, 100, 100, 9, 1); " &
            "INSERT INTO fichas_torneio (ft_torneio_id, ft_cartao, ft_cpf, ft_valor) VALUES (20, 7, '111', 1), (20, 8, '222', 2), (20, 9, '333', 3), (21, 9, '333', 1), (21, 7, '111', 2); " &
            "INSERT INTO ranking (rk_id, rk_nome, rk_fac_man, rk_perc_col1, rk_perc_col2, rk_perc_col3) VALUES (5, 'Liga', 1, 50, 30, 20); INSERT INTO torneio_ranking VALUES (5, 20), (5, 21); " &
            "INSERT INTO factores_jp_ranking (fjpr_id, fjpr_tr_id, fjpr_fmj1, fjpr_fmj2, fjpr_fmp, fjpr_fmp1, fjpr_fmp2, fjpr_fmpp) VALUES (1, 5, 1, 100, 100, 0, 10000, 1), (2, 5, 2, 100, 80, 0, 10000, 1), (3, 5, 3, 100, 65, 0, 10000, 1); " &
            "INSERT INTO fatores_vpb_385 VALUES (1, 100000, 0, 1, 5); INSERT INTO ranking (rk_id, rk_nome, rk_geral) VALUES (9, 'Geral', 1); INSERT INTO ranking_ranking VALUES (5, 9)")
    End Sub

    ''' <summary>Opens the reports from the menu on the ranking <paramref name="ranking"/> (as picked in its list) and confirms.</summary>
    Private Shared Function RelatorioDoRanking(ranking As String, acao As Action(Of Controle.FrmRelatorios)) As List(Of String)
        Return Dialogos(Sub() NaTela(Sub() Forms.FrmMenuPrincipal.RelatoriosToolStripMenuItem.PerformClick(),
            Sub(f As Controle.FrmRelatorios)
                f.chkRanking.Checked = True
                f.Cbo_Id_ranking.Text = f.Cbo_Id_ranking.Items.Cast(Of DataRowView).Select(Function(r) CStr(r(0))).Single(Function(r) r.StartsWith(ranking & " - "))
                f.Bt_confirma_9.PerformClick()
                acao(f)
            End Sub))
    End Function

    Private Shared Function Classificacao(g As DataGridView) As String
        Return String.Join(" ; ", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.OwningColumn.Visible).Select(Function(c) c.FormattedValue))))
    End Function

    ''' <summary>
    ''' Ranking report: the company's module rebuilds rank and shows each player's points per tournament and total,
    ''' best first (a tournament named with "(" is a column as any other).
    ''' </summary>
    <Theory>
    <InlineData(7001, "Aninha-Ana|100|80|180 ; Caio|65|100|165 ; Bia|80|0|80")>
    <InlineData(278, "Aninha-Ana|25000|15000|40000 ; Caio|10000|25000|35000 ; Bia|15000|0|15000")>
    <InlineData(5002, "Aninha-Ana|53|31|84 ; Caio|21|52|73 ; Bia|32|0|32")>
    <InlineData(388, "Aninha-Ana|21|11|32 ; Caio|12|15|27 ; Bia|15|0|15")>
    <InlineData(385, "Aninha-Ana|53|31|84 ; Caio|31|43|74 ; Bia|37|0|37")>
    Sub RelatorioDoRankingPorEmpresa(empresa As Integer, esperado As String)
        Entrar(empresa)
        Temporada()
        Dim vistos = RelatorioDoRanking("Liga", Sub(f)
                                                    Assert.Equal(esperado, Classificacao(f.DataGridView12))
                                                    Assert.Equal({"JOGADOR", "20_10_03_Abril", "21_17_03_Copa_(final)", "TOTAL"}, f.DataGridView12.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name))
                                                End Sub)
        Assert.Empty(vistos)
        Assert.Equal("3", Linhas("SELECT COUNT(*) FROM rank"))
    End Sub

    ''' <summary>Dani entered "Copa (final)" and has no place yet.</summary>
    Private Const DaniSemColocacao As String = "INSERT INTO cliente (cl_cpf, cl_nome, cl_apelido) VALUES ('444', 'Dani', ''); " &
        "INSERT INTO movimento (mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_pago, mo_cartao, mo_entrada) VALUES ('444', 902, 21, 'T', 1, 100, 100, 10, 1); " &
        "INSERT INTO fichas_torneio (ft_torneio_id, ft_cartao, ft_cpf, ft_valor) VALUES (21, 10, '444', 0)"

    ''' <summary>
    ''' The season with one change, scored by the company's module: a ranking in automatic mode (278) scores by the
    ''' automatic formula; a tournament's bonus percentage (10% on Abril) counts once; the pool band is the nearest
    ''' above the pool, whatever order the bands were saved in (385); a tournament whose pool is above every band
    ''' has no prize factor, as if 1 (5002, 278); a player without a place scores nothing.
    ''' </summary>
    <Theory>
    <InlineData(278, "UPDATE ranking SET rk_fac_man = 0 WHERE rk_id = 5", "Aninha-Ana|53|31|84 ; Caio|21|52|73 ; Bia|32|0|32")>
    <InlineData(278, "UPDATE torneio SET tr_per_acres_rank = 10 WHERE tr_id = 20", "Aninha-Ana|27500|15000|42500 ; Caio|11000|25000|36000 ; Bia|16500|0|16500")>
    <InlineData(278, "UPDATE torneio SET tr_garantidos = 1000 WHERE tr_id = 21; UPDATE factores_jp_ranking SET fjpr_fmp2 = 500, fjpr_fmpp = 2", "Aninha-Ana|50000|15000|65000 ; Caio|20000|25000|45000 ; Bia|30000|0|30000")>
    <InlineData(385, "DELETE FROM fatores_vpb_385; INSERT INTO fatores_vpb_385 VALUES (1, 100000, 1000, 1, 5), (2, 1000, 0, 2, 5)", "Aninha-Ana|105|61|166 ; Caio|61|85|146 ; Bia|74|0|74")>
    <InlineData(385, DaniSemColocacao, "Aninha-Ana|53|37|90 ; Caio|31|53|84 ; Bia|37|0|37 ; Dani|0|0|0")>
    <InlineData(388, DaniSemColocacao, "Aninha-Ana|21|15|36 ; Caio|12|21|33 ; Bia|15|0|15 ; Dani|0|0|0")>
    <InlineData(5002, "UPDATE torneio SET tr_garantidos = 1000 WHERE tr_id = 21; UPDATE factores_jp_ranking SET fjpr_fmp2 = 500, fjpr_fmpp = 2", "Aninha-Ana|56|31|87 ; Caio|22|52|74 ; Bia|34|0|34")>
    Sub RelatorioDoRankingPontuaCadaCaso(empresa As Integer, mudanca As String, esperado As String)
        Entrar(empresa)
        Temporada()
        Ambiente.Sql(Banco, mudanca)
        RelatorioDoRanking("Liga", Sub(f) Assert.Equal(esperado, Classificacao(f.DataGridView12)))
    End Sub

    ''' <summary>
    ''' A general ranking (5129's module, any club's code) scores each of its rankings again into jogadores_ranking and
    ''' shows their sums, one column per ranking.
    ''' </summary>
    <Fact>
    Sub RelatorioDoRankingGeralSomaSeusRankings()
        Entrar()
        Temporada()
        RelatorioDoRanking("Geral", Sub(f) Assert.Equal("Aninha-Ana|80|80 ; Caio|70|70 ; Bia|30|30", Classificacao(f.DataGridView12)))
        Assert.Equal("111,20,50 ; 111,21,30 ; 222,20,30 ; 333,20,20 ; 333,21,50", Linhas("SELECT jr_cl_cpf, jr_tr_id, jr_pontos FROM jogadores_ranking WHERE jr_rk_id = 5 ORDER BY jr_cl_cpf, jr_tr_id"))
    End Sub
    ''' <summary>
    ''' Ranking to Excel (Gerar Excel → Frm_Excel_Ranking): the analytic sheet has each tournament's points, the synthetic
    ''' one the totals, each by position; the program's culture is back afterwards.
    ''' </summary>
    <Theory>
    <InlineData(True, "ranking_Análitico.xls", "1|Aninha-Ana|100|80|180")>
    <InlineData(False, "ranking_Sintético.xls", "1|Aninha-Ana|180")>
    Sub RankingVaiParaOExcel(analitico As Boolean, arquivo As String, linha As String)
        Entrar()
        Temporada()
        IO.File.Delete(arquivo)
        RelatorioDoRanking("Liga", Sub(f) NaTela(Of Controle.Frm_Excel_Ranking)(Sub() f.RelatorioSToolStripMenuItem.PerformClick(),
            Sub(x)
                Dim opcao = If(analitico, x.Rdb_Excel_Analitico, x.Rdb_Excel_Sintetico)
                opcao.Checked = True
            End Sub))
        Assert.Contains(linha.Replace("|", vbTab), IO.File.ReadAllText(arquivo))
        Assert.Equal("pt-BR", Threading.Thread.CurrentThread.CurrentCulture.Name)
    End Sub

    ''' <summary>
    ''' Attendance list (the report's "Gerar lista de presença" options): lista_cli_ranking is rebuilt with a column per
    ''' tournament and each player's presences, and its workbook written (analytic: per tournament; synthetic: totals);
    ''' the program's culture is back afterwards.
    ''' </summary>
    <Theory>
    <InlineData(True, "111|ANINHA-ANA (111)|1|1|2")>
    <InlineData(False, "111|ANINHA-ANA (111)|2")>
    Sub ListaDePresencaDoRanking(analitico As Boolean, linha As String)
        Entrar()
        Temporada()
        For Each velha In IO.Directory.GetFiles(".", "Lista de Jogadores *.xls")
            IO.File.Delete(velha)
        Next
        Dim vistos = RelatorioDoRanking("Liga", Sub(f)
                                                    Dim opcao = If(analitico, f.Rdb_Excel_Analitico, f.Rdb_Excel_Sintetico)
                                                    opcao.Checked = True
                                                End Sub)
        Assert.Empty(vistos)
        Assert.Equal("111,ANINHA-ANA (111),1,1,2 ; 222,BIA,1,0,1 ; 333,CAIO,1,1,2", Linhas("SELECT * FROM lista_cli_ranking ORDER BY DOCUMENTO"))
        Assert.Contains(linha.Replace("|", vbTab), IO.File.ReadAllText(IO.Directory.GetFiles(".", "Lista de Jogadores *.xls").Single()))
        Assert.Equal("pt-BR", Threading.Thread.CurrentThread.CurrentCulture.Name)
    End Sub
End Class
