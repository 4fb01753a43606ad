Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.Text
Imports System.IO
''' <summary>
''' Login form that prepares the database while it loads and then signs a user in. On load it checks
''' for mysql.ini, brings the schema up to versao_actual, and calls AutentificacaoValidacao at most
''' once a day. On sign-in it checks the user against the usuario table, copies the user's screen
''' permissions to FrmMenuPrincipal, marks the user as connected and hides itself. It shares state
''' with the rest of the program through module values such as connection, CodigoEmp and USUARIO,
''' and through LogUsuario.txt, which GravarLogUsuario writes and LerLogUsuario reads back on the
''' next start.
''' </summary>
Public Class FrmAccessoSist
    Private AccessibleObject As Integer
    ''' <summary>
    ''' Versao holds the schema version as Verificar_versao steps through it: first the newest
    ''' versao row, then one more per step. It is a String, so its comparisons with numbers and the
    ''' += 1 rely on Visual Basic converting it to a number.
    ''' </summary>
    Private Versao As String = String.Empty
    ''' <summary>
    ''' texto holds the SQL that Procura_alteracao found in versao.txt for the current step.
    ''' Verificar_versao runs it, then stores it in versao.alteracao.
    ''' </summary>
    Private texto As String = String.Empty

    Public Mia_computadora As String = String.Empty
    Public logo_empresa As String = String.Empty
    Public logo2_empresa As String = String.Empty

    Public aColor As Color = Color.RoyalBlue
    Public name_cor As String = String.Empty
    Public uls_id As Integer = 0
    ''' <summary>
    ''' Company options loaded from each empresas row during Load; a NULL column leaves the value it
    ''' had, 0 at start.
    ''' </summary>
    Public e_trazer_cliente_com_cartao As Integer = 0
    Public e_Sugestao_documento_cliente As Integer = 0
    Public e_imprimir_comprovanteclassifica As Integer = 0
    Public e_alterar_permanecia_jog As Integer = 0
    Public e_limite_cred As Integer = 0
    Public e_sugestao_cartao_cliente As Integer = 0
    ''' <summary>
    ''' es_ta is set to 1 after a successful sign-in. The next time Entar_sistema finds the user box
    ''' empty, it skips the warning once and resets es_ta to 0.
    ''' </summary>
    Dim es_ta As Integer = 0

    Public para_timer As Integer = 0

    Public primera_entrada As Integer = 0


    ''' <summary>
    ''' The tela_ fields start from FrmMenuPrincipal's values when this class is first used.
    ''' Entar_sistema clears them, reloads them from the matching user's us_tela columns, and only
    ''' then copies them back to FrmMenuPrincipal.
    ''' </summary>
    Public Shared tela_1 As Integer = FrmMenuPrincipal.tela_1
    Public Shared tela_2 As Integer = FrmMenuPrincipal.tela_2
    Public Shared tela_3 As Integer = FrmMenuPrincipal.tela_3
    Public Shared tela_4 As Integer = FrmMenuPrincipal.tela_4
    Public Shared tela_5 As Integer = FrmMenuPrincipal.tela_5
    Public Shared tela_6 As Integer = FrmMenuPrincipal.tela_6
    Public Shared tela_7 As Integer = FrmMenuPrincipal.tela_7
    Public Shared tela_8 As Integer = FrmMenuPrincipal.tela_8
    Public Shared tela_9 As Integer = FrmMenuPrincipal.tela_9
    Public Shared tela_10 As Integer = FrmMenuPrincipal.tela_10
    Public Shared tela_11 As Integer = FrmMenuPrincipal.tela_11
    Public Shared tela_13 As Integer = FrmMenuPrincipal.tela_13
    Public Shared tela_14 As Integer = FrmMenuPrincipal.tela_14
    Public Shared tela_15 As Integer = FrmMenuPrincipal.tela_15
    Public Shared tela_16 As Integer = FrmMenuPrincipal.tela_16
    ''' <summary>
    ''' versao_actual is the target schema version. Verificar_versao applies every step up to it,
    ''' Load shows it as text, and sign-in writes it to empresas.e_versao and to the remote client
    ''' table.
    ''' </summary>
    Public Shared versao_actual As Integer = 217

    Dim hor As String = String.Empty
    Dim min As String = String.Empty
    Dim dia As String = String.Empty
    Dim mes As String = String.Empty
    Dim ano As String = String.Empty

    ''' <summary>
    ''' codigo_empresa is the highest codigo in empresas, read at sign-in. It picks the empresas row
    ''' to stamp and is handed to FrmMenuPrincipal.
    ''' </summary>
    Public codigo_empresa As Integer = 0
    ''' <summary>
    ''' usuario_2 and senha_2 first hold what was typed, then the values stored in the matching
    ''' usuario row. FecharSessaoUsuario clears the connected flag of the name in usuario_2.
    ''' </summary>
    Public usuario_2 As String = Nothing
    Public senha_2 As String = Nothing
    ''' <summary>
    ''' SessaoAberta is True only after a sign-in was refused because the user already had
    ''' us_connectado = 1. While it is True, FecharSessaoUsuario leaves that other session's flag
    ''' alone.
    ''' </summary>
    Public SessaoAberta As Boolean = False

#Region "VARIAVEIS DATA"
    Private arqINI As StreamReader = Nothing
    Private localFile As String = String.Empty
    Dim remoteFile As String = String.Empty
    Dim host As String = String.Empty
    Dim username As String = String.Empty
    Dim password As String = String.Empty
    Private descompactar As String = String.Empty
    Private exe As String = String.Empty

    Private Desde As String = String.Empty
    Private Ate As String = String.Empty
    Dim datanasc As String = String.Empty
    Dim datanasc_dia As String = String.Empty
    Dim datanasc_mes As String = String.Empty
    Dim datanasc_ano As String = String.Empty
#End Region

    ''' <summary>
    ''' Characters swallowed by Fr_usuario_2_KeyPress, so neither the user name nor the password box
    ''' can contain them.
    ''' </summary>
    Dim puntuacaoes() As Char = {"¨", "/", "!", "~", "@", "#", "$", "%", "^", "&", "*", "(", ")", "{", "}", "[", "]", ",", ".", "\", "|", ";", "'", "+", "?", "<", ">", "'", "=", "`", """", ":"}
    ''' <summary>
    ''' LogOK holds "OK " followed by a dd-MM-yyyy date. When it equals today's value, Load skips
    ''' the daily validation and the remote update.
    ''' </summary>
    Public LogOK As String = String.Empty
    ''' <summary>
    ''' LicencaAte keeps the licence label text in LogUsuario.txt. Load uses it to refill
    ''' LblValidacaoLicenca when validation left that label empty.
    ''' </summary>
    Public LicencaAte As String = String.Empty
    Private pri_novo As Integer = 0

    ''' <summary>
    ''' Startup order: settings-file check, local connection, user list and saved log, a server
    ''' reachability test, the schema upgrade, the daily validation, company settings and licence
    ''' files, and finally enabling the login controls. Each early Exit Sub happens before BtnEntrar
    ''' and the other login controls are enabled, so they keep whatever state they had.
    ''' AtualizarToolStripMenuItem runs this whole method again.
    ''' </summary>
    Public Sub FrmAccessoSist_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The yyyyMMdd text is converted to a number and compared with a fixed cutoff. A clock set
        ' earlier only gets the warning; loading continues either way.
        If Now.ToString("yyyyMMdd") < 20171204 Then

            MessageBox.Show("Favor arrumar a data do computador", "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        lblTipoComputador.Text = Nothing
        ' Mono takes the shortcut keys of a hidden menu (Ctrl+M server, Ctrl+L licence, Alt+D, F5) only from
        ' items added to it with their keys already set.
        For Each menu As MenuStrip In {MenuStrip1, MenuStrip2}
            Dim itens = menu.Items.Cast(Of ToolStripItem).ToArray()
            menu.Items.Clear()
            menu.Items.AddRange(itens)
        Next

        ' Frm_espera serves as a wait screen from here on, and every exit path below closes it
        ' again.
        FrmClientes.Close()
        Frm_espera.Show()
        Frm_espera.Refresh()

        LblValidacaoLicenca.Text = Nothing
        Call Timers_desabilitados()
        Frm_espera.BackColor = Me.BackColor

        Me.Width = My.Computer.Screen.WorkingArea.Width
        Me.Height = My.Computer.Screen.WorkingArea.Height

        'CONSTRUÇÃO DE TABELAS
        If Not System.IO.File.Exists("mysql.ini") Then
            FrmADMIN.Dispose()
            Me.Opacity = 100
            Frm_espera.Close()
            FrmADMIN.ShowDialog()
            Exit Sub
        End If
        ' MysqlLocalConexao is called only when the ConectarLocal flag is False.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If

        ' BuscarTodosUsuarios ends by blanking the combo's text, so LerLogUsuario must run after
        ' it to put the last user name back.
        Call BuscarTodosUsuarios()

        Call LerLogUsuario()

        ' Reads the first empresas row so CodigoEmp is set before the upgrade runs; the steps for
        ' versions 162 and 165 test it. Any error only closes the connection and leaves CodigoEmp
        ' unchanged.
        If ConectarLocal Then
            Try
                Dim cmd = connection.CreateCommand
                Dim SDR As MySqlDataReader = Nothing
                connection.Close()
                connection.Open()
                cmd.CommandText = vbNullString
                cmd.CommandText = "Select * from empresas "
                SDR = cmd.ExecuteReader
                If SDR.Read Then
                    If IsDBNull(SDR("codigo")) = False Then
                        CodigoEmp = CInt(SDR("codigo"))
                    End If
                End If
            Catch ex As Exception
                connection.Close()
            End Try
        End If
        ' A separate connection built from the mysql.ini values on port 3306. It is opened only to
        ' test that the server can be reached.
        Dim conection = New MySqlConnection("User=" & UsuarioINI & ";Password=" & SenhaINI & ";Database=" & sCaminho & ";DataSource=" & sNomeServ & ";Port=3306;")

        ' A server that mysql.ini names but that can't be reached is set up again, as a missing mysql.ini.
        Try
            conection.Open()
        Catch ex As Exception
            Me.Opacity = 100
            Frm_espera.Close()
            FrmADMIN.ShowDialog()
            Exit Sub
        End Try

        Dim transaction As MySqlTransaction = Nothing
        ' The transaction belongs to the test connection and is committed when Verificar_versao
        ' returns. Verificar_versao itself issues its statements on connection, connection1 and
        ' connection4.
        transaction = conection.BeginTransaction()
        Call Verificar_versao()
        transaction.Commit()
        conection.Close()
        Dim versao_texto As String
        versao_texto = Nothing
        ' Splits the integer into tens and units: 217 gives Int(21.7) = 21 and 217 Mod 10 = 7, so
        ' the text is "21.7".
        versao_texto = Int(versao_actual / 10) & "." & Int(versao_actual Mod 10)
        ' Version.Text is used as a composite format string: {0} receives the schema version text,
        ' and {1} and {2} receive the assembly's major and minor version.
        Version.Text = String.Format(Version.Text, versao_texto, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        Copyright.Text = My.Application.Info.Copyright

        'SENHA
        Fr_senha_2.Clear()
        'FIM SENHA

        Try
            ' The logo path is built from the current directory; whether the file exists is not
            ' checked here.
            logo_empresa = Environment.CurrentDirectory
            logo_empresa = logo_empresa & "\logo_empresa\logo.png"
        Catch ex As Exception

        End Try

        FrmFicha.Timer1.Enabled = False
        FrmIncluirTorneio.Timer1.Enabled = False
        FrmVendasBar.Timer1.Enabled = False
        FrmTorneio.Timer1.Enabled = False
        FrmUsuarios.Timer1.Enabled = False

        ' Both flags are reset before validation. Only if both are 1 by the check further down
        ' does Load stop before enabling the login controls.
        CodigoExisteNuvem = 0
        CodigoExisteLocal = 0
        ' LogOK matches today only when an earlier run today got past the lock-panel check and
        ' wrote the log. So validation, the update check and the remote last-access update run at
        ' most once a day per log file.
        If LogOK <> "OK " & Now.ToString("dd-MM-yyyy") Then
            Call AutentificacaoValidacao()
            ' Atualizacao runs only when both the local and the remote connection flags are set.
            ' UpdateUltimoAcsoFTP tests the flags again itself.
            If ConectarLocal = True Then
                If ConectarFTP = True Then
                    Atualizacao()
                End If
            End If
            If ConectarFTP Then
                Call UpdateUltimoAcsoFTP()
            End If
        End If

        ' A visible PanelBloqueio ends the load without rewriting LogOK, so the next start runs
        ' validation again.
        If PanelBloqueio.Visible = True Then
            Me.Opacity = 100
            Frm_espera.Close()
            Exit Sub
        Else
            LogOK = "OK " & Now.ToString("dd-MM-yyyy")
            ' If validation left licence text on the label, it is kept for the log. Otherwise the
            ' label shows the text saved in the log, as happens when validation was skipped for
            ' the day.
            If Trim(LblValidacaoLicenca.Text) <> Nothing Then
                LicencaAte = LblValidacaoLicenca.Text
            Else
                LblValidacaoLicenca.Text = LicencaAte
            End If
            Call GravarLogUsuario()
        End If

        If CodigoExisteNuvem = 1 And CodigoExisteLocal = 1 Then
            Me.Opacity = 100
            Frm_espera.Close()
            Exit Sub
        End If

        Mia_computadora = My.Computer.Name
        ' From here the login is usable: the lock panel is hidden and the Entrar, password, user
        ' and colour controls are enabled.
        PanelBloqueio.Visible = False
        BtnEntrar.Enabled = True
        Fr_senha_2.Enabled = True
        CboUsuarios.Enabled = True
        Btn_Cor.Enabled = True

        'INICIO SEGURANÇA DO PROGRAMA

        Dim cmd1 = connection.CreateCommand
        Dim Leitor1 As MySqlDataReader = Nothing

        ' connection is closed and reopened before each command throughout this class. A
        ' MySqlConnection allows only one open reader at a time, and the readers here are never
        ' closed explicitly.
        connection.Close()
        connection.Open()
        cmd1.CommandText = vbNullString
        cmd1.CommandText = "Select * from empresas "

        Try
            Leitor1 = cmd1.ExecuteReader
        Catch ex As Exception

            MsgBox(ex.Message)
            connection.Close()
            Exit Sub

        End Try


        Dim Dataaux As DateTime = Nothing
        Dim e_versao As Integer = 0
        ' Every empresas row with a codigo overwrites CodigoEmp and the option fields, so with
        ' several rows the last row read wins. A NULL column keeps the previous value.
        Do While Leitor1.Read


            If IsDBNull(Leitor1("codigo")) = False Then

                CodigoEmp = CInt(Leitor1("codigo"))
                If IsDBNull(Leitor1("e_ultimo_acceso")) = False Then
                    Dataaux = CStr(Leitor1("e_ultimo_acceso"))
                End If

                If IsDBNull(Leitor1("e_nome")) = False Then
                    NomeFatasia = Leitor1("e_nome")
                End If

                If IsDBNull(Leitor1("e_trazer_cliente_com_cartao")) = False Then
                    e_trazer_cliente_com_cartao = Leitor1("e_trazer_cliente_com_cartao")
                End If

                If IsDBNull(Leitor1("e_Sugestao_documento_cliente")) = False Then
                    e_Sugestao_documento_cliente = Leitor1("e_Sugestao_documento_cliente")
                End If

                If IsDBNull(Leitor1("e_imprimir_comprovanteclassifica")) = False Then
                    e_imprimir_comprovanteclassifica = Leitor1("e_imprimir_comprovanteclassifica")
                End If

                If IsDBNull(Leitor1("e_alterar_permanecia_jog")) = False Then
                    e_alterar_permanecia_jog = Leitor1("e_alterar_permanecia_jog")
                End If

                If IsDBNull(Leitor1("e_alterar_permanecia_jog")) = False Then
                    e_alterar_permanecia_jog = Leitor1("e_alterar_permanecia_jog")
                End If

                If IsDBNull(Leitor1("e_alterar_permanecia_jog")) = False Then
                    e_alterar_permanecia_jog = Leitor1("e_alterar_permanecia_jog")
                End If

                If IsDBNull(Leitor1("e_limite_cred")) = False Then
                    e_limite_cred = Leitor1("e_limite_cred")
                End If

                If IsDBNull(Leitor1("e_sugestao_cartao_cliente")) = False Then
                    e_sugestao_cartao_cliente = Leitor1("e_sugestao_cartao_cliente")
                End If

                If IsDBNull(Leitor1("e_pasta_fotos_cliente")) = False Then
                    PastaFotoCliente = Leitor1("e_pasta_fotos_cliente")
                End If

                Dim aux As String = "POKER"
                ' FileMode.Create truncates SegEmp.ini, so each processed row leaves it holding
                ' the single fixed line.
                Dim arqArquivo As New System.IO.FileStream("SegEmp.ini", IO.FileMode.Create)
                Dim arqLeitor As New System.IO.StreamWriter(arqArquivo)

                arqLeitor.WriteLine(aux)
                arqLeitor.Close()

                ' The processor id is Base64-encoded from its UTF-8 bytes. If CpuId1 returned
                ' Nothing, the encoding throws, the error is swallowed, and the unencoded value is
                ' written.
                CPUCompudator = CpuId1()
                Try
                    Dim plainTextBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(CPUCompudator)
                    CPUCompudator = System.Convert.ToBase64String(plainTextBytes)
                Catch ex As Exception
                End Try
                Dim fichero As String
                fichero = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                ' EcPC.ini in the user's Documents folder gets two lines, the encoded processor id
                ' and then CodigoEmp. It is rewritten for each row, so it ends with the last row's
                ' code.
                fichero = fichero & "\" & "EcPC.ini"
                Dim arqArquivolicenca As New System.IO.FileStream(fichero, IO.FileMode.Create)
                Dim arqLeitorlicenca As New System.IO.StreamWriter(arqArquivolicenca)

                arqLeitorlicenca.WriteLine(CPUCompudator)
                arqLeitorlicenca.WriteLine(CodigoEmp)
                arqLeitorlicenca.Close()

            End If

        Loop
        connection.Close()

        Frm_espera.Close()
        ' Timer1 is started only on this path, after a full load.
        Timer1.Enabled = True
        Me.Cursor = Me.DefaultCursor
        Try
            ' usuario_2 takes the name shown in the combo, restored from the log.
            ' FecharSessaoUsuario therefore has a name to clear even if the program is closed
            ' before anyone signs in.
            usuario_2 = CboUsuarios.Text
        Catch ex As Exception

        End Try
        Me.Opacity = 100
    End Sub

    ''' <summary>
    ''' Queries the WMI Win32_Processor class on the local machine (".") and joins each ProcessorId
    ''' after ", ". With two processors A and B this gives ", A, B", trimmed to "A, B". With no
    ''' processors it returns an empty string; any WMI failure is swallowed and the function returns
    ''' Nothing.
    ''' </summary>
    Function CpuId1() As String
        Dim computer As String = "."
        Dim wmi As Object
        Dim Results As Object
        Try
            wmi = GetObject("winmgmts: {impersonationLevel=impersonate}!\\" & computer & "\root\cimv2")

            Results = wmi.ExecQuery("Select * from Win32_Processor")
            Dim retVal As String = ""
            For Each result In Results
                retVal &= ", " & result.ProcessorId
            Next
            If retVal.Length > 0 Then retVal = retVal.Substring(2)

            CpuId1 = retVal

        Catch
        End Try
    End Function

    ''' <summary>
    ''' Upgrades the schema one version at a time, from the newest versao row up to versao_actual.
    ''' Each step takes its SQL from versao.txt, runs it, records the step in versao, and then runs
    ''' any data change tied to that number; a database at 215 gets 216 and then 217. An empty
    ''' versao table is treated as a fresh install. Any unhandled error shows a connection error and
    ''' ends the program through EndSistema.
    ''' </summary>
    Private Sub Verificar_versao()
        Dim Leitor1 As MySqlDataReader = Nothing
        Try

            Dim cmd1 = connection.CreateCommand
            Dim Leitor2 As MySqlDataReader = Nothing

            Dim totallinha As Integer = 0
            Dim cmd_primeiro = connection1.CreateCommand
            Dim leitor_primeiro = Nothing
            Dim codigoseneceitorec As Integer = 0

            Dim usuario_atual As String = "Supervisor"
            Dim senha As String = "Supervisor"

            usuario_atual = CboUsuarios.Text
            senha = Fr_senha_2.Text
            connection.Close()
            Try
                ' If connection cannot be opened, EndSistema is called here.
                connection.Open()
            Catch myerror As Exception
                Frm_espera.Close()
                connection.Close()
                MsgBox("Erro de Connexão", MsgBoxStyle.Critical, "ERRO")
                EndSistema()
            End Try

            cmd1.CommandText = "SELECT * FROM versao order by id desc limit 1"
            Try
                ' A failing SELECT is taken to mean the versao table does not exist. The table is
                ' created on connection1 and the SELECT repeated on connection; a second failure
                ' reaches the outer Catch.
                Leitor1 = cmd1.ExecuteReader
            Catch m As Exception
                connection1.Close()
                connection1.Open()
                cmd_primeiro.CommandText = "CREATE TABLE versao (id INT(11) Not NULL AUTO_INCREMENT," & _
                                                             "numero_versao INT(11) Not NULL," & _
                                                             "observasao LONGTEXT," & _
                                                             "alteracao LONGTEXT," & _
                                                             "PRIMARY KEY(`id`))"

                leitor_primeiro = cmd_primeiro.ExecuteReader
                connection1.Close()
                connection.Close()
                connection.Open()
                cmd1.CommandText = "SELECT * FROM versao order by id desc limit 1"
                Leitor1 = cmd1.ExecuteReader
            End Try
            Dim erroSQL As String = Nothing

            If Leitor1.Read Then
                Versao = Leitor1("numero_versao")
                ' Versao is text, so it is converted to a number for the comparison: "216" against
                ' 217 runs one more step, "217" ends the loop. Versao += 1 adds numerically and
                ' stores the result back as text.
                Do Until Versao >= versao_actual

                    Versao += 1
                    '------------FAZER A ALTERAÇÃO NO BANCO - FECHAMOENTO---------
                    Frm_espera.Label3.Text = "Versão:" & Versao
                    Frm_espera.Label3.Refresh()

                    ' A version with no block in versao.txt leaves texto empty. Then no SQL runs
                    ' and only the versao row is written.
                    Call Procura_alteracao()
                    '-----------------------------------------------------------
                    connection.Close()
                    connection.Open()
                    cmd1.CommandText = texto
                    Try
                        If texto = "" Then
                        Else
                            Leitor1 = cmd1.ExecuteReader
                        End If


                    Catch ex As Exception
                        Try
                            ' The MySQL message is cut at the quotes. "Table 't' already exists"
                            ' splits on "' " into "already exists". "Duplicate column name 'c'"
                            ' has no "' ", so index 1 throws and the fallback split on " '" keeps
                            ' "Duplicate column name".
                            erroSQL = Split(ex.Message, "' ")(1)
                        Catch
                            erroSQL = Split(ex.Message, " '")(0)
                        End Try
                        ' Only these three outcomes are tolerated, so a step whose objects already
                        ' exist is still recorded. Any other error is rethrown to the outer Catch,
                        ' which ends the program before the versao row is written; the same step
                        ' is then retried on the next start.
                        If erroSQL <> "already exists" Then
                            If erroSQL <> "doesn't exist" Then
                                If erroSQL <> "Duplicate column name" Then
                                    Throw
                                End If
                            End If
                        End If

                    End Try
                    connection.Close()
                    connection.Open()
                    ' Single quotes become # only in the copy stored in versao.alteracao; the SQL
                    ' already run is not affected.
                    texto = texto.Replace("'", "#")
                    connection.Close()
                    connection.Open()

                    ' Records the step as applied, passing the step's SQL as a parameter value.
                    cmd1.CommandText = "INSERT INTO `versao` (`numero_versao`,`observasao`,`alteracao`) VALUES  (@numero_versao,'alteracao',@alteracao);"
                    cmd1.Parameters.Clear()
                    cmd1.Parameters.AddWithValue("@numero_versao", Versao)
                    cmd1.Parameters.AddWithValue("@alteracao", texto)
                    Leitor1 = cmd1.ExecuteReader

                    ' Step 83 inserts a default user with every screen flag set to 1, but only
                    ' when usuario has no rows; an insert error is ignored. It then runs Cadpais,
                    ' Caduf, Cadcid, Materiais and Rankingsmodelos in that order.
                    If Versao = 83 Then
                        connection.Close()
                        connection.Open()
                        Dim senhaUSU = "teste"
                        Dim USU As String = "teste"
                        cmd1.CommandText = "INSERT INTO usuario (us_usuario, us_senha, us_tela1, us_tela2, us_tela3, us_tela4, us_tela5, us_tela6, us_tela7, us_tela8, us_tela9, us_tela10, us_tela11, us_tela13, us_tela14,us_tela15) SELECT @Usuario, @Senha,1,1,1,1, 1,1,1,1, 1,1,1, 1,1,1 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM usuario)"

                        cmd1.Parameters.Add("@Usuario", MySqlDbType.VarChar, 100)
                        cmd1.Parameters.Add("@Senha", MySqlDbType.VarChar, 150)
                        cmd1.Parameters("@Usuario").Value = USU
                        cmd1.Parameters("@Senha").Value = senhaUSU
                        Try
                            Leitor1 = cmd1.ExecuteReader
                        Catch ex As Exception

                        End Try


                        connection.Close()

                        Call Cadpais()
                        Call Caduf()
                        Call Cadcid()
                        Call Materiais()
                        Call Rankingsmodelos()

                    ElseIf Versao = 141 Then
                        Call TipoPagamentos()

                    ElseIf Versao = 143 Then
                        ' Runs only when connection4 points at the database with exactly this
                        ' name. Both UPDATEs go through one ExecuteNonQuery, and an error is shown
                        ' without stopping the upgrade.
                        If connection4.Database = "economicpokerclube_5129" Then
                            Try
                                Dim cmdZERAR = connection4.CreateCommand
                                connection4.Close()
                                connection4.Open()

                                cmdZERAR.CommandText = "update relatorio_associados set ra_usuario='MARTE' WHERE ra_cx_id <20 ;  update relatorio_acaosocial set ra_usuario='MARTE'  WHERE rac_cx_id <20 ; "

                                cmdZERAR.ExecuteNonQuery()
                                connection4.Close()
                            Catch ex As Exception
                                MessageBox.Show(ex.Message)
                            End Try

                        End If

                    ElseIf Versao = 144 Then
                        Try
                            Dim cmdZERAR = connection4.CreateCommand
                            connection4.Close()
                            connection4.Open()
                            ' Sets rc_manual = 1 on every relatorio_caixa row whose description is
                            ' none of the listed labels. An error is shown and the upgrade
                            ' continues.
                            cmdZERAR.CommandText =
                            "UPDATE relatorio_caixa SET " &
                            "rc_manual=1" &
                            " WHERE " &
                            "rc_descricao<> 'SALDO DO CAIXA' AND " &
                            "rc_descricao<> 'Dinheiro no Caixa' AND " &
                            "rc_descricao<> 'Vale' AND " &
                            "rc_descricao<> 'Cartão Débito' AND " &
                            "rc_descricao<> 'Cartão Crédito' AND " &
                            "rc_descricao<> 'Satélite' AND " &
                            "rc_descricao<> 'Cheque' AND " &
                            "rc_descricao<> 'Crédito online' AND " &
                            "rc_descricao<> 'Total dos devedores' AND " &
                            "rc_descricao<> 'ASSOCIADOS' AND " &
                            "rc_descricao<> 'ACAO SOCIAL' AND " &
                            "rc_descricao<> 'CÃ£rtÃ£o' AND " &
                            "rc_descricao<> 'Cãrtão' AND " &
                            "rc_descricao<> 'Pago clientes' AND " &
                            "rc_descricao<> 'Fichas do Bar' AND " &
                            "rc_descricao<> 'Custo de Produtos' AND " &
                            "rc_descricao<> 'Pagamento em fichas' ;"
                            cmdZERAR.ExecuteNonQuery()
                            connection4.Close()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    ElseIf Versao = 152 Then
                        connection.Close()
                        connection.Open()
                        ' Makes sure tipospagamentos has id 9. When that id already exists the
                        ' INSERT fails, and the Catch updates the existing row to the same values
                        ' instead.
                        cmd1.CommandText = "INSERT INTO tipospagamentos (tp_id, tp_descricao, tp_signo, tp_ativo) VALUES (9,'Deposito','pdp',1);"

                        Try
                            Leitor1 = cmd1.ExecuteReader
                        Catch ex As Exception
                            Try
                                Dim cmdZERAR = connection4.CreateCommand
                                connection4.Close()
                                connection4.Open()
                                cmdZERAR.CommandText =
                                                         "UPDATE tipospagamentos SET " &
                                                         "tp_descricao='Deposito' ," &
                                                         "tp_signo='pdp' ," &
                                                         "tp_ativo=1 " &
                                                         "WHERE tp_id=9"

                                cmdZERAR.ExecuteNonQuery()
                                connection4.Close()
                            Catch ex_1 As Exception
                                MessageBox.Show(ex_1.Message)
                            End Try

                        End Try

                        connection.Close()
                    ElseIf Versao = 159 Then
                        connection.Close()
                        connection.Open()
                        Try
                            Dim cmdZERAR = connection4.CreateCommand
                            connection4.Close()
                            connection4.Open()
                            ' Copies tr_taxa into each of the five rake columns for every torneio
                            ' row.
                            cmdZERAR.CommandText =
                                                    "UPDATE torneio SET tr_rake_entrada=tr_taxa; " &
                                                    "UPDATE torneio SET tr_rake_startby=tr_taxa; " &
                                                    "UPDATE torneio SET tr_rake_reentrada=tr_taxa; " &
                                                    "UPDATE torneio SET tr_rake_rebuy=tr_taxa; " &
                                                    "UPDATE torneio SET tr_rake_addon=tr_taxa; "

                            cmdZERAR.ExecuteNonQuery()
                            connection4.Close()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try

                        connection.Close()
                    ElseIf Versao = 162 Then

                        ' Because CodigoEmp > 0 is in the Or chain, the script runs for any
                        ' positive CodigoEmp as well as for the two named codes. CodigoEmp comes
                        ' from the empresas read earlier in Load.
                        If CodigoEmp = CodEmpZenraRel Or
                           CodigoEmp > 0 Or
                           CodigoEmp = CodEmpPelvatra Then
                            Call ExecuteScriptMysql("lib\cliente5140.sql")
                        End If
                    Else
                        ' Step 165 uses the same company test as step 162, with a different script
                        ' from the lib folder.
                        If Versao = 165 Then
                            If CodigoEmp = CodEmpZenraRel Or
                           CodigoEmp > 0 Or
                           CodigoEmp = CodEmpPelvatra Then
                                Call ExecuteScriptMysql("lib\cliente5140_102017.sql")
                            End If
                        End If
                    End If

                    ' This If is outside the chain above, so it runs in addition to any other work
                    ' for the same number. Both service names are stopped and then started with
                    ' net; each Shell call waits for its command to finish, and the name that is
                    ' not installed only makes its own net command fail.
                    If Versao = 217 Then


                        Dim lResult As Integer = 0
                        Dim Command As String = "net stop mysql"
                        lResult = Shell(Command, AppWinStyle.MinimizedFocus, True)

                        Command = "net stop mysql56"
                        lResult = Shell(Command, AppWinStyle.MinimizedFocus, True)

                        Command = "net start mysql"
                        lResult = Shell(Command, AppWinStyle.MinimizedFocus, True)

                        Command = "net start mysql56"
                        lResult = Shell(Command, AppWinStyle.MinimizedFocus, True)


                    End If

                    ' Step 195 rewrites every client phone to digits in the (AA) BBBB-CCCC or (AA)
                    ' BBBBB-CCCC layout. It reads clients on connection and updates on
                    ' connection4, because connection cannot run commands while its reader is
                    ' open.
                    If Versao = 195 Then


                        connection.Close()
                        connection.Open()
                        cmd1.CommandText = "select * from cliente order by cl_nome  "
                        Leitor1 = cmd1.ExecuteReader

                        Dim cmd1_1 = connection4.CreateCommand

                        connection4.Close()
                        connection4.Open()

                        Do While Leitor1.Read

                            Dim cpf As String = Leitor1("cl_cpf")
                            Dim nome As String = Leitor1("cl_nome")


                            Dim telefone As String = Leitor1("cl_telefone")


                            ' aux only sets the loop bound. Length+1 slots give indexes 0 through
                            ' Length; the Substring at index Length throws, and Exit For ends the
                            ' loop, so only digits are kept.
                            Dim aux(telefone.Length) As String

                            Dim telefone_novo As String = Nothing
                            For i As Integer = 0 To aux.Length - 1
                                Try
                                    Dim valor As String = telefone.Substring(i, 1)
                                    If IsNumeric(valor) = True Then
                                        telefone_novo = telefone_novo & valor
                                    End If
                                Catch ex As Exception
                                    Exit For
                                End Try

                            Next
                            telefone = telefone_novo
                            Dim tamanho As Integer = 0
                            Try
                                tamanho = telefone_novo.Length
                            Catch ex As Exception
                                tamanho = 0
                            End Try
                            ' A number with no digits leaves telefone_novo as Nothing; it then
                            ' compares equal to "", its Length throws and tamanho stays 0, so such
                            ' clients are skipped.
                            If telefone <> "" And tamanho > 5 Then
                                ' Ten digits whose third digit is 9 get another 9 after the first
                                ' three: "1191234567" becomes "119" & "9" & "1234567" =
                                ' "11991234567".
                                If telefone_novo.Substring(2, 1) = "9" Then
                                    Try
                                        If telefone_novo.Length = 10 Then
                                            Dim ddd As String = telefone_novo.Substring(0, 3)
                                            Dim novo_1 As String = telefone_novo.Substring(3, 7)
                                            telefone_novo = ddd & "9" & novo_1
                                            telefone = telefone_novo
                                        End If
                                    Catch ex As Exception
                                        MsgBox("erro alterar cliente telefone" & cpf & " " & nome & " " & telefone)
                                    End Try
                                End If
                                ' Ten digits become "(11) 3234-5678" and eleven become "(11)
                                ' 99123-4567". Any other length of more than five digits is stored
                                ' as bare digits.
                                If telefone.Length = 10 Then
                                    telefone = "(" & telefone.Substring(0, 2) & ") " & telefone.Substring(2, 4) & "-" & telefone.Substring(6, 4)
                                End If
                                If telefone.Length = 11 Then
                                    telefone = "(" & telefone.Substring(0, 2) & ") " & telefone.Substring(2, 5) & "-" & telefone.Substring(7, 4)
                                End If
                                If telefone <> "" Then
                                    Try
                                        ' The update matches on cl_cpf, so every client row
                                        ' sharing that CPF gets this phone.
                                        cmd1_1.CommandText = "UPDATE cliente SET cl_telefone = @telefone where cl_cpf = @cpf"
                                        cmd1_1.Parameters.Clear()
                                        cmd1_1.Parameters.AddWithValue("@telefone", telefone)
                                        cmd1_1.Parameters.AddWithValue("@cpf", cpf)
                                        cmd1_1.ExecuteNonQuery()
                                    Catch ex As Exception
                                        MsgBox("erro alterar cliente telefone" & cpf & " " & nome & " " & telefone)
                                    End Try
                                End If

                            End If

                        Loop
                        connection4.Close()
                        connection.Close()

                    End If

                Loop
            Else

                ' No versao row means a fresh install. Row id 1 with version 0 is inserted,
                ' Sistema.bat is written and launched, and End stops this process, so the new
                ' process runs the upgrade from 0.
                connection.Close()
                connection.Open()
                cmd1.CommandText = "INSERT INTO `versao` (`id`,`numero_versao`,`observasao`,`alteracao`) VALUES  (1,0,'instalacao',NULL);"

                Leitor1 = cmd1.ExecuteReader
                connection.Close()
                connection.Open()
                Dim caminho As String
                caminho = Nothing
                caminho = Environment.CurrentDirectory
                caminho = caminho & "\EconomiCPokerClube.exe"
                Dim hora As String = "start """" ""'"" "
                ' The quote in the template is replaced by the path, so start "" "'" becomes, for
                ' example, start "" "C:\app\file.exe". The empty quoted argument is the window
                ' title that start expects before a quoted program path.
                caminho = Replace(hora, "'", caminho, 1, -1)
                Dim arq As New System.IO.FileStream("Sistema.bat", IO.FileMode.Create)

                Dim arqLeitor As New System.IO.StreamWriter(arq)
                arqLeitor.WriteLine(caminho)

                'fechar o aqruivo
                arqLeitor.Close()

                System.Diagnostics.Process.Start("Sistema.bat")
                End
            End If
            connection.Close()
            Frm_espera.Close()
        Catch ex As Exception
            MsgBox("Erro de Connexão", MsgBoxStyle.Critical, "ERRO")
            EndSistema()
        End Try
        Exit Sub

    End Sub
    ''' <summary>
    ''' Finds the block for the current Versao in versao.txt: a line equal to the version number,
    ''' then SQL lines up to a line holding only #. The lines are joined with no separator, so a
    ''' statement spanning lines must carry its own spacing. Only the first matching block is used;
    ''' without a # the block runs to the end of the file. A missing file shows an error and ends
    ''' the program.
    ''' </summary>
    Private Sub Procura_alteracao()
        If Not System.IO.File.Exists("versao.txt") Then
            MsgBox("O arquivo versao.txt não foi encontrado.", MsgBoxStyle.Critical, "ERRO")

            End
        End If
        Dim aux As String = Nothing
        texto = ""
        Dim arqLeitor As New System.IO.StreamReader("versao.txt")

        Do While Not arqLeitor.EndOfStream
            aux = arqLeitor.ReadLine
            ' The comparison is on text, so the number line must match exactly, for example "216"
            ' with no surrounding spaces.
            If aux = Versao Then
                texto = ""
                Do While Not arqLeitor.EndOfStream
                    aux = arqLeitor.ReadLine
                    If aux = "#" Then
                        arqLeitor.Close()
                        Exit Sub
                    End If
                    texto = texto & aux
                Loop
            End If
        Loop
        arqLeitor.Close()
    End Sub

    Private Sub Fr_senha_2_Click(sender As Object, e As EventArgs) Handles Fr_senha_2.Click
        Fr_senha_2.Clear()
    End Sub
    Private Sub Fr_usuario_2_Click(sender As Object, e As EventArgs)
        CboUsuarios.Text = vbNullString
    End Sub
    ''' <summary>
    ''' Timers are stopped and FecharLocalConexoes is called before signing in. Entar_sistema then
    ''' opens connection itself as it needs it.
    ''' </summary>
    Private Sub BtnEntrar_Click(sender As Object, e As EventArgs) Handles BtnEntrar.Click

        Call Timers_desabilitados()

        Call FecharLocalConexoes()

        para_timer = 1

        Call Entar_sistema()

    End Sub
    ''' <summary>
    ''' Signs the user in. It checks the user and password against usuario and refuses a user whose
    ''' us_connectado is 1. It then stamps empresas with versao_actual and the access time, and
    ''' marks the user connected. Finally it hands permissions and colours to FrmMenuPrincipal,
    ''' hides this form, rewrites the log and runs ver_limite. Each refusal closes Frm_espera and
    ''' returns with this form still shown.
    ''' </summary>
    Private Sub Entar_sistema()
        Frm_espera.Show()
        Frm_espera.Refresh()
        If CboUsuarios.Text = String.Empty Then
            ' After a successful sign-in es_ta is 1, so one empty attempt passes without the
            ' warning before es_ta is reset.
            If es_ta <> 1 Then
                MessageBox.Show("Deve digitar o usuário", "Aviso", MessageBoxButtons.OK,
               MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If
            es_ta = 0
            CboUsuarios.Focus()
            Frm_espera.Close()
        Else
            SessaoAberta = False
            Dim Comand As String = Nothing
            Dim Leitor1 As MySqlDataReader = Nothing
            If connection Is Nothing Then
                End
            End If
            Dim cmd1 = connection.CreateCommand
            ''limpar as vareaveis
            usuario_2 = Nothing
            senha_2 = Nothing
            ' Permissions are cleared first, so a failed attempt leaves none from a previous user
            ' in these shared fields.
            tela_1 = Nothing
            tela_2 = Nothing
            tela_3 = Nothing
            tela_4 = Nothing
            tela_5 = Nothing
            tela_6 = Nothing
            tela_7 = Nothing
            tela_8 = Nothing
            tela_9 = Nothing
            tela_10 = Nothing
            tela_11 = Nothing
            tela_13 = Nothing
            tela_14 = Nothing
            tela_15 = Nothing
            tela_16 = Nothing

            us_abr_fec_tro_cx = Nothing
            us_fazr_fehmento = Nothing
            us_caixa_geral = Nothing
            us_master = Nothing

            'SENHA DO USUÁRIO

            usuario_2 = CboUsuarios.Text
            senha_2 = Fr_senha_2.Text

            ''''VERIFICAR SE USUARIO EXISTE e senha

            connection.Close()

            Try
                connection.Open()
            Catch ex As Exception
                End
            End Try


            ' Both values go in as parameters. These two parameters stay on cmd1 and are reused by
            ' the us_connectado update further down.
            cmd1.CommandText = "select * from usuario where us_usuario = @usuario and us_senha = @senha"
            cmd1.Parameters.AddWithValue("@usuario", usuario_2)
            cmd1.Parameters.AddWithValue("@senha", senha_2)

            Try
                Leitor1 = cmd1.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            Dim connection_aux As Integer = 0

            If Leitor1.Read Then

                usuario_2 = Leitor1("us_usuario")
                senha_2 = Leitor1("us_senha")

                tela_1 = Leitor1("us_tela1")

                tela_2 = Leitor1("us_tela2")

                tela_3 = Leitor1("us_tela3")

                tela_4 = Leitor1("us_tela4")

                tela_5 = Leitor1("us_tela5")

                tela_6 = Leitor1("us_tela6")

                tela_7 = Leitor1("us_tela7")

                tela_8 = Leitor1("us_tela8")

                tela_9 = Leitor1("us_tela9")

                tela_10 = Leitor1("us_tela10")

                tela_11 = Leitor1("us_tela11")

                tela_13 = Leitor1("us_tela13")

                tela_14 = Leitor1("us_tela14")

                tela_15 = Leitor1("us_tela15")

                tela_16 = Leitor1("us_tela16")

                connection_aux = Leitor1("us_connectado")

                us_abr_fec_tro_cx = Leitor1("us_abr_fec_tro_cx")

                us_fazr_fehmento = Leitor1("us_fazr_fehmento")

                us_caixa_geral = Leitor1("us_caixa_geral")

                us_master = Leitor1("us_master")

                FrmMenuPrincipal.tela_1 = tela_1
                FrmMenuPrincipal.tela_2 = tela_2
                FrmMenuPrincipal.tela_3 = tela_3
                FrmMenuPrincipal.tela_4 = tela_4
                FrmMenuPrincipal.tela_5 = tela_5
                FrmMenuPrincipal.tela_6 = tela_6
                FrmMenuPrincipal.tela_7 = tela_7
                FrmMenuPrincipal.tela_8 = tela_8
                FrmMenuPrincipal.tela_9 = tela_9
                FrmMenuPrincipal.tela_10 = tela_10
                FrmMenuPrincipal.tela_11 = tela_11
                FrmMenuPrincipal.tela_13 = tela_13
                FrmMenuPrincipal.tela_14 = tela_14
                FrmMenuPrincipal.tela_15 = tela_15
                FrmMenuPrincipal.tela_16 = tela_16

            Else
                MessageBox.Show("Erro de usuario o senha", "Repetir", MessageBoxButtons.OK,
                                         MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Fr_senha_2.Text = String.Empty
                Fr_senha_2.Focus()
                Frm_espera.Close()
                Exit Sub
            End If

            ' The user already has a session. SessaoAberta = True keeps FecharSessaoUsuario from
            ' clearing that other session's flag when this program closes.
            If connection_aux = 1 Then
                MessageBox.Show("Conexão negada. Usuário está com sessão aberta.", "Connection", MessageBoxButtons.OK,
           MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Fr_senha_2.Text = String.Empty
                Fr_senha_2.Focus()
                Frm_espera.Close()
                SessaoAberta = True
                Exit Sub
            End If

            'codigo da empresa

            connection.Close()
            connection.Open()
            ' The highest codigo is taken, and a NULL result leaves codigo_empresa as it was. If
            ' this query fails, the reader from the login query is read again.
            cmd1.CommandText = "SELECT max(codigo) as codigo FROM empresas"
            Try
                Leitor1 = cmd1.ExecuteReader
            Catch ex As Exception
            End Try

            If Leitor1.Read Then

                If IsDBNull(Leitor1("codigo")) = False Then

                    codigo_empresa = Leitor1("codigo")

                End If

            End If

            connection.Close()
            Timer2.Enabled = True

            Call FrmAgora.AGORA()
            connection.Open()
            cmd1.CommandText = Nothing
            ' The access time is built as year-month-day hour:minute:second from the parts
            ' FrmAgora.AGORA just filled. The values are concatenated into the SQL exactly as
            ' FrmAgora holds them.
            cmd1.CommandText = "UPDATE empresas SET " &
                "e_versao=" & versao_actual & "," &
                " e_ultimo_acceso='" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "'" &
                " WHERE codigo=" & codigo_empresa & ""
            Try
                Leitor1 = cmd1.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            connection.Close()

            connection.Open()
            cmd1.CommandText = Nothing
            cmd1.CommandText = "UPDATE usuario SET " &
                "us_connectado=1" &
                " WHERE " & "us_usuario = @usuario and " & "us_senha = @senha"
            ' @usuario and @senha were added for the login query and never cleared, so only their
            ' values are set here; adding them again would duplicate the names.
            cmd1.Parameters("@usuario").Value = usuario_2
            cmd1.Parameters("@senha").Value = senha_2

            Try
                cmd1.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            connection.Close()
            FrmMenuPrincipal.codigo_empresa = codigo_empresa
            FrmMenuPrincipal.TxtUsuario.Text = CboUsuarios.Text
            FrmMenuPrincipal.txtSenha.Text = Fr_senha_2.Text
            FrmMenuPrincipal.Label1.Text = CboUsuarios.Text
            FrmMenuPrincipal.LblUsuario.BackColor = BackColor
            FrmMenuPrincipal.BtnBloquear.BackColor = BackColor
            FrmMenuPrincipal.BtnDesc.BackColor = BackColor
            FrmMenuPrincipal.BtnManual.BackColor = BackColor
            Dim oindice As Object
            ' Each control is cast to MdiClient. Controls of other types throw
            ' InvalidCastException, which is swallowed, so only an MdiClient among Me.Controls is
            ' handed to FrmMenuPrincipal.
            For Each oindice In Me.Controls
                Try
                    FrmMenuPrincipal.ctlMDI = CType(oindice, MdiClient)
                    FrmMenuPrincipal.ctlMDI.BackColor = BackColor
                    FrmMenuPrincipal.ctlMDI.BackgroundImage = Me.BackgroundImage
                Catch ex As System.InvalidCastException
                End Try
            Next

            FrmMenuPrincipal.usuario = CboUsuarios.Text
            FrmMenuPrincipal.Timer4.Enabled = True
            FrmMenuPrincipal.Timer2.Enabled = False
            es_ta = 1
            primera_entrada = 1


            para_timer = 1

            Me.Hide()
            FrmMenuPrincipal.Show()

            ' The sign-in also counts as today's validation, and the log records this user and
            ' colour for the next start.
            LogOK = "OK " & Now.ToString("dd-MM-yyyy")
            LicencaAte = LblValidacaoLicenca.Text

            Call GravarLogUsuario()
            USUARIO = CboUsuarios.Text
            FrmMenuPrincipal.LblUsuario.Text = "CAIXA : " & USUARIO.ToUpper
            Frm_espera.Close()

            ' ver_limite runs last, after the menu is already shown, and can still end the
            ' program.
            Call ver_limite()
        End If
    End Sub
    ''' <summary>
    ''' Counts server threads through a separate login and ends the program when more than five are
    ''' found: six threads stop it, five let it go on. It assigns a new MySqlConnection to the
    ''' shared connection variable, so later code using connection gets this login and these
    ''' timeouts.
    ''' </summary>
    Private Sub ver_limite()
        ConnectionString = "Uid=dalnelio;Pwd=<DB_PASSWORD>;Database=" & sCaminho & ";Server=" & sNomeServ & ";Port=3306;Connect Timeout=28800;Command Timeout=288000; Character Set=utf8;Convert Zero Datetime=True"
        connection = New MySqlConnection(ConnectionString)
        Try
            connection.Open()
        Catch ex As Exception
            MsgBox("Erro de conexão dalnelio:" + ex.Message)
            Exit Sub
        End Try

        Dim qtd As Integer = 0

        Dim cmd = connection.CreateCommand
        Dim Leitor As MySqlDataReader = Nothing
        ' In SQL a comparison with null is never true, so a thread is counted only when
        ' processlist_user is set and is not root.
        cmd.CommandText = "SELECT count(thread_id) as qtd_usu FROM performance_schema.threads where processlist_user <> 'root' or processlist_user <> null"
        Try
            Leitor = cmd.ExecuteReader
        Catch EX_1 As Exception
            MsgBox(EX_1.Message)
        End Try

        Try
            ' If the query failed, Leitor is Nothing and Read throws; the Catch below shows that
            ' message and the count is skipped.
            If Leitor.Read Then
                If IsDBNull(Leitor("qtd_usu")) = False Then
                    qtd = Leitor("qtd_usu")
                    If qtd > 5 Then
                        MsgBox("Limite de usuários atingido - Favor rever sua quantidade é de: 5 ")
                        connection.Close()
                        FecharLocalConexoes()
                        End
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        connection.Close()
    End Sub
    ''' <summary>
    ''' Updates this company's row (sql_codcli = CodigoEmp) in the remote table named by
    ''' TabelaCliente. The first statement writes the last access date, fixed segment and category
    ''' words, versao_actual and the trade name; a second statement sets sql_status to N. Both the
    ''' remote and the local connection flags must be set. A failing statement shows its message and
    ''' ends the program.
    ''' </summary>
    Public Sub UpdateUltimoAcsoFTP()
        If ConectarFTP = False Then
            FTPConexõesMysql()
        End If
        If ConectarFTP = False Then
            Exit Sub
        End If

        If ConectarLocal = False Then
            Exit Sub
        End If

        Dim cmd = connectionFTP.CreateCommand
        Dim Leitor1 As MySqlDataReader = Nothing
        Dim dat As Date = DateAndTime.Now
        Dim cd_dia = Format(dat, "dd")
        Dim cd_Mes = Format(dat, "MM")
        Dim cd_Ano = Format(dat, "yyyy")
        Dim Data_formated As String = cd_Ano & "-" & cd_Mes & "-" & cd_dia

        Try
            Dim plainTextBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(Data_formated)
            ' The yyyy-MM-dd date is stored Base64-encoded from its UTF-8 bytes; if encoding
            ' fails, the plain text is kept.
            Data_formated = System.Convert.ToBase64String(plainTextBytes)

        Catch ex As Exception
        End Try

        connectionFTP.Close()
        connectionFTP.Open()
        cmd.CommandText = ""
        ' TabelaCliente is concatenated into the SQL as a table name, while the row values go
        ' through parameters.
        cmd.CommandText = "UPDATE " & TabelaCliente & "  SET " &
                "sql_dataultiaces=@dataultiaces," &
                "sql_segmentosistema='" & "POKER" & "'," &
                "sql_categoriasistema='" & "CLUBE" & "'," &
                "sql_versao=" & versao_actual & "," &
                "sql_nomefantasia=@nomefantasia " &
                " WHERE " &
                "sql_codcli=@codcli"
        cmd.Parameters.AddWithValue("@dataultiaces", Data_formated)
        cmd.Parameters.AddWithValue("@nomefantasia", NomeFatasia)
        cmd.Parameters.AddWithValue("@codcli", CodigoEmp)
        Try
            Leitor1 = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try

        connectionFTP.Close()
        If ConectarFTP = False Then
            FTPConexõesMysql()
        End If
        If ConectarLocal = False Then
            Exit Sub
        End If

        Dim cmd_2 = connectionFTP.CreateCommand
        connectionFTP.Close()
        connectionFTP.Open()
        cmd_2.CommandText = ""
        cmd_2.CommandText = "UPDATE " & TabelaCliente & "  SET " &
                "sql_status='" & "N" & "' " &
                " WHERE " &
                "sql_codcli=@codcli"
        cmd_2.Parameters.AddWithValue("@codcli", CodigoEmp)

        Try
            cmd_2.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            End

        End Try

        connectionFTP.Close()
    End Sub
    ''' <summary>
    ''' Applies the colour named in name_cor, a known-colour name such as "RoyalBlue", to this form
    ''' and a fixed list of other forms. An empty name returns at once. An error stops the
    ''' assignments at the failing form, and the forms already coloured keep the new colour.
    ''' </summary>
    Public Sub Cor_sistema()
        If Trim(name_cor) = Nothing Then
            Exit Sub
        End If
        Try
            aColor = Color.FromName(name_cor)
            BackColor = aColor
            FrmMenuPrincipal.BackColor = aColor
            FrmMenuPrincipal.MenuStrip1.BackColor = aColor
            FrmMenuPrincipal.StatusStrip.BackColor = aColor

            FrmNavegador.BackColor = aColor
            FrmClientes.BackColor = aColor
            FrmProdutos.BackColor = aColor

            FrmVincularCartao.BackColor = aColor
            FrmVendasBar.BackColor = aColor
            FrmIncluirTorneio.BackColor = aColor
            FrmTorneio.BackColor = aColor

            FrmFicha.BackColor = aColor
            FrmFechamento.BackColor = aColor
            FrmUsuarios.BackColor = aColor
            FrmRelatorios.BackColor = aColor
            FrmRanking.BackColor = aColor

            FrmTrocarCaixa.BackColor = aColor
            FrmCaixa.BackColor = aColor

        Catch ex As Exception

        End Try

    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        CboUsuarios.Text = vbNullString
        Fr_senha_2.Text = vbNullString

        EndSistema()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control and Escape to the previous one. SuppressKeyPress keeps
    ''' the key from reaching the combo itself.
    ''' </summary>
    Private Sub Fr_usuario_2_KeyDown(sender As Object, e As KeyEventArgs) Handles CboUsuarios.KeyDown

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If

        If e.KeyCode = Keys.Escape Then

            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If

    End Sub
    ''' <summary>
    ''' Only sets or clears the error icon. e.Cancel is never set, so focus can still leave an empty
    ''' box.
    ''' </summary>
    Private Sub Fr_usuario_2_Validating(sender As Object, e As CancelEventArgs) Handles CboUsuarios.Validating
        If (CType(sender, ComboBox).Text.Length > 0) Then
            Erroriconos.SetError(CType(sender, Control), "")
        Else
            Erroriconos.SetError(CType(sender, Control), "Deve digitar o usuário, Aviso")
            If (Trim(CboUsuarios.Text) = Nothing) Then
                Exit Sub
            End If

        End If
    End Sub
    ''' <summary>
    ''' Only the icon changes; leaving the password empty does not block focus, just as with the
    ''' user box.
    ''' </summary>
    Private Sub Fr_senha_2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Fr_senha_2.Validating
        If (CType(sender, TextBox).Text.Length > 0) Then

            ' O método SetError provoca o aparecimento do ícone de erro como uma validação simples
            Erroriconos.SetError(CType(sender, Control), "")
        Else
            ' Definir o texto de erro indica um erro e provoca o aparecimento do ícone de erro.

            Erroriconos.SetError(CType(sender, Control), "Deve digitar a senha, Aviso")
            If (Trim(Fr_senha_2.Text) = Nothing) Then
                Exit Sub
            End If

        End If
    End Sub
    Private Sub Fr_usuario_2_MouseHover(sender As Object, e As EventArgs) Handles CboUsuarios.MouseHover

        ttmensagen.SetToolTip(CboUsuarios, "Digite aqui o usuario")
        ttmensagen.ToolTipTitle = "Nome Do Usuário"
        ttmensagen.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub Fr_senha_2_MouseHover(sender As Object, e As EventArgs) Handles Fr_senha_2.MouseHover
        ttmensagen.SetToolTip(Fr_senha_2, "Digite aqui a senha")
        ttmensagen.ToolTipTitle = "Senha Do Usuário"
        ttmensagen.ToolTipIcon = ToolTipIcon.Info
    End Sub

    ''' <summary>
    ''' FrmSisteCor is shown modally, then Cor_sistema applies whatever name_cor holds. The name
    ''' reaches LogUsuario.txt at the next GravarLogUsuario.
    ''' </summary>
    Private Sub Btn_Cor_Click(sender As Object, e As EventArgs) Handles Btn_Cor.Click

        FrmSisteCor.ShowDialog()
        Call Cor_sistema()
        CboUsuarios.Focus()
    End Sub

    ''' <summary>
    ''' Same Enter/Escape focus movement as the user box, so Enter on this button moves on instead
    ''' of clicking it.
    ''' </summary>
    Private Sub BtnEntrar_KeyDown(sender As Object, e As KeyEventArgs) Handles BtnEntrar.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")

        ElseIf e.KeyCode = Keys.Escape Then

            e.SuppressKeyPress = True

            SendKeys.Send("+{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Enter and Escape move focus here too, so Enter on the close button does not trigger
    ''' EndSistema.
    ''' </summary>
    Private Sub BtnClose_KeyDown(sender As Object, e As KeyEventArgs) Handles BtnClose.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")

        ElseIf e.KeyCode = Keys.Escape Then

            e.SuppressKeyPress = True

            SendKeys.Send("+{TAB}")
        End If
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Through Value: Mono's picker parses Text only in its own custom format.
        DTP_Data_Atual.Value = Now()
    End Sub

    ''' <summary>
    ''' Same focus movement for the colour button; the click still opens FrmSisteCor.
    ''' </summary>
    Private Sub Btn_Cor_KeyDown(sender As Object, e As KeyEventArgs) Handles Btn_Cor.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")

        ElseIf e.KeyCode = Keys.Escape Then

            e.SuppressKeyPress = True

            SendKeys.Send("+{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Reruns the whole load sequence: user list, log, upgrade check and, if the day's LogOK is not
    ''' yet set, validation.
    ''' </summary>
    Private Sub AtualizarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtualizarToolStripMenuItem.Click
        FrmAccessoSist_Load(sender, e)
        Exit Sub

    End Sub

    ''' <summary>
    ''' The session flag is cleared through FecharSessaoUsuario, and the tray icon is hidden and
    ''' disposed because End terminates at once without the normal form closing.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        NotifyIcon1.Visible = False
        NotifyIcon1.Icon = Nothing
        NotifyIcon1.Dispose()
        Call FecharSessaoUsuario()

        End
    End Sub

    ''' <summary>
    ''' Enter in the password box both moves focus and signs in directly through Entar_sistema.
    ''' </summary>
    Private Sub Fr_senha_2_KeyDown(sender As Object, e As KeyEventArgs) Handles Fr_senha_2.KeyDown


        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
            Entar_sistema()
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Shared by the user and password boxes; a key in puntuacaoes is marked handled and never
    ''' inserted.
    ''' </summary>
    Private Sub Fr_usuario_2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Fr_senha_2.KeyPress, CboUsuarios.KeyPress

        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Writes LogUsuario.txt as five lines in fixed order: "COR: " with the colour name, "USUARIO:
    ''' " with the user, "DATA: " with the current time, LogOK, and LicencaAte. LerLogUsuario
    ''' depends on this order and on the ": " separator.
    ''' </summary>
    Public Sub GravarLogUsuario()

        Try


            ' File.Delete does nothing when the file is missing, and it makes room for
            ' FileMode.CreateNew, which would throw on an existing file.
            System.IO.File.Delete(("LogUsuario.txt"))
            Dim arqArquivo As New System.IO.FileStream("LogUsuario.txt", IO.FileMode.CreateNew)
            Dim arqLeitor As New System.IO.StreamWriter(arqArquivo)
            USUARIO = CboUsuarios.Text
            arqLeitor.WriteLine("COR: " & name_cor)
            arqLeitor.WriteLine("USUARIO: " & USUARIO)
            arqLeitor.WriteLine("DATA: " & Now())
            arqLeitor.WriteLine(LogOK)
            arqLeitor.WriteLine(LicencaAte)
            arqLeitor.Close()

        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Reads the log in the order GravarLogUsuario wrote it. The colour and user lines are split on
    ''' ": " and their second part kept, so "COR: RoyalBlue" gives "RoyalBlue". A missing file
    ''' returns without changing anything.
    ''' </summary>
    Public Sub LerLogUsuario()
        Dim arqLeitor As Global.System.IO.StreamReader = Nothing
        If System.IO.File.Exists("LogUsuario.txt") Then
            arqLeitor = System.IO.File.OpenText("LogUsuario.txt")
        Else
            Exit Sub
        End If
        name_cor = Split(arqLeitor.ReadLine(), ": ")(1)

        ' "0" as the colour name skips Cor_sistema; an empty name returns from Cor_sistema at once
        ' anyway.
        If name_cor <> "0" Then
            Cor_sistema()
        End If

        CboUsuarios.Text = Split(arqLeitor.ReadLine(), ": ")(1)
        ' Focus goes to the password box, or to the user box when the log held neither a colour
        ' nor a user.
        Fr_senha_2.Focus()
        If name_cor = String.Empty And CboUsuarios.Text = String.Empty Then
            CboUsuarios.Focus()
        End If
        Dim dataaux As String = Nothing
        ' The DATA line is read only to step past it to LogOK and LicencaAte.
        dataaux = arqLeitor.ReadLine
        LogOK = (arqLeitor.ReadLine())
        LicencaAte = arqLeitor.ReadLine
        arqLeitor.Close()
    End Sub

    Private Sub SERVIDORToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SERVIDORToolStripMenuItem.Click

        FrmADMIN.ShowDialog()

    End Sub

    Private Sub NotifyIcon1_DoubleClick_1(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick

        Call NotifiConConfirma()

    End Sub

    Private Sub LICENCAMANUALToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LICENCAMANUALToolStripMenuItem.Click
        FrmLicencaManual.ShowDialog()

    End Sub

    ''' <summary>
    ''' Fills CboUsuarios from the usuario table. If the SELECT fails, the table is taken as
    ''' missing: it is created with a default user that has every screen flag set to 1. The
    ''' DataTable then stays empty, so the list shows no names until the next load.
    ''' </summary>
    Private Sub BuscarTodosUsuarios()
        Dim Comand As String = Nothing
        Dim cmd = connection.CreateCommand

        '**USUARIO AND SENHA CLONES PARA QUE PRECISA
        '**É PARA ENTRAR PELO SISTEMA PARA DELETAR O CLONES
        '**LUEGO PARA QUE PRECISA

        'TABELA USUARIO

        'PREGUNAR SI EXISTE ESSE BANCO ECONOMICPOKER ANTES DE CONECTAR NO MESMO
        connection.Close()
        Try
            connection.Open()
        Catch ex As Exception
            Exit Sub
        End Try

        Comand = "SELECT * FROM usuario"
        cmd.CommandType = CommandType.Text
        cmd.CommandText = Comand

        Dim dt As New DataTable

        Try
            dt.Load(cmd.ExecuteReader)

        Catch ex As Exception

            Dim SDR As MySqlDataReader = Nothing

            Dim Senha As String = "teste"
            Dim USU As String = "teste"
            connection.Close()
            connection.Open()
            cmd.CommandText = "CREATE TABLE  `usuario` (
                              `us_usuario` varchar(50) Not NULL,
                              `us_senha` varchar(10) Not NULL,
                              `us_tela1` int(11) Not NULL DEFAULT '0',
                              `us_tela2` int(11) Not NULL DEFAULT '0',
                              `us_tela3` int(11) Not NULL DEFAULT '0',
                              `us_tela4` int(11) Not NULL DEFAULT '0',
                              `us_tela5` int(11) Not NULL DEFAULT '0',
                              `us_tela6` int(11) Not NULL DEFAULT '0',
                              `us_tela7` int(11) Not NULL DEFAULT '0',
                              `us_tela8` int(11) Not NULL DEFAULT '1',
                              `us_tela9` int(11) Not NULL DEFAULT '0',
                              `us_tela10` int(11) Not NULL DEFAULT '0',
                              `us_tela11` int(11) Not NULL DEFAULT '0',
                              `us_tela13` int(11) Not NULL DEFAULT '0',
                              `us_tela14` int(11) Not NULL DEFAULT '0',
                              `us_tela15` int(11) Not NULL DEFAULT '0',
                              PRIMARY KEY(`us_usuario`));"
            SDR = cmd.ExecuteReader

            connection.Close()
            connection.Open()
            cmd.CommandText = "INSERT INTO usuario (us_usuario, us_senha, us_tela1, us_tela2, us_tela3, us_tela4, us_tela5, us_tela6, us_tela7, us_tela8, us_tela9, us_tela10, us_tela11, us_tela13, us_tela14,us_tela15) VALUES(@Usuario, @Senha,1,1,1,1, 1,1,1,1, 1,1,1, 1,1,1 )"

            cmd.Parameters.Add("@Usuario", MySqlDbType.VarChar, 100)
            cmd.Parameters.Add("@Senha", MySqlDbType.VarChar, 150)
            cmd.Parameters("@Usuario").Value = USU
            cmd.Parameters("@Senha").Value = Senha

            SDR = cmd.ExecuteReader

        End Try

        ' The combo is bound through us_usuario with suggest-style autocomplete, and its text is
        ' blanked; LerLogUsuario, called after this, puts the last user back.
        With CboUsuarios
            .DisplayMember = "us_usuario"
            .DataSource = dt.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.ListItems
            .Text = vbNullString
        End With
        cmd.Dispose()
        cmd = Nothing
        connection.Close()

    End Sub
    ''' <summary>
    ''' Sets us_connectado = 0 for usuario_2 on connection3. It does nothing when no name is held or
    ''' when SessaoAberta marks a refused sign-in. A connection failure returns silently, while an
    ''' update failure shows its message.
    ''' </summary>
    Public Sub FecharSessaoUsuario()
        If Trim(usuario_2) = Nothing Then
            Exit Sub
        End If

        If SessaoAberta = True Then
            Exit Sub
        End If

        Dim cmd As MySqlCommand
        cmd = connection3.CreateCommand

        connection3.Close()
        Try
            connection3.Open()
        Catch ex As Exception
            Exit Sub
        End Try

        cmd.CommandText = Nothing
        cmd.CommandText = "UPDATE usuario SET " &
            "us_connectado=0" &
            " WHERE " & "us_usuario = @usuario"
        cmd.Parameters.AddWithValue("@usuario", usuario_2)

        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        connection3.Close()

    End Sub

    Private Sub DesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DesToolStripMenuItem.Click

        ' Resetting SessaoAberta first lets the flag be cleared even after a refused sign-in, for
        ' the name held in usuario_2.
        SessaoAberta = False
        Call FecharSessaoUsuario()

    End Sub

    Private Sub BtnManual_Click(sender As Object, e As EventArgs) Handles BtnManual.Click
        ' Opens the login manual PDF through ExecutarExe, using a path relative to the current
        ' directory.
        Call ExecutarExe("lib\maualusuario\ECPMLogin.pdf")

    End Sub
End Class
