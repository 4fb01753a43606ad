Imports System.IO
Imports System.Reflection
Imports Pedidos

''' <summary>
''' What the Pedidos tests share: the test database with a club, two waiters, an open caixa, two
''' cards, a printer (the PDF queue) and products; the connection the login opens; and mouse clicks
''' raised through the controls' own events.
''' </summary>
Public Module Uteis
    Public Const Banco As String = "teste_pedidos"
    Private pronto As Boolean

    Public Sub Preparar()
        If pronto Then Exit Sub
        Ambiente.Preparar(Banco)
        Ambiente.Sql(Banco, "INSERT INTO empresas (codigo, e_nome) VALUES (1, 'Clube Teste');
            INSERT INTO func_garcom (fc_id, fc_apelido, fc_senha) VALUES (1, 'Zeca', '1234'), (2, 'Ana-Maria', '55');
            INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (1, CURDATE(), 'A');
            INSERT INTO cliente (cl_cpf, cl_nome, cl_apelido) VALUES ('111', 'Pedro Alves', 'Pedrão'), ('222', 'Maria Souza', ''), ('333', 'Carla Dias', 'Carlinha');
            INSERT INTO cartao (ca_numero, ca_cx_id, ca_cpf) VALUES (7, 1, '111'), (8, 1, '222'), (9, 1, '333'), (10, 1, '333'), (11, 1, '111');
            INSERT INTO impressora (imp_codigo, imp_nome, imp_endere_red) VALUES (1, 'Bar', 'PDF');
            INSERT INTO subgrupo_produtos (sgp_codigo, spg_gp_codigo, spg_nome) VALUES (1, 1, 'Cervejas'), (2, 1, 'Refrigerantes');
            INSERT INTO material (ma_codmat, ma_nome, ma_grupo, ma_subgrupo, ma_venda) VALUES (1, 'Chopp', 1, 1, 8.50), (2, 'Coca-Cola', 1, 2, 6.00), (3, 'X-Burger', 2, 0, 22.00);")
        PorGrupos()
        MysqlLocalConexao()
        Login.Ler_empresa()
        pronto = True
    End Sub

    ''' <summary>Bebidas prints at the bar; Lanches has no printer.</summary>
    Public Sub PorGrupos()
        Ambiente.Sql(Banco, "INSERT INTO grupo_produtos (gr_codigo, gr_nome, gr_imp_codigo) VALUES (1, 'Bebidas', 1), (2, 'Lanches', 0)")
    End Sub

    Public ReadOnly Property Login As Frm_Logim_garcom
        Get
            Return Pedidos.My.MyProject.Forms.Frm_Logim_garcom
        End Get
    End Property

    Public ReadOnly Property Terminal As Frm_Transacao_garcao
        Get
            Return Pedidos.My.MyProject.Forms.Frm_Transacao_garcao
        End Get
    End Property

    ''' <summary>A waiter logs in on the login form; returns the messages shown.</summary>
    Public Function Entrar(apelido As String, senha As String) As List(Of String)
        Login.CboGarcons.Text = apelido
        Login.TxtSenha.Text = senha
        Return Responder(Sub() Clicar(Login.BtnEntrar))
    End Function

    ''' <summary>
    ''' Ambiente.ResponderDialogos, with the message of Mono's MessageBox too (it draws its text, kept
    ''' in the field msgbox_text, instead of putting it in a control).
    ''' </summary>
    Public Function Responder(acao As Action, Optional resposta As DialogResult = DialogResult.OK) As List(Of String)
        Dim vistos As New List(Of String)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                        Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        vistos.Add(f.Text & ": " & If(campo Is Nothing, "", campo.GetValue(f)))
                        f.DialogResult = resposta
                    Next
                End Sub
            relogio.Start()
            acao()
            relogio.Stop()
        End Using
        Return vistos
    End Function

    ''' <summary>Logs Zeca in and shows card <paramref name="cartao"/> with a new, empty order.</summary>
    Public Sub NoCartao(cartao As String)
        If Not Terminal.Visible OrElse Terminal.mo_numero_garcom <> 1 Then Entrar("Zeca", "1234")
        Terminal.Txt_Cartão.Text = ""
        Terminal.Txt_Cartão.Text = cartao
    End Sub

    ''' <summary>A mouse click: Click, then MouseClick, as the control raises them.</summary>
    Public Sub Clicar(c As Control)
        Disparar(c, "OnClick", EventArgs.Empty)
        Disparar(c, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ''' <summary>The grid's rows as text, cells joined by "|".</summary>
    Public Function Linhas(g As DataGridView) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))).ToList()
    End Function

    Public Sub Disparar(alvo As Object, metodo As String, args As EventArgs)
        alvo.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(alvo, {args})
    End Sub

    ''' <summary>Clicks the button whose text is <paramref name="texto"/> in a panel of the terminal.</summary>
    Public Sub Botao(painel As Control, texto As String)
        Clicar(painel.Controls.Cast(Of Control).Single(Function(b) b.Text = texto))
    End Sub

    ''' <summary>Runs <paramref name="abrir"/>; when a modal form opens, hands it to <paramref name="responder"/>.</summary>
    Public Sub NoDialogo(abrir As Action, responder As Action(Of Form))
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick,
                Sub()
                    Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal)
                    If f IsNot Nothing Then relogio.Stop() : responder(f)
                End Sub
            relogio.Start()
            abrir()
            relogio.Stop()
        End Using
    End Sub

    ''' <summary>Types <paramref name="digitos"/> on the touch keypad and presses OK.</summary>
    Public Sub Teclar(teclado As Form, digitos As String)
        For Each d In digitos
            Dim b = teclado.Controls.Find("Button" & d, True)(0)
            teclado.ActiveControl = b
            Clicar(b)
        Next
        Clicar(teclado.Controls.Find("Btn_OK", True)(0))
    End Sub

    ''' <summary>Runs <paramref name="acao"/>; returns the text of the tickets it printed to the PDF queue.</summary>
    Public Function Bilhetes(acao As Action) As List(Of String)
        Dim pasta As New DirectoryInfo(If(Environment.GetEnvironmentVariable("POKER_PDF_DIR"), "/tmp/poker-pdf"))
        Dim antes = pasta.GetFiles("*.pdf").Select(Function(f) f.Name).ToList()
        acao()
        Dim textos As New List(Of String)
        For espera = 1 To 50
            Threading.Thread.Sleep(200)
            textos.Clear()
            For Each pdf In pasta.GetFiles("*.pdf").Where(Function(f) Not antes.Contains(f.Name))
                Using p = Process.Start(New ProcessStartInfo("pdftotext", $"-layout -enc UTF-8 ""{pdf.FullName}"" -") With {.RedirectStandardOutput = True, .UseShellExecute = False, .StandardOutputEncoding = Text.Encoding.UTF8})
                    Dim texto = p.StandardOutput.ReadToEnd()
                    If texto.Contains("PEDIDO(S)") Then textos.Add(texto)
                End Using
            Next
            If textos.Count > 0 AndAlso espera > 5 Then Exit For
        Next
        Return textos
    End Function
End Module
