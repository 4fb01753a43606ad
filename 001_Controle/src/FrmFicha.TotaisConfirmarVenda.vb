' Closes out the chips cashier for the open caixa_id and records chip sales on movimento.
' Fazer_fechamento goes through every row of DataGridView8. It colours rows and cells by status,
' balance, credit and stay time, writes each card's stay back to movimento, and sums the money
' columns. With the bar's chip payments it then fills the saldo and rake boxes, and Rake5129
' carries the rake into the deduction of cashier, jackpot, bar and bonus. Bt_confirma_6_Click
' validates the form, resolves the payment type and material through BUSCAR_TIPO_PAG_ID and
' Ler_material, then inserts or updates a movimento row and reloads the open-sales lists. Both
' paths share form-level fields such as codmat, venda, caixa_id and the connection objects, and
' the sale stops the form's timers while it is built.
Imports MySql.Data.MySqlClient

Partial Public Class FrmFicha
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the closing figures from the rows currently in DataGridView8, and does nothing
    ''' while no cashier is open (caixa_id 0). The totals start from zero on each call because the
    ''' accumulators are locals.
    ''' </summary>
    Private Sub Fazer_fechamento()
        If caixa_id = 0 Then Exit Sub

        ' Reset first, so that when a failure ends the method through the Catch, Rake5129 holds 0
        ' instead of the previous pass's rake.
        Rake5129 = 0

        Dim dbConnection As New MySqlConnection("User=" & UsuarioINI & ";Password=" & SenhaINI & ";Database=" & sCaminho & ";DataSource=" & sNomeServ & ";Port=3306;")
        Dim dbTrans As MySqlTransaction = Nothing

        dbConnection.Open()
        ' Committed only after the totals are on screen; every failure path leaves before the
        ' Commit, and the Finally closes the connection.
        dbTrans = dbConnection.BeginTransaction
        Try
            Dim i As Integer
            '------------------------------------------------------------------------------------
            Dim total As Integer
            Dim devol As Integer
            Dim recebido As Integer
            Dim _vale As Integer
            Dim pago As Integer
            Dim situacao As String
            '-------------------------------------------------------------------------------------
            Dim _total_total As Integer
            Dim _total_devol As Integer
            Dim _total_receb As Integer
            Dim _total_vale As Integer
            Dim _total_pago As Integer
            '-------------------------------------------------------------------------------------
            For i = 0 To DataGridView8.RowCount - 1
                ' Cell values are converted implicitly to Integer; a cell that cannot be converted
                ' throws and the outer Catch abandons the whole closing.
                total = DataGridView8.Rows(i).Cells("Total").Value
                devol = DataGridView8.Rows(i).Cells("Devol").Value
                recebido = DataGridView8.Rows(i).Cells("Receb").Value
                _vale = DataGridView8.Rows(i).Cells("Vale").Value
                '--------------------------------------------------------------------------------
                pago = DataGridView8.Rows(i).Cells("Pago").Value
                situacao = DataGridView8.Rows(i).Cells("Situação").Value
                ' The codes match the mo_status values set by Bt_confirma_6_Click: A when no
                ' payment type was chosen, V for payment type 3 and F for any other type.
                If situacao = "A" Then
                    DataGridView8.Rows(i).DefaultCellStyle.BackColor = Color.Red
                ElseIf situacao = "V" Then
                    DataGridView8.Rows(i).DefaultCellStyle.BackColor = Color.Moccasin
                ElseIf situacao = "F" Then
                    DataGridView8.Rows(i).DefaultCellStyle.BackColor = Color.Green
                End If
                Dim saldo_texto As String
                Dim saldo_linha As Integer

                saldo_texto = DataGridView8.Rows(i).Cells("Saldo").Value
                saldo_linha = saldo_texto
                ' Row colours set later in the loop overwrite earlier ones: blue for a positive
                ' saldo replaces the status colour, and the black of cl_pode_sair below replaces
                ' both.
                If saldo_linha > 0 Then
                    DataGridView8.Rows(i).DefaultCellStyle.BackColor = Color.Blue
                End If
                '-------------------------------------------------------------------------------------
                If total < devol And total + recebido < devol Then
                    DataGridView8.Rows(i).DefaultCellStyle.BackColor = Color.Blue
                End If
                ' Example: saldo 20, pago 300, devol 50, recebido 100 gives 150, so a total of 120
                ' paints the row blue.
                If saldo_linha > 0 And total < pago - devol - recebido Then
                    DataGridView8.Rows(i).DefaultCellStyle.BackColor = Color.Blue
                End If
                '-------------------------------------------------------------------------------------
                Dim vale_texto As String
                vale_texto = DataGridView8.Rows(i).Cells("Vale").Value
                Dim vale_linha As Integer
                vale_linha = vale_texto
                ' The text "0" is converted to a number for this comparison, so any positive vale
                ' highlights only the Vale cell, not the row.
                If vale_linha > "0" Then
                    DataGridView8.Rows(i).Cells("Vale").Style.BackColor = Color.Moccasin
                End If
                '-------------------------------------------------------------------------------------
                Dim agora As DateTime
                ' Elapsed stay is now minus Entrou; text in Entrou that is not a date makes CDate
                ' throw and the outer Catch ends the closing.
                agora = CDate(CStr(DataGridView8.Rows(i).Cells("Entrou").Value))
                Dim interval As TimeSpan
                interval = Now.Subtract(agora)
                Dim permanencia_maxima As String
                Dim tempo_decorrido As String
                tempo_decorrido = interval.ToString
                permanencia_maxima = DtpPermanencia.Text
                ' Strings are compared character by character: with both starting as zero-padded
                ' hh:mm:ss, "02:15:30.12" is greater than "02:00:00" because '1' beats '0' at the
                ' fourth character, so the card counts as past its maximum stay.
                If tempo_decorrido > permanencia_maxima Then
                    DataGridView8.Rows(i).Cells("permanencia").Style.BackColor = Color.Green
                    Dim comando As MySqlCommand
                    Dim PERMANC As String
                    ' Past the limit, the stored stay is the picker text up to its first space, so
                    ' the maximum stay is recorded rather than the real elapsed time.
                    PERMANC = Split(DtpPermanencia.Text, " ")(0)
                    ' The command is tied to the connection1 object, so the close and reopen that
                    ' follow give it a freshly opened connection.
                    comando = connection1.CreateCommand
                    connection1.Close()
                    connection1.Open()
                    Dim num_cart As Integer
                    num_cart = CInt(CStr(DataGridView8.Rows(i).Cells("Cartao").Value))
                    ' The update is scoped to this cashier, this card and the material chosen in
                    ' fr_nome_mat_cartao_6, so every row's stay is written onto movimento rows of
                    ' that one selected material.
                    comando.CommandText = "UPDATE movimento SET mo_permanencia_vendicido=@permanencia where mo_codmat=@codmat and mo_cx_id=" & caixa_id & " And mo_cartao=" & num_cart & ""
                    comando.Parameters.AddWithValue("@permanencia", PERMANC)
                    ' The material code is the number after the combo's last "-"; text that gives no
                    ' number makes CLng throw outside the inner Try and the outer Catch ends the closing.
                    comando.Parameters.AddWithValue("@codmat", CLng(Mid(fr_nome_mat_cartao_6.Text, InStrRev(fr_nome_mat_cartao_6.Text, "-") + 1)))
                    Try
                        comando.ExecuteNonQuery()
                    Catch ex As Exception
                        connection.Close()
                        Exit Sub
                    End Try
                    connection1.Close()
                Else
                    ' Under the limit the Cliente and permanencia cells return to white, clearing
                    ' the green a previous pass may have set.
                    DataGridView8.Rows(i).Cells("Cliente").Style.BackColor = Color.White
                    DataGridView8.Rows(i).Cells("permanencia").Style.BackColor = Color.White
                    Dim comando As MySqlCommand
                    Dim PERMANC As String
                    comando = connection1.CreateCommand
                    connection1.Close()
                    connection1.Open()
                    Dim num_cart As Integer
                    num_cart = CInt(CStr(DataGridView8.Rows(i).Cells("Cartao").Value))
                    ' Keeps the elapsed time without its fraction: "02:15:30.1234567" is stored as
                    ' "02:15:30".
                    PERMANC = Split(interval.ToString, ".")(0)
                    comando.CommandText = "UPDATE movimento SET mo_permanencia_vendicido=@permanencia where mo_codmat=@codmat and mo_cx_id=" & caixa_id & " And mo_cartao=" & num_cart & ""
                    comando.Parameters.AddWithValue("@permanencia", PERMANC)
                    comando.Parameters.AddWithValue("@codmat", CLng(Mid(fr_nome_mat_cartao_6.Text, InStrRev(fr_nome_mat_cartao_6.Text, "-") + 1)))
                    Try
                        comando.ExecuteNonQuery()
                    Catch ex As Exception
                        connection.Close()
                        Exit Sub
                    End Try
                    connection1.Close()
                End If
                '-------------------------------------------------------------------------------------
                _total_total += total
                Dim v_devol As Integer
                v_devol = DataGridView8.Rows(i).Cells("Devol").Value
                _total_devol += v_devol
                Dim v_receb As Integer
                v_receb = DataGridView8.Rows(i).Cells("Receb").Value
                _total_receb += v_receb
                Dim v_vale As Integer
                v_vale = DataGridView8.Rows(i).Cells("Vale").Value
                _total_vale += v_vale
                Dim v_pago As Integer
                v_pago = DataGridView8.Rows(i).Cells("Pago").Value
                _total_pago += v_pago
                '------------------------------------------------------------------------------
                Try
                    ' A null flag is skipped and any conversion error is swallowed, so one odd row
                    ' does not stop the closing; flag 1 paints the row black with white text over
                    ' every earlier colour.
                    If Not IsDBNull(DataGridView8.Rows(i).Cells("cl_pode_sair").Value) Then

                        If CInt(DataGridView8.Rows(i).Cells("cl_pode_sair").Value) = 1 Then
                            DataGridView8.Rows(i).DefaultCellStyle.BackColor = Color.Black
                            DataGridView8.Rows(i).DefaultCellStyle.ForeColor = Color.White
                        End If
                    End If
                Catch ex As Exception

                End Try

                ' Reset before the debt check so a client whose debt is gone loses the old colour:
                ' positive debt is red, negative is blue, zero stays white, and a value that fails
                ' to convert falls into the empty Catch and also stays white.
                DataGridView8.Rows(i).Cells("Cliente").Style.BackColor = Color.White

                Try

                    Dim divida As Decimal
                    divida = DataGridView8.Rows(i).Cells("Divida_ativa").Value

                    If divida > 0 Then
                        DataGridView8.Rows(i).Cells("Cliente").Style.BackColor = Color.Red
                    End If


                    If divida < 0 Then
                        DataGridView8.Rows(i).Cells("Cliente").Style.BackColor = Color.Blue
                    End If
                Catch ex As Exception

                End Try


            Next
            '---------------------LER CAIXA DE FICHAS BAR----------------------------------
            Dim comando1 As MySqlCommand
            Dim reader1 As MySqlDataReader = Nothing
            Dim sql1 As String
            ' Create the CommandText and associate it with the connection.
            comando1 = connection.CreateCommand
            '----------------------------------------------------------------------
            connection.Close()
            connection.Open()
            ' Sums what was paid with payment type 4 on rows with mo_ma_status 'M' that are linked
            ' to this cashier through mo_cx_id_fichas; this bar amount is taken out of the rake
            ' below.
            sql1 = "SELECT sum(mo_pago) as pago FROM movimento where mo_tipo_pag = 4 And mo_ma_status = 'M' and mo_cx_id_fichas = " & caixa_id & ";"
            comando1.CommandText = sql1
            Dim pagobar As Integer
            Try
                reader1 = comando1.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                connection.Close()
                Exit Sub
            End Try

            Dim Pagobar1 As Integer
            If reader1.Read Then
                ' SUM gives NULL when no row matches, so pagobar stays 0.
                If Not IsDBNull(reader1("pago")) Then
                    Pagobar1 = reader1("pago")
                    pagobar = Pagobar1
                End If
            End If
            connection.Close()
            connection.Open()
            '----------------------------------------------------------------------------
            '-------------------------SALDO E RAKE------------------------------------------
            fr_total_6.Text = _total_total
            fr_devol_6.Text = _total_devol
            fr_tot_vale_6.Text = _total_vale
            fr_recebido_6.Text = _total_receb
            fr_pagas_6.Text = _total_pago
            fr_bar_6.Text = pagobar
            Dim saldo_6 As Integer
            Dim rake_6 As Integer
            ' Example: pago 500, recebido 100, devol 50, total 300 gives saldo 500 - 100 + 50 -
            ' 300 = 150.
            saldo_6 = _total_pago - _total_receb + _total_devol - _total_total
            ' With the same total 300 and devol 50 and a bar sum of 40, rake is 300 - 50 - 40 =
            ' 210, also kept in Rake5129 for the deduction below.
            rake_6 = _total_total - _total_devol - pagobar
            fr_saldo_6.Text = saldo_6
            fr_rake_6.Text = rake_6
            Rake5129 = rake_6
            dbTrans.Commit()
        Catch ex As Exception
            ' Any failure ends silently; Relatorio_vendas and the cashier, jackpot, bar and bonus
            ' deduction run only after a successful commit.
            Exit Sub
        Finally
            ' The connection opened above goes back on every way out, so the timer's passes do
            ' not pile up open connections.
            dbConnection.Close()
        End Try

        Relatorio_vendas()

        ' True for every positive CodigoEmp, whatever CodEmpSyvoVo holds.
        If CodigoEmp = CodEmpSyvoVo Or CodigoEmp > 0 Then
            '---------------TIRAR JACKPOTE E CAIXA BARRA E BONUS ------------------------
            Call LerValorCxJpBarBonus()
            ' LerValorCxJpBarBonus fills ValCx, ValJp, ValBar and ValBonus; they are shown and
            ' then subtracted from the committed rake, e.g. 210 less 20, 10, 5 and 5 shows 170.
            Me.TxtCaixa.Text = ValCx
            Me.TxtJackPote.Text = ValJp
            Me.TxtBar.Text = ValBar
            Me.TxtBonus.Text = ValBonus
            fr_rake_6.Text = Rake5129 - ValCx - ValJp - ValBar - ValBonus
        End If
    End Sub

    ''' <summary>
    ''' Any key typed in the stay picker recomputes the closing at once, then stops Timer3.
    ''' </summary>
    Private Sub DateTimePicker2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DtpPermanencia.KeyPress
        Call Fazer_fechamento()
        Timer3.Enabled = False
    End Sub
    ''' <summary>
    ''' Confirms a chip sale for the card in fr_cartao_cliente_6: checks credit, stops the timers,
    ''' validates input, resolves payment and material, writes movimento, optionally prints, then
    ''' resets the form for the next sale.
    ''' </summary>
    Private Sub Bt_confirma_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_confirma_6.Click
        'trava se acaso o cliente não tiver limite de credito

        If FrmAccessoSist.e_limite_cred = 1 Then
            ' The prompt appears only when the credit check is on, the limit is below the charged
            ' card value, no payment form was chosen and the client's limit is not zero; answering
            ' No leaves before any timer is stopped.
            If CDec(TxtLimiteCred.Text) < CDec(TxtValorCartaoCobrado.Text) Then
                If Trim(CbxPagoForma.Text) = Nothing Then
                    If Trim(CbxPagoForma.Text) = Nothing Then
                        If LimiteCredito.cl_limite_credito <> 0 Then
                            Dim msg, style As String
                            Dim response As Short
                            msg = "O Limite de Crédito do " & vbLf & "Cliente : " & nome & vbLf & "Cartão : " & numero & vbLf & "está insuficiente. Continuar?" ' Define message.
                            style = vbYesNo + vbQuestion + vbDefaultButton1    ' Define buttons.

                            response = MsgBox(msg, style)

                            If response = vbNo Then
                                Exit Sub
                            End If
                        End If

                    End If

                End If
            End If
        End If

        ' Timers stay off while the sale is built; most validation exits below turn Timers_true
        ' and Timer3 back on before returning.
        Call Timers_false()
        Timer3.Enabled = False

        If numero = "" Then
            MsgBox("numero nao pode estar em branco", vbInformation, "ERRO")
            fr_cartao_cliente_6.Focus()
            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        End If

        ' The payment state lives in form-level fields, so it is cleared here to keep the previous
        ' sale's payment out of this one.
        dinheiro_fichas = 0
        cartao_fichas = 0
        vale_fichas = 0
        tipo_pag = 0
        valor_pag = 0
        var_pag = 0
        mo_status = "A"
        mo_tipo_pagamento = Nothing

        If Trim(fr_quantidade_cartao_6.Text) = Nothing Then

            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        End If
        '-----------------------NAO PAGO---------------------------------
        Vale = 0
        '------------------------------------------------------------------------------------------------------------------------------------------------------
        Call BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySqlHelper.EscapeString(CbxPagoForma.Text) & "' ")
        tipo_pag = TipoPagID
        ' Type 3 is a vale: the quantity becomes both the paid value and the vale, with status V.
        ' Type 0 leaves the sale unpaid with status A, and any other type is paid with status F.
        If tipo_pag = 3 Then
            dinheiro_fichas = 1
            var_pag += 1
            valor_pag = CDec(fr_quantidade_cartao_6.Text)
            Vale = CDec(fr_quantidade_cartao_6.Text)
            mo_tipo_pagamento = CbxPagoForma.Text
            mo_status = "V"
        ElseIf tipo_pag = 0 Then
        Else
            dinheiro_fichas = 1
            var_pag += 1
            mo_tipo_pagamento = CbxPagoForma.Text
            valor_pag = CDec(fr_quantidade_cartao_6.Text)
            mo_status = "F"
        End If
        ' An unpaid sale is stored with "Não pago" as its payment description.
        If Trim(mo_tipo_pagamento) = Nothing Then mo_tipo_pagamento = "Não pago"

        If var_pag > 1 Then
            MsgBox("Error: Selecione apenas um tipo de pagamento")
        End If

        Dim comando As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim venda1 As Integer = 0
        Dim mat As String = Nothing
        numero = fr_cartao_cliente_6.Text
        mat = fr_nome_mat_cartao_6.Text
        mo_permanencia = DtpPermanencia.Text
        Dim Size As Integer
        ' A zero stay blocks the sale only when CodigoEmp is neither positive nor CodEmpBrivoBex.
        If mo_permanencia = "00:00:00" Then
            If CodigoEmp = CodEmpBrivoBex Or CodigoEmp > 0 Then
                'NÃO OBRIGAR INSERIR PERMANENCIA
            Else
                MsgBox("Tempo de permanência zerado. Favor inserir o tempo antes de efetuar a venda.", MsgBoxStyle.Information, "ERRO")
                DtpPermanencia.Focus()
                Exit Sub
            End If
        End If
        '---------------------------------------------------
        If Trim(mat) = Nothing Then
            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        End If

        Size = mat.Length

        ' Size.ToString is converted back to a number for this comparison, so material text
        ' shorter than five characters, such as "AB-1", stops the sale.
        If Size.ToString < 5 Then
            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        End If

        ' Takes everything from two characters after the last "-": "Ficha - 12" gives InStrRev 7,
        ' start 9, codmat 12.
        Try
            ' Without any "-", InStrRev gives 0 and the code starts at the second character, so
            ' "Ficha12" yields "icha12"; Ler_material then finds nothing and sets codmat to "0".
            codmat = Mid(mat, InStrRev(mat, "-") + 2, Len(mat))
        Catch ex As Exception
            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        End Try
        Call Ler_material()
        ' Overwrites the price Ler_material put in venda, so the row's mo_valor is written as 1 on
        ' both the insert and the update.
        venda = 1

        If Trim(fr_quantidade_cartao_6.Text) = Nothing Then
            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        Else
            venda1 = CInt(fr_quantidade_cartao_6.Text)
        End If

        ' A zero quantity also clears altera_ficha, so an edit in progress is dropped and the next
        ' confirmation inserts.
        If venda1 = 0 Then
            MsgBox("Error: Não pode alterar Fechamento ou a Quantidade esta zerada")
            altera_ficha = 0
            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        End If
        qtd = CInt(fr_quantidade_cartao_6.Text)
        entregue = 1
        Call Ver_cpf_6()
        ' Ver_cpf_6 sets cpf; the value "0" stops the sale.
        If cpf = "0" Then
            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        End If
        ' Refreshes the date and time parts that are joined into mo_data below.
        FrmAgora.AGORA()
        '--------------------------------VALOR DO CARTAO COBRADO---------------------------------------------------------
        Dim mo_valor_cartao_cobrado As Decimal
        mo_valor_cartao_cobrado = 0
        ' Payment types 2 and 5 carry a card fee of Val times PercenCartao percent, e.g. Val 200
        ' with PercenCartao 3.5 gives 7.00; other types store 0.
        If tipo_pag = 2 Or tipo_pag = 5 Then
            mo_valor_cartao_cobrado = Format(Val * (PercenCartao / 100), "N2")
        End If
        ''------------------------------------------------------------------------------------------------------------------------
        If altera_ficha = 0 Then
            connection.Close()
            connection.Open()
            comando.CommandText = " "
            ' The row is stored with mo_ma_status 'F', the current cashier and the FrmAgora date
            ' parts; quantity goes to mo_quantidade, the payment to mo_pago and the vale to
            ' mo_vale.
            comando.CommandText = "INSERT INTO movimento (mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_pago,mo_entregue,mo_cpf,mo_cx_id," & vbCrLf & _
                                  "                                                        mo_ma_status,mo_tipo_pag,mo_status,mo_permanencia,mo_data,mo_vale,mo_tipo_pagamento,mo_usuario,mo_valor_cartao_cobrado) VALUES (@cartao," & codmat & ",@saida,@venda,@pago," & entregue & ",@cpf," & caixa_id & ",'F'," & tipo_pag & ",'" & mo_status & "',@permanencia,'" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "',@vale ,@tipo_pagamento, @usuario,@mo_valor_cartao_cobrado);"
            comando.Parameters.AddWithValue("@cartao", numero)
            comando.Parameters.AddWithValue("@cpf", cpf & "")
            comando.Parameters.AddWithValue("@permanencia", mo_permanencia)
            comando.Parameters.AddWithValue("@tipo_pagamento", mo_tipo_pagamento)
            comando.Parameters.AddWithValue("@usuario", FrmAccessoSist.usuario_2 & "")
            comando.Parameters.Add("@saida", MySqlDbType.Int32)
            comando.Parameters("@saida").Value = venda1
            comando.Parameters.Add("@venda", MySqlDbType.Decimal)
            comando.Parameters("@venda").Value = venda
            comando.Parameters.Add("@pago", MySqlDbType.Decimal)
            comando.Parameters("@pago").Value = valor_pag
            comando.Parameters.Add("@vale", MySqlDbType.Decimal)
            comando.Parameters("@vale").Value = Vale
            comando.Parameters.Add("@mo_valor_cartao_cobrado", MySqlDbType.Decimal)
            comando.Parameters("@mo_valor_cartao_cobrado").Value = mo_valor_cartao_cobrado
            Try
                reader = comando.ExecuteReader
            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.ToString)
                Timers_true()
                Timer3.Enabled = True
                Exit Sub
            Finally
            End Try
        Else
            venda = 1
            connection.Close()
            connection.Open()
            comando.CommandText = vbNullString
            comando.CommandText = "update movimento set mo_entregue = " & entregue & ",mo_valor = @venda where mo_id = " & id & ";"
            comando.Parameters.Add("@venda", MySqlDbType.Decimal)
            comando.Parameters("@venda").Value = venda
            Try
                reader = comando.ExecuteReader
            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.ToString)
                Timers_true()
                Timer3.Enabled = True
                Exit Sub
            Finally
            End Try
        End If
        ' The checkbox decides printing through the shared FrmMenuPrincipal.e_imprimir flag, and
        ' only new sales (altera_ficha 0) print.
        If chk_imprimir.Checked = True Then
            FrmMenuPrincipal.e_imprimir = 1
        Else
            FrmMenuPrincipal.e_imprimir = 0
        End If
        If FrmMenuPrincipal.e_imprimir = 1 Then
            If altera_ficha = 0 Then PrintDocument1.Print()
        End If
        connection.Close()
        connection.Open()
        ' After the write the open-sales lists are reloaded and the inputs cleared; id 0 and
        ' altera_ficha 0 make the next confirmation an insert.
        Busca_vendas_abertas_6()
        Busca_vendas_abertas_cliente_6()
        fr_quantidade_cartao_6.Text = Nothing
        CbxPagoForma.Text = Nothing
        id = 0
        altera_ficha = 0
        Call LoadRecord()
        Call LoadRecord1()
        fr_cartao_cliente_6.Focus()
        ' Timer3 is not switched back on along this path; Button4_Click runs last with this
        ' click's sender and arguments.
        Timers_true()
        Button4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Loads the material whose code is codmat and whose status is 'F' into the form fields,
    ''' setting altera_mat to 1 when it is found.
    ''' </summary>
    Private Sub Ler_material()
        Dim comando As MySqlCommand
        Dim reader As MySqlDataReader = Nothing
        comando = connection.CreateCommand
        altera_mat = 0
        connection.Close()
        connection.Open()
        comando.CommandText = "select * from material where ma_codmat = '" & codmat & "' and ma_status='F'"
        Try
            ' On a query error the message is shown and the material fields keep their previous
            ' values, with altera_mat already reset to 0.
            reader = comando.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection.Close()
            Exit Sub
        End Try
        ' Only the first matching row is used; when none matches, codmat becomes "0" and the
        ' numbers become 0, so callers see an empty material.
        If reader.Read Then
            codmat = CStr(reader("ma_codmat"))
            nomemat = CStr(reader("ma_nome"))
            entrada = CInt(CStr(reader("ma_entrada")))
            saida = CInt(CStr(reader("ma_saida")))
            compra = CDec(CStr(reader("ma_compra")))
            venda = CDec(CStr(reader("ma_venda")))
            statusmat = CStr(reader("ma_status"))
            altera_mat = 1
        Else
            codmat = "0"
            nomemat = Nothing
            entrada = 0
            saida = 0
            compra = 0
            venda = 0
            statusmat = Nothing
            altera_mat = 0
        End If
    End Sub

End Class
