' The partial form class runs the table-draw side of a tournament setup screen. It validates the
' table count, opens Frm_mesas on a chosen monitor, starts the draw, and records placements for
' the seated players the user picks. Two timers keep the screen current. Timer7 refreshes the row
' counts and the state of the close-table button. Timer8 recomputes how many tables are needed.
' Both read and write shared text fields (txtCount, Btn_jog_sorteio, Btn_Qtd_mesa, Txt_qtd_Mesas),
' are stopped while a draw runs or a grid is clicked, and are restarted afterwards. Placements are
' two-step: BuscarQtdSeleccionado must fill the selection arrays before EliminacoesPorGrupo uses
' them.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    '//////////////// Procurar Torneio /////////////////

    ' COM MULTI MONITOR ############ INICIO ##############################
    ' variables for multiple monitor support  
    ' COM MULTI MONITOR ############ FIM ##############################


    Private Sub Txt_qtd_Mesas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_qtd_jog_por_mesa.KeyDown, Txt_qtd_Mesas.KeyDown
        ' Shared by both numeric boxes, so Enter moves focus to the next control and Escape moves
        ' it back to the previous one.
        If e.KeyCode = Keys.Enter Then

            ' suppress the keystroke - to prevent the beep.
            e.SuppressKeyPress = True

            ' send Tab key naviation message to the form.
            SendKeys.Send("{TAB}")

        ElseIf e.KeyCode = Keys.Escape Then
            ' suppress the keystroke - to prevent the beep.
            e.SuppressKeyPress = True

            ' send Shift-Tab key naviation meessage to form.
            SendKeys.Send("+{TAB}")

        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_mesas on the first entry of Screen.AllScreens. The other three monitor buttons
    ''' differ only in the screen index they use.
    ''' </summary>
    Private Sub Btn_Monitor_Sorteio1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Monitor_Sorteio1.Click


        ' Only an empty box or exactly "0" is rejected; the KeyPress handler already limits what
        ' can be typed to digits and control keys.
        If Me.Txt_qtd_Mesas.Text = Nothing Or Me.Txt_qtd_Mesas.Text = "0" Then
            MsgBox("Quantidade mesa não pode ser branco o zero", MsgBoxStyle.Information, "AVISO")
            Me.Txt_qtd_Mesas.Focus()
            Exit Sub
        End If

        Try

            ' The form is sized to the primary monitor and put in Normal state first, so that the
            ' Location set below moves a normal window; it is maximized only after Show, on the
            ' screen that holds its location.
            My.Forms.Frm_mesas.Size = SystemInformation.PrimaryMonitorSize
            My.Forms.Frm_mesas.WindowState = FormWindowState.Normal
            My.Forms.Frm_mesas.Location = New Point(0, 0)
            My.Forms.Frm_mesas.FormBorderStyle = FormBorderStyle.Fixed3D

            ' The SetWindowPos result is only written to the debug output and does not affect the
            ' flow.
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            Dim tela As Screen = Screen.AllScreens(0)

            My.Forms.Frm_mesas.StartPosition = FormStartPosition.Manual

            ' Adding an empty Size leaves the point unchanged, so the form starts at the top-left
            ' corner of the chosen screen's bounds.
            My.Forms.Frm_mesas.Location = tela.Bounds.Location + New Size(0, 0)

            My.Forms.Frm_mesas.Show()

            My.Forms.Frm_mesas.WindowState = FormWindowState.Maximized
            My.Forms.Frm_mesas.Location = New Point(0, 0)
        Catch ex As Exception
            ' The fallback only maximizes the form at the origin of the primary coordinates.
            My.Forms.Frm_mesas.WindowState = FormWindowState.Maximized
            My.Forms.Frm_mesas.Location = New Point(0, 0)

        End Try

        ' Ler_configuracaos runs only when a configuration id is selected, and it runs whether or
        ' not the window placement succeeded.
        If Me.Cbo_id_config.Text.Equals("") = True Then

        Else
            Ler_configuracaos()

        End If


    End Sub

    ''' <summary>
    ''' Same flow as the first monitor button, but it targets the second screen in
    ''' Screen.AllScreens.
    ''' </summary>
    Private Sub Btn_Monitor_Sorteio2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Monitor_Sorteio2.Click

        If Me.Txt_qtd_Mesas.Text = Nothing Or Me.Txt_qtd_Mesas.Text = "0" Then
            MsgBox("Quantidade mesa não pode ser branco o zero", MsgBoxStyle.Information, "AVISO")
            Me.Txt_qtd_Mesas.Focus()
            Exit Sub
        End If


        Try

            My.Forms.Frm_mesas.Size = SystemInformation.PrimaryMonitorSize
            My.Forms.Frm_mesas.WindowState = FormWindowState.Normal
            My.Forms.Frm_mesas.Location = New Point(0, 0)
            My.Forms.Frm_mesas.FormBorderStyle = FormBorderStyle.Fixed3D

            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            ' Needs at least two monitors, otherwise this throws and the catch shows the form
            ' maximized on the primary screen.
            Dim tela As Screen = Screen.AllScreens(1)

            My.Forms.Frm_mesas.StartPosition = FormStartPosition.Manual

            My.Forms.Frm_mesas.Location = tela.Bounds.Location + New Size(0, 0)

            My.Forms.Frm_mesas.Show()

            My.Forms.Frm_mesas.WindowState = FormWindowState.Maximized
            My.Forms.Frm_mesas.Location = New Point(0, 0)
        Catch ex As Exception
            My.Forms.Frm_mesas.WindowState = FormWindowState.Maximized
            My.Forms.Frm_mesas.Location = New Point(0, 0)
            My.Forms.Frm_mesas.Show()

        End Try
        If Me.Cbo_id_config.Text.Equals("") = True Then

        Else
            Ler_configuracaos()

        End If

    End Sub

    ''' <summary>
    ''' Same flow as the first monitor button, but it targets the third screen.
    ''' </summary>
    Private Sub Btn_Monitor_Sorteio3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Monitor_Sorteio3.Click

        If Me.Txt_qtd_Mesas.Text = Nothing Or Me.Txt_qtd_Mesas.Text = "0" Then
            MsgBox("Quantidade mesa não pode ser branco o zero", MsgBoxStyle.Information, "AVISO")
            Me.Txt_qtd_Mesas.Focus()
            Exit Sub
        End If


        Try

            My.Forms.Frm_mesas.Size = SystemInformation.PrimaryMonitorSize
            My.Forms.Frm_mesas.WindowState = FormWindowState.Normal
            My.Forms.Frm_mesas.Location = New Point(0, 0)
            My.Forms.Frm_mesas.FormBorderStyle = FormBorderStyle.Fixed3D

            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            ' Needs at least three monitors, otherwise this throws and the catch shows the form
            ' maximized on the primary screen.
            Dim tela As Screen = Screen.AllScreens(2)

            My.Forms.Frm_mesas.StartPosition = FormStartPosition.Manual

            My.Forms.Frm_mesas.Location = tela.Bounds.Location + New Size(0, 0)

            My.Forms.Frm_mesas.Show()

            My.Forms.Frm_mesas.WindowState = FormWindowState.Maximized
            My.Forms.Frm_mesas.Location = New Point(0, 0)
        Catch ex As Exception
            My.Forms.Frm_mesas.WindowState = FormWindowState.Maximized
            My.Forms.Frm_mesas.Location = New Point(0, 0)
            My.Forms.Frm_mesas.Show()

        End Try

        If Me.Cbo_id_config.Text.Equals("") = True Then

        Else
            Ler_configuracaos()

        End If

    End Sub

    ''' <summary>
    ''' Same flow as the first monitor button, but it targets the fourth screen.
    ''' </summary>
    Private Sub Btn_Monitor_Sorteio4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Monitor_Sorteio4.Click


        If Me.Txt_qtd_Mesas.Text = Nothing Or Me.Txt_qtd_Mesas.Text = "0" Then
            MsgBox("Quantidade mesa não pode ser branco o zero", MsgBoxStyle.Information, "AVISO")
            Me.Txt_qtd_Mesas.Focus()
            Exit Sub
        End If


        Try

            My.Forms.Frm_mesas.Size = SystemInformation.PrimaryMonitorSize
            My.Forms.Frm_mesas.WindowState = FormWindowState.Normal
            My.Forms.Frm_mesas.Location = New Point(0, 0)
            My.Forms.Frm_mesas.FormBorderStyle = FormBorderStyle.Fixed3D

            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            ' Needs at least four monitors, otherwise this throws and the catch shows the form
            ' maximized on the primary screen.
            Dim tela As Screen = Screen.AllScreens(3)

            My.Forms.Frm_mesas.StartPosition = FormStartPosition.Manual

            My.Forms.Frm_mesas.Location = tela.Bounds.Location + New Size(0, 0)

            My.Forms.Frm_mesas.Show()

            My.Forms.Frm_mesas.WindowState = FormWindowState.Maximized
            My.Forms.Frm_mesas.Location = New Point(0, 0)
        Catch ex As Exception
            My.Forms.Frm_mesas.WindowState = FormWindowState.Maximized
            My.Forms.Frm_mesas.Location = New Point(0, 0)
            My.Forms.Frm_mesas.Show()

        End Try

        If Me.Cbo_id_config.Text.Equals("") = True Then

        Else

            Ler_configuracaos()

        End If

    End Sub

    ''' <summary>
    ''' An empty players-per-table box falls back to 9, so the conversions and divisions in the
    ''' timers never see empty text. Setting the text raises this event once more, but the text is
    ''' no longer empty, so it stops there.
    ''' </summary>
    Private Sub Txt_qtd_jog_por_mesa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_qtd_jog_por_mesa.TextChanged
        If Me.Txt_qtd_jog_por_mesa.Text = Nothing Then
            Me.Txt_qtd_jog_por_mesa.Text = "9"
        End If

    End Sub

    ''' <summary>
    ''' Digits and control characters such as Backspace pass through; every other key is swallowed
    ''' by setting Handled.
    ''' </summary>
    Private Sub Txt_qtd_Mesas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_qtd_jog_por_mesa.KeyPress, Txt_qtd_Mesas.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True

        End If
    End Sub

    Private Sub Txt_qtd_Mesas_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_qtd_Mesas.TextChanged

        ' With no tournament selected, the grid and counters are reset. Writing "1" to
        ' Txt_qtd_Mesas re-enters this handler at most once, because the second write leaves the
        ' text unchanged and raises no event.
        If Me.Cbo_torneios.Text = Nothing Then
            Me.Dgv_Jogadores.Rows.Clear()
            Me.Dgv_Jogadores.DataSource = Nothing
            Me.Dgv_Jogadores.Enabled = True
            Me.Dgv_Jogadores.ReadOnly = True
            Me.txtCount.Text = "0"
            Me.Txt_qtd_Mesas.Text = "1"
            Me.Btn_jog_sorteio.Text = "0"
            Me.Btn_Qtd_mesa.Text = "0"

            Exit Sub
        End If


        ' An empty or zero count disables the draw and starts Timer8 to compute a count. A real
        ' value stops Timer8 so the timer does not overwrite what the user typed.
        If Me.Txt_qtd_Mesas.Text = Nothing Or Me.Txt_qtd_Mesas.Text = "0" Then

            Me.Btn_sortear.Enabled = False
            Timer8.Enabled = True

        Else
            Me.Btn_sortear.Enabled = True
            Timer8.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Refreshes the players and counts, then checks first-draw capacity as tables × (players per
    ''' table − 1). For example, 3 tables of 9 give 3 × 8 = 24, so 20 seated players enable
    ''' btnFechaMesa. AtivaFechaEMesaFinal runs last and sets btnFechaMesa again from the seated
    ''' count.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick

        Dim QtdJogadoresPrimeroSorteio As Integer
        Dim QtdRealSorteadosPorMesa As Integer

        Jogadores()

        LoadTorneiosRecord()

        If Me.Btn_jog_sorteio.Text = Nothing Or Me.Btn_jog_sorteio.Text = "0" Then

        Else
            QtdJogadoresPrimeroSorteio = 0

            QtdRealSorteadosPorMesa = 0


            If Convert.ToInt32(Me.Txt_qtd_jog_por_mesa.Text) > 1 Then
                Try
                    ' An empty or non-numeric Btn_Qtd_mesa makes the conversion throw, and the
                    ' tick then ends without calling AtivaFechaEMesaFinal.
                    QtdJogadoresPrimeroSorteio = Convert.ToInt32(Me.Btn_Qtd_mesa.Text) * (Convert.ToInt32(Me.Txt_qtd_jog_por_mesa.Text) - 1)
                Catch ex As Exception
                    Exit Sub
                End Try

                QtdRealSorteadosPorMesa = Convert.ToInt32(Me.Btn_jog_sorteio.Text)

                If QtdRealSorteadosPorMesa < QtdJogadoresPrimeroSorteio Then
                    Me.btnFechaMesa.Enabled = True

                Else


                End If
            Else

            End If
        End If

        AtivaFechaEMesaFinal()


    End Sub
    ''' <summary>
    ''' Copies the row counts of both grids into txtCount and Btn_jog_sorteio as text; other code
    ''' reads those fields as the registered count and the seated count. Any error is ignored and
    ''' leaves the old values.
    ''' </summary>
    Sub LoadTorneiosRecord()
        Try
            Me.txtCount.Text = Me.Dgv_Jogadores.RowCount
            Me.Btn_jog_sorteio.Text = Me.Dgv_sorteio_jog_ja.RowCount
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts the draw after checking that the tables can hold the registered players, stopping
    ''' both timers while Frm_mesas is rebuilt.
    ''' </summary>
    Private Sub Btn_sortear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_sortear.Click
        Dim QtdJog_x_Mesa As Integer
        If Me.Txt_qtd_Mesas.Text = Nothing Or Me.Txt_qtd_Mesas.Text = "0" Then
            MsgBox("Quantidade mesa não pode ser branco o zero", MsgBoxStyle.Information, "AVISO")
            Me.Txt_qtd_Mesas.Focus()
            Timer1.Enabled = True

            Exit Sub
        End If


        Dim Qtd_de_mesas_Nessecaria As Integer

        Qtd_de_mesas_Nessecaria = CInt(Int(CInt(Me.txtCount.Text) / CInt(Me.Txt_qtd_jog_por_mesa.Text)) + 1)

        ' Capacity is players per table × tables. For example, 9 × 2 = 18 is less than 20
        ' registered players, so the user is asked whether to go on.
        QtdJog_x_Mesa = CInt(Int(Me.Txt_qtd_jog_por_mesa.Text) * Int(Me.Txt_qtd_Mesas.Text))

        If QtdJog_x_Mesa < Int(Me.txtCount.Text) Then

            Dim Msgvbquestion As String = "Quantidade de mesas insuficiente para a quantidade de jogadores registrados neste torneio. Deseja continuar mesmo assim?"

            'Aqui estipulo as coisas que serão parte.
            Dim Bottao_Obrigariorio2 As String = CInt(vbYesNo + vbCritical + vbDefaultButton2)
            'Sera perguntado flata de  Botão
            Dim BotaoSimNao_2 As Short = MsgBox(Msgvbquestion, Bottao_Obrigariorio2)

            ' No is the default button, so Enter cancels the draw.
            If BotaoSimNao_2 = vbNo Then
                ' Clearing the table count raises TextChanged, which disables the draw and turns
                ' Timer8 back on at the 15000 ms interval set here. Timer8 then recomputes the
                ' count and sets its interval to 500 ms.
                Timer8.Enabled = False
                Timer8.Interval = 15000
                Me.Txt_qtd_Mesas.Text = Nothing
                Exit Sub
            Else
                Timer8.Enabled = False
            End If

        End If

        ' Both timers stop so they cannot rewrite the counts while the draw form is being rebuilt.
        Timer7.Enabled = False
        Timer8.Enabled = False

        ' The text is converted to a number here. When players are already seated, no new random
        ' draw runs and the existing table count from Btn_Qtd_mesa is restored.
        If Me.Btn_jog_sorteio.Text > 0 Then

            ' The form is reached through the My.Forms default instance, so Show after Close works
            ' on a fresh instance. It stays hidden while its grid is configured and is shown
            ' afterwards.
            My.Forms.Frm_mesas.Close()

            My.Forms.Frm_mesas.Show()
            My.Forms.Frm_mesas.Visible = False

            Jogadores()

            Me.Txt_qtd_Mesas.Text = Btn_Qtd_mesa.Text

            My.Forms.Frm_mesas.ConfiguraDataGridView_com_jog_soteio_ja()

            Timer7.Enabled = True

            Timer8.Enabled = True

            My.Forms.Frm_mesas.Visible = True
        Else
            ' With nobody seated yet, PrimeroSorteioMesaAleatorios runs before the draw form is
            ' rebuilt.
            PrimeroSorteioMesaAleatorios()

            My.Forms.Frm_mesas.Close()
            My.Forms.Frm_mesas.Show()
            My.Forms.Frm_mesas.Visible = False
            My.Forms.Frm_mesas.ConfiguraDataGridView_com_jog_soteio_ja()
            My.Forms.Frm_mesas.Show()
            My.Forms.Frm_mesas.Visible = True

            Timer7.Enabled = True

            Timer8.Enabled = True

        End If
    End Sub
    Private Sub limpa_sem_cartao()

        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim myReader As MySqlDataReader = Nothing

        ' The shared connection is closed and then reopened, so the command always starts on a
        ' freshly opened connection whatever state it was left in.
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        cmd.CommandText = "delete FROM fichas_torneio where ft_torneio_id=@torneio and (ft_cartao = '0' or ft_colocacao = 0);"
        cmd.Parameters.AddWithValue("@torneio", Me.Torneio)

        Try
            myReader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        MetodoConexao.connection.Close()
    End Sub

    ''' <summary>
    ''' Recomputes the needed table count from the registered and seated counts. It skips entirely
    ''' when es_tipo is "M".
    ''' </summary>
    Private Sub Timer8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer8.Tick


        Dim Vl_Total As Decimal
        If Me.es_tipo = "M" Then

            Exit Sub

        End If
        If Me.Cbo_torneios.Text = Nothing Then

            Me.Dgv_Jogadores.Rows.Clear()
            Me.Dgv_Jogadores.DataSource = Nothing
            Me.Dgv_Jogadores.Enabled = True
            Me.Dgv_Jogadores.ReadOnly = True
            Me.txtCount.Text = "0"
            Me.Txt_qtd_Mesas.Text = "1"
            Me.Btn_jog_sorteio.Text = "0"
            Me.Btn_Qtd_mesa.Text = "0"

            Exit Sub
        End If

        '###################################### INICIO #####################################
        Vl_Total = "0.00"
        Dim valor1 As Integer
        Dim valor2 As Integer
        Dim valor3 As Integer

        valor1 = Me.txtCount.Text
        valor2 = Me.Btn_jog_sorteio.Text
        valor3 = Me.Txt_qtd_jog_por_mesa.Text
        ' A players-per-table value of zero would divide by zero, so the tick ends before the
        ' division.
        If valor3 = 0 Then Exit Sub

        ' Tables needed for every player, registered plus already seated, rounded up. For example,
        ' 18 players over 9 per table is exactly 2, while 19 over 9 is 2.11, which is not whole,
        ' so Int(2.11) + 1 gives 3.
        Vl_Total = (valor1 + valor2) / valor3
        ' TESTAR SE O NUMERO E INTEIRO
        If Vl_Total Mod 1 = 0 Then
            valor1 = Vl_Total
        Else
            valor1 = CInt(Int(Vl_Total) + 1)
        End If
        ' Writing a new count raises TextChanged. For a nonzero value that handler disables
        ' Timer8, so the timer stops itself once it sets a real count. A result of 0 keeps the
        ' draw disabled and the timer running.
        Me.Txt_qtd_Mesas.Text = valor1

        Try
            ' When no registered players remain but tables are already open, the count of open
            ' tables is kept. Empty or invalid text throws and is ignored.
            If CInt(Me.txtCount.Text) = 0 And Me.Btn_Qtd_mesa.Text > 0 Then
                Me.Txt_qtd_Mesas.Text = Me.Btn_Qtd_mesa.Text
            End If
        Catch ex As Exception

        End Try

        Try
            ' The count never drops below the tables already in use. For example, 10 players over
            ' 9 per table gives 2, but if Btn_Qtd_mesa shows 3 the box is set to 3.
            If CInt(Me.Txt_qtd_Mesas.Text) < CInt(Me.Btn_Qtd_mesa.Text) Then
                Me.Txt_qtd_Mesas.Text = Me.Btn_Qtd_mesa.Text
            End If
        Catch ex As Exception

        End Try

        '###################################### FIM #####################################

        Timer8.Interval = 500

        AtivaFechaEMesaFinal()


    End Sub
    ''' <summary>
    ''' Switches buttons by seated count: 10 or more enables closing a table and disables the
    ''' final-table draw; 1 to 9 does the reverse; empty or "0" disables both. The first test
    ''' converts the text to a number, while the test against "0" compares text.
    ''' </summary>
    Public Sub AtivaFechaEMesaFinal()

        If Me.Btn_jog_sorteio.Text >= 10 Then

            Me.btnFechaMesa.Enabled = True
            Me.BtnSorteioMesaFinal.Enabled = False

        ElseIf Me.Btn_jog_sorteio.Text < 10 And Me.Btn_jog_sorteio.Text > "0" Then

            Me.btnFechaMesa.Enabled = False
            Me.BtnSorteioMesaFinal.Enabled = True

        ElseIf Me.Btn_jog_sorteio.Text = Nothing Or Me.Btn_jog_sorteio.Text = Nothing Or Me.Btn_jog_sorteio.Text = "0" Then

            Me.btnFechaMesa.Enabled = False
            Me.BtnSorteioMesaFinal.Enabled = False

        End If

    End Sub


    ''' <summary>
    ''' Stops Timer7 so its refresh does not run while the user works in the grid; the Leave
    ''' handlers turn it back on.
    ''' </summary>
    Private Sub Dgv_sorteio_jog_ja_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgv_sorteio_jog_ja.CellClick

        Me.Timer7.Enabled = False
        Dim Linha_elimina As Integer
        Dim Coluna_elimina As Integer

        Linha_elimina = Dgv_sorteio_jog_ja.CurrentCell.RowIndex

        Coluna_elimina = Dgv_sorteio_jog_ja.CurrentCell.ColumnIndex

        ' A click on column 0 of a row that has a card stores that card and player name in
        ' cartao_eliminador and nome_jog. Clicks on other columns clear them, except for columns 6
        ' and 7, which keep the stored values.
        If IsDBNull(Dgv_sorteio_jog_ja.Rows(Linha_elimina).Cells("Cartao").Value) = False _
          And Coluna_elimina = 0 Then

            Dim cartao_selecionado As Integer
            cartao_selecionado = CStr(Dgv_sorteio_jog_ja.Rows(Linha_elimina).Cells("Cartao").Value)
            cartao_eliminador = cartao_selecionado
            nome_jog = CStr(Dgv_sorteio_jog_ja.Rows(Linha_elimina).Cells("Jogadores").Value)
        Else
            If Coluna_elimina <> 6 And Coluna_elimina <> 7 Then

                cartao_eliminador = 0
                nome_jog = ""
            End If
        End If

    End Sub
    ''' <summary>
    ''' Pauses the Timer7 refresh while the registered-players grid is in use.
    ''' </summary>
    Private Sub Dgv_Jogadores_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgv_Jogadores.CellClick

        Me.Timer7.Enabled = False

    End Sub
    Private Sub Dgv_Jogadores_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dgv_Jogadores.Leave
        Timer7.Enabled = True
    End Sub
    Private Sub Dgv_sorteio_jog_ja_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dgv_sorteio_jog_ja.Leave
        Timer7.Enabled = True

    End Sub
    ''' <summary>
    ''' Records, in grid order, the row index and card of every row whose Colocação cell is
    ''' selected. QtdJogSeleccionados ends as the number recorded.
    ''' </summary>
    Private Sub BuscarQtdSeleccionado()
        Dim Qtd_linha_grid As Integer

        QtdJogSeleccionados = 0

        For Qtd_linha_grid = 0 To Dgv_sorteio_jog_ja.RowCount - 1
            If Dgv_sorteio_jog_ja.Rows(Qtd_linha_grid).Cells("Colocação").Selected = True Then
                linhacolocacao(QtdJogSeleccionados) = Qtd_linha_grid

                CartaoJogadoresSeleccionado(QtdJogSeleccionados) = CStr(Dgv_sorteio_jog_ja.Rows(Qtd_linha_grid).Cells("Cartao").Value)

                QtdJogSeleccionados += 1

            End If
        Next Qtd_linha_grid

    End Sub
    ''' <summary>
    ''' Applies a placement to each recorded row in turn. It reads the row's current placement into
    ''' posica_ant, calls Ultima_colocacao, and uses the ft_valor_ultima_colocacao value that call
    ''' leaves behind.
    ''' </summary>
    Public Sub EliminacoesPorGrupo()

        Dim Qtd_jog_eliminar As Integer

        ' The loop runs over the whole array, but only the first QtdJogSeleccionados entries are
        ' acted on.
        For Qtd_jog_eliminar = 0 To linhacolocacao.Count - 1

            ' Início
            If Qtd_jog_eliminar < QtdJogSeleccionados Then

                linha_colocacao = linhacolocacao(Qtd_jog_eliminar)
                LinhaSelect = linha_colocacao
                posica_ant = 0

                posica_ant = Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Value

                Call Ultima_colocacao()

                ' Exit For ends the group and still runs the cleanup at the end, which restarts
                ' the timers and clears the selection arrays.
                If ft_valor_ultima_colocacao = 0 Then
                    Exit For
                Else
                    If Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Value > 0 Then
                        Exit For
                    Else
                        Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Selected = True
                        Dgv_sorteio_jog_ja.BeginEdit(True)
                        ' The value is written inside BeginEdit/EndEdit on the selected cell, so
                        ' the grid commits it before GravarEliminacaoGrupo is called.
                        Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Value = ft_valor_ultima_colocacao
                        Dgv_sorteio_jog_ja.EndEdit(CType(-1, DataGridViewDataErrorContexts))

                        GravarEliminacaoGrupo()

                    End If
                End If

            End If
            '  Fim
        Next Qtd_jog_eliminar
        ' Cleanup runs after every outcome: the lists are refreshed, both timers restart, and the
        ' selection state is reset for the next group.
        Format_Rows_4()
        Jogadores()
        LoadTorneiosRecord()
        Timer7.Enabled = True

        Timer8.Enabled = True
        QtdJogSeleccionados = 0
        ' Clearing 500 entries requires both arrays to hold at least 500 elements.
        Array.Clear(linhacolocacao, 0, 500)
        Array.Clear(CartaoJogadoresSeleccionado, 0, 500)
        LimpaSeleccionado()

    End Sub
    ''' <summary>
    ''' Deselects every Colocação cell so a later BuscarQtdSeleccionado does not pick up the same
    ''' rows again.
    ''' </summary>
    Private Sub LimpaSeleccionado()
        Dim Qtd_linha_grid As Integer

        For Qtd_linha_grid = 0 To Dgv_sorteio_jog_ja.RowCount - 1

            Dgv_sorteio_jog_ja.Rows(Qtd_linha_grid).Cells("Colocação").Selected = False
        Next Qtd_linha_grid

    End Sub

End Class
