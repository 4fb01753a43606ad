Imports System.IO
Imports Controle
Imports ControleTests.TorneioTests

''' <summary>
''' Tournament sales (FrmTorneio, menu MOVIMENTOS › TORNEIOS): the open caixa's tournament, a player found by card or
''' by the grid, each kind of sale with its receipt and the table draw, the available credit, deleting a sale,
''' closing the account and reprinting the card's purchases.
''' </summary>
Public Class VendaTorneioTests
    Private Const Banco As String = "teste_controle"

    ''' <summary>Tournament 20 "Noite" on the caixa's day (entry 100, three rebuy levels, add-on 40, jackpot 30,
    ''' re-entry 90, automatic draw on 2 tables of 9); Ana holds card 21, Bia card 22; <paramref name="ajuste"/> is run
    ''' after these rows. The screen is open on it.</summary>
    Friend Shared Function Abrir(Optional fechado As Integer = 0, Optional ajuste As String = Nothing) As FrmTorneio
        Dim cx = Conectar()
        Dim dia = CDate(Ambiente.Sql(Banco, $"SELECT cx_data FROM caixa WHERE cx_id={cx}").Rows(0)(0)).ToString("yyyy-MM-dd")
        Dim menu = Controle.My.MyProject.Forms.FrmMenuPrincipal
        menu.cx_data = CStr(CDate(dia))
        menu.e_imprimir = 1
        Controle.My.MyProject.Forms.FrmAccessoSist.usuario_2 = "caixa1"
        MetodoConexao.USUARIO = "caixa1"
        ' The club does not offer membership when a card is read here.
        Ambiente.Sql(Banco, $"UPDATE empresas SET e_usar_associado=0; DELETE FROM torneio; DELETE FROM rebuy; DELETE FROM fichas_torneio; DELETE FROM ultimo_sorteio; DELETE FROM movimento WHERE mo_ma_status='T';" &
            $"DELETE FROM material WHERE ma_status='T' AND ma_codmat>0; DELETE FROM cartao WHERE ca_cx_id={cx}; DELETE FROM cliente WHERE cl_cpf IN ('901','902','903','904'); DELETE FROM relatorio_associados WHERE ra_cpf IN ('901','902');" &
            "INSERT INTO torneio (tr_id, tr_nome, tr_data, tr_fechado, tr_qtd_entrada, tr_entrada, tr_fichas_entrada, tr_valor_entrada, tr_rebuy, tr_qtd_rebuy, tr_addon, tr_fichas_addon, tr_valor_addon," &
            " tr_start_by, tr_qtd_fichas_start_by, tr_valor_start_by, tr_reentrada, tr_qtd_fichas_reentrada, tr_valor_reentrada, tr_reentrada_ate_nivel, tr_sorteio_automatico, tr_mesas_com, tr_qtd_mesas, tr_mesa_de, tr_mesa_ate," &
            " tr_datdesc, tr_tempo_time_chip, tr_entrada_atehora, tr_reentrada_atehora) VALUES" &
            $" (20, 'Noite', '{dia} 20:00:00', {fechado}, 1, 1, 10000, 100, 1, 3, 1, 8000, 40, 1, 3000, 30, 1, 9000, 90, 5, 1, 9, 2, 1, 2, '{dia} 20:00:00', '{dia}', '{dia}', '{dia}');" &
            "INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (20, 'Noite', 'T');" &
            "INSERT INTO rebuy (re_id, re_rebuy, re_fichas, re_valor) VALUES (20, 1, 5000, 50), (20, 2, 5000, 60), (20, 3, 5000, 70);" &
            "INSERT INTO cliente (cl_cpf, cl_nome, cl_limite_credito) VALUES ('901', 'Ana', 500), ('902', 'Bia', 0);" &
            $"INSERT INTO cartao (ca_numero, ca_cpf, ca_cx_id) VALUES (21, '901', {cx}), (22, '902', {cx})")
        If ajuste IsNot Nothing Then Ambiente.Sql(Banco, ajuste)
        Dim f = Controle.My.MyProject.Forms.FrmTorneio
        Responder(Sub() f.Show())
        ' The list shows the caixa's tournaments; picking one loads it (and the kinds of sale it offers).
        Dim lista = Ctl(Of ComboBox)(f, "fr_nome_mat_cartao_5")
        lista.SelectedIndex = -1
        Responder(Sub() lista.SelectedIndex = 0)
        Return f
    End Function

    ''' <summary>Types the card and leaves the field, as the cashier does, answering <paramref name="respostas"/>.</summary>
    Friend Shared Function Cartao(f As FrmTorneio, numero As Integer, ParamArray respostas As String()) As List(Of String)
        f.Fr_cartao_cliente_5.Text = numero.ToString()
        Return Responder(Sub() Evento(f.Fr_cartao_cliente_5, "OnLeave", EventArgs.Empty), respostas)
    End Function

    ''' <summary>Picks the kind of sale (free or not) and confirms it; returns the messages shown.</summary>
    Friend Shared Function Vender(f As FrmTorneio, tipo As String, Optional gratuita As Boolean = False) As List(Of String)
        f.CbxTipoCompra.SelectedIndex = -1
        Dim vistos = Responder(Sub() f.CbxTipoCompra.SelectedIndex = f.CbxTipoCompra.Items.IndexOf(tipo))
        f.Chk_Gratuito.Checked = gratuita
        vistos.AddRange(Responder(Sub() f.Bt_confirma_5.PerformClick()))
        Return vistos
    End Function

    ''' <summary>The text of the PDFs printed to the "PDF" queue while <paramref name="acao"/> runs that contain <paramref name="marca"/>.</summary>
    Friend Shared Function Impressos(acao As Action, marca As String) As List(Of String)
        Dim pasta As New DirectoryInfo(If(Environment.GetEnvironmentVariable("POKER_PDF_DIR"), "/tmp/poker-pdf"))
        Dim antes = pasta.GetFiles("*.pdf").Select(Function(a) a.Name).ToList()
        acao()
        Dim textos As New List(Of String)
        For espera = 1 To 40
            Threading.Thread.Sleep(250)
            textos.Clear()
            For Each pdf In pasta.GetFiles("*.pdf").Where(Function(a) Not antes.Contains(a.Name)).OrderBy(Function(a) a.LastWriteTime)
                Using p = Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{pdf.FullName}"" -") With {.RedirectStandardOutput = True, .UseShellExecute = False, .StandardOutputEncoding = Text.Encoding.UTF8})
                    Dim texto = p.StandardOutput.ReadToEnd()
                    If texto.Contains(marca) Then textos.Add(texto)
                End Using
            Next
            If textos.Count > 0 AndAlso espera > 4 Then Exit For
        Next
        Return textos
    End Function

    Private Shared Function Limpo(texto As String) As String
        Return Text.RegularExpressions.Regex.Replace(texto, "\s+", " ")
    End Function

    <Fact>
    Sub CadaVendaGravaMovimentoComFichasSorteiaAMesaEImprimeRecibo()
        Dim f = Abrir()
        Cartao(f, 21)
        Assert.Equal("Ana", f.fr_cliente_cartao_5.Text)
        Dim recibo = Impressos(Sub() Assert.Empty(Vender(f, "Entrada")), "Entrada-1").Single()
        For Each tipo In {"Jackpot", "Rebuy", "Rebuy duplo", "AddOn"}
            Assert.Empty(Vender(f, tipo))
        Next
        Cartao(f, 22)
        Vender(f, "Reentrada")

        Assert.Contains("Noite Entrada-1 Ana Doc. 901 Valor: R$ 100,00 Fichas : 10.000", Limpo(recibo))
        Assert.Equal("21|Entrada|100.00|10000;21|Jackpot|30.00|3000;21|Rebuy - 1|50.00|5000;21|Rebuy - 2|60.00|5000;21|Rebuy - 3|70.00|5000;21|AddOn|40.00|8000;22|Reentrada-1|90.00|9000",
                     Valor("SELECT mo_cartao, mo_tipo_compra, mo_valor, mo_qtd_fichas FROM movimento WHERE mo_codmat=20 AND mo_ma_status='T' ORDER BY mo_id"))
        Assert.Equal("0,1,1", Valor("SELECT GROUP_CONCAT(mo_rebuy_duplo ORDER BY mo_id) FROM movimento WHERE mo_codmat=20 AND mo_rebuy=1"))
        ' The entry drew Ana's table and seat.
        Dim lugar = Valor("SELECT ft_colocacao, ft_posicao FROM fichas_torneio WHERE ft_torneio_id=20 AND ft_cpf='901'").Split("|"c)
        Assert.InRange(CInt(lugar(0)), 1, 2)
        Assert.InRange(CInt(lugar(1)), 1, 9)
        Assert.Equal(lugar(0) & "|20", Valor("SELECT uls_mesa, uls_torneio FROM ultimo_sorteio"))
        Assert.Contains($"Mesa Posição {lugar(0)} {lugar(1)} ", Limpo(recibo))
        f.Close()
    End Sub
    ''' <summary>An entry with jackpot bought with the dealer fee carries the fee once: entry 100 + fee 10 + jackpot 30.</summary>
    <Fact>
    Sub EntradaJackpotComTaxaDoDealerCobraATaxaUmaVez()
        Dim f = Abrir(ajuste:="UPDATE torneio SET tr_taxa_dealer=10 WHERE tr_id=20")
        Cartao(f, 21)
        Assert.True(f.Chk_taxa_dealer.Checked)
        Vender(f, "Entrada Jackpot")

        Assert.Equal("Entrada Jackpot|140.00|1", Valor("SELECT mo_tipo_compra, mo_valor, mo_taxa_delear_estado FROM movimento WHERE mo_codmat=20 AND mo_ma_status='T'"))
        f.Close()
    End Sub
    ''' <summary>A double rebuy of the table's levels 1 and 2 (50 + 60) with the dealer fee shows the fee twice: 130.</summary>
    <Fact>
    Sub RebuyDuploComTaxaDoDealerCobraATaxaDuasVezes()
        Dim f = Abrir(ajuste:="UPDATE torneio SET tr_taxa_dealer=10 WHERE tr_id=20")
        Cartao(f, 21)
        Vender(f, "Entrada")
        Responder(Sub() f.CbxTipoCompra.SelectedIndex = f.CbxTipoCompra.Items.IndexOf("Rebuy duplo"))

        Assert.True(f.Chk_taxa_dealer.Checked)
        Assert.Equal("130,00", f.Txt_ver_precio_tipovenda.Text)
        f.Close()
    End Sub
    ''' <summary>A tournament whose name has a hyphen ("Sexta-Feira - 20" in the list) sells its entry at its price, under its own id.</summary>
    <Fact>
    Sub TorneioComHifenNoNomeVendeAEntrada()
        Dim f = Abrir(ajuste:="UPDATE torneio SET tr_nome='Sexta-Feira' WHERE tr_id=20")
        Cartao(f, 21)
        Vender(f, "Entrada")

        Assert.Equal("Entrada|100.00|10000", Valor("SELECT mo_tipo_compra, mo_valor, mo_qtd_fichas FROM movimento WHERE mo_codmat=20 AND mo_ma_status='T'"))
        f.Close()
    End Sub
    ''' <summary>Sales the rules refuse write nothing: a closed tournament, a rebuy before the entry, a second entry,
    ''' a rebuy after the add-on.</summary>
    <Theory>
    <InlineData(1, "", "Rebuy", "Este torneio esta fechado")>
    <InlineData(0, "", "Rebuy", "Cliente não adquiriu entrada")>
    <InlineData(0, "Entrada", "Entrada", "quantidade máximas de entradas")>
    <InlineData(0, "Entrada,AddOn", "Rebuy", "esgotou o limite de compra")>
    Sub VendaRecusadaPelasRegrasNaoGrava(fechado As Integer, antes As String, tipo As String, aviso As String)
        Dim f = Abrir(fechado)
        Cartao(f, 21)
        For Each feito In antes.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
            Vender(f, feito)
        Next
        Dim vendas = Valor("SELECT COUNT(*) FROM movimento WHERE mo_codmat=20")

        Assert.Contains(Vender(f, tipo), Function(v) v.Contains(aviso))
        Assert.Equal(vendas, Valor("SELECT COUNT(*) FROM movimento WHERE mo_codmat=20"))
        f.Close()
    End Sub

    <Fact>
    Sub GradeAchaJogadorEMostraCreditoDisponivel()
        Dim f = Abrir()
        Controle.My.MyProject.Forms.FrmAccessoSist.e_limite_cred = 1
        Cartao(f, 21)
        Vender(f, "Entrada")
        Cartao(f, 22)
        Vender(f, "Entrada")
        Dim grade = f.Dgvtorneios
        Dim linha = grade.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Cartao").Value) = "21").Index
        Responder(Sub() Evento(grade, "OnCellClick", New DataGridViewCellEventArgs(0, linha)))
        Controle.My.MyProject.Forms.FrmAccessoSist.e_limite_cred = 0

        Assert.Equal("21|Ana", f.Fr_cartao_cliente_5.Text & "|" & f.fr_cliente_cartao_5.Text)
        Assert.Equal(400D, CDec(f.TxtLimiteCred.Text))
        f.Close()
    End Sub
    ''' <summary>Fills the closing: payment type and money, as typed.</summary>
    Private Shared Sub Pagar(f As FrmTorneio, dinheiro As String)
        f.CbxPagoFech.SelectedIndex = f.CbxPagoFech.FindStringExact("Dinheiro")
        f.fr_dinheiro_5.Text = dinheiro
    End Sub

    <Fact>
    Sub ExcluirVendaFecharContaEReimprimirCompras()
        Dim f = Abrir()
        ModuloLOGUsuario.us_master = 1
        Cartao(f, 21)
        Vender(f, "Entrada")
        Vender(f, "AddOn")
        Dim compras = f.DataGridView7
        Dim addon = compras.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("tipo").Value) = "AddOn").Index
        Evento(compras, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(0, addon, 5, 5, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)))
        Assert.Contains("Excluir:  do Cliente: Ana", Responder(Sub() f.DeletarToolStripMenuItem.PerformClick()).Single())
        ModuloLOGUsuario.us_master = 0
        Assert.Equal("Entrada", Valor("SELECT mo_tipo_compra FROM movimento WHERE mo_codmat=20"))

        Pagar(f, "120,00")
        Assert.Equal("20,00", f.fr_troco_5.Text)
        Responder(Sub() f.Bt_fechar_5.PerformClick())
        Assert.Equal("Entrada|0.00|F;Fechamento|100.00|F", Valor("SELECT mo_tipo_compra, mo_pago, mo_status FROM movimento WHERE mo_cartao=21 AND mo_ma_status='T' ORDER BY mo_id"))

        Dim extrato = Limpo(Impressos(Sub() f.fr_imprimir_5.PerformClick(), "CONSUMO TORNEIO").Single())
        Assert.Contains("Ana", extrato)
        Assert.Contains("Noite", extrato)
        f.Close()
    End Sub

    ''' <summary>Cash typed from its comma on (",50": the field's key filter lets the comma through) shows the change as it goes.</summary>
    <Fact>
    Sub DinheiroDigitadoComecandoPelaVirgulaMostraOTroco()
        Dim f = Abrir()
        Cartao(f, 21)
        Vender(f, "Entrada")
        For Each digitado In {",", ",5", ",50"}
            f.fr_dinheiro_5.Text = digitado
        Next

        Assert.Equal(-99.5D, CDec(f.fr_troco_5.Text))
        f.Close()
    End Sub

    ''' <summary>Closing a card that owes nothing says so and writes no Fechamento row.</summary>
    <Fact>
    Sub FecharContaSemDividaNaoGravaFechamento()
        Dim f = Abrir()
        Cartao(f, 21)
        Vender(f, "Entrada")
        Pagar(f, "100,00")
        Responder(Sub() f.Bt_fechar_5.PerformClick())
        Pagar(f, "50,00")

        Assert.Contains(Responder(Sub() f.Bt_fechar_5.PerformClick()), Function(v) v.Contains("Cliente não possui Torneio para fechar"))
        Assert.Equal("100.00", Valor("SELECT GROUP_CONCAT(mo_pago) FROM movimento WHERE mo_tipo_compra='Fechamento' AND mo_ma_status='T'"))
        f.Close()
    End Sub
    ''' <summary>The open balance under the players grid keeps the cents of an entry priced with cents.</summary>
    <Fact>
    Sub SaldoAbertoGuardaOsCentavos()
        Dim f = Abrir(ajuste:="UPDATE torneio SET tr_valor_entrada=100.75 WHERE tr_id=20")
        Cartao(f, 21)
        Vender(f, "Entrada")

        Assert.Equal(100.75D, CDec(f.fr_saldo.Text))
        f.Close()
    End Sub
    ''' <summary>The players grid counts the shown tournament's entries only, and takes off every free entry of the
    ''' register (not one row's): Ana's paid entry in "Noite" and free one in "Madrugada".</summary>
    <Fact>
    Sub GradeContaAsEntradasDoTorneioEOsGratuitosDeTodas()
        Dim f = Abrir()
        f.Close()
        Ambiente.Sql(Banco, "INSERT INTO torneio (tr_id, tr_nome, tr_data, tr_qtd_entrada, tr_entrada, tr_fichas_entrada, tr_valor_entrada, tr_datdesc, tr_tempo_time_chip, tr_entrada_atehora, tr_reentrada_atehora) " &
                            "SELECT 21, 'Madrugada', tr_data, 1, 1, 10000, 100, tr_datdesc, tr_tempo_time_chip, tr_entrada_atehora, tr_reentrada_atehora FROM torneio WHERE tr_id=20;" &
                            "INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (21, 'Madrugada', 'T')")
        f = Controle.My.MyProject.Forms.FrmTorneio
        Responder(Sub() f.Show())
        Dim lista = Ctl(Of ComboBox)(f, "fr_nome_mat_cartao_5")
        For Each torneio In {"Noite - 20", "Madrugada - 21"}
            lista.SelectedIndex = -1
            Responder(Sub() lista.SelectedIndex = lista.FindStringExact(torneio))
            Cartao(f, 21)
            Vender(f, "Entrada", torneio.StartsWith("Madrugada"))
        Next
        lista.SelectedIndex = -1
        Responder(Sub() lista.SelectedIndex = lista.FindStringExact("Noite - 20"))

        Dim ana = f.Dgvtorneios.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Cartao").Value) = "21")
        Assert.Equal("100,00|1", CDec(ana.Cells("Total").Value).ToString("N2") & "|" & CStr(ana.Cells("Entrada").Value))
        f.Close()
    End Sub
    ''' <summary>The closed "Noite" refuses the entry, and "Madrugada" picked after it (open, its tr_fechado NULL) is not
    ''' called closed, neither when confirmed before its kind of sale is picked nor when it sells the entry.</summary>
    <Fact>
    Sub TorneioAbertoDepoisDeUmFechadoVende()
        Dim f = Abrir(1, "INSERT INTO torneio (tr_id, tr_nome, tr_data, tr_fechado, tr_qtd_entrada, tr_entrada, tr_fichas_entrada, tr_valor_entrada, tr_datdesc, tr_tempo_time_chip, tr_entrada_atehora, tr_reentrada_atehora) " &
                         "SELECT 21, 'Madrugada', tr_data, NULL, 1, 1, 10000, 100, tr_datdesc, tr_tempo_time_chip, tr_entrada_atehora, tr_reentrada_atehora FROM torneio WHERE tr_id=20;" &
                         "INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (21, 'Madrugada', 'T')")
        Dim lista = Ctl(Of ComboBox)(f, "fr_nome_mat_cartao_5")
        Dim avisos As New List(Of String)
        For Each torneio In {"Noite - 20", "Madrugada - 21"}
            lista.SelectedIndex = -1
            Responder(Sub() lista.SelectedIndex = lista.FindStringExact(torneio))
            Cartao(f, 21)
            If torneio.StartsWith("Madrugada") Then avisos = Responder(Sub() f.Bt_confirma_5.PerformClick())
            avisos.AddRange(Vender(f, "Entrada"))
        Next

        Assert.DoesNotContain(avisos, Function(v) v.Contains("Este torneio esta fechado"))
        Assert.Equal("21", Valor("SELECT GROUP_CONCAT(mo_codmat) FROM movimento WHERE mo_ma_status='T'"))
        f.Close()
    End Sub
    ''' <summary>Relação Jogadores: the players go to the spreadsheet, by table and seat or, with chips, by chip count.</summary>
    <Theory>
    <InlineData(False, "relacao_Jogadores.xls", "Mesa|Posição|Jogador|Documento|Cidade|Cartão|Qtd. Ficha")>
    <InlineData(True, "relacao_Jogadores_ComFichas.xls", "Colocação|Jogador|Documento|Cidade|Cartão|Mesa|Posição|Qtd. Ficha")>
    Sub RelacaoDeJogadoresVaiParaAPlanilha(comFichas As Boolean, nome As String, cabecalho As String)
        Dim f = Abrir()
        For Each c In {21, 22}
            Cartao(f, c)
            Vender(f, "Entrada")
        Next
        Ambiente.Sql(Banco, "UPDATE fichas_torneio SET ft_qtdfichas = IF(ft_cartao=22, 30000, 12000) WHERE ft_torneio_id=20")
        Dim arquivo = Path.Combine(Environment.CurrentDirectory, nome)
        File.Delete(arquivo)
        f.Chk_ComFichas.Checked = comFichas

        Responder(Sub() f.Btn_RJ.PerformClick(), "Gerar .xls")

        Dim linhas = File.ReadAllLines(arquivo).Select(Function(l) l.Split(ControlChars.Tab)).ToList()
        Dim topo = linhas.FindIndex(Function(l) l(0) = cabecalho.Split("|"c)(0))
        Assert.Equal(cabecalho, String.Join("|", linhas(topo).Take(cabecalho.Split("|"c).Length)))
        Dim jogadores = linhas.Skip(topo + 1).Select(Function(l) l(Array.IndexOf(cabecalho.Split("|"c), "Jogador"))).ToList()
        Dim ordem = If(comFichas, "ft_qtdfichas DESC", "ft_colocacao, ft_posicao")
        Assert.Equal(Valor($"SELECT GROUP_CONCAT(cl_nome ORDER BY {ordem}) FROM fichas_torneio, cliente WHERE ft_torneio_id=20 AND cl_cpf=ft_cpf"), String.Join(",", jogadores))
        f.Close()
    End Sub
    ''' <summary>Chip-count reports (their buttons are hidden in the designer): the request row for the report
    ''' program is written; the report program (ireport) is an outside program that is not here, so starting it fails.</summary>
    <Theory>
    <InlineData("BtnPreChipCount", "controle8")>
    <InlineData("BtnChipCount", "controle7")>
    Sub ChipCountPedeORelatorioAoProgramaDeRelatorios(botao As String, relatorio As String)
        Dim f = Abrir()
        Ambiente.Sql(Banco, "DELETE FROM releconomic")
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() Evento(Ctl(Of Button)(f, botao), "OnClick", EventArgs.Empty))
        Dim cx = Controle.My.MyProject.Forms.FrmMenuPrincipal.caixa_id
        Assert.Equal($"{relatorio}|20|{cx}|logo.png|{relatorio}.pdf|{Today:yyyyMMdd}",
                     Valor("SELECT sql_nom_rel, sql_par1_rel, sql_par2_rel, sql_par48_rel, sql_pasta_pdf_rel, sql_dat_rel FROM releconomic"))
        f.Close()
    End Sub
    ''' <summary>"Madrugada", deleted on the tournaments screen after this list was loaded, is picked from the list
    ''' while "Noite" is loaded: the box does not show Noite's name with Madrugada's id.</summary>
    <Fact>
    Sub TorneioExcluidoEscolhidoNaListaNaoMostraONomeDoAnterior()
        Dim f = Abrir(ajuste:="INSERT INTO torneio (tr_id, tr_nome, tr_data) SELECT 21, 'Madrugada', tr_data FROM torneio WHERE tr_id=20")
        Dim lista = Ctl(Of ComboBox)(f, "fr_nome_mat_cartao_5")
        lista.SelectedIndex = -1
        Ambiente.Sql(Banco, "DELETE FROM torneio WHERE tr_id=21")
        Responder(Sub() lista.SelectedIndex = lista.FindStringExact("Madrugada - 21"))

        Assert.DoesNotContain("Noite", lista.Text)
        f.Close()
    End Sub
End Class
