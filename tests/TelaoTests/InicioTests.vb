''' <summary>The start and the exit.</summary>
Public Class InicioTests
    ''' <summary>
    ''' The start: splash, then the big screen with the settings window, on the test database, back
    ''' where ultimo_uso left the last tournament (level 2 with 4:30 to go).
    ''' </summary>
    <Fact>
    Sub InicioMostraSplashTelaoEConfiguracoesNoUltimoUso()
        TorneioManual("INSERT INTO ultimo_uso VALUES (7, 0, '2', 4, 'Nivel', 30, '00:04:30', 'M')")
        PrepararEstacao()
        Dim splash = SplashScreen()
        Assert.IsType(Of Telão.SplashScreen)(splash)
        splash.Show()
        Assert.Equal("Versão 3.2", CType(splash, Telão.SplashScreen).Version.Text.Trim())
        splash.Close()

        Dim tela = Abrir()
        Assert.True(tela.Visible)
        Assert.True(Config().Visible)
        Assert.True(Config().Rdb_Manual.Checked)
        Assert.EndsWith("-7", Config().Cbo_manual.Text)
        Assert.Equal("Noite ", tela.Lbl_Nome_Torneios.Text)
        Assert.Equal("2", tela.Lbl_id_nivel.Text)
        Assert.Equal("04 : 30", tela.Lbl_Tempo_chrono.Text)
        Assert.Equal("BLINDS 50 / 100", tela.Lbl_BlindsAtual.Text)
    End Sub

    ''' <summary>
    ''' Without today's login the start runs the licence check; a company row with no licence date
    ''' locks: the lock screen shows instead of the settings window, and the check's wait window is closed.
    ''' </summary>
    <Fact>
    Sub LicencaSemDataTravaMostraTelaTrava()
        Ambiente.Preparar(Banco)
        Ambiente.Sql(Banco, "DELETE FROM empresas; INSERT INTO empresas (codigo, e_nome) VALUES (1, 'Clube')")
        Try
            Abrir(loginDeHoje:=False)
            Assert.True(Telão.My.MyProject.Forms.FrmTelaTrava.Visible)
            Assert.True(Telão.My.MyProject.Forms.FrmTelaTrava.PanelBloqueio.Visible)
            Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is Telão.Frm_Configuracaoes))
            Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(f) TypeOf f Is Telão.Frm_espera))
        Finally
            Ambiente.Sql(Banco, "DELETE FROM empresas")
        End Try
    End Sub

    ''' <summary>Exit with the clock running: asked to confirm, the state saved in ultimo_uso, every window closed.</summary>
    <Fact>
    Sub SairGravaEstadoEFecha()
        TorneioManual()
        Dim tela = Abrir()
        SelecionarManual(7)
        Tecla(Keys.Space)
        Assert.True(Ate(Function() Config().txt_Segundos.Text = "58"))
        Dim vistos = Ambiente.ResponderDialogos(Sub() tela.SauirToolStripMenuItem.PerformClick(), DialogResult.Yes)
        Assert.Single(vistos)
        Assert.Equal("1,9,58,M", Linhas("SELECT uu_id_nivel, uu_minutos, uu_segundos, uu_tipo FROM ultimo_uso WHERE uu_id = 7"))
        Assert.Empty(Application.OpenForms)
    End Sub
End Class
