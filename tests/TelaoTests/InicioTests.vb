''' <summary>The start: splash, then the big screen with the settings window, on the test database.</summary>
Public Class InicioTests
    <Fact>
    Sub InicioMostraSplashDepoisTelaoEConfiguracoes()
        PrepararEstacao()
        Dim splash = SplashScreen()
        Assert.IsType(Of Telão.SplashScreen)(splash)
        splash.Show()
        Assert.Equal("Versão 3.2", CType(splash, Telão.SplashScreen).Version.Text.Trim())
        splash.Close()

        Dim tela = Abrir()
        Assert.True(tela.Visible)
        Assert.True(Config().Visible)
    End Sub

    ''' <summary>
    ''' Without today's login the start runs the licence check; a company row with no licence date
    ''' locks: the lock screen shows instead of the big screen.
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
        Finally
            Ambiente.Sql(Banco, "DELETE FROM empresas")
        End Try
    End Sub
End Class
