' Reports a client's unpaid balances from earlier cash sessions and lets the user start paying one
' of them. It also blocks deleting tournament purchases while placements are assigned, and keeps
' the client's membership status and renewal in step with the current session. The methods share
' form-level state such as cpf, caixa_id, verifica, numero, ja and data_caixa, along with the
' MetodoConexao connections. Each query method closes and reopens its connection first, which also
' discards any reader an earlier call left open. The list that Ver_caixa_aberto_cliente fills is
' parsed back by the selection handler, which calls Acha_caixa to find the old session and card.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Math

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sums each movement group (client, type, session) over sessions before caixa_id that are not
    ''' closed ('F'). The result is total minus paid minus returned. Example: Total 100.00, Pago
    ''' 60.00, devol 10.00 gives Pendencia 30.00, which counts as pending. verifica picks the
    ''' behaviour: 1 checks bar, tournament and chips and stops at the first debt with a message; 3
    ''' lists tournament debts in fr_cliente_cartao_5 plus a grand total.
    ''' </summary>
    Private Sub Ver_caixa_aberto_cliente()
        Dim command As MySqlCommand = MetodoConexao.connection1.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim tipo As String = Nothing

        ' tipo is pasted into the IN (...) list as already-quoted literals, so it must hold SQL
        ' text such as 'M','T','F'.
        If verifica = 1 Then tipo = "'M','T','F'"
        If verifica = 3 Then 'Torneio Clube
            ' In mode 3 the combo is emptied before any early return, so a client without debts
            ' never shows the previous client's entries.
            fr_cliente_cartao_5.DataSource = Nothing
            fr_cliente_cartao_5.Items.Clear()
            tipo = "'T'"
        End If
        texto_bar = Nothing
        texto_torneio = Nothing
        texto_ficha = Nothing
        ' With no open session there is nothing earlier to compare against, so the texts stay
        ' cleared and no query runs.
        If caixa_id = 0 Then Return
        cpf_ant = cpf
        MetodoConexao.connection1.Close()
        MetodoConexao.connection1.Open()


        command.CommandText = "SELECT mo_cartao as Cartao, cx_data as Data, mo_ma_status as Tipo, cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, cl_nome as Cliente, mo_status as A_F FROM(movimento, caixa, cliente) where mo_cpf = @cpf and mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_cx_id < " & caixa_id & " and mo_ma_status in (" & tipo & ") and mo_status <> 'F' group by mo_cpf,mo_ma_status,mo_cx_id order by mo_cpf,mo_cx_id,mo_ma_status,mo_id"
        command.Parameters.AddWithValue("@cpf", cpf)
        Dim mais_um As Integer = 0
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim tot_ger As Decimal
        tot_ger = 0.00
        ' The loop ends on the first Read that returns False, on the first MySqlException, or in
        ' mode 1 after the first pending group.
        While mais_um = 0
            Try
                If reader.Read Then
                    If Not IsDBNull(reader.Item("Total")) Then Pendencia = CType(CStr(reader.Item("Total")), Decimal)
                    If Not IsDBNull(reader.Item("Pago")) Then Pago = CType(CStr(reader.Item("Pago")), Decimal)
                    If Not IsDBNull(reader.Item("devol")) Then devolvidas = CType(CStr(reader.Item("devol")), Decimal)
                    If Not IsDBNull(reader.Item("Tipo")) Then tipo1 = CStr(reader.Item("Tipo"))
                    If Not IsDBNull(reader.Item("Data")) Then data = CStr(reader.Item("Data"))
                    If Not IsDBNull(reader.Item("Cliente")) Then nome = CStr(reader.Item("Cliente"))

                    ' The Saldo column from the query is not read; the balance is rebuilt here
                    ' from the three sums.
                    Pendencia = Pendencia - (Pago + devolvidas)

                    If Pendencia > 0 Then
                        If tipo1 = "M" Then tipo1 = "BAR"
                        If tipo1 = "T" Then tipo1 = "Torneio"
                        If tipo1 = "F" Then tipo1 = "Fichas"
                        If verifica = 1 Then
                            MsgBox("Cliente: " & nome & " Possui Pendencia no: " & tipo1 & " Dia: " & data)
                            Exit While
                        ElseIf verifica = 2 And tipo1 = "BAR" Then

                            ' This format ("<name> Cta.de : <amount> Dt: <date>") is what the
                            ' selection handler later splits on ':' and 'Dt: ', so changing it
                            ' breaks payment parsing.
                            texto_bar = nome & " Cta.de : " & Pendencia & " Dt: " & data

                            tot_ger = tot_ger + Pendencia

                        ElseIf verifica = 3 And tipo1 = "Torneio" Then

                            texto_torneio = nome & " Cta.de : " & Pendencia & " Dt: " & data
                            fr_cliente_cartao_5.Items.Add(texto_torneio)
                            fr_cliente_cartao_5.SelectedIndex = 0
                            If Not fr_cliente_cartao_5.BackColor = Color.Red Then fr_cliente_cartao_5.BackColor = Color.Red

                            tot_ger = tot_ger + Pendencia

                        ElseIf verifica = 4 And tipo1 = "Fichas" Then
                            texto_ficha = nome & " Cta.de : " & Pendencia & " Dt: " & data
                        End If
                    End If
                Else
                    Exit While
                End If
            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.ToString)
                Exit While
            Finally
            End Try
        End While

        ' The grand-total line is added only in mode 3 when something is owed; in every other case
        ' the combo goes back to white.
        If tot_ger > 0 And verifica = 3 Then
            texto_torneio = nome & " Total geral: " & tot_ger
            fr_cliente_cartao_5.Items.Add(texto_torneio)
            fr_cliente_cartao_5.SelectedIndex = 0
            If Not fr_cliente_cartao_5.BackColor = Color.Red Then fr_cliente_cartao_5.BackColor = Color.Red
            vA = 0
        Else
            If fr_cliente_cartao_5.BackColor <> Color.White Then fr_cliente_cartao_5.BackColor = Color.White
        End If
        MetodoConexao.connection1.Close()
    End Sub
    ''' <summary>
    ''' Parses the chosen debt line back into its session date and amount. If the user confirms, it
    ''' loads that session and card and puts the amount into the payment fields. The grand-total
    ''' line and anything not starting with a digit are ignored.
    ''' </summary>
    Private Sub Fr_cliente_cartao_5_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_cliente_cartao_5.SelectionChangeCommitted
        valor_devendo_caixa_ant = 0

        Dim cartao_cliente As String
        Try
            cartao_cliente = fr_cliente_cartao_5.SelectedItem.ToString
        Catch ex As Exception
            Exit Sub
        End Try
        ' InStr gives the 1-based position of the "D" in "Dt: ", and Mid starts two characters
        ' later. The result is ": dd/MM/yyyy", so Substring(2, 10) skips ": " and takes the
        ' 10-character date. On the total line InStr returns 0, so the text is only shifted and
        ' the "Total geral" check then skips it.
        cartao_cliente = Mid(cartao_cliente, InStr(1, cartao_cliente, "Dt: ") + 2, Len(cartao_cliente))
        Try
            data_caixa = cartao_cliente.Substring(2, 10)

        Catch ex As Exception
            Exit Sub
        End Try
        If cartao_cliente.Contains("Total geral") Then
        Else
            If IsNumeric(data_caixa.Substring(0, 1)) Then
                Dim msg, Title As String
                Dim style As MsgBoxStyle
                Dim response As MsgBoxResult
                msg = "Deseja fazer o pagamento do cliente S/N"    ' Define message.
                style = MsgBoxStyle.YesNo Or MsgBoxStyle.Critical ' Define buttons.
                Title = "Pagamentos Atrasados"       ' Define title.

                response = MsgBox(msg, style, Title)
                If response = MsgBoxResult.Yes Then    ' User chose Yes.
                    Acha_caixa()
                    ' Splitting "<name> Cta.de : 30,00 Dt: ..." on ':' gives " 30,00 Dt" at index
                    ' 1. Trimming it and taking the part before the first space gives "30,00".
                    Dim cc As String = Trim(Split(fr_cliente_cartao_5.SelectedItem.ToString, ":")(1))
                    cc = Split(cc, " ")(0)
                    fr_troco_5.Text = cc
                    ' CType parses the amount with the current culture, matching how Pendencia was
                    ' written into the text.
                    valor_devendo_caixa_ant = CType(cc, Decimal)
                    fr_tot_pag = CType(cc, Decimal)
                    fr_tot_ger_5.Text = "0,00"
                    fr_tot_pag_5.Text = "0,00"
                Else    ' User chose No.

                End If
            Else

            End If


        End If

    End Sub

    ''' <summary>
    ''' Deletes the current purchase row of DataGridView7. For a player who already has a placement,
    ''' deletion is allowed only when no lower positive placement exists in fichas_torneio for
    ''' tournament codmat. Otherwise the user is told which placements to clear first. A first cell
    ''' of "0" skips the check entirely.
    ''' </summary>
    Private Sub DeletarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeletarToolStripMenuItem.Click
        Try
            If Not DataGridView7.CurrentRow.Cells(0).Value = "0" Then
                Dim comandoFich As MySqlCommand = MetodoConexao.connection.CreateCommand
                Dim Readerfich As MySqlDataReader = Nothing
                ft_valor_ultima_colocacao = 0
                MetodoConexao.connection.Close()
                MetodoConexao.connection.Open()
                comandoFich.CommandText = Nothing
                ' The smallest positive ft_valor is the lowest placement already assigned in this
                ' tournament; with none assigned, config_eliminados stays 0.
                comandoFich.CommandText = "SELECT min(ft_valor) as eliminados FROM fichas_torneio WHERE ft_torneio_id=" & codmat & " AND ft_valor>0"
                Try
                    Readerfich = comandoFich.ExecuteReader
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
                Dim config_eliminados As Integer = 0
                If Readerfich.Read Then
                    If Not IsDBNull(Readerfich.Item("eliminados")) Then config_eliminados = CInt(Readerfich.Item("eliminados"))
                End If
                MetodoConexao.connection.Close()
                linha_colocacao = 0
                ' If no row matches the card, linha_colocacao stays 0 and the first tournament
                ' row's placement is used for the checks.
                For a As Integer = 0 To Dgvtorneios.RowCount - 1
                    If Dgvtorneios.Rows(a).Cells("Cartao").Value = Trim(Fr_cartao_cliente_5.Text) Then
                        linha_colocacao = a
                        Exit For
                    End If
                Next
                ' Example: with the lowest assigned placement at 3 and the player at 5,
                ' col_z_lancamentos is 4 and the message asks to clear "3 ate 4". With the player
                ' at 4, the range collapses to just "3". A player with placement 0, or equal to
                ' the lowest, falls through to deletion.
                If config_eliminados = 1 And Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value > 1 Then
                    MsgBox("Todos jogadores com colocação inserida. Zerar jogador com colocão 1 para excluir algum campo de compras", MsgBoxStyle.Information)
                    Exit Sub
                ElseIf config_eliminados < Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value Then
                    Dim col_z_lancamentos As Integer = Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value - 1
                    Dim comp_ate As String = "ate " & col_z_lancamentos & ""
                    If col_z_lancamentos = config_eliminados Then comp_ate = Nothing
                    MsgBox("Para excluir venda(s) deste jogador, deve primeiro zerar colocação : " & config_eliminados & " " & comp_ate & "", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    Bt_exclui_5_Click(sender, e)
                    If Compra_tor = 0 Then
                        Txt_ver_precio_tipovenda.Text = "0"
                        Txt_Qtd_fichas_da_venda.Text = "0"
                        count_rebuy = 0
                        ' This Return skips Format_Rows_5, unlike the normal path below.
                        Return
                    Else
                        Button4_Click(sender, e)
                        Colocacao_format4()
                        Button4_Click(sender, e)
                    End If
                End If
            Else
                Bt_exclui_5_Click(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' This does not run after an exception above.
        Format_Rows_5()
        Txt_ver_precio_tipovenda.Text = "0"
        Txt_Qtd_fichas_da_venda.Text = "0"
        count_rebuy = 0
    End Sub
    ''' <summary>
    ''' Converts data_caixa into a yyyy-MM-dd string to find that day's session id in caixa_id_pg.
    ''' It then reads the first movement of cpf in that session into cartao_id_pg. If a lookup finds
    ''' no row, the previous value of that field is kept.
    ''' </summary>
    Private Sub Acha_caixa()
        Dim command As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        dia_fim = Format(Convert.ToDateTime(data_caixa), "dd")
        mes_fim = Format(Convert.ToDateTime(data_caixa), "MM")
        ano_fim = Format(Convert.ToDateTime(data_caixa), "yyyy")
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        command.CommandText = "SELECT * FROM caixa where cx_data = '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "'"
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        If reader.Read Then
            If Not IsDBNull(reader.Item("cx_id")) Then caixa_id_pg = CType(CStr(reader.Item("cx_id")), Integer)
        End If
        MetodoConexao.connection.Close()

        MetodoConexao.connection.Open()
        command.CommandText = "SELECT * FROM movimento where mo_cx_id = " & caixa_id_pg & " and mo_cpf = @cpf"
        ' The command object is reused, and @cpf is added only now because the first query has no
        ' parameter.
        command.Parameters.AddWithValue("@cpf", cpf)
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        If reader.Read Then
            If Not IsDBNull(reader.Item("mo_cartao")) Then cartao_id_pg = CType(CStr(reader.Item("mo_cartao")), Integer)
        End If
        MetodoConexao.connection.Close()

        ' The shared connection is left open when this method returns.
        MetodoConexao.connection.Open()
    End Sub

    Private Sub Fr_nome_mat_cartao_5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_nome_mat_cartao_5.Enter
        altera_torneio = 0
    End Sub
    ''' <summary>
    ''' Right-click records the row's Codigo, id and mo_rac_id into codmat, id and rac_id. It then
    ''' makes the clicked cell current, so the context menu's delete acts on that row. Timer3 and
    ''' Timer4 are stopped on every mouse-up and not restarted here.
    ''' </summary>
    Private Sub DataGridView7_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView7.CellMouseUp
        Timer3.Enabled = False
        Timer4.Enabled = False
        Try
            If e.Button = MouseButtons.Right Then
                ' On a header click the row index is negative, so this lookup throws and the empty
                ' Catch ends the handler before the index check below.
                codmat = CType(CStr(DataGridView7.Rows(e.RowIndex).Cells("Codigo").Value), Integer)
                id = CType(CStr(DataGridView7.Rows(e.RowIndex).Cells("id").Value), Integer)
                rac_id = CType(CStr(DataGridView7.Rows(e.RowIndex).Cells("mo_rac_id").Value), Integer)
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                DataGridView7.CurrentCell = DataGridView7(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' One handler blocks every character found in puntuacaoes for the name box and the three
    ''' payment combos.
    ''' </summary>
    Private Sub Fr_nome_mat_cartao_5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fr_nome_mat_cartao_5.KeyPress, CbxTipoCompra.KeyPress, CbxPagoForma.KeyPress, CbxPagoFech.KeyPress
        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Reopens the dropdown after each key so that typed text keeps the item list visible.
    ''' </summary>
    Private Sub CbxPagamento_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CbxTipoCompra.KeyUp
        CbxTipoCompra.DroppedDown = True
    End Sub
    Private Sub CbxPagoForma_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CbxPagoForma.KeyUp
        CbxPagoForma.DroppedDown = True
    End Sub

    Private Sub CbxPagoFech_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CbxPagoFech.KeyUp
        CbxPagoFech.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Refreshes only the membership date shown in DateTimePicker1 and Chk_estado for card numero
    ''' in the current session. It is called right after renewal or cancellation so the label
    ''' reflects the new stored date.
    ''' </summary>
    Public Sub Estado_update_hora()
        ' Trim of an empty box returns "", which equals Nothing in a VB string comparison, so an
        ' empty card number exits.
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then Exit Sub
        Dim _command As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim _reader As MySqlDataReader = Nothing
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        _command.CommandText = "Select * FROM cartao,cliente where ca_cpf = cl_cpf And ca_numero = @numero And ca_cx_id = " & caixa_id & ";"
        _command.Parameters.AddWithValue("@numero", numero)
        Try
            _reader = _command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If _reader.Read Then
            Try
                If Not IsDBNull(_reader.Item("cl_associa_data_hora")) Then
                    data_associado = CStr(_reader.Item("cl_associa_data_hora"))
                    DateTimePicker1.Value = CDate(data_associado)
                    If estado_cliente_associado = 1 Then
                        Chk_estado.Text = "Associado : " & DateTimePicker1.Text
                    Else
                        Chk_estado.Text = "Associado"
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Loads the card's client into numero, nome, cpf, estado_cliente_associado and
    ''' cl_associado_valor, then shows the membership date. Membership lasts 30 days from
    ''' cl_associa_data_hora. If that end date is on or before the current session's date for an
    ''' active member, the user is asked to renew (new value) or cancel. Either choice is logged,
    ''' and the checkbox finally mirrors the resulting state.
    ''' </summary>
    Public Sub Estado_associado_do_cliente()
        ' ja is set to 1 during the renewal prompt and its helper calls, so a nested call (for
        ' example through Chk_estado's CheckedChanged) returns at once instead of prompting again.
        If ja = 1 Then Exit Sub
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then Exit Sub
        Dim _command As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim _reader As MySqlDataReader = Nothing
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        _command.CommandText = "Select * FROM cartao,cliente where ca_cpf = cl_cpf And ca_numero = @numero And ca_cx_id = " & caixa_id & ";"
        _command.Parameters.AddWithValue("@numero", numero)
        Try
            _reader = _command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If _reader.Read Then
            Dim data_associado_reinicio As String
            If Not IsDBNull(_reader.Item("ca_numero")) Then numero = CStr(_reader.Item("ca_numero"))
            If Not IsDBNull(_reader.Item("cl_nome")) Then nome = CStr(_reader.Item("cl_nome"))
            If Not IsDBNull(_reader.Item("cl_cpf")) Then cpf = CStr(_reader.Item("cl_cpf"))
            If Not IsDBNull(_reader.Item("cl_estado")) Then estado_cliente_associado = CType(_reader.Item("cl_estado"), Integer)
            If Not IsDBNull(_reader.Item("cl_associado_valor")) Then cl_associado_valor = CType(_reader.Item("cl_associado_valor"), Double)
            Try
                If Not IsDBNull(_reader.Item("cl_associa_data_hora")) Then
                    data_associado = CStr(_reader.Item("cl_associa_data_hora"))
                    DateTimePicker1.Value = CDate(data_associado)
                    ' Only the date part of the picker text (before the first space) is shown in
                    ' the label.
                    data_associado_reinicio = Split(DateTimePicker1.Text, " ")(0)
                    If estado_cliente_associado = 1 Then
                        Chk_estado.Text = "Associado : " & data_associado_reinicio
                    Else
                        Chk_estado.Text = "Associado"
                    End If
                End If
            Catch ex As Exception
            End Try
            Try
                If Not IsDBNull(_reader.Item("cl_associa_data_hora")) Then
                    data_associado = CStr(_reader.Item("cl_associa_data_hora"))
                    data_vencido = Format(DateAdd("d", 30.0, data_associado), "dd/MM/yyyy")
                    DTPVencido.Value = CDate(data_vencido)
                    DTPCaixa.Value = CDate(FrmMenuPrincipal.cx_data)
                    ' Both dates are turned into fixed-width digit strings, so the string
                    ' comparison below follows calendar order.
                    Dim date1 As String = DTPVencido.Value.ToString("yyyyMMdd")
                    Dim date2 As String = DTPCaixa.Value.ToString("yyyMMdd")
                    If date1 <= date2 And estado_cliente_associado = 1 Then
                        ja = 1
                        MaxDatara_valor_assoc()
                        Alteracao = cl_associado_valor
                        Dim msg As String = ""
                        If cl_associado_valor > 0 Then msg = "Último valor inserido foi de R$ " & cl_associado_valor & ". Sí quer colocar um novo valor,Favor digitar-lo no campo seguiente:"
                        ' Cancelling the InputBox returns an empty string, which takes the
                        ' cancellation branch.
                        Alteracao = InputBox("Cliente com período de ASSOCIADO vencido. Deseja renovar? " & msg & "", , Alteracao, 200, 200)
                        'Verifica se vai fazer cadastro de preço mais valor cobrado.
                        If Alteracao <> "" Then
                            cl_associado_valor = Alteracao
                            Re_associado()
                            Estado_update_hora()
                            CadastrarRelatorioAss()
                        Else
                            De_associado()
                            Estado_update_hora()
                            estado_cliente_associado = 0
                            es = 1
                            cont1(contador) = Fr_cartao_cliente_5.Text
                            contador1 = contador1 + 1
                            Chk_estado.Text = "Associado"
                        End If
                        ja = 0
                        Dim alterdo As String = Alteracao
                        ' Single quotes in the entered value become double quotes before being
                        ' written to the log line.
                        alterdo = Replace(alterdo, "'", """")
                        MetodoConexao.Log_Informacaoe = Nothing
                        MetodoConexao.Log_Informacaoe = FrmMenuPrincipal.usuario & "  " & CStr(Now) & "  " & alterdo & "  Grava_caixa"
                        MetodoConexao.LOG()
                    End If
                End If
            Catch ex As Exception
                ' Clearing ja here ensures an error during renewal does not leave later checks
                ' permanently skipped.
                ja = 0
            End Try
            If estado_cliente_associado = 1 Then
                Chk_estado.Checked = True
                Chk_estado.Enabled = True
            Else
                Chk_estado.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-evaluates the client's membership first, since that may renew or cancel it and change
    ''' Chk_estado. It then sets mo_associado from the checkbox's final state.
    ''' </summary>
    Private Sub Chk_estado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_estado.CheckedChanged
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then Exit Sub
        Estado_associado_do_cliente()
        If Chk_estado.Checked Then
            mo_associado = 1
        Else
            mo_associado = 0
        End If
    End Sub
End Class
