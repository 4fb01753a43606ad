Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Net
Imports System.Text

Public Class FrmADMIN


    ''' <summary>
    ''' Resolved once when the form is created. DefinirServidor and the IP option both take entry 0
    ''' of its AddressList as this machine's address, so the address used depends on the order the
    ''' resolver returns.
    ''' </summary>
    Public h As IPHostEntry = Dns.GetHostByName(Dns.GetHostName())

    Public NomeComputador As String = String.Empty
    Public CodigoEmp As String = String.Empty
    Public NomeEmp As String = String.Empty
    Public EmailEmp As String = String.Empty
    Public TelefoneEmp As String = String.Empty
    Public ProprietarioEmp As String = String.Empty
    Public UltimoAcceso As String = String.Empty
    Public DataCreacao As String = String.Empty
    Public DataTrava As String = String.Empty

    ''' <summary>
    ''' The _Verif values are the company details LICENCA falls back on when a company code already
    ''' exists. A CodigoEmp_Verif of 0 makes LICENCA insert a new remote row; any other value makes
    ''' it update the existing one.
    ''' </summary>
    Public CodigoEmp_Verif As Integer = 0
    Public NomeEmp_Verif As String = String.Empty
    Public EmailEmp_Verif As String = String.Empty
    Public TelefoneEmp_Verif As String = String.Empty
    Public DataTrava_Verif As String = String.Empty
    Public DataUltiAces_Verif As String = String.Empty
    Public DataCreacao_verif As String = String.Empty
    Public Estodo_Pagamento As String = "S"
    ''' <summary>
    ''' True when Load read EcPC.ini, or read ServDef.ini with "SERVIDOR" on its fifth line.
    ''' EntrarADMIN uses it to choose between asking for the database name and deriving it from the
    ''' company code. At its end, EntrarADMIN uses it again to choose between writing fresh config
    ''' files and restoring the checkboxes from ServDef.ini.
    ''' </summary>
    Dim ServDefIni As Boolean = False

    ''' <summary>
    ''' Load sets both of these when EcPC.ini is missing. While they hold "SERVIDOR" and True,
    ''' EntrarADMIN uses fixed host, user and password values instead of prompting.
    ''' </summary>
    Public TipodeConfiguracao As String = String.Empty
    Public NovaLicenca As Boolean = False
    ''' <summary>
    ''' Filled from the company's remote row by VerificarLerInformacaoEmpNoFTP and cleared at the
    ''' start of each read. LerCodEmpNuvem becomes 1 when no row matches CodigCliente and is 0
    ''' otherwise.
    ''' </summary>
    Private NCpuNuvem As String = Nothing
    Private HostNuvem As String = Nothing
    Private UsuarioNuvem As String = Nothing
    Private SenhaNuvem As String = Nothing
    Private CamBancoNuvem As String = Nothing
    Private LerCodEmpNuvem As Integer = 0
    Private DataTravaNuvem As String = 0

    ''' <summary>
    ''' Filled from the local empresas row by VerificarLerInformacaoEmpLOCAL. LerCodEmpLocal is 1
    ''' when that row was missing or could not be read.
    ''' </summary>
    Private CodigoEmpLocal As String = Nothing
    Private NCpuLocal As String = Nothing

    Private LerCodEmpLocal As Integer = 0
    Private DataTravaLocal As String = Nothing

    ''' <summary>
    ''' Host option chosen in GravarMysqlINI ("ip", "nome" or "manual") and written as the fourth
    ''' line of ServDef.ini.
    ''' </summary>
    Dim OpcaoSel As String = String.Empty
    Public IPComputador As String = Nothing
    Public NºProcessador As String = Nothing
    ''' <summary>
    ''' Copies of the four text boxes taken by DefinirServidor, so UpdateInformEmpFTP can send them
    ''' as the company's remote connection details.
    ''' </summary>
    Dim Servidor As String = Nothing
    Dim Usuario As String = Nothing
    Dim Senha As String = Nothing
    Dim BancoDados As String = Nothing

    ''' <summary>
    ''' While True, TestarConexao also requires a row for CodigCliente in empresas, so a reachable
    ''' server without the company still fails. The two buttons set it only around their own call.
    ''' </summary>
    Dim Clickteste As Boolean = False
    ''' <summary>
    ''' Candidate MySQL settings read by TestarConexao and VerificarLerInformacaoEmpLOCAL.
    ''' ConnectarTeste carries the outcome and ConexaoTesteMensagem is "Succeso!" or "Erro!".
    ''' ConexaoTeste is left Nothing when any of the four settings is missing.
    ''' </summary>
    Public ServeridorTeste As String = Nothing
    Public UsuarioTeste As String = Nothing
    Public SenhaTeste As String = Nothing
    Public CaminhoTeste As String = Nothing
    Public ConnectarTeste As Boolean = False
    Public ConexaoTesteMensagem As String = Nothing
    Private ConexaoTeste As MySqlConnection

