' Lists a client's movements paid as 'Vale' from MySQL in DgvListadoVale, lets the operator total
' and settle selected rows with another payment type, and prints a bar consumption receipt for a
' right-clicked card. Vale_caixa_aberto_cliente turns module codes into display names for the
' grid, and BtnFechamentoVale_Click maps those names back to codes when it updates the movements,
' so the two mappings must stay in step. Clicking rows sums their amounts into
' TxtValorFechamentoVale. That text enables the payment type box, which in turn enables the settle
' button. A right-click stores card and register in the form fields NumeroVale and CaixaIdVale,
' which the print handler reads to query and draw the bar items.
Imports MySql.Data.MySqlClient
Partial Public Class FrmFechamento
    Inherits System.Windows.Forms.Form


#Region "RELATORIO FICHAS VALE"


    ''' <summary>
    ''' Adds one grid row per group whose summed mo_vale is above zero and adds each amount to
    ''' txtTotalVale. The grid is not cleared here either, so a caller that reloads the list must
    ''' clear both first or rows are repeated.
    ''' </summary>
    Private Sub Vale_caixa_aberto_cliente()
        Dim cmd2 As MySqlCommand = connection2.CreateCommand
        Dim resp As MySqlDataReader = Nothing
        Dim CpfCnpjv As String = Nothing
        Try
            ' The client box text is split on "-" and the trimmed second piece is used as the CPF
            ' filter. Text without a "-" makes result(1) throw, and the Catch turns that into a
            ' silent exit.
            If Cbo_clientes.Text <> "" Or Cbo_clientes.Text <> "System.Data.DataRowView" Then
                Dim result() As String = Split(Cbo_clientes.Text, "-")
                Dim cpfs = result(1)
                ' The fragment ends in AND so it can sit in front of the fixed join conditions of
                ' the WHERE clause.
                CpfCnpjv = "cl_cpf=@cl_cpf AND "
                cmd2.Parameters.AddWithValue("@cl_cpf", Trim(cpfs))
            Else
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try


        ' Closing before opening lets this work whether or not connection2 was left open, since
        ' opening an already open connection throws.
        connection2.Close()
        connection2.Open()
        ' Each result row sums over one client, module and register, the GROUP BY columns.
        ' tipo_rel is spliced into the IN list as raw SQL, so it must already hold quoted,
        ' comma-separated status codes.
        cmd2.CommandText = "SELECT mo_id,mo_cx_id,mo_cartao as Cartao," & _
           " DATE_FORMAT(cx_data,'%d-%m-%Y') as Data, mo_ma_status as Tipo," & _
           " cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total," & _
           " cast(sum(mo_pago) as decimal(10,2)) as Pago," & _
           " cast(sum(mo_devolvidas) as decimal(10,2)) as devol," & _
           " sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo," & _
           " cast(sum(mo_vale) As Decimal(10, 2)) As Vale, cl_nome as Cliente, mo_status as A_F" & _
           " FROM(movimento, Caixa, cliente)" & _
           " where " & CpfCnpjv & " mo_cx_id = cx_id and mo_cpf = cl_cpf and" & _
           " mo_ma_status in (" & tipo_rel & ") and mo_tipo_pagamento= 'Vale'" & _
           " group by mo_cpf,mo_ma_status,mo_cx_id order by mo_cpf,mo_cx_id,mo_ma_status,mo_id"


        Dim loop1 As Integer = 0
        Try
            resp = cmd2.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection2.Close()
            Exit Sub
        End Try
        Dim valor_vale As Decimal = 0.0
        Dim modulo As String = Nothing
        Dim data1 As String = Nothing
        Dim caixaid As Integer = 0
        Dim Cartao As Integer = 0
        Dim movid As Integer = 0
        Dim faltamovid As Decimal = 0.0
        ' loop1 never changes; the loop ends only through Exit While when Read returns False.
        While loop1 = 0


            Try

                If resp.Read Then
                    modulo = resp.Item("Tipo")
                    valor_vale = CType(CStr(resp.Item("Vale")), Decimal)
                    data1 = resp.Item("Data")
                    caixaid = CType(CStr(resp.Item("mo_cx_id")), Integer)
                    Cartao = CType(CStr(resp.Item("Cartao")), Integer)
                    movid = CType(CStr(resp.Item("mo_id")), Integer)
                    ' Groups whose vale sum is zero or negative are skipped, so fully settled
                    ' groups drop out of the list.
                    If valor_vale > 0 Then

                        ' BtnFechamentoVale_Click reverses exactly this code-to-name mapping, so a
                        ' new module code needs both places changed. Unknown codes are shown as
                        ' they are.
                        If modulo = "M" Then
                            modulo = "BAR"
                        End If
                        If modulo = "T" Then
                            modulo = "Torneio"
                        End If
                        If modulo = "F" Then
                            modulo = "Fichas"
                        End If

                        With DgvListadoVale.Rows
                            ' Values are placed by position, so this order must follow the grid's
                            ' column order. Later handlers read the same cells by the names
                            ' MÓDULO, Cta.de, CAIXA and CARTÃO.
                            .Add(New Object() {modulo, valor_vale, data1, caixaid, Cartao, movid})
                            .ToString()
                        End With

                        ' In VB, String + Double is a numeric addition, so the box text is read
                        ' back as a number before valor_vale is added. For example, "R$ 10,00"
                        ' plus 5 becomes 15, which is then formatted as "R$ 15,00". The box is
                        ' not cleared in this method.
                        txtTotalVale.Text += Convert.ToDouble(valor_vale)
                        txtTotalVale.Text = FormatCurrency(txtTotalVale.Text)
                    End If

                Else
                    Exit While
                End If

            Catch mysqlerro As MySqlException
                ' A database error while reading is shown, and the loop carries on with the next
                ' Read.
                MsgBox("Error: " & mysqlerro.ToString())
            Finally

            End Try
        End While
        connection2.Close()
    End Sub

    ''' <summary>
    ''' Handles both a new selection and leaving the box, so typing a client and tabbing away also
    ''' reloads the list through RelatoriosValeJogadores.
    ''' </summary>
    Private Sub Cbo_clientes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbo_clientes.SelectedIndexChanged, Cbo_clientes.Leave
        RelatoriosValeJogadores()
    End Sub


    ''' <summary>
    ''' Recomputes the amount to settle on each click. The box starts at "0,00", and the Cta.de
    ''' values of all selected rows are added to it.
    ''' </summary>
    Private Sub DgvListadoVale_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvListadoVale.CellContentClick
        TxtValorFechamentoVale.Text = "0,00"
        For cont As Integer = 0 To DgvListadoVale.RowCount - 1
            If DgvListadoVale.Rows(cont).Selected = True Then
                ' String + Double is a numeric addition that reads the box text back with the
                ' current culture. For example, selected rows of 10.5 and 4.5 give 0 + 10.5 =
                ' 10.5, then 10.5 + 4.5 = 15. Each assignment raises TextChanged, so the payment
                ' type box is re-evaluated at every step.
                TxtValorFechamentoVale.Text += Convert.ToDouble(Convert.ToDecimal(DgvListadoVale.Rows(cont).Cells("Cta.de").Value))
            End If
        Next
        ' With no row selected the result is FormatCurrency(0), which
        ' TxtValorFechamentoVale_TextChanged treats as zero.
        TxtValorFechamentoVale.Text = FormatCurrency(CDec(TxtValorFechamentoVale.Text))

    End Sub

    ''' <summary>
    ''' "0,00" is the starting value set by the click handler, and "R$ 0,00" is what FormatCurrency
    ''' gives for zero under a culture with that currency format. Either one keeps the payment type
    ''' box disabled.
    ''' </summary>
    Private Sub TxtValorFechamentoVale_TextChanged(sender As Object, e As EventArgs) Handles TxtValorFechamentoVale.TextChanged
        If TxtValorFechamentoVale.Text.Equals(Nothing) Or TxtValorFechamentoVale.Text.Equals("0,00") Or TxtValorFechamentoVale.Text.Equals("R$ 0,00") Then
            CbTipo_FechamentoVale.Enabled = False
        Else
            CbTipo_FechamentoVale.Enabled = True
        End If
    End Sub

    Private Sub CbTipo_FechamentoVale_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbTipo_FechamentoVale.SelectedIndexChanged
        ' In VB a string compared with Nothing is compared with the empty string, so an empty
        ' selection text disables the button.
        If CbTipo_FechamentoVale.Text <> Nothing Then
            btnFechamentoVale.Enabled = True
        Else
            btnFechamentoVale.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Switches the Vale movements behind each selected row to the chosen payment type inside one
    ''' transaction on connection5, then reloads the list.
    ''' </summary>
    Private Sub BtnFechamentoVale_Click(sender As Object, e As EventArgs) Handles btnFechamentoVale.Click

        If Trim(CbTipo_FechamentoVale.Text) = Nothing Then
            MsgBox("Favor Selecionar um tipo de pagamento", MsgBoxStyle.Critical)
        Else
            tipo_pag = 0
            mo_tipo_pagamento = Nothing
            ' The description is escaped because it is concatenated into the filter. The lookup
            ' result is taken from TipoPagID right after the call, so that call must set it before
            ' returning.
            BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySqlHelper.EscapeString(CbTipo_FechamentoVale.Text) & "' ")
            tipo_pag = TipoPagID
            mo_tipo_pagamento = CbTipo_FechamentoVale.Text

            Dim sqlAtualizar As String = Nothing
            connection5.Close()
            connection5.Open()
            ' All UPDATEs share this transaction. They are committed together at the end, or
            ' rolled back together on a MySqlException.
            Dim createtransaction5 As MySqlTransaction = connection5.BeginTransaction()
            Dim modulo As String = Nothing
            Dim caixaidvale As Integer = 0
            Dim CartaoV As Integer = 0
            Dim ValorFechamento As String = Nothing
            Try

                For cont As Integer = 0 To DgvListadoVale.RowCount - 1

                    If DgvListadoVale.Rows(cont).Selected = True Then

                        ' Cell values go through Decimal first, so numeric cells of any type end
                        ' up as Int32.
                        caixaidvale = Convert.ToInt32(Convert.ToDecimal(DgvListadoVale.Rows(cont).Cells("CAIXA").Value))
                        CartaoV = Convert.ToInt32(Convert.ToDecimal(DgvListadoVale.Rows(cont).Cells("CARTÃO").Value))
                        modulo = Convert.ToString(DgvListadoVale.Rows(cont).Cells("MÓDULO").Value)
                        ValorFechamento = Convert.ToString(DgvListadoVale.Rows(cont).Cells("Cta.de").Value)
                        ' This is the reverse of the display mapping in Vale_caixa_aberto_cliente;
                        ' mo_ma_status holds the single-letter code.
                        If modulo = "BAR" Then
                            modulo = "M"
                        End If
                        If modulo = "Torneio" Then
                            modulo = "T"
                        End If
                        If modulo = "Fichas" Then
                            modulo = "F"
                        End If

                        ' The update hits every Vale movement for the row's register, card and
                        ' module, not a single mo_id. Setting mo_vale to 0 makes the group fail
                        ' the Vale > 0 test on reload. tipo_pag, caixaidvale and CartaoV are
                        ' integers, so concatenating them cannot change the statement's shape.
                        sqlAtualizar = "UPDATE MOVIMENTO SET " & _
                           " mo_vale='0'," & _
                           " mo_tipo_pagamento=@mo_tipo_pagamento," & _
                           " mo_tipo_pag=" & tipo_pag & " " & _
                           " WHERE mo_cx_id=" & caixaidvale & " " & _
                           " AND mo_cartao=" & CartaoV & " " & _
                           " AND mo_tipo_pagamento='Vale' " & _
                           " AND mo_ma_status=@mo_ma_status"
                        Dim CmdE As New MySqlCommand(sqlAtualizar, connection5, createtransaction5)
                        CmdE.Parameters.AddWithValue("@mo_tipo_pagamento", mo_tipo_pagamento)
                        CmdE.Parameters.AddWithValue("@mo_ma_status", modulo)
                        CmdE.ExecuteNonQuery()
                        ' Each vale settled from another register gets its own line in this register's report.
                        If caixa_id = caixaidvale Then

                        Else

                            ' The report line is written on connection, outside
                            ' createtransaction5. It is stored at once and is not undone by a
                            ' later Rollback of the updates.
                            Dim cmd As MySqlCommand = connection.CreateCommand
                            connection.Close()
                            connection.Open()
                            Dim cx_descricao As String = Cbo_clientes.Text
                            cmd.CommandText = Nothing

                            ' The line is booked under the current register caixa_id, with the
                            ' client box text as description and the row's amount as value.
                            cmd.CommandText = "INSERT INTO relatorio_caixa" & _
                                    " (rc_cx_id,rc_ma_status,rc_descricao,rc_valor)" & _
                                    " VALUES" & _
                                    "(" & caixa_id & "" & _
                                    ",@rc_ma_status," & _
                                    "@rc_descricao" & _
                                    ",@rc_valor)"

                            ' If substitutes an empty string should modulo be Nothing.
                            cmd.Parameters.AddWithValue("@rc_ma_status", If(modulo, ""))
                            cmd.Parameters.AddWithValue("@rc_descricao", cx_descricao)
                            cmd.Parameters.Add("@rc_valor", MySqlDbType.Decimal)
                            ' The amount arrives as the cell's text and is assigned to a Decimal
                            ' parameter, leaving the connector to convert it.
                            cmd.Parameters("@rc_valor").Value = ValorFechamento
                            Try
                                cmd.ExecuteNonQuery()
                            Catch myerror As Exception
                                cmd.Parameters.Clear()
                                cmd.Dispose()
                                connection.Close()
                                MsgBox(myerror.Message)
                                Exit Sub
                            End Try
                            connection.Close()
                        End If
                    End If
                Next


                ' The commit comes only after every selected row has been processed. The reload
                ' below runs after either a commit or a rollback.
                createtransaction5.Commit()
            Catch myerror As MySqlException
                createtransaction5.Rollback()
            End Try
            connection5.Close()
            RelatoriosValeJogadores()


        End If
    End Sub


