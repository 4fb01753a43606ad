''' <summary>The prize table (premiacao) and its lines on the big screen.</summary>
Public Class PremiacaoTests
    ''' <summary>
    ''' Typing a prize saves the table; the big screen rotates the lines; the prize colour comes from
    ''' FrmSisteCor; the table loads back with the tournament; a deleted row goes and the rest is
    ''' renumbered; an amount typed with a doubled comma doesn't stop the lines rotating.
    ''' </summary>
    <Fact>
    Sub EditarGravarRodarCarregarEApagar()
        TorneioManual()
        Dim tela = Abrir()
        Dim c = Config()
        SelecionarManual(7)
        c.TabControl_MENU.SelectedTab = c.TabPage_Pesonalizar
        Editar(c.DgvPremio, 0, 1, "1500")
        Editar(c.DgvPremio, 0, 2, "Troféu")
        Editar(c.DgvPremio, 1, 1, "800")
        Assert.Equal("1,1500,00,Troféu;2,800,00,", Linhas("SELECT pre_colocacao, pre_valor, pre_texto FROM premiacao WHERE pre_torneio_id = 7 AND pr_tipo = 'M' ORDER BY pre_colocacao"))
        Assert.True(Ate(Function() tela.LblPr1.Text = "1º) 1.500,00 / Troféu", 6000))
        Assert.Equal("2º) 800,00", tela.LblPr2.Text)
        ComDialogo(Of Telão.FrmSisteCor)(Sub() c.btn_CorFontePremio.PerformClick(), Sub(f) f.Btn_Gray.PerformClick())
        Assert.Equal(Color.Gray, tela.LblPr1.ForeColor)

        tela = Abrir()
        c = Config()
        SelecionarManual(7)
        Assert.Equal("1º,1.500,00,Troféu", String.Join(",", c.DgvPremio.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(x) x.Value)))
        c.TabControl_MENU.SelectedTab = c.TabPage_Pesonalizar
        c.DgvPremio.CurrentCell = c.DgvPremio(0, 0)
        c.ToolStripMenuItem2.PerformClick()
        Assert.Equal("1,800,00", Linhas("SELECT pre_colocacao, pre_valor FROM premiacao WHERE pre_torneio_id = 7 AND pr_tipo = 'M'"))
        Assert.Equal("1º", c.DgvPremio(0, 0).Value)
        Editar(c.DgvPremio, 1, 1, "500")
        Ambiente.ResponderDialogos(Sub() Editar(c.DgvPremio, 0, 1, "8,,0")) ' saving it shows the error
        Assert.True(Ate(Function() tela.LblPr1.Text = "2º) 500,00", 12000))
    End Sub

    ''' <summary>
    ''' An amount that isn't a number stops the save with a message: the prizes stored before stay,
    ''' and another tournament's prizes can still be changed (the save's transaction doesn't stay open).
    ''' </summary>
    <Fact>
    Sub ValorQueNaoENumeroMantemOsPremiosGravados()
        TorneioManual("INSERT INTO premiacao (pre_torneio_id, pre_colocacao, pre_valor, pr_tipo, pre_texto) VALUES (7,1,1500,'M',''),(7,2,800,'M',''),(8,1,300,'M','');")
        Abrir()
        Dim c = Config()
        SelecionarManual(7)
        c.TabControl_MENU.SelectedTab = c.TabPage_Pesonalizar
        Assert.Single(Ambiente.ResponderDialogos(Sub() Editar(c.DgvPremio, 1, 1, "oito")))
        Linhas("SET SESSION innodb_lock_wait_timeout = 2; DELETE FROM premiacao WHERE pre_torneio_id = 8")
        Assert.Equal("1,1500,00;2,800,00", Linhas("SELECT pre_colocacao, pre_valor FROM premiacao WHERE pre_torneio_id = 7 ORDER BY pre_colocacao"))
    End Sub

    ''' <summary>A prize with cents is stored with its cents, and so is a prize below one half.</summary>
    <Fact>
    Sub PremioComCentavos()
        TorneioManual()
        Abrir()
        Dim c = Config()
        SelecionarManual(7)
        c.TabControl_MENU.SelectedTab = c.TabPage_Pesonalizar
        Editar(c.DgvPremio, 0, 1, "1500,50")
        Editar(c.DgvPremio, 1, 1, "0,40")
        Assert.Equal("1,1500,50;2,0,40", Linhas("SELECT pre_colocacao, pre_valor FROM premiacao WHERE pre_torneio_id = 7 ORDER BY pre_colocacao"))
    End Sub
End Class
