' Loads the card-closing screen and fills its grid with every open debt of the current cash
' session, client by client. The Load handler sets window size, panel layout and tooltips by
' company code and user flag, copies the session id into caixa_id, then starts the searches.
' DividasCaixaAberto rebuilds the grid columns, adds bar, tournament and chip debts from the
' movement tables, then calls RelatorioAssociado and RelatorioAcaoSocial to append their rows to
' the same grid. Those two call VerificarSeVincularCartaoCPF for each row, sharing cpfV and
' cartaoV as fields, to look up the card linked to that client.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Windows.Forms

Partial Public Class FrmFechamento
    Inherits System.Windows.Forms.Form

    Private Sub FrmFechamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form stays fully transparent while it is resized and moved, so the user never sees
        ' those steps; the last line of this handler makes it visible again.
        Me.Opacity = 0.0
        Try
            Me.Size = SystemInformation.PrimaryMonitorSize
            Me.WindowState = FormWindowState.Normal
            Me.Location = New Point(0, 0)
            ' Calls SetWindowPos on the taskbar handle with a zero position and size plus
            ' SWP_SHOWWINDOW; the result goes only to the debug output.
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))
            Dim monitor As Screen = Screen.AllScreens(0)
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = monitor.Bounds.Location + New Size(0, 0)
            MyBase.Show()
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        Catch ex As Exception
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        End Try
        ' VB's Or evaluates all three tests, and any positive CodigoEmp passes the middle one, so
        ' a code of 5 takes the first branch. Only a code of zero or below that matches neither
        ' constant shows the vale panel. DividasCaixaAberto repeats this test so the debt column
        ' matches this layout.
        If CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpZenraRel Or CodigoEmp > 0 Or CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpPelvatra Then
            ' A user whose flag is not 1 loses the closing panel, and the listing panel is resized
            ' and moved up to fill its place.
            If us_fazr_fehmento = 1 Then
                PanelVale.Visible = False
                PanelFechamento.Visible = True
            Else
                PanelVale.Visible = False
                PanelFechamento.Visible = False
                PanelListado.Size = PanelFormato5140.Size
                PanelListado.Top = PanelFechamento.Top
            End If
        Else
            PanelVale.Visible = True
            PanelFechamento.Visible = True
        End If

        Dim toolTip1 As New ToolTip()
        toolTip1.AutoPopDelay = 5000
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        toolTip1.ShowAlways = True

        toolTip1.SetToolTip(btn_fechar, "Confirmar")
        toolTip1.SetToolTip(Btn_Imprimir, "Imprimir")
        toolTip1.SetToolTip(Btn_atualizar, "Atualizar")
        toolTip1.SetToolTip(Btn_ranking, "Rankings")
        toolTip1.SetToolTip(Btn_Cliente, "Clientes")
        toolTip1.SetToolTip(Btn_Bar, "Bar")
        toolTip1.SetToolTip(Btn_Vincular_cartao, "Vincular cartões")
        toolTip1.SetToolTip(Btn_Fichas, "Fichas")
        toolTip1.SetToolTip(Btn_torneios, "Torneios")
        toolTip1.SetToolTip(Btn_incluir_torneio, "Incluir torneios")
        toolTip1.SetToolTip(btnFechamentoVale, "Confirmar fechamento vale")
        toolTip1.SetToolTip(btAtualizarClientesVale, "Atualizar lista de clientes")

        ' Permissions and timers are set before any data loads, and the wait form is hidden before
        ' the queries run.
        FrmMenuPrincipal.Permissao_usuario()
        Timers_desabilitados()

        Frm_espera.Hide()
        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:CARTÕES ABERTOS:."
        Me.BackColor = FrmAccessoSist.BackColor

        If Not ConectarLocal Then
            MysqlLocalConexao()
        End If

        ' caixa_id has to be copied here, before the searches below, because the debt queries
        ' filter by it and DividasCaixaAberto does nothing while it is 0.
        caixa_id = FrmMenuPrincipal.caixa_id

        Timer2.Enabled = True
        Busca_vendas_abertas()
        Busca_cliente_todos()
        Txt_cartao_cliente.Focus()

        Frm_espera.Close()
        DgvListadoVale.Rows.Clear()
        BuscarTipoPag()
        Me.Opacity = 100.0
    End Sub

