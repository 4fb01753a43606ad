Imports MySql.Data.MySqlClient
Imports System.Drawing.Font
Imports System.Drawing
Imports Microsoft.Win32
Imports System
Imports System.Diagnostics
Imports System.IO
Imports System.Threading
Partial Public Class Frm_Telao
    Inherits System.Windows.Forms.Form


#Region "Função Iniciar"
    ''' <summary>
    ''' Hides the form first, then reads the saved login and company code, checks the daily
    ''' authentication, shows the lock screen if both flags are set, connects, goes full screen,
    ''' loads the background, runs the version migrations and finally shows the configuration form.
    ''' Each early exit leaves the steps after it undone.
    ''' </summary>
    Public Sub Frm_telao_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.Visible = False
        ' Both flags start at 0 on every load. The lock screen below appears only when both end up
        ' as 1.
        CodigoExisteNuvem = 0
        CodigoExisteLocal = 0
        '-----------------------------------------------------'
        '--------Ler Txt Autentificação-----------------------'
        '-----------------------------------------------------'
        Dim TextFile As System.IO.StreamReader
        Dim line As String = Nothing
        Try
            ' Only the fourth line of LogUsuario.txt is kept, and the first three are read and
            ' discarded. If the file is missing, LogOK keeps its previous value and loading
            ' continues.
            TextFile = System.IO.File.OpenText("LogUsuario.txt")
            line = TextFile.ReadLine()
            line = TextFile.ReadLine()
            line = TextFile.ReadLine()
            LogOK = TextFile.ReadLine()
            TextFile.Close()
        Catch ex As Exception
            Exit Try
        End Try

        '-----------------------------------------------------'
        '--------Ler Txt COdigo Empresa-----------------------'
        '-----------------------------------------------------'
        Dim TextFileLocal As System.IO.StreamReader = Nothing
        line = Nothing
        Try
            ' Without ServDef.ini the load ends here, with CodigoExisteLocal set to 1 and before
            ' any connection, migration or full-screen step.
            TextFileLocal = System.IO.File.OpenText("ServDef.ini")
        Catch ex As Exception
            CodigoExisteLocal = 1

            Exit Sub
        End Try


        ' The company code is the third line of the file, and the two lines above it are skipped.
        line = TextFileLocal.ReadLine()
        line = TextFileLocal.ReadLine()
        CodigoEmpLocal = TextFileLocal.ReadLine()
        TextFileLocal.Close()
        CodigoEmp = CodigoEmpLocal
        '---------------------------------------------------'

        If LogOK <> "OK " & Now.ToString("dd-MM-yyyy") Then

            ' Runs unless the saved login line equals "OK " followed by today's date in dd-MM-yyyy
            ' form, so the check is skipped only after a successful validation on the same day.
            MetodoTravaSiste.AutentificacaoValidacao()
            Frm_espera.Close()
        End If


        ' Hides this form and shows the lock screen, and none of the remaining startup runs.
        If CodigoExisteNuvem = 1 And CodigoExisteLocal = 1 Then

            Me.Hide()
            FrmTelaTrava.Show()
            Exit Sub
        End If
        txt_focus.Focus()
        ' load1 stays 1 from here until the version check below has finished.
        load1 = 1
        Upper_objetos()
        ' Keeps the handle of the Windows taskbar window so that the exit menu can show it again
        ' with SetWindowPos.
        TaskBarHwnd = FindWindow("Shell_traywnd", "")
        Me.PerformAutoScale()
        If ConectarLocal = False Then
            MysqlLocalConexao()

        End If

        ' Calls the configuration form's full-screen button handler directly and passes on this
        ' event's arguments.
        Frm_Configuracaoes.Btn_full_tela_Click(sender, e)

        ''''''''''''''Fundo
        Try
            ' These paths are built from the current working directory, not from
            ' Application.StartupPath. If fundo.jpg is missing or unreadable, the empty Catch
            ' leaves the form's existing background.
            logo_empresa = System.Environment.CurrentDirectory
            logo_empresa += "\logo_empresa_telao\logo.png"

            Fundo_padrao = System.Environment.CurrentDirectory
            Fundo_padrao += "\logo_empresa_telao\fundo.jpg"

            Me.BackgroundImage = System.Drawing.Image.FromFile(Fundo_padrao)

        Catch ex As Exception

        End Try

        ' Must run after MysqlLocalConexao, because it opens and queries the shared connection.
        Verificar_versao()
        Upper_objetos()
        load1 = 0

        inicial_sizeBlinds = 0
        ' Captures the blinds label's font as loaded, so the starting size is kept in
        ' inicial_sizeBlinds.
        My_Font_Blinds.Font = Me.Lbl_BlindsAtual.Font
        inicial_sizeBlinds = My_Font_Blinds.Font.Size
        Frm_Configuracaoes.Show()
        ' For these two company codes, shorter header texts are used. Lbl_Encabe_Premio is
        ' assigned twice, and the later text is the one shown.
        If CodigoEmpLocal = 5129 Or CodigoEmpLocal = 5003 Then
            Lbl_Nivel.Text = "NIV."
            Lbl_encabe_jogadores.Text = "JOG."
            Lbl_Encabe_totalfichas.Text = "FICH."
            Lbl_Encabe_Media.Text = "MÉD."
            Me.Lbl_Encabe_Premio.Text = "PRÊM. R$"
            Lbl_encabe_entradas.Text = "ENT-RENT"
            Lbl_Encabe_Premio.Text = "PRÊM."
        End If

    End Sub

    ''' <summary>
    ''' Reads the newest row of versao_telao and replays every schema step from the stored version
    ''' up to versao_actual. For each step, the SQL comes from versao_telao.txt through
    ''' Procura_alteracao and the shared field texto, and the step is logged as a new row.
    ''' </summary>
    Private Sub Verificar_versao()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader
        Dim cmd1 As MySqlCommand = connection1.CreateCommand
        Dim reader1 As MySqlDataReader
        connection.Close()
        connection.Open()

        cmd.CommandText = "SELECT * FROM versao_telao order by id desc limit 1"

        Try
            ' A failing SELECT is taken to mean the table does not exist. The table is created on
            ' connection1 and the SELECT is run again, and a second failure is not caught.
            reader = cmd.ExecuteReader
        Catch ex As Exception
            connection1.Close()
            connection1.Open()

            cmd1.CommandText = "CREATE TABLE versao_telao (id INT(11) Not NULL AUTO_INCREMENT, numero_versao INT(11) Not NULL, observasao LONGTEXT, alteracao LONGTEXT, PRIMARY KEY(`id`))"

            reader1 = cmd1.ExecuteReader
            connection1.Close()
            connection.Close()
            '*******************************************************
            connection.Open()
            cmd.CommandText = "SELECT * FROM versao_telao order by id desc limit 1"
            reader = cmd.ExecuteReader
        End Try
        ' An empty table gets a version 0 row in the Else branch and the program ends, so the next
        ' start replays every step from 1.
        If reader.Read Then
            Versao = reader("numero_versao")

            '/////////////////////////////////////////////////
            Do While Versao < versao_actual

                Versao += 1
                Procura_alteracao()
                connection.Close()
                connection.Open()

                cmd.CommandText = texto
                Try

                    ' An empty texto means no script block was found for this version, and the
                    ' step is still logged as done.
                    If texto = "" Then

                    Else

                        reader = cmd.ExecuteReader

                    End If

                Catch ex As Exception

                    ' Splits the server message on single quotes. "Table 'x' already exists"
                    ' leaves "already exists" as the last piece, and "Duplicate column name 'c'"
                    ' leaves "Duplicate column name" as the first piece, so a step that was
                    ' already applied is passed over.
                    Dim words2() As String = ex.Message.ToString.Split(New Char() {Convert.ToChar("'")})

                    If Trim(words2.Last) = "already exists" Or Trim(words2(0)) = "Duplicate column name" Then
                        Exit Try
                    Else
                        Dim myABC As DialogResult
                        myABC = MessageBox.Show("Deseja Coninuar as alterações?", ex.Message, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                        ' Cancel ends the program at once. OK goes on, and the failed step is
                        ' still logged.
                        If myABC = DialogResult.Cancel Then
                            End
                        End If
                    End If

                End Try
                connection.Close()
                connection.Open()
                ' Single quotes become # so that the script text fits inside the quoted literal of
                ' the INSERT below.
                texto = texto.Replace("'", "#")
                connection.Close()
                connection.Open()
                cmd.CommandText = "INSERT INTO `versao_telao` (`numero_versao`,`observasao`,`alteracao`) VALUES  (" & Versao & ",'alteracao','" & texto & "');"
                reader = cmd.ExecuteReader
            Loop

        Else
            connection.Close()
            connection.Open()
            cmd.CommandText = "INSERT INTO `versao_telao` (`id`,`numero_versao`,`observasao`,`alteracao`) VALUES  (1,0,'instalacao',NULL);"
            reader = cmd.ExecuteReader
            connection.Close()
            End

        End If
        connection.Close()
    End Sub
    ''' <summary>
    ''' Scans versao_telao.txt for a line equal to the current Versao, then gathers the lines after
    ''' it into texto. Without the file, the program shows an error and ends.
    ''' </summary>
    Private Sub Procura_alteracao()

        Dim TextFile As System.IO.StreamReader
        Dim linha As String = ""
        If Not System.IO.File.Exists("versao_telao.txt") Then
            MsgBox("O arquivo versao.txt não foi encontrado.", vbCritical, "ERRO")
            End
        End If

        texto = ""
        TextFile = System.IO.File.OpenText("versao_telao.txt")
        Dim linha_versao As Integer = 0

        Do While linha_versao = 0

            linha = TextFile.ReadLine()
            ' A script block begins at a line holding just the version number.
            If linha = Versao Then

                texto = ""
                Do While linha_versao = 0

                    linha = TextFile.ReadLine()
                    ' A line of "#" closes the block and returns with texto holding everything
                    ' before it.
                    If linha = "#" Then
                        TextFile.Close()

                        Exit Sub

                    End If
                    ' Lines are joined with no space or newline, so each line of SQL must carry
                    ' its own separating spaces.
                    texto = texto & linha
                    If linha = "" Then
                        Exit Do
                    End If
                Loop
            End If
            ' An empty line, or the end of the file where ReadLine returns Nothing, ends the whole
            ' search. A blank line before the wanted version therefore leaves texto as "".
            If linha = "" Then
                Exit Do
            End If
        Loop
        TextFile.Close()

    End Sub
#End Region
#Region "Iniciar"
    ''' <summary>
    ''' Chooses the bar colour from how far it has filled. For example, with Maximum 1200,
    ''' ColorYellow is 800, so a value of 900 gives Paused and 700 gives Normal.
    ''' </summary>
    Public Sub CorProgres()
        Dim ColorYellow As Integer
        Dim ColorRed As Integer
        Dim Acttual_value As Integer
        ColorYellow = ProgressBar1.Maximum / 1.5
        ColorRed = ProgressBar1.Maximum / 6
        Acttual_value = ProgressBar1.Value

        If Acttual_value > ColorYellow Then
            ProgressBar1.ColorTable = DevComponents.DotNetBar.eProgressBarItemColor.Paused
        Else
            ProgressBar1.ColorTable = DevComponents.DotNetBar.eProgressBarItemColor.Normal
        End If
        ' Overrides the colour during the last minute. The seconds are compared as text, so for
        ' example "07" counts as at most "59".
        If Frm_Configuracaoes.Txt_Minutos.Text = "00" And Frm_Configuracaoes.txt_Segundos.Text <= "59" Then
            ProgressBar1.ColorTable = DevComponents.DotNetBar.eProgressBarItemColor.Error

        End If
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' Each tick also starts the pause animation timer while the level shows "Pausa" and stops
        ' it otherwise.
        ProgressBar1.Increment(1000)
        CorProgres()

        If Lbl_Nivel.Text = "Pausa" Then
            Timer3.Start()
        Else
            Me.Timer3.Stop()
            Me.Lbl_Anim_pausa2.Visible = False
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Keeps this bar's range in step with the configuration form's bar.
        ProgressBar1.Maximum = Frm_Configuracaoes.ProgressBar1.Maximum

    End Sub
    Private Sub ConfiguraçãoesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguraçãoesToolStripMenuItem.Click
        Frm_Configuracaoes.ShowDialog()
    End Sub
    Private Sub FecharToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FecharToolStripMenuItem.Click
        End
    End Sub
    ''' <summary>
    ''' While paused, even ticks clear the level number and the first odd tick stops this timer.
    ''' Timer2 starts it again on its next tick, which makes the blinking.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If Lbl_Nivel.Text = "Pausa" Then
            If num Mod 2 = 0 Then
                Lbl_id_nivel.Text = ""

            Else
                Me.Lbl_Anim_pausa2.Visible = False
                Me.Timer3.Stop()
            End If
            num += 1
        Else
            Me.Timer3.Stop()
            Me.Lbl_Anim_pausa2.Visible = False
        End If
    End Sub
    Private Sub SauirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SauirToolStripMenuItem.Click
        ' And binds tighter than Or, so confirmation is asked when the clock is running (Play
        ' disabled and Pause enabled) or when the state is "PAUSA".
        If Frm_Configuracaoes.Btn_Play.Enabled = False And Frm_Configuracaoes.Btn_pausa.Enabled = True Or Frm_Configuracaoes.chrono_estado = "PAUSA" Then
            Dim myABC As Short
            myABC = MsgBox("Deseja realmente sair?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2)
            If myABC = MsgBoxResult.No Then Exit Sub
        End If
        ' Shows the taskbar found at load again before the program exits.
        Dim a = SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW)
        Debug.Write(a)
        If Lbl_Nivel.Text = "" Or Lbl_Nivel.Text = "0" Or Lbl_id_nivel.Text = "0" Or Lbl_id_nivel.Text = "" Then
            Ultimo_uso()
            Application.Exit()
        End If
        Ultimo_uso()
        Application.Exit()
        Exit Sub
    End Sub
    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        Lbl_now.Text = Now
        ' Values 1 and 2 of atualizar, or no connection2, skip the periodic save.
        If Frm_Configuracaoes.atualizar = 1 Or Frm_Configuracaoes.atualizar = 2 Then Exit Sub
        If connection2 Is Nothing Then Exit Sub
        If Lbl_Nivel.Text = "" Or Lbl_Nivel.Text = "0" Or Lbl_id_nivel.Text = "0" Or Lbl_id_nivel.Text = "" Then
            Ultimo_uso()
            Exit Sub
        Else
            Ultimo_uso()
            ' A white backing is given only behind black tournament text. Any other colour gets a
            ' transparent backing.
            If Lbl_Nome_Torneios.ForeColor = Color.Black Then
                Lbl_Nome_Torneios.BackColor = Color.White
            Else
                Lbl_Nome_Torneios.BackColor = Color.Transparent

            End If

        End If
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Me.Lbl_my_pub.Left = Me.Lbl_my_pub.Left + Me.Pas
        ' Once the label has fully left the left edge, it restarts at x 1922. Only the left edge
        ' is tested, so the text wraps only when Pas moves it leftward.
        If Me.Lbl_my_pub.Left <= (0 - Me.Lbl_my_pub.Width) Then
            Me.Lbl_my_pub.Left = 1922
        End If

    End Sub
    Public Sub ConfiguracaoesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracaoesToolStripMenuItem.Click
        Frm_Configuracaoes.Show()
        Frm_Configuracaoes.Txt_ante_ac.Focus()
        ' Opens the configuration without blocking, with saving disabled until something
        ' re-enables it.
        Frm_Configuracaoes.Btn_guardar.Enabled = False
        Frm_Configuracaoes.BringToFront()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Saves the running level, clock and tournament type into ultimo_uso under uu_id. It first
    ''' checks whether a row exists, then runs either UPDATE or INSERT.
    ''' </summary>
    Public Sub Ultimo_uso()
        Dim cmd As MySqlCommand
        Dim reader1 As MySqlDataReader
        Dim mREGEXISTE As Integer
        Dim uu_tipo As String

        Try
            ' With no usable connection, nothing is saved.
            cmd = connection.CreateCommand
        Catch ex As Exception
            Exit Sub
        End Try
        uu_id = 0
        uu_id_config = 0
        uu_id_nivel = 0
        uu_minutos = 0
        uu_segundos = 0
        uu_tempo_prox_pausa = "00:00:00"
        uu_nome_nivel = ""

        If Frm_Configuracaoes.Cbo_id_config.Text = "" Then
        End If
        If Lbl_id_nivel.Text = "" Then Lbl_id_nivel.Text = 0
        If Lbl_Minutos.Text = "" Then Lbl_Minutos.Text = 0
        If Lbl_Segundos.Text = "" Then Lbl_Segundos.Text = 0
        uu_tipo = ""
        If Frm_Configuracaoes.Rdb_torneios.Checked = True Then
            uu_tipo = "S"
        ElseIf Frm_Configuracaoes.Rdb_Manual.Checked = True Then
            uu_tipo = "M"
        End If


        uu_id = Frm_Configuracaoes.uu_id
        Try
            ' Combo text that is not a number falls back to config id 0.
            uu_id_config = Frm_Configuracaoes.Cbo_id_config.Text
        Catch ex As Exception
            uu_id_config = 0
        End Try

        uu_id_nivel = Frm_Configuracaoes.txt_niv_id.Text
        uu_minutos = Frm_Configuracaoes.Txt_Minutos.Text
        uu_segundos = Frm_Configuracaoes.txt_Segundos.Text
        uu_tempo_prox_pausa = Txt_min_prox_break.Text
        uu_nome_nivel = Frm_Configuracaoes.Lbl_Nivel_visual_cliente.Text
        connection.Close()
        connection.Open()
        cmd.CommandText = ""
        cmd.CommandText = "SELECT *  FROM ultimo_uso WHERE uu_id=" & uu_id
        reader1 = Nothing
        Try
            reader1 = cmd.ExecuteReader
        Catch ex As Exception

        End Try
        ' mREGEXISTE starts at 0, so a uu_id of 0 always takes the UPDATE branch.
        mREGEXISTE = 0
        If reader1 IsNot Nothing AndAlso reader1.Read Then
            If Not IsDBNull(reader1("uu_id")) Then mREGEXISTE = reader1("uu_id")
        End If
        ' Closing the connection also ends the open reader, which must happen before the next
        ' command runs.
        connection.Close()
        connection.Open()

        If mREGEXISTE = uu_id Then
            cmd.CommandText = ""
            cmd.CommandText = "UPDATE  ultimo_uso SET  uu_id_config=" & uu_id_config & ",  uu_id_nivel=@uu_id_nivel, uu_minutos=" & uu_minutos & ",  uu_segundos=" & uu_segundos & ", uu_tempo_prox_pausa=@uu_tempo_prox_pausa,   uu_tipo=@uu_tipo, uu_nome_nivel=@uu_nome_nivel  WHERE uu_id=" & uu_id & ""
        Else
            cmd.CommandText = ""
            cmd.CommandText = "INSERT INTO ultimo_uso (uu_id, uu_id_config, uu_id_nivel, uu_minutos, uu_segundos, uu_tempo_prox_pausa, uu_tipo, uu_nome_nivel) VALUES(" & uu_id & "," & uu_id_config & ",@uu_id_nivel," & uu_minutos & "," & uu_segundos & ",@uu_tempo_prox_pausa,@uu_tipo,@uu_nome_nivel)"

        End If
        ' Both statements use these four parameter names, so the values are added after the text
        ' is chosen. Numeric fields are concatenated into the SQL, and text fields go through
        ' parameters.
        cmd.Parameters.AddWithValue("@uu_id_nivel", uu_id_nivel)
        cmd.Parameters.AddWithValue("@uu_tempo_prox_pausa", uu_tempo_prox_pausa)
        cmd.Parameters.AddWithValue("@uu_tipo", uu_tipo)
        cmd.Parameters.AddWithValue("@uu_nome_nivel", uu_nome_nivel)

        ' A failed write is ignored, and the state is only missed for this call.
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        connection.Close()


    End Sub

    Private Sub Frm_Telao_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Nothing is saved when the form closes from the lock-screen case, because no connection
        ' was opened.
        If CodigoExisteNuvem = 1 And CodigoExisteLocal = 1 Then Exit Sub

        Ultimo_uso()

    End Sub

