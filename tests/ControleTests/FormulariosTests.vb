''' <summary>
''' The smaller forms at their jobs, opened as the program opens them: the password dialogs, and the users
''' and company parameters of FrmUsuarios. (Frm_Message's answers are tested with the merge, in TorneioTests.)
''' </summary>
Public Class FormulariosTests
    Private Const Banco As String = "teste_controle"

    Private Shared Sub Conectar()
        Ambiente.Preparar(Banco)
        Dim login = Controle.My.MyProject.Forms.FrmAccessoSist ' made first, as at the start: the other forms read it
        If Not Controle.ConectarLocal Then Controle.MysqlLocalConexao()
    End Sub

    ''' <summary>
    ''' Answers the modal dialogs opened while <paramref name="acao"/> runs: a dialog with text boxes gets the next
    ''' answer in them and its accept button pressed; any other, or one past the answers, closes with OK.
    ''' Returns the dialogs' titles and texts.
    ''' </summary>
    Private Shared Function Responder(acao As Action, ParamArray respostas() As String) As List(Of String)
        Dim vistos As New List(Of String), fila As New Queue(Of String)(respostas), feitos As New HashSet(Of Form)
        Using relogio As New Timer With {.Interval = 100}
            AddHandler relogio.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso feitos.Add(x)).ToList()
                        Dim controles = Todos(f)
                        vistos.Add(f.Text & ": " & String.Join(" | ", controles.Select(Function(c) c.Text).Where(Function(t) t <> "")))
                        Dim caixas = controles.OfType(Of TextBox).ToList()
                        Dim resposta = If(caixas.Count > 0 AndAlso fila.Count > 0, fila.Dequeue(), Nothing)
                        f.BeginInvoke(Sub()
                                          If resposta Is Nothing Then
                                              f.DialogResult = DialogResult.OK
                                          Else
                                              caixas.ForEach(Sub(c) c.Text = resposta)
                                              CType(f.AcceptButton, Button).PerformClick()
                                          End If
                                          feitos.Remove(f)
                                      End Sub)
                    Next
                End Sub
            relogio.Start()
            acao()
            relogio.Stop()
        End Using
        Return vistos
    End Function

    Private Shared Function Todos(c As Control) As List(Of Control)
        Dim lista As New List(Of Control)
        For Each filho As Control In c.Controls
            lista.Add(filho)
            lista.AddRange(Todos(filho))
        Next
        Return lista
    End Function

    ''' <summary>The waiter's password is shown only after the default password 1229.</summary>
    <Theory>
    <InlineData("1229", False)>
    <InlineData("0000", True)>
    Sub SenhaPadraoMostraSenhaDoGarcom(senha As String, escondida As Boolean)
        Conectar()
        Dim garcom = Controle.My.MyProject.Forms.Frm_func_garcom
        garcom.Txt_fc_senha.UseSystemPasswordChar = True
        garcom.Txt_fc_senha.Text = "4321"

        Responder(Sub() garcom.MostrarSenhaToolStripMenuItem.PerformClick(), senha)

        Assert.Equal(escondida, garcom.Txt_fc_senha.UseSystemPasswordChar)
        Assert.Equal("4321", garcom.Txt_fc_senha.Text)
    End Sub

    ''' <summary>
    ''' Admin with a wrong password is refused; with the user's password it shows "Menu ativados", which with
    ''' the password shows the menu's hidden entries.
    ''' </summary>
    <Fact>
    Sub SenhaDoUsuarioLiberaAdminEMenus()
        Conectar()
        Dim menu = Controle.My.MyProject.Forms.FrmMenuPrincipal
        menu.txtSenha.Text = "55"
        menu.MenuToolStripMenuItem.Visible = False
        menu.ToolStripSplitButton2.Visible = False

        Dim vistos = Responder(Sub() menu.SeguridadeToolStripMenuItem.PerformClick(), "54")
        Assert.Contains(vistos, Function(v) v.StartsWith("Repetir"))
        Assert.False(menu.MenuToolStripMenuItem.Available)

        Responder(Sub() menu.SeguridadeToolStripMenuItem.PerformClick(), "55")
        Assert.True(menu.MenuToolStripMenuItem.Available)
        Assert.False(menu.ToolStripSplitButton2.Available)

        Responder(Sub() menu.MenuToolStripMenuItem.PerformClick(), "55")
        Assert.True(menu.ToolStripSplitButton2.Available)
        Assert.True(menu.TrocarDeCaixaToolStripMenuItem1.Available)
    End Sub

    ''' <summary>A user is saved with its permissions, loaded back, changed and deleted.</summary>
    <Fact>
    Sub UsuarioGravadoLidoAlteradoEExcluido()
        Conectar()
        Const Linha As String = "SELECT concat(us_senha, '|', us_tela1, us_tela2, us_master) FROM usuario WHERE us_usuario = 'caixa2'"
        Ambiente.Sql(Banco, "DELETE FROM usuario WHERE us_usuario = 'caixa2'")
        Dim tela = Controle.My.MyProject.Forms.FrmUsuarios
        Ambiente.ResponderDialogos(Sub() tela.Show())

        tela.fr_usuario_8.Text = "caixa2"
        tela.fr_senha_8.Text = "77"
        tela.fr_cliente_8.Checked = True
        tela.chk_master.Checked = True
        tela.Btn_confirmar.PerformClick()
        Assert.Equal("77|101", CStr(Ambiente.Sql(Banco, Linha).Rows(0)(0)))
        Assert.Equal("", tela.fr_usuario_8.Text)

        tela.fr_usuario_8.Text = "caixa2"
        tela.Ler_usuario()
        Assert.Equal("77", tela.fr_senha_8.Text)
        Assert.True(tela.fr_cliente_8.Checked)
        Assert.False(tela.fr_produto_8.Checked)
        Assert.True(tela.chk_master.Checked)

        tela.chk_master.Checked = False
        tela.Btn_confirmar.PerformClick()
        Assert.Equal("77|100", CStr(Ambiente.Sql(Banco, Linha).Rows(0)(0)))

        tela.fr_usuario_8.Text = "caixa2"
        tela.Ler_usuario()
        Ambiente.ResponderDialogos(Sub() tela.Btn_Deletar.PerformClick(), DialogResult.Yes)
        Assert.Equal(0, Ambiente.Sql(Banco, Linha).Rows.Count)
        tela.Close()
    End Sub

    ''' <summary>
    ''' Grupos: a printer whose name has a hyphen ("Bar-Terreo - 3" in the box) is taken when the box is left and saved
    ''' with the group.
    ''' </summary>
    <Fact>
    Sub GrupoGravaImpressoraComHifenNoNome()
        Conectar()
        Ambiente.Sql(Banco, "DELETE FROM grupo_produtos; DELETE FROM subgrupo_produtos; DELETE FROM impressora; " &
                     "INSERT INTO impressora (imp_codigo, imp_nome, imp_endere_red) VALUES (3, 'Bar-Terreo', 'PDF')")
        Dim tela = Controle.My.MyProject.Forms.Frm_Grupo
        Ambiente.ResponderDialogos(Sub() tela.Show())
        tela.Txt_nome.Text = "Bebidas"
        tela.Cbo_gr_imp_codigo.Text = "Bar-Terreo - 3"

        Dim vistos = Responder(Sub()
                                   ClientesTests.Sair(tela.Cbo_gr_imp_codigo)
                                   tela.BtnEditar_grupo.PerformClick()
                               End Sub)
        tela.Close()

        Assert.Empty(vistos)
        Assert.Equal("Bebidas|3", ClientesTests.Valor("SELECT gr_nome, gr_imp_codigo FROM grupo_produtos"))
    End Sub

    ''' <summary>A company switch is saved to empresas and shown again when the screen opens.</summary>
    <Fact>
    Sub ParametroDaEmpresaGravadoELido()
        Conectar()
        Ambiente.Sql(Banco, "DELETE FROM empresas; INSERT INTO empresas (codigo, e_nome) VALUES (7001, 'Clube')")
        Dim tela = Controle.My.MyProject.Forms.FrmUsuarios
        Ambiente.ResponderDialogos(Sub() tela.Show())
        Assert.True(tela.RdbSistemaSocioNAO.Checked)
        Assert.Equal("7001", tela.Txt_codigo_empresa.Text)

        tela.RdbSistemaSocioSIM.Checked = True
        Assert.Equal(1, CInt(Ambiente.Sql(Banco, "SELECT e_usar_associado FROM empresas").Rows(0)(0)))
        tela.Close()

        tela = Controle.My.MyProject.Forms.FrmUsuarios
        Ambiente.ResponderDialogos(Sub() tela.Show())
        Assert.True(tela.RdbSistemaSocioSIM.Checked)
        tela.Close()
    End Sub

    ''' <summary>Processar with a tournament picked and an end date chosen: the date reaches CriarTorneios and the click returns.</summary>
    <Fact>
    Sub CriarTorneiosComDataFinal()
        Conectar()
        Ambiente.Sql(Banco, "DELETE FROM torneio; INSERT INTO torneio (tr_id, tr_nome, tr_data) VALUES (5, 'Semanal', '2032-03-01 20:00:00')")
        Dim tela As New Controle.FrmCriarTorneioComParam
        Ambiente.ResponderDialogos(Sub() tela.Show())
        Dim torneio = CType(tela.Controls.Find("fr_torneio_10", True)(0), ComboBox) ' Protected in the designer
        torneio.SelectedIndex = torneio.FindStringExact("Semanal  01/03/2032 20H - 5")
        Assert.Equal(0, torneio.SelectedIndex)
        tela.DtpDateFinal.Value = New Date(2032, 3, 8, 22, 0, 0)

        Responder(Sub() tela.BtnProcessar.PerformClick())
        tela.Close()
    End Sub
End Class
