' Runs the bar-sales screen. On load it sets up tooltips, permissions and timers, checks that a
' cash session (caixa) is open, splits its date into day, month and year, makes sure the local
' MySQL connection is up and calls Inicio to list the open card tabs. Clicking a tab in
' Dgvmovimento looks up the card's client and loads its item lines. The quantity and price boxes
' recompute a line total as they change, and the payment-type combo enables or disables the
' closing controls. Form-level fields such as caixa_id, cartao_atual, numero and InicioTela carry
' state between handlers, and each query here closes and reopens the shared connection before it
' runs.
Imports MySql.Data.MySqlClient
Partial Public Class FrmVendasBar
    Inherits Form

    ''' <summary>
    ''' Kept on the form so that Btn_atualizar, which calls the Load handler again, reuses one
    ''' ToolTip instead of creating another on every refresh.
    ''' </summary>
    Private ToolTipTela As ToolTip

    Private Sub FrmVendasBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Refresh paints the wait form at once, since the work below blocks the UI thread until
        ' Frm_espera.Close runs.
        Frm_espera.Show()
        Frm_espera.Refresh()
        If ToolTipTela Is Nothing Then
            ToolTipTela = New ToolTip()
        End If
        Dim ToolTip As ToolTip = ToolTipTela
        ToolTip.AutoPopDelay = 5000
        ToolTip.InitialDelay = 1000
        ToolTip.ReshowDelay = 500
        ToolTip.ShowAlways = True
        'Customize Tooltip for different controls
        ToolTip.SetToolTip(Me.BtnConfirmar, "Confirmar")
        ToolTip.SetToolTip(Me.BtnEliminar, "Deletar")
        ToolTip.SetToolTip(Me.br_fechar_4, "Confirmar")
        ToolTip.SetToolTip(Me.fr_imprimir, "Imprimir")
        ToolTip.SetToolTip(Me.Btn_atualizar, "Atualizar")
        ToolTip.SetToolTip(Me.Btn_Cliente, "Clientes")
        ToolTip.SetToolTip(Me.Btn_controle_estoque, "Estoque")
        ToolTip.SetToolTip(Me.Btn_Produtos, "Produtos")
        ToolTip.SetToolTip(Me.Btn_Vincular_cartao, "Vincular cartões")
        ToolTip.SetToolTip(Me.Btn_incluir_torneio, "Incluir torneios")
        ToolTip.SetToolTip(Me.Btn_torneios, "Torneios")
        ToolTip.SetToolTip(Me.Btn_Fichas, "Fichas")
        ToolTip.SetToolTip(Me.Btn_Cartaoes_abertos, "Cartões abertos")
        ToolTip.SetToolTip(Me.Btn_ranking, "Rankings")
        ToolTip.SetToolTip(Me.Btn_trocar_caixa, "Trocar caixa")
        ToolTip.SetToolTip(Me.Btn_Grupos, "Grupos")
        ToolTip.SetToolTip(Me.fr_cliente_cartao, "Seleciona o nome do cliente e aperta o teclado Enter")
        ToolTip.SetToolTip(Me.Btn_limpa_cartao, "Limpar o campo cartão para ver a lista dos clientes")

        FrmMenuPrincipal.Permissao_usuario()
        Timers_desabilitados()
        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:.VENDAS BAR.:."
        Timers_false()

        Me.BackColor = FrmAccessoSist.BackColor
        Me.Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor
        ' Copied locally because Busca_vendas_abertas and the card queries filter on the form's
        ' caixa_id, not on the menu's value.
        caixa_id = FrmMenuPrincipal.caixa_id
        If FrmMenuPrincipal.caixa_id = 0 Then
            BtnRelatorio.Enabled = False
        Else
            BtnRelatorio.Enabled = True
        End If
        If us_caixa_geral = 1 Then
            BtnCaixaGeral.Enabled = True
        Else
            BtnCaixaGeral.Enabled = False
        End If

        Try
            ' With no open caixa, Sem_caixa handles the screen and the rest of the load (date
            ' split, connection, Inicio) is skipped.
            If FrmMenuPrincipal.caixa_id = 0 Then
                Sem_caixa()
                Frm_espera.Close()
                Exit Sub
            End If
        Catch ex As Exception
            Frm_espera.Close()
            Exit Sub
        End Try

        data_caixa = FrmMenuPrincipal.cx_data
        ' Day, month and year are taken as zero-padded text from the caixa date, so any value
        ' Convert.ToDateTime cannot parse throws here.
        cx_dia = Format(Convert.ToDateTime(data_caixa), "dd")
        cx_mes = Format(Convert.ToDateTime(data_caixa), "MM")
        cx_ano = Format(Convert.ToDateTime(data_caixa), "yyyy")

        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        ' The test repeats after MysqlLocalConexao because that call is the only thing that can
        ' change ConectarLocal; if it is still False the form closes without loading data.
        If ConectarLocal = False Then
            Me.Close()
            Frm_espera.Close()
            Exit Sub
        End If
        Inicio()
        fr_cartao_cliente.Focus()
        Frm_espera.Close()
        BuscarTipoPag()

        tx_desc.ReadOnly = False
    End Sub

    Sub Inicio()
        ' While InicioTela is True, Fr_quantidade_cartao_TextChanged skips its recalculation, so
        ' clearing the fields below does not compute a line total.
        InicioTela = True
        Busca_vendas_abertas()
        pri_4 = 1

        ' When a card is already selected (cartao_atual > 0), only the tab list is refreshed and
        ' the entry fields and totals keep their values.
        If cartao_atual > 0 Then
            InicioTela = False
            Exit Sub
        End If
        Busca_material_cartao()

        fr_cartao_cliente.Text = Nothing
        Try
            fr_cliente_cartao.Items.Clear()
        Catch ex As Exception
        End Try

        CbxPagoFech.Text = Nothing
        fr_nome_mat_cartao.Text = Nothing
        fr_quantidade_cartao.Text = Nothing
        ' The timers on the main menu and the access form are stopped while this screen is open;
        ' Timers_true afterwards restarts this form's own timers.
        FrmMenuPrincipal.Timer2.Enabled = False
        FrmAccessoSist.Timer1.Enabled = False
        chk_Pagataxa.Enabled = False
        FrmMenuPrincipal.Timer1.Enabled = False

        If fr_cliente_cartao.BackColor <> Color.LightGray Then
            fr_cliente_cartao.BackColor = Color.LightGray
        End If

        LoadVendasBarRecord()
        LoadProduBarRecord()
        fr_venda_cartao.Text = "0,00"
        fr_cartao_cliente.Focus()
        Timers_true()
        chk_Pagataxa.Text = "Taxa"
        chk_Pagataxa.Checked = False
        ' TotalApagar and ValorTaxa go back to zero together with unchecking chk_Pagataxa, so no
        ' fee from an earlier card carries over.
        TotalApagar = 0
        ValorTaxa = 0
        InicioTela = False
    End Sub
    Sub Busca_vendas_abertas()
        If caixa_id = 0 Then
            Exit Sub
        End If
        Dim DR As MySqlDataReader = Nothing
        Dim sql As String = Nothing
        Dim mo_id As Integer = Nothing
        Dim Datatable As New DataTable
        Datatable.AcceptChanges()
        Try
            Dim cmd As MySqlCommand = connection.CreateCommand()
            connection.Close()
            connection.Open()
            ' Probes for any movement row at all; with an empty table the method returns before
            ' binding, so Dgvmovimento keeps its previous contents.
            cmd.CommandText = "SELECT mo_id FROM movimento limit 1;"
            Try
                DR = cmd.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try
            If DR.Read Then
                If IsDBNull(DR("mo_id")) = False Then
                    mo_id = Convert.ToString(DR("mo_id"))
                End If
            Else
                Exit Sub
            End If

            Datatable.Clear()
            connection.Close()
            connection.Open()
            ' One row per card and status in the current caixa. Total adds the fee to quantity
            ' times price. Saldo subtracts paid, returned and discount and adds the fee back:
            ' quantity 2 at 10 with fee 1 and 15 paid gives Total 21 and Saldo 20-(15-1)=6. The
            ' client shows as nickname-name when a nickname exists.
            sql = "SELECT mo_cartao as Cartao,max(mo_data) as Data, " _
            & "cast(sum(mo_quantidade * mo_valor+mo_valortaxa) as DECIMAL(10,2)) as Total, " _
            & "cast(sum(mo_quantidade * mo_valor-(mo_pago+mo_devolvidas+mo_desc-mo_valortaxa)) as DECIMAL(10,2)) as Saldo, " _
            & "if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, " _
            & "mo_status As 'Situação' " _
            & "FROM(movimento, material, cliente) " _
            & "where mo_cx_id = " & caixa_id & " And mo_codmat = ma_codmat And ma_status = 'M' " _
            & "and mo_ma_status = 'M' and mo_cpf = cl_cpf group by mo_cartao,mo_status order by mo_status,mo_cartao,mo_id"
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            Try
                'ATRIBBUI DATATABLE PARA DATAGRID
                Datatable.Load(cmd.ExecuteReader)
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

            With Me.Dgvmovimento
                .AutoGenerateColumns = True
                .DataSource = Datatable
            End With
            Dgvmovimento.ReadOnly = True
            ' The columns are looked up by their SQL aliases, so renaming Total or Saldo in the
            ' query breaks these lines.
            Dgvmovimento.Columns("Total").DefaultCellStyle.Format = "c2"
            Dgvmovimento.Columns("Saldo").DefaultCellStyle.Format = "c2"

            cmd.Dispose()
            cmd = Nothing
            fr_tot_ger_4.Text = "0,00"
            fr_dinheiro_4.Text = "0,00"
            fr_troco_4.Text = "0,00"
            ' The item grid is cleared only when no card is current, so a refresh while a card is
            ' open keeps its lines visible.
            If cartao_atual = 0 Then
                With Me.DataGridView5
                    .DataSource = Nothing
                End With
            End If

        Catch ex As Exception
            ' An error anywhere in the block leaves silently, which also skips Format_Rows_4 and
            ' the final connection.Close.
            Exit Sub
        End Try

        Format_Rows_4()
        connection.Close()

    End Sub
    Sub LoadVendasBarRecord()
        txtCount.Text = Dgvmovimento.RowCount
    End Sub
    Sub LoadProduBarRecord()
        txtCount1.Text = DataGridView5.RowCount
    End Sub

    ''' <summary>
    ''' Despite its name, this runs on TextChanged. Choosing a payment type enables the cash, close,
    ''' fee and deposit controls; clearing it disables them and unchecks both fee and deposit.
    ''' </summary>
    Private Sub CbxPagoFech_Leave(sender As Object, e As EventArgs) Handles CbxPagoFech.TextChanged

        If CbxPagoFech.Text = "" Then
            fr_dinheiro_4.Enabled = False
            br_fechar_4.Enabled = False
            chk_Pagataxa.Checked = False
            chk_Pagataxa.Enabled = False

            ChkDeposito.Enabled = False
            ChkDeposito.Checked = False
        Else
            fr_dinheiro_4.Enabled = True
            br_fechar_4.Enabled = True
            chk_Pagataxa.Enabled = True

            ChkDeposito.Enabled = True

        End If
    End Sub
    ''' <summary>
    ''' One handler shared by the entry controls gives keyboard navigation: Right opens the client
    ''' search, Enter or Tab moves forward, and Escape moves back with Shift+Tab.
    ''' </summary>
    Private Sub Fr_cartao_cliente_KeyDown(sender As Object, e As KeyEventArgs) Handles fr_dinheiro_4.KeyDown, fr_troco_4.KeyDown, br_fechar_4.KeyDown, fr_nome_mat_cartao.KeyDown, fr_quantidade_cartao.KeyDown, fr_cartao_cliente.KeyDown, BtnEliminar.KeyDown, fr_tot_pag_4.KeyDown, BtnConfirmar.KeyDown, CbxPagoFech.KeyDown, fr_imprimir.KeyDown, fr_venda_cartao.KeyDown, Txt_desc.KeyDown, fr_cliente_cartao.KeyDown
        If e.KeyCode = Keys.Right Then
            Buscar_cliente()
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            ' The key is suppressed and a Tab sent instead, so Enter moves focus like Tab and does
            ' not reach the control.
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
            Try
                ' The card number is the part of the client combo text after the "  -  "
                ' separator, so "NAME  -  15" gives "15". Text without the separator makes index 1
                ' throw, and the catch ends the handler without loading a card.
                Dim cartao_pr As String = Split(fr_cliente_cartao.Text, "  -  ")(1)
                fr_cartao_cliente.Text = Trim(cartao_pr)

                Fr_cartao_cliente_Leave(sender, e)
            Catch ex As Exception
            End Try

        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If

    End Sub
    Private Sub Dgvmovimento_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgvmovimento.CellClick
        ' A selection sets the timer interval to 30 seconds; leaving the cell sets it to 40.
        Timer1.Interval = 30000
        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim dr As MySqlDataReader

        Try
            ' Column 0 holds the card and column 2 the Total; a header click has row index -1,
            ' which throws and ends the handler.
            numero = Convert.ToString(Dgvmovimento.Rows(e.RowIndex).Cells(0).Value)
            total = Convert.ToDecimal(Convert.ToString(Dgvmovimento.Rows(e.RowIndex).Cells(2).Value))
        Catch ex As Exception
            Exit Sub
        End Try

        chk_Pagataxa.Checked = False
        TotalApagar = 0
        ValorTaxa = 0
        fr_tot_ger_4.Text = total
        dr = Nothing

        connection.Close()
        connection.Open()
        ' The card number goes in as a parameter and the caixa id is joined into the text, so only
        ' a card linked to a client in the current caixa is found.
        cmd.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = " & caixa_id & ";"
        cmd.Parameters.AddWithValue("@numero", numero)
        Try
            dr = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        If dr.Read Then
            If IsDBNull(dr("cl_nome")) = False Then
                nome = dr("cl_nome")
            End If
            If IsDBNull(dr("ca_numero")) = False Then
                numero = dr("ca_numero")
            End If
            If IsDBNull(dr("cl_cpf")) = False Then
                cpf = dr("cl_cpf")
            End If

            ' verifica = 2 is set just before Ver_caixa_aberto_cliente, and texto_bar is read
            ' after it; the client's name is added to the combo only if texto_bar is still empty
            ' then.
            verifica = 2
            connection.Close()
            Ver_caixa_aberto_cliente()
            connection.Close()

            If texto_bar = "" Then
                texto_bar = nome
                fr_cliente_cartao.Items.Add(texto_bar)
                fr_cliente_cartao.SelectedIndex = 0
            End If
            fr_cartao_cliente.Text = numero
        Else
            MsgBox("Cartão não vinculado", MsgBoxStyle.Critical, "ERRO")
            fr_cartao_cliente.Focus()
        End If
        connection.Close()

        fr_nome_mat_cartao.Text = Nothing
        ' Runs even when the card was not found, and the entry controls below are enabled in both
        ' cases.
        Busca_vendas_abertas_cliente()

        fr_quantidade_cartao.Enabled = True
        fr_venda_cartao.Enabled = True
        BtnConfirmar.Enabled = True
        BtnEliminar.Enabled = True

        LoadProduBarRecord()
    End Sub

    Private Sub Dgvmovimento_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles Dgvmovimento.CellLeave

        Timer1.Interval = 40000
    End Sub
    Private Sub Fr_cartao_cliente_TextChanged(sender As Object, e As EventArgs) Handles fr_cartao_cliente.TextChanged
        If Trim(fr_cartao_cliente.Text) = Nothing Then
            fr_quantidade_cartao.Enabled = False
            fr_venda_cartao.Enabled = False
            BtnConfirmar.Enabled = False
            BtnEliminar.Enabled = False
            fr_cartao_cliente.Focus()
        End If
    End Sub
    Private Sub Fr_cliente_cartao_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles fr_cliente_cartao.SelectionChangeCommitted
        ' Reset first, so a selection that fails to parse or gets a No answer leaves no earlier
        ' overdue amount behind.
        valor_devendo_caixa_ant = 0
        Dim texto As String = Nothing
        Try
            texto = fr_cliente_cartao.SelectedItem.ToString
        Catch ex As Exception
            Exit Sub
        End Try

        ' InStr finds the "D" of "Dt: ", and starting two characters later lands on the colon.
        ' Substring(2, 10) then skips ": " and takes the ten characters that follow.
        texto = Mid(texto, InStr(1, texto, "Dt: ") + 2, Len(texto))
        Try
            data_caixa = texto.Substring(2, 10)

            ' A leading digit in the extracted part counts as an entry from an earlier caixa with
            ' an unpaid balance, and the user is asked to pay it.
            If IsNumeric(data_caixa.Substring(0, 1)) Then
                Dim myrpt As String = Nothing
                Dim mytitle As String = Nothing
                Dim buttons As MsgBoxStyle = MsgBoxStyle.OkOnly
                Dim response As MsgBoxResult
                myrpt = "Deseja fazer o pagamento do cliente S/N"
                buttons = MsgBoxStyle.YesNo + MsgBoxStyle.Critical
                mytitle = "Pagamentos Atrasados"
                response = MsgBox(myrpt, buttons, mytitle)
                If response = MsgBoxResult.Yes Then
                    Acha_caixa()
                    fr_tot_ger_4.Text = "0,00"
                    fr_tot_pag_4.Text = "0,00"
                    ' The amount is the first space-delimited token after the first colon of the
                    ' item text. It fills the change box and becomes both valor_devendo_caixa_ant
                    ' and fr_tot_pag.
                    Dim valor_devendo_caixa As String = Trim(Split(fr_cliente_cartao.SelectedItem.ToString, ":")(1))
                    valor_devendo_caixa = Split(valor_devendo_caixa, " ")(0)
                    valor_devendo_caixa_ant = 0
                    fr_troco_4.Text = valor_devendo_caixa
                    valor_devendo_caixa_ant = Convert.ToDecimal(valor_devendo_caixa)
                    fr_tot_pag = Convert.ToDecimal(valor_devendo_caixa)

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Prints the lines of the current card, 48 rows per page, based on the row count shown in
    ''' txtCount1.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles fr_imprimir.Click
        Try
            ' A count that is not a number is ignored here and printing goes on; only an actual
            ' zero stops it.
            If CInt(txtCount1.Text) = 0 Then
                Exit Sub
            End If
        Catch ex As Exception

        End Try

        If Trim(fr_cartao_cliente.Text) = Nothing Then
            Exit Sub
        End If
        Timers_false()
        ' The blank test repeats the one above, but this one runs after Timers_false, so every
        ' exit from here on must call Timers_true again.
        If Trim(fr_cartao_cliente.Text) = Nothing Or Trim(fr_cartao_cliente.Text) = "0" Then
            MsgBox("Numero Cartão não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            Timers_true()
            fr_cartao_cliente.Focus()
            Exit Sub
        End If
        connection.Close()
        connection.Open()
        cmd = connection.CreateCommand()
        dr = Nothing
        cmd.CommandText = "select mo_codmat as Codigo ,IF (mo_codmat=0,IF(mo_valor<0,'DEPOSITO',ma_nome)," _
            & "ma_nome) AS Nome, cast(mo_quantidade as DECIMAL(10,0)) as Quantidade ," & vbCrLf _
            & "              cast(mo_valor*mo_quantidade as DECIMAL(10,2)) as Valor,mo_entregue as Entregue, mo_id as Id," _
            & " mo_tipo_pag ,mo_pago,mo_entrada,mo_rebuy,mo_addon,mo_desc from movimento,material where mo_codmat = ma_codmat" _
            & " and ma_status = 'M'  and mo_ma_status = 'M' and mo_cartao = @numero and mo_cx_id = " & caixa_id _
            & " group by mo_id order by mo_id"
        ' The filter uses the numero field set by the last card lookup, not the text typed in
        ' fr_cartao_cliente.
        cmd.Parameters.AddWithValue("@numero", numero)
        Try
            dr = cmd.ExecuteReader()

        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection.Close()
            Timers_true()
            Exit Sub
        End Try
        ' AtualPage and total are reset before Print, and the reader dr is opened before it and
        ' closed only after Print returns, so the page events raised during Print can use them.
        Pagenumber = Int(txtCount1.Text) / 48
        AtualPage = 0
        total = 0
        PrintVendasBar.Print() 'Ativa o evento PrintPage()

        dr.Close()

        connection.Close()
        Timers_true()
        Frm_espera.Close()

    End Sub
    Private Sub Fr_quantidade_cartao_TextChanged(sender As Object, e As EventArgs) Handles fr_quantidade_cartao.TextChanged

        ' Skipped while Inicio is clearing the fields, so a reset does not compute a total from
        ' empty text.
        If InicioTela = True Then
            Exit Sub
        End If
        If Trim(fr_quantidade_cartao.Text) = Nothing Then
            ' Writing "0" raises this event again. The nested run computes with it, and then this
            ' run finishes with the same values.
            fr_quantidade_cartao.Text = 0
        ElseIf Trim(fr_venda_cartao.Text) = Nothing Then
            fr_venda_cartao.Text = "0,00"
        End If
        quant_produc = fr_quantidade_cartao.Text
        preco = fr_venda_cartao.Text
        ' Text is converted to numbers with the current culture. With a comma-decimal culture, 3
        ' and "2,50" give 7,5 in Txt_Total_producto.
        total_produc = quant_produc * preco
        Txt_Total_producto.Text = total_produc

    End Sub

    ''' <summary>
    ''' Refreshes the screen but keeps the current card: the card text is saved, the form is
    ''' reloaded, and the text is restored and re-read through the leave handler.
    ''' </summary>
    Sub Button4_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click
        Dim cartao_temp As String = Nothing
        If Trim(fr_cartao_cliente.Text) = Nothing Then
            Frm_espera.Close()
            Exit Sub
        End If
        cartao_temp = fr_cartao_cliente.Text

        ' Zeroing cartao_atual before the reload makes Inicio do its full reset and not return
        ' early.
        cartao_atual = 0
        Me.FrmVendasBar_Load(sender, e)
        caixa_id = FrmMenuPrincipal.caixa_id
        pri_4 = 1
        Busca_vendas_abertas()
        Busca_material_cartao()
        Try
            fr_cliente_cartao.Items.Clear()
        Catch ex As Exception
        End Try
        fr_cartao_cliente.Text = cartao_temp
        Fr_cartao_cliente_Leave(sender, e)
        LoadVendasBarRecord()
        LoadProduBarRecord()
        Format_Rows_4()

        Frm_espera.Close()
    End Sub

    Private Sub Btn_trocar_caixa_Click(sender As Object, e As EventArgs) Handles Btn_trocar_caixa.Click
        Frm_Caixa_trocar.ShowDialog()
        ' The title is replaced by the main menu's text alone, without the screen suffix that Load
        ' adds.
        Me.Text = FrmMenuPrincipal.Text
    End Sub

    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        ' The context-menu delete reuses the delete button's handler, so both follow the same
        ' rules.
        BtnEliminar_Click_1(sender, e)
    End Sub

    Private Sub Fr_nome_mat_cartao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_nome_mat_cartao.KeyPress
        ' Characters in puntuacaoes are swallowed as they are typed into the material name.
        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub CbxPagoFech_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CbxPagoFech.KeyPress
        ' Any key opens the list, so a payment type is picked from its items.
        CbxPagoFech.DroppedDown = True
    End Sub

    Private Sub DataGridView5_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView5.CellMouseUp

        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' A right click reads the material code from column 0 and loads it with
                ' Ler_material. It then makes that cell current, so the context menu acts on the
                ' clicked row.
                codmat = Convert.ToString(DataGridView5.Rows(e.RowIndex).Cells(0).Value)
                Ler_material()
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                    Exit Sub
                End If
                DataGridView5.CurrentCell = DataGridView5(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Fr_cartao_cliente_Click(sender As Object, e As EventArgs) Handles fr_cartao_cliente.Click
        fr_cartao_cliente.SelectAll()

    End Sub

    Private Sub Fr_venda_cartao_TextChanged(sender As Object, e As EventArgs) Handles fr_venda_cartao.TextChanged

        ' A price that is not a number leaves the quantity and the previous line total in place.
        If Trim(fr_venda_cartao.Text) <> Nothing And Not IsNumeric(fr_venda_cartao.Text) Then
            Exit Sub
        End If
        If Trim(fr_quantidade_cartao.Text) = Nothing Then
            ' Same defaults and the same calculation as the quantity handler, but with no
            ' InicioTela check, so it also runs while Inicio clears the price.
            fr_quantidade_cartao.Text = 0
        ElseIf Trim(fr_venda_cartao.Text) = Nothing Then
            fr_venda_cartao.Text = "0,00"
        End If
        quant_produc = fr_quantidade_cartao.Text
        preco = fr_venda_cartao.Text
        total_produc = quant_produc * preco
        Txt_Total_producto.Text = total_produc

    End Sub

    Private Sub Fr_venda_cartao_KeyPress_1(sender As Object, e As KeyPressEventArgs) Handles fr_venda_cartao.KeyPress
        ' Only digits, the comma and control keys such as Backspace are typed through. Pasted text
        ' can still bypass this, which the IsNumeric check in TextChanged covers.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Information, "ERRO")
        End If
    End Sub
    Sub Busca_material_cartao()
        Dim sql2 As String = Nothing
        Try
            Dim cmd As MySqlCommand = connection.CreateCommand()
            connection.Close()
            connection.Open()
            ' Each item is the first 20 characters of the name, then " - " and the code: code 12
            ' named "CERVEJA LATA" shows as "CERVEJA LATA - 12". Only materials with status M and
            ' a positive code are listed.
            sql2 = "select concat(substring(ma_nome,1,20),' - ',ma_codmat) as nome_cod from material where ma_status = 'M' and ma_codmat > 0 order by ma_nome "
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql2

            Dim Datatable As New DataTable

            'ATRIBBUI DATABASE PARA DATATABLE
            Try
                Datatable.Load(cmd.ExecuteReader)
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

            'set datamember and datasource for combobox
            With fr_nome_mat_cartao
                .DisplayMember = "nome_cod"
                .DataSource = Datatable.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                ' Cleared after binding so the combo does not start with the first material
                ' selected.
                .Text = Nothing
            End With
            cmd.Dispose()
            cmd = Nothing

        Catch myerror As Exception
            Exit Sub
        End Try
        connection.Close()

    End Sub

    Private Sub Fr_cartao_cliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_cartao_cliente.KeyPress
        ' Card numbers accept only digits and control keys; anything else is blocked and a message
        ' is shown.
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Critical, "ERRO")
        End If
    End Sub

End Class
