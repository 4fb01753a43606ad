' Handles the card side of the chips screen. When a card number is typed or a row of the
' open-sales grid is clicked, it finds the card and its customer for the current cashier session,
' shows the customer's exit and entry flags and available credit, and lists unpaid chip debts from
' earlier sessions in the customer combo. It then refreshes the open sales, the closing totals and
' the row counters. Form-level fields such as numero, nome, cpf, verifica, texto_ficha and
' caixa_id carry state between these handlers and Ver_caixa_aberto_cliente, which needs verifica
' and cpf set before it runs. The refresh timers are stopped while a card is handled and are
' turned back on by other handlers, because a tick of Timer_Atualizar_vendas reruns this same card
' lookup through Button4_Click.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient 'bibliotecas importadas para uso das consultas do MYSQL
Imports System
Imports System.Security.Cryptography
Imports System.IO.Ports
Imports System.Threading
Imports System.Text.RegularExpressions
Imports MySql.Data
Partial Public Class FrmFicha
    Inherits System.Windows.Forms.Form
    'Classe Ficha

    Private Sub Fr_cartao_cliente_6_Leave(sender As Object, e As EventArgs) Handles fr_cartao_cliente_6.Leave
        'Acontece ao sair do campo do formulario
        If Trim(fr_cartao_cliente_6.Text) <> Nothing Then
            ' The timers are stopped before the lookup. Timer_Atualizar_vendas_Tick calls
            ' Button4_Click, which calls this handler again, so a tick in the middle of the work
            ' would start the same lookup twice. On an empty card they are restarted further down
            ' through Timers_true.
            Timers_false() 'Desabilita timer abaixo
            Timer4.Enabled = False 'Timer dos lançadores
            Timer_Atualizar_vendas.Enabled = False 'timer atualizar grid se baixar opcao no campo baixar vai habilitar o timer apos o uso
            Timer3.Enabled = False 'timer d produtos
            Timer2.Enabled = False 'timers do campo convenio
        End If

        ' When the main menu's session id is zero, nothing is queried and the handler ends here.
        If FrmMenuPrincipal.caixa_id = 0 Then
            Exit Sub
        End If

        Dim cm1 = connection.CreateCommand() 'comando de conexao array
        Dim DT1 As MySqlDataReader = Nothing 'leitor array
        ' The shared connection is reset before each command so that a reader left open by an
        ' earlier call cannot block ExecuteReader. MySQL allows only one open reader per
        ' connection.
        connection.Close()
        connection.Open() 'Abertura de conexao com banco de dados

        numero = fr_cartao_cliente_6.Text 'carrega text digitado no campo manual para variavel auxiliar
        TxtLimiteCred.Text = (0)

        ' A blank card only refreshes the grids and counters for the session and restarts the
        ' timers. It does not select any customer.
        If Trim(numero) = "" Then 'verifica se campo esta vazio, se estiver vazio, entao ira atualizar conta do caixa
            Busca_vendas_abertas_cliente_6() 'chama funcao
            Fazer_fechamento()
            LoadRecord()
            LoadRecord1()
            Timers_true()

            Exit Sub
        End If

        ' The card must belong to the current session (ca_cx_id) and must join to a customer
        ' through the cpf. If either condition fails, no row comes back and the "not linked"
        ' branch runs.
        cm1.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = @caixa_id;"
        cm1.Parameters.Clear()
        cm1.Parameters.AddWithValue("@numero", numero)
        cm1.Parameters.AddWithValue("@caixa_id", caixa_id)
        Try
            DT1 = cm1.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection.Close()
            Exit Sub
        End Try

        If DT1.Read Then
            numero = DT1("ca_numero")
            nome = DT1("cl_nome")
            cpf = DT1("cl_cpf")
            cl_pode_sair = DT1("cl_pode_sair")
            ' Carreg is True only for the span in which the two check boxes are set from the
            ' database, and it is set back to False right after.
            Carreg = True
            ' A stored value of 1 checks the box. Any other value clears it.
            If cl_pode_sair = 1 Then
                ChkNaoPodeSair.Checked = True
            Else
                ChkNaoPodeSair.Checked = False
            End If
            cl_pode_entrar = DT1("cl_pode_entrar")
            If cl_pode_entrar = 1 Then
                ChkNaoPodeEntrar.Checked = True
            Else
                ChkNaoPodeEntrar.Checked = False
            End If
            Carreg = False

            ' The credit box stays at 0 unless VerificarDividasCliente succeeds. Any exception
            ' from it is ignored and leaves the 0 in place.
            TxtLimiteCred.Text = (0)
            Try
                LimiteCredito.VerificarDividasCliente(cpf, numero)
                TxtLimiteCred.Text = LimiteCredito.CLiCreditoDispo
            Catch myerror As Exception
                Exit Try
            End Try

            texto_ficha = ""
            ' verifica = 4 makes Ver_caixa_aberto_cliente look only at chip ('F') debts and list
            ' them in the combo instead of showing a message box.
            verifica = 4
            'Bloco utilizado para ativar o metodo de pesquisa da variavel ficha_modalidades
            connection.Close()
            connection.Open()
            Ver_caixa_aberto_cliente() 'MESSAGEBOX DO SISTEMA
            connection.Close()
            connection.Open()

            ' Ver_caixa_aberto_cliente sets texto_ficha only when an earlier debt exists. An empty
            ' value therefore means no debt, and the combo just shows the customer name on a white
            ' background.
            If Trim(texto_ficha) = Nothing Then
                texto_ficha = nome
                fr_cliente_cartao_6.Items.Add(texto_ficha)
                fr_cliente_cartao_6.SelectedIndex = 0
                fr_cliente_cartao_6.BackColor = Color.White
            End If
        Else
            ' For an unknown card, the box is cleared and the grids are refreshed. The timers
            ' stopped above are not restarted on this path.
            MsgBox("Cartão não vinculado", vbCritical, "ERRO")
            fr_cartao_cliente_6.Text = Nothing
            fr_cartao_cliente_6.Focus()

            Busca_vendas_abertas_cliente_6()
            Fazer_fechamento()
            LoadRecord()
            LoadRecord1()

            fr_cartao_cliente_6.Focus()

            Exit Sub
        End If

        connection.Close()
        connection.Open()

        Try
            ' The card is read again from the text box and the same load is repeated. The box is
            ' then rewritten with the number returned by the database, and the handler ends with
            ' the grid refresh. An exception anywhere in this block is caught and ignored.
            numero = fr_cartao_cliente_6.Text
            connection.Close()
            connection.Open()
            cm1.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = @caixa_id;"
            cm1.Parameters.Clear()
            cm1.Parameters.AddWithValue("@numero", numero)
            cm1.Parameters.AddWithValue("@caixa_id", caixa_id)
            DT1 = cm1.ExecuteReader()
            If DT1.Read Then
                numero = DT1("ca_numero")
                nome = DT1("cl_nome")
                cpf = DT1("cl_cpf")
                cl_pode_sair = DT1("cl_pode_sair")
                Carreg = True
                If cl_pode_sair = 1 Then
                    ChkNaoPodeSair.Checked = True
                Else
                    ChkNaoPodeSair.Checked = False
                End If
                cl_pode_entrar = DT1("cl_pode_entrar")
                If cl_pode_entrar = 1 Then
                    ChkNaoPodeEntrar.Checked = True
                Else
                    ChkNaoPodeEntrar.Checked = False
                End If
                Carreg = False

                TxtLimiteCred.Text = 0
                Try
                    LimiteCredito.VerificarDividasCliente(cpf, numero)
                    TxtLimiteCred.Text = LimiteCredito.CLiCreditoDispo
                Catch myerror As Exception
                    Exit Try
                End Try

                verifica = 4
                'Bloco utilizado para ativar o metodo de pesquisa da variavel ficha_modalidades
                connection.Close()
                connection.Open()
                Ver_caixa_aberto_cliente() 'MESSAGEBOX DO SISTEMA
                connection.Close()
                connection.Open()

                If Trim(texto_ficha) = Nothing Then
                    texto_ficha = nome
                    fr_cliente_cartao_6.Items.Add(texto_ficha)
                    fr_cliente_cartao_6.SelectedIndex = 0
                End If

                fr_cartao_cliente_6.Text = numero
            Else
                MsgBox("Error: Cartão não vinculado")
                fr_cartao_cliente_6.Text = Nothing
                fr_cartao_cliente_6.Focus()
            End If

            'Conexão reativada, pois no retorno da leitura, acontecia o fechamento dela, causando erros nos numeros passado para função abaixo.
            connection.Close()
            connection.Open()

            ' The order matters. The customer's open sales load first, the closing totals are
            ' computed next, and the counters read the row counts of the refilled grids last.
            Busca_vendas_abertas_cliente_6()
            Fazer_fechamento()
            LoadRecord()
            LoadRecord1()
        Catch myerror As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The closing totals are recomputed each time the open-sales grid is re-sorted.
    ''' </summary>
    Private Sub DataGridView8_Sorted(sender As Object, e As EventArgs) Handles DataGridView8.Sorted
        Fazer_fechamento()
    End Sub

    ''' <summary>
    ''' Refreshes the whole form, but only when fr_nome_mat_cartao_6 is not blank. The card number
    ''' is saved before FrmFicha_Load runs and restored afterwards. For example, "15" becomes 15,
    ''' the form reloads, the box is set back to "15" and the Leave handler looks that card up
    ''' again.
    ''' </summary>
    Public Sub Button4_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click
        If Trim(fr_nome_mat_cartao_6.Text) = Nothing Then
            Exit Sub
        End If
        Dim lc_cartao As Integer = 0
        If Trim(fr_cartao_cliente_6.Text) <> Nothing Then
            ' The card text is converted to Integer here, so the card box must hold digits only.
            lc_cartao = fr_cartao_cliente_6.Text
        End If

        FrmFicha_Load(sender, e)
        ' Timer2 is switched off after the reload, so it stays off even if FrmFicha_Load turned it
        ' on.
        Timer2.Enabled = False

        ' An Integer compared with Nothing is compared with 0, so a blank card, or card 0, is not
        ' restored.
        If lc_cartao <> Nothing Then
            fr_cartao_cliente_6.Text = lc_cartao
            Fr_cartao_cliente_6_Leave(sender, e)
        End If
        FecharLocalConexoes()
        Relatorio_vendas()
        Fazer_fechamento()
    End Sub

    Private Sub Btn_trocar_caixa_Click(sender As Object, e As EventArgs) Handles Btn_trocar_caixa.Click
        ' After the session is switched in the dialog, the window title is copied from the main
        ' menu.
        Frm_Caixa_trocar.ShowDialog()
        Me.Text = FrmMenuPrincipal.Text
    End Sub

    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        ' The delete runs first, and then a full refresh reloads the grids and the current card.
        Bt_exclui_6_Click(sender, e)
        Button4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Looks for unpaid debts that the customer has from earlier sessions. With verifica = 1 it
    ''' checks bar, tournament and chip debts and shows a message for the first one found. With
    ''' verifica = 4 it checks chip debts only and adds one combo line per session, plus a total
    ''' line. Callers set verifica and cpf before calling.
    ''' </summary>
    Private Sub Ver_caixa_aberto_cliente()
        Dim command As MySqlCommand = connection1.CreateCommand
        Dim DT As MySqlDataReader = Nothing
        Dim lista_modulos As String = Nothing
        If verifica = 1 Then
            lista_modulos = "'M','T','F'"
        End If
        If verifica = 4 Then
            'Limpar sel
            fr_cliente_cartao_6.DataSource = Nothing
            fr_cliente_cartao_6.DisplayMember = Nothing
            fr_cliente_cartao_6.Items.Clear()
            lista_modulos = "'F'" 'Apenas status de fichas
        End If
        texto_bar = Nothing
        texto_torneio = Nothing
        texto_ficha = Nothing
        caixa_id_pg = Nothing
        cartao_id_pg = Nothing
        ' cpf_ant keeps the cpf that this search was made for.
        cpf_ant = cpf
        ' This search runs on connection1, so it does not disturb the reader state of the main
        ' connection.
        connection1.Close()
        connection1.Open()
        ' Only debts from earlier sessions count (mo_cx_id < @caixa_id), and rows whose mo_status
        ' is 'F' are left out. Rows are grouped per customer, type and session, so each earlier
        ' session with a debt gives one row. lista_modulos is built into the SQL text, so it must
        ' come only from the fixed lists set above.
        command.CommandText = "SELECT mo_cartao as Cartao, cx_data as Data, mo_ma_status as Tipo, cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, cl_nome as Cliente, mo_status as 'Situação' FROM(movimento, caixa, cliente) where mo_cpf = @cpf and mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_cx_id < @caixa_id and mo_ma_status in (" + lista_modulos + ") and mo_status <> 'F' group by mo_cpf,mo_ma_status,mo_cx_id order by mo_cpf,mo_cx_id,mo_ma_status,mo_id"
        command.Parameters.AddWithValue("@cpf", If(cpf, ""))
        command.Parameters.AddWithValue("@caixa_id", caixa_id)

        Dim Sair As Integer = 0
        Dim Tot1 As Decimal = 0
        Try
            DT = command.ExecuteReader()
        Catch myerror As Exception
            MessageBox.Show(myerror.Message(), "Gestão de Fichas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' Rows are read until the reader has no more. With verifica = 1 the loop also stops at the
        ' first row that shows a positive balance.
        Do Until Sair = 1
            Try
                If DT.Read() Then
                    Pendencia = CStr(DT.Item("Total"))
                    Pago = CStr(DT.Item("Pago"))
                    devolvidas = CStr(DT.Item("devol"))
                    tipo1 = DT.Item("Tipo")
                    data = DT.Item("Data")
                    nome = DT.Item("Cliente")
                    ' The balance is Total minus Pago and devol. For example, 150.00 - (100.00 +
                    ' 20.00) = 30.00, which is above zero, so the row is reported. A fully paid
                    ' row gives 0 and is skipped.
                    Pendencia = (Pendencia - (Pago + devolvidas))
                    If Pendencia > 0 Then
                        ' The stored type codes are turned into the labels used in the messages
                        ' and combo lines.
                        If tipo1 = "M" Then
                            tipo1 = "BAR"
                        End If
                        If tipo1 = "T" Then
                            tipo1 = "Torneio"
                        End If
                        If tipo1 = "F" Then
                            tipo1 = "Fichas"
                        End If
                        If verifica = 1 Then
                            MsgBox("Cliente: " + nome + " Possui Pendencia no: " + tipo1 + " Dia: " + data)
                            Sair = 1
                            Exit Do
                        End If
                        If verifica = 4 And tipo1 = "Fichas" Then
                            ' Each session with a chip debt adds a line showing the name, the
                            ' amount and the date. Index 0 stays selected, the background turns
                            ' red, and the amount is added to Tot1.
                            texto_ficha = nome + " Cta.de : " & Pendencia & " Dt: " + data
                            fr_cliente_cartao_6.Items.Add(texto_ficha)
                            fr_cliente_cartao_6.SelectedIndex = 0
                            fr_cliente_cartao_6.BackColor = Color.Red
                            Tot1 = Tot1 + Pendencia
                        End If
                    End If
                Else
                    Sair = 1
                    Exit Do
                End If
            Catch ex As MySqlException
                ' A MySQL error on a single row is shown, and reading continues with the loop.
                MsgBox("Error: " & ex.ToString())
            End Try
        Loop

        ' With debts of 30 and 45, a "Total geral: 75" line is appended. With no debt, the
        ' background goes back to WhiteSmoke and the caller adds the plain name.
        If Tot1 > 0 And verifica = 4 Then
            texto_ficha = nome + " Total geral: " & Tot1
            fr_cliente_cartao_6.Items.Add(texto_ficha)
            fr_cliente_cartao_6.SelectedIndex = 0
            fr_cliente_cartao_6.BackColor = Color.Red
        Else
            fr_cliente_cartao_6.BackColor = Color.WhiteSmoke
        End If

        connection1.Close()
        connection1.Open()
    End Sub

    ''' <summary>
    ''' On a right click, the clicked row becomes the current cell, and its code and Id are stored.
    ''' If reading them fails, for example on a header row, the handler ends before touching the
    ''' log. The LogExclusao fields are then filled from the clicked row for a later deletion
    ''' record.
    ''' </summary>
    Private Sub DataGridView9_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView9.CellMouseUp

        Try
            If e.Button = MouseButtons.Right Then 'det mouse Button is Right click Button then..
                codmat = CStr(DataGridView9.Rows(e.RowIndex).Cells(0).Value)
                id = CStr(DataGridView9.Rows(e.RowIndex).Cells("Id").Value)
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Return
                Me.DataGridView9.CurrentCell = DataGridView9(e.ColumnIndex, e.RowIndex)
            End If
        Catch myerror As Exception
            Exit Sub
        End Try
        ' The log fields are reset first. Any fields after one that fails to read keep the values
        ' this reset gave them.
        LogExclusao.LimparVariableLogExc()
        Try
            LogExclusao.lg_modudo = "F" 'ficha = F
            LogExclusao.lg_cliente = cpf
            LogExclusao.lg_usuario = USUARIO
            LogExclusao.lg_datahora = Now
            LogExclusao.lg_tipotransac = DataGridView9.Rows(e.RowIndex).Cells("Nome").Value
            LogExclusao.lg_quantidade = DataGridView9.Rows(e.RowIndex).Cells("Qtdade").Value
            ' lg_valor is always recorded as 1 here.
            LogExclusao.lg_valor = 1
            LogExclusao.lg_valfinanceiro = DataGridView9.Rows(e.RowIndex).Cells("Vl.Financeiro").Value
            LogExclusao.lg_pago = DataGridView9.Rows(e.RowIndex).Cells("Pago").Value
            LogExclusao.lg_tip_pag = DataGridView9.Rows(e.RowIndex).Cells("mo_tipo_pag").Value 'mo_tipo_pag
            LogExclusao.lg_devol = DataGridView9.Rows(e.RowIndex).Cells("Devol").Value
            LogExclusao.lg_receber = DataGridView9.Rows(e.RowIndex).Cells("Receb").Value

        Catch myerror As Exception
            Exit Try 'Possibilidade ter exit try para avançar neste caso.
        End Try
    End Sub

    Private Sub Fr_devolvidas_6_TextChanged(sender As Object, e As EventArgs) Handles fr_devolvidas_6.TextChanged
        ' The change is recalculated on every edit, and a blank box is shown as "0".
        Troco_6()
        If fr_devolvidas_6.Text = "0" Or Trim(fr_devolvidas_6.Text) = Nothing Then
            fr_devolvidas_6.Text = "0"
        End If
    End Sub

    Private Sub Fr_valor_6_TextChanged(sender As Object, e As EventArgs) Handles fr_valor_6.TextChanged
        ' A zero caixa_id_pg uses the normal closing calculation. Otherwise, the change against an
        ' earlier session's total is fr_tot_pag - (valor - pago + devol), rounded by CInt. For
        ' example, 100 - (80 - 20 + 10) = 30.
        If caixa_id_pg = 0 Then
            Troco_6() 'fazer calculo com os valores do fechamento
        Else
            Dim valor_pg As Decimal = 0
            Dim Devol_pg As Decimal = 0
            Dim Pago_pg As Decimal = 0

            If Trim(fr_valor_6.Text) <> Nothing Then
                Decimal.TryParse(fr_valor_6.Text, valor_pg)
            End If
            If Trim(fr_devolvidas_6.Text) <> Nothing Then
                Devol_pg = fr_devolvidas_6.Text
            End If
            If Trim(fr_pago_6.Text) <> Nothing Then
                Pago_pg = fr_pago_6.Text
            End If

            fr_troco_6.Text = CInt(fr_tot_pag - (valor_pg - Pago_pg + Devol_pg))
        End If

        If fr_valor_6.Text = Nothing Then
            fr_valor_6.Text = "0"
        End If
        Dim valor_lido As Decimal = 0
        ' A positive amount disables the payment-method combo. Zero, a blank or unreadable text
        ' enables it. The combo text is cleared in both cases.
        If Decimal.TryParse(fr_valor_6.Text, valor_lido) AndAlso valor_lido > 0 Then
            CbxPagoForma.Enabled = False
            CbxPagoForma.Text = Nothing
        Else
            CbxPagoForma.Enabled = True
            CbxPagoForma.Text = Nothing
        End If
    End Sub

    ''' <summary>
    ''' This handler is shared by several amount boxes. It lets through only digits and control keys
    ''' such as Backspace, and it rejects any other key with a message.
    ''' </summary>
    Private Sub Fr_quantidade_cartao_6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_quantidade_cartao_6.KeyPress, fr_pago_6.KeyPress, fr_devolvidas_6.KeyPress, TxtJackPote.KeyPress, TxtCaixa.KeyPress, TxtBonus.KeyPress, TxtBar.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", vbCritical, "ERROR")
        End If
    End Sub

    Private Sub FrmFicha_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Closing the form removes the highlight from its menu entry in the main menu.
        FrmMenuPrincipal.FichasToolStripMenuItem1.BackColor = Color.Transparent
    End Sub

    Private Sub Fr_valor_6_Leave(sender As Object, e As EventArgs) Handles fr_valor_6.Leave
        ' A blank amount is stored as "0" when the box is left, so later parsing always sees a
        ' number.
        If Trim(fr_valor_6.Text) = Nothing Then
            fr_valor_6.Text = "0"
        End If
    End Sub

    Private Sub Fr_devolvidas_6_Leave(sender As Object, e As EventArgs) Handles fr_devolvidas_6.Leave
        If Trim(fr_devolvidas_6.Text) = Nothing Then
            fr_devolvidas_6.Text = "0"
        End If
    End Sub

    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        Frm_Bloqueo.ShowDialog()
    End Sub

    Private Sub Timer_Atualizar_vendas_Tick(sender As Object, e As EventArgs) Handles Timer_Atualizar_vendas.Tick
        ' Each tick runs the full refresh, which includes the lookup of the current card.
        Button4_Click(sender, e)
    End Sub

    Private Sub Timer_Enebaled_timer_atualizar_Tick(sender As Object, e As EventArgs) Handles Timer_Enebaled_timer_atualizar.Tick
        ' This timer only turns the periodic refresh back on after a handler has switched it off.
        Timer_Atualizar_vendas.Enabled = True
    End Sub

    ''' <summary>
    ''' The two timers are saved and stopped while the clicked row's card is loaded. They are
    ''' restored only when the header is clicked or an error occurs. After a successful load, they
    ''' stay off.
    ''' </summary>
    Private Sub DataGridView8_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView8.CellClick

        Dim lc_timer3 As Boolean = Timer3.Enabled
        Dim lc_timer_vendas As Boolean = Timer_Atualizar_vendas.Enabled
        Timer3.Enabled = False
        Timer_Atualizar_vendas.Enabled = False

        Try
            If e.RowIndex < 0 Then
                Timer3.Enabled = lc_timer3
                Timer_Atualizar_vendas.Enabled = lc_timer_vendas
                Exit Try
            End If
            ' The card comes from the clicked row's Cartao column, and the same card and customer
            ' lookup as the Leave handler follows.
            numero = DataGridView8.Rows(e.RowIndex).Cells("Cartao").Value
            total = CStr(DataGridView8.Rows(e.RowIndex).Cells("Pago").Value)
            Dim cm1 = connection.CreateCommand() 'comando de conexao array
            Dim DT1 As MySqlDataReader = Nothing 'leitor array
            connection.Close()
            connection.Open() 'Abertura de conexao com banco de dados
            cm1.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = @caixa_id;"
            cm1.Parameters.AddWithValue("@numero", numero)
            cm1.Parameters.AddWithValue("@caixa_id", caixa_id)
            DT1 = cm1.ExecuteReader()
            If DT1.Read Then
                numero = DT1("ca_numero")
                nome = DT1("cl_nome")
                cpf = DT1("cl_cpf")
                cl_pode_sair = DT1("cl_pode_sair")
                ' The credit limit is shown with thousands separators and two decimals.
                tx_limite.Text = CDec(DT1("cl_limite_credito")).ToString("#,###.00")
                tx_limite.Refresh()

                Try
                    ' If the row's Divida_ativa cannot be read as a decimal, tx_usado keeps its
                    ' previous text.
                    Dim tx_usado1 As Decimal = DataGridView8.Rows(e.RowIndex).Cells("Divida_ativa").Value
                    tx_usado.Text = tx_usado1.ToString("#,###.00")
                    tx_usado.Refresh()
                Catch myerror As Exception
                    Exit Try
                End Try
                ' The balance is the limit minus the amount used, parsed back from the formatted
                ' boxes. For example, 1,000.00 - 250.00 gives 750.00.
                tx_saldo.Text = CDec(CDbl(tx_limite.Text) - CDbl(tx_usado.Text)).ToString("#,###.00")
                tx_saldo.Refresh()

                Carreg = True
                If cl_pode_sair = 1 Then
                    ChkNaoPodeSair.Checked = True
                Else
                    ChkNaoPodeSair.Checked = False
                End If
                cl_pode_entrar = DT1("cl_pode_entrar")
                If cl_pode_entrar = 1 Then
                    ChkNaoPodeEntrar.Checked = True
                Else
                    ChkNaoPodeEntrar.Checked = False
                End If
                Carreg = False

                TxtLimiteCred.Text = 0
                Try
                    LimiteCredito.VerificarDividasCliente(cpf, numero)
                    TxtLimiteCred.Text = LimiteCredito.CLiCreditoDispo
                Catch myerror As Exception
                    Exit Try
                End Try

                verifica = 4
                'Bloco utilizado para ativar o metodo de pesquisa da variavel ficha_modalidades
                connection.Close()
                connection.Open()
                Ver_caixa_aberto_cliente()
                connection.Close()
                connection.Open()

                ' An empty or Nothing texto_ficha means Ver_caixa_aberto_cliente found no chip
                ' debt, so the plain name is shown on white.
                If texto_ficha = "" Then 'Se vazio, nome recebera nome do novo dono e sera exibido.
                    texto_ficha = nome
                    fr_cliente_cartao_6.Items.Add(texto_ficha)
                    fr_cliente_cartao_6.SelectedIndex = 0
                    fr_cliente_cartao_6.BackColor = Color.White
                End If

                fr_cartao_cliente_6.Text = numero
            Else
                MsgBox("Error: Cartão não vinculado")
                fr_cartao_cliente_6.Focus()
            End If

            connection.Close()
            connection.Open()
            Busca_vendas_abertas_cliente_6()
            Fazer_fechamento()
            LoadRecord()
            LoadRecord1()

        Catch myerror As Exception
            MessageBox.Show(myerror.Message(), "Gestão de Fichas", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Timer3.Enabled = lc_timer3
            Timer_Atualizar_vendas.Enabled = lc_timer_vendas
        End Try

        ' Runs after every click, including header clicks and failed loads.
        Ultimo_tempo_Permanencia()

    End Sub

    Private Sub DataGridView9_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView9.CellClick
        ' Clicking an item row stops the periodic refresh. Timer_Enebaled_timer_atualizar turns it
        ' back on at its next tick if it is running.
        Timer_Atualizar_vendas.Enabled = False
    End Sub

    Private Sub FrmFicha_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every timer is stopped when the form closes, so none of them fires into a form that is
        ' closing.
        Timers_desabilitados()
        Timers_false()
        Timer3.Enabled = False
        Timer4.Enabled = False
    End Sub

    Public Sub LoadRecord() 'Funcao que retorna o numero de linhas totais do do datagridview8
        Try
            ' Must run after DataGridView8 has been refilled, or the count shown is out of date.
            txtCount.Text = Me.DataGridView8.RowCount
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub LoadRecord1() 'Funcao que retorna o numero de linhas totais do do datagridview9
        Try
            ' Likewise, this must follow the refill of DataGridView9.
            txtCount1.Text = Me.DataGridView9.RowCount
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
