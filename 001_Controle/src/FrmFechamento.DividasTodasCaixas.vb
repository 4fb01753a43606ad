' Fills the closing grid with amounts still owed per customer, drawn from three sources: open
' movements, associate balances and social-action balances. Each source is appended into the same
' eight-column layout. Other handlers load the payment-type combo boxes, react to payment-type and
' search changes, and colour the grid rows. DividasTodasCaixas relies on form-level state (numero,
' Documento, Filtro, cpfV, cartaoV) and on two connections. The movement pass uses connection and
' both balance passes use connection1; each is closed and reopened before its query runs.
Imports MySql.Data.MySqlClient

Partial Public Class FrmFechamento
    Inherits System.Windows.Forms.Form

#Region "FUNCOES DA JANELA"

    ''' <summary>
    ''' Rebuilds the grid from nothing and then runs three passes: movements, associates and social
    ''' action. In every pass a selected Documento outranks the other filters. In the movement pass
    ''' the card number comes next and the free-text search last. A failed query shows its message
    ''' and returns, but rows added by earlier passes stay in the grid.
    ''' </summary>
    Private Sub DividasTodasCaixas()

        Dgv_fechamento.DataSource = Nothing
        Dgv_fechamento.Rows.Clear()
        Dgv_fechamento.Columns.Clear()
        Dgv_fechamento.ReadOnly = True
        Dgv_fechamento.Enabled = True
        ' Columns are named out of order, but Rows.Add fills them by position. The value order
        ' cpf, cliente, despesa, td, tc, data, cartao, cx_id must therefore match indexes 0 to 7.
        Dgv_fechamento.ColumnCount = 8

        Dgv_fechamento.Columns(0).Name = "Documento"
        Dgv_fechamento.Columns(0).Width = 250
        Dgv_fechamento.Columns(0).ReadOnly = True

        Dgv_fechamento.Columns(6).Name = "Cartão"
        Dgv_fechamento.Columns(6).Width = 250
        Dgv_fechamento.Columns(6).ReadOnly = True

        Dgv_fechamento.Columns(1).Name = "Cliente"
        Dgv_fechamento.Columns(1).Width = 250
        Dgv_fechamento.Columns(1).ReadOnly = True

        Dgv_fechamento.Columns(2).Name = "Despesa"
        Dgv_fechamento.Columns(2).Width = 250
        Dgv_fechamento.Columns(2).ReadOnly = True

        Dgv_fechamento.Columns(3).Name = "Total divida"
        Dgv_fechamento.Columns(3).Width = 250
        Dgv_fechamento.Columns(3).ReadOnly = True

        ' When the company condition holds, the debt column is shown only if us_fazr_fehmento is
        ' 1. In every other case it is shown.
        If (CodigoEmp = CodEmpZenraRel) Or (CodigoEmp > 0) Or (CodigoEmp = CodEmpPelvatra) Then
            If (us_fazr_fehmento = 1) Then
                Dgv_fechamento.Columns(3).Visible = True
            Else
                Dgv_fechamento.Columns(3).Visible = False
            End If
        Else
            Dgv_fechamento.Columns(3).Visible = True
        End If


        Dgv_fechamento.Columns(4).Name = "Total consumnindo"
        Dgv_fechamento.Columns(4).Width = 250
        Dgv_fechamento.Columns(4).ReadOnly = True
        ' The consumed total is still stored in column 4 for each row, even though the column is
        ' hidden.
        Dgv_fechamento.Columns(4).Visible = False

        Dgv_fechamento.Columns(5).Name = "Data"
        Dgv_fechamento.Columns(5).Width = 250
        Dgv_fechamento.Columns(5).ReadOnly = True

        Dgv_fechamento.Columns(7).Name = "CX"
        Dgv_fechamento.Columns(7).Width = 250
        Dgv_fechamento.Columns(7).ReadOnly = True

        Try

            Dim cmd As MySqlCommand = connection.CreateCommand()

            Dim dr As MySqlDataReader = Nothing
            Dim query As String = Nothing
            Dim x As Integer = Nothing
            Dim oDt As New DataTable


            ' Closing before opening gives the reader a freshly opened connection. A MySQL
            ' connection allows only one open reader at a time, so a reader left open from an
            ' earlier call would block this one.
            connection.Close()
            connection.Open()


            ' A blank card number becomes 0, so the card query always gets a value for @numero.
            If Trim(numero) = Nothing Then
                numero = 0
            End If

            If numero = " " Then
                numero = 0
            End If


            cmd.CommandText = Nothing
            Filtro = Nothing

            ' Filtro is only concatenated into the general query below. The @busca parameter is
            ' added whenever the search box has text, whichever query is then chosen.
            If Trim(TxtSearch.Text) <> Nothing Then
                Filtro = " And (cl_nome Like @busca OR cl_apelido LIKE @busca) and mo_quantidade is not null and mo_cpf = cl_cpf "
                cmd.Parameters.AddWithValue("@busca", "%" & TxtSearch.Text & "%")
            End If

            ' All three queries group by customer document, expense kind and cash session, giving
            ' one row per customer, kind and session. In 'Total divida', paid, returned and
            ' discounted amounts are subtracted per movement inside the sum, and the free amount
            ' afterwards. For example, quantity 2 at 10.00 with 5.00 paid and nothing else gives
            ' 20.00 - 5.00 = 15.00.
            If Trim(Documento) <> Nothing Then
                cmd.CommandText = "Select ca_numero As Cartão, if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, mo_ma_status As Despesa, max(cx_data) As Data, cast(sum(mo_quantidade*mo_valor)-mo_valor_gratuito as decimal(10,2)) as 'Total consumindo', cast(sum((mo_quantidade*mo_valor)-(mo_pago+mo_devolvidas+mo_desc))-mo_valor_gratuito As Decimal(10,2)) As 'Total divida',mo_cpf,mo_cx_id FROM(movimento, material, cliente,cartao,caixa) where  mo_cpf = @documento  and cx_id=mo_cx_id and ca_cpf=mo_cpf and ca_cx_id=mo_cx_id  and mo_codmat = ma_codmat and ma_status = mo_ma_status and mo_cpf = cl_cpf and mo_status = 'A'  group by mo_cpf,mo_ma_status,mo_cx_id order by mo_cartao"
                cmd.Parameters.AddWithValue("@documento", Documento)
            ElseIf Trim(Txt_cartao_cliente.Text) <> Nothing Then
                cmd.CommandText = "Select ca_numero As Cartão, if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, mo_ma_status As Despesa, max(cx_data) As Data, cast(sum(mo_quantidade*mo_valor)-mo_valor_gratuito as decimal(10,2)) as 'Total consumindo', cast(sum((mo_quantidade*mo_valor)-(mo_pago+mo_devolvidas+mo_desc))-mo_valor_gratuito As Decimal(10,2)) As 'Total divida',mo_cpf,mo_cx_id FROM(movimento, material, cliente,cartao,caixa) where  mo_cartao = @numero and ca_numero= @numero  and cx_id=mo_cx_id and ca_cpf=mo_cpf and ca_cx_id=mo_cx_id  and mo_codmat = ma_codmat and ma_status = mo_ma_status and mo_cpf = cl_cpf and mo_status = 'A'  group by mo_cpf,mo_ma_status,mo_cx_id order by mo_cartao"
                cmd.Parameters.AddWithValue("@numero", numero)
            Else
                cmd.CommandText = "SELECT ca_numero as Cartão, mo_ma_status as Despesa, max(cx_data) as Data, cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as 'Total consumindo', cast(sum((mo_quantidade*mo_valor)-(mo_pago+mo_devolvidas+mo_desc))-mo_valor_gratuito as DECIMAL(10,2)) as 'Total divida', if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente,mo_cpf,mo_cx_id FROM(movimento, material, cliente,cartao,caixa) where mo_codmat = ma_codmat and cx_id=mo_cx_id and ca_cpf=mo_cpf and ca_cx_id=mo_cx_id  and ma_status = mo_ma_status and mo_cpf = cl_cpf and mo_status = 'A'" & Filtro & "  group by mo_cpf,mo_ma_status,mo_cx_id order by mo_cartao"
                ' mo_ma_status is cleared only when the general query is chosen.
                mo_ma_status = ""
            End If

            Try

                dr = cmd.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try


            Dim ct As Integer = Nothing
            Dim cartao As Integer = Nothing
            Dim despesa As String = Nothing
            Dim data_caixa As String = Nothing
            Dim tc As Decimal = Nothing
            Dim td As Decimal = Nothing
            Dim cliente As String = Nothing
            Dim cpf As String = Nothing
            Dim cx_id As Integer = Nothing

            ' ct is never changed inside the loop, so Exit Do on the first failed Read is the only
            ' way out.
            Do While ct = 0

                If dr.Read Then

                    ' The variables are declared outside the loop, so a null field keeps the value
                    ' it had on the previous row.
                    If Not IsDBNull(dr("Cartão")) Then cartao = dr("Cartão")
                    If Not IsDBNull(dr("Despesa")) Then despesa = dr("Despesa")
                    If Not IsDBNull(dr("Total divida")) Then td = CStr(dr("Total divida"))
                    If Not IsDBNull(dr("Cliente")) Then cliente = dr("Cliente")
                    If Not IsDBNull(dr("Data")) Then data_caixa = dr("Data")
                    If Not IsDBNull(dr("Total consumindo")) Then tc = CStr(dr("Total consumindo"))
                    If Not IsDBNull(dr("mo_cpf")) Then cpf = dr("mo_cpf")
                    If Not IsDBNull(dr("mo_cx_id")) Then cx_id = CStr(dr("mo_cx_id"))

                    ' Codes M, T and F become display labels. Any other code is shown as stored.
                    If despesa = "M" Then
                        despesa = "BAR"
                    ElseIf despesa = "T" Then
                        despesa = "TORNEIO"
                    ElseIf despesa = "F" Then
                        despesa = "FICHA"
                    End If

                    ' Comparing a Decimal with the text "0,00" converts the text using the current
                    ' culture. With a comma decimal separator this matches zero, so fully settled
                    ' groups are left out.
                    If td = "0,00" Then
                    Else
                        ' Because of the positional order, the CPF lands under "Documento", the
                        ' card under "Cartão" and the session id under "CX".
                        Dgv_fechamento.Rows.Add(cpf, cliente, despesa, td, tc, data_caixa, cartao, cx_id)
                    End If
                Else
                    Exit Do
                End If
            Loop


            Dgv_fechamento.ReadOnly = True
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub

        End Try

        '##### AQUI ADD SALDO DO ASSOCIADO NA LISTA DO FECHAMENTO, SE EXISTIR ##############

        Dim cmd2 As MySqlCommand = connection1.CreateCommand()

        Dim dr2 As MySqlDataReader = Nothing

        ' The second pass adds associate balances still open (ra_fechamento=0) with a positive
        ' value, one row per customer and session, under the label ASSOCIADOS.
        connection1.Close()
        connection1.Open()

        cmd2.CommandText = Nothing

        If Trim(numero) = Nothing Then
            numero = "0"
        End If


        Filtro = Nothing

        If Trim(TxtSearch.Text) <> Nothing Then
            Filtro = " And (cl_nome Like @busca OR cl_apelido LIKE @busca) and ra_cpf = cl_cpf "
            cmd2.Parameters.AddWithValue("@busca", "%" & TxtSearch.Text & "%")
        End If

        ' With a Documento selected, the query also joins cartao through the session and filters
        ' on ra_cpf. Otherwise the query skips cartao and appends the name filter.
        If Trim(Documento) <> Nothing Then
            cmd2.CommandText = "SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, ra_cpf,ra_valor_assoc ,cx_data,ra_cpf,ra_cx_id from relatorio_associados,cliente,cartao,caixa where  ra_fechamento=0 and cx_id=ra_cx_id and ca_cx_id=ra_cx_id and ra_cpf=@documento and cl_cpf=ra_cpf And ra_valor_assoc>0 group by ra_cpf,ra_cx_id"
            cmd2.Parameters.AddWithValue("@documento", Documento)
        Else
            cmd2.CommandText = "SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, ra_cpf,ra_valor_assoc ,cx_data,ra_cx_id from relatorio_associados,cliente,caixa where ra_fechamento=0 and cx_id=ra_cx_id and cl_cpf=ra_cpf And ra_valor_assoc>0" & Filtro & "  group by ra_cpf,ra_cx_id "

        End If


        Try

            dr2 = cmd2.ExecuteReader()
        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub
        End Try


        Dim cliente_assoc As String = Nothing
        ' cartaoV is cleared once, before the loop and not per row. The card shown for each row is
        ' whatever cartaoV holds after VerificarSeVincularCartaoCPF has run for that row.
        cartaoV = Nothing

        Try

            Dim despesa As String = "ASSOCIADOS"
            Dim data_caixa As String = Nothing
            ' tc is never assigned in this pass. Balance rows therefore carry zero in the hidden
            ' consumed column.
            Dim tc As Decimal = Nothing
            Dim td As Decimal = Nothing

            Dim cpf2 As String = Nothing
            Dim cx_id2 As String = Nothing

            cpfV = Nothing

            Do While dr2.Read

                If Not IsDBNull(dr2("Cliente")) Then cliente_assoc = dr2("Cliente")
                If Not IsDBNull(dr2("ra_valor_assoc")) Then
                    td = CStr(dr2("ra_valor_assoc"))
                    td = CStr(dr2("ra_valor_assoc"))

                End If
                ' cpfV must hold this row's document before VerificarSeVincularCartaoCPF is
                ' called, and cartaoV is read only afterwards. Keep this order.
                If Not IsDBNull(dr2("ra_cpf")) Then cpfV = dr2("ra_cpf")
                VerificarSeVincularCartaoCPF() 'não tem crtao num movimento, mas tem numero cracha no cliente
                If Not IsDBNull(dr2("cx_data")) Then data_caixa = dr2("cx_data")
                If Not IsDBNull(dr2("ra_cpf")) Then cpfV = dr2("ra_cpf")
                If Not IsDBNull(dr2("ra_cx_id")) Then cx_id2 = dr2("ra_cx_id")

                Dim cart As String = Nothing

                ' A card value of zero or none is written as an empty cell rather than 0.
                If cartaoV = Nothing Or cartaoV = 0 Then
                    cart = Nothing
                Else
                    cart = cartaoV
                End If

                If td = "0,00" Then
                Else

                    Dgv_fechamento.Rows.Add(cpfV, cliente_assoc, despesa, td, tc, data_caixa, cart, cx_id2)
                End If

            Loop
            ' Any exception inside this loop is swallowed with no message. The grid keeps the rows
            ' added so far, and the social-action pass still runs.
            connection1.Close()
            Dgv_fechamento.Refresh()

        Catch ex As Exception
        End Try

        '##### AQUI ADD SALDO DA ACAO SOCIAL NA LISTA DO FECHAMENTO, SE EXISTIR ##############

        Try
            ' Reopening connection1 also discards the associate reader if the previous block
            ' stopped before closing it. cmd2 is reused, so its parameters are cleared to keep
            ' @busca and @documento from the associate pass out of this command.
            connection1.Close()
            connection1.Open()

            cmd2.CommandText = Nothing
            cmd2.Parameters.Clear()

            If Trim(numero) = Nothing Then
                numero = "0"
            End If


            Filtro = Nothing

            If Trim(TxtSearch.Text) <> Nothing Then
                Filtro = " And (cl_nome Like @busca OR cl_apelido LIKE @busca)  and rac_cpf = cl_cpf "
                cmd2.Parameters.AddWithValue("@busca", "%" & TxtSearch.Text & "%")
            End If

            If Trim(Documento) <> Nothing Then
                ' This pass mirrors the associate pass over relatorio_acaosocial, with the same
                ' Documento and search rules, but takes rac_valor as the amount.
                cmd2.CommandText = "SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, rac_cpf,rac_valor ,cx_data,rac_cpf,rac_cx_id  from relatorio_acaosocial,cliente,cartao,caixa where  rac_fechamento=0 and cx_id=rac_cx_id and ca_cx_id=rac_cx_id and rac_cpf=@documento and cl_cpf=rac_cpf And rac_valor>0 group by rac_cpf,rac_cx_id"
                cmd2.Parameters.AddWithValue("@documento", Documento)
            Else
                cmd2.CommandText = "SELECT if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, rac_cpf,rac_valor ,cx_data,rac_cx_id from relatorio_acaosocial,cliente,caixa where rac_fechamento=0 and cx_id=rac_cx_id and cl_cpf=rac_cpf And rac_valor>0" & Filtro & "  group by rac_cpf,rac_cx_id "

            End If

            Try

                dr2 = cmd2.ExecuteReader()
            Catch ex As Exception

                MsgBox(ex.Message)
                ' Returning here skips FormatRowsCor, but rows from the first two passes remain.
                Exit Sub
            End Try

            Dim cliente_ac As String = Nothing
            ' cartaoV is cleared once again, so the card for each social-action row depends on the
            ' call made inside the loop.
            cartaoV = Nothing

            Dim despesa_ac As String = "ACAO SOCIAL"
            Dim data_caixa_ac As String = Nothing
            Dim tcac As Decimal = Nothing
            Dim tdac As Decimal = Nothing
            Dim cpf2 As String = Nothing
            Dim cx_id3 As Integer = Nothing
            cpfV = Nothing

            Do While dr2.Read

                If Not IsDBNull(dr2("Cliente")) Then cliente_ac = dr2("Cliente")
                If Not IsDBNull(dr2("rac_valor")) Then
                    tdac = CStr(dr2("rac_valor"))
                    tdac = CStr(dr2("rac_valor"))

                End If

                If Not IsDBNull(dr2("rac_cpf")) Then cpfV = dr2("rac_cpf")
                If Not IsDBNull(dr2("rac_cx_id")) Then cx_id3 = dr2("rac_cx_id")

                ' In this pass the session id is read before the call and the cash date after it.
                ' cpfV is already set either way.
                VerificarSeVincularCartaoCPF()
                If Not IsDBNull(dr2("cx_data")) Then data_caixa_ac = dr2("cx_data")
                If Not IsDBNull(dr2("rac_cpf")) Then cpfV = dr2("rac_cpf")

                Dim cart As String = Nothing
                If cartaoV = Nothing Or cartaoV = 0 Then
                    cart = Nothing
                Else
                    cart = cartaoV
                End If
                ' The same culture-based zero check as the other passes keeps fully settled
                ' balances out of the grid.
                If tdac = "0,00" Then
                Else
                    Dgv_fechamento.Rows.Add(cpfV, cliente_ac, despesa_ac, tdac, tcac, data_caixa_ac, cart, cx_id3)
                End If

            Loop
            connection1.Close()
            Dgv_fechamento.Refresh()
            ' Row colouring runs only when the social-action pass finishes without an exception.
            FormatRowsCor()
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' First resolves the chosen payment type. Then it re-runs the discount text handler with the
    ''' same arguments, so values that depend on the discount and payment type are recalculated.
    ''' </summary>
    Private Sub CbxPagoFech_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbxPagoFech.SelectedIndexChanged

        SelectTipoPagoFechamento()
        Txt_desc_TextChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Resets the charged card amount to zero and looks up the payment-type id by its description.
    ''' Backslashes and single quotes are doubled so the combo text stays a literal inside the
    ''' quoted condition. The lookup must finish before TipoPagID is read and before LerPerCatoes
    ''' runs.
    ''' </summary>
    Private Sub SelectTipoPagoFechamento()

        TxtValorCartaoCobrado.Text = 0D
        tipo_pag = Nothing
        ModuloFechamento.BUSCAR_TIPO_PAG_ID("tp_descricao='" & CbxPagoFech.Text.Replace("\", "\\").Replace("'", "''") & "' ")
        tipo_pag = ModuloFechamento.TipoPagID
        LerPerCatoes()

    End Sub

    ''' <summary>
    ''' Clears the card fields, Documento and numero. Both Documento and the card take priority over
    ''' the search text in DividasTodasCaixas, so clearing them lets the typed text do the
    ''' narrowing.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.TextChanged

        Txt_cartao_cliente.Text = Nothing
        Txt_cliente_cartao.Text = Nothing
        Documento = Nothing
        numero = Nothing
        Busca_vendas_abertas()

    End Sub


    ''' <summary>
    ''' Runs the same payment-type query three times, each into its own DataTable. Each combo then
    ''' binds to a separate view, and changing the selection in one combo does not move the others,
    ''' as would happen with a shared data source.
    ''' </summary>
    Private Sub BuscarTipoPag()
        Dim DT_FECHAMENTO As New DataTable
        Dim TIPO_CB As String = Nothing

        Try
            Dim cmd As MySqlCommand = connection1.CreateCommand
            Dim reader As MySqlDataReader

            connection1.Close()
            connection1.Open()

            cmd.CommandType = CommandType.Text
            cmd.CommandText = ModuloFechamento.SelectQueryTipoCbo
            reader = cmd.ExecuteReader
            DT_FECHAMENTO.Load(reader)
            With CbxPagoFech
                .DisplayMember = "tp_descricao"
                .DataSource = DT_FECHAMENTO.DefaultView
                ' A DropDown style with list-item autocomplete lets the user type a description
                ' and pick a matching entry.
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                ' Clearing the text leaves the combo empty instead of preselecting the first
                ' payment type.
                .Text = Nothing
            End With

            cmd.Dispose()
            cmd = Nothing

        Catch ex As Exception
            ' Any failure stops loading silently, so the combos after the failing block stay
            ' unfilled.
            Exit Sub
        End Try

        connection1.Close()

        Dim DT_FECHAMENTO_VALE As New DataTable

        Try
            Dim cmd As MySqlCommand = connection1.CreateCommand
            Dim reader As MySqlDataReader

            connection1.Close()
            connection1.Open()

            cmd.CommandType = CommandType.Text
            cmd.CommandText = ModuloFechamento.SelectQueryTipoCbo
            reader = cmd.ExecuteReader
            DT_FECHAMENTO_VALE.Load(reader)
            With CbTipo_FechamentoVale
                .DisplayMember = "tp_descricao"
                .DataSource = DT_FECHAMENTO_VALE.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = Nothing
            End With

            cmd.Dispose()
            cmd = Nothing

        Catch ex As Exception
            Exit Sub
        End Try

        connection1.Close()

        Dim DT_FECHAMENTO_AS_AC_SO As New DataTable

        Try
            Dim cmd As MySqlCommand = connection1.CreateCommand
            Dim reader As MySqlDataReader

            connection1.Close()
            connection1.Open()

            cmd.CommandType = CommandType.Text
            cmd.CommandText = ModuloFechamento.SelectQueryTipoCbo
            reader = cmd.ExecuteReader
            DT_FECHAMENTO_AS_AC_SO.Load(reader)
            With CbTipo_FechamentoAssoAcSo
                .DisplayMember = "tp_descricao"
                .DataSource = DT_FECHAMENTO_AS_AC_SO.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = Nothing
            End With

            cmd.Dispose()
            cmd = Nothing

        Catch ex As Exception
            Exit Sub
        End Try

        connection1.Close()

    End Sub

    ''' <summary>
    ''' Rows whose "PODE SAIR" cell reads "NÃO" get a black background, and all other rows get
    ''' IndianRed, both with white text. Any exception ends the colouring with no message.
    ''' </summary>
    Private Sub FormatRowsCor()

        Try

            For i As Integer = 0 To Dgv_fechamento.Rows.Count - 1
                If Dgv_fechamento.Rows(i).Cells("PODE SAIR").Value = "NÃO" Then
                    Dgv_fechamento.Rows(i).DefaultCellStyle.ForeColor = Color.White
                    Dgv_fechamento.Rows(i).DefaultCellStyle.BackColor = Color.Black

                Else
                    Dgv_fechamento.Rows(i).DefaultCellStyle.ForeColor = Color.White
                    Dgv_fechamento.Rows(i).DefaultCellStyle.BackColor = Color.IndianRed
                End If
            Next

        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
