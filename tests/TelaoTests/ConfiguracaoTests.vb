''' <summary>The screen's configuration (telao_conf) and what the big screen shows.</summary>
Public Class ConfiguracaoTests
    ''' <summary>
    ''' New, then scrolling text, background and text colours (FrmSisteCor), sound (Frm_Son) and a
    ''' chip value; save; a new blank one; load the saved one back; delete it.
    ''' </summary>
    <Fact>
    Sub NovaSalvarCarregarEApagar()
        TorneioManual("DELETE FROM telao_conf")
        Dim tela = Abrir()
        Dim c = Config()
        c.TabControl_MENU.SelectedTab = c.TabPage_Pesonalizar
        c.Btn_novo_conf.PerformClick()
        Ambiente.ResponderDialogos(Sub() c.Btn_Texto_pub.PerformClick())
        ComDialogo(Of Telão.FrmSisteCor)(Sub() c.Btn_Cor_Fondo.PerformClick(), Sub(f) f.Btn_silver.PerformClick())
        ComDialogo(Of Telão.FrmSisteCor)(Sub() c.Btn_cor_Fonte.PerformClick(), Sub(f) f.Btn_Gray.PerformClick())
        ComDialogo(Of Telão.Frm_Son)(Sub() c.Btn_Sons.PerformClick(),
                                     Sub(f)
                                         f.Lst_sons.Items.Add("Alarm04.wav")
                                         f.Lst_sons.SelectedItem = "Alarm04.wav"
                                         f.Btn_confirma.PerformClick()
                                     End Sub)
        c.fr_ficha_10.Text = "100"
        Assert.Equal(Color.Silver, tela.BackColor)
        Assert.Equal(Color.Gray, tela.Lbl_Nivel.ForeColor)
        c.Btn_gravar_config.PerformClick()
        Dim id = Valor("SELECT max(tc_id) FROM telao_conf")
        Assert.Equal("Poker Clube da Orbital Soluções de gestão,Silver,Gray,100,00",
                     Linhas("SELECT tc_txt_pub, tc_col, tc_cor_letra, tc_lgfvalor_1 FROM telao_conf"))
        Assert.EndsWith("\Sons\Alarm04.wav", Valor("SELECT tc_son FROM telao_conf"))

        c.Btn_novo_conf.PerformClick()
        Assert.Equal(Color.Black, tela.BackColor)
        Assert.Equal("", tela.Lbl_my_pub.Text)
        c.Cbo_id_config.SelectedIndex = 0
        Assert.Equal(id, c.Cbo_id_config.Text)
        Assert.Equal(Color.Silver, tela.BackColor)
        Assert.Equal("Poker Clube da Orbital Soluções de gestão", tela.Lbl_my_pub.Text)
        Assert.EndsWith("\Sons\Alarm04.wav", c.Son_nome)

        Ambiente.ResponderDialogos(Sub() c.Btn_Deletar_config.PerformClick(), DialogResult.Yes)
        Assert.Equal("0", Valor("SELECT count(*) FROM telao_conf"))
    End Sub

    ''' <summary>
    ''' A panel ticked or unticked for a tournament shows or hides on the big screen and is kept in
    ''' opcoes_enabilitade, so it stays so when the tournament is picked after a new start.
    ''' </summary>
    <Fact>
    Sub PainelMarcadoOuNaoFicaGravado()
        TorneioManual()
        Dim tela = Abrir()
        SelecionarManual(7)
        Assert.True(tela.Lbl_Entradas.Visible)
        Config().Chk_entrada_telao.Checked = False
        Assert.False(tela.Lbl_Entradas.Visible)
        Assert.Equal("0", Valor("SELECT ope_entrada_s_n FROM opcoes_enabilitade WHERE ope_torneio_id = 7 AND ope_tipo = 'M'"))

        tela = Abrir()
        SelecionarManual(7)
        Assert.False(Config().Chk_entrada_telao.Checked)
        Assert.False(tela.Lbl_Entradas.Visible)
        Config().Chk_entrada_telao.Checked = True
        Assert.True(tela.Lbl_Entradas.Visible)
        Assert.Equal("1", Valor("SELECT ope_entrada_s_n FROM opcoes_enabilitade WHERE ope_torneio_id = 7 AND ope_tipo = 'M'"))
    End Sub

    ''' <summary>
    ''' The start puts the big screen in full screen (no border); full screen
    ''' toggles the border; monitor 1, and a monitor that isn't there, keep it shown. The taskbar calls
    ''' run on the user32 stand-in. (Under Xvfb, with no window manager, the maximised state and the
    ''' place aren't kept, so they aren't checked here.)
    ''' </summary>
    <Fact>
    Sub MonitoresETelaCheia()
        Dim tela = Abrir()
        Dim c = Config()
        Assert.Equal(FormBorderStyle.None, tela.FormBorderStyle)
        c.Btn_full_tela.PerformClick()
        Assert.Equal(FormBorderStyle.Fixed3D, tela.FormBorderStyle)
        c.Btn_monitor1.PerformClick()
        c.Btn_monitor4.PerformClick()
        Assert.True(tela.Visible)
        c.Btn_full_tela.PerformClick()
        Assert.Equal(FormBorderStyle.None, tela.FormBorderStyle)
    End Sub
End Class
