' Runs the card-tab screen of a bar sales form against MySQL. It finds the client linked to a
' card, lists that card's movement rows for the current cash register and totals what was charged,
' paid, discounted and returned, then works out the change or the amount still due.
' Busca_vendas_abertas_cliente drives the flow: it fills the item grid, calls Ver_fichas_pagas_4
' (which calls Troco_4), sets the status of every row on the card from the resulting troco and
' vale, then refreshes the per-card summary grid. These methods share form-level state (numero,
' caixa_id, troco, vale, the totals and one connection), and numero must be set before they run.
Imports MySql.Data.MySqlClient
Partial Public Class FrmVendasBar
    Inherits System.Windows.Forms.Form

    Private Sub Fr_venda_cartao_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_venda_cartao.Leave
        ' CDec parses with the current culture. The "0,00" literals used throughout assume a comma
        ' decimal separator, and non-numeric text is treated as zero here.
        If fr_venda_cartao.Text = "" OrElse Not IsNumeric(fr_venda_cartao.Text) Then
            fr_venda_cartao.Text = "0,00"
        End If
        ' Rewrites the value in grouping style with two decimals, so "1234,5" becomes "1.234,50"
        ' under a comma-decimal culture.
        fr_venda_cartao.Text = Format(CDec(fr_venda_cartao.Text), "N2")
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Format_Rows_4()
    End Sub
    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        Frm_Bloqueo.ShowDialog()
    End Sub
    ''' <summary>
    ''' Resolves the card typed in fr_cartao_cliente to its client for the current register, filling
    ''' numero, nome and cpf and setting verifica to 2 on success.
    ''' </summary>
    Private Sub Ver_cpf_4()
        If fr_cartao_cliente.Text = "" Then
            Exit Sub
        Else
            Dim command As MySqlCommand = connection.CreateCommand
            Dim Reader As MySqlDataReader = Nothing
            ' The shared connection is closed and reopened before each query here, so a reader
            ' left open by an earlier query never blocks the new command.
            connection.Close()
            connection.Open()
            numero = fr_cartao_cliente.Text
            If numero = "" Then
                Exit Sub
            End If
            ' A card only matches if its CPF links to a client and it belongs to the current
            ' register (caixa_id).
            command.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = " & caixa_id & ";"
            command.Parameters.AddWithValue("@numero", numero)
            Try
                Reader = command.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try
            ' Only the first matching row is used.
            If Reader.Read = True Then
                If Not IsDBNull(Reader.Item("ca_numero")) Then
                    numero = Reader.Item("ca_numero")
                End If
                If Not IsDBNull(Reader.Item("cl_nome")) Then
                    nome = Reader.Item("cl_nome")
                End If
                If Not IsDBNull(Reader.Item("cl_cpf")) Then
                    cpf = Reader.Item("cl_cpf")
                End If
                verifica = 2
                ' The open reader still holds the connection, so it is closed before
                ' Ver_caixa_aberto_cliente issues its own commands.
                connection.Close()
                Ver_caixa_aberto_cliente()
                connection.Close()
                ' The client's name is added to the combo only while texto_bar is empty, so a
                ' repeated lookup does not add it twice.
                If texto_bar = "" Then
                    texto_bar = nome
                    fr_cliente_cartao.Items.Add(texto_bar)
                    fr_cliente_cartao.SelectedIndex = 0
                End If
            Else
                ' No linked card: the fields are cleared and focus goes back to the card box for a
                ' new entry.
                fr_cliente_cartao.Text = ""
                MsgBox("Error: Cartão não vinculado", vbInformation, "ERRO")
                fr_cartao_cliente.Text = ""
                fr_cartao_cliente.Focus()
            End If
            connection.Close()

        End If
    End Sub

    ''' <summary>
    ''' Loads the card's rows into DataGridView5, recomputes the totals, stamps a status on the
    ''' rows, and reloads the register-wide summary in Dgvmovimento.
    ''' </summary>
    Private Sub Busca_vendas_abertas_cliente()
        If numero = "" Then
            Exit Sub
        End If
        Dim Command As MySqlCommand = connection.CreateCommand
        Dim Consulta As String = Nothing
        connection.Close()
        connection.Open()

        ' Rows with code 0 and a negative value show as 'DEPOSITO'. The pago column is (mo_pago -
        ' mo_valortaxa) + mo_valor_cartao_cobrado, so paid 50, fee 5 and charged card value 52
        ' display 97,00.
        Consulta = "select mo_codmat as Codigo, IF (mo_codmat=0,IF(mo_valor<0,'DEPOSITO',ma_nome),ma_nome) AS Nome, " & _
                " cast(mo_quantidade as DECIMAL(10,0)) as Quantidade, mo_valor as Valor, mo_id as Id, mo_valor_cartao_cobrado as 'Vl.Financeiro', " & _
                " cast(((mo_pago-mo_valortaxa)+mo_valor_cartao_cobrado) as DECIMAL(10,2)) as pago, mo_desc as Desconto, " & _
                " mo_valortaxa as 'Valor(es) Taxa', " & _
                " mo_tipo_pagamento as Tipo_pagamento, mo_numero_garcom as 'ID Garçom',mo_vale as Vale " & _
                " from movimento,material where mo_codmat = ma_codmat" & _
                "  And ma_status = 'M' and mo_cartao = @numero and mo_ma_status = 'M' and " & _
                "mo_cx_id = " & caixa_id & " group by mo_id order by mo_id"


        Command.CommandType = CommandType.Text
        Command.CommandText = Consulta
        Command.Parameters.AddWithValue("@numero", numero)
        Dim ds As New DataTable
        Try
            ds.Load(Command.ExecuteReader())
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        With DataGridView5
            .AutoGenerateColumns = True
            .DataSource = ds
        End With

        DataGridView5.ReadOnly = True
        ' Index 4 is the Id column, following the SELECT's column order.
        DataGridView5.Columns(4).Visible = False

        ' The upper bound is RowCount - 1, so an empty grid gives an empty array and both loops
        ' below are skipped.
        Dim arr(DataGridView5.RowCount - 1) As String

        For i As Integer = 0 To DataGridView5.RowCount - 1
            arr(i) = DataGridView5.Rows(i).Cells("ID Garçom").Value
        Next
        ' The waiter column is hidden, then shown again as soon as any row has a non-zero waiter
        ' ID.
        DataGridView5.Columns("ID Garçom").Visible = False
        For i As Integer = 0 To arr.Count - 1
            If Not arr(i) = 0 Then
                DataGridView5.Columns("ID Garçom").Visible = True
            End If
        Next

        DataGridView5.Columns("Valor").DefaultCellStyle.Format = "c2"
        DataGridView5.Columns("pago").DefaultCellStyle.Format = "c2"
        DataGridView5.Columns("Desconto").DefaultCellStyle.Format = "c2"
        DataGridView5.Columns("Vale").DefaultCellStyle.Format = "c2"
        DataGridView5.Columns("Valor(es) Taxa").DefaultCellStyle.Format = "c2"
        Command.Dispose()
        Command = Nothing
        fr_nome_mat_cartao.Text = ""
        fr_quantidade_cartao.Text = ""
        fr_venda_cartao.Text = "0,00"
        fr_nome_mat_cartao.Focus()
        ' Clears the item entry fields and the selected id, then totals the card before deciding
        ' its status.
        id = 0
        Ver_fichas_pagas_4()
        Dim Command2 As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()
        Command2.Parameters.AddWithValue("@numero", numero)
        ' troco comes from the Troco_4 run inside Ver_fichas_pagas_4. If it is negative, status
        ' 'A' wins whatever vale is. Otherwise a positive vale gives 'V' and anything else gives
        ' 'F'. For example, troco -5 gives 'A', and troco 0 with vale 10 gives 'V'.
        If troco < 0 Then
            Command2.CommandText = "update movimento,material set mo_status = 'A' where mo_codmat = ma_codmat and ma_status = 'M' and mo_ma_status = 'M' and mo_cartao = @numero and mo_cx_id =  " & caixa_id
            Dim pega As MySqlDataReader
            Try
                ' The UPDATE is run through ExecuteReader; the returned reader is never read.
                pega = Command2.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try
        ElseIf troco >= 0 And vale <= 0 Then
            connection.Close()
            connection.Open()
            Command2.CommandText = "update movimento,material set mo_status = 'F' where mo_codmat = ma_codmat and ma_status = 'M' and mo_ma_status = 'M' and mo_cartao = @numero and mo_cx_id =  " & caixa_id
            Dim pega As MySqlDataReader
            Try
                pega = Command2.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try
        ElseIf vale > 0 Then
            Command2.CommandText = "update movimento,material set mo_status = 'V' where mo_codmat = ma_codmat and ma_status = 'M' and mo_ma_status = 'M' and mo_cartao = @numero and mo_cx_id =  " & caixa_id
            Dim pega As MySqlDataReader
            Try
                pega = Command2.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try
        End If
        connection.Close()
        ' Totals are recomputed after the status change and again after the summary loads, so the
        ' card fields reflect the latest data.
        Ver_fichas_pagas_4()

        Dim Command3 As MySqlCommand = connection.CreateCommand
        Dim ds3 As New DataTable
        connection.Close()
        connection.Open()
        ' Rows are grouped by card and status, so a card with rows in two statuses shows on two
        ' lines. Saldo is the total minus paid plus discount.
        Consulta = "SELECT mo_cartao as Cartao,max(mo_data) as Data, cast(sum(mo_quantidade * mo_valor) as DECIMAL(10,2)) as Total, " & _
        "cast(sum(mo_quantidade * mo_valor-(mo_pago+mo_desc)) as DECIMAL(10,2)) as Saldo, " & _
            "if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, mo_status as 'Situação'" & _
        " FROM(movimento, material, cliente)" & _
        " where mo_cx_id = " & caixa_id & " and mo_codmat = ma_codmat" & _
        " and ma_status = 'M' and mo_ma_status = 'M' and mo_cpf = cl_cpf group by mo_cartao,mo_status order by mo_status,mo_cartao,mo_id"


        Command3.CommandType = CommandType.Text
        Command3.CommandText = Consulta
        Try
            ds3.Load(Command3.ExecuteReader())
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        Dgvmovimento.DataSource = ds3
        Dgvmovimento.ReadOnly = True
        Dgvmovimento.Columns("Total").DefaultCellStyle.Format = "c2"
        Dgvmovimento.Columns("Saldo").DefaultCellStyle.Format = "c2"
        Command3.Dispose()
        Command3 = Nothing
        Ver_fichas_pagas_4()
        connection.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the card's totals in three queries, shows the total and paid values, and sets the
    ''' cash box to the amount still owed.
    ''' </summary>
    Private Sub Ver_fichas_pagas_4()
        If numero = "" Then
            Exit Sub
        End If
        ' All totals start at zero, so a query that returns NULL sums leaves that figure at 0.
        fr_tot_ger = 0
        fr_tot_pag = 0
        mo_valortaxa = 0
        fr_tot_dev = 0
        fr_tot_rec = 0
        fr_troco_4.Text = "0,00"
        fr_dinheiro_4.Text = "0,00"
        mo_desc = 0
        Txt_desc.Text = "0,00"
        vale = 0
        Dim command As MySqlCommand = connection.CreateCommand
        Dim Reader As MySqlDataReader
        connection.Close()
        connection.Open()
        command.Parameters.AddWithValue("@numero", numero)
        ' Sums payment fields only over rows with quantity 0, excluding code 999999.
        command.CommandText = "Select cast(sum(mo_pago) As Decimal(10,2)) As Pago," & _
        "cast(sum(mo_desc) As Decimal(10,2)) as Desconto," & _
        " cast(sum(mo_devolvidas) As Decimal(10,2)) As Devolvidas," & _
        "cast(sum(mo_vale) As Decimal(10,2)) As Vale," & _
        "cast(sum(mo_valortaxa) As Decimal(10,2)) As Taxa from(movimento, material) " & _
        " where mo_codmat = ma_codmat " & _
        " And ma_status = 'M' and mo_ma_status = 'M' AND ma_codmat<>999999 and mo_cartao = @numero and mo_cx_id =  " & caixa_id & " and mo_quantidade = 0 " & _
        " order by mo_cartao,mo_id"
        Try
            Reader = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        vale = 0
        If Reader.Read = True Then
            If Not IsDBNull(Reader.Item("Pago")) Then
                fr_tot_pag = CDec(CStr(Reader.Item("Pago")))
            End If

            If Not IsDBNull(Reader.Item("Devolvidas")) Then
                fr_tot_dev = CDec(CStr(Reader.Item("Devolvidas")))
            End If
            If Not IsDBNull(Reader.Item("Desconto")) Then
                mo_desc = Reader.Item("Desconto")
            End If
            If Not IsDBNull(Reader.Item("Vale")) Then
                vale = Reader.Item("Vale")
            End If
            If Not IsDBNull(Reader.Item("Taxa")) Then
                mo_valortaxa = Reader.Item("Taxa")
            End If
        End If
        ' The discount counts as paid.
        fr_tot_pag = fr_tot_pag + mo_desc
        connection.Close()
        connection.Open()
        ' The grand total covers every card row; quantity-0 rows add nothing because quantity
        ' times value is 0.
        command.CommandText = "select cast(sum(mo_quantidade * mo_valor) as DECIMAL(10,2)) as Total from(movimento, material) " & _
        " where mo_codmat = ma_codmat " & _
        " and ma_status = 'M' and mo_ma_status = 'M' and mo_cartao = @numero and mo_cx_id =  " & caixa_id & _
            " order by mo_cartao,mo_id"
        Try
            Reader = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        If Reader.Read = True Then
            If Not IsDBNull(Reader.Item("Total")) Then
                fr_tot_ger = CDec(CStr(Reader.Item("Total")))
            End If
        End If
        connection.Close()
        connection.Open()
        ' Code-999999 rows are summed by value into dev. dev is added only to the displayed paid
        ' total, not to fr_tot_pag, so Troco_4 leaves it out.
        command.CommandText = "Select cast(sum(mo_valor) As Decimal(10,2)) As Pago  from movimento " & _
        " where mo_codmat = 999999 " & _
        " and mo_ma_status = 'M' and mo_cartao = @numero and mo_cx_id =  " & caixa_id & " order by mo_cartao,mo_id"
        Try
            Reader = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try
        Dim dev As Decimal = 0
        If Reader.Read = True Then
            If Not IsDBNull(Reader.Item("Pago")) Then
                ' The Double result is widened back into the Decimal dev.
                dev += CDbl(CStr(Reader.Item("Pago")))
            End If

        End If
        fr_tot_ger_4.Text = Format(fr_tot_ger + mo_valortaxa, "N2")
        ' The card's total, as a pick from the open tabs sets it: the service fee is worked out on it.
        total = fr_tot_ger + mo_valortaxa
        fr_tot_pag_4.Text = Format(fr_tot_pag + dev, "N2")

        connection.Close()
        ' With cash set to zero, Troco_4 gives a negative change equal to what is owed, and its
        ' negation becomes the suggested cash. For example, total 100 plus fee 10 with 30 paid
        ' gives troco -80 and cash 80. If Passar was set, Troco_4 exits early, troco keeps its old
        ' value and the cash box becomes 0.
        Me.fr_dinheiro_4.Text = "0,00"
        Troco_4()
        Me.fr_dinheiro_4.Text = -(CDec(Me.fr_troco_4.Text))
    End Sub


    ''' <summary>
    ''' Computes the change from paid, total, cash and discount, and the amount to charge the card
    ''' when the payment type carries a percentage.
    ''' </summary>
    Private Sub Troco_4()

        ' Passar suppresses exactly one calculation and then resets itself.
        If Passar = True Then
            Passar = False
            Exit Sub
        End If
        dinheiro = 0
        If fr_dinheiro_4.Text = "" Then
            fr_dinheiro_4.Text = "0,00"
        End If

        If fr_tot_ger_4.Text = "" Then
            fr_tot_ger_4.Text = "0,00"
        End If
        If Txt_desc.Text = "" Then
            Txt_desc.Text = "0,00"
        End If
        ' A lone comma, as left by typing a decimal separator first, counts as zero.
        If fr_dinheiro_4.Text = "," Then
            fr_dinheiro_4.Text = "0,00"
        End If
        If fr_troco_4.Text = "" Then
            fr_troco_4.Text = "0,00"
        End If
        ' Cash or discount text that is not a number leaves the previous change in place.
        If Not IsNumeric(fr_dinheiro_4.Text) Or Not IsNumeric(Txt_desc.Text) Then
            Exit Sub
        End If
        dinheiro = CDec(fr_dinheiro_4.Text)
        ' fr_tot_ger is overwritten with the fee-inclusive total parsed back from its display
        ' text.
        fr_tot_ger = CDec(fr_tot_ger_4.Text)
        ' Divid keeps the previous change text before it is replaced.
        Divid = fr_troco_4.Text
        ' For example, paid 30, total 110, cash 50 and discount 5 give troco (30 - 110) + (50 + 5)
        ' = -25.
        troco = (fr_tot_pag - fr_tot_ger) + (dinheiro + CDec(Txt_desc.Text))
        ' The Decimal is written without N2 formatting, so -25 shows as "-25".
        fr_troco_4.Text = troco

        ' For types 2 and 5, PercenCartao percent is added on top of the cash. For example, 80 at
        ' 3 percent becomes 82,40; other types charge the cash amount unchanged.
        If tipo_pag = 2 Or (tipo_pag = 5) Then

            Me.TxtValorCartaoCobrado.Text = Format(CDec(Me.fr_dinheiro_4.Text) + CDbl(fr_dinheiro_4.Text) * (PercenCartao / 100), "N2")
        Else
            Me.TxtValorCartaoCobrado.Text = Format(CDec(Me.fr_dinheiro_4.Text), "N2")
        End If

    End Sub

    Private Sub PrintVendasBar_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintVendasBar.BeginPrint
        Dim ev As Drawing.Printing.PrintPageEventArgs = Nothing
        Try
            ev.HasMorePages = True
        Catch ex As Exception

        End Try
    End Sub
End Class
