Imports Pedidos

Public Class PedidoTestes
    ''' <summary>
    ''' One-time shared seeding; rows inserted by these tests stay for the tests that follow.
    ''' </summary>
    Public Sub New()
        Uteis.Preparar()
    End Sub

    ''' <summary>
    ''' Clicks the group, an optional subgroup, then the product, each by button text; Botao takes
    ''' the single control with exactly that text, so a missing or repeated name fails the test.
    ''' </summary>
    Private Sub Escolher(grupo As String, subgrupo As String, produto As String)
        Botao(Terminal.Lbl_grupos, grupo)
        ' An empty subgroup skips that panel, as for Lanches, whose X-Burger has subgroup 0.
        If subgrupo <> "" Then Botao(Terminal.Panel_Subgrupos, subgrupo)
        Botao(Terminal.Panel_Materials, produto)
    End Sub

    <Fact>
    Public Sub Grupo_subgrupo_e_produto_poem_linhas_no_novo_pedido()
        ' Card 10 belongs to Carla and has no earlier lines.
        NoCartao("10")
        Botao(Terminal.Lbl_grupos, "Bebidas")
        ' Bebidas, group 1, has subgroups 1 and 2, shown in that order.
        Assert.Equal({"Cervejas", "Refrigerantes"}, Terminal.Panel_Subgrupos.Controls.Cast(Of Control).Select(Function(b) b.Text))
        Escolher("Bebidas", "Cervejas", "Chopp")
        Escolher("Lanches", "", "X-Burger")
        ' Lanches has no subgroups, so picking it empties the panel that Bebidas filled.
        Assert.Empty(Terminal.Panel_Subgrupos.Controls)
        ' The cells are code, name, quantity, unit price and line total, with comma decimals.
        Assert.Equal({"1|Chopp|1|8,50|8,50", "3|X-Burger|1|22,00|22,00"}, Linhas(Terminal.Dgv_Novo_pedidos))
        ' 8,50 + 22,00 = 30,50.
        Assert.Equal("30,50", Terminal.Lbl_Total_Novo_pedido.Text)
    End Sub

    <Fact>
    Public Sub Produto_escolhido_sem_cartao_entra_depois_com_quantidade_e_preco_digitados()
        NoCartao("")
        ' With no card, the pick is refused with an error and no line is added.
        Dim avisos = Responder(Sub() Escolher("Bebidas", "Refrigerantes", "Coca-Cola"))
        Assert.Equal({"ERRO: Cliente obrigatório."}, avisos)
        Terminal.Txt_Cartão.Text = "10"
        ' Quantity and price are typed by hand: 3 × 5,50 = 16,50, in place of Coca-Cola's 6,00
        ' from material.
        Terminal.Txt_Qtd_material.Text = "3"
        Terminal.Txt_Venda_material.Text = "5,50"
        Clicar(Terminal.Btn_confirma_material)
        Assert.Equal({"2|Coca-Cola|3|5,50|16,50"}, Linhas(Terminal.Dgv_Novo_pedidos))
    End Sub

    <Fact>
    Public Sub Apagar_uma_linha_e_cancelar_o_pedido()
        NoCartao("10")
        Escolher("Bebidas", "Cervejas", "Chopp")
        Escolher("Lanches", "", "X-Burger")
        ' Row 0 is the Chopp line.
        Terminal.Dgv_Novo_pedidos.CurrentCell = Terminal.Dgv_Novo_pedidos(0, 0)
        ' Answering No to the delete question keeps both lines.
        Responder(Sub() Terminal.DeletarToolStripMenuItem.PerformClick(), DialogResult.No)
        Assert.Equal(2, Terminal.Dgv_Novo_pedidos.RowCount)
        Responder(Sub() Terminal.DeletarToolStripMenuItem.PerformClick(), DialogResult.Yes)
        Assert.Equal({"3|X-Burger|1|22,00|22,00"}, Linhas(Terminal.Dgv_Novo_pedidos))
        ' The total drops by the deleted 8,50 to 22,00.
        Assert.Equal("22,00", Terminal.Lbl_Total_Novo_pedido.Text)

        ' Single() also checks that cancelling asks exactly one question.
        Dim avisos = Responder(Sub() Clicar(Terminal.Btn_deletar_no_pedido), DialogResult.Yes)
        Assert.Contains("Cancelar pedido", avisos.Single())
        Assert.Equal(0, Terminal.Dgv_Novo_pedidos.RowCount)
        Assert.False(Terminal.Btn_Salvar_novo_pedido.Enabled)
    End Sub

    <Fact>
    Public Sub Salvar_grava_o_pedido_e_imprime_o_bilhete_da_impressora_do_grupo()
        ' An earlier order of the card by another waiter: numbers follow the card, not the waiter.
        Ambiente.Sql(Banco, "INSERT INTO movimento (mo_cartao, mo_codmat, mo_quantidade, mo_valor, mo_cpf, mo_cx_id, mo_ma_status, mo_numero_pedido, mo_numero_garcom) VALUES (8, 3, 1, 22, '222', 1, 'M', 4, 2)")
        ' Card 8 is Maria's (cpf 222), and she has no nickname.
        NoCartao("8")
        Escolher("Bebidas", "Cervejas", "Chopp")
        Escolher("Bebidas", "Refrigerantes", "Coca-Cola")
        Escolher("Lanches", "", "X-Burger")
        ' A line deleted before the save is neither saved nor printed.
        Terminal.Dgv_Novo_pedidos.CurrentCell = Terminal.Dgv_Novo_pedidos(0, 1)
        ResponderDialogos(Sub() Terminal.DeletarToolStripMenuItem.PerformClick(), DialogResult.Yes)
        ' The start time, so that mo_data can be checked against the moment of the save.
        Dim desde = Now
        Dim avisos As List(Of String) = Nothing
        ' Save is answered Yes to the print question; Bilhetes collects each new PDF holding
        ' PEDIDO(S), and only the one naming card 8 is kept.
        Dim bilhete = Bilhetes(Sub() avisos = Responder(Sub() Terminal.Btn_Salvar_novo_pedido.PerformClick(), DialogResult.Yes)).Single(Function(b) b.Contains("(8) Maria Souza"))
        Assert.Equal("Pedidos: Deseja imprimir?", avisos(0))
        ' Number 5 is one past the card's order 4 inserted above.
        Dim linhas = Ambiente.Sql(Banco, "SELECT mo_codmat, mo_quantidade, mo_valor, mo_cpf, mo_cx_id, mo_ma_status, mo_numero_garcom, mo_data FROM movimento WHERE mo_cartao = 8 AND mo_numero_pedido = 5 ORDER BY mo_id").Rows
        ' Chopp and X-Burger at quantity 1 each, with the card's cpf 222, caixa 1 and waiter 1
        ' (Zeca); the invariant culture writes 1.00 and 8.50 with dots.
        Assert.Equal({"1|1.00|8.50|222|1|M|1", "3|1.00|22.00|222|1|M|1"},
                     linhas.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Take(7).Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))))
        ' mo_data must fall between two seconds before the click and now.
        Assert.InRange(CDate(linhas(0)("mo_data")), desde.AddSeconds(-2), Now)
        Assert.Equal(0, Terminal.Dgv_Novo_pedidos.RowCount)

        Assert.Contains("Clube Teste", bilhete)
        ' Only Bebidas has a printer (Bar, code 1), so Chopp is the ticket's only line: X-Burger
        ' is in Lanches, which has no printer, and Coca-Cola was deleted.
        Assert.Contains("Impressora : Bar", bilhete)
        Assert.Contains("(8) Maria Souza", bilhete)
        ' The ticket names the customer as (card) name, not as the combo's "name - card" text.
        Assert.DoesNotContain("Souza - 8", bilhete)
        Assert.Matches("1\s+Chopp\s+R\$ 8,50", bilhete)
        Assert.DoesNotContain("X-Burger", bilhete)
        Assert.DoesNotContain("Coca-Cola", bilhete)
        Assert.Contains("Garçom : Zeca - 1", bilhete)

        ' Only products without a printer: saved without the question.
        Escolher("Lanches", "", "X-Burger")
        Assert.Empty(Responder(Sub() Clicar(Terminal.Btn_Salvar_novo_pedido)))
        ' Saved as order 6, the next one after 5.
        Assert.Equal(1, Ambiente.Sql(Banco, "SELECT * FROM movimento WHERE mo_cartao = 8 AND mo_numero_pedido = 6").Rows.Count)
    End Sub

    <Fact>
    Public Sub Pedidos_anteriores_listar_apagar_uma_linha_e_reimprimir()
        ' Card 9 (Carla) has a single order: 2 × 8,50 + 6,00 = 23,00.
        Ambiente.Sql(Banco, "INSERT INTO movimento (mo_cartao, mo_codmat, mo_quantidade, mo_valor, mo_cpf, mo_cx_id, mo_ma_status, mo_numero_pedido, mo_numero_garcom) VALUES
            (9, 1, 2, 8.50, '333', 1, 'M', 1, 1), (9, 2, 1, 6, '333', 1, 'M', 1, 1)")
        NoCartao("9")
        Assert.Equal({"1|23,00", "TOTAIS|23,00"}, Linhas(Terminal.Dgvmovimento))
        Terminal.Dgvmovimento.CurrentCell = Terminal.Dgvmovimento(0, 0)
        ' Clicking order 1 lists its lines in the previous-orders grid.
        Disparar(Terminal.Dgvmovimento, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
        ' Re-reads the grid's product column each time it is called.
        Dim produtos = Function() Terminal.DgvPedidosAnteriores.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Produto(s)").Value)).ToList()
        Assert.Equal({"Chopp", "Coca-Cola"}, produtos())

        ' A right mouse-up on row 1, the Coca-Cola line, marks it for the context menu's delete.
        Disparar(Terminal.DgvPedidosAnteriores, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(2, 1, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        Dim avisos = Responder(Sub() Terminal.ToolStripMenuItem1.PerformClick(), DialogResult.Yes)
        Assert.Contains("Excluir a compra do produto : Coca-Cola", avisos.Single())
        ' Only the Chopp row remains in movimento for card 9.
        Assert.Equal(1, Ambiente.Sql(Banco, "SELECT * FROM movimento WHERE mo_cartao = 9").Rows.Count)
        Assert.Equal({"Chopp"}, produtos())

        ' A new order picked before and after the reprint: the reprint prints only the listed lines,
        ' the order's ticket only the order's lines.
        Escolher("Bebidas", "Refrigerantes", "Coca-Cola")
        ' Carla has the nickname Carlinha, so the ticket shows (9) nickname - name, and the listed
        ' Chopp keeps its quantity of 2.
        Dim bilhete = Bilhetes(Sub() Responder(Sub() Clicar(Terminal.BtnImprimir))).Single()
        Assert.Contains("(9) Carlinha - Carla Dias", bilhete)
        Assert.Matches("2\s+Chopp\s+R\$ 8,50", bilhete)
        Assert.DoesNotContain("Coca-Cola", bilhete)
        Escolher("Bebidas", "Cervejas", "Chopp")
        ' Both lines are in Bebidas, so one Bar ticket holds the new order's Coca-Cola and Chopp
        ' at quantity 1.
        bilhete = Bilhetes(Sub() Responder(Sub() Terminal.Btn_Salvar_novo_pedido.PerformClick(), DialogResult.Yes)).Single()
        Assert.Matches("1\s+Coca-Cola\s+R\$ 6,00", bilhete)
        Assert.Matches("1\s+Chopp\s+R\$ 8,50", bilhete)
        Assert.DoesNotMatch("2\s+Chopp", bilhete)
    End Sub

    ''' <summary>
    ''' A line right-clicked, then another picked by a left click: the delete removes the line its
    ''' question names.
    ''' </summary>
    <Fact>
    Public Sub Pedidos_anteriores_apagar_a_linha_escolhida_por_ultimo()
        ' Card 13 is added for Maria in caixa 1 and is not removed afterwards.
        Ambiente.Sql(Banco, "INSERT INTO cartao (ca_numero, ca_cx_id, ca_cpf) VALUES (13, 1, '222');
            INSERT INTO movimento (mo_cartao, mo_codmat, mo_quantidade, mo_valor, mo_cpf, mo_cx_id, mo_ma_status, mo_numero_pedido, mo_numero_garcom) VALUES
            (13, 1, 1, 8.50, '222', 1, 'M', 1, 1), (13, 2, 1, 6, '222', 1, 'M', 1, 1)")
        NoCartao("13")
        Terminal.Dgvmovimento.CurrentCell = Terminal.Dgvmovimento(0, 0)
        Disparar(Terminal.Dgvmovimento, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
        ' A right click on row 1 (Coca-Cola) comes first, then a left click on row 0 (Chopp).
        Disparar(Terminal.DgvPedidosAnteriores, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(2, 1, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        Terminal.DgvPedidosAnteriores.CurrentCell = Terminal.DgvPedidosAnteriores(2, 0)
        Disparar(Terminal.DgvPedidosAnteriores, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(2, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        Dim avisos = Responder(Sub() Terminal.ToolStripMenuItem1.PerformClick(), DialogResult.Yes)
        Assert.Contains("Excluir a compra do produto : Chopp", avisos.Single())
        ' Only Coca-Cola (code 2) is left.
        Assert.Equal({"2"}, Ambiente.Sql(Banco, "SELECT mo_codmat FROM movimento WHERE mo_cartao = 13").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))

        ' Another card typed: its earlier lines aren't listed, so there is no line to delete.
        Disparar(Terminal.DgvPedidosAnteriores, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(2, 0, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        ' Typing card 8 empties the list, even though a line was right-clicked just before.
        Terminal.Txt_Cartão.Text = "8"
        Assert.Equal(0, Terminal.DgvPedidosAnteriores.RowCount)
        avisos = Responder(Sub() Terminal.ToolStripMenuItem1.PerformClick(), DialogResult.Yes)
        ' The delete then shows only this error.
        Assert.Equal({"ERRO: Por favor selecionado o caixa id que quer eliminar "}, avisos)
    End Sub

    <Fact>
    Public Sub Trocar_de_garcom_mostra_os_pedidos_do_escolhido()
        ' Card 11 (Pedro) gets a line by waiter 2, so that waiter has at least one card.
        Ambiente.Sql(Banco, "INSERT INTO movimento (mo_cartao, mo_codmat, mo_quantidade, mo_valor, mo_cpf, mo_cx_id, mo_ma_status, mo_numero_pedido, mo_numero_garcom) VALUES (11, 2, 1, 6, '111', 1, 'M', 1, 2)")
        NoCartao("7")
        ' The combo's rows carry "nickname - number" in a Garcom column, with waiter 1 first.
        Assert.Equal({"Zeca - 1", "Ana-Maria - 2"}, Terminal.CboGarcom.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("Garcom"))))
        ' Picking the second entry switches the terminal to waiter 2.
        Terminal.CboGarcom.SelectedIndex = 1
        Try
            Assert.Equal(2, Terminal.mo_numero_garcom)
            ' The expected cards come from the database, since earlier tests may add waiter-2
            ' lines, such as card 7's order 3.
            Dim cartoes = Ambiente.Sql(Banco, "SELECT DISTINCT mo_cartao FROM movimento WHERE mo_numero_garcom = 2 ORDER BY mo_cartao").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)))
            ' The grid's order is not assumed; its cards are sorted by number before the
            ' comparison.
            Assert.Equal(cartoes, Terminal.Dgvmovimento.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(c) CInt(c)))
        Finally
            ' Waiter 1 is restored; otherwise NoCartao in later tests would log Zeca in again.
            Terminal.CboGarcom.SelectedIndex = 0
        End Try
        Assert.Equal(1, Terminal.mo_numero_garcom)
    End Sub

    ''' <summary>
    ''' A subgroup and a product whose names hold "#" (Doses #2, Combo #2): their buttons show that
    ''' subgroup's products and put that product in the order.
    ''' </summary>
    <Fact>
    Public Sub Subgrupo_e_produto_com_cerquilha_no_nome()
        ' Subgroup 3 belongs to group 1 (Bebidas), and product 4 belongs to that subgroup.
        Ambiente.Sql(Banco, "INSERT INTO subgrupo_produtos (sgp_codigo, spg_gp_codigo, spg_nome) VALUES (3, 1, 'Doses #2');
            INSERT INTO material (ma_codmat, ma_nome, ma_grupo, ma_subgrupo, ma_venda) VALUES (4, 'Combo #2', 1, 3, 30.00)")
        Try
            NoCartao("10")
            Escolher("Bebidas", "Doses #2", "Combo #2")
            Assert.Equal({"4|Combo #2|1|30,00|30,00"}, Linhas(Terminal.Dgv_Novo_pedidos))
        Finally
            ' Removed so that later tests see Bebidas with its two usual subgroups.
            Ambiente.Sql(Banco, "DELETE FROM material WHERE ma_codmat = 4; DELETE FROM subgrupo_produtos WHERE sgp_codigo = 3")
        End Try
    End Sub
End Class