#Region "ENTARDA"
    Private Sub FrmADMIN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call FlushMemory()

        txtHost.Text = Nothing
        txtUsuario.Text = Nothing
        txtSenha.Text = Nothing
        txtBancoDados.Text = Nothing

        Dim sr As StreamReader = Nothing
        Dim NumCpuLocal As String = Nothing
        Try

            ' EcPC.ini in the user's Personal folder holds two lines: the stored CPU value and the
            ' client code. When it can be read, the machine counts as licensed and only the login
            ' panel is shown.
            Dim docPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            docPath = docPath & "\" & "EcPC.ini"
            sr = File.OpenText(docPath)
            NCpuLocal = sr.ReadLine()
            CodigCliente = sr.ReadLine()
            CodigoEmp = CodigCliente
            txtCodEmp.Text = CodigoEmp
            sr.Close()

            txtSenhaLog.Focus()
            ServDefIni = True
            Panel2.Visible = True
            TabControlADMIN.Visible = False


        Catch ex As Exception
            ' No readable EcPC.ini, so the machine is taken to be a server on a new license.
            ' ServDef.ini in the working folder is tried before the licensing path starts.
            ServDefIni = False

            TipodeConfiguracao = "SERVIDOR"
            NovaLicenca = True
            sr = Nothing
            NumCpuLocal = Nothing
            Try


                ' ServDef.ini lines are CPU value, host, client code, host option and role, the
                ' order GravarMysqlINI and DefinirServidor write. The second and fourth lines are
                ' read here only to step past them.
                sr = File.OpenText("ServDef.ini")
                NCpuLocal = sr.ReadLine()
                NumCpuLocal = sr.ReadLine()
                CodigCliente = sr.ReadLine()
                CodigoEmp = CodigCliente
                txtCodEmp.Text = CodigoEmp
                txtSenhaLog.Focus()
                NumCpuLocal = sr.ReadLine()
                NumCpuLocal = sr.ReadLine()

                ' Only a fifth line of exactly "SERVIDOR" marks this machine as the server;
                ' "ESTACAO" leaves ServDefIni False.
                If NumCpuLocal = "SERVIDOR" Then
                    ServDefIni = True

                End If
                Panel2.Visible = True
                TabControlADMIN.Visible = False
                sr.Close()

                Frm_espera.Close()
                Exit Sub

            Catch exest As Exception

            End Try
            ' An unreadable ServDef.ini is ignored. With both flags just set above, this takes the
            ' licensing path: LICENCA registers or updates the company remotely and writes
            ' EcPC.ini, then EntrarADMIN collects the MySQL settings.
            If TipodeConfiguracao = "SERVIDOR" And NovaLicenca = True Then
                Call LICENCA()
                Call EntrarADMIN()
            Else
                If TipodeConfiguracao = "SERVIDOR" Then
                    ChkDefinirComoServidor.Checked = True

                Else
                    ChkDefinirComoServidor.Checked = False
                    ChkDefinirComoServidor.Enabled = False
                End If
                txtSenhaLog.Focus()
                ServDefIni = True
                Panel2.Visible = True
                TabControlADMIN.Visible = False

                Frm_espera.Close()
                Exit Sub
            End If

            ' After licensing, the form closes and the access form's Load runs again so it picks
            ' up the new files. Execution then continues below the Try.
            Me.Close()
            FrmAccessoSist.FrmAccessoSist_Load(sender, e)
        End Try


        ' Reached after EcPC.ini was read or after the licensing path. The remote record for the
        ' stored code decides whether the machine may go on.
        CodigoEmpNuvem = CodigoEmp
        Call LerInfEmpNuvem()

        ' A working remote link that finds no row for the code means the company is unknown there,
        ' so controls are locked and the form closes.
        If CodigoExisteNuvem = 1 And ConectarFTP = True Then

            Call TravaControles()
            CodigoExisteNuvem = 1
            CodigoExisteLocal = 1
            Frm_espera.Close()
            Me.Close()
        End If
        Frm_espera.Close()
    End Sub


    Private Sub BtnEntrar_Click(sender As Object, e As EventArgs) Handles BtnEntrar.Click
        Call FlushMemory()
        ' Checking manual first also clears the IP and name options through
        ' Chk_Manual_CheckedChanged and re-enables txtHost.
        chk_Manual.Checked = True
        ' The code must be non-empty and parse as Integer. Input such as "12a", or a number past
        ' Integer range, is refused here before Convert.ToInt32 below could throw.
        If txtCodEmp.Text.Equals("") OrElse Not Integer.TryParse(txtCodEmp.Text, Nothing) Then
            MessageBox.Show("Favor inserir informação no campo indicado.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SetErro.SetError(txtCodEmp, "Inserir informação")
            txtCodEmp.Clear()
            txtCodEmp.BackColor = Color.Pink
            txtCodEmp.Focus()
            Exit Sub
        Else
            SetErro.Clear()
            txtCodEmp.BackColor = Color.Black
            ' The login text must equal a fixed value. On a match it is cleared so it does not
            ' stay on screen; otherwise the field is marked and the click stops.
            If txtSenhaLog.Text.Equals("<ADMIN_PASSWORD>") Then
                SetErro.Clear()
                txtSenhaLog.BackColor = Color.Black
                txtSenhaLog.Text = Nothing
            Else
                SetErro.SetError(txtSenhaLog, "Inserir informação")
                txtSenhaLog.Clear()
                txtSenhaLog.BackColor = Color.Pink
                txtSenhaLog.Focus()
                Exit Sub
            End If
        End If
        btnFechar.Visible = True
        btnFechar.BringToFront()

        ' CodigCliente is the key every remote and local lookup in EntrarADMIN uses, so it must be
        ' set before that call.
        CodigCliente = Convert.ToInt32(txtCodEmp.Text)
        EntrarADMIN()

        Frm_espera.Close()
    End Sub

    ''' <summary>
    ''' Decides, from the remote record, mysql.ini and the local empresas row, whether this machine
    ''' may open the settings tabs. A refusal either returns to the login panel with the Teste
    ''' fields cleared, or closes the form and locks controls, in some cases also calling
    ''' EndSistema.
    ''' </summary>
    Sub EntrarADMIN()
        ' The remote read must come first, because HostNuvem, CamBancoNuvem, NCpuNuvem and
        ' DataTravaNuvem steer the branches below.
        Call VerificarLerInformacaoEmpNoFTP()
        Call LerMysqlini()
        Dim IdProcessador As Object = Nothing
        ' The raw processor id is Base64-encoded from UTF-8 before comparing, the same encoding
        ' DefinirServidor applies before writing sql_cpu. For example, an id of "ABC" becomes
        ' "QUJD", and an empty id encodes to an empty string.
        IdProcessador = CpuId()

        Try
            Dim messageBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(IdProcessador)
            ' send in Base64 string
            IdProcessador = Convert.ToBase64String(messageBytes)

        Catch ex As Exception

        End Try


        If IdProcessador = NCpuNuvem Then
            ChkDefinirComoServidor.Checked = True
        Else
            ChkDefinirComoServidor.Checked = False
        End If

        ' With mysql.ini present, its settings are tested first. The user retypes them only when
        ' the local empresas row for the code is missing.
        If LerAqrINI = True Then

            ServeridorTeste = HostINI
            UsuarioTeste = UsuarioINI
            SenhaTeste = SenhaINI
            CaminhoTeste = CamBancoINI

            Call VerificarLerInformacaoEmpLOCAL()

            If LerCodEmpLocal = 1 Then

                ' A host in the remote record is used as is; otherwise the user is asked, with
                ' "Localhost" offered. Cancelling an InputBox returns an empty string, which
                ' equals Nothing in this comparison and aborts.
                If HostNuvem = Nothing Or HostNuvem = "" Then
                    ServeridorTeste = "Localhost"
                    ServeridorTeste = InputBox("Indique o HOST-SERVIDOR Do Mysql", ,
                     ServeridorTeste, 800, 450)

                    If ServeridorTeste = Nothing Then
                        MessageBox.Show("Erro. Favor tentar novamente", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Panel2.Visible = True
                        TabControlADMIN.Visible = False
                        ServeridorTeste = Nothing
                        UsuarioTeste = Nothing
                        SenhaTeste = Nothing
                        CaminhoTeste = Nothing
                        Exit Sub
                    End If
                Else
                    ServeridorTeste = HostNuvem
                End If

                UsuarioTeste = Nothing
                UsuarioTeste = InputBox("Indique o USUARIO Do Mysql", ,
                 UsuarioTeste, 800, 450)

                If UsuarioTeste = Nothing Then
                    MessageBox.Show("Erro. Favor tentar novamente", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Panel2.Visible = True
                    TabControlADMIN.Visible = False
                    ServeridorTeste = Nothing
                    UsuarioTeste = Nothing
                    SenhaTeste = Nothing
                    CaminhoTeste = Nothing
                    Exit Sub
                End If


                SenhaTeste = Nothing
                SenhaTeste = InputBox("Indique a SENHA Do Mysql", ,
                 SenhaTeste, 800, 450)

                If SenhaTeste = Nothing Then
                    MessageBox.Show("Erro. Favor tentar novamente", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Panel2.Visible = True
                    TabControlADMIN.Visible = False
                    ServeridorTeste = Nothing
                    UsuarioTeste = Nothing
                    SenhaTeste = Nothing
                    CaminhoTeste = Nothing
                    Exit Sub
                End If

                CaminhoTeste = Nothing
                CaminhoTeste = InputBox("Indique a DATABASE Do Mysql", ,
                CaminhoTeste, 800, 450)

                If CaminhoTeste = Nothing Then
                    MessageBox.Show("Erro. Favor tentar novamente", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Panel2.Visible = True
                    TabControlADMIN.Visible = False
                    ServeridorTeste = Nothing
                    UsuarioTeste = Nothing
                    SenhaTeste = Nothing
                    CaminhoTeste = Nothing
                    Exit Sub
                End If

                ' Second lookup with the typed settings. TestarConexao may create a missing
                ' database, and this call may create empresas with the company's row.
                Call VerificarLerInformacaoEmpLOCAL()

                If ConexaoTesteMensagem = "Erro!" Then
                    MessageBox.Show("Erro. Favor tentar novamente", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Panel2.Visible = True
                    TabControlADMIN.Visible = False
                    ServeridorTeste = Nothing
                    UsuarioTeste = Nothing
                    SenhaTeste = Nothing
                    CaminhoTeste = Nothing
                    Exit Sub
                End If

                ' If there is still no row after that, the settings lead to a database without
                ' this company, so the company is refused.
                If LerCodEmpLocal = 1 Then


                    MessageBox.Show("Empressa invalida", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Panel2.Visible = True
                    TabControlADMIN.Visible = False
                    ServeridorTeste = Nothing
                    UsuarioTeste = Nothing
                    SenhaTeste = Nothing
                    CaminhoTeste = Nothing
                    Me.Close()
                    Call TravaControles()

                Else
                    ' An empty lock date is refused. "0001-01-01" first reports that the license
                    ' was not released, then is refused as well.
                    If DataTravaNuvem = Nothing Or DataTravaNuvem = "" Or DataTravaNuvem = "0001-01-01" Then

                        If DataTravaNuvem = "0001-01-01" Then
                            MessageBox.Show("Lincença não liberada", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Call EndSistema()
                        End If

                        MessageBox.Show("Authentificação negada", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Close()
                        Call TravaControles()
                        Call EndSistema()
                    Else
                        ' "cpuid" in the remote record skips the machine check. Otherwise the
                        ' remote CPU value must equal e_ci from empresas, the value
                        ' UpdateInformEmpLocal writes.
                        If NCpuNuvem <> "cpuid" Then
                            If NCpuNuvem <> NCpuLocal Then
                                MessageBox.Show("Authentificação negada", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.Close()
                                Call TravaControles()
                                Call EndSistema()
                            End If
                        End If
                    End If
                End If

                txtHost.Text = ServeridorTeste
                txtUsuario.Text = UsuarioTeste
                txtSenha.Text = SenhaTeste
                txtBancoDados.Text = CaminhoTeste
                Panel2.Visible = False
                TabControlADMIN.Visible = True
                Exit Sub
            Else
                ' Local row found: the mysql.ini values are shown and the method falls through to
                ' the checks below.
                txtHost.Text = HostINI
                txtUsuario.Text = UsuarioINI
                txtSenha.Text = SenhaINI
                txtBancoDados.Text = CamBancoINI
            End If
        End If

        ' Without mysql.ini, the local lookup has not run in this call. LerCodEmpLocal therefore
        ' still holds what an earlier lookup left, or 0 if none ran.
        If LerCodEmpNuvem = 1 And LerCodEmpLocal = 0 And LerAqrINI = False Then

            MessageBox.Show("Empressa invalida", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Call TravaControles()
        Else
            ' First-time setup, where neither a record nor mysql.ini was found. The settings are
            ' collected here from the remote record, fixed values or prompts.
            If LerCodEmpNuvem = 0 And LerCodEmpLocal = 0 And LerAqrINI = False Then
                Frm_espera.Close()

                If HostNuvem = Nothing Or HostNuvem = "" Then

                    ' A new server license gets a fixed host; other setups are prompted, with
                    ' "localhost" as the default.
                    If TipodeConfiguracao = "SERVIDOR" And NovaLicenca = True Then

                        ServeridorTeste = "mysql.servidor.example"
                    Else
                        ServeridorTeste = "localhost"
                        ServeridorTeste = InputBox("Indique o HOST-SERVIDOR Do Mysql", ,
                         ServeridorTeste, 800, 450)

                        If ServeridorTeste = Nothing Then
                            MessageBox.Show("Erro. Favor tentar novamente", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Panel2.Visible = True
                            TabControlADMIN.Visible = False
                            ServeridorTeste = Nothing
                            UsuarioTeste = Nothing
                            SenhaTeste = Nothing
                            CaminhoTeste = Nothing
                            Exit Sub
                        End If
                    End If
                Else
                    ServeridorTeste = HostNuvem
                End If

                ' New server licenses use fixed user and password values; other setups are
                ' prompted, with fixed defaults.
                If TipodeConfiguracao = "SERVIDOR" And NovaLicenca = True Then


                    UsuarioTeste = "root"
                Else

                    UsuarioTeste = "<MYSQL_USER>"
                    UsuarioTeste = InputBox("Indique o USUARIO Do Mysql", ,
                         UsuarioTeste, 800, 450)

                    If UsuarioTeste = Nothing Then
                        MessageBox.Show("Erro. Favor tentar novamente", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Panel2.Visible = True
                        TabControlADMIN.Visible = False
                        ServeridorTeste = Nothing
                        UsuarioTeste = Nothing
                        SenhaTeste = Nothing
                        CaminhoTeste = Nothing
                        Exit Sub
                    End If
                End If

                If TipodeConfiguracao = "SERVIDOR" And NovaLicenca = True Then


                    SenhaTeste = "<MYSQL_PASSWORD>"
                Else
                    SenhaTeste = "<MYSQL_PASSWORD>"
                    SenhaTeste = InputBox("Indique a SENHA Do Mysql", ,
                     SenhaTeste, 800, 450)

                    If SenhaTeste = Nothing Then
                        MessageBox.Show("Erro. Favor tentar novamente", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Panel2.Visible = True
                        TabControlADMIN.Visible = False
                        ServeridorTeste = Nothing
                        UsuarioTeste = Nothing
                        SenhaTeste = Nothing
                        CaminhoTeste = Nothing
                        Exit Sub
                    End If
                End If

                CaminhoTeste = Nothing
                ' A known server (ServDefIni) is asked for the database name. Otherwise the name
                ' is the fixed prefix followed by CodigoEmp, so code 5001 gives a name ending in
                ' "_5001".
                If ServDefIni = True Then
                    CaminhoTeste = InputBox("Indique a DATABASE Do Mysql", ,
                    CaminhoTeste, 800, 450)
                Else
                    CaminhoTeste = "economicpokerclube_" & CodigoEmp
                End If

                If CaminhoTeste = Nothing Then
                    MessageBox.Show("Erro. Favor tentar novamente", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Panel2.Visible = True
                    TabControlADMIN.Visible = False
                    ServeridorTeste = Nothing
                    UsuarioTeste = Nothing
                    SenhaTeste = Nothing
                    CaminhoTeste = Nothing
                    Exit Sub
                End If

                If ConectarFTP = True Then


                    ' When the remote record names a database, the chosen name must equal it
                    ' exactly, so every machine of one company points at one database.
                    If Trim(CamBancoNuvem) <> Nothing Or Trim(CamBancoNuvem) <> Nothing Then
                        If CaminhoTeste <> CamBancoNuvem Then

                            MessageBox.Show("Erro. Favor tentar novamente", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Panel2.Visible = True
                            TabControlADMIN.Visible = False
                            ServeridorTeste = Nothing
                            UsuarioTeste = Nothing
                            SenhaTeste = Nothing
                            CaminhoTeste = Nothing
                            Exit Sub
                        End If
                    End If
                End If

                ' Surrounding spaces are ignored in this lock-date check.
                If Trim(DataTravaNuvem) = Nothing Or Trim(DataTravaNuvem) = "" Or Trim(DataTravaNuvem) = "0001-01-01" Then

                    If DataTravaNuvem = "0001-01-01" Then
                        MessageBox.Show("Lincença não liberada", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Call EndSistema()
                    End If

                    MessageBox.Show("Authentificação negada", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Panel2.Visible = True
                    TabControlADMIN.Visible = False
                    ServeridorTeste = Nothing
                    UsuarioTeste = Nothing
                    SenhaTeste = Nothing
                    CaminhoTeste = Nothing

                    Me.Close()

                    Call TravaControles()
                    Call EndSistema()
                End If

                Frm_espera.Show()
                Frm_espera.Refresh()


                ' Connect with the collected settings. TestarConexao can create the database, and
                ' this lookup can create empresas and seed the company's row from the current
                ' fields.
                Call VerificarLerInformacaoEmpLOCAL()

                If ConexaoTesteMensagem = "Erro!" Then

                    MessageBox.Show("Erro. Favor tentar novamente", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Panel2.Visible = True
                    TabControlADMIN.Visible = False
                    ServeridorTeste = Nothing
                    UsuarioTeste = Nothing
                    SenhaTeste = Nothing
                    CaminhoTeste = Nothing
                    Exit Sub
                End If

                If LerCodEmpLocal = 1 Then

                    MessageBox.Show("Empressa invalida", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Panel2.Visible = True
                    TabControlADMIN.Visible = False
                    ServeridorTeste = Nothing
                    UsuarioTeste = Nothing
                    SenhaTeste = Nothing
                    CaminhoTeste = Nothing
                    Me.Close()
                    Call TravaControles()

                Else

                    ' With no remote link, only the local e_dt lock value is checked. With a link,
                    ' the remote lock date and CPU value decide.
                    If ConectarFTP = False Then
                        If DataTravaLocal = Nothing Or DataTravaLocal = "" Or DataTravaLocal = "0001-01-01" Then
                            If DataTravaNuvem = "0001-01-01" Then
                                MessageBox.Show("Lincença não liberada", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Call EndSistema()
                            End If

                            MessageBox.Show("Authentificação negada", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Panel2.Visible = True
                            TabControlADMIN.Visible = False
                            ServeridorTeste = Nothing
                            UsuarioTeste = Nothing
                            SenhaTeste = Nothing
                            CaminhoTeste = Nothing
                            Me.Close()
                            Call TravaControles()
                            Call EndSistema()


                        End If
                    Else
                        If DataTravaNuvem = Nothing Or DataTravaNuvem = "" Or DataTravaNuvem = "0001-01-01" Then

                            If DataTravaNuvem = "0001-01-01" Then
                                MessageBox.Show("Lincença não liberada", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Call EndSistema()
                            End If
                            MessageBox.Show("Authentificação negada", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Panel2.Visible = True
                            TabControlADMIN.Visible = False
                            ServeridorTeste = Nothing
                            UsuarioTeste = Nothing
                            SenhaTeste = Nothing
                            CaminhoTeste = Nothing
                            Me.Close()
                            Call TravaControles()
                            Call EndSistema()

                        Else

                            If NCpuNuvem <> "cpuid" Then
                                ' Here a CPU mismatch only refuses when the local row was also
                                ' missing.
                                If NCpuNuvem <> NCpuLocal And LerCodEmpLocal = 1 Then
                                    MessageBox.Show("Authentificação negada", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Panel2.Visible = True
                                    TabControlADMIN.Visible = False
                                    ServeridorTeste = Nothing
                                    UsuarioTeste = Nothing
                                    SenhaTeste = Nothing
                                    CaminhoTeste = Nothing
                                    Me.Close()
                                    Call TravaControles()

                                End If
                            End If

                        End If
                    End If
                    ' Settings that passed the checks stay in the text boxes for saving.
                    txtHost.Text = ServeridorTeste
                    txtUsuario.Text = UsuarioTeste
                    txtSenha.Text = SenhaTeste
                    txtBancoDados.Text = CaminhoTeste

                End If


            End If
        End If


        ' First setup writes mysql.ini and ServDef.ini straight away. The server box is forced on
        ' so GravarMysqlINI goes through DefinirServidor and records this machine as the server.
        If ServDefIni = False Then
            chk_Manual.Checked = True
            ChkDefinirComoServidor.Checked = True

            Call GravarMysqlINI()
        Else

            ' Otherwise the tabs are shown and ServDef.ini, if present, restores the server box
            ' and host option.
            Panel2.Visible = False
            Panel2.Visible = False
            TabControlADMIN.Visible = True
            btnFechar.Visible = True
            Dim sr1 As StreamReader = Nothing

            Try


                sr1 = File.OpenText("ServDef.ini")

            Catch exest As Exception
                Exit Sub
            End Try
            Dim NumCpuLocal As String = Nothing

            NumCpuLocal = sr1.ReadLine()

            IdProcessador = Nothing
            IdProcessador = CpuId()

            Try
                Dim messageBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(IdProcessador)
                ' send in Base64 string
                IdProcessador = Convert.ToBase64String(messageBytes)

            Catch ex As Exception

            End Try
            Dim nCpu As String = NumCpuLocal
            NumCpuLocal = sr1.ReadLine()

            ' The server box stays checked only if ServDef.ini's first line equals this machine's
            ' encoded id and its second line equals the host shown.
            If nCpu = IdProcessador Then

                If NumCpuLocal = txtHost.Text Then
                    ChkDefinirComoServidor.Checked = True
                Else
                    ChkDefinirComoServidor.Checked = False
                End If
            Else
                ChkDefinirComoServidor.Checked = False
            End If


            ' The third line, the stored client code, replaces the displayed code.
            NumCpuLocal = sr1.ReadLine()
            txtCodEmp.Text = NumCpuLocal

            NumCpuLocal = sr1.ReadLine()

            ' Any fourth-line value other than the two compared strings leaves manual entry
            ' checked.
            If NumCpuLocal = "IPComputador" Then
                chk_ip.Checked = True


            ElseIf NumCpuLocal = "NOMEComputador" Then
                chk_nome.Checked = False

            Else
                chk_Manual.Checked = True

            End If

            sr1.Close()


        End If




    End Sub

#End Region



#Region "VERIFICANDOLER INFORMACAO DO COMPUDADOR FTP"
    ''' <summary>
    ''' Reads the company's row from the remote client table into the Nuvem fields. It opens the
    ''' remote link if needed and returns quietly when none can be made, so callers must check
    ''' ConectarFTP before trusting empty fields.
    ''' </summary>
    Sub VerificarLerInformacaoEmpNoFTP()

        If ConectarFTP = False Then
            Call FTPConexõesMysql()
        End If

        If ConectarFTP = False Then
            Exit Sub
        End If

        ' Cleared first so a failed query or missing row cannot leave values from an earlier
        ' company.
        HostNuvem = Nothing
        UsuarioNuvem = Nothing
        SenhaNuvem = Nothing
        CamBancoNuvem = Nothing
        NCpuNuvem = Nothing
        LerCodEmpNuvem = 0
        DataTravaNuvem = Nothing

        Dim sqls_FTP As MySqlCommand = connectionFTP.CreateCommand()
        Dim MySqlDataReaderFTP_respLic As MySqlDataReader = Nothing
        connectionFTP.Close()
        connectionFTP.Open()
        sqls_FTP.CommandText = ""
        ' The table name is concatenated while the code is a parameter; the row is matched on
        ' sql_codcli.
        sqls_FTP.CommandText = "Select * FROM " & TabelaCliente & " WHERE sql_codcli=@codcli"
        sqls_FTP.Parameters.AddWithValue("@codcli", CodigCliente)

        Try
            MySqlDataReaderFTP_respLic = sqls_FTP.ExecuteReader

        Catch ex As Exception

            ' On query failure the login panel is restored and the fields stay cleared, with
            ' LerCodEmpNuvem still 0.
            MessageBox.Show(ex.Message, "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Panel2.Visible = True
            TabControlADMIN.Visible = False

            Exit Sub
        End Try

        If MySqlDataReaderFTP_respLic.Read() = True Then
            LerCodEmpNuvem = 0

            If IsDBNull(MySqlDataReaderFTP_respLic.Item("sql_servidor")) = False Then HostNuvem = MySqlDataReaderFTP_respLic.Item("sql_servidor")

            ' The company name is only filled when not already set, so a name entered in the
            ' licensing dialog is kept.
            If NomeEmp = Nothing Then
                ' Columns read inside Try blocks may be absent from the table without aborting the
                ' read.
                Try
                    If IsDBNull(MySqlDataReaderFTP_respLic.Item("sql_nomefantasia")) = False Then NomeEmp = MySqlDataReaderFTP_respLic.Item("sql_nomefantasia")

                Catch exd As Exception

                End Try

            End If
            CodigoEmp = CodigCliente
            If IsDBNull(MySqlDataReaderFTP_respLic.Item("sql_servusuario")) = False Then UsuarioNuvem = MySqlDataReaderFTP_respLic.Item("sql_servusuario")

            If IsDBNull(MySqlDataReaderFTP_respLic.Item("sql_servsenha")) = False Then SenhaNuvem = MySqlDataReaderFTP_respLic.Item("sql_servsenha")
            Try
                If IsDBNull(MySqlDataReaderFTP_respLic.Item("sql_datacreacao")) = False Then DataCreacao = MySqlDataReaderFTP_respLic.Item("sql_datacreacao")
            Catch ex As Exception

            End Try
            If IsDBNull(MySqlDataReaderFTP_respLic.Item("sql_servcambanco")) = False Then CamBancoNuvem = MySqlDataReaderFTP_respLic.Item("sql_servcambanco")

            ' CPUCompudator and DataTrava receive the remote values as stored. These are used
            ' later when writing EcPC.ini and seeding the local table.
            If IsDBNull(MySqlDataReaderFTP_respLic.Item("sql_cpu")) = False Then
                NCpuNuvem = MySqlDataReaderFTP_respLic.Item("sql_cpu")
                CPUCompudator = NCpuNuvem
            End If


            If IsDBNull(MySqlDataReaderFTP_respLic.Item("sql_datatrava")) = False Then
                DataTravaNuvem = MySqlDataReaderFTP_respLic.Item("sql_datatrava")
                DataTrava = DataTravaNuvem
            End If

            Try
                If IsDBNull(MySqlDataReaderFTP_respLic.Item("sql_dataultiaces")) = False Then UltimoAcceso = MySqlDataReaderFTP_respLic.Item("sql_dataultiaces")

            Catch ex As Exception

            End Try

        Else

            LerCodEmpNuvem = 1


        End If


        connectionFTP.Close()
    End Sub

#End Region

#Region "FAZENDO LICENCIAMENTO"

    ''' <summary>
    ''' Registers a company remotely. It needs the remote link and ends the program without one. It
    ''' then shows the company dialog, chooses a code, Base64-encodes the license fields, rewrites
    ''' EcPC.ini, inserts or updates the remote row, and sends the notice built in CorpoDoMail.
    ''' </summary>
    Sub LICENCA()
        Frm_espera.Show()
        Frm_espera.Refresh()

        Call FTPConexõesMysql()

        If ConectarFTP = False Then
            End
        End If

        'SE A LICENCIA NÃO ESTIVER LIBERADA = CONECTARFTP=FALSO'

        Dim sqls_FTP As MySqlCommand = connectionFTP.CreateCommand()
        Dim MySqlDataReaderFTP_respLic As MySqlDataReader = Nothing


        Dim sqls_FTP1 As MySqlCommand = connectionFTP.CreateCommand()
        Dim MySqlDataReaderFTP_respLic1 As MySqlDataReader = Nothing


        Frm_espera.Close()

        ' FrmNomeEmp is shown modally, so the code below runs only after it closes, using whatever
        ' company details it left.
        FrmNomeEmp.BringToFront()
        FrmNomeEmp.ShowDialog()
        Frm_espera.Show()
        Frm_espera.Refresh()


        Dim DataFim As String = Nothing

        Dim no As String


        ' No code yet, so the highest remote code plus one is taken, never below 5000. A max of
        ' 4870 gives 5000 and a max of 5012 gives 5013. An empty table returns a NULL max, which
        ' leaves "0" and gives 5000.
        If Trim(CodigoEmp) = "0" Or Trim(CodigoEmp) = Nothing Then

            connectionFTP.Close()
            connectionFTP.Open()
            sqls_FTP.CommandText = Nothing
            sqls_FTP.CommandText = "Select max(sql_codcli) As codcli FROM " & TabelaCliente & ""

            Try
                MySqlDataReaderFTP_respLic = sqls_FTP.ExecuteReader

            Catch ex As Exception

                MsgBox(ex.Message)
                End

            End Try

            If MySqlDataReaderFTP_respLic.Read() = True Then
                If IsDBNull(MySqlDataReaderFTP_respLic.Item("codcli")) = False Then CodigoEmp = CInt(MySqlDataReaderFTP_respLic.Item("codcli"))

            End If

            connectionFTP.Close()


            If CodigoEmp < 5000 Or CodigoEmp = 0 Then
                CodigoEmp = 5000
            Else
                CodigoEmp += 1

            End If

            ' A new license starts today and locks thirty days later. DataFim keeps the plain lock
            ' date for the mail before Crytografa encodes DataTrava.
            DataCreacao = Now().ToString("yyyy-MM-dd")
            DataTrava = Format(DateAdd("d", 30, DataCreacao), "yyyy-MM-dd")
            DataFim = DataTrava
            UltimoAcceso = DataCreacao


        Else

            NomeEmp = NomeEmp_Verif
            EmailEmp = EmailEmp_Verif
            TelefoneEmp = TelefoneEmp_Verif
            DataCreacao = DataCreacao_verif
            DataTrava = DataTrava_Verif

            UltimoAcceso = Now().ToString("yyyy-MM-dd")


        End If

        Estodo_Pagamento = "N"

        no = Nothing

        ' The variable no keeps the raw processor id for the mail. After Crytografa,
        ' CPUCompudator, DataTrava and UltimoAcceso hold Base64 text, which is what EcPC.ini and
        ' the remote row receive.
        CPUCompudator = CpuId()
        no = CPUCompudator
        Crytografa()

        Dim _docPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        _docPath = _docPath & "\" & "EcPC.ini"

        ' FileMode.Create replaces any earlier EcPC.ini, the file Load checks first on the next
        ' start.
        Dim fs As New FileStream(_docPath, FileMode.Create)
        Dim w As New StreamWriter(fs)
        w.WriteLine(CPUCompudator)
        w.WriteLine(CodigoEmp)

        w.Close()




        'INSERTANDO A NOVA LICENCIA'

        connectionFTP.Close()
        connectionFTP.Open()


        ' An update keeps the stored creation date, lock date and CPU value, and only refreshes
        ' name, contact details, last access and the fixed segment and category.
        If CodigoEmp_Verif = 0 Then

            sqls_FTP.CommandText = ""

            sqls_FTP.CommandText = "INSERT INTO `" & TabelaCliente & "` (`sql_codcli`,`sql_razcli`,`sql_status`,`sql_email`,`sql_telefone`,`sql_datacreacao`,`sql_datatrava`,`sql_dataultiaces`,`sql_cpu`,sql_segmentosistema,sql_categoriasistema)" & " VALUES (@codcli,@razcli,@status,@email,@telefone,@datacreacao,@datatrava,@dataultiaces,@cpu,'POKER','CLUBE')"
            sqls_FTP.Parameters.AddWithValue("@codcli", CodigoEmp)
            sqls_FTP.Parameters.AddWithValue("@razcli", NomeEmp)
            sqls_FTP.Parameters.AddWithValue("@status", Estodo_Pagamento)
            sqls_FTP.Parameters.AddWithValue("@email", EmailEmp)
            sqls_FTP.Parameters.AddWithValue("@telefone", TelefoneEmp)
            sqls_FTP.Parameters.AddWithValue("@datacreacao", DataCreacao)
            sqls_FTP.Parameters.AddWithValue("@datatrava", DataTrava)
            sqls_FTP.Parameters.AddWithValue("@dataultiaces", UltimoAcceso)
            sqls_FTP.Parameters.AddWithValue("@cpu", CPUCompudator)
            CorpoDoMail = "Uma nova Licença foi liberada       CÓDIGO          :" & CodigoEmp & "      NOME EMPRESA    :" & NomeEmp & "      TELEFONE        :" & TelefoneEmp & "      EMAIL           :" & EmailEmp & "      DATA INSTALAÇAO :" & DataCreacao & "      DATA TRAVA      :" & DataFim & "      Nº DO CPU       :" & no

        Else


            sqls_FTP.CommandText = ""
            sqls_FTP.CommandText = "UPDATE " & TabelaCliente & " SET sql_razcli=@razcli, sql_email=@email, sql_telefone=@telefone,sql_dataultiaces=@dataultiaces, sql_segmentosistema='POKER', sql_categoriasistema='CLUBE'  WHERE sql_codcli=@codcli"
            sqls_FTP.Parameters.AddWithValue("@razcli", NomeEmp)
            sqls_FTP.Parameters.AddWithValue("@email", EmailEmp)
            sqls_FTP.Parameters.AddWithValue("@telefone", TelefoneEmp)
            sqls_FTP.Parameters.AddWithValue("@dataultiaces", UltimoAcceso)
            sqls_FTP.Parameters.AddWithValue("@codcli", CodigoEmp)
            CorpoDoMail = "Uma Licença foi Reinstalado       CÓDIGO          :" & CodigoEmp & "      NOME EMPRESA    :" & NomeEmp & "      TELEFONE        :" & TelefoneEmp & "      EMAIL           :" & EmailEmp & "      DATA INSTALAÇAO :" & DataCreacao & "      DATA TRAVA      :" & DataTrava & "      Nº DO CPU       :" & no
        End If

        Try
            ' Any failure of the insert or update ends the program.
            MySqlDataReaderFTP_respLic = sqls_FTP.ExecuteReader

        Catch ex As Exception

            MsgBox(ex.Message)
            End

        End Try

        connectionFTP.Close()


        ' Later lookups use the newly chosen code.
        CodigCliente = CodigoEmp
        Call SendEmail()


    End Sub
#End Region

#Region "VERIFICANDOLER INFORMACAO DO COMPUDADOR LOCAL"
    ''' <summary>
    ''' Looks up CodigCliente in the empresas table of the database named by the Teste fields, and
    ''' sets LerCodEmpLocal, NCpuLocal, DataTravaLocal and UltimoAccesoLocal. If the connection test
    ''' fails, it returns before resetting anything, so LerCodEmpLocal keeps its previous value.
    ''' </summary>
    Private Sub VerificarLerInformacaoEmpLOCAL()
        Call FlushMemory()
        Call TestarConexao()

        If ConnectarTeste = False Then
            Exit Sub
        End If

        CodigoEmpLocal = Nothing
        NCpuLocal = Nothing

        LerCodEmpLocal = 0
        DataTravaLocal = Nothing

        Dim sqls_Local As MySqlCommand = ConexaoTeste.CreateCommand()
        Dim MySqlDataReaderLocal_respLic As MySqlDataReader = Nothing

        ConexaoTeste.Close()
        Try


            ' A failure to open ends the program.
            ConexaoTeste.Open()
        Catch exopen As Exception
            MessageBox.Show(exopen.Message)
            EndSistema()
        End Try


        sqls_Local.CommandText = ""
        sqls_Local.CommandText = "SELECT * FROM empresas WHERE codigo=@codigo"
        sqls_Local.Parameters.AddWithValue("@codigo", CodigCliente)

        Dim errM As String = Nothing
        Try
            MySqlDataReaderLocal_respLic = sqls_Local.ExecuteReader
        Catch exSel As Exception
            errM = Trim(exSel.Message)
            ' Only the exact missing-table message for this database triggers creation; any other
            ' query error ends the program.
            If errM = "Table '" & CaminhoTeste & ".empresas' doesn't exist" Then

                Dim Sqltabla As String = Nothing
                Dim Sqlempresa As String = Nothing

                ' Creates empresas and seeds the company's row from the current fields with two
                ' statements in one command, then calls itself to read the new row.
                Sqlempresa = "CREATE TABLE empresas (codigo Integer Not NULL, e_nome varchar(255), SegEmp varchar(255), e_bloqueo varchar(255) Default 'N',e_datacreacao varchar(45),e_versao INT(11) DEFAULT 0,e_ultimo_acceso DATETIME DEFAULT '0001-01-01 00:00:00', e_dt varchar(255) DEFAULT '', e_ula varchar(255) DEFAULT '',e_ci varchar(255) DEFAULT '', PRIMARY KEY(`codigo`)); INSERT INTO `empresas` (`codigo`,`e_nome`,`e_bloqueo`,`SegEmp`,`e_ultimo_acceso`,`e_datacreacao`,`e_dt`,`e_ula`,`e_ci`)" & " VALUES (@codigo,@nome,@bloqueo,'POKER',@ultimo,@datacreacao,@dt,@ula,@ci);"

                Try
                    Dim Mbanco As New MySqlConnection
                    Dim Mcomando As New MySqlCommand
                    Dim Mcadeia As String = "User=" & UsuarioTeste & ";" & "Password=" & SenhaTeste & ";" & "Database=" & CaminhoTeste & ";" & "DataSource=" & ServeridorTeste & ";" & "Port=3306" & ";" & "Connect Timeout=28800;Command Timeout=288000;"
                    Mbanco.ConnectionString = Mcadeia
                    Mcomando.Connection = Mbanco
                    Mbanco.Open()
                    Mcomando.CommandText = Sqlempresa
                    Mcomando.Parameters.AddWithValue("@codigo", CodigoEmp)
                    Mcomando.Parameters.AddWithValue("@nome", NomeEmp)
                    Mcomando.Parameters.AddWithValue("@bloqueo", Estodo_Pagamento)
                    Mcomando.Parameters.AddWithValue("@ultimo", Now().ToString("yyyy-MM-dd HH:mm:ss"))
                    Mcomando.Parameters.AddWithValue("@datacreacao", DataCreacao)
                    Mcomando.Parameters.AddWithValue("@dt", DataTrava)
                    Mcomando.Parameters.AddWithValue("@ula", UltimoAcceso)
                    Mcomando.Parameters.AddWithValue("@ci", CPUCompudator)
                    Mcomando.ExecuteNonQuery()
                    Mbanco.Close()

                    VerificarLerInformacaoEmpLOCAL()

                    Exit Sub
                Catch exx As Exception
                    MessageBox.Show(exSel.Message)
                    End
                End Try
            Else
                Call EndSistema()

            End If

        End Try

        ' An empty or "cpuid" remote CPU value returns before reading, leaving LerCodEmpLocal at 0
        ' as if the row existed.
        If NCpuNuvem = "cpuid" Or NCpuNuvem = "" Then

            Exit Sub
        End If

        Try
            ' A missing row or any read error sets LerCodEmpLocal to 1. The e_ci and e_dt columns
            ' are read in their own Try blocks and may be absent.
            If MySqlDataReaderLocal_respLic.Read() = True Then


                LerCodEmpLocal = 0

                If IsDBNull(MySqlDataReaderLocal_respLic.Item("codigo")) = False Then CodigoEmpLocal = MySqlDataReaderLocal_respLic.Item("codigo")
                Try

                    If IsDBNull(MySqlDataReaderLocal_respLic.Item("e_ci")) = False Then NCpuLocal = MySqlDataReaderLocal_respLic.Item("e_ci")
                Catch exe_ci As Exception
                End Try
                If IsDBNull(MySqlDataReaderLocal_respLic.Item("e_ultimo_acceso")) = False Then UltimoAccesoLocal = MySqlDataReaderLocal_respLic.Item("e_ultimo_acceso")

                Try
                    If IsDBNull(MySqlDataReaderLocal_respLic.Item("e_dt")) = False Then DataTravaLocal = MySqlDataReaderLocal_respLic.Item("e_dt")

                Catch exe_dt As Exception
                End Try
            Else
                LerCodEmpLocal = 1
            End If

            ConexaoTeste.Close()
        Catch ex As Exception
            LerCodEmpLocal = 1
        End Try

    End Sub

#End Region

#Region "CRYTOGRAFANDO INFORMAÇAO LIConsIdencIADO"
    ''' <summary>
    ''' Replaces DataTrava, UltimoAcceso and CPUCompudator in place with the Base64 of their UTF-8
    ''' bytes, so "ABC" becomes "QUJD". A field that is Nothing makes GetBytes throw and is left
    ''' unchanged. Calling it twice encodes twice, so each value must pass through once.
    ''' </summary>
    Sub Crytografa()

        ' DataTrava

        Try
            Dim messageBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(DataTrava)
            ' send in Base64 string
            DataTrava = Convert.ToBase64String(messageBytes)

        Catch ex As Exception

        End Try


        ' UltimoAcceso

        Try
            Dim messageBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(UltimoAcceso)
            ' send in Base64 string
            UltimoAcceso = Convert.ToBase64String(messageBytes)

        Catch ex As Exception

        End Try

        ' CPUCompudator

        Try
            Dim messageBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(CPUCompudator)
            ' send in Base64 string

            CPUCompudator = Convert.ToBase64String(messageBytes)

        Catch ex As Exception

        End Try


    End Sub
#End Region

#Region "FECHAR F5"
    ''' <summary>
    ''' Resets to the login panel, so the next showing of the form starts at login rather than at
    ''' the settings tabs.
    ''' </summary>
    Private Sub FrmADMIN_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Panel2.Visible = True
        TabControlADMIN.Visible = False
        btnFechar.Visible = False
        Call FlushMemory()

    End Sub
#End Region

#Region "ACCSSANDO COM ENTER"
    Private Sub Fr_senha_2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSenhaLog.KeyDown
        ' Enter is swallowed, focus moves on and the login click runs, so pressing Enter in the
        ' password box logs in. Escape moves focus back instead.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
            BtnEntrar_Click(sender, e)

        End If

        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub
#End Region

#Region "FECHAR WINDOW"
    ''' <summary>
    ''' Leaves the settings after a Yes to the confirmation. With mysql.ini saved, it only resets
    ''' and closes. Without one, it ends the program, first dropping the database in CaminhoTeste
    ''' when the remote record names none.
    ''' </summary>
    Private Sub BtnFechar_Click(sender As Object, e As EventArgs) Handles btnFechar.Click

        Dim str As String
        Dim style As String
        Dim response As Short

        str = "Deseja realmente sair?"
        style = MsgBoxStyle.YesNo + MsgBoxStyle.Question
        response = MsgBox(str, style)
        If response = vbNo Then  'Yes or no response
            Frm_espera.Close()
            Exit Sub
        End If

        Call FlushMemory()
        LerMysqlini()


        ' With no mysql.ini and an empty code or password, nothing was set up, so the program ends
        ' at once.
        If LerAqrINI = False Then
            If txtCodEmp.Text = Nothing Or Trim(txtSenhaLog.Text) = Nothing Then

                Call EndSistema()



            End If
        End If

        btnFechar.Visible = False
        Frm_espera.Show()
        Frm_espera.Refresh()

        ' The remote record is read again so CamBancoNuvem reflects the current state before
        ' deciding on the drop.
        VerificarLerInformacaoEmpNoFTP()


        Call LerMysqlini()

        If LerAqrINI = True Then
            Panel2.Visible = True
            TabControlADMIN.Visible = False
            btnFechar.Visible = False
            SetErro.Clear()
            txtSenhaLog.BackColor = Color.Black
            txtCodEmp.BackColor = Color.Black

            Frm_espera.Close()
            Me.Close()
        Else

            If CamBancoNuvem = "" Or CamBancoNuvem = Nothing Then
                Try


                    ' The connection string has no Database, so connecting does not depend on the
                    ' database being dropped. Backticks in the name are doubled so it stays one
                    ' quoted identifier.
                    Dim Mbanco As New MySqlConnection
                    Dim Mcomando As New MySqlCommand
                    Dim Mcadeia As String = "User=" & UsuarioTeste & ";" & "Password=" & SenhaTeste & ";" & "DataSource=" & ServeridorTeste & ";" & "Port=3306" & ";" & "Connect Timeout=28800;Command Timeout=288000;"
                    Mbanco.ConnectionString = Mcadeia
                    Mcomando.Connection = Mbanco
                    Mbanco.Open()
                    Mcomando.CommandText = "DROP DATABASE `" & Replace(CaminhoTeste, "`", "``") & "` ;"
                    Mcomando.ExecuteNonQuery()
                    Mbanco.Close()
                    EndSistema()
                Catch exx As Exception
                    MessageBox.Show(exx.Message)
                    EndSistema()
                End Try
            End If
            Panel2.Visible = True
            TabControlADMIN.Visible = False
            btnFechar.Visible = False
            SetErro.Clear()
            txtSenhaLog.BackColor = Color.Black
            txtCodEmp.BackColor = Color.Black

            Call EndSistema()


        End If
    End Sub
#End Region

#Region "Mins"

    ''' <summary>
    ''' Joins the ProcessorId of each Win32_Processor instance with ", " and removes the leading
    ''' separator, so two processors "A" and "B" give "A, B". A failure before any id is read yields
    ''' an empty string.
    ''' </summary>
    Function CpuId() As String
        Dim strComputer As String = "."
        Dim result As String = ""
        ' Where WMI can't be had (Mono), there is no processor id, as in the login's CpuId1.
        Try
            Dim objWMIService As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")

            Dim colItems As Object = objWMIService.ExecQuery("Select * from Win32_Processor")

            For Each strItem As Object In colItems
                result &= ", " & strItem.ProcessorId
            Next
        Catch
        End Try

        If result.Length > 0 Then result = result.Substring(2)
        Return result
    End Function

#End Region

#Region "Botao Gravar"

    ''' <summary>
    ''' All four fields are required. The test runs with Clickteste set, so the database must
    ''' already hold the company's row before anything is saved.
    ''' </summary>
    Private Sub BtnSalvarConfigServidor_Click(sender As Object, e As EventArgs) Handles btnSalvarConfigServidor.Click

        If txtHost.Text = "" Then
            MessageBox.Show("O Nome do Servidor é obligatorío.", "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtHost.Focus()
            Exit Sub
        End If

        If txtUsuario.Text = "" Then
            MessageBox.Show("O Usuarío do Servidor é obligatorío.", "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtUsuario.Focus()
            Exit Sub
        End If

        If txtSenha.Text = "" Then
            MessageBox.Show("A Senha do Servidor é obligatorío.", "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtSenha.Focus()
            Exit Sub
        End If


        If txtBancoDados.Text = "" Then
            MessageBox.Show("O Caminhom do Banco Dados do Servidor é obligatorío.", "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBancoDados.Focus()
            Exit Sub
        End If

        ServeridorTeste = txtHost.Text
        UsuarioTeste = txtUsuario.Text
        SenhaTeste = txtSenha.Text
        CaminhoTeste = txtBancoDados.Text
        Clickteste = True
        Call TestarConexao()
        Clickteste = False
        Dim TitTesteMsg As String = "CONEXÃO"
        If ConnectarTeste = False Then
            MessageBox.Show(ConexaoTesteMensagem, TitTesteMsg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The files are written first, then MysqlLocalConexao is called and the access form
        ' reloads.
        Call GravarMysqlINI()
        Call MysqlLocalConexao()

        Me.Close()
        FrmAccessoSist.FrmAccessoSist_Load(sender, e)

    End Sub


    ''' <summary>
    ''' Writes mysql.ini in the working folder as key=value lines, then writes ServDef.ini either as
    ''' server, through DefinirServidor, or as a station.
    ''' </summary>
    Sub GravarMysqlINI()

        sNomeServ = "SERVIDOR=" & txtHost.Text
        sUsuario = "USUARIO=" & txtUsuario.Text
        sSenha = "SENHA=" & txtSenha.Text
        sCaminho = "MYCAMINHO=" & txtBancoDados.Text


        ' Empty start and map pages get a default before saving. Both lines use the key URL, so
        ' only their order separates them.
        If txtPaginaInicial.Text = "" Then txtPaginaInicial.Text = "www.google.com"

        If txtPaginaMaps.Text = "" Then txtPaginaMaps.Text = "www.google.com"

        Dim fs As New FileStream("mysql.ini", FileMode.Create)
        Dim w As New StreamWriter(fs)

        w.WriteLine(sNomeServ)
        w.WriteLine(sUsuario)
        w.WriteLine(sSenha)
        w.WriteLine(sCaminho)
        w.WriteLine("URL=" & txtPaginaInicial.Text)
        w.WriteLine("URL=" & txtPaginaMaps.Text)
        w.Close()

        OpcaoSel = Nothing
        ' The checkboxes keep one option checked at a time; with none checked, "manual" is
        ' recorded.
        If chk_ip.Checked = True Then
            OpcaoSel = "ip"
        ElseIf chk_nome.Checked = True Then
            OpcaoSel = "nome"
        ElseIf chk_Manual.Checked = True Then
            OpcaoSel = "manual"
        Else

            OpcaoSel = "manual"
        End If


        If ChkDefinirComoServidor.Checked = True Then
            Call DefinirServidor()
        Else
            ' A station records the remote CPU value, not its own, with role "ESTACAO", which Load
            ' does not treat as a server.
            Dim fs1 As New FileStream("ServDef.ini", FileMode.Create)
            Dim w1 As New StreamWriter(fs1)
            w1.WriteLine(NCpuNuvem)
            w1.WriteLine(txtHost.Text)
            w1.WriteLine(CodigCliente)
            w1.WriteLine(OpcaoSel)
            w1.WriteLine("ESTACAO")
            w1.Close()
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Records this machine as the company's server. Its encoded processor id goes to the remote
    ''' row, to e_ci in empresas and to ServDef.ini, so the CPU comparisons in EntrarADMIN match on
    ''' later logins.
    ''' </summary>
    Sub DefinirServidor()
        IPComputador = Nothing
        ' IPComputador is set from h here but is not written by this method.
        IPComputador = h.AddressList.GetValue(0).ToString()

        NºProcessador = Nothing
        NºProcessador = CpuId()
        Try
            Dim messageBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(NºProcessador)
            ' send in Base64 string
            NºProcessador = Convert.ToBase64String(messageBytes)

        Catch ex As Exception

        End Try

        ' Snapshot of the text boxes for UpdateInformEmpFTP.
        Servidor = txtHost.Text
        Usuario = txtUsuario.Text
        Senha = txtSenha.Text
        BancoDados = txtBancoDados.Text
        If ChkDefinirComoServidor.Checked = True Then

            If ConectarFTP = True Then
                Call UpdateInformEmpFTP()
            End If

            Call UpdateInformEmpLocal()

            Dim fs As New FileStream("ServDef.ini", FileMode.Create)
            Dim w As New StreamWriter(fs)
            w.WriteLine(NºProcessador)
            w.WriteLine(txtHost.Text)
            w.WriteLine(CodigCliente)
            w.WriteLine(OpcaoSel)
            w.WriteLine("SERVIDOR")
            w.Close()

            Dim docPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            docPath = docPath & "\" & "EcPC.ini"
            Dim fs1 As New FileStream(docPath, FileMode.Create)
            Dim w1 As New StreamWriter(fs1)
            ' CPUCompudator holds the value last loaded from the remote row or produced by
            ' LICENCA, not necessarily the NºProcessador just computed.
            w1.WriteLine(CPUCompudator)
            w1.WriteLine(CodigoEmp)
            w1.Close()
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Writes the server's encoded CPU id and MySQL settings into the remote row for CodigCliente.
    ''' VerificarLerInformacaoEmpNoFTP reads these back as NCpuNuvem, HostNuvem, UsuarioNuvem,
    ''' SenhaNuvem and CamBancoNuvem. Without a remote link it does nothing.
    ''' </summary>
    Private Sub UpdateInformEmpFTP()

        If ConectarFTP = False Then
            Call FTPConexõesMysql()
        End If

        If ConectarFTP = False Then
            Exit Sub

        End If

        Dim SQlquery As MySqlCommand = connectionFTP.CreateCommand()

        connectionFTP.Close()

        connectionFTP.Open()
        SQlquery.CommandText = ""
        SQlquery.CommandText = "UPDATE " & TabelaCliente & " SET  sql_cpu=@cpu, sql_servidor=@servidor, sql_servusuario=@usuario, sql_servsenha=@senha, sql_servcambanco=@cambanco WHERE sql_codcli=@codcli"
        SQlquery.Parameters.AddWithValue("@codcli", CodigCliente)
        SQlquery.Parameters.AddWithValue("@cpu", NºProcessador)
        SQlquery.Parameters.AddWithValue("@servidor", Servidor)
        SQlquery.Parameters.AddWithValue("@usuario", Usuario)
        SQlquery.Parameters.AddWithValue("@senha", Senha)
        SQlquery.Parameters.AddWithValue("@cambanco", BancoDados)


        Try
            SQlquery.ExecuteNonQuery()

        Catch ex As Exception

            MessageBox.Show(ex.Message, "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End Try

        connectionFTP.Close()
    End Sub

    ''' <summary>
    ''' Stores the encoded CPU id in e_ci of the company's empresas row, the value later read back
    ''' as NCpuLocal. Skipped when the connection test fails or the remote CPU value is "cpuid".
    ''' </summary>
    Private Sub UpdateInformEmpLocal()

        ServeridorTeste = txtHost.Text
        UsuarioTeste = txtUsuario.Text
        SenhaTeste = txtSenha.Text
        CaminhoTeste = txtBancoDados.Text


        Call TestarConexao()

        If ConnectarTeste = False Then
            Exit Sub
        End If
        Dim SQlquery As MySqlCommand = ConexaoTeste.CreateCommand()

        ConexaoTeste.Close()
        ConexaoTeste.Open()
        If NCpuNuvem = "cpuid" Then
            Exit Sub
        End If

        SQlquery.CommandText = ""
        SQlquery.CommandText = "UPDATE empresas SET  e_ci=@ci WHERE codigo=@codigo"
        SQlquery.Parameters.AddWithValue("@codigo", CodigCliente)
        SQlquery.Parameters.AddWithValue("@ci", NºProcessador)

        Try
            SQlquery.ExecuteNonQuery()
        Catch ex As Exception

            Exit Sub
        End Try
        ConexaoTeste.Close()
    End Sub

#End Region

#Region "TestarCONCEXAO"

    Private Sub BtnTestarConexao_Click(sender As Object, e As EventArgs) Handles BtnTestarConexao.Click
        ' The Teste fields are cleared first, so a rejected form cannot leave an earlier candidate
        ' behind.
        ServeridorTeste = Nothing
        UsuarioTeste = Nothing
        SenhaTeste = Nothing
        CaminhoTeste = Nothing
        ConnectarTeste = False

        ' "0" is refused just like an empty field.
        If txtHost.Text.Equals("") Or txtHost.Text.Equals("0") Then
            MessageBox.Show("Favor inserir informação no campo indicado.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SetErro.SetError(txtHost, "Inserir informação")
            txtHost.Clear()
            txtHost.BackColor = Color.Pink

            txtHost.Focus()
            Exit Sub
        End If

        SetErro.Clear()
        txtHost.BackColor = Color.Black

        If txtUsuario.Text.Equals("") Or txtUsuario.Text.Equals("0") Then
            MessageBox.Show("Favor inserir informação no campo indicado.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)

            SetErro.SetError(txtUsuario, "Inserir informação")
            txtUsuario.Clear()
            txtUsuario.BackColor = Color.Pink

            txtUsuario.Focus()
            Exit Sub
        End If

        SetErro.Clear()

        txtUsuario.BackColor = Color.Black

        If txtSenha.Text.Equals("") Or txtSenha.Text.Equals("0") Then
            MessageBox.Show("Favor inserir informação no campo indicado.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)

            SetErro.SetError(txtSenha, "Inserir informação")
            txtSenha.Clear()
            txtSenha.BackColor = Color.Pink

            txtSenha.Focus()
            Exit Sub
        End If

        SetErro.Clear()

        txtSenha.BackColor = Color.Black
        txtSenha.ForeColor = Color.White

        If txtBancoDados.Text.Equals("") Or txtBancoDados.Text.Equals("0") Then
            MessageBox.Show("Favor inserir informação no campo indicado.", "EconomiC", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SetErro.SetError(txtBancoDados, "Inserir informação")
            txtBancoDados.Clear()

            txtBancoDados.BackColor = Color.Pink
            txtBancoDados.Focus()
            Exit Sub
        End If

        SetErro.Clear()
        txtBancoDados.BackColor = Color.Black

        ServeridorTeste = txtHost.Text
        UsuarioTeste = txtUsuario.Text
        SenhaTeste = txtSenha.Text
        CaminhoTeste = txtBancoDados.Text
        ' With Clickteste set, reaching the server is not enough: the database must also hold a
        ' row for CodigCliente.
        Clickteste = True
        Call TestarConexao()
        Clickteste = False
        Dim TitTesteMsg As String = "CONEXÃO"
        If ConnectarTeste = True Then
            MessageBox.Show(ConexaoTesteMensagem, TitTesteMsg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        MessageBox.Show(ConexaoTesteMensagem, TitTesteMsg, MessageBoxButtons.OK, MessageBoxIcon.Error)


    End Sub

    ''' <summary>
    ''' Opens a connection from the Teste fields and reports through ConnectarTeste and
    ''' ConexaoTesteMensagem. When the database is missing, it may create it and retry by calling
    ''' itself. Callers must check ConnectarTeste before touching ConexaoTeste.
    ''' </summary>
    Sub TestarConexao()
        ConexaoTeste = Nothing
        If UsuarioTeste = Nothing Or SenhaTeste = Nothing Or CaminhoTeste = Nothing Or ServeridorTeste = Nothing Then
            ConnectarTeste = False
            Exit Sub
        End If

        ' The name is lowered in the field itself, so callers see the lowered name afterwards;
        ' "Clube_1" becomes "clube_1".
        CaminhoTeste = CaminhoTeste.ToLower

        ConexaoTeste = New MySqlConnection("User=" & UsuarioTeste & ";" & "Password=" & SenhaTeste & ";" & "Database=" & CaminhoTeste & ";DataSource=" & ServeridorTeste & ";Port=3306" & ";" & "Connect Timeout=28800;Command Timeout=288000;")
        Try
            ConexaoTeste.Open()


            If Clickteste = True Then


                Try
                    Dim SQlquery As MySqlCommand = ConexaoTeste.CreateCommand()
                    Dim MysqlReader As MySqlDataReader = Nothing

                    SQlquery.CommandText = Nothing
                    SQlquery.CommandText = "SELECT * FROM empresas WHERE codigo=@codigo"
                    SQlquery.Parameters.AddWithValue("@codigo", CodigCliente)
                    MysqlReader = SQlquery.ExecuteReader
                    Dim LCodEmp As Integer = 0

                    If MysqlReader.Read() Then

                        If IsDBNull(MysqlReader.Item("codigo")) = False Then

                            LCodEmp = MysqlReader.Item("codigo")
                        Else
                            ConexaoTeste.Dispose()
                            ConnectarTeste = False
                            ConexaoTesteMensagem = "Erro!"
                            Exit Sub
                        End If
                    Else
                        ConexaoTeste.Dispose()
                        ConnectarTeste = False
                        ConexaoTesteMensagem = "Erro!"
                        Exit Sub
                    End If

                Catch exlocal As Exception

                    ConexaoTeste.Dispose()
                    ConnectarTeste = False
                    ConexaoTesteMensagem = "Erro!"
                    Exit Sub
                End Try
            End If

            ConexaoTeste.Close()
            ConexaoTeste.Dispose()
            ConnectarTeste = True
            ConexaoTesteMensagem = "Succeso!"

        Catch ex As Exception

            ' With the settings tabs visible, any open failure is just reported; automatic
            ' database creation is only tried while they are hidden.
            If TabControlADMIN.Visible = True Then
                ConnectarTeste = False
                ConexaoTesteMensagem = "Erro!"

                Exit Sub
            End If

            ' A flag that is already True leaves the result unchanged.
            If ConnectarTeste = True Then

                Exit Sub
            End If
            Dim match As String
            Try
                ' With the colon added, a message without one (a server that can't be reached) gives an empty match.
                match = Trim(Split(ex.Message & ":", ":")(1))


            Catch exstr As Exception
                End
            End Try

            ' Thanks to the appended colon, the second piece is the text after the first colon.
            ' For example, "x: Unknown database 'abc'" yields "Unknown database 'abc'", which is
            ' compared using the lowered name.
            If match = Trim("Unknown database '" & CaminhoTeste & "'") Then

                ' When the remote record names a database, only that name may be created.
                If CamBancoNuvem <> Nothing Or CamBancoNuvem <> "" Then
                    If CamBancoNuvem <> CaminhoTeste Then
                        ConexaoTeste.Dispose()
                        ConnectarTeste = False
                        ConexaoTesteMensagem = "Erro!"
                        Exit Sub
                    End If
                End If

                Frm_espera.Close()

                Try
                    Dim Mbanco As New MySqlConnection
                    Dim Mcomando As New MySqlCommand
                    Dim Mcadeia As String = "User=" & UsuarioTeste & ";" & "Password=" & SenhaTeste & ";" & "DataSource=" & ServeridorTeste & ";" & "Port=3306" & ";" & "Connect Timeout=28800;Command Timeout=288000;"
                    Mbanco.ConnectionString = Mcadeia
                    Mcomando.Connection = Mbanco
                    Mbanco.Open()
                    ' Connects without a Database, creates it with the utf8 character set, then
                    ' retries the whole test.
                    Mcomando.CommandText = "CREATE DATABASE `" & Replace(CaminhoTeste, "`", "``") & "` /*!40100 DEFAULT CHARACTER SET utf8 */;"
                    Mcomando.ExecuteNonQuery()
                    Mbanco.Close()
                    TestarConexao()
                    Exit Sub
                Catch exx As Exception
                    ' The message shown is the original open error, not the creation error.
                    MessageBox.Show(ex.Message)
                    EndSistema()
                End Try

            Else
                ConexaoTeste.Dispose()
                ConnectarTeste = False
                ConexaoTesteMensagem = "Erro!"
            End If

        End Try


    End Sub

#End Region

#Region "Janelas Validated"

    ''' <summary>
    ''' Clears the error mark once the field holds text; BtnEntrar_Click is where bad values are
    ''' rejected.
    ''' </summary>
    Private Sub TxtCodEmp_Validated(sender As Object, e As EventArgs) Handles txtCodEmp.Validated
        If Not txtCodEmp.Text.Equals("") Then
            SetErro.Clear()
            txtCodEmp.BackColor = Color.Black
        End If
    End Sub

    Private Sub TxtSenhaLog_Validated(sender As Object, e As EventArgs) Handles txtSenhaLog.Validated
        If Not txtSenhaLog.Text.Equals("") Then
            SetErro.Clear()
            txtSenhaLog.BackColor = Color.Black

        End If
    End Sub
#End Region

#Region "Seleciao de PC"
    ''' <summary>
    ''' The three host options act as one choice: checking one unchecks the others, whose handlers
    ''' act only when checked, so no loop arises. IP and name fill txtHost and lock it, while manual
    ''' unlocks it.
    ''' </summary>
    Private Sub Chk_ip_CheckedChanged(sender As Object, e As EventArgs) Handles chk_ip.CheckedChanged
        If chk_ip.Checked = True Then
            txtHost.Text = h.AddressList.GetValue(0).ToString()
            chk_nome.Checked = False
            txtHost.Enabled = False
            chk_Manual.Checked = False
        End If
    End Sub

    Private Sub Chk_nome_CheckedChanged(sender As Object, e As EventArgs) Handles chk_nome.CheckedChanged
        If chk_nome.Checked = True Then
            txtHost.Text = My.Computer.Name.ToString()
            chk_ip.Checked = False
            txtHost.Enabled = False
            chk_Manual.Checked = False
        End If
    End Sub


    Private Sub Chk_Manual_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Manual.CheckedChanged
        If chk_Manual.Checked = True Then
            chk_ip.Checked = False
            chk_nome.Checked = False

            txtHost.Enabled = True
        End If
    End Sub


#End Region

#Region "EFEITO ACCSSANDO COM ENTER  SETA"

    ''' <summary>
    ''' Enter moves to the next field and Escape to the previous one; SuppressKeyPress keeps the key
    ''' from reaching the box.
    ''' </summary>
    Private Sub TxtHost_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHost.KeyDown, txtUsuario.KeyDown, txtSenha.KeyDown, txtBancoDados.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
            Exit Sub
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
            Exit Sub

        End If


    End Sub

    ''' <summary>
    ''' Here Enter only moves focus; logging in from the keyboard happens in the password box.
    ''' </summary>
    Private Sub TxtCodEmp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCodEmp.KeyDown, BtnEntrar.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")


        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")

        End If
    End Sub

#End Region

#Region "MARCA TEXT"

    ''' <summary>
    ''' Selecting all on focus lets typing replace the whole value.
    ''' </summary>
    Private Sub TxtCodEmp_GotFocus(sender As Object, e As EventArgs) Handles txtCodEmp.GotFocus
        txtCodEmp.SelectAll()
    End Sub

    Private Sub TxtSenhaLog_GotFocus(sender As Object, e As EventArgs) Handles txtSenhaLog.GotFocus
        txtSenhaLog.SelectAll()
    End Sub

    Private Sub TxtHost_GotFocus(sender As Object, e As EventArgs) Handles txtHost.GotFocus
        txtHost.SelectAll()
    End Sub

    Private Sub TxtUsuario_GotFocus(sender As Object, e As EventArgs) Handles txtUsuario.GotFocus
        txtUsuario.SelectAll()
    End Sub

    Private Sub TxtSenha_GotFocus(sender As Object, e As EventArgs) Handles txtSenha.GotFocus
        txtSenha.SelectAll()
    End Sub

    Private Sub TxtBancoDados_GotFocus(sender As Object, e As EventArgs) Handles txtBancoDados.GotFocus
        txtBancoDados.SelectAll()
    End Sub

#End Region

End Class
