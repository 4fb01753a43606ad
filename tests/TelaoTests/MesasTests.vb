''' <summary>Table draw, placings and eliminations, breaking a table and the final table.</summary>
Public Class MesasTests
    ''' <summary>The draw seats every player of the tournament and shows the tables; a player moved there is saved.</summary>
    <Fact>
    Sub SorteioSentaTodosEMoverJogadorGrava()
        TorneioSistema()
        Dim c = AbrirSorteio()
        c.Txt_qtd_jog_por_mesa.Text = "2"
        c.Txt_qtd_Mesas.Text = "2"
        c.Btn_sortear.PerformClick()
        Assert.Equal("0", Valor("SELECT count(*) FROM fichas_torneio WHERE ft_torneio_id = 50 AND (ft_colocacao NOT IN (1, 2) OR ft_posicao NOT IN (1, 2))"))
        Assert.Equal("3", Valor("SELECT count(DISTINCT ft_colocacao, ft_posicao) FROM fichas_torneio WHERE ft_torneio_id = 50"))
        Dim m = Telão.My.MyProject.Forms.Frm_mesas
        Assert.True(m.Visible)
        Dim grades = m.Controls.OfType(Of DataGridView).ToList()
        Assert.Equal(3, grades.Sum(Function(g) g.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(2).Value) <> "")))

        Dim ana = Linhas("SELECT ft_colocacao, ft_posicao FROM fichas_torneio WHERE ft_cartao = 1").Split(","c)
        Dim livre = grades.SelectMany(Function(g) g.Rows.Cast(Of DataGridViewRow)).First(Function(r) (r.Cells(0).Value & "").EndsWith("-Disponível"))
        Dim origem = grades.First(Function(g) g.Name = "dgvMesa_" & ana(0))
        origem.CurrentCell = origem(0, CInt(ana(1)) - 1)
        m.DgvMesa_Name = origem.Name
        m.RecortarToolStripMenuItem.PerformClick()
        livre.DataGridView.CurrentCell = livre.Cells(0)
        m.DgvMesa_Name = livre.DataGridView.Name
        m.ColarToolStripMenuItem.PerformClick()
        Assert.Equal(livre.DataGridView.Name.Split("_"c)(1) & "," & (livre.Index + 1), Linhas("SELECT ft_colocacao, ft_posicao FROM fichas_torneio WHERE ft_cartao = 1"))

        ' Pasted onto a taken seat, the player is refused and stays held until Cancelar.
        Dim lugares = Linhas("SELECT ft_cartao, ft_colocacao, ft_posicao FROM fichas_torneio ORDER BY ft_cartao")
        Dim bruno = grades.SelectMany(Function(g) g.Rows.Cast(Of DataGridViewRow)).First(Function(r) CStr(r.Cells(2).Value) = "2")
        Dim carla = grades.SelectMany(Function(g) g.Rows.Cast(Of DataGridViewRow)).First(Function(r) CStr(r.Cells(2).Value) = "3")
        bruno.DataGridView.CurrentCell = bruno.Cells(0)
        m.DgvMesa_Name = bruno.DataGridView.Name
        m.RecortarToolStripMenuItem.PerformClick()
        carla.DataGridView.CurrentCell = carla.Cells(0)
        m.DgvMesa_Name = carla.DataGridView.Name
        m.ColarToolStripMenuItem.PerformClick()
        Assert.Equal("3", CStr(carla.Cells(2).Value))
        Assert.Equal(lugares, Linhas("SELECT ft_cartao, ft_colocacao, ft_posicao FROM fichas_torneio ORDER BY ft_cartao"))
        m.CancelarToolStripMenuItem.PerformClick()
        Assert.Equal("2", CStr(bruno.Cells(2).Value))

        ' Two late entries for the one free seat: one takes it, the other waits for a seat.
        Ambiente.Sql(Banco, "INSERT INTO cliente (cl_cpf, cl_nome, cl_apelido) VALUES ('444','Davi',''),('555','Eva','');" &
            "INSERT INTO movimento (mo_cx_id, mo_codmat, mo_ma_status, mo_entrada, mo_tipo_compra, mo_valor, mo_cpf, mo_cartao) VALUES (3,50,'T',1,'Entrada',100,'444',4),(3,50,'T',1,'Entrada',100,'555',5)")
        m.FechaToolStripMenuItem.PerformClick()
        Assert.True(Ate(Function() c.Btn_sortear.Enabled))
        c.Btn_sortear.PerformClick()
        Assert.Equal("4,4", Linhas("SELECT count(*), count(DISTINCT ft_colocacao, ft_posicao) FROM fichas_torneio WHERE ft_torneio_id = 50"))
    End Sub

    ''' <summary>
    ''' The eliminator clicked, then the last placing on the eliminated player's cell: placing and
    ''' prize in fichas_torneio, the prize as a negative line of the register, the elimination;
    ''' zeroing the placing undoes it.
    ''' </summary>
    <Fact>
    Sub ColocacaoComPremioEEliminacaoEZerar()
        TorneioSorteado("INSERT INTO premiacao (pre_torneio_id, pre_colocacao, pre_valor, pr_tipo) VALUES (50, 3, 50, 'S')")
        Dim c = AbrirSorteio()
        Dim g = c.Dgv_sorteio_jog_ja
        Clicar(g, 0, Linha(g, "Ana"))
        g.CurrentCell = g(6, Linha(g, "Carla"))
        Ambiente.ResponderDialogos(Sub() c.UltimaColocaçãoToolStripMenuItem.PerformClick(), DialogResult.Yes)
        Assert.Equal("3,50,00", Linhas("SELECT ft_valor, ft_premio FROM fichas_torneio WHERE ft_cartao = 3"))
        Assert.Equal("Prêmio 3º,-50,00,333", Linhas("SELECT rc_descricao, rc_valor, rc_cpf FROM relatorio_caixa WHERE rc_cx_id = 3 AND rc_tr_id = 50"))
        Assert.Equal("50,1,3", Linhas("SELECT el_codmat, el_id_eliminador, el_id_eliminado FROM eliminacoes"))

        Dim l = c.DataGridView_Lista_de_colocacoes
        Assert.True(Ate(Function() l.RowCount = 1))
        l.CurrentCell = l(6, 0)
        Ambiente.ResponderDialogos(Sub() c.ZeraToolStripMenuItem.PerformClick(), DialogResult.Yes)
        Assert.Equal("0", Valor("SELECT ft_valor FROM fichas_torneio WHERE ft_cartao = 3"))
    End Sub

    ''' <summary>
    ''' Twelve players at three tables: a table number typed with words (Mesa 3) is refused with a
    ''' message; breaking table 3 (FrmFechaMesa) records it in mesas_eliminadas and reseats its players
    ''' at the other two tables.
    ''' </summary>
    <Fact>
    Sub FecharMesaRedistribuiJogadores()
        TorneioSistema("DELETE FROM movimento; DELETE FROM cliente;" &
            "INSERT INTO cliente (cl_cpf, cl_nome, cl_apelido) SELECT 100 + seq, concat('Jog', seq), '' FROM seq_1_to_12;" &
            "INSERT INTO movimento (mo_cx_id, mo_codmat, mo_ma_status, mo_entrada, mo_tipo_compra, mo_valor, mo_cpf, mo_cartao) SELECT 3, 50, 'T', 1, 'Entrada', 100, 100 + seq, seq FROM seq_1_to_12;" &
            "INSERT INTO fichas_torneio (ft_torneio_id, ft_cartao, ft_cpf, ft_colocacao, ft_posicao) SELECT 50, seq, 100 + seq, (seq - 1) DIV 4 + 1, (seq - 1) MOD 4 + 1 FROM seq_1_to_12;")
        Dim c = AbrirSorteio()
        Assert.True(Ate(Function() c.btnFechaMesa.Enabled))
        Dim avisos As List(Of String) = Nothing
        ComDialogo(Of Telão.FrmFechaMesa)(Sub() c.btnFechaMesa.PerformClick(),
                                          Sub(f)
                                              f.Txt_Num_Mesa.Text = "Mesa 3"
                                              avisos = Ambiente.ResponderDialogos(Sub() f.Btn_confirma.PerformClick())
                                              Assert.Equal("", Linhas("SELECT me_num FROM mesas_eliminadas"))
                                              f.Txt_Num_Mesa.Text = "3"
                                              f.Btn_confirma.PerformClick()
                                          End Sub, DialogResult.Yes)
        Assert.Contains(avisos, Function(a) a.StartsWith("EconomiC Poker"))
        Assert.Equal("3,50", Linhas("SELECT me_num, me_tr_id FROM mesas_eliminadas"))
        Assert.Equal("1,6;2,6", Linhas("SELECT ft_colocacao, count(DISTINCT ft_posicao) FROM fichas_torneio WHERE ft_torneio_id = 50 GROUP BY ft_colocacao"))
        Assert.Equal(2, Telão.My.MyProject.Forms.Frm_mesas.Controls.OfType(Of DataGridView).Count())
    End Sub

    ''' <summary>
    ''' With fewer than ten players left the final table draw seats them all at one table; it is
    ''' always table 1 (the code's choice, FrmMesaFinal is never shown).
    ''' </summary>
    <Fact>
    Sub MesaFinalSentaTodosNumaMesa()
        TorneioSorteado("INSERT INTO mesas_eliminadas (me_tr_id, me_num) VALUES (50, 1)")
        Dim c = AbrirSorteio()
        Assert.True(Ate(Function() c.BtnSorteioMesaFinal.Enabled))
        Ambiente.ResponderDialogos(Sub() c.BtnSorteioMesaFinal.PerformClick(), DialogResult.Yes)
        Assert.Equal("1,3", Linhas("SELECT ft_colocacao, count(DISTINCT ft_posicao) FROM fichas_torneio WHERE ft_torneio_id = 50 GROUP BY ft_colocacao"))
        Assert.Equal("0", Valor("SELECT count(*) FROM mesas_eliminadas"))
    End Sub

    ''' <summary>Zeroing all placings, one player's table and seat, and all tables and seats.</summary>
    <Fact>
    Sub ZerarColocacoesEMesas()
        TorneioSorteado("UPDATE fichas_torneio SET ft_valor = 3 WHERE ft_cartao = 3; INSERT INTO eliminacoes VALUES (50, 3, 1, 1); INSERT INTO mesas_eliminadas VALUES (3, 50)")
        Dim c = AbrirSorteio()
        Dim l = c.DataGridView_Lista_de_colocacoes
        Assert.True(Ate(Function() l.RowCount = 1))
        l.CurrentCell = l(6, 0)
        Ambiente.ResponderDialogos(Sub() c.ZeraTudoToolStripMenuItem.PerformClick(), DialogResult.Yes)
        Assert.Equal("0", Valor("SELECT sum(ft_valor) FROM fichas_torneio WHERE ft_torneio_id = 50"))
        Assert.Equal("0", Valor("SELECT count(*) FROM eliminacoes"))

        Dim g = c.Dgv_sorteio_jog_ja
        Assert.True(Ate(Function() g.RowCount = 3))
        ClicarDireito(g, 4, Linha(g, "Ana"))
        Ambiente.ResponderDialogos(Sub() c.ToolStripMenuItemZera_mesa_e_posicao.PerformClick(), DialogResult.Yes)
        Assert.Equal("0,0", Linhas("SELECT ft_colocacao, ft_posicao FROM fichas_torneio WHERE ft_cartao = 1"))

        Assert.True(Ate(Function() g.RowCount = 2))
        ClicarDireito(g, 4, 0)
        Ambiente.ResponderDialogos(Sub() c.ToolStripMenuItem_zerar_tudo_mesas_e_posicoes.PerformClick(), DialogResult.Yes)
        Assert.Equal("0", Valor("SELECT sum(ft_colocacao + ft_posicao) FROM fichas_torneio WHERE ft_torneio_id = 50"))
        Assert.Equal("0", Valor("SELECT count(*) FROM mesas_eliminadas"))
    End Sub
End Class
