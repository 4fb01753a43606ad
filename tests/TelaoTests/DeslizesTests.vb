Imports System.IO

''' <summary>Slips in the big screen's code, each seen to give a wrong result.</summary>
Public Class DeslizesTests
    ''' <summary>
    ''' Picking a finished tournament asks to restart it; Yes puts every level back to es_estado 0
    ''' and shows level 1.
    ''' </summary>
    <Fact>
    Sub ReiniciarTorneioEncerrado()
        TorneioManual("UPDATE estrutura SET es_estado = 1 WHERE es_torneio_id = 7; INSERT INTO telao_tr_manual (tm_tr_id, tm_tr_nome, tm_tr_data) VALUES (8, 'Outro', CURDATE())")
        Abrir()
        SelecionarManual(8)
        Dim vistos = Ambiente.ResponderDialogos(Sub() SelecionarManual(7), DialogResult.Yes)
        Assert.Single(vistos)
        Assert.Equal("0", Valor("SELECT sum(es_estado) FROM estrutura WHERE es_torneio_id = 7"))
        Assert.Equal("1", Config().txt_niv_id.Text)
    End Sub

    ''' <summary>With unsaved blinds, "No" to leaving without saving keeps the settings window open.</summary>
    <Fact>
    Sub NaoASairSemSalvarMantemConfiguracoes()
        TorneioManual()
        Abrir()
        Dim c = Config()
        SelecionarManual(7)
        Editar(c.Dgv_Niveis, 0, 4, "30")
        Assert.True(c.Btn_guardar.Enabled)
        Ambiente.ResponderDialogos(Sub() c.Btn_escondi.PerformClick(), DialogResult.No)
        Assert.True(c.Visible)
        Ambiente.ResponderDialogos(Sub() c.Btn_escondi.PerformClick(), DialogResult.Yes)
        Assert.False(c.Visible)
    End Sub

    ''' <summary>
    ''' A version step whose error message has no quotes asks whether to go on (instead of failing
    ''' the start); going on (the answer Abrir gives) records the version and the start goes on.
    ''' </summary>
    <Fact>
    Sub MigracaoComErroSemAspasPergunta()
        Ambiente.Preparar(Banco)
        Ambiente.Sql(Banco, "UPDATE versao_telao SET numero_versao = 31")
        File.WriteAllLines("versao_telao.txt", {"32", " ", "#"})
        Try
            Abrir()
            Assert.Equal("32", Valor("SELECT max(numero_versao) FROM versao_telao"))
            Assert.True(Config().Visible)
        Finally
            File.Delete("versao_telao.txt")
            Ambiente.Sql(Banco, "DELETE FROM versao_telao WHERE id > 1; UPDATE versao_telao SET numero_versao = 32")
        End Try
    End Sub
End Class
