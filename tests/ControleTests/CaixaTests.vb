Imports Controle.My.MyProject

''' <summary>
''' Cash register and cards: FrmVincularCartao, the register switch, the day and overall
''' summaries, chip counts, open cards' settling, a client's debts and a movement's note.
''' </summary>
Public Class CaixaTests
    Private Const Banco As String = "teste_controle"

    ''' <summary>Behind the login: the database, a cashier with every right, no open register.</summary>
    Private Shared Sub Entrar()
        Ambiente.Preparar(Banco)
        If Not Controle.ConectarLocal Then Controle.MysqlLocalConexao()
        Forms.FrmAccessoSist.Hide()
        Ambiente.Sql(Banco, "DELETE FROM movimento; DELETE FROM cartao; DELETE FROM cliente; DELETE FROM caixa; DELETE FROM relatorio_caixa; " &
                     "INSERT INTO cliente (cl_cpf, cl_nome, cl_apelido) VALUES ('111', 'Ana', 'Aninha'), ('222', 'Bia', 'B')")
        Controle.USUARIO = "caixa1"
        Controle.us_abr_fec_tro_cx = 1
        Controle.us_master = 1
        Controle.us_fazr_fehmento = 1
        Controle.MetodoTravaSiste.CodigoEmp = "0"
        Forms.FrmMenuPrincipal.Timer2_Tick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Runs <paramref name="acao"/> answering each dialog it opens (MsgBox, InputBox) with <paramref name="resposta"/>,
    ''' typing <paramref name="texto"/> into an InputBox; returns the dialogs' texts.
    ''' </summary>
    Private Shared Function Dialogos(acao As Action, Optional resposta As DialogResult = DialogResult.OK, Optional texto As String = Nothing) As List(Of String)
        Dim antes = Application.OpenForms.Cast(Of Form).ToList()
        Dim vistos As New List(Of String)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not antes.Contains(x)).ToList()
                        vistos.Add(String.Join(" | ", Textos(f)))
                        If texto IsNot Nothing Then
                            For Each c In Todos(f).OfType(Of TextBox)()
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

    Private Shared Function Todos(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Todos(x)))
    End Function

    Private Shared Function Textos(f As Form) As IEnumerable(Of String)
        Dim msg = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return {f.Text, CStr(msg?.GetValue(f))}.Concat(Todos(f).Select(Function(c) c.Text)).Where(Function(s) s <> "")
    End Function

    ''' <summary>Raises a control's event as the user's action does (OnCellClick, OnDateSelected ...).</summary>
    Private Shared Sub Disparar(c As Control, evento As String, args As EventArgs)
        c.GetType().GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {args})
    End Sub

    Private Shared Sub Grade(g As DataGridView, evento As String, coluna As Integer, linha As Integer)
        g.CurrentCell = g(coluna, linha)
        Disparar(g, evento, New DataGridViewCellEventArgs(coluna, linha))
    End Sub

    Private Shared Function Valor(sql As String) As Object
        Dim t = Ambiente.Sql(Banco, sql)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function

    Private Shared Function Linhas(sql As String) As String
        Return String.Join(";", Ambiente.Sql(Banco, sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    ''' <summary>Lets the program's timers run a moment, as time passes between a user's clicks.</summary>
    Private Shared Sub Esperar()
        For i = 1 To 6
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
    End Sub

    Private Shared Sub VincularCartao(acao As Action(Of Controle.FrmVincularCartao))
        NaTela(Sub() Forms.FrmMenuPrincipal.VincularCartõesToolStripMenuItem.PerformClick(), acao)
    End Sub

    ''' <summary>Menu MOVIMENTOS › VINCULAR CARTÕES: open a register, link a card, unlink it, close the register.</summary>
    <Fact>
    Sub VincularCartaoAbreCaixaVinculaDesvinculaEFecha()
        Entrar()
        VincularCartao(
            Sub(f)
                f.BtnNovo.PerformClick()
                f.fr_cx_data_3.Value = New Date(2031, 1, 10)
                f.bt_confirmar_3.PerformClick()
                Esperar()
                Assert.Equal("10|A", Linhas("SELECT DAY(cx_data), cx_status FROM caixa"))
                f.Txt_Cliente.Text = "Ana Aninha  - 111"
                f.TxtCartao.Text = "7"
                f.BtnRegistrar.PerformClick()
                Assert.Equal("7|111", Linhas("SELECT ca_numero, ca_cpf FROM cartao"))
                Assert.Equal("8", f.TxtCartao.Text)
                Grade(f.DgvCartao, "OnCellClick", 0, 0)
                Dialogos(Sub() f.BtnEliminar.PerformClick(), DialogResult.Yes)
                Assert.Equal("", Linhas("SELECT * FROM cartao"))
                Grade(f.DgvCaixa, "OnCellClick", 0, 0)
                f.fr_cx_status_3.Checked = True
                f.bt_confirmar_3.PerformClick()
            End Sub)
        Assert.Equal("F", Valor("SELECT cx_status FROM caixa"))
    End Sub

    ''' <summary>
    ''' One register open at a time; a register with movements or cards is not deleted, an empty one is;
    ''' a double-click makes that register the open one (the main menu follows).
    ''' </summary>
    <Fact>
    Sub VincularCartaoUmCaixaAbertoExclusaoETrocaPorDuploClique()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (6, '2031-02-06', 'A'), (5, '2031-02-05', 'F'), (4, '2031-02-04', 'F'), (3, '2031-02-03', 'F'); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status) VALUES (7, '111', 5, 4, 'F'); INSERT INTO cartao (ca_numero, ca_cpf, ca_cx_id) VALUES (8, '222', 4)")
        Forms.FrmMenuPrincipal.Timer2_Tick(Nothing, Nothing)
        Dim vistos As New List(Of String)
        VincularCartao(
            Sub(f)
                f.BtnNovo.PerformClick()
                vistos.AddRange(Dialogos(Sub() f.bt_confirmar_3.PerformClick()))
                For linha = 1 To 3
                    Grade(f.DgvCaixa, "OnCellClick", 0, linha)
                    vistos.AddRange(Dialogos(Sub() f.bt_excluir_3.PerformClick(), DialogResult.Yes))
                Next
                vistos.AddRange(Dialogos(Sub() Grade(f.DgvCaixa, "OnCellDoubleClick", 0, 1)))
                Esperar()
            End Sub)
        Assert.Contains(vistos, Function(v) v.Contains("Já existe um caixa aberto"))
        Assert.Contains(vistos, Function(v) v.Contains("Caixa possui movimentos"))
        Assert.Contains(vistos, Function(v) v.Contains("Caixa possui cliente"))
        Assert.Equal("6|F;5|A;4|F", Linhas("SELECT cx_id, cx_status FROM caixa ORDER BY cx_id DESC"))
        Assert.Equal(5, Forms.FrmMenuPrincipal.caixa_id)
    End Sub

    ''' <summary>
    ''' A client holds one card per register and a card one client; a card's new number follows in
    ''' cartao, movimento and fichas_torneio.
    ''' </summary>
    <Fact>
    Sub VincularCartaoRecusaRepetidosEEditaNumero()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (6, '2031-02-06', 'A'); INSERT INTO cartao (ca_numero, ca_cpf, ca_cx_id) VALUES (7, '111', 6); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status) VALUES (7, '111', 6, 4, 'F'); DELETE FROM fichas_torneio; INSERT INTO fichas_torneio (ft_cartao, ft_cpf) VALUES (7, '111')")
        Forms.FrmMenuPrincipal.Timer2_Tick(Nothing, Nothing)
        Dim vistos As New List(Of String)
        VincularCartao(
            Sub(f)
                For Each tentativa In {"Ana Aninha  - 111|9", "Bia B  - 222|7"}
                    f.Txt_Cliente.Text = tentativa.Split("|"c)(0)
                    f.TxtCartao.Text = tentativa.Split("|"c)(1)
                    vistos.AddRange(Dialogos(Sub() f.BtnRegistrar.PerformClick()))
                Next
                Grade(f.DgvCartao, "OnCellClick", 0, 0)
                Dialogos(Sub() f.EditarCartãoToolStripMenuItem.PerformClick(), texto:="9")
            End Sub)
        Assert.Contains(vistos, Function(v) v.Contains("Cliente esta com cartao : 7"))
        Assert.Contains(vistos, Function(v) v.Contains("Cartao ja com Cliente : 111"))
        Assert.Equal("9|9|9", Linhas("SELECT (SELECT GROUP_CONCAT(ca_numero) FROM cartao), (SELECT mo_cartao FROM movimento), (SELECT ft_cartao FROM fichas_torneio)"))
    End Sub

    ''' <summary>A client chosen first stays chosen when a new card number is typed and the card box is left: the card is linked to him.</summary>
    <Fact>
    Sub VincularCartaoNovoNumeroMantemOClienteEscolhido()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (6, '2031-02-06', 'A')")
        Forms.FrmMenuPrincipal.Timer2_Tick(Nothing, Nothing)
        Dim vistos As New List(Of String)
        Dim cliente As String = Nothing
        VincularCartao(
            Sub(f)
                f.Txt_Cliente.Text = "Bia B  - 222"
                f.TxtCartao.Text = "12"
                Disparar(f.TxtCartao, "OnLeave", EventArgs.Empty)
                cliente = f.Txt_Cliente.Text
                vistos.AddRange(Dialogos(Sub() f.BtnRegistrar.PerformClick()))
            End Sub)
        Assert.Equal("Bia B  - 222", cliente)
        Assert.Empty(vistos)
        Assert.Equal("12|222", Linhas("SELECT ca_numero, ca_cpf FROM cartao"))
    End Sub

    ''' <summary>With the company's setting to bring clients with their card, a new register links each such client under its own card.</summary>
    <Fact>
    Sub NovoCaixaTrazClientesComSeuCartao()
        Entrar()
        Ambiente.Sql(Banco, "UPDATE cliente SET cl_cartao = 30 WHERE cl_cpf = '222'; DELETE FROM empresas; INSERT INTO empresas (codigo, e_trazer_cliente_com_cartao) VALUES (7001, 1)")
        Forms.FrmMenuPrincipal.codigo_empresa = 7001
        Forms.FrmAccessoSist.e_trazer_cliente_com_cartao = 1
        VincularCartao(
            Sub(f)
                f.BtnNovo.PerformClick()
                f.bt_confirmar_3.PerformClick()
            End Sub)
        Forms.FrmAccessoSist.e_trazer_cliente_com_cartao = 0
        Assert.Equal("30|222", Linhas("SELECT ca_numero, ca_cpf FROM cartao JOIN caixa ON cx_id = ca_cx_id AND cx_status = 'A'"))
    End Sub

    ''' <summary>
    ''' With company 5140 a card linked on VINCULAR CARTÕES gets its opening chip movement; the chips sheet (FrmFicha)
    ''' still shows the register's totals: Ana's 100 chips, 60 paid, rake 100.
    ''' </summary>
    <Fact>
    Sub VincularCartaoNa5140MantemOsTotaisDasFichas()
        CaixaDoDia()
        Dim empresa = Forms.FrmAccessoSist.codigo_empresa
        Try
            Forms.FrmAccessoSist.codigo_empresa = 5140
            VincularCartao(
                Sub(f)
                    f.Txt_Cliente.Text = "Bia B  - 222"
                    f.TxtCartao.Text = "8"
                    f.BtnRegistrar.PerformClick()
                End Sub)
            NaTela(Of Controle.FrmFicha)(
                Sub() Forms.FrmMenuPrincipal.FichasToolStripMenuItem1.PerformClick(),
                Sub(f) Assert.Equal("100|60|100", f.fr_total_6.Text & "|" & f.fr_pagas_6.Text & "|" & f.fr_rake_6.Text))
        Finally
            Forms.FrmAccessoSist.codigo_empresa = empresa
        End Try
    End Sub

    ''' <summary>Menu TROCAR DE CAIXA: a double-click opens that register and closes the others; the main menu follows.</summary>
    <Fact>
    Sub TrocarCaixaAbreOEscolhidoEFechaOsOutros()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (6, '2031-02-06', 'A'), (5, '2031-02-05', 'F'), (4, '2031-02-04', 'A')")
        Forms.FrmMenuPrincipal.Timer2_Tick(Nothing, Nothing)
        NaTela(Of Controle.FrmTrocarCaixa)(
            Sub() Forms.FrmMenuPrincipal.TrocarDeCaixaToolStripMenuItem1.PerformClick(),
            Sub(f)
                Dialogos(Sub() Grade(f.DataGridView15, "OnCellDoubleClick", 0, 1))
                Esperar()
            End Sub)
        Assert.Equal("6|F;5|A;4|F", Linhas("SELECT cx_id, cx_status FROM caixa ORDER BY cx_id DESC"))
        Assert.Equal(5, Forms.FrmMenuPrincipal.caixa_id)
    End Sub

    ''' <summary>From a module form, by date: the register of the chosen day becomes the open one; a day without one is told.</summary>
    <Fact>
    Sub TrocarCaixaPorDataNoCalendario()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (6, '2031-02-06', 'A'), (5, '2031-02-05', 'F')")
        Dim vistos As New List(Of String)
        For Each dia In {7, 5}
            NaTela(Of Controle.Frm_Caixa_trocar)(
                Sub() Forms.Frm_Caixa_trocar.ShowDialog(),
                Sub(f)
                    f.MonthCalendar1.SetDate(New Date(2031, 2, dia))
                    vistos.AddRange(Dialogos(Sub() Disparar(f.MonthCalendar1, "OnDateSelected", New DateRangeEventArgs(New Date(2031, 2, dia), New Date(2031, 2, dia)))))
                End Sub)
        Next
        Assert.Contains(vistos, Function(v) v.Contains("Não existe caixa aberto Caixa no este Dia: 07/02/2031"))
        Assert.Equal("6|F;5|A", Linhas("SELECT cx_id, cx_status FROM caixa ORDER BY cx_id DESC"))
        Assert.Equal(5, Forms.FrmMenuPrincipal.caixa_id)
    End Sub

    ''' <summary>On a machine whose dates put the month first (en-US), the day chosen in the calendar is still the register opened.</summary>
    <Fact>
    Sub TrocarCaixaPorDataEmOutraCultura()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (6, '2031-02-06', 'A'), (5, '2031-02-05', 'F')")
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Dim vistos As New List(Of String)
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            NaTela(Of Controle.Frm_Caixa_trocar)(
                Sub() Forms.Frm_Caixa_trocar.ShowDialog(),
                Sub(f)
                    f.MonthCalendar1.SetDate(New Date(2031, 2, 5))
                    vistos.AddRange(Dialogos(Sub() Disparar(f.MonthCalendar1, "OnDateSelected", New DateRangeEventArgs(New Date(2031, 2, 5), New Date(2031, 2, 5)))))
                End Sub)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        Assert.DoesNotContain(vistos, Function(v) v.Contains("Não existe caixa"))
        Assert.Equal("6|F;5|A", Linhas("SELECT cx_id, cx_status FROM caixa ORDER BY cx_id DESC"))
        Assert.Equal(5, Forms.FrmMenuPrincipal.caixa_id)
    End Sub

    ''' <summary>Register 10 follows 8 (9 was deleted): chips bought and paid by Ana; 8 closed with 500.</summary>
    Private Shared Sub CaixaDoDia()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (8, '2031-03-01', 'F'), (10, '2031-03-03', 'A'); " &
                     "INSERT INTO relatorio_caixa (rc_cx_id, rc_ma_status, rc_descricao, rc_valor) VALUES (8, 'F', 'SALDO DO CAIXA_8', 500); INSERT INTO cartao (ca_numero, ca_cpf, ca_cx_id) VALUES (7, '111', 10); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_status, mo_quantidade, mo_valor, mo_pago, mo_recebido, mo_tipo_pag, mo_tipo_pagamento, mo_usuario, mo_data, mo_data_compensado) VALUES " &
                     "(7, '111', 10, 4, 'F', 'A', 100, 1, 60, 0, 1, 'Dinheiro', 'caixa1', NOW(), ''), (7, '111', 10, 0, 'F', 'A', 0, 1, 0, 50, 7, 'Cheque', 'caixa1', NOW(), '2031/03/05')")
        Forms.FrmMenuPrincipal.Timer2_Tick(Nothing, Nothing)
    End Sub

    Private Shared Sub CaixaDia(modulo As String, acao As Action(Of Controle.FrmCaixaDia))
        NaTela(Sub()
                   Forms.FrmCaixaDia.MODULO_CAIXA_DIA = modulo
                   Forms.FrmCaixaDia.ShowDialog()
               End Sub, acao)
    End Sub

    Private Shared Sub Editar(g As DataGridView, coluna As Integer, linha As Integer, texto As String)
        g.Focus()
        g.CurrentCell = g(coluna, linha)
        g.BeginEdit(True)
        g.EditingControl.Text = texto
        g.EndEdit()
    End Sub

    ''' <summary>
    ''' Day summary of the chips module (FrmFicha's Relatório): the previous register's balance and the day's
    ''' payments, rewritten into relatorio_caixa; a manual line is added and deleted; the Excel export.
    ''' </summary>
    <Fact>
    Sub CaixaDiaMostraGravaLinhaManualEExcel()
        CaixaDoDia()
        Dim arquivo = IO.Path.Combine(Environment.CurrentDirectory, "relatorio_de_caixa.xls")
        IO.File.Delete(arquivo)
        CaixaDia("F",
            Sub(f)
                Dim g = f.DgvListado
                Assert.Equal("SALDO DO CAIXA|500,00;Dinheiro|60,00", String.Join(";", Enumerable.Range(0, 2).Select(Function(r) g(0, r).Value & "|" & g(1, r).Value)))
                Editar(g, 0, g.RowCount - 1, "Gorjeta")
                Editar(g, 1, g.RowCount - 2, "15")
                Assert.Equal("Gorjeta|15,00|1", Linhas("SELECT rc_descricao, rc_valor, rc_manual FROM relatorio_caixa WHERE rc_descricao = 'Gorjeta'"))
                NaTela(Of Controle.Frm_Excel)(Sub() f.BtnExcel.PerformClick(), Sub(x) x.Btn_gerar_excel.PerformClick())
                g.CurrentCell = g(0, g.RowCount - 2)
                Disparar(g, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            End Sub)
        Assert.Equal("SALDO DO CAIXA|500,00;Dinheiro|60,00", Linhas("SELECT rc_descricao, rc_valor FROM relatorio_caixa WHERE rc_cx_id = 10 AND rc_ma_status = 'F' AND rc_descricao IN ('SALDO DO CAIXA', 'Dinheiro', 'Gorjeta')"))
        Assert.Equal(1, Valor("SELECT COUNT(*) FROM relatorio_caixa WHERE rc_descricao = 'SALDO DO CAIXA_10'"))
        Dim planilha = IO.File.ReadAllText(arquivo)
        Assert.Contains("SALDO DO CAIXA" & vbTab & "500", planilha)
        Assert.Contains("Gorjeta" & vbTab & "15", planilha)
    End Sub

    ''' <summary>Ticks Compensado on the cheque's received row, dated 05/03/2031, as a click on the box does.</summary>
    Private Shared Sub Compensar(g As DataGridView)
        Dim cheque = Enumerable.Range(0, g.RowCount).First(Function(r) ("" & g(0, r).Value).Contains("RECEBIDO EM Cheque"))
        Assert.Equal("05/03/2031", g("Data", cheque).Value)
        g.CurrentCell = g("Compensado", cheque)
        Disparar(g, "OnCellBeginEdit", New DataGridViewCellCancelEventArgs(9, cheque))
        g("Compensado", cheque).Value = True
        Disparar(g, "OnCellContentClick", New DataGridViewCellEventArgs(9, cheque))
    End Sub

    ''' <summary>
    ''' Compensado (the cheque's tick on its dated row) marks its movement; a double-click on a payment type
    ''' lists that type's payments by client.
    ''' </summary>
    <Fact>
    Sub CaixaDiaCompensaChequeEDetalhaTipoDePagamento()
        CaixaDoDia()
        CaixaDia("F",
            Sub(f)
                Dim g = f.DgvListado
                Compensar(g)
                Grade(g, "OnCellDoubleClick", 0, 1)
                Assert.Equal("Ana (111)|Fichas|Dinheiro|60,00", String.Join("|", g(0, 0).Value, g(1, 0).Value, g(3, 0).Value, g(4, 0).Value))
            End Sub)
        Assert.Equal("1|2031/03/05", Linhas("SELECT mo_compensado, mo_data_compensado FROM movimento WHERE mo_tipo_pag = 7"))
    End Sub

    ''' <summary>Delete on a line of a payment type's list (five cash payments) removes it from the list only: the
    ''' day's manual line and closing balance stay saved.</summary>
    <Fact>
    Sub CaixaDiaExcluirNaListaDoTipoDePagamentoMantemOCaixaGravado()
        CaixaDoDia()
        Ambiente.Sql(Banco, "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_status, mo_quantidade, mo_valor, mo_pago, mo_tipo_pag, mo_usuario, mo_data) VALUES " &
                     "(7, '111', 10, 4, 'F', 'A', 10, 1, 10, 1, 'caixa1', NOW()), (7, '111', 10, 4, 'F', 'A', 10, 1, 10, 1, 'caixa1', NOW()), (7, '111', 10, 4, 'F', 'A', 10, 1, 10, 1, 'caixa1', NOW()), (7, '111', 10, 4, 'F', 'A', 10, 1, 10, 1, 'caixa1', NOW())")
        CaixaDia("F",
            Sub(f)
                Dim g = f.DgvListado
                Editar(g, 0, g.RowCount - 1, "Gorjeta")
                Editar(g, 1, g.RowCount - 2, "15")
                Grade(g, "OnCellDoubleClick", 0, 1)
                Assert.Equal(5, g.RowCount)
                g.CurrentCell = g(0, 4)
                Disparar(g, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            End Sub)
        Assert.Equal("Gorjeta|15,00|1", Linhas("SELECT rc_descricao, rc_valor, rc_manual FROM relatorio_caixa WHERE rc_descricao = 'Gorjeta'"))
        Assert.Equal(1, Valor("SELECT COUNT(*) FROM relatorio_caixa WHERE rc_descricao = 'SALDO DO CAIXA_10'"))
    End Sub

    ''' <summary>A cash-out by cheque (the client's card closed) comes off the day's net once: the gross keeps the opening balance and the cash paid in.</summary>
    <Fact>
    Sub CaixaDiaRecebidoSaiUmaVezDoLiquido()
        CaixaDoDia()
        Ambiente.Sql(Banco, "UPDATE movimento SET mo_status = 'F'")
        CaixaDia("F", Sub(f) Assert.Equal("560,00|510,00", f.LblSomme.Text & "|" & f.LblValCaixa.Text))
        Assert.Equal("510,00", Linhas("SELECT rc_valor FROM relatorio_caixa WHERE rc_descricao = 'SALDO DO CAIXA_10'"))
    End Sub

    ''' <summary>The tournament, bar and members' modules (FrmTorneio, FrmVendasBar, FrmClientes) each show their own day.</summary>
    <Theory>
    <InlineData("T", "Dinheiro|50,00")>
    <InlineData("M", "Dinheiro|20,00;Custo de Produtos|-8,00")>
    <InlineData("C", "ASSOCIADOS-Dinheiro|100,00")>
    Sub CaixaDiaPorModulo(modulo As String, esperado As String)
        CaixaDoDia()
        Ambiente.Sql(Banco, "DELETE FROM relatorio_associados; INSERT INTO relatorio_associados (ra_cpf, ra_cx_id, ra_fechamento, ra_tipopag, ra_usuario, ra_valor_assoc) VALUES ('111', 10, 1, 1, 'caixa1', 100); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_status, mo_quantidade, mo_valor, mo_compra, mo_pago, mo_tipo_pag, mo_usuario) VALUES " &
                     "(7, '111', 10, 1, 'T', 'F', 1, 50, 0, 50, 1, 'caixa1'), (7, '111', 10, 1, 'M', 'F', 2, 10, 4, 20, 1, 'caixa1')")
        CaixaDia(modulo, Sub(f) Assert.Equal(esperado, String.Join(";", Enumerable.Range(0, esperado.Split(";"c).Length).Select(Function(r) f.DgvListado(0, r).Value & "|" & CDec(f.DgvListado(1, r).Value).ToString("N2")))))
    End Sub

    ''' <summary>
    ''' Overall summary (the module forms' Caixa geral): combined and by module; a double-click lists a payment
    ''' type's payments; the Excel export of the summary.
    ''' </summary>
    <Fact>
    Sub CaixaGeralCombinadoPorModuloDetalheEExcel()
        CaixaDoDia()
        Ambiente.Sql(Banco, "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_status, mo_quantidade, mo_valor, mo_pago, mo_tipo_pag, mo_tipo_pagamento, mo_usuario, mo_data) VALUES " &
                     "(7, '111', 10, 1, 'M', 'F', 2, 10, 20, 1, 'Dinheiro', 'caixa1', NOW())")
        Dim arquivo = IO.Path.Combine(Environment.CurrentDirectory, "relatorio_de_caixa.xls")
        IO.File.Delete(arquivo)
        Dim primeira = Function(g As DataGridView) g(0, 0).Value & "|" & CDec(g(1, 0).Value).ToString("N2")
        NaTela(Of Controle.FrmCaixaGeral)(
            Sub() Forms.FrmCaixaGeral.ShowDialog(),
            Sub(f)
                Assert.Equal("Dinheiro|80,00", primeira(f.DgvListado))
                NaTela(Of Controle.Frm_Excel)(Sub() f.BtnExcel.PerformClick(), Sub(x) x.Btn_gerar_excel.PerformClick())
                f.ChkPorModulo.Checked = True
                Compensar(f.DgvListado)
                Assert.Equal("Dinheiro|20,00|BAR", primeira(f.DgvListado) & "|" & f.DgvListado("ClmTxtMudolo", 0).Value)
                Grade(f.DgvListado, "OnCellDoubleClick", 0, 0)
                Assert.Equal("Ana (111)|Bar|Dinheiro|20,00", String.Join("|", f.DgvListado(0, 0).Value, f.DgvListado(1, 0).Value, f.DgvListado(3, 0).Value, f.DgvListado(4, 0).Value))
            End Sub)
        Assert.Contains("Dinheiro" & vbTab & "80", IO.File.ReadAllText(arquivo))
        Assert.Equal("1", Linhas("SELECT mo_compensado FROM movimento WHERE mo_tipo_pag = 7"))
    End Sub

    Private Shared Sub Fichalho()
        CaixaDoDia()
        Ambiente.Sql(Banco, "DELETE FROM fichalho; DELETE FROM fichas_devol_por_dealer; DELETE FROM itens_fichas_devol_por_dealer; " &
                     "INSERT INTO fichalho (fi_cx_id, fi_nome, fi_valor, fi_qtd, fi_usuario) VALUES (10, 'FICHAS', 25, 40, 'Mesa1')")
    End Sub

    ''' <summary>
    ''' Chip counts (MOVIMENTOS › FICHAS, Fichário): a count is entered and saved for the fichário, a dealer's return
    ''' is entered and comes back as returned chips, the totals follow; opened again, the saved counts show; the
    ''' cashier's name is kept.
    ''' </summary>
    <Fact>
    Sub FichalhoContagemEDevolucaoPorDealer()
        Fichalho()
        NaTela(Of Controle.FrmFicha)(
            Sub() Forms.FrmMenuPrincipal.FichasToolStripMenuItem1.PerformClick(),
            Sub(ficha)
                NaTela(Of Controle.FrmCaixaFichalho)(
                    Sub() ficha.BTN_FICHALHO.PerformClick(),
                    Sub(f)
                        Dim g = f.DgvListado
                        Editar(g, 1, g.RowCount - 1, "FICHAS")
                        Editar(g, 2, g.RowCount - 2, "100")
                        Editar(g, 3, g.RowCount - 2, "10")
                        Dim d = f.DgvDevolucaoDealer
                        Editar(d, 1, d.RowCount - 1, "Joao")
                        d.CurrentCell = d("BtnAdd", 0)
                        Disparar(d, "OnCellContentClick", New DataGridViewCellEventArgs(4, 0))
                        Editar(d, 4, 0, "8")
                        f.Btn_atualizar.PerformClick()
                        Assert.Equal("25,00|8,00", g(2, 0).Value & "|" & g(6, 0).Value)
                        Assert.Equal("50|2.000|8", f.LBL_QTD.Text & "|" & f.LblValTot.Text & "|" & f.LBL_DEVOLVER.Text)
                        ' Saved again after the reload: the dealer's return is shown, not stored as the fichário's own.
                        Editar(g, 3, 1, "10")
                        f.Btn_atualizar.PerformClick()
                        Assert.Equal("8,00", g(6, 0).Value)
                    End Sub)
                Dim vistos = Dialogos(Sub() ficha.BTN_FICHALHO.PerformClick())
                Dim outra = Forms.FrmCaixaFichalho
                Assert.Equal("Joao|50|8", outra.DgvDevolucaoDealer(1, 0).Value & "|" & outra.LBL_QTD.Text & "|" & outra.LBL_DEVOLVER.Text)
                Assert.Single(vistos)
            End Sub)
        Assert.Equal("25,00|40|Mesa1;100,00|10|Mesa1", Linhas("SELECT fi_valor, fi_qtd, fi_usuario FROM fichalho ORDER BY fi_valor"))
        Assert.Equal("Joao|Mesa1|25,00|8,00", Linhas("SELECT fd_nome, fd_usuario, ifd_valor, fd_devol FROM fichas_devol_por_dealer JOIN itens_fichas_devol_por_dealer ON ifd_fd_id = fd_id"))
        Assert.Equal("caixa1", Controle.USUARIO)
    End Sub

    ''' <summary>A client's returned chips (FrmFicha, on closing with chips back) go to a fichário and are totalled by value.</summary>
    <Fact>
    Sub FicharioClienteTotalizaDevolvidas()
        Fichalho()
        Ambiente.Sql(Banco, "INSERT INTO fichalho (fi_cx_id, fi_nome, fi_valor, fi_qtd, fi_usuario) VALUES (10, 'FICHAS', 100, 10, 'Mesa1')")
        Forms.FrmFicha.nome = "Ana"
        NaTela(Of Controle.Fichario_cliente)(
            Sub() Forms.Fichario_cliente.ShowDialog(),
            Sub(f)
                Editar(f.dgv_filhasusuario, 4, 0, "3")
                Editar(f.dgv_filhasusuario, 4, 1, "2")
            End Sub)
        Assert.Equal(275, Forms.Fichario_cliente.DEVOL_CLIENTES)
        Assert.Equal("Ana|Mesa1|25,00|3,00;Ana|Mesa1|100,00|2,00", Linhas("SELECT fd_nome, fd_usuario, ifd_valor, fd_devol FROM fichas_devol_por_dealer JOIN itens_fichas_devol_por_dealer ON ifd_fd_id = fd_id"))
    End Sub

    ''' <summary>The text of the PDF the print queue writes after <paramref name="desde"/> that holds <paramref name="marca"/>.</summary>
    Private Shared Function Impresso(desde As Date, marca As String) As String
        For i = 1 To 150
            For Each pdf In New IO.DirectoryInfo("/tmp/poker-pdf").GetFiles("*.pdf").Where(Function(a) a.LastWriteTime >= desde)
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{pdf.FullName}"" -") With {.RedirectStandardOutput = True, .RedirectStandardError = True, .UseShellExecute = False})
                Dim texto = p.StandardOutput.ReadToEnd()
                If texto.Contains(marca) Then Return texto
            Next
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    ''' <summary>Register 10 open: Ana (card 7) owes 100 chips.</summary>
    Private Shared Sub CartaoAberto()
        Entrar()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (10, '2031-03-03', 'A'); INSERT INTO cartao (ca_numero, ca_cpf, ca_cx_id) VALUES (7, '111', 10); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_status, mo_quantidade, mo_valor, mo_usuario) VALUES (7, '111', 10, 4, 'F', 'A', 100, 1, 'caixa1')")
        Forms.FrmMenuPrincipal.Timer2_Tick(Nothing, Nothing)
    End Sub

    Private Shared Sub Fechamento(acao As Action(Of Controle.FrmFechamento))
        NaTela(Sub() Forms.FrmMenuPrincipal.CartõesAbertasToolStripMenuItem.PerformClick(), acao)
    End Sub

    ''' <summary>Picks a debt's row, a payment type and the amounts, and settles it.</summary>
    Private Shared Sub Escolher(f As Controle.FrmFechamento, despesa As String)
        Dim g = f.Dgv_fechamento
        Dim linha = Function() Enumerable.Range(0, g.RowCount).First(Function(r) g(2, r).Value = despesa)
        Grade(g, "OnCellClick", 2, linha())
        Grade(g, "OnCellContentClick", 2, linha())
    End Sub

    Private Shared Sub Fechar(f As Controle.FrmFechamento, despesa As String, tipo As String, valor As String, Optional devolvidas As String = "")
        Escolher(f, despesa)
        f.CbxPagoFech.SelectedIndex = f.CbxPagoFech.FindStringExact(tipo)
        f.fr_dinheiro_4.Text = valor
        f.fr_devolvidas_6.Text = devolvidas
        f.btn_fechar.PerformClick()
    End Sub

    ''' <summary>
    ''' Menu CARTÕES ABERTOS: the open card's chip debt is listed, its statement printed, and it is settled
    ''' in cash with chips returned: the closing row takes the cash less the change, and the card's rows close.
    ''' </summary>
    <Fact>
    Sub FechamentoImprimeEFechaFichas()
        CartaoAberto()
        Ambiente.Sql(Banco, "INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (2, 'Freeroll', 'T'); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_status, mo_quantidade, mo_valor, mo_entrada) VALUES (7, '111', 10, 2, 'T', 'A', 1, 50, 1)")
        Dim inicio = Now.AddSeconds(-1)
        Dim recibos As New List(Of String)
        Fechamento(
            Sub(f)
                Dim g = f.Dgv_fechamento
                Assert.Equal("Aninha-Ana|FICHA|100,00|7;Aninha-Ana|TORNEIO|50,00|7", String.Join(";", Enumerable.Range(0, 2).Select(Function(r) String.Join("|", g(1, r).Value, g(2, r).Value, g(3, r).Value, g(6, r).Value)).OrderBy(Function(x) x)))
                For Each despesa In {"FICHA", "TORNEIO"}
                    Escolher(f, despesa)
                    f.Btn_Imprimir.PerformClick()
                Next
                recibos.Add(Impresso(inicio, "CONSUMO FICHAS"))
                recibos.Add(Impresso(inicio, "CONSUMO TORNEIO"))
                Fechar(f, "FICHA", "Dinheiro", "100", "20")
                Assert.Equal("TORNEIO", g(2, 0).Value)
            End Sub)
        Assert.Matches("Cliente: 7 -Ana(.|\n)*CASH GAME +100(.|\n)*SALDO TOTAL +100", recibos(0))
        Assert.Matches("Cliente: 7 -Ana(.|\n)*Entrada +R\$ 50(.|\n)*SALDO TOTAL +R\$ 50", recibos(1))
        Assert.Equal("F|F|80,00|20,00|Dinheiro|F", Linhas("SELECT mo_ma_status, mo_status, mo_pago, mo_devolvidas, mo_tipo_pagamento FROM movimento WHERE mo_codmat = 0") & "|" & Linhas("SELECT mo_status FROM movimento WHERE mo_codmat = 4"))
    End Sub

    ''' <summary>
    ''' Vales (IOUs) of earlier registers: the client's open vales are listed, those chosen are settled with a
    ''' payment type, and each settled vale gets its line in the open register's report.
    ''' </summary>
    <Fact>
    Sub FechamentoQuitaValesDeOutrosCaixas()
        CartaoAberto()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (8, '2031-03-01', 'F'), (9, '2031-03-02', 'F'); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_status, mo_quantidade, mo_valor, mo_vale, mo_tipo_pag, mo_tipo_pagamento) VALUES " &
                     "(5, '111', 8, 0, 'M', 'V', 0, 1, 30.5, 3, 'Vale'), (6, '111', 9, 0, 'F', 'V', 0, 1, 20, 3, 'Vale')")
        Fechamento(
            Sub(f)
                f.Cbo_clientes.Text = "Ana Aninha - 111"
                Disparar(f.Cbo_clientes, "OnLeave", EventArgs.Empty)
                Assert.Equal("R$ 50,50", f.txtTotalVale.Text)
                f.CbTipo_FechamentoVale.SelectedIndex = f.CbTipo_FechamentoVale.FindStringExact("Dinheiro")
                f.DgvListadoVale.SelectAll()
                f.btnFechamentoVale.PerformClick()
                Assert.Equal(0, f.DgvListadoVale.RowCount)
            End Sub)
        Assert.Equal("0,00|Dinheiro;0,00|Dinheiro", Linhas("SELECT mo_vale, mo_tipo_pagamento FROM movimento WHERE mo_cx_id < 10"))
        Assert.Equal("10|M|30,50;10|F|20,00", Linhas("SELECT rc_cx_id, rc_ma_status, rc_valor FROM relatorio_caixa"))
    End Sub

    ''' <summary>
    ''' A tournament vale's receipt (the vales' menu Imprimir, after a right click on its row) prints each movement
    ''' with its time, also one recorded at midnight.
    ''' </summary>
    <Fact>
    Sub FechamentoImprimeValeDeTorneioComHora()
        CartaoAberto()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (9, '2031-03-02', 'F'); INSERT IGNORE INTO material (ma_codmat, ma_nome, ma_status) VALUES (3, 'Sit and Go', 'T'); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_status, mo_quantidade, mo_valor, mo_entrada, mo_vale, mo_tipo_pag, mo_tipo_pagamento, mo_data) VALUES " &
                     "(6, '111', 9, 3, 'T', 'V', 1, 50, 1, 50, 3, 'Vale', '2031-03-02 00:00:00')")
        Dim inicio = Now.AddSeconds(-1)
        Fechamento(
            Sub(f)
                f.Cbo_clientes.Text = "Ana Aninha - 111"
                Disparar(f.Cbo_clientes, "OnLeave", EventArgs.Empty)
                Disparar(f.DgvListadoVale, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(0, 0, 0, 0, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
                f.ImprimirToolStripMenuItem.PerformClick()
            End Sub)
        Assert.Matches("00:00:00 +Entrada +R\$ 50", Impresso(inicio, "Cliente: 6"))
    End Sub

    ''' <summary>
    ''' A client's membership and social-action dues of the open register are listed and settled with a payment type;
    ''' searched by the nickname afterwards, the client shows only the debt still open.
    ''' </summary>
    <Fact>
    Sub FechamentoQuitaAssociadoEAcaoSocial()
        CartaoAberto()
        Ambiente.Sql(Banco, "DELETE FROM relatorio_associados; DELETE FROM relatorio_acaosocial; INSERT INTO relatorio_associados (ra_cpf, ra_cx_id, ra_valor_assoc) VALUES ('111', 10, 50); " &
                     "INSERT INTO relatorio_acaosocial (rac_cpf, rac_cx_id, rac_valor) VALUES ('111', 10, 10)")
        Fechamento(
            Sub(f)
                For Each despesa In {"ASSOCIADOS", "ACAO SOCIAL"}
                    Dim linha = Enumerable.Range(0, f.Dgv_fechamento.RowCount).First(Function(r) f.Dgv_fechamento(2, r).Value = despesa)
                    Grade(f.Dgv_fechamento, "OnCellClick", 2, linha)
                    Grade(f.Dgv_fechamento, "OnCellContentClick", 2, linha)
                    f.CbTipo_FechamentoAssoAcSo.SelectedIndex = f.CbTipo_FechamentoAssoAcSo.FindStringExact("Cartão Débito")
                    f.btnFecharAssociado.PerformClick()
                Next
                Assert.Equal("FICHA", String.Join(",", Enumerable.Range(0, f.Dgv_fechamento.RowCount).Select(Function(r) f.Dgv_fechamento(2, r).Value)))
                f.TxtSearch.Text = "Aninha"
                Assert.Equal("Aninha-Ana|FICHA", String.Join(",", Enumerable.Range(0, f.Dgv_fechamento.RowCount).Select(Function(r) f.Dgv_fechamento(1, r).Value & "|" & f.Dgv_fechamento(2, r).Value)))
            End Sub)
        Assert.Equal("1|caixa1|2;1|caixa1|2", Linhas("SELECT ra_fechamento, ra_usuario, ra_tipopag FROM relatorio_associados UNION ALL SELECT rac_fechamento, ra_usuario, ra_tipopag FROM relatorio_acaosocial"))
        Assert.Equal("1", Linhas("SELECT cl_pago FROM cliente WHERE cl_cpf = '111'"))
    End Sub

    ''' <summary>
    ''' All registers' open cards (Chk_Todos_Caixa); a comma alone typed as the amount counts as zero; a part
    ''' payment keeps the card open with the rest owed, and paying the rest by Vale leaves its rows as vales (status V).
    ''' </summary>
    <Fact>
    Sub FechamentoTodosOsCaixasParcialEVale()
        CartaoAberto()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (9, '2031-03-02', 'F'); INSERT INTO cartao (ca_numero, ca_cpf, ca_cx_id) VALUES (3, '222', 9); " &
                     "INSERT INTO material (ma_codmat, ma_nome, ma_status) VALUES (1, 'Chopp', 'M'); " &
                     "INSERT INTO movimento (mo_cartao, mo_cpf, mo_cx_id, mo_codmat, mo_ma_status, mo_status, mo_quantidade, mo_valor) VALUES (3, '222', 9, 1, 'M', 'A', 2, 15)")
        Dim despesas = Function(g As DataGridView) String.Join(";", Enumerable.Range(0, g.RowCount).Select(Function(r) g(2, r).Value & "|" & g(3, r).Value))
        Fechamento(
            Sub(f)
                Assert.Equal("FICHA|100,00", despesas(f.Dgv_fechamento))
                f.Chk_Todos_Caixa.Checked = True
                Assert.Equal("FICHA|100,00;BAR|30,00", despesas(f.Dgv_fechamento))
                Escolher(f, "BAR")
                f.fr_dinheiro_4.Text = ","
                Disparar(f.fr_dinheiro_4, "OnLeave", EventArgs.Empty)
                Assert.Equal("0,00", f.fr_dinheiro_4.Text)
                Fechar(f, "BAR", "Dinheiro", "10")
                Assert.Equal("BAR|20,00", despesas(f.Dgv_fechamento))
                Fechar(f, "BAR", "Vale", "20")
                Assert.Equal(0, f.Dgv_fechamento.RowCount)
            End Sub)
        Assert.Equal("V|0,00|0,00;V|10,00|0,00;V|20,00|20,00", Linhas("SELECT mo_status, mo_pago, mo_vale FROM movimento WHERE mo_cx_id = 9 ORDER BY mo_id"))
    End Sub

    ''' <summary>
    ''' A client's debts (FrmFicha's Dívida): each movement with its balance, also when opened again; a movement's
    ''' note (FrmFicha's Observação) is read and saved when the form closes.
    ''' </summary>
    <Fact>
    Sub DividaDoClienteEObservacaoDoMovimento()
        CartaoAberto()
        Ambiente.Sql(Banco, "UPDATE movimento SET mo_quantidade = 1, mo_valor = 100, mo_pago = 40, mo_data = '2031-03-03 21:00', mo_observacao = 'mesa 2'")
        Forms.FrmFicha.cpf = "111"
        For vez = 1 To 2
            NaTela(Of Controle.Frm_divida)(Sub() Forms.Frm_divida.ShowDialog(),
                Sub(f) Assert.Equal("03-03-2031|100,00|40,00|60,00|mesa 2", String.Join("|", Enumerable.Range(2, 5).Select(Function(c) f.drg_divida(c, 0).Value))))
        Next
        Dim o = Forms.FrmObservacoa
        o.CxId = 10
        o.Cartao = 7
        o.Cpf = "111"
        NaTela(Of Controle.FrmObservacoa)(Sub() o.ShowDialog(),
            Sub(f)
                Assert.Equal("mesa 2", f.TxtObservacao.Text)
                f.TxtObservacao.Text = "mesa 5"
            End Sub)
        Assert.Equal("mesa 5", Valor("SELECT mo_observacao FROM movimento"))
    End Sub
End Class
