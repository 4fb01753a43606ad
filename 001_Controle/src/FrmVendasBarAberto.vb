' Runs the bar sales screen for the open cash register. It deletes a sold item from movimento,
' colours the movement grid by status and marks cards with a positive balance, keeps item stock in
' controle_estoque_itens in step with sales, and hands over to other screens. Timer1 repeatedly
' reloads the grids and recolours rows, while Timer2 runs once to reset the entry fields.
' Timers_false and Timers_true wrap user actions so no tick fires during them. Database work uses
' the shared connection and connection1 objects, which the methods here close and reopen before
' each use, plus form-level values such as id, caixa_id and codmat.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Controle.ModuloLOGUsuario
Partial Public Class FrmVendasBar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Win32 SetWindowPos, declared with Integer handles, so window handles are passed as 32-bit
    ''' values.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Private Sub BtnEliminar_Click_1(sender As Object, e As EventArgs) Handles BtnEliminar.Click

        ' Timers stop first so a tick cannot reload the grids or reuse the shared connection
        ' during the confirmation dialogs and the delete; every early exit below restarts them.
        Timers_false()
        ' A value of 0 in us_master blocks deletion for the logged-in user.
        If ModuloLOGUsuario.us_master = 0 Then
            MsgBox("Você não é autorizado")
            Timers_true()
            Exit Sub
        End If

        ' id holds the mo_id of the selected movement row; "0" means nothing is selected.
        If id = "0" Then
            MsgBox("Por favor selecionado o caixa id que quer eliminar ", MsgBoxStyle.Information, "ERRO")
            Timers_true()
            Format_Rows_4()
            Exit Sub
        End If

        Dim vMsg As String = "Excluir a compra do " & vbLf _
                            & "Produto : " & fr_nome_mat_cartao.Text & " do " & vbLf _
                            & "Cliente  : " & fr_cliente_cartao.Text & vbLf _
                            & "Tem Certeza?"
        ' The string "36" becomes the MsgBox Buttons argument, i.e. 4 (Yes/No) plus 32 (question
        ' icon), so the returned value can be compared with vbNo.
        Dim vTitle As String = 36
        Dim vStyle As Short = MsgBox(vMsg, vTitle)
        If vStyle = vbNo Then
            Timers_true()
            Format_Rows_4()
            Exit Sub
        End If

        ' The connection is closed and reopened so the command always starts on a fresh open
        ' connection, whatever state earlier code left it in.
        Dim command As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        command.CommandText = "delete FROM movimento where mo_id = " & id & ";"
        Dim reader As MySqlDataReader
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            ' On a failed delete the fields keep their values and nothing is reloaded.
            MsgBox(ex.Message)
            connection.Close()
            Timers_true()
            Format_Rows_4()
            Exit Sub
        End Try
        connection.Close()
        fr_nome_mat_cartao.Text = ""
        fr_quantidade_cartao.Text = ""
        fr_venda_cartao.Text = "0,00"
        fr_nome_mat_cartao.Focus()
        Busca_vendas_abertas()
        Busca_vendas_abertas_cliente()
        ' Resetting id means a second click needs a new row selection before it deletes again.
        id = 0
        LoadVendasBarRecord()
        LoadProduBarRecord()

        ' An empty card box becomes 0 so CInt does not fail; CInt also normalises the text, e.g.
        ' "007" becomes 7 when written back.
        If fr_cartao_cliente.Text = "" Then
            fr_cartao_cliente.Text = 0
        End If
        cartao_atual = CInt(fr_cartao_cliente.Text)
        fr_cartao_cliente.Text = cartao_atual

        Dim command1 As MySqlCommand = connection1.CreateCommand()
        connection1.Close()
        connection1.Open()
        ' The card number is bound as a parameter, while caixa_id is concatenated into the SQL
        ' text.
        command1.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf And ca_numero = @numero And ca_cx_id = " & caixa_id & ";"
        command1.Parameters.AddWithValue("@numero", numero)
        Dim reader1 As MySqlDataReader
        Try
            reader1 = command1.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            ' A failure here returns before Timers_true, so the timers stay stopped until
            ' something else enables them.
            Exit Sub
        End Try
        connection1.Close()
        connection.Close()
        connection.Open()
        ' Cash is set to "0,00" (comma decimal, matching the other money fields) before Troco_4
        ' runs, and the negated fr_troco_4 value is then written back into fr_dinheiro_4.
        fr_tot_ger_4.Text = total
        fr_dinheiro_4.Text = "0,00"
        Troco_4()
        fr_dinheiro_4.Text = -CDec(fr_troco_4.Text)
        Busca_vendas_abertas()
        Fr_cartao_cliente_Leave(sender, e)
        LoadVendasBarRecord()
        LoadProduBarRecord()
        ' Timer2 is not restarted here, because Timers_true only re-enables Timer1 and Timer3.
        Timers_true()
        Format_Rows_4()


    End Sub
    ''' <summary>
    ''' Colours each Dgvmovimento row by its Situação value ("A" red, "V" moccasin, anything else
    ''' green). For every row whose Saldo is above zero, the row turns red and an UPDATE is appended
    ''' that sets mo_status 'A' on that card's movimento rows for this register. All UPDATEs go to
    ''' MySQL as one batch inside a transaction. Example: rows for cards 5 and 7 with positive
    ''' balances give two statements in strSQL.
    ''' </summary>
    Private Sub Format_Rows_4()
        Dim i As Integer = 0
        Dim vcartao As Integer
        Dim saldo As Decimal
        Dim vstatus As String
        'Abro conexao
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        If ConectarLocal = False Then
            Exit Sub
        End If
        Dim sqlfile2 As System.IO.StreamReader = Nothing

        'Gero a mensagem a ser enviada ao banco
        strSQL = Nothing

        connection.Close()
        connection.Open()
        transaction = connection.BeginTransaction

        i = 0

        Try
            Dim limit As Integer = Dgvmovimento.RowCount - 1   '1 if you have two rows
            For i = 0 To limit
                vstatus = CStr(Dgvmovimento.Rows(i).Cells("Situação").Value)
                saldo = Convert.ToDecimal(Dgvmovimento.Rows(i).Cells("Saldo").Value)
                ' The card cell is read as Decimal and then converted to Int32, so a value like
                ' 12.0 becomes 12.
                vcartao = Convert.ToInt32(Convert.ToDecimal(Dgvmovimento.Rows(i).Cells("Cartao").Value))

                If vstatus = "A" Then
                    ' The colour is only assigned when it differs, so repeated timer calls leave
                    ' already-correct rows unchanged.
                    If Not Dgvmovimento.Rows(i).DefaultCellStyle.BackColor = Color.Red Then
                        Dgvmovimento.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    End If
                ElseIf vstatus = "V" Then
                    If Not Dgvmovimento.Rows(i).DefaultCellStyle.BackColor = Color.Moccasin Then
                        Dgvmovimento.Rows(i).DefaultCellStyle.BackColor = Color.Moccasin
                    End If
                Else
                    If Not Dgvmovimento.Rows(i).DefaultCellStyle.BackColor = Color.Green Then
                        Dgvmovimento.Rows(i).DefaultCellStyle.BackColor = Color.Green
                    End If
                End If

                ' A positive balance overrides the status colour, so such a row ends up red even
                ' when its status is "V".
                If saldo > 0 Then
                    'Adiciono o registro a ser enviado ao Mysql
                    strSQL &= "update movimento,material set mo_status = 'A' " &
                                                                "where mo_codmat = ma_codmat " &
                                                                "and ma_status = 'M' " &
                        "and mo_ma_status = 'M' " &
                                                                "and mo_cartao = " & vcartao & " " &
                                      "and mo_cx_id =  " & caixa_id & ";"
                    If Not Dgvmovimento.Rows(i).DefaultCellStyle.BackColor = Color.Red Then
                        Dgvmovimento.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    End If
                End If

            Next


            ' When no row has a positive balance, strSQL is Nothing. Any error from running it
            ' then falls to the bare Catch and is ignored, and the transaction still commits.
            Try
                Dim command As MySqlCommand = New MySqlCommand(strSQL, connection, transaction)
                command.ExecuteNonQuery()
            Catch ex As MySqlException When strSQL IsNot Nothing
                Throw
            Catch ex As Exception

            End Try


            transaction.Commit()

        Catch ex As MySqlException

            transaction.Rollback()


        End Try

        connection.Close()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' caixa_id is copied from the menu form on every tick, so a register opened or closed
        ' there is picked up here.
        caixa_id = FrmMenuPrincipal.caixa_id
        ' The menu's screen title text is how this tick recognises that no register is open. It
        ' then clears the grids and disables entry controls, like Sem_caixa, but also disables
        ' Btn_atualizar and runs the card-leave handler.
        If FrmMenuPrincipal.Nome_tela = "ERRO 101: Não existe caixa aberto" Then
            'Inibir campo s de venda de bar
            Dgvmovimento.DataSource = Nothing
            DataGridView5.DataSource = Nothing
            fr_cartao_cliente.Enabled = False
            fr_quantidade_cartao.Enabled = False
            fr_venda_cartao.Enabled = False
            BtnConfirmar.Enabled = False
            BtnEliminar.Enabled = False
            altera_caixa = 0
            CbxPagoFech.Enabled = False
            LoadVendasBarRecord()
            LoadProduBarRecord()
            Btn_atualizar.Enabled = False
            Timer2.Enabled = False
            Fr_cartao_cliente_Leave(sender, e)
            Exit Sub

        End If
        fr_cartao_cliente.Enabled = True
        Btn_atualizar.Enabled = True
        CbxPagoFech.Enabled = True
        Busca_vendas_abertas()


        LoadVendasBarRecord()
        LoadProduBarRecord()
        ' Rows are recoloured after the reloads, because reloading the grid data resets row
        ' styles.
        Format_Rows_4()



        ' When msg_pri is 2, the alert is shown once, the timer interval becomes 50000 ms, and
        ' msg_pri drops to 1 so the alert does not repeat on later ticks.
        If msg_pri = 2 Then
            MsgBox("Alerta: Você deve Cadastrar no Rebuy de numero: " & wnr_rebuy & " porque vendeu Rebuy como AddOn sua Tela Trava enquando não arrumar")
            Timer1.Interval = 50000
            msg_pri = 1
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' A one-shot reset: with a register open, it clears the entry fields, reloads the data, and
    ''' then disables Timer2 itself, so it runs again only when something re-enables it.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        caixa_id = FrmMenuPrincipal.caixa_id
        If FrmMenuPrincipal.caixa_id = 0 Then
            Sem_caixa()
            Exit Sub

        End If

        fr_cartao_cliente.Enabled = True
        CbxPagoFech.Enabled = True

        fr_cartao_cliente.Text = String.Empty
        fr_cliente_cartao.Items.Clear()
        CbxPagoFech.Text = ""
        fr_nome_mat_cartao.Text = ""
        fr_quantidade_cartao.Text = ""
        fr_venda_cartao.Text = "0,00"
        Format_Rows_4()
        Busca_vendas_abertas()
        ' pri_4 and msg_re are set just before the calls that follow, which read them as form
        ' state.
        pri_4 = 1
        Busca_material_cartao()
        LoadVendasBarRecord()
        LoadProduBarRecord()

        msg_re = 1
        Button4_Click(sender, e)
        Timer2.Enabled = False
        fr_cartao_cliente.Focus()

    End Sub

    ''' <summary>
    ''' Disables the sale entry and confirm/delete controls and clears both grids when no register
    ''' is open; called from Timer2_Tick when caixa_id is 0.
    ''' </summary>
    Public Sub Sem_caixa()

        'Inibir campo s de venda de bar
        Dgvmovimento.DataSource = Nothing
        DataGridView5.DataSource = Nothing
        fr_cartao_cliente.Enabled = False
        fr_quantidade_cartao.Enabled = False
        fr_venda_cartao.Enabled = False
        BtnConfirmar.Enabled = False
        BtnEliminar.Enabled = False
        altera_caixa = 0
        CbxPagoFech.Enabled = False
        LoadVendasBarRecord()
        LoadProduBarRecord()
        Timer2.Enabled = False
    End Sub
    ''' <summary>
    ''' Runs when either box gains focus and selects all text in both boxes that have no selection,
    ''' so typing replaces the whole value instead of adding to it.
    ''' </summary>
    Public Sub CopyAllMyText()

        If fr_dinheiro_4.SelectionLength = 0 Then
            fr_dinheiro_4.SelectAll()
        End If
        If fr_quantidade_cartao.SelectionLength = 0 Then
            fr_quantidade_cartao.SelectAll()
        End If
    End Sub
    Private Sub Fr_dinheiro_4_GotFocus(sender As Object, e As EventArgs) Handles fr_dinheiro_4.GotFocus
        CopyAllMyText()
    End Sub

    Private Sub Fr_quantidade_cartao_GotFocus(sender As Object, e As EventArgs) Handles fr_quantidade_cartao.GotFocus
        CopyAllMyText()
    End Sub

    ''' <summary>
    ''' Stops all three timers; Timers_true restarts only Timer1 and Timer3.
    ''' </summary>
    Public Sub Timers_false()
        Timer1.Enabled = False
        Timer2.Enabled = False
        Timer3.Enabled = False
    End Sub
    Public Sub Timers_true()
        Timer1.Enabled = True
        Timer3.Enabled = True
    End Sub

    ''' <summary>
    ''' Subtracts the quantity in fr_quantidade_cartao from the stock row with the latest dce_data
    ''' for codmat. When alte_compra is 1, qtd_compra_ant is added back first. Example: stock 10,
    ''' previous quantity 3, new quantity 5 gives 13 - 5 = 8. permitir_venda ends as 1 only when the
    ''' user declines an over-stock sale.
    ''' </summary>
    Public Sub Menos_qtd_productos()

        dce_estoque = 0
        permitir_venda = 0

        Dim command As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        command.CommandText = ""
        ' The latest date comes back as dd-mm-yyyy text; it is later split into parts to rebuild a
        ' yyyy-mm-dd literal for the lookups.
        command.CommandText = "Select DATE_FORMAT(max(dce_data),'%d-%m-%Y') as Data " &
                                     "FROM controle_estoque_itens " &
                                     "where dce_codmat = '" & codmat & "'"
        Dim reader As MySqlDataReader
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim dadata As String
        dadata = ""

        If reader.Read Then
            If IsDBNull(reader!Data) = False Then
                dadata = reader!Data
            End If
        End If
        connection.Close()
        ' When the item has no stock rows, nothing is changed and permitir_venda stays 0.
        If dadata = "" Then
            Exit Sub
        End If
        ' The text goes through DTP_Data and is read back, then Convert.ToDateTime parses the
        ' control's text using the current culture.
        DTP_Data.Text = dadata
        Dim dia As String, mes As String, ano As String
        dia = ""
        mes = ""
        ano = ""
        dadata = DTP_Data.Text
        dia = Format(Convert.ToDateTime(dadata), "dd")
        mes = Format(Convert.ToDateTime(dadata), "MM")
        ano = Format(Convert.ToDateTime(dadata), "yyyy")

        connection.Open()
        command.CommandText = ""
        command.CommandText = "Select dce_estoque from controle_estoque_itens " &
                                      " where dce_codmat = '" & codmat & "' AND dce_data='" & ano & "-" & mes & "-" & dia & "'"
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If reader.Read Then
            If IsDBNull(reader!dce_estoque) = False Then
                dce_estoque = reader!dce_estoque
            End If
        End If

        connection.Close()

        Dim qtd_rateio As Integer = 0
        ' Empty or non-numeric quantity text makes CInt throw here, after the reads and before any
        ' update.
        qtd_rateio = CInt(fr_quantidade_cartao.Text)
        If alte_compra = 1 Then
            dce_estoque = qtd_compra_ant + dce_estoque
        End If
        If qtd_rateio > dce_estoque Then
            Dim vMsg As String = "Têm " & dce_estoque & "  " & nomemat & " em estoque, tem certeza de fazer essa venda?"
            ' "20" is passed as the MsgBox style: 4 (Yes/No) plus 16 (critical icon).
            Dim vTitle As String = 20
            Dim vStyle As Short = MsgBox(vMsg, vTitle)
            If vStyle = vbNo Then
                dce_estoque = 0
                qtd_rateio = 0
                permitir_venda = 1
                Exit Sub
            End If
        End If

        ' The result may go negative when the user confirms an over-stock sale, e.g. 2 in stock
        ' minus 5 sold leaves -3.
        dce_estoque = dce_estoque - qtd_rateio

        connection.Close()
        connection.Open()

        command.CommandText = " "
        command.CommandText = "update controle_estoque_itens " &
                                      "set dce_estoque = " & dce_estoque &
                                      " where dce_codmat = '" & codmat & "' AND dce_data='" & ano & "-" & mes & "-" & dia & "'"

        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        connection.Close()

        dce_estoque = 0
        qtd_rateio = 0

    End Sub

    ''' <summary>
    ''' Returns stock for codmat by adding qtd_compra_ant to the row at the item's latest dce_data,
    ''' with no confirmation. Example: stock 8 and qtd_compra_ant 3 write 11. It exits without
    ''' changes when the item has no stock rows.
    ''' </summary>
    Public Sub Vota_qtd_productos()

        dce_estoque = 0

        Dim command As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        command.CommandText = ""
        command.CommandText = "Select DATE_FORMAT(max(dce_data),'%d-%m-%Y') as Data " &
                                     "FROM controle_estoque_itens " &
                                     "where dce_codmat = '" & codmat & "'"
        Dim reader As MySqlDataReader
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim dadata As String
        dadata = ""

        If reader.Read Then
            If IsDBNull(reader!Data) = False Then
                dadata = reader!Data
            End If
        End If
        connection.Close()
        If dadata = "" Then
            Exit Sub
        End If


        Dim dia As String, mes As String, ano As String
        dia = ""
        mes = ""
        ano = ""
        ' The date comes from the query above and passes through DTP_Data, as in
        ' Menos_qtd_productos.
        DTP_Data.Text = dadata
        dadata = DTP_Data.Text
        dia = Format(Convert.ToDateTime(dadata), "dd")
        mes = Format(Convert.ToDateTime(dadata), "MM")
        ano = Format(Convert.ToDateTime(dadata), "yyyy")

        connection.Open()
        command.CommandText = ""
        command.CommandText = "Select dce_estoque from controle_estoque_itens " &
                                      " where dce_codmat = '" & codmat & "' AND dce_data='" & ano & "-" & mes & "-" & dia & "'"
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If reader.Read Then
            If IsDBNull(reader!dce_estoque) = False Then
                dce_estoque = reader!dce_estoque
            End If
        End If

        connection.Close()

        Dim qtd_rateio As Integer = 0
        ' Unlike Menos_qtd_productos, this adds back regardless of alte_compra.
        dce_estoque = qtd_compra_ant + dce_estoque

        connection.Close()
        connection.Open()

        command.CommandText = " "
        command.CommandText = "update controle_estoque_itens " &
                                      "set dce_estoque = " & dce_estoque &
                                      " where dce_codmat = '" & codmat & "' AND dce_data='" & ano & "-" & mes & "-" & dia & "'"

        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        connection.Close()

        dce_estoque = 0
        qtd_rateio = 0

    End Sub

    ''' <summary>
    ''' This form is closed and the target default instance is disposed, so ShowDialog opens a
    ''' freshly created instance, from the menu once this form's modal loop has ended.
    ''' </summary>
    Private Sub Btn_Cliente_Click(sender As Object, e As EventArgs) Handles Btn_Cliente.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmClientes.Dispose()
        FrmClientes.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmClientes.ShowDialog()))
    End Sub

    ''' <summary>
    ''' Same hand-over pattern as Btn_Cliente_Click, targeting FrmProdutos.
    ''' </summary>
    Private Sub Btn_Produtos_Click(sender As Object, e As EventArgs) Handles Btn_Produtos.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmProdutos.Dispose()
        FrmProdutos.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmProdutos.ShowDialog()))
    End Sub

    Private Sub Btn_Vincular_cartao_Click(sender As Object, e As EventArgs) Handles Btn_Vincular_cartao.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmVincularCartao.Dispose()
        FrmVincularCartao.Close()
        Try
            ' The form is sized to the primary monitor but placed at the origin of
            ' Screen.AllScreens(0), then maximized.
            FrmVincularCartao.Size = Windows.Forms.SystemInformation.PrimaryMonitorSize
            FrmVincularCartao.WindowState = FormWindowState.Normal
            FrmVincularCartao.Location = New Point(0, 0)

            FrmVincularCartao.FormBorderStyle = FormBorderStyle.Fixed3D
            ' hWndInsertAfter 0 places the window at the top of the Z-order, and SWP_SHOWWINDOW
            ' makes TaskBarHwnd visible; the Win32 return value (non-zero on success) is only
            ' written to debug output.
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))
            Dim monitor As Screen = Screen.AllScreens(0)

            FrmVincularCartao.StartPosition = FormStartPosition.Manual
            FrmVincularCartao.Location = monitor.Bounds.Location + New Point(0, 0)
            FrmVincularCartao.WindowState = FormWindowState.Maximized

            FrmVincularCartao.Location = New Point(0, 0)
        Catch ex As Exception
            ' If any sizing step throws, the form is still maximized at the origin before being
            ' shown.
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        End Try

        Frm_espera.Close()
        ' An exception from posting the call is swallowed, so the menu simply stays without the
        ' new dialog.
        Try
            FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVincularCartao.ShowDialog()))
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Btn_incluir_torneio_Click(sender As Object, e As EventArgs) Handles Btn_incluir_torneio.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmIncluirTorneio.Dispose()
        FrmIncluirTorneio.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmIncluirTorneio.ShowDialog()))
    End Sub

    Private Sub Btn_torneios_Click(sender As Object, e As EventArgs) Handles Btn_torneios.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmTorneio.Dispose()
        FrmTorneio.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmTorneio.ShowDialog()))
    End Sub

    Private Sub Btn_Fichas_Click(sender As Object, e As EventArgs) Handles Btn_Fichas.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmFicha.Dispose()
        FrmFicha.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFicha.ShowDialog()))
    End Sub

    Private Sub Btn_Cartaoes_abertos_Click(sender As Object, e As EventArgs) Handles Btn_Cartaoes_abertos.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmFechamento.Dispose()
        FrmFechamento.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFechamento.ShowDialog()))
    End Sub

    Private Sub Btn_ranking_Click(sender As Object, e As EventArgs) Handles Btn_ranking.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmRanking.Dispose()
        FrmRanking.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRanking.ShowDialog()))
    End Sub

    Private Sub Btn_controle_estoque_Click(sender As Object, e As EventArgs) Handles Btn_controle_estoque.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        Frm_Controle_Estoque.Dispose()
        Frm_Controle_Estoque.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() Frm_Controle_Estoque.ShowDialog()))
    End Sub
    ''' <summary>
    ''' Fills fr_cliente_cartao with the cards of the current register joined to their clients, then
    ''' opens the drop-down. Display and value are the same text: with a nickname A, name N and card
    ''' 12 it reads "A-N  -  12", without a nickname "N  -  12". Rows are ordered by name, then card
    ''' number.
    ''' </summary>
    Private Sub Buscar_cliente()

        ' Items can only be cleared while the combo is unbound; a bound combo keeps its old list
        ' until the new DataSource replaces it.
        If fr_cliente_cartao.DataSource Is Nothing Then
            fr_cliente_cartao.DataSource = Nothing
            fr_cliente_cartao.Items.Clear()
        End If

        ' LightGray is applied only when the colour differs.
        If fr_cliente_cartao.BackColor <> Color.LightGray Then
            fr_cliente_cartao.BackColor = Color.LightGray
        End If

        Dim sql_string As String = Nothing
        Dim dtable As New DataTable
        Dim cmd As MySqlCommand
        Try
            cmd = connection.CreateCommand()
            connection.Close()
            connection.Open()
            sql_string = "select if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,'  -  ',ca_numero) ,concat (cl_nome,'  -  ',ca_numero)) as Cliente " &
                        "  from cartao,cliente where  ca_cpf = cl_cpf " &
                        "and ca_cx_id = " & FrmMenuPrincipal.caixa_id & "  order by cl_nome,ca_numero"
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql_string
            dtable.Load(cmd.ExecuteReader)

            With fr_cliente_cartao
                .DataSource = dtable.DefaultView
                .DisplayMember = "Cliente"
                .ValueMember = "Cliente"
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.ListItems

                ' Clearing Text after binding stops the first client from appearing pre-selected.
                .Text = ""

            End With
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            ' Any query or binding error leaves the combo as it was and skips opening the
            ' drop-down.
            Exit Sub
        End Try
        fr_cliente_cartao.DroppedDown = True

    End Sub

End Class
