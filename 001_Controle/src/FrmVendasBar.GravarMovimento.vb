' Records bar sales and payments for a customer card in the MySQL movimento table, working through
' form fields and class-level variables shared across the partial class. A grid click loads the
' material through Ler_material and then the clicked movimento row, and sets alte_compra to 1 so
' BtnConfirmar_Click_1 updates that row instead of inserting one; after saving, alte_compra goes
' back to 0 and the grids are refreshed. Inclui_fecha_4 writes one payment row, and for a card
' from an earlier cash register it also sets the status of that card's item rows. Every method
' shares one connection and closes and reopens it before each query, because readers are left
' open.
Imports MySql.Data.MySqlClient

Partial Public Class FrmVendasBar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one payment row in movimento from the totals on the payment panel, with no product:
    ''' codmat 0, quantity 0 and value 1, except that payment type 9 stores value 0.
    ''' </summary>
    Private Sub Inclui_fecha_4()

        Dim command As MySqlCommand
        Dim reader As MySqlDataReader
        command = connection.CreateCommand


        ' Reopening drops any reader still open from an earlier query on the shared connection,
        ' since MySqlConnection allows only one open reader at a time.
        connection.Close()
        connection.Open()


        Dim desc1 As Decimal = 0
        Dim venda As Decimal = 1
        codmat = 0
        Dim saida As Decimal
        saida = 0
        entregue = 1

        ' VB converts the change text to a number for the comparison below, so an empty box is
        ' first set to 0,00 to keep that conversion from failing.
        If fr_troco_4.Text = "" Then
            fr_troco_4.Text = "0,00"
        End If
        If fr_troco_4.Text < 0 Then
            status_mov = "A"
        End If

        ' If dinheiro is below the grand total, it is read again from the cash box; otherwise type
        ' 4 keeps it as is and other types subtract devolvidas, for example 50 paid with 5
        ' returned gives 45.
        If dinheiro < fr_tot_ger Then
            dinheiro = CDec(fr_dinheiro_4.Text)
        Else
            If tipo_pag = 4 Then
                dinheiro = dinheiro
            Else
                dinheiro = dinheiro - devolvidas
            End If
        End If

        If Txt_desc.Text = "" Then Txt_desc.Text = "0,00"

        desc1 = CDec(Txt_desc.Text)
        ' devolvidas is cleared only after it has been subtracted, so the @devolvidas parameter
        ' below always writes 0.
        devolvidas = 0


        ' Fills FrmAgora's year-to-second parts, which both INSERTs splice into the mo_data
        ' literal.
        FrmAgora.AGORA()

        Dim valor_cartao_cobrado As Decimal = 0


        If tipo_pag = 2 Or tipo_pag = 5 Then
            ' Card fee for types 2 and 5, worked out from the cash box text: 100,00 at a
            ' PercenCartao of 3.5 gives 3,50.
            valor_cartao_cobrado = Format((CDbl(fr_dinheiro_4.Text) * (PercenCartao / 100)), "N2")
        End If


        ' For type 9 the stored amount comes from the charged-card box and the row value is 0.
        If tipo_pag = 9 Then
            venda = 0
            dinheiro = CDec(TxtValorCartaoCobrado.Text)
            saida = 0
        End If


        'SE VENDA A PRAZO
        If caixa_id_pg = "0" Or caixa_id_pg = 0 Then
            command.CommandText = " "
            ' With no earlier register, the typed card number goes into mo_cartao as @numero, and
            ' caixa_id fills both mo_cx_id and mo_cx_id_fichas.
            command.CommandText = "INSERT INTO movimento " +
                  "(mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_entregue, " +
                  " mo_cpf,mo_cx_id,mo_pago,mo_devolvidas,mo_status,mo_ma_status,mo_tipo_pag,mo_cx_id_fichas,mo_desc," +
                  "mo_tipo_pagamento,mo_data,mo_vale,mo_valortaxa,mo_usuario,mo_valor_cartao_cobrado) " +
                  "VALUES (" + "@numero" + "," & codmat & "," & "@saida" & "," & "@venda" & "," & entregue & "," & "@cpf" & "," & caixa_id & "," & "@dinheiro" & "," + "@devolvidas" + "," & "@status_mov" & ",'M'," & tipo_pag & "," & caixa_id & "," & "@mo_desc" & "," & "@mo_tipo_pagamento" & ",'" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "'," + "@vale" & "," & "@mo_valortaxa" & "," & "@mo_usuario" & ",@mo_valor_cartao_cobrado );"

            ' Only this branch adds @numero, because the other INSERT writes cartao_id_pg straight
            ' into the SQL.
            command.Parameters.Add("@numero", MySqlDbType.VarChar)
            command.Parameters("@numero").Value = If(numero, "")

            'SE NÃO PEGA DO CARTÃO
        Else

            ' For a card from an earlier register, dinheiro is read again from the cash box, which
            ' replaces the adjustments and the type 9 value set above.
            dinheiro = CDec(fr_dinheiro_4.Text)
            Dim saldo_cartao As Decimal
            ' Amount still owed after this payment: 80 owed minus 50 paid leaves 30, which is
            ' above 0, so the row is marked A.
            saldo_cartao = valor_devendo_caixa_ant - dinheiro

            If saldo_cartao > 0 Then
                status_mov = "A"
            End If

            command.CommandText = " "
            command.CommandText = "INSERT INTO movimento " +
              "(mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_entregue,mo_cpf, " +
              " mo_cx_id,mo_pago,mo_devolvidas,mo_status,mo_ma_status,mo_tipo_pag,mo_cx_id_fichas, mo_desc, " +
              "mo_tipo_pagamento,mo_data,mo_vale,mo_valortaxa,mo_usuario,mo_valor_cartao_cobrado) " +
              "VALUES (" & cartao_id_pg & "," & codmat & "," & "@saida" & "," & "@venda" & "," & entregue & "," & "@cpf" & "," & caixa_id_pg & "," & "@dinheiro" & "," + "@devolvidas" + "," & "@status_mov" & ",'M'," & tipo_pag & "," & caixa_id & "," & "@mo_desc" & ", " & "@mo_tipo_pagamento" & ",'" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "'," & "@vale" & "," & "@mo_valortaxa" & "," & "@mo_usuario" & ",@mo_valor_cartao_cobrado);"
        End If
        ' These parameters are shared by both INSERT texts, so they are added once after the
        ' branch.
        command.Parameters.Add("@dinheiro", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        command.Parameters("@dinheiro").Value = dinheiro

        command.Parameters.Add("@devolvidas", MySqlDbType.Decimal)
        command.Parameters("@devolvidas").Value = devolvidas

        command.Parameters.Add("@saida", MySqlDbType.Decimal)
        command.Parameters("@saida").Value = saida

        command.Parameters.Add("@venda", MySqlDbType.Decimal)
        command.Parameters("@venda").Value = venda


        command.Parameters.Add("@mo_desc", MySqlDbType.Decimal)
        command.Parameters("@mo_desc").Value = desc1

        command.Parameters.Add("@vale", MySqlDbType.Decimal)
        command.Parameters("@vale").Value = vale

        command.Parameters.Add("@mo_valortaxa", MySqlDbType.Decimal)
        command.Parameters("@mo_valortaxa").Value = ValorTaxa


        command.Parameters.Add("@mo_valor_cartao_cobrado", MySqlDbType.Decimal)
        command.Parameters("@mo_valor_cartao_cobrado").Value = valor_cartao_cobrado

        command.Parameters.Add("@cpf", MySqlDbType.VarChar)
        command.Parameters("@cpf").Value = If(cpf, "")

        command.Parameters.Add("@status_mov", MySqlDbType.VarChar)
        command.Parameters("@status_mov").Value = If(status_mov, "")

        command.Parameters.Add("@mo_tipo_pagamento", MySqlDbType.VarChar)
        command.Parameters("@mo_tipo_pagamento").Value = If(mo_tipo_pagamento, "")

        command.Parameters.Add("@mo_usuario", MySqlDbType.VarChar)
        command.Parameters("@mo_usuario").Value = If(USUARIO, "")


        Try

            ' The INSERT runs through ExecuteReader and the reader is never read; the next Close
            ' and Open releases it.
            reader = command.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        ' Runs only for an earlier-register card whose status_mov is still F; the steps above can
        ' only change it to A.
        If caixa_id_pg <> "0" Then
            If caixa_id_pg <> 0 Then
                If status_mov = "F" Then

                    connection.Close()
                    connection.Open()
                    command.CommandText = ""
                    ' Reuses the @status_mov and @cpf parameters left on the command by the
                    ' INSERT, so every M row for that card, register and CPF gets the new status.
                    command.CommandText = "UPDATE movimento SET " _
                    & "mo_status=@status_mov" _
                    & " WHERE mo_cartao=" & cartao_id_pg _
                    & " And mo_cx_id= " & caixa_id_pg _
                    & " and mo_cpf=@cpf" _
                    & " And mo_ma_status='M'"
                    Try
                        command.ExecuteNonQuery()
                    Catch myerror As Exception
                        MsgBox(myerror.Message)
                        Exit Sub
                    End Try

                    connection.Close()

                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads a clicked sale row for editing: the material name, then that movimento row's quantity
    ''' and price.
    ''' </summary>
    Private Sub DataGridView5_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView5.CellClick


        Try

            ' Reading the cell throws for rows without a usable Codigo value, for example a header
            ' click with RowIndex -1, and the handler then just returns.
            codmat = CStr(DataGridView5.Rows(e.RowIndex).Cells("Codigo").Value)


        Catch ex As Exception
            Exit Sub
        End Try

        id = CStr(DataGridView5.Rows(e.RowIndex).Cells("Id").Value)


        ' A zero Id or code means the row has no record to load.
        If id = 0 Then Exit Sub

        If codmat = 0 Then Exit Sub

        ' Ler_material also overwrites the saida and venda fields; they are reset to 0 and read
        ' again from movimento below.
        Ler_material()

        ' The name - code text is what BtnConfirmar_Click_1 later splits to get the product code.
        fr_nome_mat_cartao.Text = nomemat & " - " & codmat


        ' GLOBAIS PARA ALTERAR REGISTRO DA TABELA QUANDO SALVAR


        Dim command As MySqlCommand
        Dim reader As MySqlDataReader
        command = connection.CreateCommand


        ' Ler_material leaves its reader open, so the connection must be reset before this query.
        connection.Close()
        connection.Open()
        command.CommandText = "SELECT * FROM movimento where mo_id = " & id & ";"

        Try

            reader = command.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        saida = 0
        venda = 0
        Txt_desc.Text = "0,00"

        If reader.Read Then


            If IsDBNull(reader("mo_quantidade")) = False Then
                saida = CStr(reader("mo_quantidade"))
            End If

            If IsDBNull(reader("mo_valor")) = False Then
                venda = CStr(reader("mo_valor"))

            End If


            ' Keeps the quantity as it was before the edit.
            qtd_compra_ant = saida

            fr_quantidade_cartao.Text = saida
            fr_venda_cartao.Text = venda
            ' Line total: quantity 3 at 5,00 shows 15.
            Txt_Total_producto.Text = saida * venda
            ' Switches BtnConfirmar_Click_1 from INSERT to UPDATE for this mo_id.
            alte_compra = 1

        Else
            MsgBox("Cartão não vinculado", MsgBoxStyle.Critical, "ERRO")
            fr_cartao_cliente.Focus()

        End If

        connection.Close()



    End Sub

    ''' <summary>
    ''' Reads one active material (ma_status M) by codmat into the shared fields; altera_mat ends as
    ''' 1 if a row was found and 0 if not.
    ''' </summary>
    Private Sub Ler_material()


        Dim command As MySqlCommand
        Dim reader As MySqlDataReader
        command = connection.CreateCommand

        fr_codmat.Text = codmat


        altera_mat = 0
        connection.Close()
        connection.Open()


        command.CommandText = "select * from material where ma_codmat = '" & codmat & "' and ma_status='M'"
        Try
            reader = command.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)

            Exit Sub
        End Try


        If reader.Read Then


            If IsDBNull(reader("ma_codmat")) = False Then
                codmat = CStr(reader("ma_codmat"))
            End If

            If IsDBNull(reader("ma_nome")) = False Then
                nomemat = reader("ma_nome")
            End If

            If IsDBNull(reader("ma_entrada")) = False Then
                entrada = CStr(reader("ma_entrada"))
            End If

            If IsDBNull(reader("ma_saida")) = False Then
                saida = CStr(reader("ma_saida"))
            End If


            If IsDBNull(reader("ma_compra")) = False Then
                compra = CStr(reader("ma_compra"))

            End If

            If IsDBNull(reader("ma_venda")) = False Then
                venda = CStr(reader("ma_venda"))

            End If

            If IsDBNull(reader("ma_status")) = False Then
                statusmat = reader("ma_status")
            End If
            altera_mat = 1

        Else
            ' When no material matches, the shared fields get zero or empty defaults so no value
            ' from the last lookup is left behind.
            codmat = "0,00"
            nomemat = ""
            entrada = "0"
            saida = "0,00"
            compra = "0,00"
            venda = "0,00"
            statusmat = ""
            altera_mat = 0
        End If


    End Sub


    Private Sub BtnConfirmar_Click_1(sender As Object, e As EventArgs) Handles BtnConfirmar.Click
        ' Timers are paused while saving; each exit path below calls Timers_true to start them
        ' again.
        Timers_false()



        If fr_cartao_cliente.Text = "" Then
            MsgBox("Numero Cartão não pode ser zero ou branco", vbInformation, "ERRO")
            fr_cartao_cliente.Focus()
            alte_compra = 0
            Timers_true()
            Format_Rows_4()
            Exit Sub
        End If

        If fr_nome_mat_cartao.Text = "" Then
            MsgBox("Produto não pode ser zero ou branco", vbInformation, "ERRO")
            fr_nome_mat_cartao.Focus()
            alte_compra = 0
            Timers_true()
            Format_Rows_4()
            Exit Sub
        End If


        Dim command As MySqlCommand
        Dim reader As MySqlDataReader
        command = connection.CreateCommand

        numero = fr_cartao_cliente.Text

        Dim str_produto As String
        Dim Num_Produto As String
        str_produto = fr_nome_mat_cartao.Text
        If str_produto = "" Then

            Format_Rows_4()
            Exit Sub
        Else
            ' The length goes through ToString and VB converts it back to a number, so any text
            ' shorter than 5 characters is rejected.
            If str_produto.Length.ToString < 5 Then
                Timers_true()
                Format_Rows_4()
                Exit Sub
            End If


            ' This takes the text after the last "- ". Example: "Cerveja - 123" has its hyphen at
            ' 9, so reading starts at 11 and yields "123".
            Num_Produto = Mid(str_produto, InStrRev(str_produto, "-") + 2, Len(str_produto))

            ' The code after the hyphen must start with a digit from 1 to 9; anything else clears
            ' the product box.
            If Num_Produto.Substring(0, 1) Like "[1-9]" Then

                Try
                    ' This value is replaced by Num_Produto a few lines down.
                    codmat = Mid(str_produto, InStr(1, str_produto, "-") + 2, Len(str_produto))
                Catch myerror As Exception
                    ' The fallback takes the third hyphen-separated part as the code.
                    Dim Camposproduto() As String = fr_nome_mat_cartao.Text.Split("-")

                    If Camposproduto(0) = "" Then
                        Format_Rows_4()
                        Exit Sub
                    End If
                    Num_Produto = Camposproduto(2)
                End Try


            Else
                fr_nome_mat_cartao.Text = ""
                fr_nome_mat_cartao.Focus()
                alte_compra = 0
                Timers_true()
                Format_Rows_4()
                Exit Sub
            End If
            codmat = Num_Produto
            Ver_cpf_4()

            If fr_venda_cartao.Text = "" Then
                venda = "0,00"
            Else

                venda = CDec(fr_venda_cartao.Text)

            End If

            ' This local Integer hides the class-level saida, so only this quantity is sent.
            Dim saida As Integer
            If fr_quantidade_cartao.Text = "" Then
                MsgBox("Quantidade não pode ser branco", vbInformation, "ERRO")
                fr_quantidade_cartao.Focus()
                Timers_true()
                Format_Rows_4()
                Exit Sub
            End If
            saida = fr_quantidade_cartao.Text
            ' Splits the register date into day, month and year fields.
            data_caixa = FrmMenuPrincipal.cx_data
            cx_dia = Format(Convert.ToDateTime(data_caixa), "dd")
            cx_mes = Format(Convert.ToDateTime(data_caixa), "MM")
            cx_ano = Format(Convert.ToDateTime(data_caixa), "yyyy")

            connection.Close()
            connection.Open()
            ' alte_compra = 1 means a grid row was loaded, so this updates that row (the clicked
            ' mo_id) instead of inserting.
            If alte_compra = 1 Then

                command.CommandText = " "
                command.CommandText = "UPDATE movimento SET" &
                    " mo_quantidade=" + "@saida," &
                    " mo_valor=" + "@venda," &
                    " mo_compra=" + "@mo_compra" &
                    " WHERE mo_cartao=" + "@numero" &
                    " AND mo_codmat=" & codmat &
                    " AND mo_cpf=" & "@cpf" &
                    " AND mo_cx_id=" & caixa_id &
                    " AND mo_ma_status='M' AND mo_id=@mo_id"
                ' Matching on mo_id limits the update to the row loaded by the grid click.
                command.Parameters.AddWithValue("@mo_id", id)


                ' The quantity goes out as a 16-bit value, so it has to fit between -32768 and
                ' 32767.
                command.Parameters.Add("@saida", MySqlDbType.Int16)
                command.Parameters("@saida").Value = saida

                command.Parameters.Add("@venda", MySqlDbType.Decimal)
                command.Parameters("@venda").Value = venda

                command.Parameters.Add("@mo_compra", MySqlDbType.Decimal)
                command.Parameters("@mo_compra").Value = MaCompra

            Else

                FrmAgora.AGORA()

                command.CommandText = " "
                command.CommandText = "INSERT INTO movimento" &
                    " (mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_cpf,mo_cx_id,mo_ma_status,mo_data,mo_compra,mo_usuario)" &
                    " VALUES (" + "@numero" + "," & codmat & "," & "@saida" & "," & "@venda" & "," & "@cpf" & "," & caixa_id & ",'M'," & vbCrLf &
                    "                         '" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "'," & "@mo_compra" & "," & "@mo_usuario" & ");"

                command.Parameters.Add("@saida", MySqlDbType.Int16)
                command.Parameters("@saida").Value = saida

                command.Parameters.Add("@venda", MySqlDbType.Decimal)
                command.Parameters("@venda").Value = venda

                command.Parameters.Add("@mo_compra", MySqlDbType.Decimal)
                command.Parameters("@mo_compra").Value = MaCompra

                command.Parameters.Add("@mo_usuario", MySqlDbType.VarChar)
                command.Parameters("@mo_usuario").Value = If(USUARIO, "")
            End If

            ' @numero and @cpf are used by both the UPDATE and the INSERT, so they are added after
            ' the branch.
            command.Parameters.Add("@numero", MySqlDbType.VarChar)
            command.Parameters("@numero").Value = numero

            command.Parameters.Add("@cpf", MySqlDbType.VarChar)
            command.Parameters("@cpf").Value = If(cpf, "")

            Try

                reader = command.ExecuteReader()
            Catch myError As MySql.Data.MySqlClient.MySqlException
                MsgBox("Error: " & myError.ToString)
                LoadVendasBarRecord()
                LoadProduBarRecord()
                alte_compra = 1
                Timers_true()
                Format_Rows_4()
                Exit Sub
            End Try

            connection.Close()


            ' Prints only for new inserts, and only when a printer address is set; print errors
            ' are ignored.
            If FrmMenuPrincipal.e_imprimir = 1 Then
                If alte_compra <> 1 Then

                    Try
                        If Imp_endere_red <> Nothing Then
                            PrintQuandoConfirmar.PrinterSettings.PrinterName = Imp_endere_red
                            PrintQuandoConfirmar.Print()
                        End If
                    Catch ex As Exception

                    End Try
                End If

            End If

            ' The printer address is cleared after each confirm, so the next print needs it set
            ' again.
            Imp_endere_red = Nothing
            Busca_vendas_abertas()
            Busca_vendas_abertas_cliente()
            fr_nome_mat_cartao.Text = ""
            fr_quantidade_cartao.Text = ""
            fr_venda_cartao.Text = "0,00"

            fr_nome_mat_cartao.Focus()
            FrmFechamento.Timer2.Enabled = True
            LoadVendasBarRecord()
            LoadProduBarRecord()
            Button4_Click(sender, e)
            alte_compra = 0
            ' 600000 ms means the main timer next fires after 10 minutes.
            Timer1.Interval = 600000
            Timers_true()
            Format_Rows_4()
        End If
    End Sub


End Class
