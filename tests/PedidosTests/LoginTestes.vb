Imports Pedidos

Public Class LoginTestes
    ''' <summary>
    ''' Same one-time seeding as the other test classes; the login and terminal forms are shared
    ''' default instances as well.
    ''' </summary>
    Public Sub New()
        Uteis.Preparar()
    End Sub

    <Fact>
    Public Sub Garcom_entra_com_a_senha_certa_e_a_errada_e_recusada()
        Dim antes = Terminal.mo_numero_garcom
        Assert.Contains(Entrar("", "1234"), Function(a) a.Contains("Deve digitar o garçom"))
        ' Ana-Maria's password is 55, so 1234 is refused and the current waiter number stays as it
        ' was.
        Dim avisos = Entrar("Ana-Maria", "1234")
        Assert.Contains(avisos, Function(a) a.Contains("Erro de garçom ou senha"))
        Assert.Equal(antes, Terminal.mo_numero_garcom)

        ' An empty message list means the login went through without any dialog.
        Assert.Empty(Entrar("Zeca", "1234"))
        Assert.True(Terminal.Visible)
        Assert.Equal(1, Terminal.mo_numero_garcom)
        Assert.Equal("Zeca - 1", Terminal.CboGarcom.Text)
        ' LogGarcom.txt is a relative path, so it is read from the working directory.
        Assert.StartsWith("GARCOM: Zeca", IO.File.ReadAllText("LogGarcom.txt"))
    End Sub

    <Fact>
    Public Sub Desconectar_volta_ao_login_com_o_ultimo_garcom()
        Entrar("Zeca", "1234")
        ' The name is cleared first, so the check below shows the form filling it in again.
        Login.CboGarcons.Text = ""
        ' Any dialog the click raises is closed with OK.
        Responder(Sub() Clicar(Terminal.BtnDesconectar))
        Assert.False(Terminal.Visible)
        Assert.True(Login.Visible)
        Assert.Equal("Zeca", Login.CboGarcons.Text)
    End Sub

    ''' <summary>
    ''' A station set up for company 1 (ServDef.ini) whose row holds no licence date: the licence
    ''' check locks the login, and no waiter can get in.
    ''' </summary>
    <Fact>
    Public Sub Licenca_sem_data_trava_o_login()
        ' Setting a My.Forms entry to Nothing drops the default instance, so the next access
        ' builds a new login form whose start reads ServDef.ini.
        Pedidos.My.MyProject.Forms.Frm_Logim_garcom = Nothing
        IO.File.WriteAllLines("ServDef.ini", {"", "127.0.0.1", "1", "manual", "ESTACAO"})
        Try
            ' Show runs inside Responder, so any message the licence check raises is closed
            ' instead of blocking the test.
            Responder(Sub() Login.Show())
            Assert.True(Login.PanelBloqueio.Visible)
            Assert.False(Login.BtnEntrar.Enabled)
            Assert.False(Login.TxtSenha.Enabled)
        Finally
            IO.File.Delete("ServDef.ini")
            Pedidos.My.MyProject.Forms.Frm_Logim_garcom = Nothing
            Login.Ler_empresa() ' the next login form holds the club, as its start reads it
        End Try
    End Sub

    <Fact>
    Public Sub Sem_grupos_o_terminal_avisa_e_volta_ao_login()
        ' A fresh terminal is needed because its group buttons are built from grupo_produtos.
        Pedidos.My.MyProject.Forms.Frm_Transacao_garcao = Nothing
        Ambiente.Sql(Banco, "DELETE FROM grupo_produtos")
        Try
            Dim avisos = Entrar("Zeca", "1234")
            Assert.Contains(avisos, Function(a) a.Contains("Nenhum grupo cadastrado"))
            Assert.True(Login.SemGrupos)
            Assert.True(Login.Visible)
        Finally
            ' Puts back both groups, even on failure, for the later tests.
            PorGrupos()
        End Try
        Assert.Empty(Entrar("Zeca", "1234"))
        Assert.False(Login.SemGrupos)
        ' Bebidas and Lanches give one button each.
        Assert.Equal(2, Terminal.Lbl_grupos.Controls.Count)
    End Sub

    ''' <summary>A group left without a name is left out; the terminal opens with the others.</summary>
    <Fact>
    Public Sub Grupo_sem_nome_fica_de_fora()
        ' Dropped so that the next login builds the terminal with group 3 already in the table.
        Pedidos.My.MyProject.Forms.Frm_Transacao_garcao = Nothing
        Ambiente.Sql(Banco, "INSERT INTO grupo_produtos (gr_codigo, gr_nome) VALUES (3, '')")
        Try
            Assert.Empty(Entrar("Zeca", "1234"))
            Assert.Equal({"Bebidas", "Lanches"}, Terminal.Lbl_grupos.Controls.Cast(Of Control).Select(Function(b) b.Text))
        Finally
            ' Group 3 is removed so that terminals built later are made without it.
            Ambiente.Sql(Banco, "DELETE FROM grupo_produtos WHERE gr_codigo = 3")
        End Try
    End Sub
End Class