#Region "MOVIMENTAÇÂO DOS BOTOES"
    ''' <summary>
    ''' One handler serves all these controls. Enter acts like Tab and Escape like Shift+Tab, so the
    ''' user can move between fields from the keyboard. SuppressKeyPress keeps the original key from
    ''' reaching the control.
    ''' </summary>
    Private Sub Fr_cartao_cliente_7_KeyDown(sender As Object, e As KeyEventArgs) Handles Txt_cliente_cartao.KeyDown, Txt_cartao_cliente.KeyDown, Btn_atualizar.KeyDown, Txt_desc.KeyDown, CbxPagoFech.KeyDown, fr_dinheiro_4.KeyDown, btn_fechar.KeyDown, fr_devolvidas_6.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If

    End Sub
#End Region

#Region " VERIFICAR INSTANCIA P/ NÃO DEBITAR A MAIOR"

    ''' <summary>
    ''' Leaving a grid cell turns Timer2 back on and sets its interval to 100000 ms, which is 100
    ''' seconds, before its next tick.
    ''' </summary>
    Private Sub DataGridView10_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgv_fechamento.CellLeave
        Timer2.Enabled = True
        Timer2.Interval = 100000
    End Sub

#End Region

#Region " BUSCAR DIVIDAS NA TABELA MOVIMENTOS "
    ''' <summary>
    ''' Win32 flag for SetWindowPos that shows the window; the Load handler passes it for the
    ''' taskbar.
    ''' </summary>
    Private Const SWP_SHOWWINDOW As Integer = &H40

    ''' <summary>
    ''' Rebuilds the closing grid from scratch and fills it with the unpaid balances of the current
    ''' session. When the query fails it returns before the associate and social-action rows are
    ''' appended.
    ''' </summary>
    Private Sub DividasCaixaAberto()
        ' With no open session there is nothing to query, so the grid is left as it is.
        If caixa_id = 0 Then
            Return
        End If
        ' DataSource, rows and columns are cleared in that order so the grid can be rebuilt with a
        ' fixed column set each time this method runs.
        Dgv_fechamento.DataSource = Nothing
        Dgv_fechamento.Rows.Clear()
        Dgv_fechamento.Columns.Clear()

        Dgv_fechamento.ReadOnly = True
        Dgv_fechamento.Enabled = True
        ' Rows are later added by position, so the nine columns' order must match the argument
        ' order of every Rows.Add call in this file. Column 0 receives the client document (cpf),
        ' not a document type.
        Dgv_fechamento.ColumnCount = 9

        Dgv_fechamento.Columns(0).Name = "Documento"
        Dgv_fechamento.Columns.Item(0).Width = 250
        Dgv_fechamento.Columns(0).ReadOnly = True

        Dgv_fechamento.Columns(1).Name = "Cliente"
        Dgv_fechamento.Columns.Item(1).Width = 250
        Dgv_fechamento.Columns(1).ReadOnly = True

        Dgv_fechamento.Columns(2).Name = "Despesa"
        Dgv_fechamento.Columns.Item(2).Width = 250
        Dgv_fechamento.Columns(2).ReadOnly = True

        Dgv_fechamento.Columns(3).Name = "Total divida"
        Dgv_fechamento.Columns.Item(3).Width = 250
        Dgv_fechamento.Columns(3).ReadOnly = True

        ' Same company and user test as in Load: the total debt column is hidden exactly when the
        ' closing panel is hidden.
        If CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpZenraRel Or CodigoEmp > 0 Or CodigoEmp = ModuloCodigoEmpPersonalizar.CodEmpPelvatra Then
            If us_fazr_fehmento = 1 Then
                Dgv_fechamento.Columns.Item(3).Visible = True
            Else
                Dgv_fechamento.Columns.Item(3).Visible = False
            End If
        Else
            Dgv_fechamento.Columns.Item(3).Visible = True
        End If

        ' The consumption total is stored in each row but never shown.
        Dgv_fechamento.Columns(4).Name = "Total consumnindo"
        Dgv_fechamento.Columns.Item(4).Width = 250
        Dgv_fechamento.Columns(4).ReadOnly = True
        Dgv_fechamento.Columns(4).Visible = False


        Dgv_fechamento.Columns(5).Name = "Data"
        Dgv_fechamento.Columns.Item(5).Width = 250
        Dgv_fechamento.Columns(5).ReadOnly = True

        Dgv_fechamento.Columns(6).Name = "Cartão"
        Dgv_fechamento.Columns.Item(6).Width = 250
        Dgv_fechamento.Columns(6).ReadOnly = True

        Dgv_fechamento.Columns(7).Name = "CX"
        Dgv_fechamento.Columns.Item(7).Width = 250
        Dgv_fechamento.Columns(7).ReadOnly = True

        ' Only the movement rows fill this column. The associate and social-action rows pass eight
        ' values and leave it empty.
        Dgv_fechamento.Columns(8).Name = "PODE SAIR"
        Dgv_fechamento.Columns.Item(8).Width = 250
        Dgv_fechamento.Columns(8).ReadOnly = True

        Try
            Dim command As MySqlCommand = connection.CreateCommand
            Dim reader As MySqlDataReader
            Dim table As New DataTable

            ' Closing before opening resets the shared connection, so a reader left open by an
            ' earlier call can't block this query.
            connection.Close()
            connection.Open()

            ' A blank or single-space card number becomes 0. For example "  " trims to "", which
            ' VB treats as equal to Nothing, so the code takes the list-all branch below.
            If Trim(numero) = Nothing Then
                numero = 0
            End If

            If numero = " " Then
                numero = 0
            End If

            command.CommandText = Nothing

            Filtro = Nothing
            ' The name filter and its @busca parameter are used only in the all-cards query text;
            ' the single-card query doesn't include Filtro.
            If Trim(TxtSearch.Text) <> Nothing Then
                Filtro = " And (cl_nome Like @busca OR cl_apelido LIKE @busca) and mo_quantidade is not null and mo_cpf = cl_cpf "
                command.Parameters.AddWithValue("@busca", "%" & TxtSearch.Text & "%")
            End If

            ' A positive card number limits the result to that card's rows in this session.
            ' Otherwise every open movement in the session is listed.
            If numero > 0 Then
                ' Rows are grouped by client and expense kind, so a client with bar and tournament
                ' spending gets two rows. Total divida sums quantity × price minus paid, returned
                ' and discount, then subtracts the free amount. For example, 2×10 with 5 paid plus
                ' 1×10 unpaid gives 25.
                command.CommandText = "Select mo_cartao As Cartão, if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, mo_ma_status As Despesa, max(cx_data) As Data, cast(sum(mo_quantidade*mo_valor)-mo_valor_gratuito as decimal(10,2)) as 'Total consumindo', cast(sum((mo_quantidade*mo_valor)-(mo_pago+mo_devolvidas+mo_desc))-mo_valor_gratuito As Decimal(10,2)) As 'Total divida',mo_cpf,mo_cx_id, IF(cl_pode_sair=1,'NÃO','SIM') AS cl_pode_sair  FROM(movimento, material, cliente,caixa,cartao) where mo_cx_id = " & caixa_id & " and cx_id =mo_cx_id  and mo_cartao = @numero and mo_codmat = ma_codmat and ma_status = mo_ma_status and mo_cpf = cl_cpf and mo_status = 'A' and ca_cpf = cl_cpf and ca_numero = mo_cartao  and ca_cx_id =mo_cx_id  group by mo_cpf,mo_ma_status order by mo_cartao"
                command.Parameters.AddWithValue("@numero", numero)

            Else
                ' Same totals as the single-card query, but with the optional name filter spliced
                ' in. mo_status = 'A' keeps only open movements.
                command.CommandText = "SELECT mo_cartao as Cartão, mo_ma_status as Despesa, max(cx_data) as Data, cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as 'Total consumindo', cast(sum((mo_quantidade*mo_valor)-(mo_pago+mo_devolvidas+mo_desc))-mo_valor_gratuito as DECIMAL(10,2)) as 'Total divida', if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente,mo_cpf,mo_cx_id, IF(cl_pode_sair=1,'NÃO','SIM') AS cl_pode_sair  FROM(movimento, material, cliente,caixa,cartao) where mo_cx_id = " & caixa_id & " and cx_id =mo_cx_id  and mo_codmat = ma_codmat and ma_status = mo_ma_status and mo_cpf = cl_cpf and mo_status = 'A' " & Filtro & "  and ca_cpf = cl_cpf and ca_numero = mo_cartao  and ca_cx_id =mo_cx_id  group by mo_cpf,mo_ma_status order by mo_cartao"
                mo_ma_status = ""
            End If

            Try
                reader = command.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            Dim p1 As Integer = 0
            Dim cartao As Integer = 0
            Dim despesa As String = Nothing
            Dim dat As String = Nothing
            Dim divida As Decimal = 0
            Dim valor_consumo As Decimal = 0
            Dim cliente As String = Nothing
            Dim cpf As String = Nothing
            Dim cod_cx As Integer = 0
            ' The loop runs until Read returns False. The variables are declared outside it, so a
            ' NULL column keeps the value read for the previous row.
            While p1 = 0
                If reader.Read() Then

                    ' Each column is read only when it isn't DBNull. Decimal totals go through
                    ' CStr and are converted back by VB when assigned.
                    If Not IsDBNull(reader("Cartão")) Then
                        cartao = reader("Cartão")
                    End If

                    If Not IsDBNull(reader("Despesa")) Then
                        despesa = reader("Despesa")
                    End If
                    If Not IsDBNull(reader("Total divida")) Then
                        divida = CStr(reader("Total divida"))
                    End If
                    If Not IsDBNull(reader("Cliente")) Then
                        cliente = reader("Cliente")
                    End If
                    If Not IsDBNull(reader("Data")) Then
                        dat = reader("Data")
                    End If
                    If Not IsDBNull(reader("Total consumindo")) Then
                        valor_consumo = CStr(reader("Total consumindo"))
                    End If
                    If Not IsDBNull(reader("mo_cpf")) Then
                        cpf = reader("mo_cpf")
                    End If
                    If Not IsDBNull(reader("mo_cx_id")) Then
                        cod_cx = reader("mo_cx_id")
                    End If
                    Dim sair As String = "SIM"
                    If Not IsDBNull(reader("cl_pode_sair")) Then
                        sair = reader("cl_pode_sair")
                    End If

                    ' One-letter material codes become readable labels. Any other code is shown
                    ' unchanged.
                    Select Case despesa
                        Case "M"
                            despesa = "BAR"
                        Case "T"
                            despesa = "TORNEIO"
                        Case "F"
                            despesa = "FICHA"
                    End Select

                    ' Rows whose debt is zero are left out, so a client who has paid 12.50 of
                    ' 12.50 doesn't appear, while a balance of 12.50 does.
                    If Convert.ToDouble(divida) = CDbl("0,00") Then
                        'Mudar para nao exibir a instancia 
                    Else
                        ' The argument order follows the column order: document, client, expense,
                        ' debt, consumption, date, card, session, can-leave.
                        Dgv_fechamento.Rows.Add(cpf, cliente, despesa, divida, valor_consumo, dat, cartao, cod_cx, sair)
                    End If
                Else
                    Exit While
                End If
            End While
            Dgv_fechamento.ReadOnly = True

            command.Dispose()
            command = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Both report methods append to the grid built above, so they must run after it. They are
        ' skipped whenever this method exits early.
        RelatorioAssociado()
        RelatorioAcaoSocial()
    End Sub

    ''' <summary>
    ''' Appends unpaid associate fees of the current session to the closing grid. It uses
    ''' connection1, so VerificarSeVincularCartaoCPF can query on the other connection while this
    ''' reader stays open.
    ''' </summary>
    Private Sub RelatorioAssociado()
        Dim command As MySqlCommand = connection1.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection1.Close()
        connection1.Open()

        command.CommandText = Nothing

        If Trim(numero) = Nothing Then
            numero = "0"
        End If

        Filtro = Nothing
        If Trim(TxtSearch.Text) <> Nothing Then
            Filtro = " And (cl_nome Like @busca OR cl_apelido LIKE @busca)  and ra_cpf = cl_cpf "
            command.Parameters.AddWithValue("@busca", "%" & TxtSearch.Text & "%")
        End If

        ' With a card number set, only the row for the form-level cpf is returned, and a null cpf
        ' is sent as an empty string. Otherwise every unclosed associate row with a positive value
        ' is listed, with the optional name filter.
        If numero > 0 Then
            command.CommandText = "SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, ra_cpf,ra_valor_assoc ,cx_data,ra_cpf,ra_cx_id from relatorio_associados,cliente,cartao,caixa where ra_cx_id = " & caixa_id & " and ra_fechamento=0 and cx_id=ra_cx_id and ca_cx_id=ra_cx_id and ra_cpf=@cpf and cl_cpf=ra_cpf And ra_valor_assoc>0 group by ra_cpf"
            command.Parameters.AddWithValue("@cpf", If(cpf, ""))
        Else

            command.CommandText = "SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, ra_cpf,ra_valor_assoc ,cx_data,ra_cx_id from relatorio_associados,cliente,caixa where ra_cx_id = " & caixa_id & " and cx_id=ra_cx_id and ra_fechamento=0 and cl_cpf=ra_cpf And ra_valor_assoc>0 " & Filtro & "  group by ra_cpf"

        End If

        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim doc As String = Nothing
        cartaoV = 0
        Dim tipoDocumento As String = "ASSOCIADOS"
        Dim dat As String = Nothing
        Dim divida As Decimal = 0
        Dim valor_consumo As Decimal = 0
        Dim cliente As String = Nothing
        cpfV = Nothing
        Dim cod_cx As Integer = 0

        ' Each row has its card looked up separately. Consumption stays 0, because these rows
        ' carry only the fee as their debt.
        While reader.Read()
            If Not IsDBNull(reader("Cliente")) Then
                cliente = reader("Cliente")
            End If
            If Not IsDBNull(reader("ra_valor_assoc")) Then
                divida = CStr(reader("ra_valor_assoc"))
                divida = CStr(reader("ra_valor_assoc"))
            End If
            If Not IsDBNull(reader("ra_cpf")) Then
                cpfV = reader("ra_cpf")
            End If
            If Not IsDBNull(reader("ra_cx_id")) Then
                cod_cx = reader("ra_cx_id")
            End If

            ' Runs per row and depends on cpfV having just been set from this row. It leaves the
            ' card number in cartaoV.
            VerificarSeVincularCartaoCPF()

            If Not IsDBNull(reader("cx_data")) Then
                dat = reader("cx_data")
            End If
            If Not IsDBNull(reader("ra_cpf")) Then
                cpfV = reader("ra_cpf")
            End If
            Dim cartao As String = Nothing
            ' A card number of 0 means no card is linked to the client in this session, so the
            ' Cartão cell is left empty instead of showing 0.
            If cartaoV = 0 Or cartaoV = Nothing Then
                cartao = Nothing
            Else
                cartao = cartaoV
            End If

            ' Zero-value fees are skipped, the same rule the movement rows follow.
            If Convert.ToDouble(divida) = CDbl("0,00") Then
                'Mudar para nao exibir a instancia 
            Else
                Dgv_fechamento.Rows.Add(cpfV, cliente, tipoDocumento, divida, valor_consumo, dat, cartao, cod_cx)
            End If


        End While

        connection1.Close()
        Dgv_fechamento.Refresh()
        ' Row colouring runs here, after the associate rows and before RelatorioAcaoSocial appends
        ' its rows.
        FormatRowsCor()
    End Sub

    ''' <summary>
    ''' Same flow as RelatorioAssociado, reading the social-action table and labelling its rows ACAO
    ''' SOCIAL.
    ''' </summary>
    Private Sub RelatorioAcaoSocial()
        Dim command As MySqlCommand = connection1.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection1.Close()
        connection1.Open()

        command.CommandText = Nothing

        If Trim(numero) = Nothing Then
            numero = "0"
        End If

        Filtro = Nothing
        If Trim(TxtSearch.Text) <> Nothing Then
            Filtro = " And (cl_nome Like @busca OR cl_apelido LIKE @busca)  and rac_cpf = cl_cpf "
            command.Parameters.AddWithValue("@busca", "%" & TxtSearch.Text & "%")
        End If

        ' A card number limits the result to the form-level cpf. Otherwise every unclosed positive
        ' social-action value in the session is listed, with the optional name filter.
        If numero > 0 Then
            command.CommandText = "SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, rac_cpf,rac_valor ,cx_data,rac_cpf,rac_cx_id from relatorio_acaosocial,cliente,cartao,caixa where rac_cx_id = " & caixa_id & " and rac_fechamento=0 and cx_id=rac_cx_id and ca_cx_id=rac_cx_id and rac_cpf=@cpf and cl_cpf=rac_cpf And rac_valor>0 group by rac_cpf"
            command.Parameters.AddWithValue("@cpf", If(cpf, ""))
        Else
            command.CommandText = "SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, rac_cpf,rac_valor ,cx_data,rac_cx_id from relatorio_acaosocial,cliente,caixa where rac_cx_id = " & caixa_id & " and cx_id=rac_cx_id and rac_fechamento=0 and cl_cpf=rac_cpf And rac_valor>0 " & Filtro & "  group by rac_cpf"

        End If

        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim doc As String = Nothing
        cartaoV = 0
        Dim tipoDocumento As String = "ACAO SOCIAL"
        Dim dat As String = Nothing
        Dim divida As Decimal = 0
        Dim valor_consumo As Decimal = 0
        Dim cliente As String = Nothing
        cpfV = Nothing
        Dim cod_cx As Integer = 0


        ' The row is built like an associate row. A NULL value keeps the previous row's amount,
        ' and zero amounts are skipped.
        While reader.Read()
            If Not IsDBNull(reader("Cliente")) Then
                cliente = reader("Cliente")
            End If
            If Not IsDBNull(reader("rac_valor")) Then
                divida = CStr(reader("rac_valor"))
                divida = CStr(reader("rac_valor"))
            End If
            If Not IsDBNull(reader("rac_cpf")) Then
                cpfV = reader("rac_cpf")
            End If
            If Not IsDBNull(reader("rac_cx_id")) Then
                cod_cx = reader("rac_cx_id")
            End If

            ' Fills cartaoV from cpfV, which was set just above from the current row.
            VerificarSeVincularCartaoCPF()

            If Not IsDBNull(reader("cx_data")) Then
                dat = reader("cx_data")
            End If
            If Not IsDBNull(reader("rac_cpf")) Then
                cpfV = reader("rac_cpf")
            End If

            Dim cartao As String = Nothing
            If cartaoV = 0 Or cartaoV = Nothing Then
                cartao = Nothing
            Else
                cartao = cartaoV
            End If

            ' A zero amount adds no row. Any other amount is added with the client's card, or an
            ' empty card cell when none is linked.
            If Convert.ToDouble(divida) = CDbl("0,00") Then
                'Mudar para nao exibir a instancia 
            Else
                Dgv_fechamento.Rows.Add(cpfV, cliente, tipoDocumento, divida, valor_consumo, dat, cartao, cod_cx)
            End If

        End While

        connection1.Close()
        Dgv_fechamento.Refresh()

    End Sub

    ''' <summary>
    ''' Finds the card number linked to cpfV in the current session and leaves it in cartaoV, or 0
    ''' when there is none. It uses the main connection because the calling report methods hold a
    ''' reader open on connection1.
    ''' </summary>
    Private Sub VerificarSeVincularCartaoCPF()

        Dim command As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        ' Reopening the connection also releases the reader left open by the previous call, which
        ' is never closed explicitly.
        connection.Close()
        connection.Open()

        command.CommandText = Nothing

        ' If the client has more than one card in the session, only the first row returned is
        ' used.
        command.CommandText = "SELECT ca_numero from cartao where ca_cpf=@cpf and ca_cx_id=" & caixa_id & ""
        command.Parameters.AddWithValue("@cpf", If(cpfV, ""))
        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DorleNix Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' cartaoV is reset before reading, so a client with no card yields 0, which the callers
        ' turn into an empty cell.
        cartaoV = 0
        If reader.Read() Then
            If Not IsDBNull(reader("ca_numero")) Then
                cartaoV = CStr(reader("ca_numero"))
            End If
        End If


    End Sub

#End Region
End Class
