' Records a payment that closes a card's open tournament bill and refreshes the tournament grid
' around it. The button handler validates the amount and payment type and sets shared fields
' (tipo_pag, dinheiro, status_mov, vale, mo_tipo_paga_fechamento). It then calls Ver_fechamento_5,
' which calls Inclui_fecha_5 to insert a 'Fechamento' row into movimento, after which the handler
' reloads the grids. Every query runs on the form-wide connection, which is closed and reopened
' before each command so that a reader left open by an earlier query does not block the next one.
' Timer1 and the row formatters repaint the grid and flag rows by status and by voucher payment.
Imports MySql.Data.MySqlClient

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    Private Sub Bt_fechar_5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_fechar_5.Click
        ' Nothing happens until a card is entered; from here on, every early exit restores the
        ' timers and clears atualisar_as, so the periodic refresh stays paused only while the
        ' close is being processed.
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then
            Exit Sub
        End If
        Timers_false()
        atualisar_as = 1
        If Trim(numero) = Nothing Then
            MsgBox("numero não pode estar em branco")
            atualisar_as = 0
            Timers_true()
            Exit Sub
        End If

        If Trim(fr_dinheiro_5.Text) = Nothing Then
            dinheiro = 0
        Else
            dinheiro = fr_dinheiro_5.Text
        End If

        ''fechamento sem torneio
        Dim fr_id_mat_cartao_5 As String
        fr_id_mat_cartao_5 = fr_nome_mat_cartao_5.Text
        ' The payment type id is looked up from the description chosen in CbxPagoFech; the value
        ' is escaped because it is concatenated into the filter text.
        BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySqlHelper.EscapeString(CbxPagoFech.Text) & "'")
        tipo_pag = TipoPagID

        ' Type 9 only needs a non-zero amount; every other type must also have something owed and
        ' a non-zero amount.
        If tipo_pag = 9 Then
            If fr_dinheiro_5.Text = 0 Then
                MsgBox("Valor Fec. não pode ser zerado.", MsgBoxStyle.Information)
                Me.fr_dinheiro_5.Focus()
                Timers_true()
                atualisar_as = 0
                Exit Sub
            End If
        Else
            ' When no previous cashier debt is being paid (caixa_id_pg 0) and the general total
            ' equals the paid total, the card owes nothing and there is no tournament to close.
            If caixa_id_pg = 0 Then
                If fr_tot_ger_5.Text = fr_tot_pag_5.Text Then
                    MsgBox("Cliente não possui Torneio para fechar")
                    atualisar_as = 0
                    Timers_true()
                    caixa_id_pg = 0
                    Exit Sub
                End If
            End If

            If Convert.ToDouble(dinheiro) = "0" Then
                MsgBox("Dinheiro zerado Devolvidas zerado - Favor Digitar algo")
                Timers_true()
                atualisar_as = 0
                Exit Sub
            End If
        End If

        ' The per-payment flags are reset before the type is read again, so values left by an
        ' earlier close cannot leak into this one.
        mo_tipo_paga_fechamento = Nothing

        dinheiro_fichas = 0
        cartao_fichas = 0
        vale_fichas = 0
        tipo_pag = 0
        valor_pag = 0
        var_pag = 0
        mo_status = "A"

        BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySqlHelper.EscapeString(CbxPagoFech.Text) & "'")
        tipo_pag = TipoPagID
        ' Type 3 is a voucher (status V, amount kept in vale). Type 0 means no description
        ' matched, so var_pag stays 0. Any other type is recorded as a settled payment with status
        ' F.
        If tipo_pag = 3 Then
            vale_fichas = 1
            var_pag += 1
            mo_tipo_paga_fechamento = CbxPagoFech.Text
            vale = fr_dinheiro_5.Text
            status_mov = "V"
            tipo_pag = 3
            GoTo inicio
        ElseIf tipo_pag = 0 Then
            GoTo inicio
        Else
            dinheiro_fichas = 1
            mo_tipo_pagamento = CbxPagoFech.Text
            mo_tipo_paga_fechamento = CbxPagoFech.Text
            var_pag += 1
            valor_pag = venda
            mo_status = "F"
        End If