#End Region
#Region "Apenas convoca objectos para função upper()"

    Public Sub Upper_objetos()
        Lbl_Nivel.Text.ToUpper()
        Lbl_id_nivel.Text.ToUpper()
        Lbl_encabe_entradas.Text.ToUpper()
        Lbl_Entradas.Text.ToUpper()
        Lbl_encabe_jogadores.Text.ToUpper()
        lbl_jog_activo.Text.ToUpper()
        Lbl_encabe_rebuy.Text.ToUpper()
        Lbl_Rebuy.Text.ToUpper()
        Lbl_encabe_AddOn.Text.ToUpper()
        Lbl_Addon.Text.ToUpper()
        Lbl_Encabe_Media.Text.ToUpper()
        Lbl_media.Text.ToUpper()
        Lbl_Minutos.Text.ToUpper()
        Label1.Text.ToUpper()
        Lbl_Segundos.Text.ToUpper()
        Lbl_BlindsAtual.Text.ToUpper()
        Lbl_Atual_BLINDS.Text.ToUpper()
        Frm_Configuracaoes.Txt_Bblind.Text.ToUpper()
        Lbl_proximo_Blinds.Text.ToUpper()
        Lbl_Encabe_totalfichas.Text.ToUpper()
        Lbl_tot_fichas.Text.ToUpper()
        Lbl_Encabe_Premio.Text.ToUpper()
        lbl_Premio.Text.ToUpper()
        Lbl_Nome_Torneios.Text.ToUpper()

    End Sub

    Private Sub Lbl_Atual_BLINDS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Hides both blinds labels when the text is empty or a blank pattern such as "0 / 0   " or
        ' " / ".
        If Lbl_Atual_BLINDS.Text = "0" Or Lbl_Atual_BLINDS.Text = "" Or Lbl_Atual_BLINDS.Text = " /    " Or Lbl_Atual_BLINDS.Text = "0 / 0   0" Or Lbl_Atual_BLINDS.Text = "0 / 0   " Or Lbl_Atual_BLINDS.Text = " / " Or Lbl_BlindsAtual.Text = "BLINDS  / " Or Lbl_BlindsAtual.Text = "" Then
            Lbl_BlindsAtual.Visible = False
            Lbl_Atual_BLINDS.Visible = False
        Else
            Lbl_BlindsAtual.Visible = True
            Lbl_Atual_BLINDS.Visible = True

        End If

    End Sub
    ''' <summary>
    ''' C opens the configuration at any time. Other shortcuts need a tournament name, and without
    ''' one the function returns False without calling the base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.C Then
            Frm_Configuracaoes.Show()
            Frm_Configuracaoes.BringToFront()
            Return True
        End If
        If Lbl_Nome_Torneios.Text = "" Then Exit Function
        If keyData = Keys.Space Then

            ' Space pauses when Play is disabled, meaning the clock runs. It plays when Pause is
            ' disabled, and it does nothing when both are enabled.
            If Not Frm_Configuracaoes.Btn_Play.Enabled Then
                Frm_Configuracaoes.Btn_pausa_Click(Nothing, Nothing)
            Else

                If Not Frm_Configuracaoes.Btn_pausa.Enabled Then
                    Frm_Configuracaoes.Btn_Play_Click(Nothing, Nothing)
                End If
            End If
            Return True

        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

#End Region
End Class
