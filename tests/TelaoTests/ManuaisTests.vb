''' <summary>Manual tournaments: new, save, duplicate, delete, and the level grid.</summary>
Public Class ManuaisTests
    ''' <summary>
    ''' Creates a manual tournament named Quinta with two typed levels, saves it, duplicates it as
    ''' Copia and then deletes the copy along with its structure rows.
    ''' </summary>
    <Fact>
    Sub NovoSalvarDuplicarEApagar()
        TorneioManual()
        Abrir()
        Dim c = Config()
        c.Rdb_Manual.Checked = True
        c.Btn_novo_manual.PerformClick()
        c.Cbo_manual.Text = "Quinta"
        c.Dgv_Niveis.Rows.Add(1, "Nivel", "0", 15, "100", "200")
        c.Dgv_Niveis.Rows.Add(2, "Nivel", "0", 15, "200", "400")
        c.Btn_guardar.PerformClick()
        Dim id = Valor("SELECT tm_tr_id FROM telao_tr_manual WHERE tm_tr_nome = 'Quinta' AND tm_tr_data = CURDATE()")
        ' Saving adds a third level, Fim do Dia, with zero blinds after the two typed levels, so
        ' the structure has three rows.
        Assert.Equal("1,Nivel,100,200;2,Nivel,200,400;3,Fim do Dia,0,0", Linhas("SELECT es_id, es_nivel, es_sblind, es_bblind FROM estrutura WHERE es_tipo = 'M' AND es_torneio_id = " & id & " ORDER BY es_id"))
        ' The combo's text ends with a dash and the saved id, the same ending the other tests
        ' check for tournament 7.
        Assert.EndsWith("-" & id, c.Cbo_manual.Text)

        ComDialogo(Of Telão.FrmDuplicate)(Sub() c.Btn_Duplicar.PerformClick(),
                                          Sub(f)
                                              f.Txt_Nome.Text = "Copia"
                                              f.Btn_confirma.PerformClick()
                                          End Sub)
        Dim copia = Valor("SELECT tm_tr_id FROM telao_tr_manual WHERE tm_tr_nome = 'Copia'")
        ' The copy gets all three structure rows, including the added Fim do Dia row.
        Assert.Equal("3", Valor("SELECT count(*) FROM estrutura WHERE es_tipo = 'M' AND es_torneio_id = " & copia))

        ' The copy must be selected first so that Btn_delete_manual removes it.
        SelecionarManual(CInt(copia))
        c.Btn_delete_manual.PerformClick()
        Assert.Equal("0", Valor("SELECT count(*) FROM telao_tr_manual WHERE tm_tr_id = " & copia))
        ' This count does not filter on es_tipo.
        Assert.Equal("0", Valor("SELECT count(*) FROM estrutura WHERE es_torneio_id = " & copia))
        Assert.DoesNotContain(c.Cbo_manual.Items.Cast(Of String), Function(t) t.EndsWith("-" & copia))
    End Sub

    ''' <summary>
    ''' The grid: a row inserted above the current one takes the name typed, its step and time from
    ''' the row above, and twice the row above's blinds until blinds are typed; Deletar removes a row;
    ''' saving keeps the grid as the structure.
    ''' </summary>
    <Fact>
    Sub GradeInsereEditaEDeletaLinha()
        TorneioManual()
        Abrir()
        Dim c = Config()
        SelecionarManual(7)
        ' Row index 1 is the second level, and the new row is inserted above it.
        c.Dgv_Niveis.CurrentCell = c.Dgv_Niveis(1, 1)
        c.LinhaToolStripMenuItem.PerformClick()
        Editar(c.Dgv_Niveis, 1, 1, "Nivel")
        ' Before any blinds are typed, the new row doubles the row above's 25/50 to 50/100.
        Assert.Equal("50", c.Dgv_Niveis(4, 1).Value.ToString())
        Assert.Equal("100", c.Dgv_Niveis(5, 1).Value.ToString())
        Editar(c.Dgv_Niveis, 1, 4, "40")
        Editar(c.Dgv_Niveis, 1, 5, "80")
        Assert.Equal("2", c.Dgv_Niveis(0, 1).Value.ToString())
        Assert.Equal("10", c.Dgv_Niveis(3, 1).Value.ToString())
        ' Deleting row index 4 still leaves ids 1 to 5 with no gaps once the grid is saved.
        c.Dgv_Niveis.CurrentCell = c.Dgv_Niveis(1, 4)
        c.DeletarToolStripMenuItem.PerformClick()
        Assert.True(c.Btn_guardar.Enabled)
        c.Btn_guardar.PerformClick()
        Assert.Equal("1,Nivel,25;2,Nivel,40;3,Nivel,50;4,Pausa,0;5,Fim do Dia,0",
                     Linhas("SELECT es_id, es_nivel, es_sblind FROM estrutura WHERE es_tipo = 'M' AND es_torneio_id = 7 ORDER BY es_id"))
    End Sub
End Class