inicio:

        If Trim(fr_dinheiro_5.Text) = Nothing Then
            dinheiro = 0
        Else
            dinheiro = fr_dinheiro_5.Text
        End If
        ' A positive amount with var_pag still 0 means no known payment type was chosen, so
        ' nothing is inserted.
        If dinheiro > 0 AndAlso var_pag = 0 Then
            MsgBox("Favor Selecionar um tipo de pagamento", MsgBoxStyle.Critical)
            Timers_true()
            atualisar_as = 0
            Exit Sub
        End If
        devolvidas = 0
        ' The amount given back is reset before the insert; Inclui_fecha_5 reads the change from
        ' fr_troco_5 itself.
        Ver_fechamento_5()

        Dim comm As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        ' Open ('A') movements for this card in the current cashier session, joined to card and
        ' material. Both branches below perform the same refresh, so the result only decides
        ' whether numero is taken from the database.
        comm.CommandText = "select * from cartao,movimento,material where ca_numero = mo_cartao and mo_codmat = ma_codmat and
                                            mo_status = 'A' and ca_numero = @numero and mo_cx_id = " & FrmMenuPrincipal.caixa_id & ";"
        comm.Parameters.AddWithValue("@numero", numero)

        Try
            reader = comm.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If reader.Read() Then

            If IsDBNull(reader("ca_numero")) = False Then
                numero = reader("ca_numero")
            End If
            connection.Close()
            connection.Open()

            CbxTipoCompra.Text = Nothing
            CbxTipoCompra.Enabled = True

            Busca_vendas_abertas_5()
            Busca_vendas_abertas_cliente_5()

            id = 0
            fr_tot_ger_5.Text = Nothing
            Fr_cartao_cliente_5.Focus()
        Else
            connection.Close()
            connection.Open()

            CbxTipoCompra.Text = Nothing
            CbxTipoCompra.Enabled = True

            Busca_vendas_abertas_5()
            Busca_vendas_abertas_cliente_5()

            id = 0
            fr_tot_ger_5.Text = Nothing
            Fr_cartao_cliente_5.Focus()
        End If

        ' Totals and grids are rebuilt after the insert so that the new movement is reflected in
        ' the open-sales lists and in the tournament grid.
        Totalizar_torneio()
        Busca_vendas_abertas_cliente_5()
        Busca_material_cartao_5()
        Busca_vendas_abertas_5()

        altera_torneio = 0

        Format_Rows_4()
        Format_Rows_5()
        ' The selected tournament name is restored, because the reloads above can replace it, and
        ' its change handler is then fired by hand to reload that tournament's data.
        fr_nome_mat_cartao_5.Text = fr_id_mat_cartao_5

        Call Fr_nome_mat_cartao_5_SelectedIndexChanged(sender, e)

        Call Fr_cartao_cliente_5_Leave(sender, e)

        id = 0
        altera_torneio = 0
        LoadTorneiosRecord()

        Timers_true()
        atualisar_as = 0
        ' caixa_id_pg is cleared so the next close defaults to the current cashier session instead
        ' of a previous session's debt.
        caixa_id_pg = 0
    End Sub

    ''' <summary>
    ''' Replaces a DBNull in the placement, chips or prize cell with "0" when the user leaves that
    ''' column (indices 4, 5 and 8). The row comes from linha_fichas, not from e, and any exception,
    ''' such as a row index out of range, is swallowed.
    ''' </summary>
    Private Sub Dgvtorneios_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Dgvtorneios.CellLeave, Dgvtorneios.RowLeave
        coluna_fichas = Dgvtorneios.CurrentCell.ColumnIndex
        If coluna_fichas = 4 Then
            Try
                If IsDBNull(Dgvtorneios.Rows(linha_fichas).Cells("Colocação").Value) = True Then
                    Dgvtorneios.Rows(linha_fichas).Cells("Colocação").Value = "0"
                    Exit Sub
                End If
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        If coluna_fichas = 5 Then
            Try
                If IsDBNull(Dgvtorneios.Rows(linha_fichas).Cells("Fichas").Value) = True Then
                    Dgvtorneios.Rows(linha_fichas).Cells("Fichas").Value = "0"
                    Exit Sub
                End If
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        If coluna_fichas = 8 Then
            Try
                If IsDBNull(Dgvtorneios.Rows(linha_fichas).Cells("Prêmio").Value) = True Then
                    Dgvtorneios.Rows(linha_fichas).Cells("Prêmio").Value = "0"
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The mo_quantidade = 0 lookup does not change the outcome, because both branches insert the
    ''' closing row. Only a failing query prevents the insert. Afterwards the previous-session ids
    ''' are cleared.
    ''' </summary>
    Private Sub Ver_fechamento_5()
        Dim comm As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        comm.CommandText = "SELECT * FROM movimento where mo_cartao = @numero and mo_quantidade = 0;"
        comm.Parameters.AddWithValue("@numero", numero)
        Try
            reader = comm.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If reader.Read() Then
            Inclui_fecha_5()
        Else
            Inclui_fecha_5()
        End If
        caixa_id_pg = 0
        cartao_id_pg = 0
        connection.Close()
        connection.Open()
    End Sub
    ''' <summary>
    ''' Typing a card stops Timer4 and checks for a social-action benefit. Clearing the card
    ''' disables that group and shows zero cash (N2) and zero chips (N0).
    ''' </summary>
    Private Sub Fr_cartao_cliente_5_TextChanged(sender As Object, e As EventArgs) Handles Fr_cartao_cliente_5.TextChanged
        If Trim(Fr_cartao_cliente_5.Text) <> Nothing Then
            Timer4.Enabled = False
            VerificarAcaoSocial()
        Else
            GrbAcaoSocial.Enabled = False
            TxtAcSDin.Text = Format(0.0, "N2")
            TxtAcSFich.Text = Format(0.0, "N0")
        End If
    End Sub
    Private Sub Inclui_fecha_5()
        Dim comm As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        Dim _mo_quantidade As Decimal
        _mo_quantidade = 0
        Dim _mo_saida As Decimal
        _mo_saida = 0

        _mo_quantidade = 1
        codmat = 0
        _mo_saida = 0
        entregue = 1
        ' The status starts as settled (F). Negative change means an underpayment, so the row
        ' stays open (A). A voucher (type 3) is always V, even when underpaid.
        status_mov = "F"
        If Me.fr_troco_5.Text < 0 Then
            status_mov = "A"
        End If
        If tipo_pag = 3 Then
            status_mov = "V"
        End If

        If Trim(fr_dinheiro_5.Text) = Nothing Then
            dinheiro = 0
        Else
            dinheiro = fr_dinheiro_5.Text
        End If

        ' When the amount covers the total, the change is subtracted so that only the net amount
        ' is recorded. Example: total 100, entered 150, change 50, stored 100. mo_devolvidas is
        ' then written as 0.
        devolvidas = fr_troco_5.Text
        If dinheiro < fr_tot_ger Then
            dinheiro = fr_dinheiro_5.Text
        Else
            dinheiro = dinheiro - devolvidas
        End If

        devolvidas = 0
        FrmAgora.AGORA()
        Dim mo_valor_cartao_cobrado As Decimal
        mo_valor_cartao_cobrado = 0
        ' Card types 2 and 5 record a fee of entered amount × PercenCartao / 100, rounded to two
        ' places. Example: 200 at 3.5 gives 7.00.
        If tipo_pag = 2 Or tipo_pag = 5 Then
            mo_valor_cartao_cobrado = Format(fr_dinheiro_5.Text * (PercenCartao / 100), "N2")
        End If
        ' Type 9 ties the row to the tournament (codmat = torneio_id) with value 0 and takes the
        ' paid amount from the charged-card field instead of the net cash.
        If tipo_pag = 9 Then

            _mo_quantidade = 0
            dinheiro = TxtValorCartaoCobrado.Text
            _mo_saida = 0
            codmat = torneio_id
        End If

        'lanço o pagamento do cartao sem torneio

        If caixa_id_pg = "0" Or caixa_id_pg = 0 Then
            ' No previous debt: the row belongs to the entered card and the current cashier
            ' session. The timestamp is assembled from FrmAgora's parts in year-month-day
            ' hour:minute:second order after FrmAgora.AGORA() has run.
            comm.CommandText = Nothing
            comm.CommandText = "INSERT INTO movimento" &
                            " (mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_entregue,mo_cpf,mo_cx_id,mo_pago,mo_devolvidas,mo_status,mo_ma_status,mo_tipo_pag,mo_tipo_compra,mo_tipo_pagamento,mo_data,mo_vale,mo_usuario,mo_valor_cartao_cobrado)" &
                            " VALUES " &
                            "(@numero," & codmat & ",@saida,@venda," & entregue & ",@cpf," & FrmMenuPrincipal.caixa_id & ",@dinheiro,@devolvidas,'" & status_mov & "','T'," & tipo_pag & ",'" & "Fechamento" & "',@mo_tipo_paga_fechamento,'" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "',@vale,@mo_usuario" & ",@mo_valor_cartao_cobrado);"

        Else

            ' Paying a previous session's debt: the row is written against that session's card and
            ' cashier, with the current cashier in mo_cx_id_fichas. The full entered amount is
            ' used. Example: owed 80, paid 50, remainder 30 > 0, so the status stays A.
            dinheiro = fr_dinheiro_5.Text
            Dim validando_dinheiro As Decimal
            validando_dinheiro = valor_devendo_caixa_ant - dinheiro
            If validando_dinheiro > 0 Then
                status_mov = "A"
            End If

            comm.CommandText = " "

            comm.CommandText = "INSERT INTO movimento" &
                            " (mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_entregue,mo_cpf,mo_cx_id,mo_pago,mo_devolvidas,mo_status,mo_ma_status,mo_tipo_pag,mo_cx_id_fichas,mo_tipo_compra,mo_tipo_pagamento,mo_data,mo_vale,mo_usuario,mo_valor_cartao_cobrado)" &
                            " VALUES " &
                            "(" & cartao_id_pg & "," & codmat & ",@saida,@venda," & entregue & ",@cpf, " & caixa_id_pg & ",@dinheiro,@devolvidas,'" & status_mov & "','T'," & tipo_pag & ", " & FrmMenuPrincipal.caixa_id & "," & "'Fechamento',@mo_tipo_paga_fechamento,'" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "',@vale,@mo_usuario" & ",@mo_valor_cartao_cobrado);"
        End If

        comm.Parameters.Add("@dinheiro", MySqlDbType.Decimal)
        comm.Parameters("@dinheiro").Value = dinheiro
        comm.Parameters.Add("@devolvidas", MySqlDbType.Decimal)
        comm.Parameters("@devolvidas").Value = devolvidas
        comm.Parameters.Add("@saida", MySqlDbType.Decimal)
        comm.Parameters("@saida").Value = _mo_saida
        comm.Parameters.Add("@venda", MySqlDbType.Decimal)
        comm.Parameters("@venda").Value = _mo_quantidade
        comm.Parameters.Add("@vale", MySqlDbType.Decimal)
        comm.Parameters("@vale").Value = vale

        comm.Parameters.Add("@mo_valor_cartao_cobrado", MySqlDbType.Decimal)
        comm.Parameters("@mo_valor_cartao_cobrado").Value = mo_valor_cartao_cobrado

        comm.Parameters.AddWithValue("@numero", numero)
        comm.Parameters.AddWithValue("@cpf", cpf & "")
        comm.Parameters.AddWithValue("@mo_tipo_paga_fechamento", mo_tipo_paga_fechamento & "")
        comm.Parameters.AddWithValue("@mo_usuario", USUARIO & "")

        Try
            reader = comm.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        connection.Close()

        ' Once a previous debt is fully settled (F) or paid by voucher (V), every 'T' movement of
        ' that card, cashier and CPF takes the same status.
        If caixa_id_pg <> "0" Then


            If caixa_id_pg <> 0 Then

                If status_mov = "F" Or status_mov = "V" Then

                    connection.Close()
                    connection.Open()

                    comm.CommandText = Nothing
                    comm.CommandText = "UPDATE movimento" &
                            " SET mo_status='" & status_mov & "'" &
                            " WHERE mo_cartao=" & cartao_id_pg & " And" &
                            " mo_cx_id= " & caixa_id_pg & " and mo_cpf=@cpf And" &
                            " mo_ma_status=" & "'T'"

                    Try
                        comm.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                    connection.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The price is recalculated only when a purchase type is already selected, because
    ''' Ver_precio_tipovenda depends on it.
    ''' </summary>
    Private Sub Chk_taxa_dealer_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_taxa_dealer.CheckedChanged
        If CbxTipoCompra.Text <> Nothing Then
            Ver_precio_tipovenda()
        End If
    End Sub

    Private Sub Chk_Gratuito_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Gratuito.CheckedChanged
        If CbxTipoCompra.Text <> Nothing Then
            Ver_precio_tipovenda()
        End If
    End Sub

    ''' <summary>
    ''' Nothing refreshes while no cashier session is open. Ticks only increment sair until it
    ''' passes 4. After that, each tick reloads the grids. After each tick that does not raise the
    ''' alert, the interval is set to 300000 ms (five minutes).
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If caixa_id = 0 Then
            Exit Sub
        End If
        If sair > 4 Then
            Busca_vendas_abertas_cliente_5()
            LoadTorneiosRecord()
            Format_Rows_4()
            Format_Rows_5()
            ' The rebuy alert returns before sair is incremented and before the interval is set.
            ' It switches msg_pri to 1 so the alert is shown once, and it stops Timer2.
            If msg_pri = 2 Then
                MsgBox("Alerta: Você deve Cadastrar no Rebuy de numero: " & wnr_rebuy & " porque vendeu Rebuy como AddOn sua Tela Trava enquando não arrumar")
                msg_pri = 1
                Timer2.Enabled = False
                Exit Sub
            End If
        End If
        sair = sair + 1
        Timer1.Interval = 300000
    End Sub
    ''' <summary>
    ''' The placement is derived from the starting count in txtCount and the ft_valor stored for the
    ''' tournament (codmat) and card (cartao). Example: 50 players and ft_valor 10 give 50 - 10 + 1
    ''' = 41. With no row, ft_valor counts as 0.
    ''' </summary>
    Public Sub Ver_colocacao()
        Dim comm As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()
        Dim valor_inicial As Integer
        valor_inicial = txtCount.Text

        comm.CommandText = "Select ft_valor from fichas_torneio where ft_torneio_id = " & codmat & " And ft_cartao = " & cartao & ";"
        Try
            reader = comm.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        colocacao_jogador = 0
        If reader.Read() Then
            If IsDBNull(reader("ft_valor")) = False Then
                colocacao_jogador = CStr(reader("ft_valor"))
            End If
        End If
        colocacao_jogador = valor_inicial - colocacao_jogador + 1
    End Sub
    ''' <summary>
    ''' Reads the highest positive ft_valor of the selected tournament into max_eliminados. If the
    ''' query returns no row or a NULL, the earlier value of max_eliminados is kept.
    ''' </summary>
    Private Sub Max_coloca_jog()
        Dim comm As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        Dim torneio() As String = fr_nome_mat_cartao_5.Text.Split("-")
        ft_valor_ultima_colocacao = 0
        connection.Close()
        connection.Open()
        LoadTorneiosRecord()

        comm.CommandText = ""
        comm.CommandText = "SELECT max(ft_valor) as max_eliminados FROM fichas_torneio WHERE ft_torneio_id=@torneio_id AND ft_valor>0"
        ' The tournament id is the last "-"-separated part of the selected name. A name without
        ' "-" throws here.
        comm.Parameters.AddWithValue("@torneio_id", torneio(Math.Max(torneio.Length - 1, 1)))
        Try
            reader = comm.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If reader.Read() Then
            If IsDBNull(reader("max_eliminados")) = False Then
                max_eliminados = reader("max_eliminados")
            End If
        End If

        connection.Close()

    End Sub
    ''' <summary>
    ''' The first call only sets pri_vez. Later calls fetch the highest elimination value and paint
    ''' rows whose Situação is 'A' red.
    ''' </summary>
    Private Sub Format_Rows_4()

        If Trim(fr_nome_mat_cartao_5.Text) = Nothing Then
            Exit Sub
        End If

        If pri_vez = 0 Then
            pri_vez = 1
        Else
            Dim q As Integer

            Max_coloca_jog()
            q = txtCount.Text

            Dim s As String
            Dim l As Integer
            l = 0
            For l = 0 To Dgvtorneios.RowCount - 1
                s = Dgvtorneios.Rows(l).Cells("Situação").Value
                If s = "A" Then
                    Dgvtorneios.Rows(l).DefaultCellStyle.BackColor = Color.Red
                End If
                ' After the loop, codmat, cartao and colocacao_jogador hold the values of the last
                ' grid row.
                codmat = CStr(Dgvtorneios.Rows(l).Cells("Torneio").Value)
                cartao = CStr(Dgvtorneios.Rows(l).Cells("Cartao").Value)
                colocacao_jogador = CStr(Dgvtorneios.Rows(l).Cells("Colocação").Value)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Colours purple every grid row whose card has a voucher (type 3) movement in the current
    ''' cashier session. It also sets currency formatting on Total and Saldo.
    ''' </summary>
    Private Sub Format_Roxa()
        Dim comm As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        Dim h_cpf As String = Nothing
        Dim h_ma_nome As String = Nothing
        Dim h_cliente_tp_pag As Byte = Nothing
        Dim h_ca_numero As String = Nothing

        connection.Close()
        connection.Open()

        ' The condition mo_cartao=mo_cartao matches every row, so the rows are filtered by the
        ' current cashier, mo_tipo_pag = 3 and the client whose cl_cpf equals mo_cpf.
        comm.CommandText = "SELECT mo_cpf,mo_tipo_pag,mo_cartao,cl_nome FROM movimento,cliente where mo_cartao=mo_cartao And " &
                    "mo_cx_id=" & FrmMenuPrincipal.caixa_id & " And mo_tipo_pag=3 And cl_cpf = mo_cpf"
        Try
            reader = comm.ExecuteReader()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.ToString)
            Exit Sub
        Finally

        End Try
        Dim existe_registro As Byte
        existe_registro = 0
        Dim cartoes_vale As New System.Collections.Generic.List(Of String)
        ' The cards are collected into a list for the grid lookup below. The h_ variables keep
        ' only the values of the last row read.
        While reader.Read()
            If IsDBNull(reader("mo_cpf")) = False Then
                h_cpf = reader("mo_cpf")
            End If
            If IsDBNull(reader("cl_nome")) = False Then
                h_ma_nome = reader("cl_nome")
            End If
            If IsDBNull(reader("mo_cartao")) = False Then
                h_ca_numero = reader("mo_cartao")
                cartoes_vale.Add(h_ca_numero)
            End If
            If IsDBNull(reader("mo_tipo_pag")) = False Then
                h_cliente_tp_pag = CStr(reader("mo_tipo_pag"))
            End If
        End While
        For i = 0 To Dgvtorneios.RowCount - 1
            ' Each grid row is matched by card against the voucher movements read above.
            existe_registro = 0
            If cartoes_vale.Contains(CStr(Dgvtorneios.Rows(i).Cells("Cartao").Value)) Then
                existe_registro = 3
            End If
            If existe_registro = 3 Then
                Dgvtorneios.Rows(i).DefaultCellStyle.BackColor = Color.Purple
            End If
        Next

        Dgvtorneios.Columns("Total").DefaultCellStyle.Format = "c2"
        Dgvtorneios.Columns("Saldo").DefaultCellStyle.Format = "c2"

        connection.Close()
    End Sub

End Class
