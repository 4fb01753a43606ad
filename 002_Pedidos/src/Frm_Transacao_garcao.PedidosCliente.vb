' Shows a waiter's orders for one card number and records new ones in MySQL. Product lines are
' collected in Dgv_Novo_pedidos and a print grid on FrmImprimir. Saving writes them to movimento
' under one new order number and then refreshes the listings. The queries take their filters from
' shared form fields (numero, caixa_id, mo_numero_garcom), so these must be set before any load
' method runs. Results such as fr_tot_*, Imp_endere_red, mo_numero_pedido and Total_por_pedido
' pass between methods through form fields, not return values, and each query closes and reopens a
' connection taken from MetodoConexao.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_Transacao_garcao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the card's order lines into DgvPedidosAnteriores, recomputes the fr_tot_* totals,
    ''' resets the new-order controls and refreshes the counters.
    ''' </summary>
    Private Sub Busca_vendas_abertas_cliente()
        ' With no card selected, nothing is queried and the grids keep what they showed before.
        If numero = "" Then
            Exit Sub
        End If
        Dim connection As MySqlConnection
        Dim command As MySqlCommand
        Dim reader As MySqlDataReader
        Dim table As DataTable
        connection = MetodoConexao.connection
        command = connection.CreateCommand
        Dim sql As String

        ' The shared connection may have been left open by another method, and Open on an open
        ' connection throws. Closing first avoids that, and Close on a closed connection is
        ' harmless.
        connection.Close()
        connection.Open()
        ' Grouping by mo_id gives one row per movimento line, so 'Total R$' is that line's
        ' quantity times price. For example, 3 × 4,50 gives 13,50. Quantity is cast to
        ' DECIMAL(10,0) so it shows as a whole number.
        sql = "select mo_codmat as Codigo ,mo_numero_pedido as '#Pedido', " & _
        "ma_nome as 'Produto(s)' " & _
        ",cast(mo_quantidade as DECIMAL(10,0)) as 'Qtd.' " & _
        ",mo_valor as 'Preço R$', mo_id as Id," & _
        "cast(sum(mo_quantidade * mo_valor) As Decimal(10,2)) as 'Total R$',mo_numero_garcom as '#Garçom' " & _
        "from movimento,material where mo_codmat = ma_codmat  And ma_status = 'M' and mo_cartao = @numero" & _
        " and mo_ma_status = 'M' and mo_cx_id = " & caixa_id & " and mo_numero_garcom= " & mo_numero_garcom & " group by mo_id order by mo_id"

        command.CommandType = CommandType.Text
        command.CommandText = sql
        ' Only the card number goes in as a parameter. The caixa_id and mo_numero_garcom values
        ' are already part of the SQL text.
        command.Parameters.AddWithValue("@numero", numero)

        table = New DataTable
        Try
            ' Load consumes the whole reader. On failure the message is shown and the grid keeps
            ' its old data.
            table.Load(command.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        With DgvPedidosAnteriores
            .AutoGenerateColumns = True
            .DataSource = table
        End With
        DgvPedidosAnteriores.ReadOnly = True
        ' These column names must match the SQL aliases Codigo and Id. Otherwise the Columns
        ' lookup fails.
        DgvPedidosAnteriores.Columns("Codigo").Visible = False
        DgvPedidosAnteriores.Columns("Id").Visible = False
        command.Dispose()
        command = Nothing
        id = 0
        ' Ver_fichas_pagas_4 closes the shared connection when it finishes, so the connection has
        ' to be reopened before the next query.
        Ver_fichas_pagas_4()
        command = connection.CreateCommand
        reader = Nothing

        connection.Close()
        connection.Open()
        connection.Close()
        Ver_fichas_pagas_4()
        command = connection.CreateCommand
        table = New DataTable
        connection.Open()

        sql = "SELECT mo_cartao as Cartao,max(mo_data) as Data, cast(sum(mo_quantidade * mo_valor) as DECIMAL(10,2)) as Total,"
        sql += " cast(sum(mo_quantidade * mo_valor-(mo_pago)) as DECIMAL(10,2)) as Saldo,"
        sql += " if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, mo_status as A_F"
        sql += " FROM(movimento, material, cliente)"
        sql += " where mo_cx_id = " & caixa_id & " and mo_codmat = ma_codmat and ma_status = 'M' and mo_ma_status = 'M' and mo_cpf = cl_cpf and mo_numero_garcom= " & mo_numero_garcom
        sql += " group by mo_cartao,mo_status order by mo_status,mo_cartao,mo_id"

        command.CommandType = CommandType.Text
        command.CommandText = sql

        Try
            table.Load(command.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dgvmovimento.ReadOnly = True

        command.Dispose()
        command = Nothing
        Ver_fichas_pagas_4()
        connection.Close()

        ' Any exception from clearing the grid is swallowed, so the reset below still runs.
        Try
            Dgv_Novo_pedidos.Rows.Clear()
        Catch ex As Exception
        End Try
        ' The quantity, price and delete controls stay disabled until the next product is
        ' confirmed.
        Btn_Salvar_novo_pedido.Enabled = False
        Txt_Qtd_material.Enabled = False
        Txt_Qtd_material.Text = "0,00"
        Txt_Venda_material.Enabled = False
        Txt_Venda_material.Text = "0,00"
        Btn_deletar_no_pedido.Enabled = False
        QtdMoviemento()
        QtdPedAnterior()

    End Sub
    ''' <summary>
    ''' The label gets the grid's current RowCount, converted to text.
    ''' </summary>
    Private Sub QtdPedAnterior()
        LblQtdRegistroPedAnteriores.Text = DgvPedidosAnteriores.RowCount
    End Sub

    ''' <summary>
    ''' Fills fr_tot_pag and fr_tot_dev from lines whose quantity is 0, and fr_tot_ger from all
    ''' lines of the card. The totals are zeroed first, so a failed query or a card with no rows
    ''' leaves them at 0. fr_tot_rec is only reset here.
    ''' </summary>
    Private Sub Ver_fichas_pagas_4()

        If numero = "" Then
            Exit Sub
        End If

        fr_tot_ger = 0
        fr_tot_pag = 0
        fr_tot_dev = 0
        fr_tot_rec = 0

        Dim connection As MySqlConnection
        Dim command As MySqlCommand
        Dim reader As MySqlDataReader
        connection = MetodoConexao.connection
        command = connection.CreateCommand
        reader = Nothing
        connection.Close()
        connection.Open()
        ' An aggregate without GROUP BY returns a single row. SUM over no matching rows is NULL,
        ' which is why the IsDBNull checks keep the zero.
        command.CommandText = "Select cast(sum(mo_pago) As Decimal(10,2)) As Pago,cast(sum(mo_devolvidas) As Decimal(10,2)) As Devolvidas" & _
        " from(movimento, material) " & _
        " where mo_codmat = ma_codmat  And ma_status = 'M' and mo_ma_status = 'M' and mo_cartao = @numero" & _
        " and mo_cx_id =  " & caixa_id & _
        " and mo_quantidade = 0  and mo_numero_garcom= " & mo_numero_garcom & _
        " order by mo_cartao,mo_id"
        command.Parameters.AddWithValue("@numero", numero)

        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If reader.Read Then
            If Not IsDBNull(reader("Pago")) Then
                ' The value passes through a string, so CDec parses it using the current culture's
                ' decimal format.
                fr_tot_pag = CDec(CStr(reader("Pago")))
            End If
            If Not IsDBNull(reader("Devolvidas")) Then
                fr_tot_dev = CDec(CStr(reader("Devolvidas")))
            End If
        End If
        connection.Close()

        ' The same command is reused with the @numero parameter it already has, so that parameter
        ' is not added again.
        connection.Open()
        command.CommandText = "select cast(sum(mo_quantidade * mo_valor) as DECIMAL(10,2)) as Total" & _
                              " from(movimento, material) " & _
                              " where mo_codmat = ma_codmat  and ma_status = 'M' and mo_ma_status = 'M' and mo_cartao = @numero" & _
                              " and mo_cx_id =  " & caixa_id & _
                             " and mo_numero_garcom= " & mo_numero_garcom & _
                              " order by mo_cartao,mo_id"
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read Then
            If Not IsDBNull(reader("Total")) Then
                fr_tot_ger = CDec(CStr(reader("Total")))
            End If
        End If
        connection.Close()
    End Sub

    ''' <summary>
    ''' Adds the current product to the new-order grid and to the print grid. The print row carries
    ''' the printer text in an extra column. Impreso is set when a printer was found, and that later
    ''' makes the save step offer printing.
    ''' </summary>
    Private Sub Confirma_Material_Novo_pedidos()
        Dgv_Novo_pedidos.Rows.Add(ma_codmat, ma_nome, Txt_Qtd_material.Text, Txt_Venda_material.Text, Lbl_total_venda_material.Text)
        BuscarImpresoraRelacionada()
        ' Imp_endere_red is cleared before this runs. A product with no linked printer keeps it as
        ' Nothing, and Trim gives "", which VB compares equal to Nothing. Impreso then stays
        ' unchanged.
        If Trim(Imp_endere_red) <> Nothing Then
            Impreso = True
        End If
        With FrmImprimir.Dgv_Imprimir
            .Rows.Add(ma_codmat, ma_nome, Txt_Qtd_material.Text, Txt_Venda_material.Text, Lbl_total_venda_material.Text, Imp_endere_red)
        End With
        QtdPedidoAtual()
    End Sub

    ''' <summary>
    ''' Uses connection4. The left joins go from the product through its group to a printer, so a
    ''' product still returns a row even without either link.
    ''' </summary>
    Private Sub BuscarImpresoraRelacionada()
        Dim connection As MySqlConnection
        Dim command As MySqlCommand
        Dim reader As MySqlDataReader
        connection = MetodoConexao.connection4
        command = connection.CreateCommand
        reader = Nothing
        connection.Close()
        connection.Open()
        ' If any joined printer column is NULL, concat returns NULL. The IsDBNull check then
        ' leaves Imp_endere_red as it was.
        command.CommandText = " Select concat(imp_nome,' (',Imp_endere_red,')',' - ',imp_codigo) as impressora from material" & _
                              " Left Join grupo_produtos ON gr_codigo=ma_grupo" & _
                              " Left Join impressora ON imp_codigo=gr_imp_codigo WHERE ma_codmat = " & ma_codmat & _
                                                    " And ma_status='M'"

        Try
            reader = command.ExecuteReader
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.ToString)
            Exit Sub
        End Try
        If reader.Read Then
            If Not IsDBNull(reader("impressora")) Then
                Imp_endere_red = CStr(reader("impressora"))
            End If
        End If
        connection.Close()

    End Sub

    Private Sub Btn_confirma_material_Click(sender As System.Object, e As System.EventArgs) Handles Btn_confirma_material.Click
        ConfirmarMaterial()
    End Sub
    ''' <summary>
    ''' Adds the chosen product to the new order once a card, a client in "x - y" form and a product
    ''' are set. It then recalculates the order total and re-enables the entry controls.
    ''' </summary>
    Private Sub ConfirmarMaterial()

        If Txt_Cartão.Text = Nothing Then
            MsgBox("Cliente obrigatório.", MsgBoxStyle.Critical, "ERRO")
            Exit Sub
        End If

        Dim apelido As String
        Try
            ' Text without " - " splits into a single element, so index 1 throws. The card is then
            ' cleared, and the client must be chosen again.
            apelido = Split(Cbo_Nome_Cliente.Text, " - ")(1)
        Catch ex As Exception
            MsgBox("Cliente inválido.", MsgBoxStyle.Critical, "ERRO")
            Txt_Cartão.Text = Nothing
            Exit Sub
        End Try

        ' Both product fields must be set, so a click before choosing a product does nothing.
        If ma_codmat = Nothing Then
            Exit Sub
        End If
        If ma_nome = Nothing Then
            Exit Sub
        End If

        ' Cleared so the previous product's printer does not carry over to this one.
        Imp_endere_red = Nothing
        Confirma_Material_Novo_pedidos()
        ' The selection is reset, so the same product is not added again unless it is reselected.
        ma_codmat = Nothing
        ma_nome = ""
        Txt_Qtd_material.Text = ""
        Txt_Venda_material.Text = ""
        Lbl_total_venda_material.Text = "0,00"
        Lbl_Total_Novo_pedido.Text = "0,00"
        'total do novo pedidos

        For i = 0 To Dgv_Novo_pedidos.RowCount - 1
            ' Adding a Decimal to the label's text makes VB treat the text as a number. The label
            ' therefore becomes a running sum, e.g. rows 13,50 and 8,00 give 21,5. The starting
            ' text "0,00" assumes comma is the decimal separator.
            Lbl_Total_Novo_pedido.Text += CDec(Dgv_Novo_pedidos.Rows(i).Cells(4).Value)
        Next

        ' Rewrites the sum with two decimals, e.g. 21,5 becomes 21,50.
        Lbl_Total_Novo_pedido.Text = Format(CDec(Lbl_Total_Novo_pedido.Text), "N2")

        Btn_Salvar_novo_pedido.Enabled = True
        Txt_Qtd_material.Enabled = True
        Txt_Qtd_material.Text = "0,00"
        Txt_Venda_material.Enabled = True
        Txt_Venda_material.Text = "0,00"
        Btn_deletar_no_pedido.Enabled = True
        QtdPedidoAtual()
        QtdMoviemento()
        QtdPedAnterior()
    End Sub

    ''' <summary>
    ''' Takes the card from the clicked row's "Cartão" column. When that column does not exist, as
    ''' in the two-column layout built by Ler_todos_pedidos_cliente, the exception falls back to the
    ''' text box.
    ''' </summary>
    Private Sub Dgvmovimento_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgvmovimento.CellClick
        Dim index As Integer
        index = Dgvmovimento.CurrentCell.RowIndex
        Try
            numero = CStr(Dgvmovimento.Rows(index).Cells("Cartão").Value)
            Txt_Cartão.Text = numero
        Catch ex As Exception
            numero = Txt_Cartão.Text
        End Try
        If numero = "" Then
            Exit Sub
        End If
        Busca_vendas_abertas_cliente()
        ' Shown as RowCount minus one.
        LblQtdRegistro.Text = Dgvmovimento.RowCount - 1

    End Sub

    Private Sub Txt_Cartão_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Cartão.KeyPress
        ' Digits and control keys such as Backspace pass through. Any other key is suppressed and
        ' a message is shown.
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Critical, "ERRO")
        End If
    End Sub

    Private Sub Txt_Venda_material_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Txt_Venda_material.MouseDoubleClick
        ' Digit_preco marks the price box as the field the touch keypad form fills. It is set back
        ' to 0 once the dialog returns.
        Digit_preco = 1
        Frm_cartao_touch.Close()
        Frm_cartao_touch.ShowDialog()
        ' Reformats whatever the keypad left in the box with two decimals.
        Txt_Venda_material.Text = Format(CDec(Txt_Venda_material.Text), "N2")
        Digit_preco = 0
    End Sub

    Private Sub Txt_Qtd_material_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Txt_Qtd_material.MouseDoubleClick
        ' Same pattern as the price box, with Digit_Qtd_material marking the quantity field.
        Digit_Qtd_material = 1
        Frm_cartao_touch.Close()
        Frm_cartao_touch.ShowDialog()
        Digit_Qtd_material = 0
    End Sub

    ''' <summary>
    ''' Inserts every row of the new-order grid into movimento under one new order number. It then
    ''' offers printing, reloads the listings and clears both grids.
    ''' </summary>
    Private Sub Btn_Salvar_novo_pedido_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Salvar_novo_pedido.Click
        If Txt_Cartão.Text = "" Then
            Exit Sub
        End If
        Dim connection As MySqlConnection
        Dim reader As MySqlDataReader
        connection = MetodoConexao.connection
        Dim command = connection.CreateCommand
        reader = Nothing
        Dim sql As String = Nothing
        Dim qtd As Integer = 0
        'salvar novo_pedidos
        Try
            ' With an empty grid, the controls are reset here. The refresh and clearing at the end
            ' still run because the insert loop has nothing to do.
            Dim row = Dgv_Novo_pedidos.RowCount
            If row = 0 Then
                Try
                    Dgv_Novo_pedidos.Rows.Clear()
                Catch ex As Exception
                End Try
                Btn_Salvar_novo_pedido.Enabled = False
                Txt_Qtd_material.Enabled = False
                Txt_Qtd_material.Text = "0,00"
                Txt_Venda_material.Enabled = False
                Txt_Venda_material.Text = "0,00"
                Btn_deletar_no_pedido.Enabled = False
            End If
        Catch ex As Exception
        End Try
        numero = Txt_Cartão.Text
        mo_numero_pedido = Nothing
        ' mo_numero_pedido is cleared first. If the card has no orders, MAX returns NULL and the
        ' value stays 0, so the new order becomes 1.
        Busca_max_mo_pedido_cliente()
        mo_numero_pedido += 1
        'insere todos no banco de dados
        For i = 0 To Dgv_Novo_pedidos.RowCount - 1
            ' Columns 0, 2 and 3 hold code, quantity and price, in the order
            ' Confirma_Material_Novo_pedidos added them. The quantity is stored as Integer and
            ' sent as Int16.
            ma_codmat = Dgv_Novo_pedidos.Rows(i).Cells(0).Value
            qtd = Dgv_Novo_pedidos.Rows(i).Cells(2).Value
            Venda = CDec(Dgv_Novo_pedidos.Rows(i).Cells(3).Value)
            ' FrmAgora.AGORA fills the date and time parts that are joined into mo_data as
            ' "year-month-day hour:minute:second".
            FrmAgora.AGORA()
            connection.Close()
            connection.Open()
            command.CommandText = " "
            command.CommandText = "INSERT INTO movimento " & _
                                  "(mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_cpf,mo_cx_id,mo_ma_status,mo_numero_pedido,mo_numero_garcom,mo_data)" & _
                                  " VALUES " & _
                                  "(@numero," & ma_codmat & ",@saida,@venda,@cpf," & caixa_id & ",'M'," & _
                                  mo_numero_pedido & "," & mo_numero_garcom & ",'" & _
                                  FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "');"

            command.Parameters.Add("@saida", MySqlDbType.Int16)
            command.Parameters.Add("@venda", MySqlDbType.Decimal)
            command.Parameters("@saida").Value = qtd
            command.Parameters("@venda").Value = Venda
            command.Parameters.AddWithValue("@numero", numero)
            command.Parameters.AddWithValue("@cpf", cpf)

            Try
                ' An error stops the loop. Rows inserted before it stay in the table, and the
                ' grids are not cleared.
                reader = command.ExecuteReader
            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.ToString)
                Exit Sub
            End Try
            ' The parameters are cleared after each insert so the next row can add them again
            ' without duplicates.
            command.Parameters.Clear()
        Next
        ' Printing is offered only if at least one confirmed product had a linked printer.
        If Impreso = True Then
            If MsgBox("Deseja imprimir?", 36) = vbYes Then
                FrmImprimir.ShowDialog()
            End If
        End If
        Busca_vendas_abertas_cliente()
        Busca_vendas_abertas()
        Dgv_Novo_pedidos.Rows.Clear()
        FrmImprimir.Dgv_Imprimir.Rows.Clear()
        Lbl_Total_Novo_pedido.Text = "0,00"
        QtdPedidoAtual()
        Impreso = False
    End Sub

    ''' <summary>
    ''' Stores the highest order number for the card within caixa_id in mo_numero_pedido. Unlike the
    ''' other queries, it is not filtered by waiter.
    ''' </summary>
    Private Sub Busca_max_mo_pedido_cliente()
        If numero = "" Then
            Exit Sub
        End If
        Dim connection As MySqlConnection
        Dim command As MySqlCommand
        Dim reader As MySqlDataReader
        connection = MetodoConexao.connection
        command = connection.CreateCommand
        reader = Nothing

        connection.Close()
        connection.Open()
        command.CommandText = "select max(mo_numero_pedido) as 'Pedido' from movimento,material where mo_codmat = ma_codmat  " & _
                              "And ma_status = 'M' and mo_cartao = @numero and mo_ma_status = 'M' and mo_cx_id = " & caixa_id
        command.Parameters.AddWithValue("@numero", numero)

        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If reader.Read Then
            If Not IsDBNull(reader("Pedido")) Then
                ' If there are no rows or the result is NULL, mo_numero_pedido keeps whatever
                ' value the caller set.
                mo_numero_pedido = CInt(CStr(reader("Pedido")))
            End If
        End If
        connection.Close()
    End Sub


    ''' <summary>
    ''' Rebuilds Dgvmovimento as a two-column list with one row per order and its total, followed by
    ''' a TOTAIS row. It also fills the consumed, paid and debt labels.
    ''' </summary>
    Private Sub Ler_todos_pedidos_cliente()
        ' The DataSource is cleared first, because a bound grid does not allow Rows.Clear or
        ' setting ColumnCount.
        Dgvmovimento.DataSource = Nothing
        Dgvmovimento.Rows.Clear()
        Dgvmovimento.Enabled = True
        Dgvmovimento.ReadOnly = True
        Dgvmovimento.ColumnCount = 2
        Dgvmovimento.Columns(0).Name = "Pedido(s)"
        Dgvmovimento.Columns(0).Width = 250
        Dgvmovimento.Columns(0).ReadOnly = True
        Dgvmovimento.Columns(1).Name = "Total"
        Dgvmovimento.Columns(1).Width = 250
        Dgvmovimento.Columns(1).ReadOnly = True

        Dim connection As MySqlConnection
        Dim command As MySqlCommand
        Dim reader As MySqlDataReader
        ' Uses connection2 because Buscar_valor_total_de_cada_pedido queries on connection3 while
        ' this reader is still open. A MySQL connection allows only one open reader at a time.
        connection = MetodoConexao.connection2
        command = connection.CreateCommand
        reader = Nothing
        connection.Close()
        connection.Open()
        command.CommandText = ""
        command.CommandText = "select mo_numero_pedido as 'Pedido' from " & _
                              "movimento,material where mo_codmat = ma_codmat  And ma_status = 'M' and mo_cartao = @numero" & _
                              " and mo_ma_status = 'M' and mo_cx_id = " & caixa_id & " and mo_numero_garcom= " & mo_numero_garcom & _
                              " and mo_numero_pedido <> 0" & _
                              " order by mo_numero_pedido"
        command.Parameters.AddWithValue("@numero", numero)
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim ver As Integer = 0
        Dim pedido_anterior As Integer = 0
        ' ver never changes, so the loop ends only through Exit Do when Read returns False.
        Do While ver = 0
            If reader.Read Then
                ' A NULL order number leaves mo_numero_pedido at its previous value, so that row
                ' is not listed again.
                If Not IsDBNull(reader("Pedido")) Then
                    mo_numero_pedido = CInt(CStr(reader("Pedido")))
                End If
                ' Rows come sorted by order number, so repeats are adjacent; pedido_anterior holds
                ' the previous number and each order is listed once (1,1,2 gives rows for 1 and 2).
                If pedido_anterior <> mo_numero_pedido Then
                    Buscar_valor_total_de_cada_pedido()
                    Dgvmovimento.Rows.Add(mo_numero_pedido, Total_por_pedido)
                End If
            Else
                Exit Do
            End If
            pedido_anterior = mo_numero_pedido
        Loop
        connection.Close()

        Dim consumido As Decimal = 0.0

        ' Closing the connection also closed the first reader, so the connection can be reopened
        ' for the totals query.
        connection.Open()
        command.CommandText = ""
        ' These totals include lines with order number 0, which the per-order list above excludes.
        command.CommandText = "Select cast(sum(mo_quantidade * mo_valor) As Decimal(10,2)) As Total_consumindo," & _
                              "sum(mo_pago) As Total_pago from movimento,material where mo_codmat = ma_codmat  And ma_status = 'M' and mo_cartao = @numero" & _
                              " and mo_ma_status = 'M' and mo_numero_garcom= " & mo_numero_garcom & " and mo_cx_id = " & caixa_id
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim pago As Decimal = 0.0
        If reader.Read Then
            If Not IsDBNull(reader("Total_pago")) Then
                pago = CDec(reader("Total_pago"))
            End If
            If Not IsDBNull(reader("Total_consumindo")) Then
                consumido = CDec(reader("Total_consumindo"))
            End If
        End If
        connection.Close()
        Dim rowIndex As Integer = Nothing
        ' The totals row is appended last and colored CadetBlue to set it apart.
        Dgvmovimento.Rows.Add("TOTAIS", consumido)
        rowIndex = Dgvmovimento.RowCount - 1
        Dgvmovimento.Rows(rowIndex).DefaultCellStyle.BackColor = Color.CadetBlue
        Lbl_total_consumindo.Text = consumido
        Lbl_total_pago.Text = pago
        ' Debt is consumed minus paid, e.g. 50,00 − 20,00 gives 30,00.
        Txt_total_divida.Text = consumido - pago
        QtdMoviemento()

    End Sub

    ''' <summary>
    ''' End terminates the whole application at once, not just this form.
    ''' </summary>
    Private Sub Btn_Close_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Close.Click
        End
    End Sub

    Private Sub Buscar_valor_total_de_cada_pedido()
        Dim connection As MySqlConnection
        Dim command As MySqlCommand
        Dim reader As MySqlDataReader
        connection = MetodoConexao.connection3
        command = connection.CreateCommand
        reader = Nothing
        Total_por_pedido = 0.0
        connection.Close()
        connection.Open()
        command.CommandText = ""
        ' Grouping by mo_id returns one row per line, and the loop below adds them up. This query
        ' is not filtered by waiter.
        command.CommandText = "select mo_numero_pedido as '#Pedido',cast(sum(mo_quantidade * mo_valor) As Decimal(10,2)) as Total from movimento,material where mo_codmat = ma_codmat  " &
                              "And ma_status = 'M' and mo_cartao = @numero and mo_ma_status = 'M' " &
                              "and mo_cx_id = " & caixa_id & " and mo_numero_pedido = " & mo_numero_pedido &
                              " group by mo_id order by mo_id"
        command.Parameters.AddWithValue("@numero", numero)
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim ver As Integer = 0

        Do While ver = 0
            If reader.Read Then
                If Not IsDBNull(reader("Total")) Then
                    Total_por_pedido += CDec(reader("Total"))
                End If
            Else
                Exit Do
            End If
        Loop
        connection.Close()

    End Sub

End Class
