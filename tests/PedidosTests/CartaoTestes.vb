Imports Pedidos

Public Class CartaoTestes
    ''' <summary>
    ''' xUnit builds this class anew for each test, but Preparar seeds the database only once per
    ''' run, so rows and settings a test changes carry into later tests unless it restores them.
    ''' </summary>
    Public Sub New()
        Uteis.Preparar()
    End Sub

    <Fact>
    Public Sub Cartao_mostra_o_cliente_os_pedidos_do_garcom_e_o_saldo()
        ' Card 7 holds two orders by waiter 1 and one, order 3, by waiter 2; only 10 of the total
        ' is paid.
        Ambiente.Sql(Banco, "INSERT INTO movimento (mo_cartao, mo_codmat, mo_quantidade, mo_valor, mo_pago, mo_cpf, mo_cx_id, mo_ma_status, mo_numero_pedido, mo_numero_garcom) VALUES
            (7, 1, 2, 8.50, 10, '111', 1, 'M', 1, 1), (7, 3, 1, 22, 0, '111', 1, 'M', 2, 1), (7, 2, 1, 6, 0, '111', 1, 'M', 3, 2)")
        NoCartao("7")
        Assert.Equal("Pedrão-Pedro Alves - 7", Terminal.Cbo_Nome_Cliente.Text)
        ' Only waiter 1's orders are shown: order 1 is 2 × 8,50 = 17,00 and order 2 is 22,00, so
        ' the total is 39,00; order 3's 6,00 belongs to waiter 2 and is counted nowhere.
        Assert.Equal({"1|17,00", "2|22,00", "TOTAIS|39,00"}, Linhas(Terminal.Dgvmovimento))
        ' The debt is the total minus the amount paid: 39,00 − 10,00 = 29,00.
        Assert.Equal({"39,00", "10,00", "29,00"}, {Terminal.Lbl_total_consumindo.Text, Terminal.Lbl_total_pago.Text, Terminal.Txt_total_divida.Text})

        ' Unknown, or handed out in a caixa no longer open: no customer.
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (2, '2000-01-01', 'F'); INSERT INTO cartao (ca_numero, ca_cx_id, ca_cpf) VALUES (12, 2, '111')")
        ' Card 99 has no cartao row; card 12 exists, but its caixa 2 has status F.
        For Each cartao In {"99", "12"}
            Terminal.Txt_Cartão.Text = cartao
            Assert.Equal("", Terminal.Cbo_Nome_Cliente.Text)
        Next
    End Sub

    <Fact>
    Public Sub Cartao_pelo_nome_ou_pelo_teclado_touch()
        NoCartao("")
        Terminal.Cbo_Nome_Cliente.Text = "Maria Souza - 8"
        Disparar(Terminal.Cbo_Nome_Cliente, "OnLeave", EventArgs.Empty)
        Assert.Equal("8", Terminal.Txt_Cartão.Text)
        Assert.Equal("Maria Souza - 8", Terminal.Cbo_Nome_Cliente.Text)

        ' A double click opens the keypad as a modal form; Teclar presses key 7 and then OK on it.
        NoDialogo(Sub() Disparar(Terminal.Txt_Cartão, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)), Sub(f) Teclar(f, "7"))
        Assert.Equal("Pedrão-Pedro Alves - 7", Terminal.Cbo_Nome_Cliente.Text)

        ' A single click opens the keypad only on a touch screen (empresas.e_touch = 1).
        Clicar(Terminal.Txt_Cartão)
        ' Here e_touch is still 0, so the click opens nothing and the card stays 7.
        Assert.Equal("7", Terminal.Txt_Cartão.Text)
        Ambiente.Sql(Banco, "UPDATE empresas SET e_touch = 1")
        ' Re-reads the company row so that the changed e_touch is used.
        Login.Ler_empresa()
        Try
            NoDialogo(Sub() Clicar(Terminal.Txt_Cartão), Sub(f) Teclar(f, "8"))
        Finally
            ' Restored even when the test fails, because the setting outlives this test.
            Ambiente.Sql(Banco, "UPDATE empresas SET e_touch = 0")
            Login.Ler_empresa()
        End Try
        Assert.Equal("Maria Souza - 8", Terminal.Cbo_Nome_Cliente.Text)
    End Sub

    ''' <summary>The caixa is closed while the terminal is open: its cards no longer show a customer.</summary>
    <Fact>
    Public Sub Caixa_fechado_com_o_terminal_aberto_nao_mostra_o_cliente()
        NoCartao("7")
        Assert.Equal("Pedrão-Pedro Alves - 7", Terminal.Cbo_Nome_Cliente.Text)
        ' Closing caixa 1 leaves card 7's cartao row in place; retyping the card through NoCartao
        ' makes the terminal look it up again.
        Ambiente.Sql(Banco, "UPDATE caixa SET cx_status = 'F' WHERE cx_id = 1")
        Try
            NoCartao("7")
            Assert.Equal("", Terminal.Cbo_Nome_Cliente.Text)
        Finally
            ' Reopened because all five seeded cards, 7 to 11, belong to caixa 1.
            Ambiente.Sql(Banco, "UPDATE caixa SET cx_status = 'A' WHERE cx_id = 1")
        End Try
    End Sub
End Class
