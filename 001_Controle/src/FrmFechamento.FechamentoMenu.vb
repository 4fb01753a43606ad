' Records how a pending bill is settled and supports the closing screen around it. Clicking a row
' in the pending grid sets mo_ma_status and the total. Ler_catao_cliente fills numero, cpf and
' Documento. Inclui_fecha_4 reads all of these to insert one movimento row of type 'Fechamento'.
' Every database method shares the class-level connection and closes and reopens it before its own
' command. Touch-menu buttons leave this form for other screens, and the vale section loads
' clients into a combo and rebuilds a report grid from three calls to Vale_caixa_aberto_cliente.
Imports MySql.Data.MySqlClient
Partial Public Class FrmFechamento
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Inserts the closing row: quantity is fixed at 1 and exit at 0, while the paid amount,
    ''' returned chips, discount and card fee are derived from the boxes and from mo_ma_status and
    ''' tipo_pag. After a successful insert it calls Situacoa_liente.
    ''' </summary>
    Private Sub Inclui_fecha_4()

        Dim command2 As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        ' Closing first discards any reader still open on the shared connection, since one
        ' connection serves only one open reader at a time.
        connection.Close()
        connection.Open()
        Dim Venda As Decimal = 0
        Dim saida As Decimal = 0
        Dim desc As Decimal = 0
        Venda = 1
        saida = 0
        ' A negative change marks the row with status 'A'; e.g. "-10,00" gives 'A'. Otherwise
        ' mo_status keeps whatever value it already held.
        If fr_troco.Text <> "" AndAlso CDbl(fr_troco.Text) < 0 Then
            mo_status = "A"
        Else



        End If
        ' An empty change box is written back as "0,00" so later reads of it have a number to
        ' parse.
        If fr_troco.Text = "" Then
            fr_troco.Text = "0,00"
        End If
        ' Returned chips count only for a FICHA closing ('F', set by the grid click); an empty box
        ' or any other module gives 0.
        If mo_ma_status = "F" Then
            If fr_devolvidas_6.Text = "" Then
                devolvidas = 0
            Else
                devolvidas = fr_devolvidas_6.Text
            End If
        Else
            devolvidas = 0
        End If
        ' This closing's returned chips come off an amount that covers the total: 100 paid on a
        ' debt of 100 with 20 chips back stores 80 paid (20 is change).
        If dinheiro < fr_tot_ger Then
            ' Below the total, the paid amount is taken again from the money box rather than from
            ' the field.
            dinheiro = fr_dinheiro_4.Text
        Else
            ' Payment type 4 keeps the full amount; every other type subtracts the returned chips,
            ' as in the example above.
            If tipo_pag = 4 Then
                dinheiro = (dinheiro)
            Else
              
                dinheiro = (dinheiro - devolvidas)
            End If
        End If
        If Txt_desc.Text = "" Then
            Txt_desc.Text = "0,00"
        End If
        ' A discount is stored only for a BAR closing ('M'); other modules store 0 even when the
        ' box has a value.
        If mo_ma_status = "M" Then
            desc = Txt_desc.Text
        Else
            desc = 0
        End If

        ' Refreshes the date and time parts that are concatenated into mo_data below, so it must
        ' run before the command text is built.
        FrmAgora.AGORA()
        command2.CommandText = " "
        Dim valorPegoCartaoCliente As Decimal = 0
        ' The card fee applies only to payment types 2 and 5: the typed amount times PercenCartao
        ' percent, formatted to two decimals; 200 at 3 gives 6,00.
        If tipo_pag = 2 Or tipo_pag = 5 Then
            valorPegoCartaoCliente = Format(CDbl(fr_dinheiro_4.Text) * (PercenCartao / 100), "N2")
        End If

        ' Card number, cpf, payment kind and user are bound parameters, while cxid, mo_status,
        ' mo_ma_status, tipo_pag and the timestamp go into the text directly; cxid fills both
        ' mo_cx_id and mo_cx_id_fichas.
        command2.CommandText = "INSERT INTO movimento (mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_entregue,  " &
                                    "mo_cpf,mo_cx_id,mo_pago,mo_devolvidas,mo_status,mo_ma_status,mo_tipo_pag," &
                               "mo_cx_id_fichas,mo_desc,mo_tipo_pagamento,mo_tipo_compra,mo_data,mo_vale,mo_usuario,mo_valor_cartao_cobrado) " &
                               "VALUES (@numero,'0',@saida,@venda,'1',@cpf," & cxid & ",@dinheiro,@devolvidas,'" & mo_status &
                               "','" & mo_ma_status & "'," & tipo_pag & "," & cxid & ",@mo_desc,@mo_tipo_pagamento,'Fechamento','" _
                               & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora &
                                ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "',@vale,@usuario,@mo_valor_cartao_cobrado);"

        command2.Parameters.AddWithValue("@numero", numero)
        command2.Parameters.AddWithValue("@cpf", cpf)
        command2.Parameters.AddWithValue("@mo_tipo_pagamento", mo_tipo_pagamento)
        command2.Parameters.AddWithValue("@usuario", USUARIO)
        ' Amounts are bound as explicit Decimal parameters, so the values computed above reach the
        ' server as numbers, not text.
        command2.Parameters.Add("@dinheiro", MySqlDbType.Decimal)
        command2.Parameters("@dinheiro").Value = dinheiro
        command2.Parameters.Add("@devolvidas", MySqlDbType.Decimal)
        command2.Parameters("@devolvidas").Value = devolvidas
        command2.Parameters.Add("@saida", MySqlDbType.Decimal)
        command2.Parameters("@saida").Value = saida
        command2.Parameters.Add("@venda", MySqlDbType.Decimal)
        command2.Parameters("@venda").Value = Venda
        command2.Parameters.Add("@mo_desc", MySqlDbType.Decimal)
        command2.Parameters("@mo_desc").Value = desc
        command2.Parameters.Add("@vale", MySqlDbType.Decimal)
        command2.Parameters("@vale").Value = vale
        command2.Parameters.Add("@mo_valor_cartao_cobrado", MySqlDbType.Decimal)
        command2.Parameters("@mo_valor_cartao_cobrado").Value = valorPegoCartaoCliente

        ' The insert runs through ExecuteReader without reading any rows. On an error the message
        ' is shown and the method returns before Situacoa_liente.
        Try
            reader = command2.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Return
        End Try
        Situacoa_liente()

    End Sub
    ''' <summary>
    ''' Clearing Documento makes Ler_catao_cliente look the client up by the typed card number
    ''' rather than by a previous cpf.
    ''' </summary>
    Private Sub Fr_cartao_cliente_7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_cartao_cliente.Leave
        Documento = Nothing
        Txt_cliente_cartao.Text = Nothing
        Ler_catao_cliente()
    End Sub
    ''' <summary>
    ''' Resolves the client in one of two ways, both limited to cash register cxid: by card number
    ''' when Documento is blank, or by cpf when it is set. Both end with Busca_vendas_abertas and
    ''' store the card in numero_ant.
    ''' </summary>
    Private Sub Ler_catao_cliente()
        If Trim(Documento) = Nothing Then


            ' An empty card box only refreshes the open sales and leaves early, so numero_ant is
            ' not updated.
            If Trim(Txt_cartao_cliente.Text) = Nothing Then
                Busca_vendas_abertas()

                Exit Sub
            End If
            ' With Chk_Todos_Caixa checked, no lookup runs, but the open sales are still refreshed
            ' below.
            If Chk_Todos_Caixa.Checked = False Then
                'procura cliente pelo cartao
                numero = Txt_cartao_cliente.Text
                ' Card searches use the main menu's current cash register, stored in cxid for the
                ' later insert.
                cxid = FrmMenuPrincipal.caixa_id
                Dim command2 As MySqlCommand = connection.CreateCommand
                Dim reader As MySqlDataReader = Nothing

                connection.Close()
                connection.Open()
                command2.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = " & cxid & ";"
                command2.Parameters.AddWithValue("@numero", numero)
                Try
                    reader = command2.ExecuteReader()
                Catch myerror As Exception
                    MsgBox(myerror.Message)
                    Return
                End Try
                ' Only the first match is used. Setting Documento to the cpf sends the next call
                ' through the cpf branch until the Leave handler clears it.
                If reader.Read Then
                    numero = reader("ca_numero")
                    nome = reader("cl_nome")
                    cpf = reader("cl_cpf")
                    Txt_cliente_cartao.Text = nome
                    Documento = cpf
                Else
                    Txt_cliente_cartao.Text = ""
                    ' When aSSOC is True a missing card fails silently with a blank name;
                    ' otherwise the user sees an error and the box is cleared and refocused.
                    If aSSOC = False Then
                        MsgBox("Cartão não encontrado", MsgBoxStyle.Critical, "ERRO")
                        Txt_cartao_cliente.Text = ""
                        Txt_cartao_cliente.Focus()
                    End If
                End If

                ' Reopening releases this reader before Busca_vendas_abertas runs its own command.
                connection.Close()
                connection.Open()
            End If
        Else
            ' The cpf branch uses cxid as it already stands and does not reassign Documento.
            Dim command2 As MySqlCommand = connection.CreateCommand
            Dim reader As MySqlDataReader = Nothing

            connection.Close()
            connection.Open()
            command2.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_cpf = @documento and ca_cx_id = " & cxid & ";"
            command2.Parameters.AddWithValue("@documento", Documento)
            Try
                reader = command2.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Return
            End Try
            If reader.Read Then
                numero = reader("ca_numero")
                nome = reader("cl_nome")
                cpf = reader("cl_cpf")
                Txt_cliente_cartao.Text = nome
            Else
                Txt_cliente_cartao.Text = ""
                If aSSOC = False Then
                    MsgBox("Cartão não encontrado", MsgBoxStyle.Critical, "ERRO")
                    Txt_cartao_cliente.Text = ""
                    Txt_cartao_cliente.Focus()
                End If
            End If


            connection.Close()
            connection.Open()

        End If

        Busca_vendas_abertas()
        numero_ant = numero
    End Sub


    ''' <summary>
    ''' Selects all only when nothing is selected, so a selection the user has already made is kept;
    ''' the next three handlers do the same for their boxes.
    ''' </summary>
    Private Sub Fr_cartao_cliente_7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_cartao_cliente.GotFocus
        If Txt_cartao_cliente.SelectionLength = 0 Then
            Txt_cartao_cliente.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Wired to the money box fr_dinheiro_4.
    ''' </summary>
    Private Sub Fr_quantidade_cartao_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_dinheiro_4.GotFocus
        If fr_dinheiro_4.SelectionLength = 0 Then
            fr_dinheiro_4.SelectAll()
        End If
    End Sub
    Private Sub Txt_desc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_desc.GotFocus
        If Txt_desc.SelectionLength = 0 Then
            Txt_desc.SelectAll()
        End If
    End Sub
    Private Sub Fr_devolvidas_6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_devolvidas_6.GotFocus
        If fr_devolvidas_6.SelectionLength = 0 Then
            fr_devolvidas_6.SelectAll()
        End If
    End Sub
#Region "menu touch"
    ''' <summary>
    ''' Each menu button stops timers, closes local connections and closes this form. It then
    ''' disposes the target's default instance so ShowDialog builds a fresh one. ShowDialog runs
    ''' from the menu once this form's modal loop has ended.
    ''' </summary>
    Private Sub Btn_torneio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_torneios.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Close()
        FrmTorneio.Dispose()
        FrmTorneio.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmTorneio.ShowDialog()))

    End Sub
    Private Sub Btn_incluir_torneio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_incluir_torneio.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Close()
        FrmIncluirTorneio.Dispose()
        FrmIncluirTorneio.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmIncluirTorneio.ShowDialog()))

    End Sub
    Private Sub Btn_Vincular_cartao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Vincular_cartao.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Close()
        FrmVincularCartao.Dispose()
        FrmVincularCartao.Close()
        Try
            ' Sizes the form to the primary monitor and sends SWP_SHOWWINDOW to the taskbar
            ' handle, writing the result to debug output, before placing the form on the first
            ' screen and maximizing it.
            FrmVincularCartao.Size = SystemInformation.PrimaryMonitorSize
            FrmVincularCartao.WindowState = FormWindowState.Normal
            FrmVincularCartao.Location = New Point(0, 0)
            FrmVincularCartao.FormBorderStyle = FormBorderStyle.Fixed3D

            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            ' AllScreens(0) is the first screen in the list, which the system does not guarantee
            ' to be the primary one.
            Dim s As Screen = System.Windows.Forms.Screen.AllScreens(0)

            FrmVincularCartao.StartPosition = FormStartPosition.Manual
            FrmVincularCartao.Location = s.Bounds.Location + New Point(0, 0)

            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        Catch ex As Exception
            ' If any of the placement steps throws, the form is still opened maximized at the
            ' origin.
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        End Try
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVincularCartao.ShowDialog()))

    End Sub
    Private Sub Btn_Bar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Bar.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Close()
        FrmVendasBar.Dispose()
        FrmVendasBar.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVendasBar.ShowDialog()))

    End Sub
    Private Sub Btn_Cliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cliente.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Close()
        FrmClientes.Dispose()
        FrmClientes.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmClientes.ShowDialog()))

    End Sub
    Private Sub Btn_ranking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ranking.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Close()
        FrmRanking.Dispose()
        FrmRanking.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRanking.ShowDialog()))

    End Sub
    Private Sub Btn_Fichas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Fichas.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Close()
        FrmFicha.Dispose()
        FrmFicha.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFicha.ShowDialog()))

    End Sub
