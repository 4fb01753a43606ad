Imports Controle.My.MyProject

''' <summary>
''' What the ranking and report tests share: the login's globals (a club with its company code, a cashier
''' with the rankings and reports screens), a form opened as the menu opens it, and its dialogs answered.
''' </summary>
Public MustInherit Class TelasDeRelatorio
    Protected Const Banco As String = "teste_controle"

    Protected Shared Sub Entrar(Optional empresa As Integer = 7001)
        Ambiente.Preparar(Banco)
        If Not Controle.ConectarLocal Then Controle.MysqlLocalConexao()
        Controle.USUARIO = "caixa1"
        Forms.FrmAccessoSist.tela_9 = 1
        Forms.FrmAccessoSist.tela_11 = 1
        Forms.FrmMenuPrincipal.codigo_empresa = empresa
        Controle.MetodoTravaSiste.CodigoEmp = CStr(empresa)
    End Sub

    ''' <summary>Raises a grid's event as a user's click or edit on cell (<paramref name="coluna"/>, <paramref name="linha"/>) does.</summary>
    Protected Shared Sub NaGrade(grade As DataGridView, evento As String, coluna As Integer, linha As Integer)
        grade.CurrentCell = grade(coluna, linha)
        GetType(DataGridView).GetMethod("On" & evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance,
            Nothing, {GetType(DataGridViewCellEventArgs)}, Nothing).Invoke(grade, {New DataGridViewCellEventArgs(coluna, linha)})
    End Sub

    ''' <summary>
    ''' Runs <paramref name="acao"/> answering each message box or input box it opens (the innermost call answers) with <paramref name="resposta"/>
    ''' (an input box gets <paramref name="texto"/>); returns the dialogs' texts.
    ''' </summary>
    Private Shared nivel As Integer

    Protected Shared Function Dialogos(acao As Action, Optional resposta As DialogResult = DialogResult.OK, Optional texto As String = Nothing) As List(Of String)
        Dim antes = Application.OpenForms.Cast(Of Form).ToList()
        Dim vistos As New List(Of String)
        nivel += 1
        Dim meu = nivel
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick,
                Sub()
                    If meu <> nivel Then Exit Sub
                    For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not antes.Contains(x) AndAlso (x.GetType().Namespace <> "Controle")).ToList()
                        Dim msg = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        vistos.Add(If(msg IsNot Nothing, CStr(msg.GetValue(f)), f.Text))
                        If texto IsNot Nothing Then
                            For Each c In f.Controls.OfType(Of TextBox)()
                                c.Text = texto
                            Next
                        End If
                        f.DialogResult = resposta
                    Next
                End Sub
            relogio.Start()
            Try
                acao()
            Finally
                nivel -= 1
            End Try
        End Using
        Return vistos
    End Function
End Class

''' <summary>
''' Reports: FrmRelatorios, opened from the menu RELATÓRIOS. Confirmar fills the grid for the ticked report over
''' the dates chosen; Gerar Excel (Frm_Excel) writes the report's workbook in the working folder. One club's March:
''' Ana and Bia play a tournament, buy chips and beer; Bia leaves debts, a voucher and an uncleared cheque.
''' </summary>
Public Class RelatoriosTests
    Inherits TelasDeRelatorio

    Private Shared Sub Marco()
        Ambiente.Sql(Banco, "DELETE FROM movimento; DELETE FROM cartao; DELETE FROM cliente; DELETE FROM caixa; DELETE FROM torneio; DELETE FROM fichas_torneio; DELETE FROM relatorio_caixa; " &
            "DELETE FROM relatorio_associados; DELETE FROM relatorio_acaosocial; DELETE FROM material WHERE ma_codmat > 4; " &
            "INSERT INTO caixa VALUES (901, '2024-03-10', 'F'), (902, '2024-03-11', 'F'); " &
            "INSERT INTO cliente (cl_cpf, cl_nome, cl_apelido, cl_associa_data_hora, cl_associado_valor, cl_estado, cl_pago) VALUES " &
            "('111', 'Ana', 'Aninha', '2024-03-10 20:00', 50, 1, 1), ('222', 'Bia', '', '0000-00-00 00:00:00', 0, 0, 0); " &
            "INSERT INTO material (ma_codmat, ma_nome, ma_status, ma_venda) VALUES (10, 'Cerveja', 'M', 10.5), (20, 'Abril', 'T', 100); " &
            "INSERT INTO torneio (tr_id, tr_nome, tr_data, tr_taxa, tr_pote) VALUES (20, 'Abril', '2024-03-10 20:00', 10, 10); " &
            "INSERT INTO movimento (mo_id, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_pago, mo_data, mo_tipo_pag, mo_cartao, mo_entrada, mo_status, mo_vale, mo_desc, mo_tipo_pagamento) VALUES " &
            "(1, '111', 901, 10, 'M', 2, 10.5, 21, '2024-03-10 21:00', 1, 7, 0, 'F', 0, 0, 'Dinheiro'), (2, '222', 902, 10, 'M', 1, 10.5, 0, '2024-03-11 21:00', 0, 8, 0, 'A', 0, 1, ''), " &
            "(3, '111', 901, 4, 'F', 100, 1, 100, '2024-03-10 21:10', 1, 7, 0, 'F', 0, 0, 'Dinheiro'), (4, '222', 902, 4, 'F', 50, 1, 20, '2024-03-11 21:10', 3, 8, 0, 'A', 30, 0, 'Vale'), " &
            "(5, '111', 901, 20, 'T', 1, 100, 100, '2024-03-10 20:00', 1, 7, 1, 'F', 0, 0, 'Dinheiro'), (6, '222', 901, 20, 'T', 1, 100, 50, '2024-03-10 20:05', 2, 8, 1, 'A', 0, 0, 'Cartão Débito'); " &
            "INSERT INTO movimento (mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_recebido, mo_tipo_pag, mo_documento, mo_data_compensado, mo_data) VALUES ('222', 902, 0, 'F', 40, 7, 'CH-1', '2024-04-10', '2024-03-11 23:00'); " &
            "INSERT INTO fichas_torneio (ft_torneio_id, ft_cartao, ft_cpf, ft_valor) VALUES (20, 7, '111', 1), (20, 8, '222', 2); " &
            "INSERT INTO relatorio_associados (ra_cpf, ra_cx_id, ra_data_associado, ra_valor_assoc, ra_fechamento) VALUES ('111', 901, '2024-03-10 20:00', 50, 1), ('111', 902, '2024-03-11 20:00', 50, 1); " &
            "INSERT INTO relatorio_acaosocial (rac_cpf, rac_cx_id, rac_valor, rac_fechamento) VALUES ('111', 901, 20, 1); " &
            "INSERT INTO cartao (ca_cpf, ca_cx_id, ca_numero) VALUES ('111', 901, 7), ('222', 901, 8), ('222', 902, 8)")
    End Sub

    ''' <summary>Opens the reports from the menu, runs <paramref name="acao"/> on the form; returns the messages shown.</summary>
    Private Shared Function NosRelatorios(acao As Action(Of Controle.FrmRelatorios)) As List(Of String)
        Return Dialogos(Sub() NaTela(Sub() Forms.FrmMenuPrincipal.RelatoriosToolStripMenuItem.PerformClick(), acao))
    End Function

    ''' <summary>Ticks the options named in <paramref name="opcoes"/> (comma-separated), picks March 2024 and confirms.</summary>
    Private Shared Sub Confirmar(f As Controle.FrmRelatorios, opcoes As String)
        For Each nome In opcoes.Split(","c)
            DirectCast(f.Controls.Find(nome, True).Single(), CheckBox).Checked = True
        Next
        f.fr_dataini.Value = New Date(2024, 3, 1)
        f.fr_datafim.Value = New Date(2024, 3, 31)
        f.Bt_confirma_9.PerformClick()
    End Sub

    Private Shared Function Linha(g As DataGridView, i As Integer) As String
        Return String.Join("|", g.Rows(i).Cells.Cast(Of DataGridViewCell).Where(Function(c) c.OwningColumn.Visible).Select(Function(c) Convert.ToString(c.FormattedValue)))
    End Function

    ''' <summary>Each report's grid: its row count, first row, and the totals (sales, paid, account) it computes from March's data.</summary>
    <Theory>
    <InlineData("fr_bar_9", 2, "10-Cerveja|10-03-2024|2|10,50|21,00", "R$ 31,50 R$ 21,00 R$ 1,00")>
    <InlineData("fr_ficha_9", 3, "4-CASH GAME|10-03-2024|100|1,00|100,00|100,00|0,00", "R$ 150,00 R$ 120,00 R$ 0,00")>
    <InlineData("fr_torneio_9", 1, "20-Abril|10-03-2024|2|20,00|18,00|200,00|150,00|-68,00", "R$ 200,00 R$ 150,00 R$ 0,00")>
    <InlineData("fr_resumo,fr_bar_9", 2, "10-03-2024|21,00", "R$ 31,50 R$ 21,00 R$ 1,00")>
    <InlineData("Chk_movimentacao", 2, "10-Cerveja|1|Venda|10-03-2024|2|10,50|21,00", "R$ 31,50 R$ 21,00 R$ 1,00")>
    <InlineData("Chk_caixa,ChkCxTodos", 10, "901|10-03-2024|BAR|Dinheiro no Caixa|21,00", "481,00")>
    <InlineData("Chk_divida_jogadores,ChkCxTodos", 5, "Bia|11-03-2024|FICHAS|-40,00", "-R$ 130,50")>
    <InlineData("chk_Vale,ChkCxTodos", 1, "Bia|30,00|Fichas|11-03-2024", "R$ 30,00")>
    <InlineData("ChkAssociados", 2, "Aninha-Ana  - 111|10-03-2024|50,00", "100,00")>
    <InlineData("ChkConsumoJog,ChkCxT", 2, "Ana|100,00|100,00", "R$ 0,00")>
    <InlineData("ChkConsumoJog,ChkCxTodos,ChkCxCAnalitico", 9, "Ana|111|10/03/2024 20:00|TORNEIO (ABRIL)||1,00|100,00|100,00", "R$ 381,50")>
    <InlineData("ChkTipoPag,ChkCxTodos", 5, "Ana|Torneio|10/03/2024 20:00:00|Dinheiro|100,00|0,00|100,00", "291,00")>
    <InlineData("Chk_AcoaSocial", 1, "Aninha-Ana  - 111|10-03-2024|20,00", "20,00")>
    <InlineData("Chk_NaoCompensados", 1, "Bia|FICHAS|11-03-2024|Cheque|CH-1|10-04-2024|40,00", "40,00")>
    <InlineData("ChkJackPot", 1, "20|Abril|10/03/2024 20:00|20,00", "20,00")>
    <InlineData("ChkHistoricoDeEntrada", 3, "111|Ana-Aninha|10/03/2024|7|Sim|Sim|Sim", "R$ 0,00")>
    Sub RelatorioMostraLinhasETotais(opcoes As String, linhas As Integer, primeira As String, totais As String)
        Entrar()
        Marco()
        Dim vistos = NosRelatorios(Sub(f)
                                       Confirmar(f, opcoes)
                                       Assert.Equal(linhas, CInt(f.Txt_count.Text))
                                       Assert.StartsWith(primeira, Linha(f.DataGridView12, 0))
                                       Dim caixas = If(opcoes.StartsWith("fr_") OrElse opcoes = "Chk_movimentacao", {f.fr_total_ger_9, f.fr_total_pag_9, f.Txt_Total_Desconto}, {f.Txt_Total_Cta})
                                       Assert.Equal(totais, String.Join(" ", caixas.Select(Function(c) c.Text)))
                                       ' A grid bound to the query's rows (Bar, Ficha, Resumo, Histórico) fits each column to its longest value, as its AllCells asks.
                                       For Each coluna In f.DataGridView12.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible AndAlso f.DataGridView12.DataSource IsNot Nothing)
                                           Assert.True(coluna.Width >= f.DataGridView12.Rows.Cast(Of DataGridViewRow).Max(Function(r) r.Cells(coluna.Index).PreferredSize.Width), coluna.Name & " mais estreita que seus valores: " & coluna.Width)
                                       Next
                                   End Sub)
        Assert.Empty(vistos)
    End Sub
    ''' <summary>Gerar Excel on the right-click menu of the grid showing the rows: each report's export writes its workbook (here the stand-in's text, "|" for a cell break) in the working folder.</summary>
    <Theory>
    <InlineData("fr_bar_9", "relatorio_Bar.xls", "10-Cerveja|03-11-2024|1|10,5|10,5")>
    <InlineData("fr_ficha_9", "relatorio_Fichas.xls", "TOTAL PAGO|R$ 120,00")>
    <InlineData("fr_torneio_9", "relatorio_Torneios.xls", "20-Abril|03-10-2024|2|20|18|200|150|-68")>
    <InlineData("fr_resumo,fr_bar_9", "relatorio.xls", "TOTAL|31,5")>
    <InlineData("fr_resumo,fr_ficha_9", "relatorio.xls", "03-11-2024|50|20")>
    <InlineData("Chk_movimentacao", "relatorio_de_movimentacao.xls", "TOTAL DE VENDA|R$ 31,50")>
    <InlineData("Chk_caixa,ChkCxTodos", "relatorio_de_caixa.xls", "TOTAL|481")>
    <InlineData("Chk_divida_jogadores,ChkCxTodos", "relatorio_divida_jogadores.xls", "TOTAL:|-130,5")>
    <InlineData("chk_Vale,ChkCxTodos", "relatorio_divida_jogadores.xls", "Bia|30|Fichas|03-11-2024")>
    <InlineData("ChkAssociados", "relatorio_Cliente_Associado.xls", "Aninha-Ana  - 111|03-11-2024|50")>
    <InlineData("ChkConsumoJog,ChkCxTodos,ChkCxCAnalitico", "relatorio_divida_jogadores.xls", "TOTAL|||||||160,50|1,00|70,00||0,00|40,00|-130,50")>
    <InlineData("ChkTipoPag,ChkCxTodos", "relatorio_divida_jogadores.xls", "Total :|291")>
    <InlineData("Chk_AcoaSocial", "relatorio_Cliente_Associado.xls", "Aninha-Ana  - 111|03-10-2024|20")>
    <InlineData("Chk_NaoCompensados", "relatorio_divida_jogadores.xls", "Bia|FICHAS|03-11-2024|Cheque|CH-1|04-10-2024|40")>
    <InlineData("ChkJackPot", "relatorio_jackpot.xls", "20|Abril|03/10/2024 20:00|20")>
    <InlineData("ChkHistoricoDeEntrada", "relatorio_historicoDeEntrada.xls", "222|Bia|03/11/2024|8|Sim|Não|Sim")>
    Sub RelatorioVaiParaOExcel(opcoes As String, arquivo As String, linha As String)
        Entrar()
        Marco()
        IO.File.Delete(arquivo)
        Dim vistos = NosRelatorios(Sub(f)
                                       Confirmar(f, opcoes)
                                       Dim g = f.DataGridView12
                                       Assert.True(g.Visible AndAlso g.DisplayedRowCount(False) > 0 AndAlso g.Parent.ClientRectangle.Contains(g.Bounds), "grade sem linhas à vista: " & g.Bounds.ToString())
                                       Dim item = g.ContextMenuStrip.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Gerar Excel")
                                       NaTela(Of Controle.Frm_Excel)(Sub() item.PerformClick(), Sub(x) x.Btn_gerar_excel.PerformClick())
                                   End Sub)
        Assert.Contains(linha.Replace("|", vbTab), IO.File.ReadAllText(arquivo))
        Assert.Empty(vistos)
    End Sub
    ''' <summary>
    ''' Ticks <paramref name="opcoes"/>, opens Imprimir's print preview and prints from it to the printer (PDF); returns the job's text, a form feed
    ''' between pages. A job past 20 pages is cut there.
    ''' </summary>
    Private Shared Function ImprimirConsumo(opcoes As String) As String
        Dim antes = IO.Directory.GetFiles("/tmp/poker-pdf")
        Dim paginas As Integer
        Using relogio As New Timer With {.Interval = 20}
            AddHandler relogio.Tick,
                Sub()
                    Dim previa = Application.OpenForms.OfType(Of PrintPreviewDialog).FirstOrDefault()
                    If previa Is Nothing Then Exit Sub
                    relogio.Stop()
                    AddHandler previa.Document.PrintPage, Sub(s, e)
                                                              paginas += 1
                                                              If paginas >= 20 Then e.HasMorePages = False
                                                          End Sub
                    previa.Document.Print()
                    previa.Close()
                End Sub
            relogio.Start()
            NosRelatorios(Sub(f)
                              Confirmar(f, opcoes)
                              f.ImprimirToolStripMenuItem.PerformClick()
                          End Sub)
        End Using
        ' The queue is shared: the job is the new PDF that carries the report's title.
        For i = 1 To 50
            For Each pdf In IO.Directory.GetFiles("/tmp/poker-pdf").Except(antes)
                Dim t = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}).StandardOutput.ReadToEnd()
                If t.Contains("Relatório de Consumo") Then Return t
            Next
            Threading.Thread.Sleep(200)
        Next
        Return Nothing
    End Function

    ''' <summary>Consumo's Imprimir shows the clients' consumption in a print preview; printed from it, it reaches the printer (PDF).</summary>
    <Fact>
    Sub ConsumoImprimeDaVisualizacao()
        Entrar()
        Marco()
        Dim texto = ImprimirConsumo("ChkConsumoJog,ChkCxTodos")
        Assert.Contains("Cliente   : Bia", texto)
        Assert.Matches("11/03/2024 21:00:00 +BAR +Cerveja", texto)
    End Sub

    ''' <summary>Three clients with a beer each print a page each, then the grand total's page: no page without rows in between.</summary>
    <Fact>
    Sub ConsumoImprimeUmaPaginaPorCliente()
        Entrar()
        Marco()
        Ambiente.Sql(Banco, "INSERT INTO cliente (cl_cpf, cl_nome) VALUES ('333', 'Caio'); " &
            "INSERT INTO movimento (mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_data, mo_cartao) VALUES ('333', 902, 10, 'M', 1, 10.5, '2024-03-11 22:00', 9)")
        Dim paginas = ImprimirConsumo("ChkConsumoJog,ChkCxM").Split(ChrW(12)).Where(Function(p) p.Trim() <> "").ToList()
        Assert.Equal({"Ana", "Bia", "Caio"}, paginas.Take(3).Select(Function(p) Text.RegularExpressions.Regex.Match(p, "Cliente +: (\w+)").Groups(1).Value))
        Assert.Equal(4, paginas.Count)
        Assert.Contains("Grand Total", paginas(3))
    End Sub
    ''' <summary>Ana's second beer, bought in the same order and second as the first: a movement of its own.</summary>
    Private Const CervejaRepetida As String = "INSERT INTO movimento (mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_pago, mo_data, mo_tipo_pag, mo_cartao, mo_entrada, mo_status, mo_vale, mo_desc, mo_tipo_pagamento) VALUES " &
        "('111', 901, 10, 'M', 2, 10.5, 21, '2024-03-10 21:00', 1, 7, 0, 'F', 0, 0, 'Dinheiro')"

    ''' <summary>Consumo printed for every kind lists each of two identical movements.</summary>
    <Fact>
    Sub ConsumoImpressoListaMovimentosIguais()
        Entrar()
        Marco()
        Ambiente.Sql(Banco, CervejaRepetida)
        Dim texto = ImprimirConsumo("ChkConsumoJog,ChkCxTodos")
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(texto, "10/03/2024 21:00:00 +BAR +Cerveja").Count)
    End Sub

    ''' <summary>Consumo's analytic view for every kind counts each of two identical movements in its total.</summary>
    <Fact>
    Sub ConsumoAnaliticoContaMovimentosIguais()
        Entrar()
        Marco()
        Ambiente.Sql(Banco, CervejaRepetida)
        NosRelatorios(Sub(f)
                          Confirmar(f, "ChkConsumoJog,ChkCxTodos,ChkCxCAnalitico")
                          Assert.Equal("R$ 402,50", f.Txt_Total_Cta.Text)
                      End Sub)
    End Sub
    ''' <summary>
    ''' Players' debts (a club without a company code lists them by totals): the free part of each tournament buy-in
    ''' comes off what the player owes, also when the player bought in twice that day (Bia: 2 × 100, 20 free each, 50 paid,
    ''' owes 110).
    ''' </summary>
    <Fact>
    Sub DividaDeTorneioDescontaCadaValorGratuito()
        Entrar(0)
        Marco()
        Ambiente.Sql(Banco, "UPDATE movimento SET mo_valor_gratuito = 20 WHERE mo_id = 6; " &
            "INSERT INTO movimento (mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_pago, mo_data, mo_cartao, mo_status, mo_valor_gratuito) VALUES " &
            "('222', 901, 20, 'T', 1, 100, 0, '2024-03-10 22:00', 8, 'A', 20)")
        Dim vistos = NosRelatorios(Sub(f)
                                       Confirmar(f, "Chk_divida_jogadores,ChkCxTodos")
                                       Assert.Contains("Bia|10-03-2024|TORNEIO|110,00", f.DataGridView12.Rows.Cast(Of DataGridViewRow).Select(Function(r) Linha(f.DataGridView12, r.Index)))
                                   End Sub)
        Assert.Empty(vistos)
    End Sub

    ''' <summary>A cash day's report shows only that day's vouchers: run again, the day without any shows none.</summary>
    <Fact>
    Sub CaixaNaoLevaValesDeOutroDia()
        Entrar()
        Marco()
        NosRelatorios(Sub(f)
                          Confirmar(f, "Chk_caixa,ChkCxTodos")
                          f.Bt_confirma_9.PerformClick()
                          Assert.Equal({"902|11-03-2024|FICHAS|Vale|30,00"}, Enumerable.Range(0, f.DataGridView12.RowCount).Select(Function(i) Linha(f.DataGridView12, i)).Where(Function(l) l.Contains("|Vale|")))
                      End Sub)
    End Sub

    ''' <summary>Two tournaments on one cash day: each row of the tournaments' report shows what its own players paid, and the total paid counts each payment once.</summary>
    <Fact>
    Sub TorneiosDoMesmoCaixaMostramCadaUmOSeuPago()
        Entrar()
        Marco()
        Ambiente.Sql(Banco, "INSERT INTO material (ma_codmat, ma_nome, ma_status, ma_venda) VALUES (21, 'Maio', 'T', 50); " &
            "INSERT INTO torneio (tr_id, tr_nome, tr_data, tr_taxa) VALUES (21, 'Maio', '2024-03-10 22:00', 10); " &
            "INSERT INTO movimento (mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_pago, mo_data, mo_cartao, mo_entrada, mo_status) VALUES ('111', 901, 21, 'T', 1, 50, 30, '2024-03-10 22:00', 7, 1, 'F')")
        NosRelatorios(Sub(f)
                          Confirmar(f, "fr_torneio_9")
                          Assert.Equal({"20-Abril|10-03-2024|2|20,00|18,00|200,00|150,00|-68,00", "21-Maio|10-03-2024|1|0|5,00|50,00|30,00|-25,00"},
                                       Enumerable.Range(0, f.DataGridView12.RowCount).Select(Function(i) Linha(f.DataGridView12, i)))
                          Assert.Equal("R$ 180,00", f.fr_total_pag_9.Text)
                      End Sub)
    End Sub
End Class
