''' <summary>Table draw, placings and eliminations, breaking a table and the final table.</summary>
Public Class MesasTests
    ''' <summary>The draw seats every player of the tournament and shows the tables; a player moved there is saved.</summary>
    <Fact>
    Sub SorteioSentaTodosEMoverJogadorGrava()
        TorneioSistema()
        Dim c = AbrirSorteio()
        c.Txt_qtd_jog_por_mesa.Text = "2"
        Assert.True(Ate(Function() c.Txt_qtd_Mesas.Text = "2"))
        c.Btn_sortear.PerformClick()
        Assert.Equal("0", Valor("SELECT count(*) FROM fichas_torneio WHERE ft_torneio_id = 50 AND (ft_colocacao NOT IN (1, 2) OR ft_posicao NOT IN (1, 2))"))
        Assert.Equal("3", Valor("SELECT count(DISTINCT ft_colocacao, ft_posicao) FROM fichas_torneio WHERE ft_torneio_id = 50"))
        Dim m = Telão.My.MyProject.Forms.Frm_mesas
        Assert.True(m.Visible)
        Dim grades = m.Controls.OfType(Of DataGridView).ToList()
        Assert.Equal(3, grades.Sum(Function(g) g.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(2).Value) <> "")))

        Dim ana = Linhas("SELECT ft_colocacao, ft_posicao FROM fichas_torneio WHERE ft_cartao = 1").Split(","c)
        Dim origem = grades.First(Function(g) g.Name = "dgvMesa_" & ana(0))
        origem.CurrentCell = origem(0, CInt(ana(1)) - 1)
        m.DgvMesa_Name = origem.Name
        m.RecortarToolStripMenuItem.PerformClick()
        Dim livre = grades.SelectMany(Function(g) g.Rows.Cast(Of DataGridViewRow)).First(Function(r) CStr(r.Cells(0).Value).EndsWith("-Disponível") AndAlso r.DataGridView IsNot origem)
        livre.DataGridView.CurrentCell = livre.Cells(0)
        m.DgvMesa_Name = livre.DataGridView.Name
        m.ColarToolStripMenuItem.PerformClick()
        Assert.Equal(livre.DataGridView.Name.Split("_"c)(1) & "," & (livre.Index + 1), Linhas("SELECT ft_colocacao, ft_posicao FROM fichas_torneio WHERE ft_cartao = 1"))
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
End Class
