Imports System.IO
Imports Controle.My.MyProject

''' <summary>
''' Administration: the server setup FrmADMIN (Ctrl+M on the login, or the start on a server it can't
''' reach), the manual licence, the e-mail settings, the help videos and the backup to FTP.
''' </summary>
Public Class AdminTests
    Private Const Banco As String = "teste_controle"
    Private Const SenhaAdmin As String = "<ADMIN_PASSWORD>"

    ''' <summary>Behind the login, on a station set up as the server of company 7001 (ServDef.ini).</summary>
    Private Shared Sub Conectar()
        LoginMenuTests.Conectar()
        File.WriteAllLines("ServDef.ini", {"", Ambiente.Servidor, "7001", "manual", "SERVIDOR"})
    End Sub

    ''' <summary>The admin signs in on FrmADMIN with the company's code and the admin password: the server's settings come from mysql.ini.</summary>
    Private Shared Sub EntrarAdmin(a As Controle.FrmADMIN)
        a.txtCodEmp.Text = "7001"
        a.txtSenhaLog.Text = SenhaAdmin
        LoginMenuTests.Disparar(a.BtnEntrar, "OnClick")
    End Sub

    ''' <summary>
    ''' Ctrl+M: the admin signs in; Testar conexão says Succeso! for the server and Erro! for a wrong password;
    ''' Gravar writes mysql.ini and ServDef.ini, the same on a second Gravar.
    ''' </summary>
    <Fact>
    Sub ServidorTestaEGravaMysqlIni()
        Conectar()
        Dim ini = File.ReadAllLines("mysql.ini")
        Dim campos As String = Nothing
        Dim abrir As Action = Sub() Forms.FrmAccessoSist.SERVIDORToolStripMenuItem.PerformClick()
        Dim gravar As Action(Of Controle.FrmADMIN) = Sub(a) LoginMenuTests.Disparar(a.btnSalvarConfigServidor, "OnClick")

        Dim vistos = LoginMenuTests.NaTela(Of Controle.FrmADMIN)(abrir, AddressOf EntrarAdmin,
            Sub(a)
                campos = String.Join("|", a.txtHost.Text, a.txtUsuario.Text, a.txtBancoDados.Text, a.TabControlADMIN.Visible)
                LoginMenuTests.Disparar(a.BtnTestarConexao, "OnClick")
            End Sub,
            Sub(a)
                a.txtSenha.Text = "errada"
                LoginMenuTests.Disparar(a.BtnTestarConexao, "OnClick")
                a.txtSenha.Text = Ambiente.Senha
            End Sub, gravar)
        LoginMenuTests.NaTela(Of Controle.FrmADMIN)(abrir, AddressOf EntrarAdmin, gravar)

        Assert.Equal(String.Join("|", Ambiente.Servidor, Ambiente.Usuario, ini(3).Substring(10), True), campos)
        Assert.Equal("MessageBoxForm: Succeso! / MessageBoxForm: Erro!", vistos)
        Assert.Equal(ini, File.ReadAllLines("mysql.ini"))
        Assert.Equal({Ambiente.Servidor, "7001", "manual", "SERVIDOR"}, File.ReadAllLines("ServDef.ini").Skip(1))
    End Sub

    ''' <summary>After a Testar conexão that succeeded, Gravar with a server that can't be reached says Erro! and leaves mysql.ini as it was.</summary>
    <Fact>
    Sub GravarServidorInalcancavelAposTesteBemSucedidoRecusa()
        Conectar()
        Dim ini = File.ReadAllLines("mysql.ini")
        Try
            Dim vistos = LoginMenuTests.NaTela(Of Controle.FrmADMIN)(Sub() Forms.FrmAccessoSist.SERVIDORToolStripMenuItem.PerformClick(), AddressOf EntrarAdmin,
                Sub(a) LoginMenuTests.Disparar(a.BtnTestarConexao, "OnClick"),
                Sub(a)
                    a.txtHost.Text = "servidor.invalid"
                    LoginMenuTests.Disparar(a.btnSalvarConfigServidor, "OnClick")
                End Sub)

            Assert.Equal("MessageBoxForm: Succeso! / MessageBoxForm: Erro!", vistos)
            Assert.Equal(ini, File.ReadAllLines("mysql.ini"))
        Finally
            File.WriteAllLines("mysql.ini", ini)
            Controle.MysqlLocalConexao()
        End Try
    End Sub

    ''' <summary>With mysql.ini naming a server that can't be reached, the admin signs in and gets the server setup showing that host, to correct it.</summary>
    <Fact>
    Sub EntrarComServidorInalcancavelMostraAConfiguracao()
        Conectar()
        Dim ini = File.ReadAllLines("mysql.ini")
        File.WriteAllLines("mysql.ini", ini.Select(Function(l) If(l.StartsWith("SERVIDOR="), "SERVIDOR=servidor.invalid", l)))
        Forms.FrmADMIN.Dispose()
        Dim campos As String = Nothing
        Try
            LoginMenuTests.NaTela(Of Controle.FrmADMIN)(Sub() Forms.FrmAccessoSist.SERVIDORToolStripMenuItem.PerformClick(), AddressOf EntrarAdmin,
                Sub(a) campos = a.txtHost.Text & "|" & a.TabControlADMIN.Visible)
        Finally
            File.WriteAllLines("mysql.ini", ini)
            Controle.MysqlLocalConexao()
        End Try
        Assert.Equal("servidor.invalid|True", campos)
    End Sub

    ''' <summary>A company code that isn't a number is refused as an empty one is: the sign-in asks for the code again.</summary>
    <Fact>
    Sub EntrarComCodigoQueNaoENumeroPedeOCodigo()
        Conectar()
        Dim campos As String = Nothing
        Dim vistos = LoginMenuTests.NaTela(Of Controle.FrmADMIN)(Sub() Forms.FrmAccessoSist.SERVIDORToolStripMenuItem.PerformClick(),
            Sub(a)
                a.txtCodEmp.Text = "70O1"
                a.txtSenhaLog.Text = SenhaAdmin
                LoginMenuTests.Disparar(a.BtnEntrar, "OnClick")
                campos = a.txtCodEmp.Text & "|" & a.TabControlADMIN.Visible
            End Sub)

        Assert.Equal("MessageBoxForm: Favor inserir informação no campo indicado.", vistos)
        Assert.Equal("|False", campos)
    End Sub

    ''' <summary>A mysql.ini naming a server that refuses the login opens the server setup instead of the login.</summary>
    <Fact>
    Sub PartidaSemServidorAbreOAdmin()
        Conectar()
        Dim ini = File.ReadAllLines("mysql.ini")
        File.WriteAllLines("mysql.ini", ini.Select(Function(l) If(l.StartsWith("SENHA="), "SENHA=errada", l)))
        Controle.ConectarLocal = False
        Forms.FrmAccessoSist.Dispose()

        Dim vistos = LoginMenuTests.Dialogos(Sub() Forms.FrmAccessoSist.Show(), DialogResult.Cancel)

        File.WriteAllLines("mysql.ini", ini)
        Controle.MysqlLocalConexao()
        Forms.FrmAccessoSist.Dispose()
        Assert.Contains("MessageBoxForm: Erro de conexão 1:", vistos)
        Assert.Contains("FrmADMIN", vistos)
    End Sub

    ''' <summary>
    ''' A new station (no mysql.ini, ServDef.ini or EcPC.ini) starts the company's registration, which needs the
    ''' licence server: it can't be had, so the program ends, leaving no settings behind.
    ''' </summary>
    <Fact>
    Sub NovaEstacaoSemServidorDeLicencaTermina()
        Dim pasta = Path.Combine(Path.GetTempPath(), "estacao-nova-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(pasta)
        Dim inicio As New ProcessStartInfo("mono", """" & Path.GetFullPath("Controle.exe") & """") With {.UseShellExecute = False, .WorkingDirectory = pasta}
        inicio.EnvironmentVariables("HOME") = pasta

        Using programa = Process.Start(inicio)
            Dim terminou = programa.WaitForExit(60000)
            If Not terminou Then programa.Kill()
            Assert.True(terminou)
            Assert.Equal(0, programa.ExitCode)
        End Using

        Assert.Empty(Directory.GetFiles(pasta, "*.ini", SearchOption.AllDirectories))
        Directory.Delete(pasta, True)
    End Sub

    ''' <summary>Ctrl+L on the login: a serial that is no serial, or an expired one, is refused and the licence date stays.</summary>
    <Fact>
    Sub LicencaManualRecusaSerialInvalidaOuVencida()
        Conectar()
        Dim login = Forms.FrmAccessoSist
        LoginMenuTests.Dialogos(Sub() login.Show())
        Dim tecla = Message.Create(login.Fr_senha_2.Handle, &H100, New IntPtr(Keys.L), IntPtr.Zero)
        Dim ctrlL As Action = Sub() GetType(Form).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(login, {tecla, Keys.Control Or Keys.L})
        Dim empresa As String = Nothing
        Dim serial As Func(Of String, Action(Of Controle.FrmLicencaManual)) =
            Function(texto) Sub(l)
                                empresa = l.TXT_EMPRESA.Text
                                l.TXT_SERIAL.Text = texto
                                LoginMenuTests.Disparar(l.BTN_CONFIRMAR, "OnClick")
                            End Sub

        Dim vistos = LoginMenuTests.NaTela(ctrlL, serial("123-abc"), serial(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("01/01/2020 <> 01/01/2020"))))
        login.Dispose()

        Assert.Equal("7001-", empresa)
        Assert.StartsWith("MessageBoxForm: SERIAL INCORECTA. / MessageBoxForm: SERIAL vencida.", vistos)
        Assert.Equal("", CStr(Ambiente.Sql(Banco, "SELECT e_dt FROM empresas").Rows(0)(0)))
    End Sub

    ''' <summary>The e-mail settings (from the clients' screen) are written to email.ini and shown again; the port is required.</summary>
    <Fact>
    Sub EmailGravaEmailIniELeDeVolta()
        Conectar()
        File.Delete("email.ini")
        Dim abrir As Action = Sub() LoginMenuTests.Disparar(Forms.FrmClientes.BtnConfiguracoes, "OnClick")
        Dim lidos As String = Nothing

        Dim vistos = LoginMenuTests.NaTela(Of Controle.FrmConfiguracoesEmail)(abrir,
            Sub(c) LoginMenuTests.Disparar(c.BtnEditar, "OnClick"),
            Sub(c)
                c.TxtPorta.Text = "2525" : c.TxtServidor.Text = "127.0.0.1" : c.TxtConta.Text = "clube@exemplo" : c.TxtSenha.Text = "s3"
                c.ChkTrue.Checked = True
                LoginMenuTests.Disparar(c.BtnEditar, "OnClick")
            End Sub)
        Forms.FrmConfiguracoesEmail.Dispose()
        LoginMenuTests.NaTela(Of Controle.FrmConfiguracoesEmail)(abrir, Sub(c) lidos = String.Join("|", c.TxtPorta.Text, c.TxtServidor.Text, c.TxtConta.Text, c.TxtSenha.Text, c.ChkTrue.Checked))
        Forms.FrmConfiguracoesEmail.Dispose()

        Assert.Equal("MessageBoxForm: Porta é obligatorío.", vistos)
        Assert.Equal({"2525", "127.0.0.1", "clube@exemplo", "s3", "True"}, File.ReadAllLines("email.ini"))
        Assert.Equal("2525|127.0.0.1|clube@exemplo|s3|True", lidos)
    End Sub

    ''' <summary>A screen's help button opens the video lib\Ajuda names for its module (TORNEIO= or BAR=).</summary>
    <Fact>
    Sub AjudaAbreOVideoDoModulo()
        Conectar()
        Dim marca = Path.GetFullPath("ajuda-aberta.txt")
        File.Delete(marca)
        For Each modulo In {"torneio", "bar"}
            File.WriteAllText(modulo & ".sh", "#!/bin/sh" & vbLf & "echo " & modulo & " >> " & marca & vbLf)
            Process.Start("chmod", "+x " & modulo & ".sh").WaitForExit()
        Next
        Directory.CreateDirectory("lib")
        File.WriteAllLines("lib\Ajuda", {"TORNEIO=" & Path.GetFullPath("torneio.sh"), "BAR=" & Path.GetFullPath("bar.sh")})

        LoginMenuTests.Disparar(Forms.FrmProdutos.Btn_Tutorial, "OnClick")

        For i = 1 To 40
            If File.Exists(marca) Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Threading.Thread.Sleep(200)
        Assert.Equal({"bar"}, File.ReadAllLines(marca))
    End Sub

    ''' <summary>Bkp FTP writes the FTP script (pwcone.bat) and the dump-pack-send script (bkp_bases.bat) for the database; running them needs Windows.</summary>
    <Fact>
    Sub BkpFtpEscreveOsScripts()
        Conectar()
        Dim bd = File.ReadAllLines("mysql.ini")(3).Substring(10)
        Dim rar = bd & "-" & Now.ToString("dd-MM-yy") & ".rar"

        Dim vistos = LoginMenuTests.Dialogos(Sub() Forms.FrmMenuPrincipal.BkpFTPToolStripMenuItem.PerformClick())

        Assert.Equal("MessageBoxForm: File not found.", vistos)
        Assert.Equal({"cd " & bd, "delete " & rar, "mput " & bd & "-" & Now.ToString("dd-MM-yy") & "*.rar", "quit"}, File.ReadAllLines("pwcone.bat").Skip(6))
        Assert.Equal({$"mysqldump -h""{Ambiente.Servidor}"" -p""{Ambiente.Senha}"" -u""{Ambiente.Usuario}"" --no-autocommit -B ""{bd}"" > ""{bd}.sql""",
                      $"PWinRAR a -r -df ""{rar}"" ""{bd}.sql""", "ftp -i -s:PWCONE.BAT", $"del ""{rar}""", "del *.sql"}, File.ReadAllLines("bkp_bases.bat"))
    End Sub
End Class
