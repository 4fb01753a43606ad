Imports System.IO
Imports System.Threading

''' <summary>
''' Telão as a workstation runs it: ServDef.ini names the company, LogUsuario.txt holds today's login
''' (the licence check already passed there) and mysql.ini the test database. Abrir starts the program
''' afresh each time, as its start does, and returns the big screen once the settings window is up.
''' </summary>
Friend Module Programa
    Public Const Banco As String = "teste_telao"

    Private Class Inicio
        Inherits Telão.My.MyApplication
        Function Splash() As Form
            OnCreateSplashScreen()
            Return SplashScreen
        End Function
        Function Principal() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    Function Tela() As Telão.Frm_Telao
        Return Telão.My.MyProject.Forms.Frm_Telao
    End Function

    Function Config() As Telão.Frm_Configuracaoes
        Return Telão.My.MyProject.Forms.Frm_Configuracaoes
    End Function

    ''' <summary>Closes every form a previous test left and writes the workstation files.</summary>
    Sub PrepararEstacao(Optional loginDeHoje As Boolean = True)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Ambiente.Preparar(Banco)
        File.WriteAllLines("ServDef.ini", {"", "127.0.0.1", "1", "manual", "ESTACAO"})
        File.Delete("LogUsuario.txt")
        If loginDeHoje Then File.WriteAllLines("LogUsuario.txt", {"COR: 0", "USUARIO: teste", "DATA: " & Now, "OK " & Now.ToString("dd-MM-yyyy"), ""})
    End Sub

    Function SplashScreen() As Form
        Return New Inicio().Splash()
    End Function

    ''' <summary>Shows the main form as the start does; the dialogs it opens are answered.</summary>
    Function Abrir(Optional loginDeHoje As Boolean = True) As Telão.Frm_Telao
        PrepararEstacao(loginDeHoje)
        Dim principal = New Inicio().Principal()
        Ambiente.ResponderDialogos(Sub() principal.Show())
        Esperar(200)
        Return Tela()
    End Function

    ''' <summary>Lets the forms' timers and messages run for the given time.</summary>
    Sub Esperar(ms As Integer)
        Dim fim = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Now < fim
    End Sub

    ''' <summary>
    ''' Manual tournament 7, "Noite", of today: two 10-minute levels, a 5-minute break, a level and
    ''' the end of the day. Extra SQL arranges more rows.
    ''' </summary>
    Sub TorneioManual(Optional extra As String = "")
        Ambiente.Preparar(Banco)
        Ambiente.Sql(Banco, "DELETE FROM telao_tr_manual; DELETE FROM estrutura; DELETE FROM ultimo_uso; DELETE FROM premiacao; DELETE FROM opcoes_enabilitade;" &
            "INSERT INTO telao_tr_manual (tm_tr_id, tm_tr_nome, tm_tr_data) VALUES (7, 'Noite', CURDATE());" &
            "INSERT INTO estrutura (es_torneio_id, es_tipo, es_id, es_nivel, es_ante, es_tempo, es_sblind, es_bblind) VALUES " &
            "(7,'M',1,'Nivel','0',10,'25','50'),(7,'M',2,'Nivel','5',10,'50','100'),(7,'M',3,'Pausa','0',5,'0','0'),(7,'M',4,'Nivel','10',10,'100','200'),(7,'M',5,'Fim do Dia','0',0,'0','0');" & extra)
    End Sub

    ''' <summary>Manual mode, then the tournament picked in the list and the grid clicked, as the user does.</summary>
    Sub SelecionarManual(id As Integer)
        Config().Rdb_Manual.Checked = True
        Dim lista = Config().Cbo_manual
        lista.Focus()
        lista.SelectedIndex = lista.Items.Cast(Of String).ToList().FindIndex(Function(t) t.EndsWith("-" & id))
        Config().Dgv_Niveis.Focus()
    End Sub

    ''' <summary>A key pressed on the big screen.</summary>
    Sub Tecla(k As Keys)
        Dim m = Message.Create(Tela().Handle, &H100, New IntPtr(k), IntPtr.Zero)
        Tela().PreProcessMessage(m)
    End Sub

    ''' <summary>Lets the program run until the condition holds (at most ms).</summary>
    Function Ate(condicao As Func(Of Boolean), Optional ms As Integer = 5000) As Boolean
        Dim fim = Now.AddMilliseconds(ms)
        Do Until condicao() OrElse Now > fim
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return condicao()
    End Function

    Function Valor(sql As String) As String
        Return Convert.ToString(Ambiente.Sql(Banco, sql).Rows(0)(0))
    End Function

    ''' <summary>
    ''' The open register 3 of today with tournament 50, "Sexta" (10% rake on entries): three entries
    ''' of 100 with 10.000 chips (Ana, Bruno and Carla, cards 1 to 3) and a rebuy of 50 with 5.000; its
    ''' levels as the manual tournament's.
    ''' </summary>
    Sub TorneioSistema(Optional extra As String = "")
        TorneioManual("DELETE FROM caixa; DELETE FROM torneio; DELETE FROM movimento; DELETE FROM fichas_torneio; DELETE FROM cliente; DELETE FROM relatorio_caixa; DELETE FROM eliminacoes; DELETE FROM mesas_eliminadas;" &
            "INSERT INTO caixa (cx_id, cx_data, cx_status) VALUES (3, CURDATE(), 'A');" &
            "INSERT INTO torneio (tr_id, tr_nome, tr_data, tr_rake_entrada) VALUES (50, 'Sexta', NOW(), 10);" &
            "INSERT INTO estrutura (es_torneio_id, es_tipo, es_id, es_nivel, es_ante, es_tempo, es_sblind, es_bblind) SELECT 50, 'S', es_id, es_nivel, es_ante, es_tempo, es_sblind, es_bblind FROM estrutura WHERE es_torneio_id = 7;" &
            "INSERT INTO movimento (mo_cx_id, mo_codmat, mo_ma_status, mo_entrada, mo_rebuy, mo_tipo_compra, mo_valor, mo_qtd_fichas, mo_cpf, mo_cartao) VALUES " &
            "(3,50,'T',1,0,'Entrada',100,10000,'111',1),(3,50,'T',1,0,'Entrada',100,10000,'222',2),(3,50,'T',1,0,'Entrada',100,10000,'333',3),(3,50,'T',0,1,'Rebuy',50,5000,'111',1);" &
            "INSERT INTO cliente (cl_cpf, cl_nome, cl_apelido) VALUES ('111','Ana',''),('222','Bruno',''),('333','Carla','');" & extra)
    End Sub

    ''' <summary>System mode, then the tournament picked in the list of the open register.</summary>
    Sub SelecionarSistema()
        Config().Rdb_torneios.Checked = True
        Torneios().SelectedIndex = 0
    End Sub

    Function Torneios() As ComboBox
        Return CType(Config().Controls.Find("Cbo_torneios", True)(0), ComboBox)
    End Function

    ''' <summary>Types a value into a grid cell as the user does (edit, then leave the cell).</summary>
    Sub Editar(grade As DataGridView, linha As Integer, coluna As Integer, texto As String)
        grade.CurrentCell = grade(coluna, linha)
        grade.BeginEdit(True)
        grade.EditingControl.Text = texto
        grade.EndEdit()
    End Sub

    Function Linhas(sql As String) As String
        Return String.Join(";", Ambiente.Sql(Banco, sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)))
    End Function

    ''' <summary>
    ''' While acao runs, the form of type T that opens is answered by responder; other dialogs
    ''' (message boxes) get the answer given, if any.
    ''' </summary>
    Sub ComDialogo(Of T As Form)(acao As Action, responder As Action(Of T), Optional outros As DialogResult = DialogResult.None)
        Dim respondido = False
        Using relogio As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler relogio.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If TypeOf f Is T AndAlso f.Visible AndAlso Not respondido Then
                            respondido = True
                            responder(CType(f, T))
                        ElseIf f.Modal AndAlso Not TypeOf f Is T AndAlso outros <> DialogResult.None Then
                            f.DialogResult = outros
                        End If
                    Next
                End Sub
            relogio.Start()
            acao()
        End Using
    End Sub

    ''' <summary>A click (or a right click) on a grid cell: the cell becomes current and the grid raises its event.</summary>
    Sub Clicar(grade As DataGridView, coluna As Integer, linha As Integer)
        grade.CurrentCell = grade(coluna, linha)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(grade, {New DataGridViewCellEventArgs(coluna, linha)})
    End Sub

    ''' <summary>Tournament 50 after the draw: Ana and Bruno at table 1 (seats 1, 2), Carla at table 2.</summary>
    Sub ClicarDireito(grade As DataGridView, coluna As Integer, linha As Integer)
        grade.CurrentCell = grade(coluna, linha)
        GetType(DataGridView).GetMethod("OnCellMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(grade, {New DataGridViewCellMouseEventArgs(coluna, linha, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))})
    End Sub

    Sub TorneioSorteado(Optional extra As String = "")
        TorneioSistema("INSERT INTO fichas_torneio (ft_torneio_id, ft_cartao, ft_cpf, ft_colocacao, ft_posicao) VALUES (50,1,'111',1,1),(50,2,'222',1,2),(50,3,'333',2,1);" & extra)
    End Sub

    ''' <summary>The table draw tab of tournament 50, once its grids are filled.</summary>
    Function AbrirSorteio() As Telão.Frm_Configuracaoes
        Abrir()
        SelecionarSistema()
        Dim c = Config()
        c.TabControl_MENU.SelectedTab = c.TabPage_Sorteio_mesas
        Ate(Function() c.Dgv_sorteio_jog_ja.RowCount + c.Dgv_Jogadores.RowCount = 3)
        Return c
    End Function

    Function Linha(grade As DataGridView, nome As String) As Integer
        Return grade.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = nome).Index
    End Function
End Module
