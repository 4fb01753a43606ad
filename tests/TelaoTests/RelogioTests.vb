''' <summary>
''' The clock: play and pause (Space on the big screen), the one-second tick, the level's end, what
''' the big screen shows; C on the big screen brings the settings back.
''' </summary>
Public Class RelogioTests
    <Fact>
    Sub RelogioContaTrocaDeNivelEGravaEstado()
        TorneioManual()
        Dim tela = Abrir()
        Dim c = Config()
        SelecionarManual(7)
        Assert.Equal("Noite ", tela.Lbl_Nome_Torneios.Text)
        Assert.Equal("09 : 59", tela.Lbl_Tempo_chrono.Text)
        Assert.Equal("BLINDS 25 / 50", tela.Lbl_BlindsAtual.Text)
        Assert.Equal("PRÓX. BLINDS 50 / 100 ( 5 ) ", tela.Lbl_proximo_Blinds.Text)
        Assert.Equal("00:19:59", tela.Txt_min_prox_break.Text)

        Tecla(Keys.Space)
        Assert.True(Ate(Function() c.txt_Segundos.Text = "58"))
        Assert.Equal(1000, tela.ProgressBar1.Value)
        Assert.Equal(600000, tela.ProgressBar1.Maximum)
        Tecla(Keys.Space)
        Assert.Equal("PAUSA", c.chrono_estado)
        Assert.True(Ate(Function() Valor("SELECT uu_segundos FROM ultimo_uso WHERE uu_id = 7") = "58"))

        c.Txt_Minutos.Text = "00"
        c.txt_Segundos.Text = "01"
        Tecla(Keys.Space)
        Assert.True(Ate(Function() c.txt_niv_id.Text = "2"))
        Assert.Equal("BLINDS 50 / 100", tela.Lbl_BlindsAtual.Text)
        Assert.Equal("ANTE 5", tela.LblAntAtual.Text)
        Assert.Equal("1", Valor("SELECT es_estado FROM estrutura WHERE es_torneio_id = 7 AND es_id = 1"))
        Assert.True(Ate(Function() c.Btn_pausa.Enabled))
        c.Btn_pausa.PerformClick()
        c.Hide()
        Tecla(Keys.C)
        Assert.True(c.Visible)
    End Sub

    ''' <summary>
    ''' Previous level (the first press after a forward move restarts the level shown), ±1 minute while
    ''' paused (PAUSA blinks), the big screen's bar spanning the clock's time (a minute is 60 s), and a
    ''' break level running shows INTERVALO.
    ''' </summary>
    <Fact>
    Sub MinutosNivelAnteriorEIntervalo()
        TorneioManual()
        Dim tela = Abrir()
        Dim c = Config()
        SelecionarManual(7)
        c.Btn_prox_nivel.PerformClick()
        Assert.Equal("2", c.txt_niv_id.Text)
        c.Btn_Ant_nivel.PerformClick()
        Assert.Equal("2", c.txt_niv_id.Text)
        Assert.Equal(599000, tela.ProgressBar1.Maximum)
        c.Btn_Ant_nivel.PerformClick()
        Assert.Equal("1", c.txt_niv_id.Text)
        Assert.Equal("BLINDS 25 / 50", tela.Lbl_BlindsAtual.Text)

        c.Btn_Play.PerformClick()
        Assert.True(Ate(Function() c.txt_Segundos.Text = "58"))
        c.Btn_pausa.PerformClick()
        Assert.True(Ate(Function() c.Lbl_Anim_pausa.Text = "PAUSA" AndAlso tela.Lbl_Anim_pausa2.Visible))
        c.Btn_down.PerformClick()
        Assert.Equal("08", c.Txt_Minutos.Text)
        Assert.Equal(539000, tela.ProgressBar1.Maximum)
        Assert.Equal("00:18:58", c.Txt_Tempo_proximo_pausa.Text)
        c.Btn_Up.PerformClick()
        Assert.Equal("09", c.Txt_Minutos.Text)
        Assert.Equal(599000, tela.ProgressBar1.Maximum)

        c.Btn_prox_nivel.PerformClick()
        c.Btn_prox_nivel.PerformClick()
        Assert.Equal("Pausa", c.LbL_niv.Text)
        c.Btn_Play.PerformClick()
        Assert.True(Ate(Function() c.Lbl_Anim_pausa.Text = "INTERVALO" AndAlso tela.Panel_Inteval.Visible))
        c.Btn_pausa.PerformClick()
    End Sub

    ''' <summary>
    ''' A level's state that can't be stored (the database refuses it) is told, and the clock still
    ''' moves on to the level.
    ''' </summary>
    <Fact>
    Sub EstadoQueNaoGravaAvisaEAvancaNivel()
        TorneioManual("CREATE TRIGGER recusa BEFORE UPDATE ON estrutura FOR EACH ROW SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'estrutura recusada'")
        Try
            Dim tela = Abrir()
            Dim c = Config()
            SelecionarManual(7)
            Assert.Single(ResponderDialogos(Sub() c.Btn_prox_nivel.PerformClick()))
            Assert.Equal("BLINDS 50 / 100", tela.Lbl_BlindsAtual.Text)
            ResponderDialogos(Sub() c.Btn_prox_nivel.PerformClick())
            Assert.Equal("Pausa", c.LbL_niv.Text)
        Finally
            Ambiente.Sql(Banco, "DROP TRIGGER recusa")
        End Try
    End Sub
End Class
