Imports System.Reflection
Imports Controle

''' <summary>
''' Waiters (Frm_func_garcom, menu FUNC.GARÇOM): list, new, save, delete in func_garcom; the password shown
''' only after the default password; the address from the postal code.
''' </summary>
Public Class GarconsTests
    Private Const Banco As String = ClientesTests.Banco

    Private Shared Function Abrir() As Frm_func_garcom
        ClientesTests.Conectar()
        Ambiente.Sql(Banco, "DELETE FROM func_garcom; INSERT INTO func_garcom (fc_id, fc_documento, fc_nome, fc_apelido, fc_senha, fc_datanasc, fc_data_cadastra) " &
                     "VALUES (4, '4', 'Zeca Pires', 'Zeca', '1234', '1980-02-03', '2031-01-10')")
        Dim f = Controle.My.MyProject.Forms.Frm_func_garcom
        ClientesTests.Responder(Sub() f.Show())
        Return f
    End Function

    Private Shared Function Garcons() As String
        Return ClientesTests.Valor("SELECT fc_id, fc_documento, fc_nome, fc_apelido, fc_senha FROM func_garcom ORDER BY fc_id")
    End Function

    ''' <summary>The list shows the waiters and suggests the next document; a new one is saved, edited from the grid and deleted once confirmed.</summary>
    <Fact>
    Sub ListaNovoSalvaEExclui()
        Dim f = Abrir()
        Assert.Equal(1, f.Dgv_Funcionarios.RowCount)
        Assert.Equal("5", f.Txt_Documento.Text)

        f.Txt_Nome.Text = "Ana Maria"
        f.Txt_Apelido.Text = "Aninha"
        f.Txt_fc_senha.Text = "55"
        Assert.Empty(ClientesTests.Responder(Sub() f.BtnEditar.PerformClick()))
        Assert.Equal("4|4|Zeca Pires|Zeca|1234;5|5|Ana Maria|Aninha|55", Garcons())
        Assert.Equal(2, f.Dgv_Funcionarios.RowCount)
        Assert.Equal("6", f.Txt_Documento.Text)

        ClientesTests.Clicar(f.Dgv_Funcionarios, 0)
        Assert.Equal("5|Aninha|55", String.Join("|", f.Txt_Documento.Text, f.Txt_Apelido.Text, f.Txt_fc_senha.Text))
        f.Txt_Apelido.Text = "Nina"
        ClientesTests.Responder(Sub() f.BtnEditar.PerformClick())
        Assert.Equal("4|4|Zeca Pires|Zeca|1234;5|5|Ana Maria|Nina|55", Garcons())

        ClientesTests.Clicar(f.Dgv_Funcionarios, 1)
        Dim vistos = ClientesTests.Responder(Sub() f.BtnDeletar.PerformClick(), DialogResult.Yes)
        Assert.EndsWith("Excluir o garçom  : Zeca Pires Zeca-4 Tem Certeza?", vistos.Single())
        Assert.Equal("5|5|Ana Maria|Nina|55", Garcons())
        Assert.Equal(1, f.Dgv_Funcionarios.RowCount)
        ClientesTests.Responder(Sub() f.Close())
    End Sub

    ''' <summary>Without nickname or password, or with a nickname of zero, nothing is saved, with the form's message.</summary>
    <Theory>
    <InlineData("", "55", "Apelido não pode ser zero ou branco")>
    <InlineData("0", "55", "Apelido não pode ser zero ou branco")>
    <InlineData("Nina", "", "Senha obrigatória.")>
    Sub SalvarSemApelidoOuSenhaRecusa(apelido As String, senha As String, mensagem As String)
        Dim f = Abrir()
        f.Txt_Nome.Text = "Ana Maria"
        f.Txt_Apelido.Text = apelido
        f.Txt_fc_senha.Text = senha
        Assert.Equal({"ERRO: " & mensagem}, ClientesTests.Responder(Sub() f.BtnEditar.PerformClick()))
        Assert.Equal("4|4|Zeca Pires|Zeca|1234", Garcons())
        ClientesTests.Responder(Sub() f.Close())
    End Sub

    ''' <summary>
    ''' Mostrar senha, in the password box's right-click menu, shows the waiter's password only after the default
    ''' password is given.
    ''' </summary>
    <Fact>
    Sub MostrarSenhaSoComSenhaPadrao()
        Dim f = Abrir()
        ClientesTests.Clicar(f.Dgv_Funcionarios, 0)
        Dim digitar = Function(senha As String) New Action(Of Form)(
            Sub(d)
                DirectCast(d, Frm_Senha_padrao_1229).Txt_senha_padrao.Text = senha
                DirectCast(d, Frm_Senha_padrao_1229).BtnConfirmar.PerformClick()
            End Sub)
        ' The right button pressed and let go on the box, as Mono's window delivers it; then the menu's item. Mono's
        ' own edit menu, where it opens instead, holds the thread until it closes: a message queued first closes it.
        Dim mostrar = Sub()
                          f.BeginInvoke(New MethodInvoker(Sub() GetType(ContextMenu).GetMethod("Hide", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(GetType(TextBox).GetField("menu", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.Txt_fc_senha), Nothing)))
                          For Each msg In {&H204, &H205}
                              GetType(TextBox).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.Txt_fc_senha, {Message.Create(f.Txt_fc_senha.Handle, msg, New IntPtr(2), New IntPtr(&HA000A))})
                          Next
                          Assert.True(f.CMSMostraSenha.Visible)
                          f.MostrarSenhaToolStripMenuItem.PerformClick()
                      End Sub

        ClientesTests.Responder(mostrar, digitar("1111"))
        Assert.True(f.Txt_fc_senha.UseSystemPasswordChar)
        ClientesTests.Responder(mostrar, digitar("1229"))
        Assert.False(f.Txt_fc_senha.UseSystemPasswordChar)
        Assert.Equal("1234", f.Txt_fc_senha.Text)
        ClientesTests.Responder(Sub() f.Close())
    End Sub

    ''' <summary>Leaving the postal code fills the waiter's address from the postal-code service's stand-in.</summary>
    <Fact>
    Sub CepPreencheEndereco()
        Dim f = Abrir()
        f.Txt_Cep.Text = "01310100"
        Dim vistos = ClientesTests.Responder(Sub() ClientesTests.Sair(f.Txt_Cep))
        Assert.Empty(vistos)
        Assert.Equal("SP|São Paulo|Paulista|Bela Vista", String.Join("|", f.Cbo_UF.Text, f.Cbo_Cidade.Text, f.Txt_Endereco.Text, f.Txt_Bairro.Text))
        ClientesTests.Responder(Sub() f.Close())
    End Sub
End Class
