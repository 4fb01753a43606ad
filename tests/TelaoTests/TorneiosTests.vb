''' <summary>Where the tournament comes from (the open register's or a manual one) and its totals.</summary>
Public Class TorneiosTests
    <Fact>
    Sub TorneioDoCaixaAbertoTotalizaMovimento()
        TorneioSistema()
        Dim tela = Abrir()
        SelecionarSistema()
        Assert.Equal("Sexta - 50", Torneios().Text)
        Assert.Equal("Sexta ", tela.Lbl_Nome_Torneios.Text)
        Assert.Equal("3-0-0", tela.Lbl_Entradas.Text)
        Assert.Equal("1-0", tela.Lbl_Rebuy.Text)
        Assert.Equal("0", tela.Lbl_Addon.Text)
        Assert.Equal("35.000", tela.Lbl_tot_fichas.Text)
        Assert.Equal("3", tela.lbl_jog_activo.Text)
        Assert.Equal("11.667", tela.Lbl_media.Text)
        Assert.Equal("320,00", tela.lbl_Premio.Text)
    End Sub

    ''' <summary>A tournament of the open register with no entries yet shows zeros.</summary>
    <Fact>
    Sub TorneioSemMovimentoMostraZeros()
        TorneioSistema("DELETE FROM movimento")
        Dim tela = Abrir()
        SelecionarSistema()
        Assert.Equal("0-0-0", tela.Lbl_Entradas.Text)
        Assert.Equal("0", tela.Lbl_tot_fichas.Text)
        Assert.Equal("0", tela.lbl_jog_activo.Text)
    End Sub

    ''' <summary>A manual tournament's totals are the ones typed for it in telao_tr_manual.</summary>
    <Fact>
    Sub TorneioManualMostraTotaisDigitados()
        TorneioManual("UPDATE telao_tr_manual SET tm_tr_qfichas = 80000, tm_tr_jogadores = 8, tm_tr_qrebuy = 2, tm_tr_premio = 1500 WHERE tm_tr_id = 7")
        Dim tela = Abrir()
        SelecionarManual(7)
        Assert.Equal("80.000", tela.Lbl_tot_fichas.Text)
        Assert.Equal("8", tela.lbl_jog_activo.Text)
        Assert.Equal("2", tela.Lbl_Rebuy.Text)
        Assert.Equal("1.500,00", tela.lbl_Premio.Text)
    End Sub

    ''' <summary>
    ''' A manual tournament's chips typed and left show grouped ("150.000"); leaving another total
    ''' afterwards still stores them whole.
    ''' </summary>
    <Fact>
    Sub FichasAgrupadasGravadasInteiras()
        TorneioManual()
        Abrir()
        Dim c = Config()
        SelecionarManual(7)
        c.txt_tot_fichas.Focus()
        c.txt_tot_fichas.Text = "150000"
        c.Txt_rebuy.Focus()
        Assert.Equal("150.000", c.txt_tot_fichas.Text)
        c.Txt_rebuy.Text = "2"
        c.Txt_AddOn.Focus()
        Assert.Equal("150000,2", Linhas("SELECT tm_tr_qfichas, tm_tr_qrebuy FROM telao_tr_manual WHERE tm_tr_id = 7"))
    End Sub

    ''' <summary>
    ''' Totals edited by hand: the chips shown grouped ("35.000") with their first digits deleted
    ''' don't stop leaving the box, and the next total left is saved.
    ''' </summary>
    <Fact>
    Sub FichasEditadasSemOsPrimeirosDigitos()
        TorneioSistema("INSERT INTO opcoes_enabilitade (ope_torneio_id, ope_tipo) VALUES (50, 'S')")
        Abrir()
        Dim c = Config()
        SelecionarSistema()
        c.Chk_Modificar_manualmente.Checked = True
        c.txt_tot_fichas.Focus()
        c.txt_tot_fichas.Select(0, 2)
        c.txt_tot_fichas.SelectedText = ""
        c.Txt_jog_eliminado.Focus()
        c.Txt_jog_eliminado.Text = "2"
        c.Txt_rebuy.Focus()
        Assert.Equal("2", Valor("SELECT op_qjogadores FROM opcoes_enabilitade WHERE ope_torneio_id = 50 AND ope_tipo = 'S'"))
    End Sub

    ''' <summary>
    ''' A tournament whose name has a hyphen ("Sexta-Feira", or a manual "Noite-Feira") is found by
    ''' the id at the end of its entry: its totals, its levels, the level reached, its prizes and
    ''' its saved structure (the name kept whole).
    ''' </summary>
    <Fact>
    Sub NomeComHifen()
        TorneioSistema("UPDATE torneio SET tr_nome = 'Sexta-Feira'; UPDATE telao_tr_manual SET tm_tr_nome = 'Noite-Feira'")
        Dim tela = Abrir()
        Dim c = Config()
        SelecionarSistema()
        Assert.Equal("3-0-0", tela.Lbl_Entradas.Text)
        Assert.Equal("BLINDS 25 / 50", tela.Lbl_BlindsAtual.Text)
        c.Btn_prox_nivel.PerformClick()
        Assert.Equal("1", Valor("SELECT es_estado FROM estrutura WHERE es_torneio_id = 50 AND es_tipo = 'S' AND es_id = 1"))
        c.TabControl_MENU.SelectedTab = c.TabPage_Pesonalizar
        Editar(c.DgvPremio, 0, 1, "1500")
        Assert.Equal("50,1,1500,00", Linhas("SELECT pre_torneio_id, pre_colocacao, pre_valor FROM premiacao"))

        tela = Abrir()
        c = Config()
        SelecionarManual(7)
        Assert.Equal("BLINDS 25 / 50", tela.Lbl_BlindsAtual.Text)
        c.Btn_prox_nivel.PerformClick()
        Assert.Equal("1", Valor("SELECT es_estado FROM estrutura WHERE es_torneio_id = 7 AND es_tipo = 'M' AND es_id = 1"))
        Editar(c.Dgv_Niveis, 1, 4, "40")
        c.Btn_guardar.PerformClick()
        Assert.Equal("Noite-Feira,40", Linhas("SELECT tm_tr_nome, es_sblind FROM telao_tr_manual, estrutura WHERE tm_tr_id = 7 AND es_torneio_id = 7 AND es_tipo = 'M' AND es_id = 2"))
    End Sub
End Class
