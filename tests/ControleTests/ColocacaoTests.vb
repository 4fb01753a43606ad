Imports Controle
Imports ControleTests.TorneioTests
Imports ControleTests.VendaTorneioTests

''' <summary>
''' Placings and prizes in FrmTorneio's players grid: chips, elimination (the next-last placing, its prize from
''' premiacao and the negative prize line in relatorio_caixa), prize and chip receipts, Zerar / Zerar tudo, the
''' membership toggle and the manual pot adjustment.
''' </summary>
Public Class ColocacaoTests
    Private Const Banco As String = "teste_controle"

    ''' <summary>Ana (21), Bia (22) and Caio (23) bought the entry of "Noite"; prizes 200, 100 and 50.</summary>
    Private Shared Function ComJogadores() As FrmTorneio
        Dim f = Abrir()
        Dim cx = Controle.My.MyProject.Forms.FrmMenuPrincipal.caixa_id
        ' Clears premiacao and relatorio_caixa so later asserts see only this test's rows. Caio is
        ' deleted before being inserted, so a row left from an earlier run cannot clash. His card
        ' 23 is tied to the menu's current caixa_id, and tournament 20 gets prizes for placings 1
        ' to 3.
        Ambiente.Sql(Banco, $"DELETE FROM premiacao; DELETE FROM relatorio_caixa; DELETE FROM cliente WHERE cl_cpf='903'; INSERT INTO cliente (cl_cpf, cl_nome) VALUES ('903', 'Caio');" &
                            $"INSERT INTO cartao (ca_numero, ca_cpf, ca_cx_id) VALUES (23, '903', {cx}); INSERT INTO premiacao (pre_torneio_id, pre_colocacao, pre_valor) VALUES (20, 1, 200), (20, 2, 100), (20, 3, 50)")
        ' Each card is read and then sold the entry, so all three players have a fichas_torneio
        ' row in tournament 20.
        For Each c In {21, 22, 23}
            Cartao(f, c)
            Vender(f, "Entrada")
        Next
        Return f
    End Function

    Private Shared Function Linha(f As FrmTorneio, cartao As Integer) As DataGridViewRow
        ' Values are compared as strings because the cell may hold any type. Single throws if no
        ' row, or more than one row, has that card number.
        Return f.Dgvtorneios.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Cartao").Value) = cartao.ToString())
    End Function

    ''' <summary>Right-clicks the player's cell and picks the menu item.</summary>
    Private Shared Function Menu(f As FrmTorneio, cartao As Integer, coluna As String, item As ToolStripMenuItem, ParamArray botoes As String()) As List(Of String)
        Dim celula = Linha(f, cartao).Cells(coluna)
        ' The cell is made current before the mouse-up is raised, so the grid's current row is the
        ' player's.
        f.Dgvtorneios.CurrentCell = celula
        ' Raises a right-button mouse-up at (5,5) inside the cell, standing for the right-click
        ' that brings up the menu.
        Evento(f.Dgvtorneios, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(celula.ColumnIndex, celula.RowIndex, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
        ' The item is clicked inside Responder. The dialogs it opens are answered with botoes, and
        ' their texts are returned.
        Return Responder(Sub() item.PerformClick(), botoes)
    End Function

    ''' <summary>Types a value in the player's cell.</summary>
    Private Shared Function Editar(f As FrmTorneio, cartao As Integer, coluna As String, valor As Object) As List(Of String)
        Dim celula = Linha(f, cartao).Cells(coluna)
        f.Dgvtorneios.CurrentCell = celula
        ' Goes through begin-edit, the typed value and end-edit in that order. Only end-edit runs
        ' inside Responder, because the asserts expect its dialog.
        Evento(f.Dgvtorneios, "OnCellBeginEdit", New DataGridViewCellCancelEventArgs(celula.ColumnIndex, celula.RowIndex))
        celula.Value = valor
        Return Responder(Sub() Evento(f.Dgvtorneios, "OnCellEndEdit", New DataGridViewCellEventArgs(celula.ColumnIndex, celula.RowIndex)))
    End Function

    Private Shared Function Fichas() As String
        ' Rows come in card order as card|chips|ft_valor|prize. In these tests ft_valor holds the
        ' player's placing.
        Return Valor("SELECT ft_cartao, ft_qtdfichas, ft_valor, ft_premio FROM fichas_torneio WHERE ft_torneio_id=20 ORDER BY ft_cartao")
    End Function

    <Fact>
    Sub FichasEliminacoesEPremiosGravamComRecibos()
        Dim f = ComJogadores()
        ' The flag is 1 only around the chip edit so that edit prints a classification receipt. It
        ' is reset to 0 before the eliminations.
        Controle.My.MyProject.Forms.FrmAccessoSist.e_imprimir_comprovanteclassifica = 1
        Dim reciboFichas = Impressos(Sub() Assert.Contains("comprovante de classificação", Editar(f, 21, "Fichas", 25000).Single()), "Ana")
        Controle.My.MyProject.Forms.FrmAccessoSist.e_imprimir_comprovanteclassifica = 0
        ' Worked case with three players: the first elimination, card 23, gets placing 3 and prize
        ' 50. The next, card 22, gets placing 2 and prize 100.
        Dim liberou = Menu(f, 23, "Colocação", f.UltimaColocaçãoToolStripMenuItem)
        Menu(f, 22, "Colocação", f.UltimaColocaçãoToolStripMenuItem)
        Dim reciboPremio = Impressos(Sub() Assert.Contains("recibo de pagamento relativo a premiação", Editar(f, 22, "Prêmio", 100).Single()), "Bia")

        ' Ana keeps 25000 chips with no placing. Bia holds placing 2 with prize 100.00, and Caio
        ' placing 3 with 50.00.
        Assert.Equal("21|25000|0|0.00;22|0|2|100.00;23|0|3|50.00", Fichas())
        ' Each prize is written as a negative cash line tagged with the player's cpf.
        Assert.Equal("Premio 2º|-100.00|902;Premio 3º|-50.00|903", Valor("SELECT rc_descricao, rc_valor, rc_cpf FROM relatorio_caixa WHERE rc_tr_id=20 ORDER BY rc_cpf"))
        Assert.Contains("liberar a mesa e posição", liberou.Single())
        ' Eliminating card 23 also cleared its ft_colocacao and ft_posicao, the table and seat the
        ' dialog offered to free.
        Assert.Equal("0|0", Valor("SELECT ft_colocacao, ft_posicao FROM fichas_torneio WHERE ft_cartao=23"))
        Assert.Contains("25000", reciboFichas.Single())
        Assert.Contains("Cliente: 21 -Ana", reciboFichas.Single())
        Assert.Contains("R$ 100,00", reciboPremio.Single())
        Assert.Contains("Cliente: 22 -Bia", reciboPremio.Single())
        f.Close()
    End Sub

    <Fact>
    Sub ZerarSoAUltimaColocacaoEZerarTudo()
        Dim f = ComJogadores()
        Menu(f, 23, "Colocação", f.UltimaColocaçãoToolStripMenuItem)
        Menu(f, 22, "Colocação", f.UltimaColocaçãoToolStripMenuItem)

        ' Only the most recent placing can be zeroed: card 23's placing 3 is refused while placing
        ' 2 stands.
        Assert.Contains("deve primeiro zerar colocação : 2", Menu(f, 23, "Colocação", f.ZeraToolStripMenuItem).Single())
        Assert.Contains("zerar colocação do jogador : Bia", Menu(f, 22, "Colocação", f.ZeraToolStripMenuItem).Single())
        ' After zeroing, card 22 is back to 0 and card 23 keeps 3.
        Assert.Equal("21|0;22|0;23|3", Valor("SELECT ft_cartao, ft_valor FROM fichas_torneio WHERE ft_torneio_id=20 ORDER BY ft_cartao"))
        ' Zerar tudo is picked from both the Colocação and Mesa columns. After both, every
        ' placing, table and seat sum to zero.
        Menu(f, 21, "Colocação", f.ZeraTudoToolStripMenuItem)
        Menu(f, 21, "Mesa", f.ZeraTudoToolStripMenuItem)
        Assert.Equal("0|0|0", Valor("SELECT SUM(ft_valor), SUM(ft_colocacao), SUM(ft_posicao) FROM fichas_torneio WHERE ft_torneio_id=20"))
        f.Close()
    End Sub

    <Fact>
    Sub AssociarEDesassociarPeloQuadrinho()
        Dim f = Abrir()
        Cartao(f, 22)
        ' The click opens a dialog answered with the fee 30. The client becomes associated, and
        ' the report row is dated on the caixa's date, so the comparison yields 1.
        Responder(Sub() Evento(f.Chk_estado, "OnClick", EventArgs.Empty), "=30")
        Assert.Equal("1|30.00", Valor("SELECT cl_estado, cl_associado_valor FROM cliente WHERE cl_cpf='902'"))
        Assert.Equal("30.00|1", Valor($"SELECT ra_valor_assoc, ra_data_associado = cx_data FROM relatorio_associados, caixa WHERE ra_cpf='902' AND cx_id=ra_cx_id"))

        ' A second click dissociates, with no fee asked.
        Responder(Sub() Evento(f.Chk_estado, "OnClick", EventArgs.Empty))
        Assert.Equal("0", Valor("SELECT cl_estado FROM cliente WHERE cl_cpf='902'"))
        ' Associated again the same day by another cashier: the day's row takes the new value.
        MetodoConexao.USUARIO = "caixa2"
        Responder(Sub() Evento(f.Chk_estado, "OnClick", EventArgs.Empty), "=45")
        MetodoConexao.USUARIO = "caixa1"
        ' GROUP_CONCAT returning the single value 45.00 shows that the day's row was updated
        ' rather than a second row added.
        Assert.Equal("45.00", Valor("SELECT GROUP_CONCAT(ra_valor_assoc) FROM relatorio_associados WHERE ra_cpf='902'"))
        f.Close()
    End Sub

    ''' <summary>With membership offered when a card is read, a fee with cents is kept to the cent.</summary>
    <Fact>
    Sub AssociarAoLerOCartaoGravaOValorComCentavos()
        Dim f = Abrir()
        Dim menu = Controle.My.MyProject.Forms.FrmMenuPrincipal
        Dim empresa = menu.codigo_empresa
        ' Membership on card read is enabled for company 7001. The menu points at that company
        ' only for the card read, and the setting is switched off again afterwards.
        Ambiente.Sql(Banco, "DELETE FROM empresas; INSERT INTO empresas (codigo, e_usar_associado) VALUES (7001, 1)")
        menu.codigo_empresa = 7001
        Dim vistos = Cartao(f, 22, "=30,50")
        menu.codigo_empresa = empresa
        Ambiente.Sql(Banco, "UPDATE empresas SET e_usar_associado=0")

        Assert.Contains(vistos, Function(v) v.Contains("Deseja associar o cliente"))

        ' The answer "30,50" is stored as 30.50, cents kept.
        Assert.Equal("1|30.50", Valor("SELECT cl_estado, cl_associado_valor FROM cliente WHERE cl_cpf='902'"))
        Assert.Equal("30.50", Valor("SELECT ra_valor_assoc FROM relatorio_associados WHERE ra_cpf='902'"))
        f.Close()
    End Sub

    <Fact>
    Sub AjusteManualDoPoteGravaNoTorneio()
        Dim f = Abrir()
        ' With ck_ajuste checked, leaving the pot box writes the flag, the pot and the dealer
        ' percent to torneio 20.
        f.ck_ajuste.Checked = True
        f.tot_pote.Text = "5000"
        f.TxtPerDealer.Text = "10"
        Evento(f.tot_pote, "OnLeave", EventArgs.Empty)
        Assert.Equal("1|5000.00|10.00", Valor("SELECT tr_ajuste, tr_tot_pote, tr_TxtPerDealer FROM torneio WHERE tr_id=20"))
        f.Close()
    End Sub
End Class