#End Region

    ''' <summary>
    ''' A click always selects all text, unlike the focus handlers, which keep an existing
    ''' selection.
    ''' </summary>
    Private Sub Fr_dinheiro_4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_dinheiro_4.Click
        fr_dinheiro_4.SelectAll()
    End Sub

    Private Sub Txt_desc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt_desc.Click
        Txt_desc.SelectAll()
    End Sub
    Private Sub Fr_devolvidas_6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_devolvidas_6.Click
        fr_devolvidas_6.SelectAll()
    End Sub

    ''' <summary>
    ''' Fills the client combo with "name nickname - cpf" text for every client, sorted by name,
    ''' with autocomplete from the list items and no client preselected.
    ''' </summary>
    Private Sub Busca_cliente_todos()
        Dim sql As String = Nothing
        Dim tabela As New DataTable
        Try
            Dim command2 As MySqlCommand = connection.CreateCommand
            connection.Close()
            connection.Open()
            sql = "select concat(cl_nome,' ',cl_apelido,' - ',cl_cpf) as nome_cpf from cliente order by cl_nome "
            command2.CommandType = CommandType.Text
            command2.CommandText = sql
            tabela.Load(command2.ExecuteReader())
            With Cbo_clientes
                .DataSource = tabela.DefaultView
                .DisplayMember = "nome_cpf"
                .ValueMember = "Nome_cpf"
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = ""
                .Enabled = True
            End With
            command2.Dispose()
            command2 = Nothing
        Catch ex As Exception
            ' On any error it leaves without a message, and the vale value box below is not reset.
            Exit Sub
        End Try
        ' The vale closing value is reset only after a successful load.
        TxtValorFechamentoVale.Text = "0,00"
    End Sub

    Private Sub BtAtualizarClientesVale_Click(sender As Object, e As EventArgs) Handles btAtualizarClientesVale.Click
        Busca_cliente_todos()
    End Sub
    ''' <summary>
    ''' Rebuilds the vale grid for the chosen client by querying the bar, ficha and torneio modules
    ''' in turn.
    ''' </summary>
    Private Sub RelatoriosValeJogadores()
        ' "System.Data.DataRowView" is the text the combo can show for a bound row, so it is
        ' treated like an empty choice.
        If Trim(Cbo_clientes.Text) = Nothing Or Cbo_clientes.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If

        ' The data source must be cleared before ColumnCount is set, because a bound grid does not
        ' allow columns to be set this way.
        DgvListadoVale.DataSource = Nothing

        DgvListadoVale.Enabled = True
        DgvListadoVale.ReadOnly = True
        DgvListadoVale.ColumnCount = 6

        DgvListadoVale.Rows.Clear()
        DgvListadoVale.Columns(0).Name = "MÓDULO"
        DgvListadoVale.Columns(0).Width = 250
        DgvListadoVale.Columns(0).ReadOnly = True
        DgvListadoVale.Columns(1).Name = "Cta.de"
        DgvListadoVale.Columns(1).Width = 250
        DgvListadoVale.Columns(1).ReadOnly = True
        DgvListadoVale.Columns(1).DefaultCellStyle.Format = "c2"
        DgvListadoVale.Columns(2).Name = "DATA"
        DgvListadoVale.Columns(2).Width = 250
        DgvListadoVale.Columns(2).ReadOnly = True
        DgvListadoVale.Columns(3).Name = "CAIXA"
        DgvListadoVale.Columns(3).Width = 250
        DgvListadoVale.Columns(3).ReadOnly = True
        DgvListadoVale.Columns(4).Name = "CARTÃO"
        DgvListadoVale.Columns(4).Width = 250
        DgvListadoVale.Columns(4).ReadOnly = True
        DgvListadoVale.Columns(5).Name = "MoID"
        DgvListadoVale.Columns(5).Width = 250
        DgvListadoVale.Columns(5).ReadOnly = True
        ' The movement id column is kept but hidden.
        DgvListadoVale.Columns(5).Visible = False

        ' The total is reset before the three calls below add to the grid and total.
        txtTotalVale.Text = "0,00"

        ' tipo_rel carries its own SQL quotes. It is set before each call to one of the module
        ' codes used in this file: M for bar, F for ficha, T for torneio.
        tipo_rel = "'M'"
        Vale_caixa_aberto_cliente()
        tipo_rel = "'F'"
        Vale_caixa_aberto_cliente()
        tipo_rel = "'T'"
        Vale_caixa_aberto_cliente()
        ' Closing controls open only when the client owes a positive vale total; otherwise they
        ' are locked and the value is zeroed.
        If CDec(txtTotalVale.Text) > 0 Then
            CbTipo_FechamentoVale.Enabled = True
            TxtValorFechamentoVale.Enabled = True
            TxtValorFechamentoVale.ReadOnly = False
        Else
            CbTipo_FechamentoVale.Enabled = False
            TxtValorFechamentoVale.Text = "0.00"
            TxtValorFechamentoVale.Enabled = False
            TxtValorFechamentoVale.ReadOnly = True
        End If

    End Sub

    ''' <summary>
    ''' Column 2 of the clicked row names the module. BAR, TORNEIO and FICHA set mo_ma_status to M,
    ''' T or F and load the total for Inclui_fecha_4, while ASSOCIADOS and ACAO SOCIAL open the debt
    ''' panel instead.
    ''' </summary>
    Private Sub Dgv_fechamento_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgv_fechamento.CellContentClick

        ' Each click hides the debt panel, stops Timer2 and clears the previous total and
        ' associate fields before the new row is read.
        PanelDividaAsss.Visible = False
        Timer2.Enabled = False
        fr_tot_ger_4.Text = "0,00"
        txtAssociadoCliente.Text = "0,00"
        txtAssociadoCliente.Text = Nothing
        txtAssociadoDocumento.Text = Nothing

        ' A module name not matched below leaves mo_ma_status and the money controls as they were.
        If Dgv_fechamento.CurrentRow.Cells(2).Value = "BAR" Then
            mo_ma_status = "M"
            Lbl_tipo_despesa.Text = "FECHAMENTO DO BAR"
            fr_tot_ger_4.Text = Dgv_fechamento.CurrentRow.Cells(3).Value
            fr_dinheiro_4.Enabled = True
            btn_fechar.Enabled = True
            If Trim(CbxPagoFech.Text) = Nothing Then
            Else
                ' If a payment type is already chosen, its handler runs again so figures follow
                ' the newly selected total.
                CbxPagoFech_SelectedIndexChanged(sender, e)
            End If
        ElseIf Dgv_fechamento.CurrentRow.Cells(2).Value = "TORNEIO" Then
            mo_ma_status = "T"
            Lbl_tipo_despesa.Text = "FECHAMENTO DO TORNEIO"
            fr_tot_ger_4.Text = Dgv_fechamento.CurrentRow.Cells(3).Value
            fr_dinheiro_4.Enabled = True
            btn_fechar.Enabled = True
            If Trim(CbxPagoFech.Text) = Nothing Then
            Else
                CbxPagoFech_SelectedIndexChanged(sender, e)
            End If
        ElseIf Dgv_fechamento.CurrentRow.Cells(2).Value = "FICHA" Then
            mo_ma_status = "F"
            Lbl_tipo_despesa.Text = "FECHAMENTO DA FICHA"
            fr_tot_ger_4.Text = Dgv_fechamento.CurrentRow.Cells(3).Value
            fr_dinheiro_4.Enabled = True
            btn_fechar.Enabled = True
            If Trim(CbxPagoFech.Text) = Nothing Then
            Else
                CbxPagoFech_SelectedIndexChanged(sender, e)
            End If
        ElseIf Dgv_fechamento.CurrentRow.Cells(2).Value = "ASSOCIADOS" Then
            ' These modules leave mo_ma_status unchanged. The panel reads the cells named
            ' Documento, Cliente and Total Divida, so the grid must have those columns.
            Label9.Text = "FECHAMENTO ASSOCIADO"

            PanelDividaAsss.Visible = True
            PanelDividaAsss.BringToFront()

            txtAssociadoDocumento.Text = Dgv_fechamento.CurrentRow.Cells("Documento").Value
            txtAssociadoCliente.Text = Dgv_fechamento.CurrentRow.Cells("Cliente").Value
            txtValorAssociado.Text = Dgv_fechamento.CurrentRow.Cells("Total Divida").Value

        ElseIf Dgv_fechamento.CurrentRow.Cells(2).Value = "ACAO SOCIAL" Then
            Label9.Text = "FECHAMENTO ACAO SOCIAL"

            PanelDividaAsss.Visible = True
            PanelDividaAsss.BringToFront()

            txtAssociadoDocumento.Text = Dgv_fechamento.CurrentRow.Cells("Documento").Value
            txtAssociadoCliente.Text = Dgv_fechamento.CurrentRow.Cells("Cliente").Value
            txtValorAssociado.Text = Dgv_fechamento.CurrentRow.Cells("Total Divida").Value
        End If
    End Sub

    ''' <summary>
    ''' The associate close button is enabled only for a value other than empty or exactly "0,00";
    ''' "0" or "0.00" would still enable it.
    ''' </summary>
    Private Sub TxtValorAssociado_TextChanged(sender As Object, e As EventArgs) Handles txtValorAssociado.TextChanged
        If txtValorAssociado.Text = "0,00" Or txtValorAssociado.Text = Nothing Or txtValorAssociado.Text = "" Then
            btnFecharAssociado.Enabled = False
            Exit Sub
        End If
        btnFecharAssociado.Enabled = True
    End Sub

   
    Private Sub Dgv_fechamento_Scroll(sender As Object, e As ScrollEventArgs) Handles Dgv_fechamento.Scroll
        ' Scrolling the grid stops Timer2.
        Timer2.Enabled = False
    End Sub

    Private Sub Dgv_fechamento_Click(sender As Object, e As EventArgs) Handles Dgv_fechamento.Click
        ' A click on the grid resets aSSOC, so card-not-found errors are shown again, and stops
        ' Timer2.
        aSSOC = False
        Timer2.Enabled = False
    End Sub
End Class
