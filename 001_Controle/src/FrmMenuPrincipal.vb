' Main MDI window of the application. On load it shows the navigator as an MDI child, reads the
' company row, finds the open cash register in the caixa table or inserts one for today, and then
' shows or hides features according to the tela_N permission flags held by FrmAccessoSist. Most
' menu handlers stop the timers, close local connections, close the target form and reopen it
' modally. Every query closes and reopens the shared connection first and closes it when done.
' Timer2, enabled at the end of Load, re-reads the open register, rebuilds the title and sets
' FrmVincularCartao's register controls, and through Timer1 it also stops Timer4.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports System.Drawing
Imports System.IO

Public Class FrmMenuPrincipal

    ''' <summary>
    ''' Reads the empresas row whose codigo equals codigo_empresa into Nome_empresa, e_imprimir and
    ''' e_touch. Only the first row is read. A NULL column or a missing row leaves the field's
    ''' earlier value, so e_imprimir stays 1 and e_touch stays 0 on first use. On a query error it
    ''' shows the message and returns without reading.
    ''' </summary>
    Public Sub Nome_empresa_sub()
        Dim RdLocal As MySqlDataReader = Nothing
        Dim sql As String
        Dim cmd As MySqlCommand

        ' The command is created before the reconnect and stays bound to the same connection
        ' object, so the Close and Open that follow give it a freshly opened connection whatever
        ' state earlier code left it in.
        cmd = connection.CreateCommand  'local
        connection.Close()
        connection.Open()

        ' codigo_empresa is an Int32, so it is concatenated as plain digits: a value of 3 gives
        ' "SELECT * FROM empresas WHERE codigo=3".
        sql = "SELECT * FROM empresas WHERE codigo=" & (codigo_empresa) & ""
        cmd.CommandText = sql
        Try
            RdLocal = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        If RdLocal.Read() Then
            If Not IsDBNull(RdLocal.Item("e_nome")) Then
                Nome_empresa = RdLocal.Item("e_nome")
            End If
            If Not IsDBNull(RdLocal.Item("e_imprimir")) Then
                e_imprimir = RdLocal.Item("e_imprimir")
            End If
            If Not IsDBNull(RdLocal.Item("e_touch")) Then
                e_touch = RdLocal.Item("e_touch")
            End If
        End If
        connection.Close()
    End Sub
    ''' <summary>
    ''' These copy FrmAccessoSist's values once, when this form instance is created.
    ''' Permissao_usuario reads FrmAccessoSist.tela_N directly, so later changes there affect
    ''' permissions but not these copies. No tela_12 exists here.
    ''' </summary>
    Public tela_1 As Integer = FrmAccessoSist.tela_1
    Public tela_2 As Integer = FrmAccessoSist.tela_2
    Public tela_3 As Integer = FrmAccessoSist.tela_3
    Public tela_4 As Integer = FrmAccessoSist.tela_4
    Public tela_5 As Integer = FrmAccessoSist.tela_5
    Public tela_6 As Integer = FrmAccessoSist.tela_6
    Public tela_7 As Integer = FrmAccessoSist.tela_7
    Public tela_8 As Integer = FrmAccessoSist.tela_8
    Public tela_9 As Integer = FrmAccessoSist.tela_9
    Public tela_10 As Integer = FrmAccessoSist.tela_10
    Public tela_11 As Integer = FrmAccessoSist.tela_11
    Public tela_13 As Integer = FrmAccessoSist.tela_13
    Public tela_14 As Integer = FrmAccessoSist.tela_14
    Public tela_15 As Integer = FrmAccessoSist.tela_15
    Public tela_16 As Integer = FrmAccessoSist.tela_16
    Private id As Integer = 0
    Private entregue As Integer = 0
    Private altera_ficha As Integer = 0
    Private altera_torneio As Integer = 0
    Private total As Decimal = 0
    ''' <summary>
    ''' caixa_id, cx_data and cx_status describe the register found open in caixa. Load and
    ''' Timer2_Tick overwrite them on every lookup, and Nome_tela carries the matching title text.
    ''' </summary>
    Public caixa_id As Integer = 0
    Public usuario As String = String.Empty
    Public Nome_tela As String = String.Empty
    Public cx_data As String = String.Empty
    Public cx_status As String = String.Empty
    Private logo_empresa As String = String.Empty
    Public cx_data_normal As String = String.Empty
    ''' <summary>
    ''' Used as the loop variable and cast target when Load searches Me.Controls for the MdiClient.
    ''' </summary>
    Public ctl As Control = Nothing
    Public ctlMDI As MdiClient = Nothing
    Public codigo_empresa As Int32 = 0
    Public Nome_empresa As String = String.Empty
    Public Nome_Usuario As String = String.Empty
    ''' <summary>
    ''' These defaults stay in place when the empresas row is missing or holds NULL in e_imprimir or
    ''' e_touch.
    ''' </summary>
    Public e_imprimir As Integer = 1
    Public e_touch As Integer = 0
    Public uls_id As Integer = 0
    Private AA_exe As String
    ''' <summary>
    ''' Set to 1 only while ControleEstoqueToolStripMenuItem_Click closes and resets
    ''' Frm_Controle_Estoque, and set back to 0 before that form is shown.
    ''' </summary>
    Public Men As Integer = 0

    ''' <summary>
    ''' SetWindowPos flag values from the Win32 API: 128 hides the window and 64 shows it. Only
    ''' SWP_SHOWWINDOW is passed in this file.
    ''' </summary>
    Private Const SWP_HIDEWINDOW As Integer = 128
    Private Const SWP_SHOWWINDOW As Integer = 64
    Private TaskBarHwnd As Integer = 0
    Private Bematech32 As String
    Private Bematech64 As String

    ''' <summary>
    ''' Win32 user32 declarations, with the window handles and return values declared as 32-bit
    ''' Integer.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer

    Private Sub FrmMenuPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The window stays hidden during setup and the database checks. It becomes visible only
        ' after the open-register query succeeds, so if that query throws, Load exits with the
        ' window still hidden.
        Me.Visible = False

        ModuloDesabilitar_timers.Timers_desabilitados()

        ' MdiParent must be assigned before Show so the navigator opens inside this window as its
        ' first MDI child.
        FrmNavegador.MdiParent = Me
        FrmNavegador.Show()
        Me.BackColor = FrmAccessoSist.BackColor

        Try
            logo_empresa = Environment.CurrentDirectory
            logo_empresa = logo_empresa + "\logo_empresa\logo.png"
            ' Any failure to load logo_empresa\logo.png is ignored and leaves the window without a
            ' background image. The path is built from the process's current working directory,
            ' not from the executable's folder.
            Me.BackgroundImage = System.Drawing.Image.FromFile((logo_empresa))
        Catch ex As Exception
        End Try

        ' An MDI parent paints its client area through an MdiClient control, so the form's own
        ' color and image would be hidden behind it. Each control is tried as MdiClient, and the
        ' InvalidCastException from every other control type is swallowed.
        For Each ctl In Me.Controls

            Try
                ctlMDI = DirectCast(ctl, MdiClient)
                ctlMDI.BackColor = FrmAccessoSist.BackColor
                ctlMDI.BackgroundImage = Me.BackgroundImage
            Catch ex As InvalidCastException
            End Try
        Next

        LblUsuario.BackColor = FrmAccessoSist.BackColor
        BtnBloquear.BackColor = FrmAccessoSist.BackColor
        BtnDesc.BackColor = FrmAccessoSist.BackColor


        ' Tries to connect once when no local connection is flagged. If ConectarLocal is still
        ' False afterwards, the window closes and Load stops before any query.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        If ConectarLocal = False Then
            Me.Close()
            Exit Sub
        End If

        ' Company data is loaded before the register check so Nome_empresa is ready when
        ' Timer2_Tick builds the full title.
        Nome_empresa_sub()

        ' verificar se há caixa aberto
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim rd As MySqlDataReader = Nothing
        Dim sql As String
        ' Same close-then-open step as in Nome_empresa_sub, giving this reader a freshly opened
        ' connection.
        connection.Close()
        connection.Open()
        ' Only the first row with status 'A' is used. If several registers are open, the one
        ' picked depends on the row order the server returns.
        sql = "SELECT * FROM caixa where cx_status = 'A';"
        cmd.CommandText = sql
        Try
            rd = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        Me.Visible = True

        ' A found register supplies the id, date and status, and the title becomes "Caixa Aberto -
        ' Numero: <id> Dia: <date>". The wait form closes before the message box so it does not
        ' cover it.
        If rd.Read() Then
            caixa_id = rd.Item("cx_id")
            cx_data = rd.Item("cx_data")
            cx_status = rd.Item("cx_status")
            Nome_tela = "Caixa Aberto - Numero: " & caixa_id & " Dia: " & cx_data
            Frm_espera.Close()
            MsgBox("Caixa Aberto - Numero: " & caixa_id & " Dia: " & cx_data, MsgBoxStyle.Information)
        Else

            Frm_espera.Close()
            MsgBox("O sistema incluiu o caixa de hoje e abriu - Você deve fechar o caixa e abrir novo todos os dias. No menu principal MOVIMENTOS - VINCULAR CARTÕES. ", MsgBoxStyle.Critical, "AVISO")
            ' No register is open, so one is created here: the INSERT below writes today's row
            ' with status 'A' on a reopened connection.
            connection.Close()
            connection.Open()
            Dim data_cx As String = Now.ToString("dd/MM/yyyy HH:mm:ss")
            ' cx_dia takes characters 7-10, cx_mes 4-5 and cx_ano 1-2, so the value written reads
            ' yyyy-MM-dd in any culture.
            Dim cx_dia As String = data_cx.Substring(6, 4)
            Dim cx_mes As String = data_cx.Substring(3, 2)
            Dim cx_ano As String = data_cx.Substring(0, 2)
            cx_status = "A"
            sql = "INSERT INTO caixa (cx_data,cx_status) VALUES (" & "'" & cx_dia & "-" & cx_mes & "-" & cx_ano & "'" & ",'" & cx_status & "');"
            cmd.CommandText = sql
            Try
                ' The INSERT is sent through ExecuteReader, and the returned reader is not read.
                ' CadastrarTodosClienteNovoCaixa runs only when e_trazer_cliente_com_cartao is 1
                ' and the insert did not throw, because an exception jumps straight to the Catch
                ' blocks.
                rd = cmd.ExecuteReader()
                If FrmAccessoSist.e_trazer_cliente_com_cartao = 1 Then
                    FrmVincularCartao.CadastrarTodosClienteNovoCaixa()
                End If

            Catch myerror As MySqlException When myerror.Number = 1062
                ' cx_data is unique: today's register already exists, closed.
                MsgBox("Erro já possui um caixa com essa data. Vá em menu principal MOVIMENTOS - VINCULAR CARTÕES")
            Catch myerror As Exception
                ' Any other failure of the insert or of CadastrarTodosClienteNovoCaixa ends here and
                ' shows its own message.
                MsgBox(myerror.Message)
            End Try
            ' Even after a successful insert, the fields are cleared and the title shows error
            ' 101. Timer2_Tick, enabled at the end of Load, queries again, finds the new row with
            ' status 'A' and replaces both the fields and the title.
            cx_data = 0
            cx_status = ""
            Nome_tela = "ERRO 101: Não existe caixa aberto"

        End If

        ' The title set here is temporary; Timer2_Tick rebuilds it in full.
        connection.Close()
        Text = Nome_tela
        ' Permissions are applied after the register check, and Timer2 is enabled last so its
        ' first tick sees the fields set above.
        Permissao_usuario()
        Timer2.Enabled = True
        ' primera_entrada = 1 marks the first entry after login. It is reset so a later pass
        ' through here takes the Else path and focuses the navigator's combo box instead of
        ' closing the wait form.
        If FrmAccessoSist.primera_entrada = 1 Then
            FrmAccessoSist.primera_entrada = 0
            Frm_espera.Close()

        Else
            FrmNavegador.ComboBox1.Focus()
        End If


    End Sub

    ''' <summary>
    ''' The report form is closed before it is shown modally, so each opening starts from a closed
    ''' form. Errors from either call are swallowed.
    ''' </summary>
    Private Sub RelatoriosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelatoriosToolStripMenuItem.Click
        Try
            FrmRelatorios.Close()
            FrmRelatorios.ShowDialog()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Stops Timer4 and then itself, so it fires at most once per enabling. Timer2_Tick enables it
    ''' after refreshing the title.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer4.Enabled = False
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Ends the program once the main window has closed. FormClosing below calls EndSistema as
    ''' closing begins.
    ''' </summary>
    Private Sub FrmMenuPrincipal_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ModuloEND.EndSistema()
    End Sub

    ''' <summary>
    ''' This method has no Handles clause. The menu item's Click event is handled by
    ''' NavegadorToolStripMenuItem_Click_1, which also maximizes the navigator.
    ''' </summary>
    Private Sub NavegadorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FrmNavegador.BringToFront()
        FrmNavegador.MdiParent = Me
        FrmNavegador.Show()
    End Sub

    ''' <summary>
    ''' Logs the user out without ending the program. It hides the main window, stops
    ''' FrmAccessoSist's timer while the listed forms are closed, reshows the navigator maximized as
    ''' an MDI child, then shows the login form and restarts its timer.
    ''' DesconectarToolStripMenuItem_Click and BtnDesc_Click reuse it.
    ''' </summary>
    Public Sub ToolStripSplitButton2_ButtonClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton2.ButtonClick
        Me.Hide()
        ' para_timer is cleared here. When FrmAccessoSist sets it to 1, Timer2_Tick stops early.
        FrmAccessoSist.para_timer = 0
        FrmAccessoSist.Timer1.Enabled = False
        FrmIncluirTorneio.Close()
        FrmRelatorios.Close()
        FrmUsuarios.Close()
        FrmFechamento.Close()
        FrmFicha.Close()
        FrmTorneio.Close()
        FrmVendasBar.Close()
        FrmVincularCartao.Close()
        FrmProdutos.Close()
        FrmClientes.Close()
        FrmRanking.Close()
        FrmTrocarCaixa.Close()
        FrmNavegador.MdiParent = Me
        FrmNavegador.Show()
        FrmNavegador.WindowState = FormWindowState.Maximized
        FrmAccessoSist.Show()
        FrmAccessoSist.Timer1.Enabled = True
        ' Trim of blank or Nothing text compares equal to Nothing. With no user selected, the
        ' password box only gets focus; with a user selected, its text is cleared first.
        If Trim(FrmAccessoSist.CboUsuarios.Text) = Nothing Then
            FrmAccessoSist.Fr_senha_2.Focus()
        Else
            FrmAccessoSist.Fr_senha_2.Text = Nothing
            FrmAccessoSist.Fr_senha_2.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Shuts the program down through ModuloEND, as the exit menu item and the window's close
    ''' events also do.
    ''' </summary>
    Private Sub ToolStripSplitBtnDesligar_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitBtnDesligar.ButtonClick
        ModuloEND.EndSistema()
    End Sub

    ''' <summary>
    ''' Both AA menu items start AA_v3.exe from the current working directory. A missing file or a
    ''' start failure shows the exception message.
    ''' </summary>
    Private Sub AAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AAToolStripMenuItem.Click, AAToolStripMenuItem1.Click
        Try
            AA_exe = Environment.CurrentDirectory
            AA_exe = AA_exe + "\AA_v3.exe"
            Dim myProcess As New System.Diagnostics.Process
            myProcess.StartInfo.FileName = AA_exe
            myProcess.Start()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reapplies permissions once and then stops. Timer1_Tick and Timer2_Tick both disable this
    ''' timer, so it may never fire.
    ''' </summary>
    Public Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Permissao_usuario()
        Timer4.Enabled = False
    End Sub

    ''' <summary>
    ''' For each tela_N flag in FrmAccessoSist, 0 hides the matching main-menu item and disables the
    ''' matching buttons on the other forms, while any other value shows and enables them. Every
    ''' branch sets both states, so calling this again after the flags change brings all controls
    ''' back in line. Referring to each form's default instance here creates that instance if it
    ''' does not exist yet.
    ''' </summary>
    Sub Permissao_usuario()

        If FrmAccessoSist.tela_1 = 0 Then 'clientes
            ClientesToolStripMenuItem.Visible = False
            FrmProdutos.Btn_Cliente.Enabled = False
            FrmFicha.Btn_Cliente.Enabled = False
            FrmIncluirTorneio.Btn_Cliente.Enabled = False
            FrmVendasBar.Btn_Cliente.Enabled = False
            FrmUsuarios.Btn_Cliente.Enabled = False
            FrmVincularCartao.Btn_Cliente.Enabled = False
            FrmTorneio.Btn_Cliente.Enabled = False
            FrmFechamento.Btn_Cliente.Enabled = False
            FrmRanking.Btn_Cliente.Enabled = False
            Frm_Controle_Estoque.Btn_Cliente.Enabled = False
        Else
            ClientesToolStripMenuItem.Visible = True
            FrmProdutos.Btn_Cliente.Enabled = True
            FrmFicha.Btn_Cliente.Enabled = True
            FrmIncluirTorneio.Btn_Cliente.Enabled = True
            FrmVendasBar.Btn_Cliente.Enabled = True
            FrmUsuarios.Btn_Cliente.Enabled = True
            FrmVincularCartao.Btn_Cliente.Enabled = True
            FrmTorneio.Btn_Cliente.Enabled = True
            FrmFechamento.Btn_Cliente.Enabled = True
            FrmRanking.Btn_Cliente.Enabled = True
            Frm_Controle_Estoque.Btn_Cliente.Enabled = True
        End If

        If FrmAccessoSist.tela_2 = 0 Then
            ProdutosToolStripMenuItem.Visible = False
            FrmFicha.Btn_Produtos.Enabled = False
            FrmIncluirTorneio.Btn_Produtos.Enabled = False
            FrmVendasBar.Btn_Produtos.Enabled = False
            Frm_Controle_Estoque.Btn_Produtos.Enabled = False
            Frm_Grupo.Btn_Produtos.Enabled = False
        Else
            ProdutosToolStripMenuItem.Visible = True
            FrmFicha.Btn_Produtos.Enabled = True
            FrmIncluirTorneio.Btn_Produtos.Enabled = True
            FrmVendasBar.Btn_Produtos.Enabled = True
            Frm_Controle_Estoque.Btn_Produtos.Enabled = True
            Frm_Grupo.Btn_Produtos.Enabled = True
        End If

        If FrmAccessoSist.tela_3 = 0 Then
            VincularCartõesToolStripMenuItem.Visible = False
            FrmProdutos.Btn_Vincular_cartao.Enabled = False
            FrmFicha.Btn_Vincular_cartao.Enabled = False
            FrmIncluirTorneio.Btn_Vincular_cartao.Enabled = False
            FrmVendasBar.Btn_Vincular_cartao.Enabled = False
            FrmUsuarios.Btn_Vincular_cartao.Enabled = False
            FrmClientes.Btn_Vincular_cartao.Enabled = False
            FrmTorneio.Btn_Vincular_cartao.Enabled = False
            FrmFechamento.Btn_Vincular_cartao.Enabled = False
            Frm_Controle_Estoque.Btn_Vincular_cartao.Enabled = False
        Else
            VincularCartõesToolStripMenuItem.Visible = True
            FrmProdutos.Btn_Vincular_cartao.Enabled = True
            FrmFicha.Btn_Vincular_cartao.Enabled = True
            FrmIncluirTorneio.Btn_Vincular_cartao.Enabled = True
            FrmVendasBar.Btn_Vincular_cartao.Enabled = True
            FrmUsuarios.Btn_Vincular_cartao.Enabled = True
            FrmClientes.Btn_Vincular_cartao.Enabled = True
            FrmTorneio.Btn_Vincular_cartao.Enabled = True
            FrmFechamento.Btn_Vincular_cartao.Enabled = True
            Frm_Controle_Estoque.Btn_Vincular_cartao.Enabled = True
        End If

        If FrmAccessoSist.tela_4 = 0 Then
            VendasBarToolStripMenuItem1.Visible = False
            FrmProdutos.Btn_Bar.Enabled = False
            FrmFicha.Btn_Bar.Enabled = False
            FrmIncluirTorneio.Btn_Bar.Enabled = False
            FrmVincularCartao.Btn_Bar.Enabled = False
            FrmUsuarios.Btn_Bar.Enabled = False
            FrmClientes.Btn_Bar.Enabled = False
            FrmTorneio.Btn_Bar.Enabled = False
            FrmFechamento.Btn_Bar.Enabled = False
            Frm_Controle_Estoque.Btn_Bar.Enabled = False
            Frm_Grupo.Btn_Bar.Enabled = False
        Else
            VendasBarToolStripMenuItem1.Visible = True
            FrmProdutos.Btn_Bar.Enabled = True
            FrmFicha.Btn_Bar.Enabled = True
            FrmIncluirTorneio.Btn_Bar.Enabled = True
            FrmVincularCartao.Btn_Bar.Enabled = True
            FrmUsuarios.Btn_Bar.Enabled = True
            FrmClientes.Btn_Bar.Enabled = True
            FrmTorneio.Btn_Bar.Enabled = True
            FrmFechamento.Btn_Bar.Enabled = True
            Frm_Controle_Estoque.Btn_Bar.Enabled = True
            Frm_Grupo.Btn_Bar.Enabled = True
        End If

        If FrmAccessoSist.tela_5 = 0 Then
            TorneiosToolStripMenuItem.Visible = False
            FrmProdutos.Btn_torneios.Enabled = False
            FrmFicha.Btn_torneios.Enabled = False
            FrmIncluirTorneio.Btn_torneios.Enabled = False
            FrmVincularCartao.Btn_torneios.Enabled = False
            FrmUsuarios.Btn_torneios.Enabled = False
            FrmClientes.Btn_torneios.Enabled = False
            FrmVendasBar.Btn_torneios.Enabled = False
            FrmFechamento.Btn_torneios.Enabled = False
            FrmRelatorios.Btn_torneios.Enabled = False
            Frm_Controle_Estoque.Btn_torneios.Enabled = False
        Else
            TorneiosToolStripMenuItem.Visible = True
            FrmProdutos.Btn_torneios.Enabled = True
            FrmFicha.Btn_torneios.Enabled = True
            FrmIncluirTorneio.Btn_torneios.Enabled = True
            FrmVincularCartao.Btn_torneios.Enabled = True
            FrmUsuarios.Btn_torneios.Enabled = True
            FrmClientes.Btn_torneios.Enabled = True
            FrmVendasBar.Btn_torneios.Enabled = True
            FrmFechamento.Btn_torneios.Enabled = True
            FrmRelatorios.Btn_torneios.Enabled = True
            Frm_Controle_Estoque.Btn_torneios.Enabled = True
        End If

        If FrmAccessoSist.tela_6 = 0 Then
            FichasToolStripMenuItem1.Visible = False
            FrmProdutos.Btn_Fichas.Enabled = False
            FrmTorneio.Btn_Fichas.Enabled = False
            FrmIncluirTorneio.Btn_Fichas.Enabled = False
            FrmVincularCartao.Btn_Fichas.Enabled = False
            FrmUsuarios.Btn_Fichas.Enabled = False
            FrmClientes.Btn_Fichas.Enabled = False
            FrmVendasBar.Btn_Fichas.Enabled = False
            FrmFechamento.Btn_Fichas.Enabled = False
            Frm_Controle_Estoque.Btn_Fichas.Enabled = False
        Else
            FichasToolStripMenuItem1.Visible = True
            FrmProdutos.Btn_Fichas.Enabled = True
            FrmTorneio.Btn_Fichas.Enabled = True
            FrmIncluirTorneio.Btn_Fichas.Enabled = True
            FrmVincularCartao.Btn_Fichas.Enabled = True
            FrmUsuarios.Btn_Fichas.Enabled = True
            FrmClientes.Btn_Fichas.Enabled = True
            FrmVendasBar.Btn_Fichas.Enabled = True
            FrmFechamento.Btn_Fichas.Enabled = True
            Frm_Controle_Estoque.Btn_Fichas.Enabled = True
        End If

        If FrmAccessoSist.tela_7 = 0 Then
            CartõesAbertasToolStripMenuItem.Visible = False
            FrmProdutos.Btn_Cartaoes_abertos.Enabled = False
            FrmTorneio.Btn_Cartaoes_abertos.Enabled = False
            FrmIncluirTorneio.Btn_Cartaoes_abertos.Enabled = False
            FrmVincularCartao.Btn_Cartaoes_abertos.Enabled = False
            FrmUsuarios.Btn_Cartaoes_abertos.Enabled = False
            FrmClientes.Btn_Cartaoes_abertos.Enabled = False
            FrmVendasBar.Btn_Cartaoes_abertos.Enabled = False
            FrmFicha.Btn_Cartaoes_abertos.Enabled = False
            Frm_Controle_Estoque.Btn_Cartaoes_abertos.Enabled = False
        Else
            CartõesAbertasToolStripMenuItem.Visible = True
            FrmProdutos.Btn_Cartaoes_abertos.Enabled = True
            FrmTorneio.Btn_Cartaoes_abertos.Enabled = True
            FrmIncluirTorneio.Btn_Cartaoes_abertos.Enabled = True
            FrmVincularCartao.Btn_Cartaoes_abertos.Enabled = True
            FrmUsuarios.Btn_Cartaoes_abertos.Enabled = True
            FrmClientes.Btn_Cartaoes_abertos.Enabled = True
            FrmVendasBar.Btn_Cartaoes_abertos.Enabled = True
            FrmFicha.Btn_Cartaoes_abertos.Enabled = True
            Frm_Controle_Estoque.Btn_Cartaoes_abertos.Enabled = True
        End If

        ' tela_8, tela_13, tela_15 and tela_16 only switch a main-menu item; no buttons on other
        ' forms depend on them.
        If FrmAccessoSist.tela_8 = 0 Then
            UsuariosToolStripMenuItem1.Visible = False
        Else
            UsuariosToolStripMenuItem1.Visible = True
        End If

        If FrmAccessoSist.tela_9 = 0 Then
            RelatoriosToolStripMenuItem.Visible = False
            FrmTorneio.Btn_Relatorios.Enabled = False
            FrmRanking.Btn_Relatorios.Enabled = False
            FrmIncluirTorneio.Btn_Relatorios.Enabled = False
        Else
            RelatoriosToolStripMenuItem.Visible = True
            FrmTorneio.Btn_Relatorios.Enabled = True
            FrmRanking.Btn_Relatorios.Enabled = True
            FrmIncluirTorneio.Btn_Relatorios.Enabled = True
        End If

        If FrmAccessoSist.tela_10 = 0 Then
            IncluirTorneiosToolStripMenuItem1.Visible = False
            FrmProdutos.Btn_incluir_torneio.Enabled = False
            FrmTorneio.Btn_incluir_torneio.Enabled = False
            FrmProdutos.Btn_incluir_torneio.Enabled = False
            FrmVincularCartao.Btn_incluir_torneio.Enabled = False
            FrmUsuarios.Btn_incluir_torneio.Enabled = False
            FrmVendasBar.Btn_incluir_torneio.Enabled = False
            FrmFicha.Btn_incluir_torneio.Enabled = False
            FrmFechamento.Btn_incluir_torneio.Enabled = False
            FrmRelatorios.Btn_incluir_torneio.Enabled = False
            Frm_Controle_Estoque.Btn_incluir_torneio.Enabled = False
        Else
            IncluirTorneiosToolStripMenuItem1.Visible = True
            FrmProdutos.Btn_incluir_torneio.Enabled = True
            FrmTorneio.Btn_incluir_torneio.Enabled = True
            FrmProdutos.Btn_incluir_torneio.Enabled = True
            FrmVincularCartao.Btn_incluir_torneio.Enabled = True
            FrmUsuarios.Btn_incluir_torneio.Enabled = True
            FrmVendasBar.Btn_incluir_torneio.Enabled = True
            FrmFicha.Btn_incluir_torneio.Enabled = True
            FrmFechamento.Btn_incluir_torneio.Enabled = True
            FrmRelatorios.Btn_incluir_torneio.Enabled = True
            Frm_Controle_Estoque.Btn_incluir_torneio.Enabled = True
        End If

        If FrmAccessoSist.tela_11 = 0 Then
            RankingsToolStripMenuItem.Visible = False
            FrmProdutos.Btn_ranking.Enabled = False
            FrmFicha.Btn_ranking.Enabled = False
            FrmIncluirTorneio.Btn_ranking.Enabled = False
            FrmVendasBar.Btn_ranking.Enabled = False
            FrmUsuarios.Btn_ranking.Enabled = False
            FrmVincularCartao.Btn_ranking.Enabled = False
            FrmTorneio.Btn_ranking.Enabled = False
            FrmFechamento.Btn_ranking.Enabled = False
            Frm_Controle_Estoque.Btn_ranking.Enabled = False
        Else
            RankingsToolStripMenuItem.Visible = True
            FrmProdutos.Btn_ranking.Enabled = True
            FrmFicha.Btn_ranking.Enabled = True
            FrmIncluirTorneio.Btn_ranking.Enabled = True
            FrmVendasBar.Btn_ranking.Enabled = True
            FrmUsuarios.Btn_ranking.Enabled = True
            FrmVincularCartao.Btn_ranking.Enabled = True
            FrmTorneio.Btn_ranking.Enabled = True
            FrmFechamento.Btn_ranking.Enabled = True
            Frm_Controle_Estoque.Btn_ranking.Enabled = True
        End If

        If FrmAccessoSist.tela_13 = 0 Then
            FuncGarçonToolStripMenuItem.Visible = False
        Else
            FuncGarçonToolStripMenuItem.Visible = True
        End If

        If FrmAccessoSist.tela_14 = 0 Then
            ControleEstoqueToolStripMenuItem.Visible = False
            FrmProdutos.Btn_controle_estoque.Enabled = False
            FrmVendasBar.Btn_controle_estoque.Enabled = False
            Frm_Grupo.Btn_controle_estoque.Enabled = False
        Else
            ControleEstoqueToolStripMenuItem.Visible = True
            FrmProdutos.Btn_controle_estoque.Enabled = True
            FrmVendasBar.Btn_controle_estoque.Enabled = True
            Frm_Grupo.Btn_controle_estoque.Enabled = True
        End If

        ' The BAR menu is hidden only when both tela_4 and tela_14 are 0. For example, tela_4 = 0
        ' with tela_14 = 1 leaves it visible.
        If FrmAccessoSist.tela_4 = 0 And FrmAccessoSist.tela_14 = 0 Then
            BARToolStripMenuItem.Visible = False
        Else
            BARToolStripMenuItem.Visible = True
        End If

        ' Same rule for ToolStripMenuItem2 with tela_2 and tela_13: tela_2 = 1 with tela_13 = 0
        ' keeps it visible.
        If FrmAccessoSist.tela_2 = 0 And FrmAccessoSist.tela_13 = 0 Then
            ToolStripMenuItem2.Visible = False
        Else
            ToolStripMenuItem2.Visible = True
        End If

        If FrmAccessoSist.tela_15 = 0 Then
            TelãoToolStripMenuItem.Visible = False
        Else
            TelãoToolStripMenuItem.Visible = True
        End If

        If FrmAccessoSist.tela_16 = 0 Then
            ToolStripMenuItem3.Visible = False
        Else
            ToolStripMenuItem3.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Re-parents the navigator to this window, shows it, brings it to the front and maximizes it.
    ''' </summary>
    Private Sub NavegadorToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavegadorToolStripMenuItem.Click
        FrmNavegador.BringToFront()
        FrmNavegador.MdiParent = Me
        FrmNavegador.Show()
        FrmNavegador.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' opcao holds "Admin" only while this dialog is open, because ShowDialog blocks until the
    ''' dialog closes and opcao is cleared right after.
    ''' </summary>
    Private Sub SeguridadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeguridadeToolStripMenuItem.Click
        FrmConfirmaMenuenabled.opcao = "Admin"
        FrmConfirmaMenuenabled.ShowDialog()
        FrmConfirmaMenuenabled.opcao = Nothing
    End Sub

    Private Sub MenuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuToolStripMenuItem.Click
        ' Shows the same dialog with whatever opcao currently holds; after
        ' SeguridadeToolStripMenuItem_Click has run, that is Nothing.
        FrmConfirmaMenuenabled.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ModuloEND.EndSistema()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BloquearToolStripMenuItem.Click
        ' The lock dialog is modal, so this window takes no input until Frm_Bloqueo closes.
        Frm_Bloqueo.ShowDialog()
    End Sub

    Private Sub DesconectarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesconectarToolStripMenuItem.Click
        ' Same logout as the split button, but without ending the user session the way
        ' BtnDesc_Click does.
        ToolStripSplitButton2_ButtonClick_1(sender, e)
    End Sub

    Private Sub MinimizarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizarToolStripMenuItem.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Most menu handlers follow this order: stop the timers, close local connections, close any
    ''' earlier instance of the target form, close the wait form, then show the target modally. The
    ''' handler returns only when that form closes.
    ''' </summary>
    Private Sub ClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientesToolStripMenuItem.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()

        FrmClientes.Close()
        Frm_espera.Close()
        FrmClientes.ShowDialog()

    End Sub

    Private Sub ProdutosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProdutosToolStripMenuItem.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()


        FrmProdutos.Close()
        Frm_espera.Close()
        ' produtos is set to 0 on the closed form so the value is in place when FrmProdutos is
        ' shown.
        FrmProdutos.produtos = 0
        FrmProdutos.ShowDialog()
    End Sub

    Private Sub IncluirTorneiosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IncluirTorneiosToolStripMenuItem1.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()


        FrmIncluirTorneio.Close()
        Frm_espera.Close()
        FrmIncluirTorneio.ShowDialog()

    End Sub

    Private Sub UsuariosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuariosToolStripMenuItem1.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()
        FrmUsuarios.Close()
        Frm_espera.Close()
        FrmUsuarios.ShowDialog()

    End Sub

    Private Sub RankingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RankingsToolStripMenuItem.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()
        FrmRanking.Close()
        Frm_espera.Close()
        FrmRanking.ShowDialog()

    End Sub

    Private Sub ControleEstoqueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControleEstoqueToolStripMenuItem.Click
        ' Men is 1 only while Frm_Controle_Estoque is closed and its document combo is cleared and
        ' focused, and back to 0 before the form opens. Any handler reading Men sees 1 only during
        ' those steps.
        Men = 1
        ModuloDesabilitar_timers.Timers_desabilitados()

        Frm_Controle_Estoque.Close()
        Frm_Controle_Estoque.CBO_ce_documento.Text = ""
        Frm_Controle_Estoque.CBO_ce_documento.Focus()
        Men = 0
        Frm_espera.Close()
        Frm_Controle_Estoque.ShowDialog()

    End Sub

    Private Sub VincularCartõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VincularCartõesToolStripMenuItem.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()

        FrmVincularCartao.Close()
        Try
            ' Sizes the form to the primary monitor and places it at the origin of the first
            ' screen in AllScreens, then maximizes it. If any step throws, the Catch still
            ' maximizes the form at (0, 0).
            FrmVincularCartao.Size = SystemInformation.PrimaryMonitorSize
            FrmVincularCartao.WindowState = FormWindowState.Normal
            FrmVincularCartao.Location = New Point(0, 0)
            FrmVincularCartao.FormBorderStyle = FormBorderStyle.Fixed3D

            ' Debug.Write is marked conditional on the DEBUG symbol, so builds without DEBUG drop
            ' the whole call with its arguments and SetWindowPos runs only in debug builds.
            ' TaskBarHwnd starts at 0.
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            Dim card As Screen = Screen.AllScreens(0)
            FrmVincularCartao.StartPosition = FormStartPosition.Manual

            ' Bounds.Location is the first screen's top-left corner in virtual-screen coordinates,
            ' which need not be (0, 0) on several monitors. The assignments after Maximized set
            ' (0, 0) again.
            FrmVincularCartao.Location = card.Bounds.Location + New Point(0, 0)

            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)

        Catch ex As Exception
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        End Try

        Frm_espera.Close()

        FrmVincularCartao.ShowDialog()

    End Sub

    Private Sub VendasBarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VendasBarToolStripMenuItem1.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()
        FrmVendasBar.Close()
        Frm_espera.Close()
        FrmVendasBar.ShowDialog()

    End Sub

    Private Sub TorneiosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TorneiosToolStripMenuItem.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()

        FrmTorneio.Close()
        Frm_espera.Close()
        FrmTorneio.ShowDialog()

    End Sub

    Private Sub FichasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FichasToolStripMenuItem1.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()
        FrmFicha.Close()
        Frm_espera.Close()
        Try
            ' Errors thrown while FrmFicha is shown or runs as a dialog are swallowed here, so the
            ' menu stays usable after a failure inside it.
            FrmFicha.ShowDialog()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub CartõesAbertasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CartõesAbertasToolStripMenuItem.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()
        FrmFechamento.Close()
        Frm_espera.Close()
        FrmFechamento.ShowDialog()

    End Sub

    Private Sub TrocarDeCaixaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrocarDeCaixaToolStripMenuItem1.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()
        FrmTrocarCaixa.Close()
        Frm_espera.Close()
        FrmTrocarCaixa.ShowDialog()

    End Sub

    Private Sub FuncGarçonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuncGarçonToolStripMenuItem.Click

        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()
        Frm_func_garcom.Close()
        Frm_espera.Close()
        Frm_func_garcom.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts the 32-bit printer driver installer from the DRIVERS folder under the current working
    ''' directory. BitsToolStripMenuItem1_Click does the same for the 64-bit installer.
    ''' </summary>
    Private Sub BitsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BitsToolStripMenuItem.Click
        Try
            Bematech32 = Environment.CurrentDirectory
            Bematech32 = Bematech32 + "\DRIVERS\BemaSetup_MP4K_v4.2.3.exe"
            Dim myProcess As New System.Diagnostics.Process
            myProcess.StartInfo.FileName = Bematech32
            myProcess.Start()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BitsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BitsToolStripMenuItem1.Click
        Try
            Bematech64 = Environment.CurrentDirectory
            Bematech64 = Bematech64 + "\DRIVERS\BemaSetup_MP4K_x64_v4.2.0.exe"
            Dim myProcess As New System.Diagnostics.Process
            myProcess.StartInfo.FileName = Bematech64
            myProcess.Start()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CascadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadaToolStripMenuItem.Click
        ' LayoutMdi arranges only MDI children. The forms opened with ShowDialog are not children
        ' and are not affected.
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub GRUPOSESUBGRUPOSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GRUPOSESUBGRUPOSToolStripMenuItem.Click
        ' Opens the groups form modally after stopping timers and closing local connections.
        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()
        Frm_Grupo.Close()
        Frm_Grupo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs EndSistema as the window starts to close. The Closed handler calls it again once
    ''' closing completes.
    ''' </summary>
    Private Sub FrmMenuPrincipal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ModuloEND.EndSistema()
    End Sub

    Private Sub Bt_bkp_ftp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_bkp_ftp.Click
        ' Delegates to FrmUsuarios' public backup handler, passing this control's sender and
        ' arguments. The BkpFTP menu item also routes here.
        FrmUsuarios.Bt_bkp_ftp_Click(sender, e)
    End Sub

    Private Sub CerrarTodoToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CerrarTodoToolStripMenuItem.Click
        ' MdiChildren returns an array, so closing children inside the loop does not disturb the
        ' iteration. After each close the navigator is re-parented and shown maximized, and an
        ' error on one child is swallowed so the loop goes on.
        For Each childForm As Form In Me.MdiChildren
            Try
                childForm.Close()

                FrmNavegador.BringToFront()
                FrmNavegador.MdiParent = Me
                FrmNavegador.Show()
                FrmNavegador.WindowState = FormWindowState.Maximized
            Catch ex As Exception
            End Try
        Next

    End Sub

    Private Sub MosaicohorizontalToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MosaicohorizontalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub MosaicoverticalToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MosaicoverticalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub ToolStripSplitButton3_ButtonClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton3.ButtonClick
        ' Opens the same lock dialog as BloquearToolStripMenuItem and BtnBloquear.
        Frm_Bloqueo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Normally runs once per enabling, because the para_timer exit and the lines after the Try
    ''' both disable Timer2. A failed query exits with the timer still enabled, so the lookup is
    ''' retried on the next tick.
    ''' </summary>
    Public Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Frm_espera.Close()
        ' The executable's last write time, formatted by the current culture, appears in the title
        ' after COMPILAR.
        Dim date_today_compilar As String = IO.File.GetLastWriteTime(Application.ExecutablePath).ToString
        Timer4.Enabled = False
        Try
            Dim cmd As MySqlCommand = connection.CreateCommand
            Dim rd As MySqlDataReader = Nothing
            Dim sql As String
            connection.Close()
            connection.Open()
            sql = "SELECT * FROM caixa where cx_status = 'A';"
            cmd.CommandText = sql
            Try
                rd = cmd.ExecuteReader()
            Catch myerror As Exception
                ' Leaves quietly, before the title and controls are touched and with Timer2 still
                ' running.
                Exit Sub
            End Try
            If rd.Read() Then
                caixa_id = rd.Item("cx_id")
                cx_data = rd.Item("cx_data")
                cx_status = rd.Item("cx_status")
                Nome_tela = "CAIXA ABERTO - Numero : " & caixa_id & "    Dia : " & cx_data
            Else
                ' With no open register, caixa_id also returns to 0 and the title shows error 101.
                ' The register controls below then fall to the last branch.
                cx_data = 0
                caixa_id = 0
                cx_status = ""
                Nome_tela = "ERRO 101: Não existe caixa aberto"
            End If
            connection.Close()


            ' The title joins the fixed application name, FrmAccessoSist.Version text, the compile
            ' stamp, Nome_empresa after LICENÇA, and Nome_tela. FrmVincularCartao's title reuses
            ' it with its screen label appended.
            Me.Text = "EconomiC Poker Clube - " & FrmAccessoSist.Version.Text & " - COMPILAR : " & date_today_compilar & _
        "  |  LICENÇA : " & Nome_empresa & "  |  " & Nome_tela
            ' When FrmAccessoSist has set para_timer to 1, the tick stops Timer2, clears the flag
            ' and only copies the title. It skips Timer1, the register controls and the lines
            ' after the Try.
            If FrmAccessoSist.para_timer = 1 Then
                Timer2.Enabled = False
                FrmAccessoSist.para_timer = 0
                FrmVincularCartao.Text = Me.Text & " <> TELA  : .:.VINCULAR CARTÃO.:."
                Exit Sub
            End If
            ' Timer1's single tick then stops Timer4 and itself.
            Timer1.Enabled = True

            FrmVincularCartao.Text = Me.Text & " <> TELA  : .:.VINCULAR CARTÃO.:."

            ' cx_status drives FrmVincularCartao's register controls. "F" shows a checked,
            ' disabled box and enables delete; "A" offers an enabled red "Fechar" box and enables
            ' confirm. Anything else, including the empty status left when no open row exists,
            ' disables all three.
            If cx_status = "F" Then
                FrmVincularCartao.fr_cx_status_3.Checked = True
                FrmVincularCartao.fr_cx_status_3.Text = ""
                FrmVincularCartao.fr_cx_status_3.ForeColor = Color.Black
                FrmVincularCartao.fr_cx_status_3.Enabled = False
                FrmVincularCartao.bt_excluir_3.Enabled = True
                FrmVincularCartao.bt_confirmar_3.Enabled = False
            ElseIf cx_status = "A" Then
                FrmVincularCartao.fr_cx_status_3.Checked = False
                FrmVincularCartao.fr_cx_status_3.Text = "Fechar"
                FrmVincularCartao.fr_cx_status_3.ForeColor = Color.Red
                FrmVincularCartao.fr_cx_status_3.Enabled = True
                FrmVincularCartao.bt_excluir_3.Enabled = False
                FrmVincularCartao.bt_confirmar_3.Enabled = True
            Else
                FrmVincularCartao.fr_cx_status_3.Checked = False
                FrmVincularCartao.fr_cx_status_3.Text = ""
                FrmVincularCartao.fr_cx_status_3.ForeColor = Color.Black
                FrmVincularCartao.fr_cx_status_3.Enabled = False
                FrmVincularCartao.bt_excluir_3.Enabled = False
                FrmVincularCartao.bt_confirmar_3.Enabled = False
            End If

        Catch ex As Exception
        End Try

        ' These lines run after every branch except the para_timer exit. Confirm stays enabled
        ' only while the register is open.
        FrmVincularCartao.bt_confirmar_3.Enabled = (cx_status = "A")
        ' The date box on FrmVincularCartao is locked after every refresh that reaches this point.
        FrmVincularCartao.fr_cx_data_3.Enabled = False
        Timer2.Enabled = False
    End Sub

    Private Sub TelãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TelãoToolStripMenuItem.Click
        Try
            ' Telao.exe is started by file name alone, with no folder added. A failure shows the
            ' exception message.
            Diagnostics.Process.Start("Telao.exe")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ImpressorasToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpressorasToolStripMenuItem.Click
        ' Same modal order for the printer setup form, without closing the wait form first.
        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()
        Frm_impressoras.Close()
        Frm_impressoras.ShowDialog()
    End Sub

    Private Sub BtnDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDesc.Click
        ' The logout runs first and brings up the login form. Only then is the session flagged
        ' closed and ended through FecharSessaoUsuario.
        ToolStripSplitButton2_ButtonClick_1(sender, e)
        FrmAccessoSist.SessaoAberta = False
        FrmAccessoSist.FecharSessaoUsuario()
    End Sub

    Private Sub BkpFTPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BkpFTPToolStripMenuItem.Click
        ' Routes the menu click to the backup button's handler, which hands it to FrmUsuarios.
        Bt_bkp_ftp_Click(sender, e)
    End Sub

    Private Sub BtnBloquear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBloquear.Click
        Frm_Bloqueo.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' Same modal order for FrmTiposPagamentos, whose menu entry is visible only when tela_16
        ' is nonzero.
        ModuloDesabilitar_timers.Timers_desabilitados()
        FecharLocalConexoes()
        FrmTiposPagamentos.Close()
        FrmTiposPagamentos.ShowDialog()
    End Sub

    Private Sub AnyDeskToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnyDeskToolStripMenuItem.Click
        Try
            ' Builds the path in the shared AA_exe field, so afterwards it holds this program's
            ' path rather than AA_v3.exe's.
            AA_exe = Environment.CurrentDirectory
            AA_exe = AA_exe + "\AnyDesk.exe"
            Dim myProcess As New System.Diagnostics.Process
            myProcess.StartInfo.FileName = AA_exe
            myProcess.Start()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub BtnManual_Click(sender As Object, e As EventArgs) Handles BtnManual.Click
        ' The manual is given as a path relative to the working directory and passed unchanged to
        ' ModuloExecutarProg.ExecutarExe.
        Dim arquivo As String = "lib\maualusuario\ECPMMenuPrinicipale.pdf"
        ModuloExecutarProg.ExecutarExe((arquivo))
    End Sub
End Class
