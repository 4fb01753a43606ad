' Drives the customer-card side of the bar sales form. Leaving the card box looks up the card and
' its customer for the current cash register (caixa_id) and enables the sale controls only when
' the card is linked. Ver_caixa_aberto_cliente then sums that CPF's unsettled movements from
' earlier registers and lists each outstanding bar balance and a grand total in the customer
' combo. Choosing or leaving the product box takes the product code after the last "-" and loads
' its sale price. Handlers pass numero, nome, cpf, verifica and texto_bar to each other through
' form fields. Each query closes and reopens the shared connection first.
Imports MySql.Data.MySqlClient

Partial Public Class FrmVendasBar
    Inherits Form

    ''' <summary>
    ''' Each time the card box loses focus, this first stops the timers and zeroes every payment
    ''' figure, both the text boxes and their numeric fields. A newly read card therefore starts
    ''' from a clean payment.
    ''' </summary>
    Private Sub Fr_cartao_cliente_Leave(sender As Object, e As EventArgs) Handles fr_cartao_cliente.Leave
        Timers_false()
        fr_tot_ger_4.Text = "0,00"
        fr_dinheiro_4.Text = "0,00"
        fr_tot_pag_4.Text = "0,00"
        Txt_desc.Text = "0,00"
        fr_troco_4.Text = "0,00"
        fr_tot_ger = 0
        dinheiro = 0
        fr_tot_pag = 0
        mo_desc = 0
        troco = 0
        ' A blank card disables the sale buttons and reloads both grids but does not leave here.
        ' Execution carries on to the register check, and then the blank-number check below exits.
        If Trim(fr_cartao_cliente.Text) = Nothing Then
            fr_quantidade_cartao.Enabled = False
            fr_venda_cartao.Enabled = False
            BtnConfirmar.Enabled = False
            BtnEliminar.Enabled = False
            LoadVendasBarRecord()
            LoadProduBarRecord()
        End If

        ' With no open register there is nothing to match cards against, so the timers stopped at
        ' entry are restarted and the handler ends.
        If caixa_id = Nothing Then Timers_true() : Exit Sub

        Dim comand As MySqlCommand = MetodoConexao.connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing

        ' Closing first lets Open succeed even if an earlier handler left the connection open,
        ' since Open on an open connection throws.
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        numero = fr_cartao_cliente.Text

        If Trim(numero) = Nothing Then
            LoadVendasBarRecord()
            LoadProduBarRecord()
            Timers_true()
            Exit Sub
        End If

        ' The join on CPF pairs the card with its customer. Filtering by ca_cx_id means only cards
        ' issued for the current register are found.
        comand.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = @caixa_id;"
        comand.Parameters.AddWithValue("@numero", numero)
        comand.Parameters.AddWithValue("@caixa_id", caixa_id)
        Try
            reader = comand.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read() Then

            If (IsDBNull(reader("ca_numero")) = False) Then
                numero = reader("ca_numero")
            End If
            If (IsDBNull(reader("cl_nome")) = False) Then
                nome = reader("cl_nome")
            End If
            If (IsDBNull(reader("cl_cpf")) = False) Then
                cpf = reader("cl_cpf")
            End If

            ' Mode 2 makes Ver_caixa_aberto_cliente clear the customer combo and look only at bar
            ' ('M') movements. This connection is closed before the call, which also ends the open
            ' reader.
            verifica = 2
            MetodoConexao.connection.Close()
            Ver_caixa_aberto_cliente()
            MetodoConexao.connection.Close()

            ' Ver_caixa_aberto_cliente resets texto_bar to Nothing and sets it only when a bar
            ' balance is found. When it stays Nothing, the combo shows just the customer's name.
            If Trim(texto_bar) = Nothing Then
                texto_bar = nome
                fr_cliente_cartao.DataSource = Nothing
                fr_cliente_cartao.Items.Add(texto_bar)
                fr_cliente_cartao.SelectedIndex = 0
            End If

            fr_quantidade_cartao.Enabled = True
            fr_venda_cartao.Enabled = True
            BtnConfirmar.Enabled = True
            BtnEliminar.Enabled = True
        Else
            ' A msg_re of 1 silences the "not linked" message once and is reset to 0, so the next
            ' failure shows it again.
            If msg_re = 1 Then
                msg_re = 0
                Timers_true()
                Exit Sub
            End If
            MsgBox("Cartão não vinculado", MsgBoxStyle.Critical, "ERRO")
            fr_cartao_cliente.Text = ""
            fr_cartao_cliente.Focus()
            fr_quantidade_cartao.Enabled = False
            fr_venda_cartao.Enabled = False
            BtnConfirmar.Enabled = False
            BtnEliminar.Enabled = False
            LoadVendasBarRecord()
            LoadProduBarRecord()
            Timers_true()
            Exit Sub
        End If
        MetodoConexao.connection.Close()

        ' A second pass repeats the lookup with the box's text. It writes the stored card number
        ' back into the box and shows total in the grand-total field that was zeroed above.
        numero = fr_cartao_cliente.Text
        fr_tot_ger_4.Text = total
        MetodoConexao.connection.Close()

        MetodoConexao.connection.Open()

        comand.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = @caixa_id;"
        ' The command object is reused, so its parameters are cleared before @numero and @caixa_id
        ' are added again, avoiding duplicate names.
        comand.Parameters.Clear()
        comand.Parameters.AddWithValue("@numero", numero)
        comand.Parameters.AddWithValue("@caixa_id", caixa_id)
        reader = comand.ExecuteReader()
        If reader.Read() Then

            If (IsDBNull(reader("ca_numero")) = False) Then
                numero = reader("ca_numero")
            End If
            If (IsDBNull(reader("cl_nome")) = False) Then
                nome = reader("cl_nome")
            End If
            If (IsDBNull(reader("cl_cpf")) = False) Then
                cpf = reader("cl_cpf")
            End If

            verifica = 2
            MetodoConexao.connection.Close()
            Ver_caixa_aberto_cliente()
            MetodoConexao.connection.Close()

            If Trim(texto_bar) = Nothing Then
                texto_bar = nome

                fr_cliente_cartao.Items.Add(texto_bar)
                fr_cliente_cartao.SelectedIndex = 0

            End If
            fr_cartao_cliente.Text = numero

            fr_quantidade_cartao.Enabled = True
            fr_venda_cartao.Enabled = True
            BtnConfirmar.Enabled = True
            BtnEliminar.Enabled = True
        Else
            MsgBox("Cartão não vinculado", MsgBoxStyle.Critical, "ERRO")
            fr_cartao_cliente.Focus()
            fr_quantidade_cartao.Enabled = False
            fr_venda_cartao.Enabled = False
            BtnConfirmar.Enabled = False
            BtnEliminar.Enabled = False
            fr_cartao_cliente.Text = Nothing
        End If

        ' After the card is resolved, the customer's open sales are loaded, focus moves to the
        ' product box and both grids are refreshed.
        Busca_vendas_abertas_cliente()
        MetodoConexao.connection.Close()

        fr_nome_mat_cartao.Focus()
        LoadVendasBarRecord()
        LoadProduBarRecord()

        ' 180000 ms gives Timer1 a three-minute period once the timers restart.
        Timer1.Interval = 180000
        Timers_true()

    End Sub

    ''' <summary>
    ''' Lists a customer's unpaid balances from registers before caixa_id, grouped by type and
    ''' register and skipping movements with status 'F'. verifica picks the types and the output.
    ''' Mode 1 covers 'M','T','F' and shows a message for the first pending row. Mode 2 fills the
    ''' customer combo with bar rows. Modes 3 and 4 set texto_torneio or texto_ficha.
    ''' </summary>
    Private Sub Ver_caixa_aberto_cliente()

        If caixa_id = Nothing Then Exit Sub

        Dim comand As MySqlCommand = MetodoConexao.connection1.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        Dim buscstr As String
        buscstr = Nothing

        If verifica = 1 Then
            ' buscstr is built only from these fixed literals and is concatenated into the IN list
            ' of the query.
            buscstr = "'M','T','F'"
        End If

        If verifica = 2 Then
            fr_cliente_cartao.DataSource = Nothing
            fr_cliente_cartao.Items.Clear()
            buscstr = "'M'"
        End If

        If verifica = 3 Then
            buscstr = "'T'"
        End If

        If verifica = 4 Then
            buscstr = "'F'"
        End If

        ' Every result is cleared before the query, so a customer with no pending rows leaves no
        ' text from a previous customer.
        texto_bar = Nothing
        texto_torneio = Nothing
        texto_ficha = ""
        caixa_id_pg = "0"
        cartao_id_pg = "0"

        cpf_ant = cpf
        MetodoConexao.connection1.Close()
        MetodoConexao.connection1.Open()

        ' Total includes mo_valortaxa, so the balance the loop works out below counts the fee. The
        ' Saldo column does not count it and is not read.
        comand.CommandText = "SELECT mo_cartao as Cartao, cx_data as Data, mo_ma_status as Tipo, cast(sum(mo_quantidade*mo_valor+mo_valortaxa) as decimal(10,2)) as Total, cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, cl_nome as Cliente, mo_status as 'Situação' FROM(movimento, caixa, cliente) where mo_cpf = @cpf and mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_cx_id < @caixa_id and mo_ma_status in (" & buscstr & ") and mo_status <> 'F' group by mo_cpf,mo_ma_status,mo_cx_id order by mo_cpf,mo_cx_id,mo_ma_status,mo_id"
        comand.Parameters.AddWithValue("@cpf", cpf)
        comand.Parameters.AddWithValue("@caixa_id", caixa_id)

        Dim j As Integer

        Dim tot_geral As Decimal

        Try
            reader = comand.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)

            Exit Sub
        End Try

        ' j never changes, so the loop ends only through an Exit While: no more rows, a mode 1
        ' message, or a MySqlException.
        j = 0
        tot_geral = Nothing
        While j = 0
            Try
                If reader.Read() Then

                    ' These are form fields assigned only when the column is not NULL. A NULL
                    ' value keeps whatever the previous row or call left.
                    If (IsDBNull(reader("Total")) = False) Then
                        Pendencia = reader("Total")
                    End If

                    If (IsDBNull(reader("Pago")) = False) Then
                        Pago = reader("Pago")
                    End If

                    If (IsDBNull(reader("devol")) = False) Then
                        devolvidas = reader("devol")
                    End If

                    If (IsDBNull(reader("Tipo")) = False) Then
                        tipo1 = reader("Tipo")
                    End If

                    If (IsDBNull(reader("Data")) = False) Then
                        data = reader("Data")
                    End If

                    If (IsDBNull(reader("Cliente")) = False) Then
                        nome = reader("Cliente")
                    End If

                    ' Example: Total 50, Pago 30, devol 5 gives a Pendencia of 15. That row is
                    ' reported because it is above zero, while a fully paid row comes out at 0 or
                    ' less and is skipped.
                    Pendencia = Pendencia - Pago - devolvidas

                    If Pendencia > 0 Then

                        ' The codes become labels here, and the mode tests below compare against
                        ' these labels, not the raw codes.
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
                            MsgBox("Cliente: " & nome & " Possui Pendencia no: " & tipo1 & " Dia: " & data, MsgBoxStyle.Information)
                            Exit While
                        End If

                        ' Each pending bar row is added to the combo and added into tot_geral.
                        ' Example: rows of 15 and 20 add two lines, then a "Total geral: 35" line
                        ' after the loop. SelectedIndex 0 keeps the first item shown.
                        If verifica = 2 And tipo1 = "BAR" Then

                            texto_bar = nome & " Cta.de : " & Pendencia & " Dt: " & data
                            fr_cliente_cartao.Items.Add(texto_bar)
                            fr_cliente_cartao.SelectedIndex = 0

                            If fr_cliente_cartao.BackColor <> Color.Red Then
                                fr_cliente_cartao.BackColor = Color.Red
                            End If

                            tot_geral = tot_geral + Pendencia

                        End If

                        If verifica = 3 And tipo1 = "Torneio" Then
                            texto_torneio = nome & " Cta.de : " & Pendencia & " Dt: " & data
                        End If

                        If verifica = 4 And tipo1 = "Fichas" Then
                            texto_ficha = nome & " Cta.de : " & Pendencia & " Dt: " & data
                        End If

                    End If

                Else

                    Exit While

                End If

            Catch ex As MySqlException

                MsgBox("Error: " & ex.ToString)
                Exit While

            Finally

            End Try
        End While

        ' tot_geral starts as Nothing, which is 0 for Decimal. The combo turns gray when there is
        ' no bar debt or the mode is not 2.
        If tot_geral > 0 And verifica = 2 Then

            texto_bar = nome & " Total geral: " & tot_geral
            fr_cliente_cartao.Items.Add(texto_bar)
            fr_cliente_cartao.SelectedIndex = 0

            If fr_cliente_cartao.BackColor <> Color.Red Then
                fr_cliente_cartao.BackColor = Color.Red
            End If

        Else
            If fr_cliente_cartao.BackColor <> Color.LightGray Then
                fr_cliente_cartao.BackColor = Color.LightGray
            End If
        End If

        MetodoConexao.connection1.Close()
    End Sub

    ''' <summary>
    ''' Runs when the discount box loses focus. A blank or non-numeric entry becomes "0,00", then
    ''' the value is shown with two decimals in the current culture; under a comma-decimal culture,
    ''' 5 becomes 5,00.
    ''' </summary>
    Private Sub Txt_desc_TextChanged(sender As Object, e As EventArgs) Handles Txt_desc.Leave
        If Trim(Txt_desc.Text) = Nothing OrElse Not IsNumeric(Txt_desc.Text) Then
            Txt_desc.Text = "0,00"
        End If
        Txt_desc.Text = Format(CDec(Txt_desc.Text), "N2")
    End Sub

    ''' <summary>
    ''' Same normalisation for the cash amount, so later arithmetic on the box always sees a
    ''' two-decimal number.
    ''' </summary>
    Private Sub Fr_dinheiro_4_Leave(sender As Object, e As EventArgs) Handles fr_dinheiro_4.Leave
        If Trim(fr_dinheiro_4.Text) = Nothing OrElse Not IsNumeric(fr_dinheiro_4.Text) Then
            fr_dinheiro_4.Text = "0,00"
        End If
        fr_dinheiro_4.Text = Format(CDec(fr_dinheiro_4.Text), "N2")
    End Sub

    ''' <summary>
    ''' Turns data_caixa into a yyyy-MM-dd string to find that day's register id. It then reads the
    ''' card number from the customer's first movement in that register, leaving the results in
    ''' caixa_id_pg and cartao_id_pg.
    ''' </summary>
    Private Sub Acha_caixa()
        Dim comand As MySqlCommand = MetodoConexao.connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing

        dia_fim = Format(Convert.ToDateTime(data_caixa), "dd")
        mes_fim = Format(Convert.ToDateTime(data_caixa), "MM")
        ano_fim = Format(Convert.ToDateTime(data_caixa), "yyyy")

        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        comand.CommandText = "SELECT * FROM caixa where cx_data = '" & ano_fim & "-" & mes_fim & "-" & dia_fim & "'"
        Try
            reader = comand.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read() Then
            If (IsDBNull(reader("cx_id")) = False) Then
                ' If no register has that date, caixa_id_pg keeps its previous value ("0" after
                ' Ver_caixa_aberto_cliente).
                caixa_id_pg = reader("cx_id")
            End If
        End If

        ' Reopening the connection disposes of the first reader, because a MySQL connection allows
        ' only one open reader at a time.
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        comand.CommandText = "SELECT * FROM movimento where mo_cx_id = " & caixa_id_pg & " and mo_cpf = @cpf"
        comand.Parameters.AddWithValue("@cpf", cpf)
        Try
            reader = comand.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If reader.Read() Then
            If (IsDBNull(reader("mo_cartao")) = False) Then
                cartao_id_pg = reader("mo_cartao")
            End If
        End If

        MetodoConexao.connection.Close()

    End Sub

    ''' <summary>
    ''' While pri_4 is 1, the first selection change is ignored and pri_4 moves to 2.
    ''' </summary>
    Private Sub Fr_nome_mat_cartao_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles fr_nome_mat_cartao.SelectedIndexChanged

        If pri_4 = 1 Then
            pri_4 = 2
            Exit Sub
        End If

        If Trim(fr_nome_mat_cartao.Text) = Nothing Then Exit Sub

        Dim comand As MySqlCommand = MetodoConexao.connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        Dim texto_mat As String
        Dim Str_A As String
        Str_A = fr_nome_mat_cartao.Text
        ' The code is the text starting two characters after the last "-". For example, "Cerveja
        ' - 123" has "-" at 9, so Mid starts at 11 and gives "123". With no "-", InStrRev returns 0
        ' and only the first character is dropped.
        texto_mat = Mid(Str_A, InStrRev(Str_A, "-") + 2, Len(Str_A))

        If texto_mat = "" Then
            fr_nome_mat_cartao.Text = ""
            Exit Sub
        End If

        ' Only a code starting with 1 to 9 goes on to the lookup. Anything else clears the box and
        ' keeps focus there.
        If texto_mat Like "[1-9]*" Then
            Try
                ' codmat is overwritten with texto_mat before the query, so the text after the
                ' last "-" decides the product. For "A - B - 12" this gives "12".
                codmat = Mid(Str_A, InStr(1, Str_A, "-") + 2, Len(Str_A))

            Catch ex As Exception

                Dim X As String() = fr_nome_mat_cartao.Text.Split("-")

                If X(0) = "" Then Exit Sub
                ' If the Mid call throws, the code is taken as the third "-"-separated piece of
                ' the text.
                texto_mat = X(2)

            End Try
        Else
            fr_nome_mat_cartao.Text = ""
            fr_nome_mat_cartao.Focus()
            Exit Sub

        End If

        codmat = texto_mat
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        ' MaCompra is zeroed so a product with no purchase price, or no match, leaves 0 rather
        ' than the previous product's cost.
        MaCompra = 0

        ' Only materials with status 'M' are searched, the same code that Ver_caixa_aberto_cliente
        ' labels BAR.
        comand.CommandText = "SELECT * FROM material where ma_codmat = @codmat and ma_status='M';"
        comand.Parameters.AddWithValue("@codmat", codmat)
        Try
            reader = comand.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)

            Exit Sub
        End Try

        ' Cleared before the lookup so that, when no product matches, no value from an earlier
        ' product remains.
        Imp_endere_red = Nothing

        If reader.Read() Then

            If (IsDBNull(reader("ma_venda")) = False) Then
                venda = reader("ma_venda")
            End If

            If (IsDBNull(reader("ma_compra")) = False) Then
                MaCompra = reader("ma_compra")
            End If

            ' A found product fills in its sale price and a default quantity of 1.
            fr_venda_cartao.Text = venda
            fr_quantidade_cartao.Text = 1

            BuscarImpresoraRelacionada()

        End If

        MetodoConexao.connection.Close()

    End Sub

    ''' <summary>
    ''' Same parsing and lookup as the selection handler, run when the product box loses focus. It
    ''' also moves focus to the quantity box and selects its text so the typed quantity replaces the
    ''' default 1.
    ''' </summary>
    Private Sub Fr_nome_mat_cartao_Leave(sender As System.Object, e As System.EventArgs) Handles fr_nome_mat_cartao.Leave

        If pri_4 = 1 Then
            pri_4 = 2
            Exit Sub
        End If

        If fr_nome_mat_cartao.Text = "" Then Exit Sub

        Dim comand As MySqlCommand = MetodoConexao.connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing

        Dim texto_mat As String

        Dim Str_A As String
        Str_A = fr_nome_mat_cartao.Text
        texto_mat = Mid(Str_A, InStrRev(Str_A, "-") + 2, Len(Str_A))

        If texto_mat = "" Then
            fr_nome_mat_cartao.Text = ""
            Exit Sub
        End If

        If texto_mat Like "[1-9]*" Then

            Try
                codmat = Mid(Str_A, InStr(1, Str_A, "-") + 2, Len(Str_A))
            Catch ex As Exception
                Dim X As String() = fr_nome_mat_cartao.Text.Split("-")
                If X(0) = "" Then Exit Sub
                ' A text with fewer than three "-"-separated parts makes X(2) throw; the error is
                ' swallowed and texto_mat keeps its earlier value.
                Try
                    texto_mat = X(2)
                Catch ex2 As Exception

                End Try
            End Try

        Else
            fr_nome_mat_cartao.Text = ""
            fr_nome_mat_cartao.Focus()
            alte_compra = 0
            Exit Sub

        End If
        Try
            codmat = texto_mat
        Catch ex As Exception
            fr_nome_mat_cartao.Text = ""
            Exit Sub
        End Try

        MaCompra = 0
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        comand.CommandText = "SELECT * FROM material WHERE ma_codmat = @codmat AND ma_status='M';"
        comand.Parameters.AddWithValue("@codmat", codmat)
        Try
            reader = comand.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)

            Exit Sub
        End Try

        If reader.Read() Then
            If (IsDBNull(reader("ma_venda")) = False) Then
                venda = reader("ma_venda")
            End If

            If (IsDBNull(reader("ma_compra")) = False) Then
                MaCompra = reader("ma_compra")
            End If

            fr_venda_cartao.Text = venda
            fr_quantidade_cartao.Text = 1
            fr_quantidade_cartao.Focus()
        End If

        MetodoConexao.connection.Close()
        fr_quantidade_cartao.SelectAll()
        ' alte_compra is reset to 0 both here and when the code is rejected.
        alte_compra = 0

    End Sub

    ''' <summary>
    ''' Blocks product entry until a card number is present and sends focus back to the card box.
    ''' </summary>
    Private Sub Fr_nome_mat_cartao_Enter(sender As Object, e As EventArgs) Handles fr_nome_mat_cartao.Enter
        If fr_cartao_cliente.Text = "" Then
            MsgBox("Selecione Cartão ", MsgBoxStyle.Information, "ERRO")
            fr_nome_mat_cartao.Text = ""
            fr_cartao_cliente.Text = ""
            fr_cartao_cliente.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace are accepted, so quantities are whole numbers
    ''' and a decimal separator is rejected with a message.
    ''' </summary>
    Private Sub Fr_quantidade_cartao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_quantidade_cartao.KeyPress

        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False

        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False

        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Critical, "ERRO")
        End If

    End Sub

    ''' <summary>
    ''' Same digit-only filter as the quantity box. A price typed under it cannot contain a decimal
    ''' separator.
    ''' </summary>
    Private Sub Fr_venda_cartao_KeyPress(sender As Object, e As KeyPressEventArgs)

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
