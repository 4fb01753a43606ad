Imports System.IO
Imports Controle.My.MyProject

''' <summary>
''' Start, login and main menu: FrmAccessoSist's Entrar, the user's permissions and the day's register on
''' FrmMenuPrincipal, the menu's items, Desconectar, Bloquear, the users created in FrmUsuarios and the colour.
''' </summary>
Public Class LoginMenuTests
    Implements IDisposable
    Private Const Banco As String = "teste_controle"

    ''' <summary>Each test leaves the menu hidden and a login not yet loaded, as at the program's start.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.FrmMenuPrincipal.Hide()
        Forms.FrmAccessoSist.Dispose()
    End Sub

    ''' <summary>Connected as the login connects; company 7001 (no licence date); ana may see clients and reports, bia everything.</summary>
    Friend Shared Sub Conectar()
        Ambiente.Preparar(Banco)
        If Not Controle.ConectarLocal Then Controle.MysqlLocalConexao()
        Forms.FrmAccessoSist.Hide()
        Ambiente.Sql(Banco, "DELETE FROM usuario; DELETE FROM caixa; DELETE FROM empresas; INSERT INTO empresas (codigo, e_nome) VALUES (7001, 'Clube'); " &
                     "INSERT INTO usuario (us_usuario, us_senha, us_tela1, us_tela8, us_tela9) VALUES ('ana', '12', 1, 0, 1); " &
                     "INSERT INTO usuario (us_usuario, us_senha, us_tela1, us_tela2, us_tela3, us_tela4, us_tela5, us_tela6, us_tela7, us_tela8, us_tela9, us_tela10, us_tela11, us_tela13, us_tela14, us_tela15, us_tela16) " &
                     "VALUES ('bia', '34', 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1)")
    End Sub

    ''' <summary>Raises a control's event as the user's action does (OnClick, OnLeave ...).</summary>
    Friend Shared Sub Disparar(c As Object, evento As String)
        c.GetType().GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>What a dialog shows (Mono keeps a MessageBox's text in msgbox_text).</summary>
    Private Shared Function Texto(f As Form) As String
        Dim msg = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return f.GetType().Name & ": " & If(msg Is Nothing, f.Text, CStr(msg.GetValue(f)))
    End Function

    ''' <summary>Runs <paramref name="acao"/> answering each modal dialog it opens with <paramref name="resposta"/>; returns what they showed.</summary>
    Friend Shared Function Dialogos(acao As Action, Optional resposta As DialogResult = DialogResult.OK) As String
        Dim vistos As New List(Of String)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                        vistos.Add(Texto(f))
                        f.DialogResult = resposta
                    Next
                End Sub
            relogio.Start()
            acao()
        End Using
        Return String.Join(" / ", vistos)
    End Function

    ''' <summary>
    ''' Opens a modal <typeparamref name="T"/> with <paramref name="abrir"/>; while it is up, each step runs on the
    ''' form in turn (posted, as a user's click, so a message box it opens is answered OK), then the form is closed
    ''' unless a step ended it. Returns what the message boxes showed.
    ''' </summary>
    Friend Shared Function NaTela(Of T As Form)(abrir As Action, ParamArray passos() As Action(Of T)) As String
        Dim vistos As New List(Of String)
        Dim i = 0
        Using relogio As New Timer With {.Interval = 150}
            AddHandler relogio.Tick,
                Sub()
                    Dim caixas = Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso Not TypeOf x Is T).ToList()
                    For Each f In caixas
                        vistos.Add(Texto(f))
                        f.DialogResult = DialogResult.OK
                    Next
                    Dim tela = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                    If caixas.Count > 0 OrElse tela Is Nothing Then Exit Sub
                    i += 1
                    If i <= passos.Length Then
                        Dim passo = passos(i - 1)
                        tela.BeginInvoke(Sub() passo(tela))
                    ElseIf i = passos.Length + 1 Then
                        tela.Close()
                    End If
                End Sub
            relogio.Start()
            abrir()
        End Using
        Return String.Join(" / ", vistos)
    End Function

    ''' <summary>Lets the program's timers run a moment.</summary>
    Friend Shared Sub Esperar()
        For i = 1 To 8
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
    End Sub

    ''' <summary>The login's Entrar with this user and password.</summary>
    Friend Shared Function Entrar(usuario As String, senha As String) As String
        Dim login = Forms.FrmAccessoSist
        login.CboUsuarios.Text = usuario
        login.Fr_senha_2.Text = senha
        Dim vistos = Dialogos(Sub() Disparar(login.BtnEntrar, "OnClick"))
        Esperar()
        Return vistos
    End Function

    Private Shared Function Valor(sql As String) As String
        Return String.Join(";", Ambiente.Sql(Banco, sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    ''' <summary>
    ''' Entrar opens the main menu with the user's permissions, opens the day's register when none is open, writes
    ''' LogUsuario.txt, marks the session and leaves the connection of the user-limit check (ver_limite) working.
    ''' </summary>
    <Fact>
    Sub EntrarAbreMenuComPermissoesECaixaDoDia()
        Conectar()
        Forms.FrmMenuPrincipal.Dispose()
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        ' The day's register gets today's date in any culture, not only pt-BR.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture

        Dim vistos = Entrar("ana", "12")

        Threading.Thread.CurrentThread.CurrentCulture = cultura

        Dim menu = Forms.FrmMenuPrincipal
        Assert.Contains("O sistema incluiu o caixa de hoje", vistos)
        Assert.True(menu.Visible)
        Assert.Equal("True True False False", String.Join(" ", menu.ClientesToolStripMenuItem.Available, menu.RelatoriosToolStripMenuItem.Available,
                                                          menu.ProdutosToolStripMenuItem.Available, menu.UsuariosToolStripMenuItem1.Available))
        Assert.Equal(Today.ToString("yyyy-MM-dd") & "|A", Valor("SELECT DATE_FORMAT(cx_data, '%Y-%m-%d'), cx_status FROM caixa"))
        Assert.Equal("1", Valor("SELECT us_connectado FROM usuario WHERE us_usuario = 'ana'"))
        Dim log = File.ReadAllLines("LogUsuario.txt")
        Assert.Equal({"USUARIO: ana", "OK " & Now.ToString("dd-MM-yyyy")}, {log(1), log(3)})
        Assert.Contains("user id=dalnelio", Controle.connection.ConnectionString)
        Controle.connection.Close()
        Controle.connection.Open()
        Assert.Equal(2L, New MySql.Data.MySqlClient.MySqlCommand("SELECT COUNT(*) FROM usuario", Controle.connection).ExecuteScalar())
        Controle.connection.Close()
    End Sub

    ''' <summary>A wrong password, no user, or a user whose session is open do not enter.</summary>
    <Fact>
    Sub EntrarRecusaSenhaErradaUsuarioVazioESessaoAberta()
        Conectar()
        Ambiente.Sql(Banco, "UPDATE usuario SET us_connectado = 1 WHERE us_usuario = 'bia'")

        Assert.Equal("MessageBoxForm: Erro de usuario o senha", Entrar("ana", "21"))
        Assert.Contains("MessageBoxForm: Deve digitar o usuário", Entrar("", "") & Entrar("", ""))
        Assert.Equal("MessageBoxForm: Conexão negada. Usuário está com sessão aberta.", Entrar("bia", "34"))
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM caixa"))
    End Sub

    ''' <summary>Desconectar hides the menu, shows the login and closes the user's session.</summary>
    <Fact>
    Sub DesconectarVoltaAoLogin()
        Conectar()
        Entrar("bia", "34")

        Dialogos(Sub() Disparar(Forms.FrmMenuPrincipal.BtnDesc, "OnClick"))

        Assert.False(Forms.FrmMenuPrincipal.Visible)
        Assert.True(Forms.FrmAccessoSist.Visible)
        Assert.Equal("217", Valor("SELECT GROUP_CONCAT(numero_versao) FROM versao"))
        Assert.Equal("0", Valor("SELECT us_connectado FROM usuario WHERE us_usuario = 'bia'"))
    End Sub

    ''' <summary>Bloquear locks the menu until the user's password is typed; a wrong one is refused.</summary>
    <Fact>
    Sub BloquearDesbloqueiaSoComSenhaDoUsuario()
        Conectar()
        Entrar("ana", "12")
        Dim menu = Forms.FrmMenuPrincipal

        Dim senha As Func(Of String, Action(Of Controle.Frm_Bloqueo)) = Function(texto) Sub(b)
                                                                                    b.Fr_senha_2.Text = texto
                                                                                    Disparar(b.BtnEntrar, "OnClick")
                                                                                End Sub
        Dim vistos = NaTela(Sub() Disparar(menu.BtnBloquear, "OnClick"), senha("99"), senha("12"))

        Assert.Equal("MessageBoxForm: Erro de senha", vistos)
        Assert.False(Forms.Frm_Bloqueo.Visible)
        Assert.True(menu.Enabled)
    End Sub

    ''' <summary>Each item of CADASTROS, MOVIMENTOS, RELATÓRIOS and Ferramentas opens its form.</summary>
    <Fact>
    Sub MenuAbreOFormDeCadaItem()
        Conectar()
        Ambiente.Sql(Banco, "INSERT INTO caixa (cx_data, cx_status) VALUES (CURDATE(), 'A')")
        Dim m = Forms.FrmMenuPrincipal
        m.Timer2_Tick(Nothing, Nothing)
        Dim abertos As New List(Of String)
        ' An error in a form's Load is the test's failure (unhandled, Mono would close every window).
        Dim erros As New List(Of String)
        Dim erro As Threading.ThreadExceptionEventHandler = Sub(o, e) erros.Add(New StackTrace(e.Exception).GetFrames().Select(Function(f) f.GetMethod().DeclaringType).First(Function(t) t.Namespace = "Controle").Name & ": " & e.Exception.Message)
        AddHandler System.Windows.Forms.Application.ThreadException, erro
        For Each item As ToolStripItem In {m.ClientesToolStripMenuItem, m.GRUPOSESUBGRUPOSToolStripMenuItem, m.ProdutosToolStripMenuItem, m.FuncGarçonToolStripMenuItem,
                                           m.ImpressorasToolStripMenuItem, m.IncluirTorneiosToolStripMenuItem1, m.UsuariosToolStripMenuItem1, m.ToolStripMenuItem3,
                                           m.RankingsToolStripMenuItem, m.VincularCartõesToolStripMenuItem, m.VendasBarToolStripMenuItem1, m.ControleEstoqueToolStripMenuItem,
                                           m.TorneiosToolStripMenuItem, m.FichasToolStripMenuItem1, m.CartõesAbertasToolStripMenuItem, m.TrocarDeCaixaToolStripMenuItem1,
                                           m.RelatoriosToolStripMenuItem, m.MenuToolStripMenuItem}
            abertos.Add(Dialogos(Sub() item.PerformClick(), DialogResult.Cancel).Split(":"c)(0))
        Next
        RemoveHandler System.Windows.Forms.Application.ThreadException, erro

        Assert.Empty(erros)
        Assert.Equal("FrmClientes Frm_Grupo FrmProdutos Frm_func_garcom Frm_impressoras FrmIncluirTorneio FrmUsuarios FrmTiposPagamentos FrmRanking FrmVincularCartao " &
                     "FrmVendasBar Frm_Controle_Estoque FrmTorneio FrmFicha FrmFechamento FrmTrocarCaixa FrmRelatorios FrmConfirmaMenuenabled", String.Join(" ", abertos))
    End Sub

    ''' <summary>TELÃO runs Telao.exe from the program's folder.</summary>
    <Fact>
    Sub TelaoRodaTelaoExeDaPasta()
        Conectar()
        Dim marca = Path.GetFullPath("telao-rodou.txt")
        File.Delete(marca)
        File.WriteAllText("Telao.exe", "#!/bin/sh" & vbLf & "pwd > " & marca & vbLf)
        Process.Start("chmod", "+x Telao.exe").WaitForExit()

        Forms.FrmMenuPrincipal.TelãoToolStripMenuItem.PerformClick()

        For i = 1 To 40
            If File.Exists(marca) AndAlso File.ReadAllText(marca) <> "" Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Assert.Equal(Environment.CurrentDirectory, File.ReadAllText(marca).Trim())
    End Sub

    ''' <summary>Ferramentas' Windows programs (AnyDesk, Ammyy, the Bematech drivers) are started from the program's folder; here they are not found.</summary>
    <Fact>
    Sub FerramentasDoWindowsAvisamQueNaoHaPrograma()
        Conectar()
        Dim m = Forms.FrmMenuPrincipal

        Dim vistos = {m.AnyDeskToolStripMenuItem, m.AAToolStripMenuItem, m.AAToolStripMenuItem1, m.BitsToolStripMenuItem, m.BitsToolStripMenuItem1}.
            Select(Function(item) Dialogos(Sub() item.PerformClick()))

        Assert.All(vistos, Sub(v) Assert.Equal("MessageBoxForm: Cannot find the specified file", v))
    End Sub

    ''' <summary>
    ''' A user made in USUÁRIOS (FrmUsuarios) enters with the permissions ticked there; the company name changed there
    ''' is the main window's title.
    ''' </summary>
    <Fact>
    Sub UsuarioCriadoEmUsuariosEntraComSuasPermissoes()
        Conectar()
        Dim menu = Forms.FrmMenuPrincipal

        NaTela(Of Controle.FrmUsuarios)(Sub() menu.UsuariosToolStripMenuItem1.PerformClick(),
                                      Sub(u)
                                          u.fr_usuario_8.Text = "caio"
                                          u.fr_senha_8.Text = "56"
                                          u.fr_produto_8.Checked = True
                                          u.fr_relatorio_8.Checked = True
                                          Disparar(u.Btn_confirmar, "OnClick")
                                          u.Txt_Nome_empresa.Text = "Clube Novo"
                                          Disparar(u.Txt_Nome_empresa, "OnLeave")
                                      End Sub)
        Entrar("caio", "56")

        Assert.Equal("False True True", String.Join(" ", menu.ClientesToolStripMenuItem.Available, menu.ProdutosToolStripMenuItem.Available, menu.RelatoriosToolStripMenuItem.Available))
        menu.Timer2_Tick(Nothing, Nothing)
        Assert.Contains("LICENÇA : Clube Novo", menu.Text)
    End Sub

    ''' <summary>The colour chosen on the login (FrmSisteCor) colours the windows and is kept as COR in LogUsuario.txt, which the next start reads.</summary>
    <Fact>
    Sub CorEscolhidaPintaAsTelasEFicaNoLog()
        Conectar()
        Dim login = Forms.FrmAccessoSist

        NaTela(Of Controle.FrmSisteCor)(Sub() Disparar(login.Btn_Cor, "OnClick"), Sub(c) Disparar(c.Btn_Teal, "OnClick"))
        Entrar("ana", "12")

        Assert.Equal({Color.Teal, Color.Teal}, {login.BackColor, Forms.FrmMenuPrincipal.BackColor})
        Assert.Equal("COR: Teal", File.ReadLines("LogUsuario.txt").First())
        login.name_cor = ""
        login.LerLogUsuario()
        Assert.Equal("Teal", login.name_cor)
    End Sub

    ''' <summary>
    ''' The side-bar jumps: Grup. on PRODUTOS, opened by the menu, closes PRODUTOS and shows GRUPOS, whose
    ''' Produtos jumps back to a fresh PRODUTOS; once that is closed every modal loop has ended and the menu answers.
    ''' </summary>
    <Fact>
    Sub SaltosDaBarraLateralAbremODestinoEFecham()
        Conectar()
        Entrar("bia", "34")
        Dim menu = Forms.FrmMenuPrincipal
        Dim vistas As New List(Of String)
        Dim erros As New List(Of String)
        Dim erro As Threading.ThreadExceptionEventHandler = Sub(o, e) erros.Add(e.Exception.Message)
        AddHandler System.Windows.Forms.Application.ThreadException, erro
        Using relogio As New Timer With {.Interval = 150}, guarda As New Timer With {.Interval = 20000}
            ' Each new set of open screens is noted; the jump of the first two is pressed, the last is closed. A jump is
            ' pressed while the screen's own loop dispatches a message (a paint), as a user's click is.
            AddHandler relogio.Tick,
                Sub()
                    Dim telas = System.Windows.Forms.Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                    Dim nomes = String.Join("+", telas.Select(Function(f) f.Name))
                    If nomes = "" OrElse nomes = vistas.LastOrDefault() Then Exit Sub
                    vistas.Add(nomes)
                    Dim tela = telas.Last()
                    Dim salto = If(vistas.Count = 1, TryCast(tela, Controle.FrmProdutos)?.Btn_Grupos, TryCast(tela, Controle.Frm_Grupo)?.Btn_Produtos)
                    If salto Is Nothing Then tela.Close() : Exit Sub
                    Dim clique As PaintEventHandler = Nothing
                    clique = Sub()
                                 RemoveHandler tela.Paint, clique
                                 salto.PerformClick()
                             End Sub
                    AddHandler tela.Paint, clique
                    tela.Invalidate()
                End Sub
            ' A modal loop that never ends would hang the run: it is broken off as this test's failure.
            AddHandler guarda.Tick, Sub() Throw New TimeoutException("a modal loop never ended: " & String.Join(" / ", erros))
            relogio.Start()
            guarda.Start()
            Try
                menu.ProdutosToolStripMenuItem.PerformClick()
                Esperar()
            Finally
                RemoveHandler System.Windows.Forms.Application.ThreadException, erro
            End Try
        End Using

        Assert.Empty(erros)
        Assert.Equal("FrmProdutos / Frm_Grupo / FrmProdutos", String.Join(" / ", vistas))
        Assert.True(menu.Enabled)
    End Sub
End Class
