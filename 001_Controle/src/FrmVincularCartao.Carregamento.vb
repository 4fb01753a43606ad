' Loads cash-register ("caixa") records, card links and the client list from MySQL into this
' form's grids and combo, and lets the user pick a client and a card number. On load the form
' maximizes on the first screen and copies the current caixa id, date and status from
' FrmMenuPrincipal. An id of 0 leaves card entry disabled; any other id also fills the card grid,
' the caixa detail fields and the button states. Each query closes and reopens a shared connection
' (connection or connection1) and closes it again, so no reader is left open between calls.
' Leaving the client combo resolves the CPF and hands off to VerificarCartaoCliente.
Imports MySql.Data.MySqlClient

Partial Public Class FrmVincularCartao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Win32 SetWindowPos flag that makes the target window visible; used below on the taskbar
    ''' handle.
    ''' </summary>
    Const SWP_SHOWWINDOW As Integer = &H40


    Private Sub FrmVincularCartao_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Resets the main menu item's background when this form closes.
        FrmMenuPrincipal.VincularCartõesToolStripMenuItem.BackColor = Color.Transparent

    End Sub
    Private Sub FrmVincularCartao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clears the entry flag so a value from an earlier client lookup does not carry over;
        ' VerificarCpfCliente sets it again.
        cl_pode_entrar = 0
        ' The caixa panel appears only when us_abr_fec_tro_cx is exactly 1.
        If us_abr_fec_tro_cx = 1 Then
            PnlCaixa.Visible = True
        Else
            PnlCaixa.Visible = False
        End If
        ' Keeps the form invisible while it is resized and filled; both branches below set opacity
        ' back to 100%.
        Me.Opacity = 0%
        Try
            Me.Size = System.Windows.Forms.SystemInformation.PrimaryMonitorSize
            Me.WindowState = FormWindowState.Normal
            Me.Location = New Point(0, 0)
            ' Shows the taskbar window without moving or resizing it; the return value only goes
            ' to debug output.
            Dim b As Integer = SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW)
            Debug.Write(b)
            Dim s As Screen
            ' Places the form at the origin of the first screen in AllScreens before maximizing.
            s = Screen.AllScreens(0)
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = s.Bounds.Location + New Point(0, 0)
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        Catch ex As Exception
            ' If any sizing step throws, the form still maximizes at the top-left corner.
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        End Try
        Frm_espera.Refresh()
        toolTip1.AutoPopDelay = 5000
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        toolTip1.ShowAlways = True
        toolTip1.SetToolTip(bt_confirmar_3, "Confirmar")
        toolTip1.SetToolTip(bt_excluir_3, "Deletar")
        toolTip1.SetToolTip(BtnNovo, "Adicionar caixa")
        toolTip1.SetToolTip(BtnRegistrar, "Confirmar")
        toolTip1.SetToolTip(BtnEliminar, "Deletar")
        toolTip1.SetToolTip(Btn_atualizar, "Atualizar")
        toolTip1.SetToolTip(Btn_Cliente, "Clientes")
        toolTip1.SetToolTip(Btn_Bar, "Bar")
        toolTip1.SetToolTip(Btn_torneios, "Torneio")
        toolTip1.SetToolTip(Btn_Fichas, "Fichas")
        toolTip1.SetToolTip(Btn_Cartaoes_abertos, "Cartões abertos")
        toolTip1.SetToolTip(Btn_incluir_torneio, "Incluir torneios")
        toolTip1.SetToolTip(Btn_ranking, "Rankings")
        FrmMenuPrincipal.Permissao_usuario()
        Timers_desabilitados()
        ' The Chr codes build the ".:." marks placed on both sides of the screen name in the
        ' title.
        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : " & Chr(46) & Chr(58) & Chr(46) & "VINCULAR CARTÃO" & Chr(46) & Chr(58) & Chr(46)
        timers_false()
        Me.BackColor = FrmAccessoSist.BackColor
        Lbl_encabe_caixa.BackColor = FrmAccessoSist.BackColor
        Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor
        Label2.BackColor = FrmAccessoSist.BackColor
        Label1.BackColor = FrmAccessoSist.BackColor
        ' Opens the local connection only when ConectarLocal reports it is not yet connected.
        If ConectarLocal = False Then MysqlLocalConexao()
        caixa_id = FrmMenuPrincipal.caixa_id
        cx_data = FrmMenuPrincipal.cx_data
        cx_status = FrmMenuPrincipal.cx_status
        ' Besides filling the caixa grid, this clears the caixa detail fields, which the non-zero
        ' branch below fills again.
        busca_caixa_todos()
        ' A caixa id of 0 means no caixa is selected, so the card grid is emptied and input is
        ' disabled; timers stay off because timers_false ran earlier.
        If caixa_id = 0 Then
            DgvCartao.DataSource = Nothing
            TxtCartao.Enabled = False
            Txt_Cliente.Enabled = False

            TxtCartao.Text = Nothing
            Txt_Cliente.Text = Nothing
            altera_caixa = 0
            busca_cliente_todos()
            LoadCaixaRecord()
            LoadCartaoRecord()
            Frm_espera.Close()

            Me.Opacity = 100%
        Else
            TxtCartao.Text = Nothing
            Txt_Cliente.Text = Nothing

            busca_cartao_todos()
            busca_cliente_todos()
            TxtCartao.Enabled = True
            Txt_Cliente.Enabled = True
            LoadCaixaRecord()
            LoadCartaoRecord()
            timers_true()
            Fr_cx_id_3.Text = caixa_id
            Try
                ' Tries DateTime.Parse first, then CDate; if both fail the picker keeps the Now
                ' value set by busca_caixa_todos.
                Dim parsedDate As DateTime = DateTime.Parse(cx_data)
                fr_cx_data_3.Value = parsedDate
            Catch ex As Exception
                Try
                    fr_cx_data_3.Value = CDate(cx_data)
                Catch exc As Exception
                End Try
            End Try
            ' "F" (closed): checkbox checked and locked, delete allowed, confirm blocked. "A":
            ' checkbox offered in red as "Fechar", confirm allowed, delete blocked. Any other
            ' status locks both the checkbox and delete.
            If cx_status = "F" Then
                fr_cx_status_3.Checked = True
                fr_cx_status_3.Text = Nothing
                fr_cx_status_3.ForeColor = Color.Black
                fr_cx_status_3.Enabled = False
                bt_excluir_3.Enabled = True
                bt_confirmar_3.Enabled = False
            ElseIf cx_status = "A" Then
                fr_cx_status_3.Checked = False
                fr_cx_status_3.Text = "Fechar"
                fr_cx_status_3.ForeColor = Color.Red
                fr_cx_status_3.Enabled = True
                bt_excluir_3.Enabled = False
                bt_confirmar_3.Enabled = True
            Else
                fr_cx_status_3.Checked = False
                fr_cx_status_3.Text = Nothing
                fr_cx_status_3.ForeColor = Color.Black
                fr_cx_status_3.Enabled = False
                bt_excluir_3.Enabled = False
                bt_confirmar_3.Enabled = True
            End If
            Format_Rows_Estado()
            procurar_si_e_torneio_final()
            Frm_espera.Close()
            TxtCartao.Focus()
            ProxNumCartao()
            Me.Opacity = 100%
        End If

    End Sub
    ''' <summary>
    ''' Shows the card grid's row count; call it only after the grid's DataSource has been set.
    ''' </summary>
    Sub LoadCartaoRecord()
        TxtCount.Text = DgvCartao.RowCount
    End Sub
    ''' <summary>
    ''' Shows the caixa grid's row count; call it only after the grid's DataSource has been set.
    ''' </summary>
    Sub LoadCaixaRecord()
        txtCount1.Text = DgvCaixa.RowCount
    End Sub


    ''' <summary>
    ''' Sets cl_estado to 1 and cl_associa_data_hora on the cliente row whose cl_cpf equals
    ''' cpf_associado. The time comes from the picker text: Convert.ToDateTime parses it with the
    ''' current culture, and it is rebuilt as yyyy-MM-dd HH:mm:00, so seconds are always stored as
    ''' zero.
    ''' </summary>
    Sub re_associado()
        Dim cmd As MySqlCommand = connection1.CreateCommand
        Dim DR As MySqlDataReader = Nothing

        Dim hora As String = Nothing
        Dim minuto As String = Nothing
        Dim DiaAss As String = Nothing
        Dim mes As String = Nothing
        Dim ano As String = Nothing

        Dim data_comp As String = Nothing

        estado = 1
        data_comp = DTP_Data_Assiado.Text
        DiaAss = Format(Convert.ToDateTime(data_comp), "dd")
        mes = Format(Convert.ToDateTime(data_comp), "MM")
        ano = Format(Convert.ToDateTime(data_comp), "yyyy")

        hora = Format(Convert.ToDateTime(data_comp), "HH")
        minuto = Format(Convert.ToDateTime(data_comp), "mm")

        connection1.Close()
        connection1.Open()
        cmd.CommandText = "update cliente set cl_associa_data_hora =  '" & ano & "-" & mes & "-" & DiaAss & " " & hora & ":" & minuto & ":00'" _
        & ",cl_estado = '" & estado & "' where cl_cpf = @cpf"
        cmd.Parameters.AddWithValue("@cpf", cpf_associado)
        Try
            ' The UPDATE runs through ExecuteReader. On a MySqlException the message is shown and
            ' the method exits; Finally still closes the reader and the connection. Other
            ' exception types reach the caller.
            DR = cmd.ExecuteReader
        Catch ex As MySql.Data.MySqlClient.MySqlException
            MessageBox.Show(ex.Message,
                           "Mesa Estrela", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            If DR IsNot Nothing Then DR.Close()
            connection1.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Lists the cards of the current caixa joined to their clients by CPF, sorted by card number,
    ''' optionally narrowed by the search box.
    ''' </summary>
    Private Sub busca_cartao_todos()
        Dim pesquisa_several As String = Nothing
        ' The filter is added only for non-blank search text; one @busca parameter serves all
        ' three LIKE columns.
        If Trim(TxtBuscar.Text) <> Nothing Then
            pesquisa_several = " And (cl_nome Like @busca OR cl_apelido LIKE @busca  OR cl_cpf LIKE @busca) "
        End If
        Dim sqlproduto As String = Nothing
        Dim cmd As MySqlCommand = connection1.CreateCommand
        connection1.Close()
        connection1.Open()

        sqlproduto = "select ca_numero as Cartão,ca_status as Status,cl_nome as Cliente,cl_apelido as Apelido, cl_cpf as CPF, ca_entrada as 'Entrada' from cartao,cliente where ca_cpf = cl_cpf and ca_cx_id = " & caixa_id & " " & pesquisa_several & " order by ca_numero"
        cmd.CommandType = CommandType.Text
        cmd.CommandText = sqlproduto
        ' The search text is wrapped in wildcards, so "ana" becomes "%ana%" and matches anywhere
        ' in the name, nickname or CPF.
        If pesquisa_several <> Nothing Then cmd.Parameters.AddWithValue("@busca", "%" & TxtBuscar.Text & "%")
        Dim dt As New DataTable()
        ' No Try here: a failing query reaches the caller, including FrmVincularCartao_Load.
        dt.Load(cmd.ExecuteReader())
        With DgvCartao
            .AutoGenerateColumns = True
            .DataSource = dt
        End With
        DgvCartao.ReadOnly = True
        cmd.Dispose()
        cmd = Nothing

        connection1.Close()
        LoadCartaoRecord()
    End Sub
    ''' <summary>
    ''' Fills the caixa grid with every caixa, newest date first.
    ''' </summary>
    Private Sub busca_caixa_todos()
        Dim sqlproduto As String = Nothing
        Try
            Dim cmd As MySqlCommand = connection.CreateCommand
            connection.Close()
            connection.Open()
            ' Sorting on a yyyyMMdd string keeps the order chronological; the displayed dd-mm-yyyy
            ' text would not sort by date.
            sqlproduto = "Select cx_id As Caixa , DATE_FORMAT(cx_data,'%d-%m-%Y') as Data , cx_status as Status from caixa order by DATE_FORMAT(cx_data,'%Y%m%d') desc"
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sqlproduto
            Dim dt As New DataTable()
            ' If loading fails, the message is shown and the grid is still bound to the empty
            ' table.
            Try
                'Cargar Informação a Tabela temporal
                dt.Load(cmd.ExecuteReader())
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Mesa Estrela", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            With DgvCaixa
                .AutoGenerateColumns = True
                .DataSource = dt
            End With
            DgvCaixa.ReadOnly = True
            cmd.Dispose()
            cmd = Nothing
            ' Clears the caixa detail fields so no earlier selection stays visible.
            Fr_cx_id_3.Text = ""
            fr_cx_data_3.Value = Now
            fr_cx_status_3.Checked = False
            fr_cx_status_3.Text = ""
            fr_cx_status_3.ForeColor = Color.Black

            connection.Close()
        Catch ex As Exception
            connection.Close()
            MessageBox.Show(ex.Message, "Mesa Estrela", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Binds the client combo to all clients, ordered by name.
    ''' </summary>
    Private Sub busca_cliente_todos()
        Dim sqlproduto As String = Nothing
        Dim dt As New DataTable()
        Try
            Dim cmd As MySqlCommand = connection.CreateCommand
            connection.Close()
            connection.Open()
            ' Each item reads "name nickname  - cpf". VerificarCpfCliente splits on the two-space
            ' "  - " separator, so changing it here stops the CPF from being extracted.
            sqlproduto = "select concat(cl_nome,' ',cl_apelido,'  - ',cl_cpf) as nome_cpf from cliente order by cl_nome "
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sqlproduto

            'Cargar Informação a Tabela temporal
            dt.Load(cmd.ExecuteReader())
            With Txt_Cliente
                'Poblar Combo con Información de la Tabla temporal
                .DataSource = dt.DefaultView
                .DisplayMember = "nome_cpf"
                .ValueMember = "Nome_cpf"
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = ""
            End With
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Mesa Estrela", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lets digits and control keys such as Backspace through; any other key is blocked and a
    ''' message is shown.
    ''' </summary>
    Private Sub Fr_cartao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCartao.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Information, "ERRO")
        End If
    End Sub
    ''' <summary>
    ''' Shared key handler: Right arrow runs buscar_cliente, Enter sends Tab to move forward, and
    ''' Escape sends Shift+Tab to move back. SuppressKeyPress stops the original key from reaching
    ''' the control.
    ''' </summary>
    Private Sub Fr_cx_id_3_KeyDown(sender As Object, e As KeyEventArgs) Handles bt_confirmar_3.KeyDown, Txt_Cliente.KeyDown, TxtCartao.KeyDown, Fr_cx_id_3.KeyDown, fr_cx_status_3.KeyDown, fr_cx_data_3.KeyDown, BtnRegistrar.KeyDown
        If e.KeyCode = Keys.Right Then
            buscar_cliente()
        ElseIf e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Takes the CPF from the combo text, loads that client's card, CPF, name and entry flag, then
    ''' calls VerificarCartaoCliente. It returns early, with no changes, when the text is blank or
    ''' has no "  - " separator.
    ''' </summary>
    Public Sub VerificarCpfCliente()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim DR As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        If Trim(Txt_Cliente.Text) = Nothing Then
            connection.Close()
            Exit Sub
        End If
        Try
            ' For "Ana Lima  - 123" the second part after the split is "123". Text without the
            ' separator makes index 1 throw, which the Catch turns into an early exit.
            ClCpf = Trim(Split(Txt_Cliente.Text, "  - ")(1))
        Catch ex As Exception
            connection.Close()
            Exit Sub
        End Try

        cmd.CommandText = Nothing
        cmd.CommandText = "Select cl_cpf,cl_nome,cl_cartao,cl_pode_entrar FROM Cliente WHERE cl_cpf=@cpf "
        cmd.Parameters.AddWithValue("@cpf", ClCpf)
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Vincular Cartão",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection.Close()
            Exit Sub
        Finally
        End Try
        ' A stored card above 0 is put in the card box; a null card clears the box. Null cpf, nome
        ' or cl_pode_entrar values leave the previous values in place. With no matching row only
        ' ClCartao is reset, and the card box is left unchanged.
        If DR.Read = True Then
            If Not IsDBNull(DR.Item("cl_cartao")) Then
                ClCartao = DR.Item("cl_cartao")
                If ClCartao > 0 Then
                    TxtCartao.Text = ClCartao
                End If
            Else
                ClCartao = 0
                TxtCartao.Text = ""

            End If
            If Not IsDBNull(DR.Item("cl_cpf")) Then
                cpf = DR.Item("cl_cpf")
            End If
            If Not IsDBNull(DR.Item("cl_nome")) Then
                nome = DR.Item("cl_nome")
            End If
            If Not IsDBNull(DR.Item("cl_pode_entrar")) Then
                cl_pode_entrar = DR.Item("cl_pode_entrar")
            End If
        Else
            ClCartao = 0

        End If
        ' The connection is closed before VerificarCartaoCliente runs.
        connection.Close()
        VerificarCartaoCliente()
    End Sub


    Sub Button4_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click
        ' Reloads the whole screen with the current search text and only then clears the search
        ' box, so the reloaded card grid still uses the old filter.
        FrmVincularCartao_Load(sender, e)
        If Trim(TxtBuscar.Text) <> Nothing Then
            TxtBuscar.Text = Nothing
        End If
        TxtCartao.Focus()
        ' Confirm is enabled when no caixa is selected or when the selected caixa is not closed.
        bt_confirmar_3.Enabled = (caixa_id = 0 OrElse cx_status <> "F")
    End Sub
    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        BtnEliminar_Click(sender, e)
    End Sub
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        bt_excluir_3_Click(sender, e)
    End Sub
    Private Sub fr_nome_cli_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_Cliente.KeyPress
        ' Blocks any character listed in puntuacaoes from being typed into the client combo.
        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' A right-click stores the clicked caixa id in cx_id and selects that cell so the context menu
    ''' acts on it. A header click (row index -1) throws in the Rows lookup, and the empty Catch
    ''' ignores it.
    ''' </summary>
    Private Sub DgvCaixa_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvCaixa.CellMouseUp
        Try
            If e.Button = MouseButtons.Right Then
                cx_id = CInt(CStr(DgvCaixa.Rows(e.RowIndex).Cells(0).Value))
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                DgvCaixa.CurrentCell = DgvCaixa(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A right-click copies the card number into TxtCartao and runs Fr_cartao_Leave while
    ''' MouseUpPas is True. The flag is reset to False on every exit path, including the Catch.
    ''' </summary>
    Private Sub DgvCartao_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvCartao.CellMouseUp
        Try
            If e.Button = MouseButtons.Right Then
                numero = DgvCartao.Rows(e.RowIndex).Cells(0).Value
                MouseUpPas = True
                TxtCartao.Text = numero
                Fr_cartao_Leave(sender, e)
                MouseUpPas = False
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                DgvCartao.CurrentCell = DgvCartao(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception
            MouseUpPas = False
            Exit Sub
        End Try
        MouseUpPas = False

    End Sub



    ''' <summary>
    ''' Leaving the client combo resolves the chosen client and moves focus to the register button.
    ''' </summary>
    Private Sub fr_nome_cli_Leave(sender As Object, e As EventArgs) Handles Txt_Cliente.Leave
        VerificarCpfCliente()
        BtnRegistrar.Focus()
    End Sub


End Class
