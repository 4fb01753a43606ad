' Implements the menu and payment section of the chip-sale form (FrmFicha). The menu buttons stop
' this form's timers and connections, close it, and reopen the chosen screen as a modal dialog
' through the main menu. The other handlers load a client/card picker and read the last stay time
' for a card. They also turn the chosen payment form into a charged amount using the company's
' card fee. Every query uses the shared `connection`, which each method closes and reopens before
' use. The shared fields `Val`, `tipo_pag`, `TipoPagID` and `PercenCartao` carry the amount and
' payment type between the lookup methods.
Imports MySql.Data.MySqlClient
Imports System
Imports System.Data
Imports System.Drawing
Imports Microsoft.Win32

Partial Public Class FrmFicha
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Timers and local connections are stopped before this form is closed. The target's default
    ''' instance is disposed first so ShowDialog opens a new instance of it.
    ''' </summary>
    Private Sub Btn_incluir_torneio_Click(sender As Object, e As EventArgs) Handles Btn_incluir_torneio.Click
        Timers_desabilitados()
        Timer3.Enabled = False
        FecharLocalConexoes()
        Me.Close()
        FrmIncluirTorneio.Dispose()
        FrmIncluirTorneio.Close()
        Frm_espera.Close()
        ' The dialog is queued on the main menu's message loop with BeginInvoke. It opens only
        ' after this handler returns and this form has finished closing, so it does not nest
        ' inside this form's click event.
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmIncluirTorneio.ShowDialog()))
    End Sub

    ''' <summary>
    ''' Follows the same stop, close, dispose and queue sequence as the tournament-inclusion button,
    ''' but for the tournament list screen.
    ''' </summary>
    Private Sub Btn_torneios_Click(sender As Object, e As EventArgs) Handles Btn_torneios.Click
        Timers_desabilitados()
        Timer3.Enabled = False
        FecharLocalConexoes()
        Me.Close()
        FrmTorneio.Dispose()
        FrmTorneio.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmTorneio.ShowDialog()))
    End Sub

    Private Sub Btn_Vincular_cartao_Click(sender As Object, e As EventArgs) Handles Btn_Vincular_cartao.Click
        Timers_desabilitados()
        Timer3.Enabled = False
        FecharLocalConexoes()
        Me.Close()
        FrmVincularCartao.Dispose()
        FrmVincularCartao.Close()
        ' Before it is shown, the card-linking screen is sized to the primary monitor at the
        ' origin with a 3D border. The taskbar window is shown, and the form is finally maximized
        ' at (0,0). If any of this throws, the catch still maximizes it at the origin.
        Try
            FrmVincularCartao.Size = SystemInformation.PrimaryMonitorSize
            FrmVincularCartao.WindowState = FormWindowState.Normal
            FrmVincularCartao.Location = New Point(0, 0)
            FrmVincularCartao.FormBorderStyle = FormBorderStyle.Fixed3D
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))
            Dim scr As Screen = Screen.AllScreens(0)
            FrmVincularCartao.StartPosition = FormStartPosition.Manual
            FrmVincularCartao.Location = scr.Bounds.Location + New Point(0, 0)
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        Catch ex As Exception
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        End Try
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVincularCartao.ShowDialog()))
    End Sub

    Private Sub Btn_Cartaoes_abertos_Click(sender As Object, e As EventArgs) Handles Btn_Cartaoes_abertos.Click
        Timers_desabilitados()
        Timer3.Enabled = False
        FecharLocalConexoes()
        Me.Close()
        FrmFechamento.Dispose()
        FrmFechamento.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFechamento.ShowDialog()))
    End Sub

    ''' <summary>
    ''' Same sequence as the other menu buttons, except that local connections are closed before
    ''' Timer3 is stopped. Neither step depends on the other.
    ''' </summary>
    Private Sub Btn_ranking_Click(sender As Object, e As EventArgs) Handles Btn_ranking.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Timer3.Enabled = False
        Me.Close()
        FrmRanking.Dispose()
        FrmRanking.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRanking.ShowDialog()))
    End Sub

    ''' <summary>
    ''' Puts the stored stay time (mo_permanencia) of a movement with mo_codmat=4 in the current
    ''' caixa into DtpPermanencia. With a card number, the query picks the newest such movement for
    ''' that card. Without one, the query picks the caixa's highest mo_id of that kind. If no row is
    ''' found, the value stays "00:00:00".
    ''' </summary>
    Public Sub Ultimo_tempo_Permanencia()
        Dim Cmd_buscar_promo As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        Dim querry As String = Nothing
        Dim mo_id As Integer = 0

        ' PEGANDO O ULTIMO MOVIMENTO
        mo_permanencia = "00:00:00"
        ' With a card, the card number goes in as a bound parameter. The parameter is added now
        ' and kept on the command until the final SELECT is built below.
        If fr_cartao_cliente_6.Text <> Nothing Then
            querry = "WHERE mo_codmat=4 and mo_cx_id=" & caixa_id & " and mo_cartao= @mo_cartao order by mo_id desc limit 1"
            Cmd_buscar_promo.Parameters.AddWithValue("@mo_cartao", fr_cartao_cliente_6.Text)
        Else
            connection.Close()
            connection.Open()
            Cmd_buscar_promo.CommandText = ""
            Cmd_buscar_promo.CommandText = "SELECT max(mo_id) as MAX_ID FROM movimento WHERE mo_codmat=4 AND mo_cx_id=" & caixa_id & " LIMIT 1"
            Try
                dr = Cmd_buscar_promo.ExecuteReader
            Catch ex As Exception
                connection.Close()
                MsgBox(ex.Message)
                Exit Sub
            End Try
            ' MAX over no rows returns one NULL row, so mo_id stays 0. The follow-up query "WHERE
            ' mo_id=0" then finds nothing and the time stays at its default.
            If dr.Read Then

                If IsDBNull(dr("MAX_ID")) = False Then mo_id = CStr(dr("MAX_ID"))
            End If

            connection.Close()
            querry = "WHERE mo_id=" & mo_id
        End If

        connection.Close()
        connection.Open()
        Cmd_buscar_promo.CommandText = ""
        Cmd_buscar_promo.CommandText = "Select mo_permanencia from movimento " & querry

        Try
            dr = Cmd_buscar_promo.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try

        If dr.Read = True Then
            If IsDBNull(dr("mo_permanencia")) = False Then mo_permanencia = dr("mo_permanencia")
        End If
        DtpPermanencia.Text = mo_permanencia

        ' Editing the stay time depends on the user's access flag. A time of "00:00:00" (nothing
        ' recorded) is always made editable, overriding a flag that is not 1.
        If FrmAccessoSist.e_alterar_permanecia_jog = 1 Then
            DtpPermanencia.Enabled = True
        Else
            DtpPermanencia.Enabled = False
        End If

        If mo_permanencia = "00:00:00" Then DtpPermanencia.Enabled = True

        connection.Close()

    End Sub

    ''' <summary>
    ''' Timer3 is stopped on every close path, including the taskbar close button and code calling
    ''' Close, not only on the menu buttons.
    ''' </summary>
    Private Sub Fichas_Closing(sender As Object, e As EventArgs) Handles Me.FormClosing
        Timer3.Enabled = False
    End Sub

    ''' <summary>
    ''' One handler for several controls: focus on any of the grid, time picker, buttons, payment
    ''' combos or value boxes stops Timer3.
    ''' </summary>
    Private Sub DateTimePicker2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView9.GotFocus, DtpPermanencia.GotFocus, Bt_fecha_6.GotFocus, Bt_confirma_6.GotFocus, CbxPagoForma.GotFocus, CbxPagoFech.GotFocus, fr_valor_6.GotFocus, fr_devolvidas_6.GotFocus
        Timer3.Enabled = False
    End Sub

    ''' <summary>
    ''' Right arrow reloads the client list. Enter moves focus forward and copies the card number
    ''' out of the combo text. Escape moves focus backward with Shift+Tab.
    ''' </summary>
    Private Sub Fr_cartao_cliente_6_KeyDown(sender As Object, e As KeyEventArgs) Handles fr_cliente_cartao_6.KeyDown
        If e.KeyCode = Keys.Right Then
            Buscar_cliente()
        End If

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
            Timer3.Enabled = False
            Try
                ' The entry is split on "  -  ". For example, "Nick-Name  -  1050" gives index 1 =
                ' "1050". Text without the separator makes index 1 throw, and the empty catch
                ' ignores it.
                Dim carta_cliente = Split(fr_cliente_cartao_6.Text, "  -  ")
                fr_cartao_cliente_6.Text = Trim(carta_cliente(1))
                Fr_cartao_cliente_6_Leave(sender, e)
            Catch ex As Exception
            End Try
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
            Timer3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the client combo from every card in the main menu's caixa joined to its client by
    ''' CPF, ordered by name and then card number. Each entry is "nickname-name  -  card" when a
    ''' nickname exists, otherwise "name  -  card". Both forms end with the separator the card is
    ''' later split on.
    ''' </summary>
    Private Sub Buscar_cliente()
        Try
            fr_cliente_cartao_6.Items.Clear()
        Catch ex As Exception
        End Try

        fr_cliente_cartao_6.BackColor = Color.White
        Dim sql As String = Nothing
        Dim dta As New DataTable
        Try
            Dim Cmd_buscar_consulta As MySqlCommand = connection.CreateCommand
            connection.Close()
            connection.Open()
            sql = "select if((cl_apelido <> ''),concat(cl_apelido,'-',cl_nome,'  -  ',ca_numero) ,concat(cl_nome,'  -  ',ca_numero)) as Cliente " &
                "  from cartao,cliente where  ca_cpf = cl_cpf and ca_cx_id = " & FrmMenuPrincipal.caixa_id & "  order by cl_nome,ca_numero"
            Cmd_buscar_consulta.CommandType = CommandType.Text
            Cmd_buscar_consulta.CommandText = sql
            Try
                dta.Load(Cmd_buscar_consulta.ExecuteReader)
            Catch ex As Exception
                MsgBox(ex.Message)
                connection.Close()
                Exit Sub
            End Try
            Try
                ' The old DataSource is cleared before the new view is bound, and Text is reset to
                ' empty so no entry appears selected. The list is then dropped down for picking.
                fr_cliente_cartao_6.DataSource = Nothing
            Catch ex As Exception
            End Try

            With fr_cliente_cartao_6
                .DataSource = dta.DefaultView
                .DisplayMember = "Cliente"
                .ValueMember = "Cliente"
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = ""
            End With
            Cmd_buscar_consulta.Dispose()
            Cmd_buscar_consulta = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        fr_cliente_cartao_6.DroppedDown = True
    End Sub

    ''' <summary>
    ''' When the combo loses focus, an empty card box greys the combo. A non-empty combo has its
    ''' card number extracted and run through the card box's Leave handler, and focus then moves to
    ''' the quantity box.
    ''' </summary>
    Private Sub Fr_cliente_cartao_6_Leave(sender As Object, e As EventArgs) Handles fr_cliente_cartao_6.Leave
        Timers_false()
        If Trim(fr_cartao_cliente_6.Text) = Nothing Then
            If fr_cliente_cartao_6.BackColor = Color.LightGray Then
            Else
                fr_cliente_cartao_6.BackColor = Color.LightGray
            End If
        End If
        If Trim(fr_cliente_cartao_6.Text) <> Nothing Then
            Try
                Dim carta_cliente = Split(fr_cliente_cartao_6.Text, "  -  ")
                fr_cartao_cliente_6.Text = Trim(carta_cliente(1))
                fr_cartao_cliente_6.Focus()
                Fr_cartao_cliente_6_Leave(sender, e)
                Me.fr_quantidade_cartao_6.Focus()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Replaces this caixa's sales report row with status 'F': the existing row is deleted, then
    ''' one row is inserted from the current totals boxes.
    ''' </summary>
    Private Sub Relatorio_vendas()
        '-------------------------PEGAR DADOS PARA RELATORIO -------------------------------------
        Try
            Dim Cmd_teste As MySqlCommand = connection.CreateCommand
        Catch ex As Exception
            Exit Sub
        End Try

        ' The CDec conversions are outside any Try. A totals box holding text that is not a number
        ' raises out of this method after the DELETE has already run.
        Dim Cmd_atu_saldo As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()
        caixa_id = FrmMenuPrincipal.caixa_id
        Cmd_atu_saldo.CommandText = Nothing
        Cmd_atu_saldo.CommandText = "DELETE FROM relatorio_vendas where rvt_cx_id=" & FrmMenuPrincipal.caixa_id & "  and rvt_ma_status='F'"
        Try
            Cmd_atu_saldo.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        '---------INSERIRINDO RELATORIO VENDAS --------------------------------------------------
        connection.Close()
        connection.Open()
        Cmd_atu_saldo.CommandText = ""
        Cmd_atu_saldo.CommandText = "INSERT INTO " +
        "relatorio_vendas " +
         "(rvt_cx_id," +
         "rvt_ma_status," +
         "rvt_total," +
         "rvt_recebido," +
         "rvt_vale," +
         "rvt_saldo," +
         "rvt_pago," +
         "rvt_devolvido," +
         "rvt_bar," +
         "rvt_rake)" +
        "VALUES(" & caixa_id & ",'F',@rvt_total,@rvt_recebido,@rvt_vale,@rvt_saldo," +
        "@rvt_pago,@rvt_devolvido,@rvt_bar,@rvt_rake )"
        ' A blank box is written back as "0" in the control itself, so the user sees 0 afterwards,
        ' and the value is then sent as a decimal parameter.
        If Trim(fr_total_6.Text) = Nothing Then fr_total_6.Text = "0"
        Cmd_atu_saldo.Parameters.Add("@rvt_total", MySqlDbType.Decimal)
        Cmd_atu_saldo.Parameters("@rvt_total").Value = CDec(fr_total_6.Text)

        If Trim(fr_recebido_6.Text) = Nothing Then fr_recebido_6.Text = "0"
        Cmd_atu_saldo.Parameters.Add("@rvt_recebido", MySqlDbType.Decimal)
        Cmd_atu_saldo.Parameters("@rvt_recebido").Value = CDec(fr_recebido_6.Text)

        If Trim(fr_tot_vale_6.Text) = Nothing Then
            fr_tot_vale_6.Text = "0"
        End If
        Cmd_atu_saldo.Parameters.Add("@rvt_vale", MySqlDbType.Decimal)
        Cmd_atu_saldo.Parameters("@rvt_vale").Value = CDec(fr_tot_vale_6.Text)
        If Trim(fr_saldo_6.Text) = Nothing Then fr_saldo_6.Text = "0"
        Cmd_atu_saldo.Parameters.Add("@rvt_saldo", MySqlDbType.Decimal)
        Cmd_atu_saldo.Parameters("@rvt_saldo").Value = CDec(fr_saldo_6.Text)

        If Trim(fr_pagas_6.Text) = Nothing Then fr_pagas_6.Text = "0"
        Cmd_atu_saldo.Parameters.Add("@rvt_pago", MySqlDbType.Decimal)
        Cmd_atu_saldo.Parameters("@rvt_pago").Value = CDec(fr_pagas_6.Text)

        If Trim(fr_devol_6.Text) = Nothing Then fr_devol_6.Text = "0"
        Cmd_atu_saldo.Parameters.Add("@rvt_devolvido", MySqlDbType.Decimal)
        Cmd_atu_saldo.Parameters("@rvt_devolvido").Value = CDec(fr_devol_6.Text)

        If Trim(fr_bar_6.Text) = Nothing Then fr_bar_6.Text = "0"
        Cmd_atu_saldo.Parameters.Add("@rvt_bar", MySqlDbType.Decimal)
        Cmd_atu_saldo.Parameters("@rvt_bar").Value = CDec(fr_bar_6.Text)

        If Trim(fr_rake_6.Text) = Nothing Then fr_rake_6.Text = "0"
        Cmd_atu_saldo.Parameters.Add("@rvt_rake", MySqlDbType.Decimal)
        Cmd_atu_saldo.Parameters("@rvt_rake").Value = CDec(fr_rake_6.Text)

        Try
            Cmd_atu_saldo.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        connection.Close()
    End Sub

    Private Sub Fr_valor_6_Click(sender As Object, e As EventArgs) Handles fr_valor_6.Click
        fr_valor_6.SelectAll()
    End Sub

    Private Sub Fr_devolvidas_6_Click(sender As Object, e As EventArgs) Handles fr_devolvidas_6.Click
        fr_devolvidas_6.SelectAll()
    End Sub

    Private Sub Fr_pago_6_Click(sender As Object, e As EventArgs) Handles fr_pago_6.Click
        fr_pago_6.SelectAll()
    End Sub

    ''' <summary>
    ''' Buscar_cliente already leaves the combo text empty. Its text is cleared again when a card
    ''' number is still present, and then the combo gets focus.
    ''' </summary>
    Private Sub Btn_limpa_cartao_Click(sender As Object, e As EventArgs) Handles Btn_limpa_cartao.Click
        Buscar_cliente()
        If Trim(fr_cartao_cliente_6.Text) = Nothing Then
        Else
            fr_cliente_cartao_6.Text = Nothing
        End If
        fr_cliente_cartao_6.Focus()
    End Sub

    ''' <summary>
    ''' Clicking the combo reloads the list only when no card is selected yet, so a filled-in card
    ''' is not wiped by the reload.
    ''' </summary>
    Private Sub Fr_cliente_cartao_MouseClick(sender As Object, e As MouseEventArgs) Handles fr_cliente_cartao_6.MouseClick
        If Trim(fr_cartao_cliente_6.Text) = Nothing Then
            Buscar_cliente()
        End If
    End Sub

    Private Sub Fr_cartao_cliente_6_KeyDown_1(sender As Object, e As KeyEventArgs) Handles fr_cartao_cliente_6.KeyDown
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
    ''' Sets TxtValorCartaoCobrado to Val plus the company's card fee percentage. Only tipo_pag 2
    ''' and 5 select a fee column, the debit and credit columns respectively. Any other type exits
    ''' with the amount left at 0, and callers replace 0 with Val.
    ''' </summary>
    Private Sub LerPerCatoes()
        TxtValorCartaoCobrado.Text = 0

        Dim Cmd_buscar_promo As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        Dim querry As String = Nothing
        If tipo_pag = 0 Then Exit Sub
        If tipo_pag = 2 Then querry = "e_taxa_cartaodebi"
        If tipo_pag = 5 Then querry = "e_taxa_cartaocred"
        If querry = Nothing Then
            Exit Sub
        End If

        connection.Close()
        connection.Open()
        Cmd_buscar_promo.CommandText = "SELECT " & querry & " FROM empresas WHERE codigo=" & CodigoEmp
        Try
            dr = Cmd_buscar_promo.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        ' A missing row or NULL column leaves PercenCartao at Nothing, which acts as 0, so the
        ' charged amount equals Val.
        PercenCartao = Nothing
        If dr.Read = True Then
            If IsDBNull(dr(querry)) = False Then
                PercenCartao = CDec(dr(querry))
            End If
        End If

        connection.Close()
        ' Example: Val = 100 and a fee of 3 gives 100 + 100 × (3 / 100) = 103.
        TxtValorCartaoCobrado.Text = Val + (Val * (PercenCartao / 100))
    End Sub

    ''' <summary>
    ''' Works out the charged amount for the on-the-spot payment combo. A blank choice charges Val
    ''' with tipo_pag 0. Otherwise the description is resolved to TipoPagID, with single quotes
    ''' doubled for the SQL literal, and the card fee is applied.
    ''' </summary>
    Private Sub SelectTipoPagoNaHora()
        TxtValorCartaoCobrado.Text = 0
        tipo_pag = 0

        If Trim(CbxPagoForma.Text) = Nothing Then
            TxtValorCartaoCobrado.Text = Val
        Else
            BUSCAR_TIPO_PAG_ID("tp_descricao='" + Replace(CbxPagoForma.Text, "'", "''") + "' ")
            tipo_pag = TipoPagID
            LerPerCatoes()
        End If

    End Sub

    ''' <summary>
    ''' Does the same lookup for the closing payment combo, but without the blank-text shortcut. The
    ''' description is always looked up.
    ''' </summary>
    Private Sub SelectTipoPagoFechamento()
        TxtValorCartaoCobrado.Text = 0
        tipo_pag = 0

        BUSCAR_TIPO_PAG_ID("tp_descricao='" + Replace(CbxPagoFech.Text, "'", "''") + "' ")
        tipo_pag = TipoPagID
        LerPerCatoes()
    End Sub

    Private Sub CbxPagoForma_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxPagoForma.SelectedIndexChanged
        SelectTipoPagoNaHora()
        ' A result of 0 means no fee applied (a non-card type or an early exit), so the plain
        ' amount is charged.
        If CDec(TxtValorCartaoCobrado.Text) = 0 Then
            TxtValorCartaoCobrado.Text = Val
        End If
        ' Type 9 is refused on this combo: TipoPagID is reset, the message says it is only allowed
        ' at closing, and the selection is cleared.
        If TipoPagID = 9 Then
            TipoPagID = 0
            MessageBox.Show("Deposito só como fechamento.", "Clube Exemplo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CbxPagoForma.Text = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The quantity becomes Val, with blank treated as 0, and the charged amount is recomputed with
    ''' the current on-the-spot payment form.
    ''' </summary>
    Private Sub Fr_quantidade_cartao_6_Leave(sender As Object, e As EventArgs) Handles fr_quantidade_cartao_6.Leave
        If Trim(fr_quantidade_cartao_6.Text) = Nothing Then fr_quantidade_cartao_6.Text = 0
        Val = fr_quantidade_cartao_6.Text

        SelectTipoPagoNaHora()

        If CDec(TxtValorCartaoCobrado.Text) = 0 Then
            TxtValorCartaoCobrado.Text = Val
        End If

    End Sub

    ''' <summary>
    ''' For closing payments, the amount comes from fr_valor_6 instead of the quantity. After
    ''' recomputing, the value box's TextChanged handler is called directly, as if the value had
    ''' been edited.
    ''' </summary>
    Private Sub CbxPagoFech_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxPagoFech.SelectedIndexChanged
        If Trim(fr_valor_6.Text) = Nothing Then fr_valor_6.Text = 0
        Val = fr_valor_6.Text

        SelectTipoPagoFechamento()

        If CDec(TxtValorCartaoCobrado.Text) = 0 Then
            TxtValorCartaoCobrado.Text = Val
        End If
        Fr_valor_6_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The value box is editable only while a closing payment form is chosen. Pass is set to True
    ''' in both cases.
    ''' </summary>
    Private Sub CbxPagoFech_TextChanged(sender As Object, e As EventArgs) Handles CbxPagoFech.TextChanged
        If CbxPagoFech.Text = "" Then
            fr_valor_6.Enabled = False
            Pass = True
        Else
            fr_valor_6.Enabled = True
            Pass = True
        End If

    End Sub

End Class
