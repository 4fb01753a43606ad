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

    ''' <summary>Manual mode, then the tournament picked in the list as the user does.</summary>
    Sub SelecionarManual(id As Integer)
        Config().Rdb_Manual.Checked = True
        Dim lista = Config().Cbo_manual
        lista.SelectedIndex = lista.Items.Cast(Of String).ToList().FindIndex(Function(t) t.EndsWith("-" & id))
    End Sub

    ''' <summary>A key pressed on the big screen.</summary>
    Sub Tecla(k As Keys)
        Dim m = Message.Create(Tela().Handle, &H100, New IntPtr(k), IntPtr.Zero)
        Tela().PreProcessMessage(m)
    End Sub

    ''' <summary>Lets the program run until the condition holds (at most 5 s).</summary>
    Function Ate(condicao As Func(Of Boolean)) As Boolean
        Dim fim = Now.AddSeconds(5)
        Do Until condicao() OrElse Now > fim
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return condicao()
    End Function

    Function Valor(sql As String) As String
        Return Convert.ToString(Ambiente.Sql(Banco, sql).Rows(0)(0))
    End Function
End Module
