Imports Controle.My.MyProject

''' <summary>
''' Chip and bar sales and the bar's catalogue: FrmFicha, FrmVendasBar, FrmProdutos,
''' Frm_Controle_Estoque, Frm_Grupo, Frm_impressoras, FrmTiposPagamentos.
''' </summary>
Partial Public Class VendasTests
    Private Const Banco As String = "teste_controle"

    ''' <summary>Behind the login: the database, a master cashier, the company (7001, 10% service fee), an open register (id 61), Ana's card 7.</summary>
    Private Shared Sub Entrar()
        Ambiente.Preparar(Banco)
        If Not Controle.ConectarLocal Then Controle.MysqlLocalConexao()
        Forms.FrmAccessoSist.Hide()
        Ambiente.Sql(Banco, "DELETE FROM movimento; DELETE FROM cartao; DELETE FROM cliente; DELETE FROM caixa; DELETE FROM relatorio_caixa; " &
                     "DELETE FROM material WHERE ma_codmat > 4; DELETE FROM tipospagamentos WHERE tp_id >= 10; DELETE FROM grupo_produtos; DELETE FROM subgrupo_produtos; DELETE FROM impressora; " &
                     "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (61, '2032-03-01', 'A'); " &
                     "INSERT INTO cliente (cl_cpf, cl_nome, cl_apelido, cl_limite_credito) VALUES ('111', 'Ana', 'Aninha', 500); " &
                     "INSERT INTO cartao (ca_numero, ca_cpf, ca_cx_id) VALUES (7, '111', 61); DELETE FROM empresas; INSERT INTO empresas (codigo, e_vendataxa) VALUES (7001, 10)")
        Controle.USUARIO = "caixa1"
        Controle.us_master = 1
        Controle.CodigoEmp = "7001"
        Forms.FrmAccessoSist.codigo_empresa = 7001
        Forms.FrmMenuPrincipal.Timer2_Tick(Nothing, Nothing)
    End Sub

    ''' <summary>Runs <paramref name="acao"/> answering the dialogs it opens with <paramref name="resposta"/>; returns their texts.</summary>
    Private Shared Function Dialogos(acao As Action, Optional resposta As DialogResult = DialogResult.OK, Optional texto As String = Nothing) As List(Of String)
        Dim antes = Application.OpenForms.Cast(Of Form).ToList()
        Dim vistos As New List(Of String)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not antes.Contains(x)).ToList()
                        Dim msg = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        vistos.Add(f.Text & ": " & CStr(msg?.GetValue(f)))
                        If texto IsNot Nothing Then
                            For Each c In f.Controls.OfType(Of TextBox)()
                                c.Text = texto
                            Next
                        End If
                        f.DialogResult = resposta
                    Next
                End Sub
            relogio.Start()
            acao()
        End Using
        Return vistos
    End Function

    ''' <summary>Raises a grid event as the user's click does (OnCellClick, OnCellDoubleClick ...).</summary>
    Private Shared Sub Grade(g As DataGridView, evento As String, coluna As Integer, linha As Integer)
        g.CurrentCell = g(coluna, linha)
        GetType(DataGridView).GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(coluna, linha)})
    End Sub

    Private Shared Function Linhas(sql As String) As String
        Return String.Join(";", Ambiente.Sql(Banco, sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    ''' <summary>Menu TIPOS DE PAGAMENTOS: new type saved, edited from the list (inactive), deleted.</summary>
    <Fact>
    Sub TiposPagamentosNovoSalvaEditaExclui()
        Entrar()
        NaTela(Of Controle.FrmTiposPagamentos)(
            Sub() Forms.FrmMenuPrincipal.ToolStripMenuItem3.PerformClick(),
            Sub(f)
                f.Txt_nome.Text = "Pix"
                f.TxtAbreviacao.Text = "px"
                f.RdbSaida.Checked = True
                f.BtnEditar.PerformClick()
                Assert.Equal("Pix|px|-1|1", Linhas("SELECT tp_descricao, tp_signo, tp_diminiur_no_cx, tp_ativo FROM tipospagamentos WHERE tp_id >= 10"))
                Grade(f.Dgv_listado, "OnCellClick", 0, 9)
                Assert.Equal("Pix", f.Txt_nome.Text)
                f.Chk_Ativo.Checked = False
                f.BtnEditar.PerformClick()
                Assert.Equal("Pix|0", Linhas("SELECT tp_descricao, tp_ativo FROM tipospagamentos WHERE tp_id >= 10"))
                Grade(f.Dgv_listado, "OnCellClick", 0, 9)
                Dialogos(Sub() f.BtnDeletar.PerformClick(), DialogResult.Yes)
            End Sub)
        Assert.Equal("", Linhas("SELECT tp_id FROM tipospagamentos WHERE tp_id >= 10"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>Menu IMPRESSORAS: this machine's printers offered; new printer saved, renamed from the list, deleted.</summary>
    <Fact>
    Sub ImpressorasNovaSalvaEditaExclui()
        Entrar()
        NaTela(Of Controle.Frm_impressoras)(
            Sub() Forms.FrmMenuPrincipal.ImpressorasToolStripMenuItem.PerformClick(),
            Sub(f)
                Assert.Contains("PDF", f.CboImpresora.Items.Cast(Of String))
                f.Txt_nome.Text = "Cozinha"
                f.CboImpresora.Text = "PDF"
                f.BtnEditar.PerformClick()
                Grade(f.Dgv_Impressoras, "OnCellClick", 0, 0)
                f.Txt_nome.Text = "Bar"
                f.BtnEditar.PerformClick()
                Assert.Equal("Bar|PDF", Linhas("SELECT imp_nome, imp_endere_red FROM impressora"))
                Grade(f.Dgv_Impressoras, "OnCellClick", 0, 0)
                Dialogos(Sub() f.BtnDeletar.PerformClick(), DialogResult.Yes)
            End Sub)
        Assert.Equal("", Linhas("SELECT * FROM impressora"))
    End Sub

    ''' <summary>Menu GRUPOS: a group with its printer, a subgroup under it, both deleted.</summary>
    <Fact>
    Sub GruposComImpressoraESubgrupo()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO impressora (imp_codigo, imp_nome, imp_endere_red) VALUES (3, 'Bar', 'PDF')")
        NaTela(Of Controle.Frm_Grupo)(
            Sub() Forms.FrmMenuPrincipal.GRUPOSESUBGRUPOSToolStripMenuItem.PerformClick(),
            Sub(f)
                f.Txt_nome.Text = "Bebidas"
                f.Cbo_gr_imp_codigo.Text = "Bar - 3"
                f.BtnEditar_grupo.PerformClick()
                Assert.Equal("Bebidas|3", Linhas("SELECT gr_nome, gr_imp_codigo FROM grupo_produtos"))
                Grade(f.Dgv_Grupos, "OnCellClick", 0, 0)
                Assert.Equal("Bar - 3", f.Cbo_gr_imp_codigo.Text)
                f.Txt_nome_subgrupo.Text = "Cervejas"
                f.BtnEditar_subgrupo.PerformClick()
                Assert.Equal("Cervejas", Linhas("SELECT spg_nome FROM subgrupo_produtos JOIN grupo_produtos ON gr_codigo = spg_gp_codigo"))
                Grade(f.Dgv_subgrupo, "OnCellClick", 0, 0)
                Dialogos(Sub() f.BtnDeletar_subgrupo.PerformClick(), DialogResult.Yes)
                Assert.Equal("", Linhas("SELECT * FROM subgrupo_produtos"))
                Grade(f.Dgv_Grupos, "OnCellClick", 0, 0)
                Dialogos(Sub() f.BtnDeletar_grupo.PerformClick(), DialogResult.Yes)
            End Sub)
        Assert.Equal("", Linhas("SELECT * FROM grupo_produtos"))
    End Sub
End Class

Partial Public Class VendasTests
    Private Shared Sub Produtos(acao As Action(Of Controle.FrmProdutos))
        NaTela(Sub() Forms.FrmMenuPrincipal.ProdutosToolStripMenuItem.PerformClick(), acao)
    End Sub

    ''' <summary>Menu PRODUTOS: a new product in a group and subgroup, edited from the list, deleted.</summary>
    <Fact>
    Sub ProdutosNovoSalvaEditaExclui()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO grupo_produtos (gr_codigo, gr_nome) VALUES (5, 'Bebidas'); INSERT INTO subgrupo_produtos (sgp_codigo, spg_gp_codigo, spg_nome) VALUES (8, 5, 'Cervejas')")
        Produtos(
            Sub(f)
                f.BtnNovo.PerformClick()
                f.fr_nomemat.Text = "Chopp"
                f.fr_compra.Text = "2,50"
                f.fr_venda.Text = "6,00"
                f.Cbo_gr_codigo.SelectedIndex = 0
                f.Cbo_sgp_codigo.SelectedIndex = 0
                f.Btn_Confirmar.PerformClick()
                Assert.Equal("Chopp|2,50|6,00|M|5|8", Linhas("SELECT ma_nome, ma_compra, ma_venda, ma_status, ma_grupo, ma_subgrupo FROM material WHERE ma_codmat > 4"))
                Assert.Equal("Chopp", f.DgvProductos(1, 0).Value)
                Grade(f.DgvProductos, "OnCellClick", 0, 0)
                Assert.Equal("Cervejas - 8", f.Cbo_sgp_codigo.Text)
                f.fr_nomemat.Text = "Chopp 300ml"
                f.Btn_Confirmar.PerformClick()
                Assert.Equal("Chopp 300ml|6,00|5", Linhas("SELECT ma_nome, ma_venda, ma_grupo FROM material WHERE ma_codmat > 4"))
                Grade(f.DgvProductos, "OnCellClick", 0, 0)
                Dialogos(Sub() f.Btn_Deletar.PerformClick(), DialogResult.Yes)
            End Sub)
        Assert.Equal("", Linhas("SELECT * FROM material WHERE ma_codmat > 4"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>
    ''' The four stock reports (total, positive, negative, zero) write the products of their balance to the sheet;
    ''' the balance is entries less sales and stock exits.
    ''' </summary>
    <Fact>
    Sub ProdutosRelatoriosDeEstoquePorSaldo()
        Entrar()
        Ambiente.Sql(Banco, "DELETE FROM controle_estoque_itens; INSERT INTO material (ma_codmat, ma_nome, ma_status, ma_compra) VALUES (21, 'Agua', 'M', 1), (22, 'Suco', 'M', 2), (23, 'Vinho', 'M', 3), (24, 'Gelo', 'M', 1); " &
                     "INSERT INTO controle_estoque_itens (dce_codmat, dce_e_s, dce_quantidade) VALUES (21, 1, 10), (21, 2, 1), (22, 1, 5), (24, 1, 2); " &
                     "INSERT INTO movimento (mo_codmat, mo_ma_status, mo_quantidade, mo_cx_id) VALUES (21, 'M', 3, 61), (21, 'M', 2, 61), (23, 'M', 4, 61), (24, 'M', 2, 61)")
        Dim planilhas As New List(Of String)
        Produtos(
            Sub(f)
                For Each item In {f.GerarExcelToolStripMenuItem, f.RelatórioEstoquePositivoToolStripMenuItem, f.RelatórioEstoqueComSaldoNegativoToolStripMenuItem, f.RelatórioEstoqueComSaldoToolStripMenuItem}
                    item.PerformClick()
                    planilhas.Add(String.Join(";", IO.File.ReadAllLines("relatorio_de_estoque_fisico.xls").Skip(2).Select(Function(l) String.Join("|", l.Split(vbTab(0)).Take(5)))))
                Next
            End Sub)
        Assert.Equal({"21|Agua|10|6|4;24|Gelo|2|2|0;22|Suco|5|0|5;23|Vinho|0|4|-4;|TOTAIS|17|12|5", "21|Agua|10|6|4;22|Suco|5|0|5;|TOTAIS|15|6|9",
                      "23|Vinho|0|4|-4;|TOTAIS|0|4|-4", "24|Gelo|2|2|0;|TOTAIS|2|2|0"}, planilhas)
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>A product named blank or "0" is refused; a product with movement is not deleted.</summary>
    <Fact>
    Sub ProdutosRecusaNomeZeroEExclusaoComMovimento()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (21, 'Agua', 'M'); INSERT INTO movimento (mo_codmat, mo_ma_status, mo_quantidade) VALUES (21, 'M', 1)")
        Dim vistos As New List(Of String)
        Produtos(
            Sub(f)
                For Each nome In {" ", "0"}
                    f.BtnNovo.PerformClick()
                    f.fr_nomemat.Text = nome
                    vistos.AddRange(Dialogos(Sub() f.Btn_Confirmar.PerformClick()))
                Next
                Grade(f.DgvProductos, "OnCellClick", 0, 0)
                vistos.AddRange(Dialogos(Sub() f.Btn_Deletar.PerformClick(), DialogResult.Yes))
            End Sub)
        Assert.Equal(2, vistos.Where(Function(v) v.Contains("Nome não pode ser zero ou branco")).Count)
        Assert.Contains(vistos, Function(v) v.Contains("Produtos com movimento, não pode ser deletado"))
        Assert.Equal("21|Agua", Linhas("SELECT ma_codmat, ma_nome FROM material WHERE ma_codmat > 4"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>Raises a control's event as the user's action does (OnLeave, OnCellMouseUp ...).</summary>
    Private Shared Sub Evento(c As Object, evento As String, args As EventArgs)
        c.GetType().GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(c, {args})
    End Sub

    Private Shared Sub Estoque(acao As Action(Of Controle.Frm_Controle_Estoque))
        NaTela(Sub() Forms.FrmMenuPrincipal.ControleEstoqueToolStripMenuItem.PerformClick(), acao)
    End Sub

    ''' <summary>Types a document number and leaves the box for the items grid, as the user starts or opens a document.</summary>
    Private Shared Sub Documento(f As Controle.Frm_Controle_Estoque, numero As String)
        f.CBO_ce_documento.Focus()
        f.CBO_ce_documento.Text = numero
        f.DGV_items.Focus()
    End Sub

    ''' <summary>
    ''' Types a line into the items grid as the user does: the product picked in the empty last row's combo, then
    ''' quantity, unit value and tax each typed into its cell and left, the last with Enter (onto the empty row).
    ''' </summary>
    Private Shared Sub Lancar(g As DataGridView, produto As String, ParamArray valores() As String)
        g.CurrentCell = g(0, g.NewRowIndex)
        Dim linha = g.CurrentCell.RowIndex
        g.BeginEdit(True)
        Dim combo = CType(g.EditingControl, ComboBox)
        combo.SelectedIndex = combo.Items.IndexOf(produto)
        For c = 0 To valores.Length - 1
            g.CurrentCell = g(c + 2, linha)
            Application.DoEvents()
            g.BeginEdit(True)
            g.EditingControl.Text = valores(c)
        Next
        Evento(g, "ProcessDataGridViewKey", New KeyEventArgs(Keys.Enter))
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Menu ESTOQUE: an entry document with two lines (the product's cost becomes unit price plus tax), an exit
    ''' document; one line deleted; a line left unsaved, the list refreshed and the next document typed anew; the
    ''' documents of a date range; a document deleted with its lines.
    ''' </summary>
    <Fact>
    Sub EstoqueDocumentosEntradaSaidaItensEConsulta()
        Entrar()
        Ambiente.Sql(Banco, "DELETE FROM controle_estoque; DELETE FROM controle_estoque_itens; INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (21, 'Agua', 'M'), (22, 'Suco', 'M')")
        Estoque(
            Sub(f)
                f.BtnNovo.PerformClick()
                Documento(f, "NF10")
                f.RDb_entrada.Checked = True
                f.DTP_Data.Value = New Date(2032, 3, 1)
                f.Txt_Valor_total.Text = "31,00"
                Lancar(f.DGV_items, "Agua-21", "10", "2,00", "1,00")
                Lancar(f.DGV_items, "Suco-22", "4", "2,50", "0")
                f.Btn_Confirmar.PerformClick()
                Assert.Equal("3,00;2,50", Linhas("SELECT ma_compra FROM material WHERE ma_codmat > 20"))
                Documento(f, "NF11")
                f.RDB_saida.Checked = True
                f.DTP_Data.Value = New Date(2032, 4, 1)
                Lancar(f.DGV_items, "Agua-21", "3")
                Dialogos(Sub() f.Btn_Confirmar.PerformClick(), DialogResult.Yes)
                Assert.Equal("NF10|1|01/03/2032 00:00:00|31,00;NF11|2|01/04/2032 00:00:00|0,00", Linhas("SELECT ce_documento, ce_e_s, ce_data, ce_valor_total FROM controle_estoque ORDER BY 1"))
                Assert.Equal("NF10|1|21|10|2,00|1,00|1;NF10|2|22|4|2,50|0,00|1;NF11|1|21|3|0,00|0,00|2",
                             Linhas("SELECT dce_documento, dce_item, dce_codmat, dce_quantidade, dce_valor_unit, dce_imposto, dce_e_s FROM controle_estoque_itens ORDER BY 1, 2"))
                Documento(f, "NF10")
                Evento(f.DGV_items, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(0, 1, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
                f.DeletarToolStripMenuItem.PerformClick()
                Assert.Equal("NF10|1|21", Linhas("SELECT dce_documento, dce_item, dce_codmat FROM controle_estoque_itens WHERE dce_documento = 'NF10'"))
                Documento(f, "NF12")
                Lancar(f.DGV_items, "Suco-22", "5")
                f.Btn_atualizar.PerformClick()
                Assert.Equal("2", f.lbl_Count_registros.Text)
                f.BtnNovo.PerformClick()
                Documento(f, "NF13")
                f.RDb_entrada.Checked = True
                Lancar(f.DGV_items, "Suco-22", "2")
                Dialogos(Sub() f.Btn_Confirmar.PerformClick(), DialogResult.Yes)
                Assert.Equal("NF13|1|22|2", Linhas("SELECT dce_documento, dce_item, dce_codmat, dce_quantidade FROM controle_estoque_itens WHERE dce_documento > 'NF11'"))
                f.dtDE.Value = New Date(2032, 3, 25)
                f.dtAte.Value = New Date(2032, 4, 2)
                f.btnConsultar.PerformClick()
                Assert.Equal({"NF11"}, f.DGV_items.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Documento").Value)))
                Documento(f, "NF11")
                Dialogos(Sub() f.Btn_deletar.PerformClick(), DialogResult.Yes)
            End Sub)
        Assert.Equal("NF10,NF13|NF10,NF13", Linhas("SELECT (SELECT GROUP_CONCAT(ce_documento ORDER BY 1) FROM controle_estoque), (SELECT GROUP_CONCAT(dce_documento ORDER BY 1) FROM controle_estoque_itens)"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>A line the database refuses undoes the document's lines and leaves the screen working.</summary>
    <Fact>
    Sub EstoqueLinhaRecusadaDesfazOsItens()
        Entrar()
        Ambiente.Sql(Banco, "DELETE FROM controle_estoque; DELETE FROM controle_estoque_itens; INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (21, 'Agua', 'M'); DROP TRIGGER IF EXISTS recusa; " &
                     "CREATE TRIGGER recusa BEFORE INSERT ON controle_estoque_itens FOR EACH ROW BEGIN IF NEW.dce_quantidade = 99 THEN SIGNAL SQLSTATE '45000'; END IF; END")
        Try
            Estoque(
                Sub(f)
                    f.BtnNovo.PerformClick()
                    Documento(f, "NF12")
                    f.RDb_entrada.Checked = True
                    f.Txt_Valor_total.Text = "9,00"
                    f.DGV_items.Rows.Add("Agua-21", Nothing, 1, 9D, 0D)
                    f.DGV_items.Rows.Add("Agua-21", Nothing, 99, 0D, 0D)
                    f.Btn_Confirmar.PerformClick()
                End Sub)
        Finally
            Ambiente.Sql(Banco, "DROP TRIGGER recusa")
        End Try
        Assert.Equal("NF12|", Linhas("SELECT (SELECT GROUP_CONCAT(ce_documento) FROM controle_estoque), (SELECT GROUP_CONCAT(dce_documento) FROM controle_estoque_itens)"))
    End Sub

    ''' <summary>A document header the database refuses ends the save: none of its lines are written without it.</summary>
    <Fact>
    Sub EstoqueCabecalhoRecusadoNaoGravaItens()
        Entrar()
        Ambiente.Sql(Banco, "DELETE FROM controle_estoque; DELETE FROM controle_estoque_itens; INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (21, 'Agua', 'M'); DROP TRIGGER IF EXISTS recusa; " &
                     "CREATE TRIGGER recusa BEFORE INSERT ON controle_estoque FOR EACH ROW SIGNAL SQLSTATE '45000'")
        Try
            Estoque(
                Sub(f)
                    f.BtnNovo.PerformClick()
                    Documento(f, "NF15")
                    f.RDb_entrada.Checked = True
                    f.Txt_Valor_total.Text = "9,00"
                    Lancar(f.DGV_items, "Agua-21", "1", "9,00", "0")
                    Dialogos(Sub() f.Btn_Confirmar.PerformClick())
                End Sub)
        Finally
            Ambiente.Sql(Banco, "DROP TRIGGER recusa")
        End Try
        Assert.Equal("|", Linhas("SELECT (SELECT GROUP_CONCAT(ce_documento) FROM controle_estoque), (SELECT GROUP_CONCAT(dce_documento) FROM controle_estoque_itens)"))
    End Sub

    ''' <summary>A total typed with a doubled comma ("1,,50") on a document with lines is taken as zero when the box is left.</summary>
    <Fact>
    Sub EstoqueTotalComVirgulaDobradaViraZero()
        Entrar()
        Ambiente.Sql(Banco, "DELETE FROM controle_estoque; DELETE FROM controle_estoque_itens; INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (21, 'Agua', 'M')")
        Estoque(
            Sub(f)
                f.BtnNovo.PerformClick()
                Documento(f, "NF16")
                Lancar(f.DGV_items, "Agua-21", "1", "9,00", "0")
                f.Txt_Valor_total.Text = "1,,50"
                Evento(f.Txt_Valor_total, "OnLeave", EventArgs.Empty)
                Assert.Equal("0,00", f.Txt_Valor_total.Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' The document list compares each total with the sum of all its lines, as amounts: 25,00 against 21,00 + 10,00
    ''' is red, 100,00 against 31,00 is green, 31,00 against 31,00 is not red.
    ''' </summary>
    <Fact>
    Sub EstoqueListaComparaComASomaDasLinhas()
        Entrar()
        Ambiente.Sql(Banco, "DELETE FROM controle_estoque; DELETE FROM controle_estoque_itens; INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (21, 'Agua', 'M'), (22, 'Suco', 'M'); " &
                     "INSERT INTO controle_estoque (ce_documento, ce_e_s, ce_data, ce_valor_total) VALUES ('NF17', 1, '2032-03-01', 25), ('NF18', 1, '2032-03-02', 100), ('NF19', 1, '2032-03-01', 31); " &
                     "INSERT INTO controle_estoque_itens (dce_documento, dce_item, dce_codmat, dce_quantidade, dce_valor_unit, dce_imposto) VALUES ('NF17', 1, 21, 10, 2, 1), ('NF17', 2, 22, 4, 2.5, 0), ('NF18', 1, 21, 1, 31, 0), ('NF19', 1, 21, 1, 31, 0)")
        Estoque(
            Sub(f)
                Dim cor = Function(doc As String) f.DGV_items.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Documento").Value) = doc).DefaultCellStyle.BackColor
                Assert.Equal(Color.Red, cor("NF17"))
                Assert.Equal(Color.Green, cor("NF18"))
                Assert.NotEqual(Color.Red, cor("NF19"))
            End Sub)
    End Sub

    '''<summary>A product whose name holds a hyphen ("Agua-Gas-23" in the list) is saved under its code, and the lines after it too.</summary>
    <Fact>
    Sub EstoqueProdutoComHifenNoNome()
        Entrar()
        Ambiente.Sql(Banco, "DELETE FROM controle_estoque; DELETE FROM controle_estoque_itens; INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (21, 'Agua', 'M'), (22, 'Suco', 'M'), (23, 'Agua-Gas', 'M')")
        Estoque(
            Sub(f)
                f.BtnNovo.PerformClick()
                Documento(f, "NF14")
                f.RDb_entrada.Checked = True
                f.Txt_Valor_total.Text = "9,00"
                Lancar(f.DGV_items, "Agua-21", "1", "2,00", "0")
                Lancar(f.DGV_items, "Agua-Gas-23", "1", "3,00", "0")
                Lancar(f.DGV_items, "Suco-22", "1", "4,00", "0")
                f.Btn_Confirmar.PerformClick()
            End Sub)
        Assert.Equal("1|21;2|23;3|22", Linhas("SELECT dce_item, dce_codmat FROM controle_estoque_itens WHERE dce_documento = 'NF14' ORDER BY 1"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>Runs <paramref name="acao"/> and returns the text of the PDFs the print queue "PDF" made meanwhile.</summary>
    Private Shared Function Impressos(acao As Action) As String
        Const Pasta As String = "/tmp/poker-pdf"
        Dim antes = IO.Directory.GetFiles(Pasta)
        acao()
        Dim novos As String() = {}
        For i = 1 To 50
            Threading.Thread.Sleep(100)
            novos = IO.Directory.GetFiles(Pasta).Except(antes).ToArray()
            If novos.Length > 0 AndAlso novos.All(Function(p) New IO.FileInfo(p).Length > 0) Then Exit For
        Next
        Threading.Thread.Sleep(300)
        Return String.Join(vbLf, novos.Select(Function(p) Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{p}"" -") With {.RedirectStandardOutput = True, .UseShellExecute = False}).StandardOutput.ReadToEnd()))
    End Function

    Private Shared Sub Bar(acao As Action(Of Controle.FrmVendasBar))
        NaTela(Sub() Forms.FrmMenuPrincipal.VendasBarToolStripMenuItem1.PerformClick(), acao)
    End Sub

    ''' <summary>Types a card number and leaves the box, as the cashier opens a card's tab.</summary>
    Private Shared Sub Cartao(f As Controle.FrmVendasBar, numero As String)
        f.fr_cartao_cliente.Text = numero
        Evento(f.fr_cartao_cliente, "OnLeave", EventArgs.Empty)
    End Sub

    Private Shared Sub Produto(f As Controle.FrmVendasBar, nome As String, quantidade As Integer)
        f.fr_nome_mat_cartao.SelectedIndex = f.fr_nome_mat_cartao.FindStringExact(nome)
        f.fr_quantidade_cartao.Text = quantidade
    End Sub

    ''' <summary>
    ''' Menu MOVIMENTOS › BAR › VENDAS BAR: two items added to a card (the order ticket prints on the printer of
    ''' the product's group), one's quantity changed, the other deleted from the list's menu.
    ''' </summary>
    <Fact>
    Sub BarAdicionaImprimeAlteraEExcluiItens()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO impressora (imp_codigo, imp_nome, imp_endere_red) VALUES (3, 'Bar', 'PDF'); INSERT INTO grupo_produtos (gr_codigo, gr_nome, gr_imp_codigo) VALUES (5, 'Bebidas', 3); " &
                     "INSERT INTO material (ma_codmat, ma_nome, ma_status, ma_venda, ma_compra, ma_grupo) VALUES (21, 'Chopp', 'M', 8, 3, 5), (22, 'Pastel', 'M', 6, 2, 0)")
        Forms.FrmMenuPrincipal.e_imprimir = 1
        Dim ticket As String = Nothing
        Bar(
            Sub(f)
                Cartao(f, "7")
                Produto(f, "Chopp - 21", 2)
                ticket = Impressos(Sub() f.BtnConfirmar.PerformClick())
                Produto(f, "Pastel - 22", 1)
                f.BtnConfirmar.PerformClick()
                Assert.Equal("21|2,00|8,00|3,00|A;22|1,00|6,00|2,00|A", Linhas("SELECT mo_codmat, mo_quantidade, mo_valor, mo_compra, mo_status FROM movimento WHERE mo_cartao = 7 AND mo_ma_status = 'M' ORDER BY mo_id"))
                Grade(f.DataGridView5, "OnCellClick", 0, 0)
                f.fr_quantidade_cartao.Text = "3"
                f.BtnConfirmar.PerformClick()
                Grade(f.DataGridView5, "OnCellClick", 0, 1)
                Dialogos(Sub() f.DeletarToolStripMenuItem.PerformClick(), DialogResult.Yes)
            End Sub)
        Assert.Equal("21|3,00", Linhas("SELECT mo_codmat, mo_quantidade FROM movimento WHERE mo_cartao = 7"))
        Assert.Matches("CONSUMO BAR[\s\S]*Cliente: 7 -Ana[\s\S]*2 +Chopp +R\$ 8", ticket)
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>
    ''' A tab picked from the open tabs prints with its balance, then closes with the company's service fee and a
    ''' discount: the closing row holds the amount paid, the fee and the discount, and the tab is settled ('F').
    ''' </summary>
    <Fact>
    Sub BarFechaContaComTaxaEDescontoEImprime()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO material (ma_codmat, ma_nome, ma_status, ma_venda) VALUES (21, 'Chopp', 'M', 8), (22, 'Pastel', 'M', 6); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_status) VALUES (7, '111', 61, 21, 'M', 2, 8, 'A'), (7, '111', 61, 22, 'M', 1, 6, 'A')")
        Dim conta As String = Nothing
        Bar(
            Sub(f)
                Grade(f.Dgvmovimento, "OnCellClick", 0, 0)
                conta = Impressos(Sub() f.fr_imprimir.PerformClick())
                f.CbxPagoFech.SelectedIndex = f.CbxPagoFech.FindStringExact("Dinheiro")
                f.chk_Pagataxa.Checked = True
                Assert.Equal("24,20", f.fr_tot_ger_4.Text)
                f.Txt_desc.Text = "4,20"
                f.fr_dinheiro_4.Text = "20,00"
                Assert.Equal("0,00", f.fr_troco_4.Text)
                f.br_fechar_4.PerformClick()
            End Sub)
        Assert.Equal("0|0,00|20,00|4,20|2,20|1|Dinheiro|F;21|2,00|0,00|0,00|0,00|0||F;22|1,00|0,00|0,00|0,00|0||F",
                     Linhas("SELECT mo_codmat, mo_quantidade, mo_pago, mo_desc, mo_valortaxa, mo_tipo_pag, mo_tipo_pagamento, mo_status FROM movimento WHERE mo_cartao = 7 ORDER BY mo_codmat"))
        Assert.Matches("CONSUMO BAR[\s\S]*2 +Chopp +R\$ 16[\s\S]*1 +Pastel +R\$ 6[\s\S]*SALDO TOTAL +: +R\$ 22,00", conta)
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>A card typed in: a change touches only the clicked item (not the card's other rows of that product); the fee is on its total.</summary>
    <Fact>
    Sub BarAlteraSoOItemClicadoETaxaDoCartaoDigitado()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO material (ma_codmat, ma_nome, ma_status, ma_venda) VALUES (21, 'Chopp', 'M', 8); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor) VALUES (7, '111', 61, 21, 'M', 1, 8), (7, '111', 61, 21, 'M', 1, 8)")
        Bar(
            Sub(f)
                Cartao(f, "7")
                Grade(f.DataGridView5, "OnCellClick", 0, 0)
                f.fr_quantidade_cartao.Text = "3"
                f.BtnConfirmar.PerformClick()
                f.CbxPagoFech.SelectedIndex = f.CbxPagoFech.FindStringExact("Dinheiro")
                f.chk_Pagataxa.Checked = True
                Assert.Equal("35,20", f.fr_tot_ger_4.Text)
            End Sub)
        Assert.Equal("3,00;1,00", Linhas("SELECT mo_quantidade FROM movimento WHERE mo_cartao = 7 ORDER BY mo_id"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>
    ''' Products picked on a card: a name that itself holds a hyphen ("Coca-Cola - 23" in the list) is sold under its own
    ''' code and price; a name typed without its code is refused and, after an item was clicked for a change, the next
    ''' product picked is still added as a new item.
    ''' </summary>
    <Fact>
    Sub BarProdutoComHifenNoNomeEProdutoSemCodigo()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO material (ma_codmat, ma_nome, ma_status, ma_venda) VALUES (21, 'Chopp', 'M', 8), (22, 'Pastel', 'M', 6), (23, 'Coca-Cola', 'M', 5); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor) VALUES (7, '111', 61, 21, 'M', 1, 8)")
        Dim vistos As New List(Of String)
        Bar(
            Sub(f)
                Cartao(f, "7")
                Produto(f, "Coca-Cola - 23", 2)
                vistos.AddRange(Dialogos(Sub() f.BtnConfirmar.PerformClick()))
                Grade(f.DataGridView5, "OnCellClick", 0, 0)
                f.fr_nome_mat_cartao.Text = "Pastel"
                vistos.AddRange(Dialogos(Sub() f.BtnConfirmar.PerformClick()))
                Assert.Equal("", f.fr_nome_mat_cartao.Text)
                Produto(f, "Pastel - 22", 1)
                vistos.AddRange(Dialogos(Sub() f.BtnConfirmar.PerformClick()))
            End Sub)
        Assert.Empty(vistos)
        Assert.Equal("21|1,00|8,00;23|2,00|5,00;22|1,00|6,00", Linhas("SELECT mo_codmat, mo_quantidade, mo_valor FROM movimento WHERE mo_cartao = 7 ORDER BY mo_id"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>A discount, cash or price typed with a doubled comma ("1,,50") is taken as zero when the box is left.</summary>
    <Fact>
    Sub BarValorComVirgulaDobradaViraZero()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO material (ma_codmat, ma_nome, ma_status, ma_venda) VALUES (21, 'Chopp', 'M', 8); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor) VALUES (7, '111', 61, 21, 'M', 1, 8)")
        Bar(
            Sub(f)
                Cartao(f, "7")
                For Each caixa As Control In {f.Txt_desc, f.fr_dinheiro_4, f.fr_venda_cartao}
                    caixa.Text = "1,,50"
                    Evento(caixa, "OnLeave", EventArgs.Empty)
                    Assert.Equal("0,00", caixa.Text)
                Next
            End Sub)
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>A tab whose receipt runs onto a second page still takes off the discount given on the first page, each time it is printed.</summary>
    <Fact>
    Sub BarContaDeDuasPaginasDescontaODescontoDaPrimeira()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO material (ma_codmat, ma_nome, ma_status, ma_venda) VALUES (21, 'Agua', 'M', 1); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_pago, mo_desc, mo_status) VALUES (7, '111', 61, 0, 'M', 0, 1, 10, 5, 'A'); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_status) SELECT 7, '111', 61, 21, 'M', 1, 1, 'A' FROM seq_1_to_80")
        Dim contas As New List(Of String)
        Bar(
            Sub(f)
                Cartao(f, "7")
                contas.Add(Impressos(Sub() f.fr_imprimir.PerformClick()))
                contas.Add(Impressos(Sub() f.fr_imprimir.PerformClick()))
            End Sub)
        For Each conta In contas
            Assert.Contains(vbFormFeed, conta.TrimEnd(vbFormFeed(0)))
            Assert.Matches("SALDO TOTAL +: +R\$ 65,00", conta)
        Next
    End Sub
End Class

Partial Public Class VendasTests
    Private Shared Sub Fichas(acao As Action(Of Controle.FrmFicha))
        NaTela(Sub() Forms.FrmMenuPrincipal.FichasToolStripMenuItem1.PerformClick(), acao)
    End Sub

    ''' <summary>Types a card number and leaves the box, as the cashier opens a player's sheet.</summary>
    Private Shared Sub Cartao(f As Controle.FrmFicha, numero As String)
        f.fr_cartao_cliente_6.Text = numero
        Evento(f.fr_cartao_cliente_6, "OnLeave", EventArgs.Empty)
    End Sub

    ''' <summary>Ana's 200 chips of register 60 (28/02/2032), still open.</summary>
    Private Const DividaAnterior As String = "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (60, '2032-02-28', 'F'); INSERT INTO cartao (ca_numero, ca_cpf, ca_cx_id) VALUES (9, '111', 60); " &
        "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_status) VALUES (9, '111', 60, 4, 'F', 200, 1, 'A'); "

    ''' <summary>
    ''' Menu MOVIMENTOS › FICHAS: a card typed in shows the player's chip debt of an earlier register and the credit
    ''' left (limit 500 less that debt); Confirmar sells 100 chips paid in cash ('F') and prints the CONSUMO FICHAS receipt.
    ''' </summary>
    <Fact>
    Sub FichasCartaoDividaCreditoEVendaImpressa()
        Entrar()
        Ambiente.Sql(Banco, DividaAnterior)
        Forms.FrmMenuPrincipal.e_imprimir = 1
        Dim recibo As String = Nothing
        Fichas(
            Sub(f)
                Cartao(f, "7")
                Assert.Equal({"Ana Cta.de : 200,00 Dt: 28/02/2032", "Ana Total geral: 200,00"}, f.fr_cliente_cartao_6.Items.Cast(Of String))
                Assert.Equal("300,00", f.TxtLimiteCred.Text)
                f.fr_quantidade_cartao_6.Text = "100"
                Evento(f.fr_quantidade_cartao_6, "OnLeave", EventArgs.Empty)
                f.CbxPagoForma.SelectedIndex = f.CbxPagoForma.FindStringExact("Dinheiro")
                recibo = Impressos(Sub() f.Bt_confirma_6.PerformClick())
            End Sub)
        Assert.Equal("4|100,00|1,00|100,00|F|1|Dinheiro", Linhas("SELECT mo_codmat, mo_quantidade, mo_valor, mo_pago, mo_status, mo_tipo_pag, mo_tipo_pagamento FROM movimento WHERE mo_cx_id = 61"))
        Assert.Matches("CONSUMO FICHAS[\s\S]*Cliente: 7[\s\S]*Ana[\s\S]*CASH GAME +100 ?din", recibo)
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>A chip material whose name holds a hyphen ("SIT-GO - 5" in the list) is sold under its own code.</summary>
    <Fact>
    Sub FichasVendaDeMaterialComHifenNoNome()
        Entrar()
        Forms.FrmMenuPrincipal.e_imprimir = 0
        Ambiente.Sql(Banco, "INSERT INTO material (ma_codmat, ma_nome, ma_status, ma_venda) VALUES (5, 'SIT-GO', 'F', 1)")
        Fichas(
            Sub(f)
                Cartao(f, "7")
                f.fr_nome_mat_cartao_6.SelectedIndex = f.fr_nome_mat_cartao_6.FindStringExact("SIT-GO - 5")
                Evento(f.fr_nome_mat_cartao_6, "OnLeave", EventArgs.Empty)
                f.fr_quantidade_cartao_6.Text = "50"
                Evento(f.fr_quantidade_cartao_6, "OnLeave", EventArgs.Empty)
                f.CbxPagoForma.SelectedIndex = f.CbxPagoForma.FindStringExact("Dinheiro")
                f.Bt_confirma_6.PerformClick()
            End Sub)
        Assert.Equal("5|50,00|50,00|F", Linhas("SELECT mo_codmat, mo_quantidade, mo_pago, mo_status FROM movimento WHERE mo_cx_id = 61"))
    End Sub

    '''<summary>A material typed by its name only ("CASH GAME", no " - code") sells nothing and leaves the sheet working.</summary>
    <Fact>
    Sub FichasMaterialDigitadoSemCodigo()
        Entrar()
        Forms.FrmMenuPrincipal.e_imprimir = 0
        Fichas(
            Sub(f)
                Cartao(f, "7")
                f.fr_nome_mat_cartao_6.Text = "CASH GAME"
                Evento(f.fr_nome_mat_cartao_6, "OnLeave", EventArgs.Empty)
                f.fr_quantidade_cartao_6.Text = "50"
                Evento(f.fr_quantidade_cartao_6, "OnLeave", EventArgs.Empty)
                f.CbxPagoForma.SelectedIndex = f.CbxPagoForma.FindStringExact("Dinheiro")
                f.Bt_confirma_6.PerformClick()
            End Sub)
        Assert.Equal("", Linhas("SELECT mo_codmat FROM movimento WHERE mo_cx_id = 61"))
    End Sub
End Class

Partial Public Class VendasTests
    Private Const VendaDe300 As String = "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_status, mo_data) VALUES (7, '111', 61, 4, 'F', 300, 1, 'A', '2032-03-01 21:00:00'); "

    ''' <summary>The sheet's list menu Deletar removes a sale for the master user only, and logs it (LogExclusaoTransac).</summary>
    <Fact>
    Sub FichasExcluirVendaSoMasterComLog()
        Entrar()
        Ambiente.Sql(Banco, VendaDe300 & "DELETE FROM log_exclusao")
        Dim vistos As New List(Of String)
        Fichas(
            Sub(f)
                Cartao(f, "7")
                For Each master In {0, 1}
                    Controle.us_master = master
                    Evento(f.DataGridView9, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
                    vistos.AddRange(Dialogos(Sub() f.DeletarToolStripMenuItem.PerformClick(), DialogResult.Yes))
                    Assert.Equal(1 - master, CInt(Ambiente.Sql(Banco, "SELECT COUNT(*) FROM movimento WHERE mo_cx_id = 61").Rows(0)(0)))
                Next
            End Sub)
        Assert.Contains(vistos, Function(v) v.Contains("Você não é autorizado"))
        Assert.Equal("F|111|caixa1|CASH GAME|300,00", Linhas("SELECT lg_modudo, lg_cliente, lg_usuario, lg_tipotransac, lg_quantidade FROM log_exclusao"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>
    ''' FECHAR CONTA: 300 chips owed; the money typed pays them off (nothing left to pay; a lone comma typed first counts
    ''' as nothing); paid by vale, the closing row holds the vale, the card's rows become 'V' and the VALE slip prints.
    ''' </summary>
    <Fact>
    Sub FichasFecharContaComVale()
        Entrar()
        Ambiente.Sql(Banco, VendaDe300)
        Dim vale As String = Nothing
        Fichas(
            Sub(f)
                Cartao(f, "7")
                Assert.Equal("-300|Pagar", f.fr_troco_6.Text & "|" & f.lbl_troco.Text)
                f.CbxPagoFech.SelectedIndex = f.CbxPagoFech.FindStringExact("Vale")
                f.fr_valor_6.Text = ","
                Assert.Equal("-300|Pagar", f.fr_troco_6.Text & "|" & f.lbl_troco.Text)
                f.fr_valor_6.Text = "300"
                Assert.Equal("0|Receber", f.fr_troco_6.Text & "|" & f.lbl_troco.Text)
                vale = Impressos(Sub() f.Bt_fecha_6.PerformClick())
            End Sub)
        Assert.Equal("0|0,00|300,00|300,00|3|Vale|V;4|300,00|0,00|0,00|0||V", Linhas("SELECT mo_codmat, mo_quantidade, mo_pago, mo_vale, mo_tipo_pag, mo_tipo_pagamento, mo_status FROM movimento WHERE mo_cx_id = 61 ORDER BY mo_codmat"))
        Assert.Matches("VALE[\s\S]*Vale de +- 300[\s\S]*Cliente: 7-Ana", vale)
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>
    ''' An earlier register's debt picked from the player's list is paid in this register: the payment row goes to that
    ''' register and card (received here, mo_cx_id_fichas), and the old sale is settled.
    ''' </summary>
    <Fact>
    Sub FichasPagarDividaDeCaixaAnterior()
        Entrar()
        Ambiente.Sql(Banco, DividaAnterior)
        Fichas(
            Sub(f)
                Cartao(f, "7")
                f.fr_cliente_cartao_6.SelectedIndex = 0
                Dialogos(Sub() Evento(f.fr_cliente_cartao_6, "OnSelectionChangeCommitted", EventArgs.Empty), DialogResult.Yes)
                f.CbxPagoFech.SelectedIndex = f.CbxPagoFech.FindStringExact("Dinheiro")
                f.fr_valor_6.Text = "200"
                Assert.Equal("0", f.fr_troco_6.Text)
                f.Bt_fecha_6.PerformClick()
            End Sub)
        Assert.Equal("9|60|61|0|200,00|1|F;9|60|0|4|0,00|0|F", Linhas("SELECT mo_cartao, mo_cx_id, mo_cx_id_fichas, mo_codmat, mo_pago, mo_tipo_pag, mo_status FROM movimento ORDER BY mo_codmat"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>Imprimir prints the card's statement: the sale, the closing that paid part of it, and what is left.</summary>
    <Fact>
    Sub FichasImprimirExtratoDoCartao()
        Entrar()
        Ambiente.Sql(Banco, VendaDe300 & "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_quantidade, mo_valor, mo_pago, mo_tipo_pag, mo_status, mo_data) VALUES (7, '111', 61, 0, 'F', 0, 1, 100, 1, 'A', '2032-03-01 23:00:00')")
        Dim extrato As String = Nothing
        Fichas(
            Sub(f)
                Cartao(f, "7")
                extrato = Impressos(Sub() f.BtnImprimir.PerformClick())
            End Sub)
        Assert.Matches("CONSUMO FICHAS[\s\S]*Cliente: 7[\s\S]*21:00:00 +CASH GAME +300[\s\S]*23:00:00 FECHAMENTO +100[\s\S]*SALDO +200[\s\S]*TOTAL DA COMPRA +300[\s\S]*TOTAL PAGO +100[\s\S]*DIVIDA +200", extrato)
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>The Caixa/JP/Bar/Bônus boxes write the register's relatorio_caixa rows and come off the rake shown.</summary>
    <Fact>
    Sub FichasRetiradasDoRakeEmRelatorioCaixa()
        Entrar()
        Ambiente.Sql(Banco, VendaDe300)
        Fichas(
            Sub(f)
                Assert.Equal("300", f.fr_rake_6.Text)
                f.TxtCaixa.Text = "100"
                f.TxtJackPote.Text = "50"
                f.TxtBar.Text = "30"
                f.TxtBonus.Text = "20"
                Evento(f.TxtBonus, "OnLeave", EventArgs.Empty)
                Assert.Equal("100", f.fr_rake_6.Text)
            End Sub)
        Assert.Equal("CX|-100,00|caixa1|1;JP|50,00|caixa1|1;BAR|-30,00|caixa1|1;BÔNUS|-20,00|caixa1|1", Linhas("SELECT rc_descricao, rc_valor, rc_usuario, rc_manual FROM relatorio_caixa WHERE rc_cx_id = 61 AND rc_ma_status = 'F' ORDER BY rc_id"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>A note typed in the Observação cell of a movement is saved to it.</summary>
    <Fact>
    Sub FichasObservacaoDoMovimento()
        Entrar()
        Ambiente.Sql(Banco, VendaDe300)
        Fichas(
            Sub(f)
                Cartao(f, "7")
                Dim g = f.DataGridView9
                Dim coluna = g.Columns("Observação").Index
                Evento(g, "OnCellBeginEdit", New DataGridViewCellCancelEventArgs(coluna, 0))
                g(coluna, 0).Value = "paga amanhã"
                Evento(g, "OnCellEndEdit", New DataGridViewCellEventArgs(coluna, 0))
            End Sub)
        Assert.Equal("paga amanhã", Linhas("SELECT mo_observacao FROM movimento WHERE mo_cx_id = 61"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>Relação Jogadores lists the register's cash-game players to Excel; the résumé button writes the day's résumé (Ana owes 300).</summary>
    <Fact>
    Sub FichasRelacaoDeJogadoresEResumoDoDiaEmExcel()
        Entrar()
        Ambiente.Sql(Banco, VendaDe300)
        For Each arquivo In {"relacao_Jogadores_cashgame.xls", "caixa.xls"}
            IO.File.Delete(arquivo)
        Next
        Fichas(
            Sub(f)
                NaTela(Of Controle.Frm_Excel)(Sub() f.Btn_RJ.PerformClick(), Sub(x) x.Btn_gerar_excel.PerformClick())
                f.Button1.PerformClick()
            End Sub)
        Assert.Equal("7|111|Aninha-Ana|03/01/2032 21:00:00", IO.File.ReadAllLines("relacao_Jogadores_cashgame.xls")(4).Replace(vbTab, "|"))
        Assert.Contains(IO.File.ReadAllLines("caixa.xls"), Function(l) l.StartsWith("PENDENCIAS JOGADORES" & vbTab & "-300" & vbTab))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>
    ''' A card found by the player's name; with the credit check on, an unpaid sale beyond the credit left (300) asks
    ''' first, and No sells nothing.
    ''' </summary>
    <Fact>
    Sub FichasCartaoPeloNomeEAvisoDeLimiteDeCredito()
        Entrar()
        Ambiente.Sql(Banco, DividaAnterior)
        Forms.FrmAccessoSist.e_limite_cred = 1
        Dim vistos As New List(Of String)
        Try
            Fichas(
                Sub(f)
                    f.Btn_limpa_cartao.PerformClick()
                    f.fr_cliente_cartao_6.Text = f.fr_cliente_cartao_6.GetItemText(f.fr_cliente_cartao_6.Items(0))
                    Assert.Equal("Aninha-Ana  -  7", f.fr_cliente_cartao_6.Text)
                    Evento(f.fr_cliente_cartao_6, "OnLeave", EventArgs.Empty)
                    Assert.Equal("7|300,00", f.fr_cartao_cliente_6.Text & "|" & f.TxtLimiteCred.Text)
                    f.fr_quantidade_cartao_6.Text = "400"
                    Evento(f.fr_quantidade_cartao_6, "OnLeave", EventArgs.Empty)
                    vistos = Dialogos(Sub() f.Bt_confirma_6.PerformClick(), DialogResult.No)
                End Sub)
        Finally
            Forms.FrmAccessoSist.e_limite_cred = 0
        End Try
        Assert.Contains(vistos, Function(v) v.Contains("está insuficiente. Continuar?"))
        Assert.Equal("0", Linhas("SELECT COUNT(*) FROM movimento WHERE mo_cx_id = 61"))
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>The sheet's periodic closing (Timer1) gives back the connection it opens: twenty ticks leave no more open.</summary>
    <Fact>
    Sub FichasFechamentoPeriodicoDevolveAConexao()
        Entrar()
        Ambiente.Sql(Banco, VendaDe300)
        Dim conexoes = Function() CInt(Ambiente.Sql(Banco, "SELECT COUNT(*) FROM information_schema.PROCESSLIST WHERE DB = DATABASE()").Rows(0)(0))
        Dim antes = 0, depois = 0
        Fichas(
            Sub(f)
                antes = conexoes()
                For i = 1 To 20
                    Evento(f.Timer1, "OnTick", EventArgs.Empty)
                Next
                depois = conexoes()
            End Sub)
        Assert.InRange(depois - antes, -5, 2)
    End Sub
End Class

Partial Public Class VendasTests
    ''' <summary>Nothing in use is deleted: a printer a group prints on, a group with subgroups, a payment type with movements.</summary>
    <Fact>
    Sub CadastrosEmUsoNaoSaoExcluidos()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO impressora (imp_codigo, imp_nome, imp_endere_red) VALUES (3, 'Bar', 'PDF'); INSERT INTO grupo_produtos (gr_codigo, gr_nome, gr_imp_codigo) VALUES (5, 'Bebidas', 3); " &
                     "INSERT INTO subgrupo_produtos (sgp_codigo, spg_gp_codigo, spg_nome) VALUES (8, 5, 'Cervejas'); INSERT INTO tipospagamentos (tp_id, tp_descricao, tp_ativo) VALUES (10, 'Pix', 1); " &
                     "INSERT INTO movimento (mo_cartao, mo_cx_id, mo_tipo_pag) VALUES (7, 61, 10)")
        Dim vistos As New List(Of String)
        NaTela(Of Controle.Frm_impressoras)(Sub() Forms.FrmMenuPrincipal.ImpressorasToolStripMenuItem.PerformClick(),
            Sub(f)
                Grade(f.Dgv_Impressoras, "OnCellClick", 0, 0)
                vistos.AddRange(Dialogos(Sub() f.BtnDeletar.PerformClick(), DialogResult.Yes))
            End Sub)
        NaTela(Of Controle.Frm_Grupo)(Sub() Forms.FrmMenuPrincipal.GRUPOSESUBGRUPOSToolStripMenuItem.PerformClick(),
            Sub(f)
                Grade(f.Dgv_Grupos, "OnCellClick", 0, 0)
                vistos.AddRange(Dialogos(Sub() f.BtnDeletar_grupo.PerformClick(), DialogResult.Yes))
            End Sub)
        NaTela(Of Controle.FrmTiposPagamentos)(Sub() Forms.FrmMenuPrincipal.ToolStripMenuItem3.PerformClick(),
            Sub(f)
                Grade(f.Dgv_listado, "OnCellClick", 0, 9)
                vistos.AddRange(Dialogos(Sub() f.BtnDeletar.PerformClick(), DialogResult.Yes))
            End Sub)
        Assert.Contains(vistos, Function(v) v.Contains("possui produtos/grupos associados"))
        Assert.Contains(vistos, Function(v) v.Contains("O Grupo : Bebidas-5 tem Transações"))
        Assert.Contains(vistos, Function(v) v.Contains("O TIPO PAGAMENTO : Pix-10 tem Transações"))
        Assert.Equal("1|1|1", Linhas("SELECT (SELECT COUNT(*) FROM impressora), (SELECT COUNT(*) FROM grupo_produtos), (SELECT COUNT(*) FROM tipospagamentos WHERE tp_id = 10)"))
    End Sub
End Class
