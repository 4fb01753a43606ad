' Loads and edits tournament sales on this form: clicking a row in Dgvtorneios looks up the card
' and its client in MySQL and fills the credit, membership and fee controls, changing
' CbxTipoCompra resets sale options and prices, and loading the form sets tooltips, labels and
' caixa_id. Every database step shares one form-level connection, which is closed and reopened
' before each command. Form-level fields such as numero, cpf, total and caixa_id carry state from
' one handler into the helper routines they call. Dgvtorneios_Cell is True only while a row click
' is being processed.
Imports MySql.Data.MySqlClient

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the card number from column 0 and the total from column 2 of the clicked row, then
    ''' runs two queries: card joined to client, then the entry movement. Dgvtorneios_Cell is reset
    ''' to False on every exit path.
    ''' </summary>
    Private Sub Dgvtorneios_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgvtorneios.CellClick
        Timers_false()
        atualisar_as = 1
        Dgvtorneios_Cell = True
        Timer3.Enabled = False
        Try
            If IsDBNull(Dgvtorneios.Rows(e.RowIndex).Cells(0).Value) = False Then
                ' Clicking the header row gives e.RowIndex = -1, so Rows(-1) throws and the Catch
                ' below ends the handler.
                numero = Dgvtorneios.Rows(e.RowIndex).Cells(0).Value

            Else
                ' A DBNull number becomes 0, which makes the check after the Try stop the handler.
                numero = 0
            End If
            If IsDBNull(Dgvtorneios.Rows(e.RowIndex).Cells(2).Value) = False Then
                total = CDbl(Dgvtorneios.Rows(e.RowIndex).Cells(2).Value)
            Else
                total = 0
            End If
        Catch ex As Exception
            Dgvtorneios_Cell = False

            Exit Sub
        End Try
        If numero = 0 Then
            Dgvtorneios_Cell = False
            Exit Sub
        End If
        fr_tot_ger_5.Text = total
        Dim vercarta_dupasso As MySqlCommand = connection.CreateCommand
        Dim VerCartao As MySqlDataReader = Nothing

        ' Closing before opening puts the shared connection in the Open state whatever state an
        ' earlier routine left it in.
        connection.Close()
        connection.Open()
        TxtLimiteCred.Text = 0

        ' Joins cartao to cliente on CPF and limits the match to this card and the current
        ' caixa_id. Only the first matching row is read.
        vercarta_dupasso.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = @caixa_id;"
        vercarta_dupasso.Parameters.AddWithValue("@numero", numero)
        vercarta_dupasso.Parameters.AddWithValue("@caixa_id", caixa_id)
        Try
            VerCartao = vercarta_dupasso.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Dgvtorneios_Cell = False
            Exit Sub
        End Try
        If VerCartao.Read Then
            If IsDBNull(VerCartao("ca_numero")) = False Then
                numero = VerCartao("ca_numero")

            End If
            If IsDBNull(VerCartao("cl_nome")) = False Then
                nome = VerCartao("cl_nome")

            End If

            If IsDBNull(VerCartao("cl_cpf")) = False Then
                cpf = VerCartao("cl_cpf")
            End If
            TxtLimiteCred.Text = 0
            Try

                ' Any exception from the debt check or from converting CLiCreditoDispo is
                ' swallowed, so the credit field keeps the 0 set just above.
                VerificarDividasCliente(cpf, CInt(numero))

                TxtLimiteCred.Text = CLiCreditoDispo
            Catch ex As Exception

            End Try

            If IsDBNull(VerCartao("cl_estado")) = False Then
                ' CStr then CInt turns a stored value such as "1" into the integer 1. If cl_estado
                ' is DBNull, the field keeps its value from an earlier click.
                estado_cliente_associado = CInt(CStr(VerCartao("cl_estado")))

            End If
            Try
                If IsDBNull(VerCartao("cl_associa_data_hora")) = False Then

                    data_associado = VerCartao("cl_associa_data_hora")
                    DateTimePicker1.Value = CDate(data_associado)

                    If estado_cliente_associado = 1 Then


                        ' Keeps only the text of DateTimePicker1 before its first space, so only
                        ' the leading date part is shown.
                        Chk_estado.Text = "Associado : " & Split(DateTimePicker1.Text, " ")(0)
                    Else
                        Chk_estado.Text = "Associado"

                    End If

                End If
            Catch ex As Exception
                ' If the stored date can't be converted, the label falls back to plain
                ' "Associado".
                Chk_estado.Text = "Associado"

            End Try

            If IsDBNull(VerCartao("cl_estado")) = False Then
                ' This second read sets the state that decides the checkbox below.
                estado_cliente_associado = CInt(VerCartao("cl_estado"))

            End If

            If estado_cliente_associado = 1 Then
                Chk_estado.Checked = True
            Else
                Chk_estado.Checked = False

            End If

            verifica = 3
            connection.Close()
            connection.Open()

            Ver_caixa_aberto_cliente()

            connection.Close()
            connection.Open()

            ' Trim of Nothing gives "", and VB treats "" = Nothing as True, so the client name is
            ' added only when texto_torneio is empty or whitespace.
            If Trim(texto_torneio) = Nothing Then
                texto_torneio = nome
                fr_cliente_cartao_5.Items.Add(texto_torneio)
                fr_cliente_cartao_5.SelectedIndex = 0
                If fr_cliente_cartao_5.BackColor <> Color.White Then
                    fr_cliente_cartao_5.BackColor = Color.White
                End If
            End If

            Fr_cartao_cliente_5.Text = numero

        Else
            ' No card/client row for this number and caixa_id: the card field is cleared and
            ' focused for a new entry.
            MsgBox("Error: Cartão não vinculado")
            If Trim(Fr_cartao_cliente_5.Text) <> Nothing Then
                Fr_cartao_cliente_5.Text = Nothing
            End If
            Fr_cartao_cliente_5.Focus()
            LoadTorneiosRecord()
        End If
        ' Runs after both branches, so totals, open sales and paid chips are refreshed even when
        ' the card was not linked. LoadTorneiosRecord only updates the row counters, so calling it
        ' repeatedly is cheap.
        connection.Close()
        connection.Open()
        LoadTorneiosRecord()
        Busca_vendas_abertas_cliente_5()


        Ver_fichas_pagas_5()
        LoadTorneiosRecord()


        connection.Close()
        connection.Open()


        ' The command object is reused, so the old parameters are cleared and the parameter set
        ' matches only the new query.
        vercarta_dupasso.Parameters.Clear()
        ' Reads the dealer-fee and free flags of this card's entry movement (mo_entrada = 1) in
        ' the current caixa_id. Only the first row is used.
        vercarta_dupasso.CommandText = "Select mo_taxa_delear_estado,mo_gratuito FROM movimento where mo_cpf = @cpf and mo_cartao = @numero and mo_cx_id = @caixa_id and mo_entrada=1;"
        vercarta_dupasso.Parameters.AddWithValue("@cpf", cpf)
        vercarta_dupasso.Parameters.AddWithValue("@numero", numero)
        vercarta_dupasso.Parameters.AddWithValue("@caixa_id", caixa_id)
        Try
            VerCartao = vercarta_dupasso.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Dgvtorneios_Cell = False
            Exit Sub
        End Try
        ' With no entry row, both checkboxes and the two flag fields keep their previous state.
        If VerCartao.Read Then
            If IsDBNull(VerCartao("mo_taxa_delear_estado")) = False Then
                mo_taxa_delear_estado = CInt(VerCartao("mo_taxa_delear_estado"))

            End If
            If IsDBNull(VerCartao("mo_gratuito")) = False Then
                mo_gratutito_estado = CInt(VerCartao("mo_gratuito"))

            End If
            ' In both branches the checkboxes are shown but disabled; only Checked reflects the
            ' stored flag, where 1 means set.
            If mo_taxa_delear_estado = 1 Then
                Chk_taxa_dealer.Checked = True
                Chk_taxa_dealer.Visible = True
                Chk_taxa_dealer.Enabled = False
            Else
                Chk_taxa_dealer.Checked = False
                Chk_taxa_dealer.Enabled = False
                Chk_taxa_dealer.Visible = True
            End If
            If mo_gratutito_estado = 1 Then
                Chk_Gratuito.Checked = True
                Chk_Gratuito.Visible = True
                Chk_Gratuito.Enabled = False
            Else
                Chk_Gratuito.Checked = False
                Chk_Gratuito.Enabled = False
                Chk_Gratuito.Visible = True
            End If
        End If

        connection.Close()
        Dgvtorneios_Cell = False
    End Sub
    Private Sub Dgvtorneios_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dgvtorneios.Leave
        Format_Rows_4()
    End Sub
    ''' <summary>
    ''' Shared key handler for the sale controls. Enter moves focus forward with Tab and Escape
    ''' moves it back with Shift+Tab. SuppressKeyPress keeps the key itself from reaching the
    ''' control.
    ''' </summary>
    Private Sub Fr_cartao_cliente_5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Fr_cartao_cliente_5.KeyDown, Bt_fechar_5.KeyDown, CbxTipoCompra.KeyDown, CbxPagoFech.KeyDown, Chk_Gratuito.KeyDown, Chk_cortesia.KeyDown, Chk_estado.KeyDown, Chk_taxa_dealer.KeyDown, CbxPagoForma.KeyDown, Bt_exclui_5.KeyDown, Bt_confirma_5.KeyDown, fr_dinheiro_5.KeyDown, fr_imprimir_5.KeyDown, fr_nome_mat_cartao_5.KeyDown, fr_troco_5.KeyDown, TxtAcSFich.KeyDown, TxtAcSDin.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub
    Private Sub Bt_fechar_5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bt_fechar_5.Leave
        ' Leaving the close button sends focus back to the cash field, so Tab order cycles within
        ' the sale controls.
        fr_dinheiro_5.Focus()
    End Sub
    ''' <summary>
    ''' Counts entry movements (mo_entrada = 1) for the current numero, codmat and cpf into
    ''' qtd_entrada_comp. This count is not limited to one caixa_id. It is reset to 0 first, so a
    ''' failed query or a missing row leaves 0.
    ''' </summary>
    Sub Entrada_compeu()

        Dim qtd_torneios As MySqlCommand = connection.CreateCommand
        Dim verifica_qtd As MySqlDataReader = Nothing
        qtd_entrada_comp = 0
        connection.Close()
        connection.Open()
        qtd_torneios.CommandText = "select count(mo_entrada) as qtd_entrada_prg_comp from movimento  where mo_cartao=@numero AND mo_codmat=@codmat AND mo_entrada=1 And mo_cpf=@cpf"
        qtd_torneios.Parameters.AddWithValue("@numero", numero)
        qtd_torneios.Parameters.AddWithValue("@codmat", codmat)
        qtd_torneios.Parameters.AddWithValue("@cpf", cpf)


        Try
            verifica_qtd = qtd_torneios.ExecuteReader
        Catch myerror As MySqlException
            Exit Sub

        Finally

        End Try
        ' COUNT returns a single row, so Read succeeds whenever the query runs.
        If verifica_qtd.Read Then
            If IsDBNull(verifica_qtd("qtd_entrada_prg_comp")) = False Then
                qtd_entrada_comp = CInt(verifica_qtd("qtd_entrada_prg_comp"))
            End If

        End If
        connection.Close()
    End Sub
    ''' <summary>
    ''' Runs on both Leave and SelectedIndexChanged. CbxPagamento_SelectedIndex also handles
    ''' SelectedIndexChanged, so both handlers run when the selection changes.
    ''' </summary>
    Private Sub CbxTipoCompra_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbxTipoCompra.Leave, CbxTipoCompra.SelectedIndexChanged

        ' With no card entered there is nothing to price, so all resets are skipped.
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then Exit Sub

        altera_torneio = 0
        Chk_Gratuito.Checked = False
        Dealer_pago_movimento()
        Associado_movimento()

        Cortesia_movimento()


        Chk_cortesia.Visible = True
        Chk_cortesia.Enabled = True
        Chk_cortesia.Checked = False
        Chk_estado.Enabled = True

        ' The free checkbox can be used only for the four entry purchase types and is always
        ' unchecked here.
        If CbxTipoCompra.Text = "Entrada" Or CbxTipoCompra.Text = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada Jackpot" Or CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
            Chk_Gratuito.Enabled = True
            Chk_Gratuito.Checked = False
        Else
            Chk_Gratuito.Enabled = False
            Chk_Gratuito.Checked = False
        End If
        ' Prices are looked up here when dgv7 = 1 and in CbxPagamento_SelectedIndex when dgv7 = 0,
        ' so a selection change prices once for either value.
        If dgv7 = 1 Then
            Ver_precio_tipovenda()
        End If

        ' Runs after the price lookup so it overrides it: with no_mais_rebuy = 1, a Rebuy or Rebuy
        ' duplo sale gets 0 chips and price "0,00".
        If no_mais_rebuy = 1 Then

            If Trim(CbxTipoCompra.Text) = "Rebuy" Or Trim(CbxTipoCompra.Text) = "Rebuy duplo" Then

                Txt_Qtd_fichas_da_venda.Text = "0"
                Txt_ver_precio_tipovenda.Text = "0,00"

            End If
        End If

        If taxa_dealer_10 = 0 Then
            Chk_taxa_dealer.Checked = False
            Chk_taxa_dealer.Enabled = False

        End If
        Try
            If Trim(CbxTipoCompra.Text) = Nothing Then
                Txt_Qtd_fichas_da_venda.Text = "0"
                qtd_fichas = 0
            End If
        Catch ex As Exception

        End Try

        ' For entry types, the social-action amount is recalculated whenever ChkPagoAcoaSocial is
        ' checked. For other types, ChkTodasVendasAcaoSocial must also be checked.
        If (CbxTipoCompra.Text = "Entrada") Or (CbxTipoCompra.Text = "Entrada rebuy") Or (CbxTipoCompra.Text = "Entrada Jackpot") Or (CbxTipoCompra.Text = "Entrada Jackpot rebuy") Then


            If (ChkPagoAcoaSocial.Checked = True) Then
                TxtAcSFich_TextChanged(sender, e)
            End If
        Else
            If (ChkPagoAcoaSocial.Checked = True) And ChkTodasVendasAcaoSocial.Checked = True Then
                TxtAcSFich_TextChanged(sender, e)
            End If
        End If


        ' True for CodEmpSyvoVo or any positive CodigoEmp. In both branches the super add-on box
        ' is shown unchecked. Non-AddOn types also zero the super add-on value and chip count.
        If CodigoEmp = CodEmpSyvoVo Or CodigoEmp > 0 Then

            If CbxTipoCompra.Text = "AddOn" Then

                Chk_SuperAddon.Checked = False

                Chk_SuperAddon.Visible = True

            Else

                Chk_SuperAddon.Checked = False
                Chk_SuperAddon.Visible = True
                ValSuperAdddON = 0
                QtdFicSuperAdddON = 0

            End If


        End If
    End Sub
    ''' <summary>
    ''' Same reset as CbxTipoCompra_Leave, but without the free-checkbox, dealer-fee and super
    ''' add-on steps, and it prices only when dgv7 = 0.
    ''' </summary>
    Private Sub CbxPagamento_SelectedIndex(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbxTipoCompra.SelectedIndexChanged


        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then Exit Sub

        altera_torneio = 0
        Dealer_pago_movimento()
        Associado_movimento()
        Cortesia_movimento()

        Chk_cortesia.Visible = True
        Chk_cortesia.Enabled = True
        Chk_cortesia.Checked = False

        Chk_estado.Enabled = True
        If dgv7 = 0 Then
            Ver_precio_tipovenda()

        End If
        If no_mais_rebuy = 1 Then
            If Trim(CbxTipoCompra.Text) = "Rebuy" Or Trim(CbxTipoCompra.Text) = "Rebuy duplo" Then

                Txt_Qtd_fichas_da_venda.Text = "0"
                Txt_ver_precio_tipovenda.Text = "0,00"

            End If
        End If

        Try
            If Trim(CbxTipoCompra.Text) = Nothing Then

                Txt_Qtd_fichas_da_venda.Text = "0"
                qtd_fichas = 0
            End If
        Catch ex As Exception

        End Try

        If (CbxTipoCompra.Text = "Entrada") Or (CbxTipoCompra.Text = "Entrada rebuy") Or (CbxTipoCompra.Text = "Entrada Jackpot") Or (CbxTipoCompra.Text = "Entrada Jackpot rebuy") Then


            If (ChkPagoAcoaSocial.Checked = True) Then
                TxtAcSFich_TextChanged(sender, e)
            End If
        Else
            If (ChkPagoAcoaSocial.Checked = True) And ChkTodasVendasAcaoSocial.Checked = True Then
                TxtAcSFich_TextChanged(sender, e)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Handles both FormClosing and Closed, so it runs twice on one close. Its assignments give the
    ''' same result each time.
    ''' </summary>
    Private Sub FrmTorneio_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed, Me.FormClosing

        exit_sub = 2
        FrmMenuPrincipal.TorneiosToolStripMenuItem.BackColor = Color.Transparent


        Timer4.Enabled = False


    End Sub
    ''' <summary>
    ''' Setup order matters: caixa_id is copied first, and with caixa_id = 0 the form calls
    ''' Sem_caixa and exits before connecting or loading any grid data.
    ''' </summary>
    Private Sub FrmTorneio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Frm_espera.Show()
        Frm_espera.Refresh()

        Dim toolTip1 As New ToolTip()
        ' Set up the delays for the ToolTip.
        toolTip1.AutoPopDelay = 5000
        ' ToolTip delays are in milliseconds: shown after 1 s, hidden after 5 s, re-shown after
        ' 0.5 s.
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        toolTip1.ShowAlways = True
        toolTip1.SetToolTip(Bt_confirma_5, "Confirmar")

        toolTip1.SetToolTip(Bt_exclui_5, "Deletar")
        toolTip1.SetToolTip(Bt_fechar_5, "Confirmar")
        toolTip1.SetToolTip(fr_imprimir_5, "Imprimir")

        toolTip1.SetToolTip(BtnRelatorio, "Relatório do caixa")
        toolTip1.SetToolTip(Btn_atualizar, "Atualizar")
        toolTip1.SetToolTip(Btn_Cliente, "Clientes")

        toolTip1.SetToolTip(Btn_Bar, "Bar")
        toolTip1.SetToolTip(Btn_Vincular_cartao, "Vincular cartões")
        toolTip1.SetToolTip(Btn_Fichas, "Fichas")
        toolTip1.SetToolTip(Btn_Cartaoes_abertos, "Cartões abertos")
        toolTip1.SetToolTip(Btn_incluir_torneio, "Incluir torneios")
        toolTip1.SetToolTip(Btn_ranking, "Rankings")
        toolTip1.SetToolTip(Btn_trocar_caixa, "Trocar caixa")
        toolTip1.SetToolTip(Btn_Relatorios, "Relatórios")
        toolTip1.SetToolTip(Btn_limpa_cartao, "Limpar o campo cartão para ver a lista dos clientes")

        FrmMenuPrincipal.Permissao_usuario()
        Call Timers_desabilitados()
        Timer3.Enabled = True
        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:.TORNEIO.:."
        Timers_false()
        exit_sub = 0
        Me.BackColor = FrmAccessoSist.BackColor
        Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor
        BtnMapaMesas.BackColor = FrmAccessoSist.BackColor
        caixa_id = FrmMenuPrincipal.caixa_id

        If FrmMenuPrincipal.caixa_id = 0 Then
            Sem_caixa()
            Frm_espera.Close()
            Exit Sub
        End If
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        Limparft_cartao()
        If fr_cliente_cartao_5.BackColor <> Color.White Then
            fr_cliente_cartao_5.BackColor = Color.White
        End If
        ' load_tr stays 1 while the routines below load the form and is reset to 0 once loading
        ' ends.
        load_tr = 1
        If us_caixa_geral = 1 Then
            BtnCaixaGeral.Enabled = True
        Else
            BtnCaixaGeral.Enabled = True
        End If
        caixa_id = FrmMenuPrincipal.caixa_id
        connection.Close()
        ' Timers on the main menu and access forms are stopped while this screen is open; this
        ' form's own timers are re-enabled by Timers_true.
        FrmMenuPrincipal.Timer2.Enabled = False
        FrmAccessoSist.Timer1.Enabled = False

        FrmMenuPrincipal.Timer1.Enabled = False
        altera_torneio = 0
        Busca_material_cartao_5()
        LoadTorneiosRecord()

        Timers_true()
        Format_Rows_5()
        Fr_cartao_cliente_5.Focus()
        Txt_ver_precio_tipovenda.Text = "0"
        Txt_Qtd_fichas_da_venda.Text = "0"
        count_rebuy = 0
        load_tr = 0
        Timer4.Enabled = True
        MaxDatara_valor_assoc()

        If FrmAccessoSist.e_limite_cred = 1 Then
            PanelLimiteCredito.Visible = True

        Else
            PanelLimiteCredito.Visible = False

        End If

        Frm_espera.Close()
        ' Labels depend on CodigoEmp. CodEmpSyvoVo is tested first. Any other positive code, or
        ' CodEmpZenraRel, takes the "Start by R$" branch; for example, CodigoEmp = 5 lands there
        ' unless it equals CodEmpSyvoVo. The last branch is reached only for codes of 0 or below
        ' that match neither constant.
        If CodigoEmp = CodEmpSyvoVo Then

            LblTaxaAdmin.Text = "Tx. Admin.R$"
            Chk_taxa_dealer.Text = "Tx. Admin."

            PnlPerDealer.Visible = True

            LblRebuy.Text = "Rby Ent. - Rby"
            LblAddon.Text = "AddOn - Super Ad."
        Else

            If CodigoEmp = CodEmpZenraRel Or CodigoEmp > 0 Then

                Label16.Text = "Start by R$"

                PnlPerDealer.Visible = True

                PanelRebuy.Visible = True

                LblRebuy.Text = "Nº.Rebuy"
                LblAddon.Text = "Nº.AddOn"

            Else
                PnlPerDealer.Visible = False

                PanelRebuy.Visible = True


                LblRebuy.Text = "Nº.Rebuy"
                LblAddon.Text = "Nº.AddOn"


            End If
        End If



        BuscarTipoPag()


        BtnRelatorio.Enabled = True
    End Sub
    ''' <summary>
    ''' Only copies the row counts of the two grids into the counter boxes; any exception is
    ''' ignored.
    ''' </summary>
    Public Sub LoadTorneiosRecord()
        Try
            txtCount.Text = Dgvtorneios.RowCount
            TxtCount1.Text = DataGridView7.RowCount
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Loads the tournament sales grid. First it checks whether movimento holds any row at all; if
    ''' not, it binds an empty table and stops. Otherwise it runs the query built by Stm_torneio
    ''' into dt2 and binds it to Dgvtorneios.
    ''' </summary>
    Private Sub Busca_vendas_abertas_5()

        Dim LerVendas As MySqlDataReader = Nothing
        Dim dtvendas As DataTable = New DataTable
        Dim mo_id As Integer = 0
        Try
            Dim vervendas As MySqlCommand = connection.CreateCommand
            connection.Close()

            connection.Open()

            vervendas.CommandText = "SELECT mo_id FROM movimento limit 1;"
            Try

                LerVendas = vervendas.ExecuteReader

            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            If LerVendas.Read = True Then

                If IsDBNull(LerVendas("mo_id")) = False Then
                    ' mo_id is only read to confirm that a row exists.
                    mo_id = CInt(CStr(LerVendas("mo_id")))
                End If
            Else
                With Dgvtorneios
                    .AutoGenerateColumns = True
                    .DataSource = dtvendas
                End With
                ' The empty-table path also closes the wait form before returning.
                Frm_espera.Close()

                Exit Sub
            End If

            connection.Close()

            connection.Open()

            Try
                ' dt2 is cleared before Load so a reload shows only the new result rather than
                ' adding to the old rows.
                dt2.Clear()
            Catch ex As Exception
            End Try

            Stm_torneio()

            ' stm1 is filled by Stm_torneio just above and must be set before the command runs.
            vervendas.CommandText = stm1

            Try
                dt2.Load(vervendas.ExecuteReader)
            Catch ex As Exception
                MsgBox(ex.Message)
                connection.Close()
                Exit Sub
            End Try
            With Dgvtorneios
                .AutoGenerateColumns = True
                .DataSource = dt2

            End With

            Dgvtorneios.ReadOnly = False


            ' "c2" formats values as currency with two decimals in the current culture. The query
            ' must return columns named Total, Saldo and Prêmio; otherwise Columns(...) gives
            ' Nothing and the outer Catch ends the method.
            Dgvtorneios.Columns("Total").DefaultCellStyle.Format = "c2"
            Dgvtorneios.Columns("Saldo").DefaultCellStyle.Format = "c2"
            Dgvtorneios.Columns("Prêmio").DefaultCellStyle.Format = "c2"

            vervendas.Dispose()
            vervendas = Nothing
            ' Resets the payment fields to "0,00", the same comma-decimal format used for amounts
            ' elsewhere on the form.
            fr_tot_ger_5.Text = "0,00"
            fr_dinheiro_5.Text = "0,00"
            fr_troco_5.Text = "0,00"


            With DataGridView7
                .DataSource = LerVendas



            End With

        Catch ex As Exception
            Exit Sub
        End Try
        ' Reached only when the load succeeds; the Catch paths return before this line.
        connection.Close()
    End Sub
End Class