#End Region

    ''' <summary>
    ''' Any mouse button resets the captured card and register. Only a right-click just before
    ''' printing leaves values for PrintDocumentVales_PrintPage.
    ''' </summary>
    Private Sub DgvListadoVale_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvListadoVale.CellMouseUp
        NumeroVale = "0"
        CaixaIdVale = "0"
        ModuloVale = Nothing
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                ' The cells are read before the index check. A right-click on a header (index -1)
                ' throws here, and the empty Catch leaves the fields at "0" and Nothing.
                NumeroVale = DgvListadoVale.Rows.Item(e.RowIndex).Cells("CARTÃO").Value
                CaixaIdVale = DgvListadoVale.Rows.Item(e.RowIndex).Cells("CAIXA").Value
                ModuloVale = DgvListadoVale.Rows.Item(e.RowIndex).Cells("MÓDULO").Value
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                    Return
                End If
                DgvListadoVale.CurrentCell = DgvListadoVale(e.ColumnIndex, e.RowIndex)
            End If
        Catch unknownerror As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws a receipt of bar items (material and movement status M) for the card and register
    ''' captured by the right-click handler, with running balances. HasMorePages is never set, so
    ''' everything goes on a single page.
    ''' </summary>
    Private Sub PrintDocumentVales_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocumentValesBar.PrintPage

        ' Nothing is printed without a client in the box, or when NumeroVale is still empty or "0"
        ' after the mouse handler reset it.
        If Trim(Cbo_clientes.Text) = Nothing Then
            Exit Sub
        ElseIf Trim(NumeroVale) = Nothing Or NumeroVale = 0 Then
            Exit Sub
        End If

        ' Closing first lets Open succeed whether or not connection was left open.
        connection.Close()
        connection.Open()

        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim resp As MySqlDataReader = Nothing

        Dim totalcad As Decimal = 0.0


        ' GROUP BY mo_id returns one row per movement in id order, so each Fechamento row's SALDO
        ' covers only the rows with lower ids.
        cmd.CommandText = "Select mo_codmat As Codigo ,ma_nome As Nome ,cast(mo_quantidade As Decimal(10,0)) As Quantidade ," & vbCrLf & _
              "              cast(mo_valor*mo_quantidade as DECIMAL(10,2)) as Valor,mo_entregue as Entregue, " & _
              "mo_id as Id, mo_tipo_pag ,mo_pago,mo_entrada,mo_rebuy,mo_addon,mo_desc,mo_numero_garcom from movimento," & _
              "material where mo_codmat = ma_codmat and ma_status = 'M' " & _
              " and mo_ma_status = 'M'" & _
              " and mo_cartao = @mo_cartao" & _
              " and mo_cx_id = @mo_cx_id" & _
              " group by mo_id order by mo_id"
        cmd.Parameters.AddWithValue("@mo_cartao", NumeroVale)
        cmd.Parameters.AddWithValue("@mo_cx_id", CaixaIdVale)


        Try
            resp = cmd.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        Dim loop1 As Integer = 0
        Dim texto As String = Nothing
        Dim fonte As New Font("Tahoma", 12)
        Dim sizeF As New SizeF

        Dim PosY As Integer = 0
        Dim PosX As Integer = 0

        ' CABEÇALHO

        PosY = 30

        PosX = 100

        texto = System.DateTime.Now
        sizeF = e.Graphics.MeasureString(texto, fonte)
        ' Text is centred on MarginBounds.X + PosX / 2. With PosX 90 and a text 60 wide, the text
        ' starts 15 past the margin. Text wider than PosX starts left of the margin: a width of
        ' 200 gives 55 before it.
        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

        PosY += 20
        PosX = 90
        fonte = New Font("Tahoma", 12, FontStyle.Bold)
        texto = "CONSUMO BAR"
        sizeF = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)


        PosY += 20
        PosX = 90
        fonte = New Font("Tahoma", 12, FontStyle.Bold)
        texto = FrmMenuPrincipal.Nome_empresa
        sizeF = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

        PosY += 30

        texto = "Cliente: " & NumeroVale

        fonte = New Font("Tahoma", 12)
        sizeF = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

        PosY += 15

        ' Only the part before the first "-" is printed; Vale_caixa_aberto_cliente uses the part
        ' after it as the CPF.
        Dim ClienteN As String = Split(Cbo_clientes.Text, "-")(0)
        texto = ClienteN

        fonte = New Font("Tahoma", 12)
        sizeF = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

        PosY += 30
        PosX = 90

        texto = "PRODUTO(S)  & VALOR"

        fonte = New Font("Tahoma", 12, FontStyle.Bold)
        sizeF = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)
        fonte = New Font("Tahoma", 12)
        PosX = 100

        PosY += 20


        Dim ValorTotal As Decimal = 0.0
        Dim valorPagoMat As Decimal = 0.0
        Dim valorDescMat As Decimal = 0.0
        Dim garcom_id As Integer = 0
        While loop1 = 0
            Try
                If resp.Read Then

                    ' A null Valor leaves ValorTotal at the previous row's amount.
                    If Not IsDBNull(resp.Item("Valor")) Then
                        ValorTotal = resp.Item("Valor")
                    End If

                    ' valorPagoMat is reset for each row. garcom_id is overwritten only when the
                    ' column is not null; a null keeps the previous row's value.
                    valorPagoMat = 0
                    If Not IsDBNull(resp.Item("mo_pago")) Then
                        valorPagoMat = resp.Item("mo_pago")
                    End If


                    ' totalcad gets every row's Valor, including Fechamento rows, and below loses
                    ' that row's mo_pago, so it tracks the unpaid amount. For example, an item of
                    ' 20,00 followed by a Fechamento row with Valor 0 and mo_pago 15,00 gives 20,
                    ' then 20 + 0 - 15 = 5. SALDO then shows 5 minus the summed discounts.
                    If Not IsDBNull(resp.Item("Valor")) Then
                        totalcad = totalcad + CDec(resp.Item("Valor"))

                    End If
                    ' nomemat keeps the previous row's name when Nome is null.
                    If Not IsDBNull(resp.Item("Nome")) Then
                        nomemat = resp.Item("Nome")

                    End If

                    ' Discounts accumulate over all rows and are subtracted only when a SALDO line
                    ' is drawn.
                    If Not IsDBNull(resp.Item("mo_desc")) Then

                        valorDescMat = valorDescMat + CDec(resp.Item("mo_desc"))

                    End If
                    If Not IsDBNull(resp.Item("mo_numero_garcom")) Then
                        garcom_id = resp.Item("mo_numero_garcom")
                    End If
                    ' A row named Fechamento prints the amount paid instead of its value, followed
                    ' by the balance so far between two rules.
                    If nomemat = "Fechamento" Then
                        ValorTotal = valorPagoMat
                        totalcad = totalcad - valorPagoMat

                        texto = nomemat & "      R$ " & CStr(ValorTotal)
                        sizeF = e.Graphics.MeasureString(texto, fonte)

                        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

                        PosY += 8
                        texto = "_______________________"
                        sizeF = e.Graphics.MeasureString(texto, fonte)
                        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

                        PosY += 20
                        texto = "SALDO      R$ " & CStr(totalcad - valorDescMat)
                        sizeF = e.Graphics.MeasureString(texto, fonte)
                        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

                        PosY += 8
                        texto = "_______________________"
                        sizeF = e.Graphics.MeasureString(texto, fonte)
                        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

                        PosY += 20
                    Else

                        totalcad = totalcad - valorPagoMat
                        texto = nomemat & " R$ " & CStr(ValorTotal)
                        sizeF = e.Graphics.MeasureString(texto, fonte)
                        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

                        ' Because garcom_id carries over, a row with a null waiter after a waiter
                        ' row still gets a waiter line.
                        If garcom_id <> 0 Then
                            PosY += 15

                            texto = "(IDGarçom-" & garcom_id & ")"
                            sizeF = e.Graphics.MeasureString(texto, fonte)
                            e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)
                        End If

                        PosY += 20
                    End If
                Else
                    ' Once rows run out, the grand balance is drawn with the same formula as the
                    ' intermediate SALDO lines.
                    texto = "_______________________"
                    sizeF = e.Graphics.MeasureString(texto, fonte)
                    e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

                    PosY += 20
                    texto = "SALDO TOTAL      R$ " & CStr(totalcad - valorDescMat)
                    sizeF = e.Graphics.MeasureString(texto, fonte)
                    e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

                    PosY += 8
                    texto = "_______________________"
                    sizeF = e.Graphics.MeasureString(texto, fonte)
                    e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)

                    PosY += 20

                    Exit While
                End If
            Catch mysqlerro As MySqlException
                ' A read error ends the item list without the SALDO TOTAL block, but the footer
                ' and logo are still drawn.
                MsgBox("Error: " & mysqlerro.ToString())
                Exit While
            Finally

            End Try
        End While


        'IMAGEMa

        texto = "Obrigado pela presença"
        fonte = New Font("Tahoma", 12, FontStyle.Bold)
        sizeF = e.Graphics.MeasureString(texto, fonte)
        e.Graphics.DrawString(texto, fonte, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (PosX - sizeF.Width)), PosY)
        PosY += 20

        Try
            Dim imagepath As String = Nothing
            ' The logo path is built from the process's current directory, which can differ from
            ' the executable's folder. A missing or unreadable file is skipped without a message,
            ' and the receipt prints without a logo.
            imagepath = Environment.CurrentDirectory
            imagepath += "\logo_empresa\logo_impressão\logo.png"
            Dim LargText As Integer = 75
            Dim AltText As Integer = 50
            Using logo As Image = Image.FromFile(imagepath)
                ' The logo is scaled to 75 by 50 at the current PosX and PosY, below the footer
                ' text. Using releases the image file once it is drawn.
                e.Graphics.DrawImage(logo, PosX, PosY, LargText, AltText)
            End Using
        Catch ex As Exception
        End Try

        e.Graphics.Flush()
        connection.Close()

    End Sub

End Class
