Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports Controle

''' <summary>
''' Clients (FrmClientes, menu CADASTROS › CLIENTES): list and search, save, delete, the entry and exit
''' switches, the photo, the address from the postal code, e-mail to clients, the list to Excel and the
''' import from the club's site.
''' </summary>
Public Class ClientesTests
    Friend Const Banco As String = "teste_controle"

    ''' <summary>Connects as the login does: company 7001 (its photo folder), user caixa1, an open caixa.</summary>
    Friend Shared Function Conectar() As Integer
        CultureInfo.DefaultThreadCurrentCulture = New CultureInfo("pt-BR")
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.DefaultThreadCurrentCulture
        Ambiente.Preparar(Banco)
        If Not ConectarLocal Then MysqlLocalConexao()
        Dim fotos = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fotos_clientes")
        Directory.CreateDirectory(fotos)
        Ambiente.Sql(Banco, "DELETE FROM empresas; INSERT INTO empresas (codigo, e_nome, e_pasta_fotos_cliente) VALUES (7001, 'Clube', '" & fotos & "')")
        PastaFotoCliente = fotos
        CodigoEmp = "7001"
        MetodoConexao.USUARIO = "caixa1"
        FrmAccessoSist.tela_1 = 1
        FrmAccessoSist.tela_6 = 1
        Dim aberto = Ambiente.Sql(Banco, "SELECT cx_id FROM caixa WHERE cx_status='A'")
        If aberto.Rows.Count = 0 Then
            Ambiente.Sql(Banco, "INSERT INTO caixa (cx_data, cx_status) VALUES ('2032-09-01', 'A')")
            aberto = Ambiente.Sql(Banco, "SELECT cx_id FROM caixa WHERE cx_status='A'")
        End If
        Dim menu = Controle.My.MyProject.Forms.FrmMenuPrincipal
        menu.codigo_empresa = 7001
        menu.caixa_id = CInt(aberto.Rows(0)(0))
        Return menu.caixa_id
    End Function

    ''' <summary>Clients Ana (member for 40 days), Bruno (member for 5 days) and Carla, and the client screen opened.</summary>
    Friend Shared Function Abrir() As FrmClientes
        Conectar()
        Ambiente.Sql(Banco, "DELETE FROM cliente; DELETE FROM cartao WHERE ca_cpf IN ('111','222','333');" &
            "INSERT INTO cliente (cl_cpf, cl_nome, cl_apelido, cl_email, cl_telefone, cl_datanasc, cl_estado, cl_associa_data_hora) VALUES " &
            "('111', 'Ana Lima', 'Aninha', 'ana@clube.com.br', '51999990000', '1990-05-06', 1, NOW() - INTERVAL 40 DAY)," &
            "('222', 'Bruno Reis', 'Bru', 'bruno@clube.com.br', '51999990001', '1985-11-20', 1, NOW() - INTERVAL 5 DAY)," &
            "('333', 'Carla Dias', 'Carlinha', '', '51999990002', '2000-01-31', 0, '0000-00-00 00:00:00')")
        Dim f = Controle.My.MyProject.Forms.FrmClientes
        Responder(Sub() f.Show())
        Return f
    End Function

    ''' <summary>
    ''' Runs <paramref name="acao"/>; each modal dialog it opens is answered with the next of
    ''' <paramref name="respostas"/>: a DialogResult, the name of the dialog's button to click or what to do
    ''' with it (OK when none is left). Returns the texts seen, a MessageBox's own text too (Mono keeps it in msgbox_text).
    ''' </summary>
    Friend Shared Function Responder(acao As Action, ParamArray respostas As Object()) As List(Of String)
        Dim vistos As New List(Of String)
        Dim fila As New Queue(Of Object)(respostas)
        Dim idade As New Dictionary(Of Form, Integer)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                        Dim resposta = If(fila.Count > 0, fila.Peek(), DialogResult.OK)
                        idade(f) = If(idade.ContainsKey(f), idade(f), 0) + 1
                        ' A file dialog is answered once its folder view has settled: Mono's thumbnail thread
                        ' deadlocks a close that comes while it works.
                        If TypeOf resposta Is Action(Of Form) AndAlso idade(f) < 8 Then Continue For
                        If fila.Count > 0 Then fila.Dequeue()
                        Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        vistos.Add(f.Text & ": " & If(campo Is Nothing, "", campo.GetValue(f)))
                        If TypeOf resposta Is Action(Of Form) Then
                            DirectCast(resposta, Action(Of Form))(f)
                        ElseIf TypeOf resposta Is String Then
                            DirectCast(f.Controls.Find(CStr(resposta), True).Single(), Button).PerformClick()
                        Else
                            f.DialogResult = DirectCast(resposta, DialogResult)
                        End If
                    Next
                End Sub
            relogio.Start()
            acao()
            relogio.Stop()
        End Using
        Return vistos
    End Function

    Friend Shared Function Valor(sql As String) As String
        Dim t = Ambiente.Sql(Banco, sql)
        Return String.Join(";", t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v, CultureInfo.InvariantCulture)))))
    End Function

    Private Shared Function Nomes(f As FrmClientes) As String
        Return String.Join(",", f.DgvClientes.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Nome").Value))
    End Function

    ''' <summary>The screen lists the clients and the states; a membership older than 30 days has ended; the search filters on every key; Todos lists all again.</summary>
    <Fact>
    Sub ListaBuscaETodos()
        Dim f = Abrir()

        Assert.Equal("Ana Lima,Bruno Reis,Carla Dias", Nomes(f))
        Assert.Equal("3", f.txtCount.Text)
        Assert.Contains("RS", f.fr_UF.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("SQL_SIG_UF"))))
        Assert.Equal("111|0;222|1;333|0", Valor("SELECT cl_cpf, cl_estado FROM cliente ORDER BY cl_cpf"))

        f.txtSearch.Text = "r"
        Assert.Equal("Bruno Reis,Carla Dias", Nomes(f))
        f.txtSearch.Text = "carli"
        Assert.Equal("Carla Dias", Nomes(f))
        f.btn_todos.PerformClick()
        Assert.Equal(3, f.DgvClientes.RowCount)
        f.Close()
    End Sub

    ''' <summary>Clicks row <paramref name="linha"/> of a grid, as the user does to load its record.</summary>
    Friend Shared Sub Clicar(grade As DataGridView, linha As Integer)
        Responder(Sub() grade.Focus())
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grade, {New DataGridViewCellEventArgs(1, linha)})
    End Sub

    ''' <summary>
    ''' A new member, with the company suggesting document and card and linking new clients to the open caixa:
    ''' the client takes the next document and card numbers, gets a card in the caixa and the membership row
    ''' (fee with cents); clicked in the grid and saved again, the same row is updated.
    ''' </summary>
    <Fact>
    Sub SalvarNovoSugereDocumentoECartaoVinculaAoCaixaEAtualiza()
        Dim f = Abrir()
        Dim caixa = Conectar()
        Ambiente.Sql(Banco, "UPDATE cliente SET cl_cartao=41 WHERE cl_cpf='222'; UPDATE empresas SET e_vincular_cliente=1; DELETE FROM relatorio_associados")
        Controle.My.MyProject.Forms.FrmAccessoSist.e_Sugestao_documento_cliente = 1
        Controle.My.MyProject.Forms.FrmAccessoSist.e_sugestao_cartao_cliente = 1
        Try
            f.fr_nome.Text = "Davi Souza"
            f.fr_telefone.Text = "(51) 99999-0003"
            f.fr_email.Text = "davi@clube.com.br"
            f.Chk_estado.Checked = True
            f.TxtValorAssoc.Text = "150,50"
            Dim vistos = Responder(Sub() f.BtnEditar.PerformClick())

            Assert.Equal(1, vistos.Count)
            Assert.EndsWith("O Número de Cartão do cliente é : 42", vistos(0))
            Assert.Equal("Davi Souza|42|1|150.50", Valor("SELECT cl_nome, cl_cartao, cl_estado, cl_associado_valor FROM cliente WHERE cl_cpf='334'"))
            Assert.Equal("42", Valor($"SELECT ca_numero FROM cartao WHERE ca_cpf='334' AND ca_cx_id={caixa}"))
            Assert.Equal($"{caixa}|150.50|caixa1", Valor("SELECT ra_cx_id, ra_valor_assoc, ra_usuario FROM relatorio_associados WHERE ra_cpf='334'"))
            Assert.Equal(4, f.DgvClientes.RowCount)

            Clicar(f.DgvClientes, 3)
            Assert.Equal("Davi Souza", f.fr_nome.Text)
            f.fr_apelido.Text = "Davizinho"
            Assert.Empty(Responder(Sub() f.BtnEditar.PerformClick()))
            Assert.Equal("Davizinho|1", Valor("SELECT cl_apelido, COUNT(*) FROM cliente WHERE cl_nome='Davi Souza'"))
        Finally
            Controle.My.MyProject.Forms.FrmAccessoSist.e_Sugestao_documento_cliente = 0
            Controle.My.MyProject.Forms.FrmAccessoSist.e_sugestao_cartao_cliente = 0
            Ambiente.Sql(Banco, "UPDATE empresas SET e_vincular_cliente=0; DELETE FROM cartao WHERE ca_cpf='334'")
            f.Close()
        End Try
    End Sub

    ''' <summary>A client with a card or with movements is not deleted; one without, once confirmed, is.</summary>
    <Fact>
    Sub ExcluirRecusaComCartaoOuMovimentoSenaoExclui()
        Dim f = Abrir()
        Dim caixa = Conectar()
        Ambiente.Sql(Banco, $"INSERT INTO cartao (ca_cpf, ca_cx_id, ca_numero) VALUES ('111', {caixa}, 77); DELETE FROM movimento WHERE mo_cpf='222';" &
                     $"INSERT INTO movimento (mo_cpf, mo_cx_id, mo_cartao, mo_codmat, mo_ma_status, mo_status, mo_quantidade, mo_valor) VALUES ('222', {caixa}, 0, 1, 'M', 'A', 1, 10)")
        Try
            For linha = 0 To 1
                Clicar(f.DgvClientes, linha)
                Dim vistos = Responder(Sub() f.BtnDeletar.PerformClick())
                Assert.Equal(1, vistos.Count)
                Assert.StartsWith("ERRO: Cliente possui transaçoes para deleta-lo", vistos(0))
            Next
            Clicar(f.DgvClientes, 2)
            Dim confirmar = Responder(Sub() f.BtnDeletar.PerformClick(), DialogResult.Yes)
            Assert.EndsWith("Excluir o cliente  Carla Dias Carlinha-333 Tem Certeza?", confirmar.Single())
            Assert.Equal("111,222", Valor("SELECT GROUP_CONCAT(cl_cpf ORDER BY cl_cpf) FROM cliente"))
            Assert.Equal("Ana Lima,Bruno Reis", Nomes(f))
        Finally
            Ambiente.Sql(Banco, "DELETE FROM cartao WHERE ca_cpf='111'; DELETE FROM movimento WHERE mo_cpf='222'")
            f.Close()
        End Try
    End Sub

    ''' <summary>The "may not enter" and "may not leave" boxes write the loaded client's switches; loading a client shows them without writing.</summary>
    <Fact>
    Sub NaoPodeEntrarENaoPodeSairGravamNoCliente()
        Dim f = Abrir()
        Ambiente.Sql(Banco, "UPDATE cliente SET cl_pode_sair=1 WHERE cl_cpf='222'")
        Clicar(f.DgvClientes, 1)
        Assert.True(f.ChkNaoPodeSair.Checked)
        Assert.False(f.ChkNaoPodeEntrar.Checked)
        Assert.Equal("0|1", Valor("SELECT cl_pode_entrar, cl_pode_sair FROM cliente WHERE cl_cpf='222'"))

        f.ChkNaoPodeEntrar.Checked = True
        Assert.Equal("1|1", Valor("SELECT cl_pode_entrar, cl_pode_sair FROM cliente WHERE cl_cpf='222'"))
        f.ChkNaoPodeSair.Checked = False
        Assert.Equal("1|0", Valor("SELECT cl_pode_entrar, cl_pode_sair FROM cliente WHERE cl_cpf='222'"))
        Assert.Equal("0|0", Valor("SELECT cl_pode_entrar, cl_pode_sair FROM cliente WHERE cl_cpf='111'"))
        f.Close()
    End Sub

    ''' <summary>Ana has a complement, a paid fee and a group; Carla's nickname, complement, fee, paid flag and group are empty (NULL).</summary>
    Private Shared Sub CamposVaziosNaCarla()
        Ambiente.Sql(Banco, "UPDATE cliente SET cl_complemento='Apto 2', cl_associado_valor=80, cl_pago=1, cl_patota='Quinta' WHERE cl_cpf='111';" &
                     "UPDATE cliente SET cl_apelido=NULL, cl_complemento=NULL, cl_associado_valor=NULL, cl_pago=NULL, cl_patota=NULL WHERE cl_cpf='333'")
    End Sub

    Private Shared Function Opcionais(f As FrmClientes) As String
        Return String.Join("|", f.fr_apelido.Text, f.fr_complemento.Text, f.TxtValorAssoc.Text, f.chkPagoAssociado.Checked, f.Txt_Patota.Text)
    End Function

    ''' <summary>A client clicked after Ana shows his own empty fields, not Ana's, and saving him keeps them empty.</summary>
    <Fact>
    Sub CliqueEmClienteComCamposVaziosNaoMostraOsDoAnterior()
        Dim f = Abrir()
        CamposVaziosNaCarla()
        Clicar(f.DgvClientes, 0)
        Clicar(f.DgvClientes, 2)
        Assert.Equal("||0,00|False|", Opcionais(f))
        Responder(Sub() f.BtnEditar.PerformClick())
        Assert.Equal("|||0.00|0", Valor("SELECT cl_apelido, cl_complemento, cl_patota, cl_associado_valor, cl_pago FROM cliente WHERE cl_cpf='333'"))
        f.Close()
    End Sub

    ''' <summary>A client loaded by typing his document after Ana shows his own empty fields, fee and paid flag, not Ana's.</summary>
    <Fact>
    Sub DocumentoDeClienteComCamposVaziosCarregaOsSeus()
        Dim f = Abrir()
        CamposVaziosNaCarla()
        Clicar(f.DgvClientes, 0)
        f.TxtDocumento.Text = "333"
        Sair(f.TxtDocumento)
        Assert.Equal("Carla Dias", f.fr_nome.Text)
        Assert.Equal("||0,00|False|", Opcionais(f))
        f.Close()
    End Sub

    ''' <summary>A new document typed after viewing Ana, who has a photo, is saved as a client without her photo.</summary>
    <Fact>
    Sub NovoDocumentoAposClienteComFotoGravaSemAFoto()
        Dim f = Abrir()
        Using imagem As New Bitmap(8, 8)
            imagem.Save(Path.Combine(PastaFotoCliente, "ana.png"), Imaging.ImageFormat.Png)
        End Using
        Ambiente.Sql(Banco, "UPDATE cliente SET cl_foto='ana.png' WHERE cl_cpf='111'")
        Clicar(f.DgvClientes, 0)
        f.TxtDocumento.Text = "444"
        Sair(f.TxtDocumento)
        f.fr_nome.Text = "Eva Rocha"
        f.fr_telefone.Text = "51999990004"
        Responder(Sub() f.BtnEditar.PerformClick())
        Assert.Equal("Eva Rocha|", Valor("SELECT cl_nome, cl_foto FROM cliente WHERE cl_cpf='444'"))
        f.Close()
    End Sub

    ''' <summary>Raises a control's Leave, as moving to the next field does.</summary>
    Friend Shared Sub Sair(c As Control)
        GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Leaving the postal code asks the postal-code service (its stand-in, stubs/cep): a known code fills
    ''' street, district, city and state; an unknown one leaves what was typed.
    ''' </summary>
    <Fact>
    Sub CepPreencheEnderecoEDesconhecidoMantem()
        Dim f = Abrir()
        f.TxtCep.Text = "90010000"
        Sair(f.TxtCep)
        Assert.Equal("DOS ANDRADAS|CENTRO HISTÓRICO|Porto Alegre|RS", String.Join("|", f.fr_endereco.Text.ToUpper(), f.fr_bairro.Text.ToUpper(), f.Fr_cidade.Text, f.fr_UF.Text))

        f.fr_endereco.Text = "Rua Sete"
        f.fr_bairro.Text = "Moinhos"
        f.TxtCep.Text = "99999999"
        Sair(f.TxtCep)
        Assert.Equal("Rua Sete|Moinhos|Porto Alegre|RS", String.Join("|", f.fr_endereco.Text, f.fr_bairro.Text, f.Fr_cidade.Text, f.fr_UF.Text))
        f.Close()
    End Sub

    ''' <summary>
    ''' E-mail to the selected client: with no email.ini the screen asks for the settings (FrmConfiguracoesEmail,
    ''' which writes email.ini for the SMTP stand-in, stubs/smtp); then, after a search, the message goes to the
    ''' selected client's address and the stand-in keeps it.
    ''' </summary>
    <Fact>
    Sub EmailVaiAoClienteSelecionadoPeloServidorDoEmailIni()
        Dim f = Abrir()
        File.Delete("email.ini")
        Dim assunto = "Torneio " & Guid.NewGuid().ToString("N")
        Try
            f.fr_email_de.Text = "clube@clube.com.br"
            Dim vistos = Responder(Sub() f.Btn_EnviaEmail.PerformClick())
            Assert.Equal(2, vistos.Count)
            Assert.EndsWith("Favor configurar a sua conta de email para poder esta opção.", vistos(0))

            Dim config = Controle.My.MyProject.Forms.FrmConfiguracoesEmail
            config.Show()
            config.TxtPorta.Text = "2525"
            config.TxtServidor.Text = "127.0.0.1"
            config.TxtConta.Text = "clube@clube.com.br"
            config.TxtSenha.Text = "segredo"
            config.BtnEditar.PerformClick()
            config.Close()
            Assert.Equal({"2525", "127.0.0.1", "clube@clube.com.br", "segredo", "False"}, File.ReadAllLines("email.ini"))

            f.txtSearch.Text = "bru"
            f.DgvClientes.Rows(0).Selected = True
            f.fr_email_assunto.Text = assunto
            f.fr_email_msg.Text = "Quinta tem torneio."
            vistos = Responder(Sub() f.Btn_EnviaEmail.PerformClick())

            Assert.Equal({"SUCESSO:  Terminado enviados:1"}, vistos)
            Assert.EndsWith("-Bruno Reis", f.fr_enviando.Text)
            Dim mail = Directory.GetFiles(Path.Combine(If(Environment.GetEnvironmentVariable("POKER_MAIL_DIR"), "/tmp/poker-mail"), "new")).
                Select(Function(a) File.ReadAllText(a)).Single(Function(t) t.Contains(assunto))
            Assert.Contains("To: bruno@clube.com.br", mail)
            Assert.Contains("From: clube@clube.com.br", mail)
            Dim corpo = mail.Substring(mail.IndexOf(vbLf & vbLf) + 2).Trim()
            Assert.Equal("Quinta tem torneio.", If(mail.Contains("base64"), Text.Encoding.UTF8.GetString(Convert.FromBase64String(corpo)), corpo))
        Finally
            File.Delete("email.ini")
            f.Close()
        End Try
    End Sub

    ''' <summary>Gerar Excel (the grid's menu) saves the listed clients through the Excel stand-in, each value under its heading.</summary>
    <Fact>
    Sub ExcelGravaClientesListados()
        Dim f = Abrir()
        Ambiente.Sql(Banco, "UPDATE cliente SET cl_cep='90010000', cl_uf='RS', cl_cidade='PORTO ALEGRE', cl_bairro='CENTRO' WHERE cl_cpf='222'")
        f.btn_todos.PerformClick()
        File.Delete("relatorio_Clientes.xls")
        Responder(Sub() f.RelatorioSToolStripMenuItem.PerformClick(), "Btn_gerar_excel")

        Dim linhas = File.ReadAllLines("relatorio_Clientes.xls").Select(Function(l) l.Split(ControlChars.Tab)).ToList()
        Assert.Equal("Documento|Nome|Telefone|Email|CEP|UF|Cidade|Bairro", String.Join("|", {0, 2, 8, 9, 10, 11, 12, 14}.Select(Function(c) linhas(1)(c))))
        Assert.Equal("222|Bruno Reis|51999990001|bruno@clube.com.br|90010000|RS|PORTO ALEGRE|CENTRO", String.Join("|", {0, 2, 8, 9, 10, 11, 12, 14}.Select(Function(c) linhas(3)(c))))
        Assert.Equal({"111", "222", "333"}, linhas.Skip(2).Take(3).Select(Function(l) l(0)))
        Assert.Equal("3 CLIENTE(S) REGISTRADO(S)", linhas(6)(2))
        f.Close()
    End Sub

    Private Shared Function Todos(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Todos(x)))
    End Function

    ''' <summary>
    ''' The photo: one chosen from the company's photo folder (Buscar foto) and one taken with the camera (its
    ''' stand-in) are recorded in cl_foto when the client is saved, and shown when the client is loaded again,
    ''' from the grid or by typing the document.
    ''' </summary>
    <Fact>
    Sub FotoDoArquivoEDaCameraGravadaEMostrada()
        Dim f = Abrir()
        For Each antiga In Directory.GetFiles(PastaFotoCliente)
            File.Delete(antiga)
        Next
        Using imagem As New Bitmap(8, 8)
            imagem.Save(Path.Combine(PastaFotoCliente, "ana.png"), Imaging.ImageFormat.Png)
        End Using
        Dim escolher As Action(Of Form) =
            Sub(d)
                Todos(d).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Path.Combine(PastaFotoCliente, "ana.png")
                DirectCast(d.AcceptButton, Button).PerformClick()
            End Sub
        Clicar(f.DgvClientes, 0)
        Responder(Sub() f.Btn_BuscarFoto.PerformClick(), escolher)
        Assert.NotNull(f.PicFoto.Image)
        Assert.Empty(Responder(Sub() f.BtnEditar.PerformClick()))
        Assert.Equal("ana.png", Valor("SELECT cl_foto FROM cliente WHERE cl_cpf='111'"))
        Assert.Null(f.PicFoto.Image)
        Clicar(f.DgvClientes, 0)
        Assert.NotNull(f.PicFoto.Image)

        Clicar(f.DgvClientes, 1)
        Responder(Sub() f.Btn_Foto.PerformClick(), "BtnCapturar")
        Responder(Sub() f.BtnEditar.PerformClick())
        Dim foto = Valor("SELECT cl_foto FROM cliente WHERE cl_cpf='222'")
        Assert.StartsWith("Bruno_Reis_", foto)
        Assert.True(File.Exists(Path.Combine(PastaFotoCliente, foto)))

        f.TxtDocumento.Text = "222"
        Sair(f.TxtDocumento)
        Assert.Equal("Bruno Reis", f.fr_nome.Text)
        Assert.NotNull(f.PicFoto.Image)
        f.Close()
    End Sub

    ''' <summary>
    ''' Imp imports the people who signed up on the club's site in the last 600 days (its stand-in database,
    ''' stubs/site) as clients: a CPF with wrong check digits and a person already imported are skipped; the
    ''' session goes on with the local database.
    ''' </summary>
    <Fact>
    Sub ImportaDoSiteComCpfValidoSemRepetirENaBaseLocal()
        Dim f = Abrir()
        Dim local = ConnectionString
        Dim vistos = Responder(Sub() f.Button1.PerformClick())

        Assert.Equal(1, vistos.Count)
        Assert.EndsWith("Terminado de importar cadastros", vistos(0))
        Assert.Equal("111.444.777-35|MARCOS PRADO|MARQUINHO|PORTO ALEGRE|marcos@site.com.br|51988880001|1988-03-14;" &
                     "52998224725|SARA LOPES|SARINHA|CANOAS|sara@site.com.br|51988880004|1995-09-09",
                     Valor("SELECT cl_cpf, cl_nome, cl_apelido, cl_cidade, cl_email, cl_telefone, DATE_FORMAT(cl_datanasc, '%Y-%m-%d') FROM cliente WHERE cl_cpf NOT IN ('111','222','333') ORDER BY cl_nome"))
        Assert.Equal(5, f.DgvClientes.RowCount)
        Assert.Equal(local, ConnectionString)
        f.Close()
    End Sub

    ''' <summary>Without document, name or phone the save is refused with the form's message and nothing is written.</summary>
    <Theory>
    <InlineData("", "Eva", "5155", "CPF não pode ser zero ou branco")>
    <InlineData("444", "", "5155", "Nome não pode ser zero ou branco")>
    <InlineData("444", "Eva", "", "Fone não pode ser zero ou branco")>
    Sub SalvarSemCampoObrigatorioRecusa(documento As String, nome As String, fone As String, mensagem As String)
        Dim f = Abrir()
        f.TxtDocumento.Text = documento
        f.fr_nome.Text = nome
        f.fr_telefone.Text = fone
        Dim vistos = Responder(Sub() f.BtnEditar.PerformClick())
        Assert.Equal({"ERRO: " & mensagem}, vistos)
        Assert.Equal("3", Valor("SELECT COUNT(*) FROM cliente"))
        f.Close()
    End Sub

    ''' <summary>The developer's test form: a state picked in its first list fills the second with that state's cities.</summary>
    <Fact>
    Sub TesteEstadoEscolhidoListaSuasCidades()
        Conectar()
        Dim f As New Frmteste
        f.ComboBox1.Items.Add("RS")
        Dim vistos = Responder(Sub()
                                   f.Show()
                                   f.ComboBox1.SelectedIndex = 0
                               End Sub)
        Assert.Empty(vistos)
        Assert.Equal({"Porto Alegre"}, f.ComboBox2.Items.Cast(Of String))
        f.Close()
    End Sub
End Class
