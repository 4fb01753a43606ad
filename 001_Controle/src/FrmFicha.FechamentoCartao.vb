' Closes a customer card on the cash-register form. The close button validates the typed amounts
' and the payment type, then inserts a closing movimento row through Ver_fechamento_6 and
' Inclui_fecha_6. It then sets the status of the card's remaining open rows, can open the
' Fichario_cliente dialog for returned items, and reloads the grids. These routines pass data
' through form-level fields such as numero, caixa_id, caixa_id_pg, tipo_pag, dinheiro, devolvidas,
' pago_6, status_mov and vale_6 rather than parameters, so their call order matters. Timers are
' paused during a close, a Vale payment prints a ticket through PrintDocument6, and the navigation
' buttons close this form before opening another modally.
Imports MySql.Data.MySqlClient
Partial Public Class FrmFicha
    Inherits System.Windows.Forms.Form

    ' ##################################################################################################
    '£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨FECHAMENTO DO CARTÃO £¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨£¨
    ' ##################################################################################################

    Private Sub Bt_fecha_6_Click(sender As Object, e As EventArgs) Handles Bt_fecha_6.Click

        ' Both values go into the inserted row; mo_compensado starts at 1 and is set to 0 only
        ' when a Cheque payment with a paid amount above zero is chosen below.
        mo_data_compensado = "0000-00-00"
        mo_compensado = 1

        ' Blank boxes are set to "0" so that the CInt and CDec conversions that follow do not
        ' throw on empty text.
        If Trim(fr_devolvidas_6.Text) = vbNullString Then fr_devolvidas_6.Text = "0"
        If Trim(fr_total_6.Text) = vbNullString Then fr_total_6.Text = "0"

        ' The returned quantity may not exceed the rake value, unless the company code is 5140,
        ' which skips this check; for example, devolvidas 12 with rake 10 is refused.
        If (CInt(fr_devolvidas_6.Text) > CDec(fr_rake_6.Text)) And (FrmAccessoSist.codigo_empresa <> 5140) Then
            MsgBox("Total de fichas não é suficiente para pagamento", MsgBoxStyle.Critical, "ERROR")
            fr_devolvidas_6.Focus()
            Exit Sub
        End If

        If Trim(fr_pago_6.Text) = vbNullString Then fr_pago_6.Text = "0"
        ' A payment type is demanded only when something was actually paid.
        If CInt(fr_pago_6.Text) > 0 Then
            If Trim(CbxPagoFech.Text) = vbNullString Then
                MsgBox("Favor Selecionar um tipo de pagamento", MsgBoxStyle.Critical)
                Exit Sub
            End If
            If Trim(CbxPagoFech.Text) = "Cheque" Then
                mo_compensado = 0
            End If
        End If

        ' Timers stay paused while the close runs; the validation exits below turn them back on
        ' with Timers_true.
        Timers_false()
        devolvidas = CDec(fr_devolvidas_6.Text)

        ' numero is the card number held by the form; every query and insert below filters on it.
        If Trim(numero) = vbNullString Then
            MsgBox("Numero não pode estar em branco", MsgBoxStyle.Information, "ERROR")
            Timers_true()
            Exit Sub
        End If
        If Trim(fr_tot_ger_6.Text) = vbNullString Then fr_tot_ger_6.Text = "0"
        If Trim(fr_tot_pag_6.Text) = vbNullString Then fr_tot_pag_6.Text = "0"
        If Trim(fr_tot_dev_6.Text) = vbNullString Then fr_tot_dev_6.Text = "0"
        If Trim(fr_tot_rec_6.Text) = vbNullString Then fr_tot_rec_6.Text = "0"

        fr_tot_ger = CDec(fr_tot_ger_6.Text)
        fr_tot_pag = CDec(fr_tot_pag_6.Text)
        fr_tot_dev = CDec(fr_tot_dev_6.Text)
        fr_tot_rec = CDec(fr_tot_rec_6.Text)

        If Trim(fr_pago_6.Text) = vbNullString Then
            pago_6 = 0
        Else
            pago_6 = CDec(fr_pago_6.Text)
        End If

        If Trim(fr_valor_6.Text) = vbNullString Then
            valor_pag = 0
        Else
            valor_pag = CDec(fr_valor_6.Text)
        End If

        dinheiro_fichas = 0
        cartao_fichas = 0
        vale_fichas = 0
        tipo_pag = 0
        valor_pag = 0
        var_pag = 0
        mo_status = "A"
        mo_tipo_pagamento = vbNullString

        ' Resolves the chosen description to its ID in TipoPagID, with single quotes doubled so
        ' the text fits inside the SQL literal; tipo_pag 0 is treated below as no payment type
        ' chosen.
        BUSCAR_TIPO_PAG_ID("tp_descricao='" & CbxPagoFech.Text.Replace("'", "''") & "' ")
        tipo_pag = TipoPagID

        ' Type 3 is the vale payment: it also sets vale_fichas, and Inclui_fecha_6 later stores
        ' the amount as vale with status V. Any other nonzero type marks the close as F, and
        ' var_pag counts the type that was found.
        If tipo_pag = 3 Then
            dinheiro_fichas = 1
            vale_fichas = 1
            var_pag += 1
            tipo_pag = 3
            mo_tipo_pagamento = CbxPagoFech.Text
            mo_status = "F"
        ElseIf tipo_pag <> 0 Then
            dinheiro_fichas = 1
            var_pag += 1
            mo_tipo_pagamento = CbxPagoFech.Text
            mo_status = "F"
        End If


        If Trim(fr_valor_6.Text) = vbNullString Then
            dinheiro = 0
        Else
            dinheiro = CDec(fr_valor_6.Text)
        End If


        ' A type 9 close must carry a nonzero value; for other types, a positive value is rejected
        ' unless a payment type was resolved (var_pag 1).
        If tipo_pag = 9 Then
            If dinheiro = 0 Then
                MsgBox("Valor Fec. não pode ser zerado.", MsgBoxStyle.Information)
                fr_valor_6.Focus()
                Timers_true()
                Exit Sub
            End If
        Else
            If dinheiro > 0 Then
                If var_pag = 0 Then
                    MsgBox("Favor Selecionar um tipo de pagamento", MsgBoxStyle.Critical)
                    Timers_true()
                    caixa_id_pg = 0
                    Exit Sub
                End If
            End If
        End If

        If Trim(fr_devolvidas_6.Text) = vbNullString Then
            devolvidas = 0
        Else
            devolvidas = CDec(fr_devolvidas_6.Text)
        End If

        If Trim(fr_pago_6.Text) = vbNullString Then
            pago_6 = 0
        Else
            pago_6 = CDec(fr_pago_6.Text)
        End If

        altera_ficha = 0
        ' The close stops when value, returned and paid are all zero; each "0" is converted to a
        ' number for the comparison.
        If (dinheiro = "0" And devolvidas = "0" And pago_6 = "0") Then
            MsgBox("Valor zerado - Favor Digitar algo")
            Timers_true()
            Exit Sub
        End If

        If var_pag > 1 Then
            MsgBox("Acione somente 1 tipo de pagamento")
            Timers_true()
            Exit Sub
        Else
            status_mov = "F"
            If (fr_troco_6.Text < 0) Then status_mov = "A"

            ' The closing row is inserted first; if the insert failed, fecha_6_gravado stays False
            ' and the update below never runs.
            Ver_fechamento_6()
            If Not fecha_6_gravado Then
                Timers_true()
                Exit Sub
            End If

            Dim cmd As MySqlCommand = connection.CreateCommand
            Dim reader As MySqlDataReader = Nothing
            'Fechamento parcial
            connection.Close()
            connection.Open()
            ' Sets this card's open rows in the current caixa to the status_mov value that
            ' Inclui_fecha_6 left, but only for materials whose ma_status is F.
            cmd.CommandText = "update movimento,material set mo_status = '" & status_mov & " ' where mo_status = 'A' and mo_codmat = ma_codmat and ma_status = 'F'and mo_cartao = @numero and mo_cx_id = " & caixa_id & ";"
            cmd.Parameters.Add("@numero", MySqlDbType.VarChar)
            cmd.Parameters("@numero").Value = numero
            Try
                reader = cmd.ExecuteReader
            Catch myerror As Exception
                MsgBox(myerror.Message)
                connection.Close()
                Timers_true()
                Exit Sub
            End Try

            connection.Close()


            connection.Open()
            ' This reuses cmd, so the @numero parameter added above still binds here. The query
            ' looks for rows still open after the update, and both outcomes clear the entry boxes
            ' and reload the open-sales lists.
            cmd.CommandText = "select * from cartao,movimento,material where ca_numero = mo_cartao and mo_codmat = ma_codmat and mo_status = 'A' and ca_numero = @numero and mo_cx_id = " & caixa_id & ";"
            Try
                reader = cmd.ExecuteReader
            Catch myerror As Exception
                MsgBox(myerror.Message)
                connection.Close()
                Exit Sub
            End Try

            If reader.Read Then
                numero = reader("ca_numero")
                connection.Close()

                connection.Open()
                fr_quantidade_cartao_6.Text = vbNullString
                fr_tot_pag_6.Text = vbNullString
                fr_devolvidas_6.Text = vbNullString
                fr_pago_6.Text = vbNullString
                fr_nome_mat_cartao_6.Focus()
                Busca_vendas_abertas_6()
                Busca_vendas_abertas_cliente_6()
                id = 0
                fr_cartao_cliente_6.Focus()
            Else
                connection.Close()
                connection.Open()
                fr_quantidade_cartao_6.Text = vbNullString
                fr_tot_pag_6.Text = vbNullString
                fr_devolvidas_6.Text = vbNullString
                fr_pago_6.Text = vbNullString
                fr_nome_mat_cartao_6.Focus()
                Busca_vendas_abertas_6()
                Busca_vendas_abertas_cliente_6()
                id = 0
                fr_cartao_cliente_6.Focus()
            End If

            ' When items were returned, Fichario_cliente is shown again and again until one of
            ' three things happens: the user cancels (fichario 0), the returned count
            ' DEVOL_CLIENTES equals devolvidas, or the user agrees to close without matching. For
            ' example, devolvidas 5 with a dialog count of 3 asks the question, and No reopens the
            ' dialog.
            If devolvidas > 0 Then
                Dim var As String = "S"

                Fichario_cliente.alter_cli = False
                Fichario_cliente.alter_fichas = False
                Dim var_devolvidas As Integer = 0
                Do Until var <> "S"
                    Fichario_cliente.ShowDialog()
                    If Fichario_cliente.fichario = 0 Then Exit Do 'Deu cancelar
                    var_devolvidas = Fichario_cliente.DEVOL_CLIENTES
                    If devolvidas <> var_devolvidas Then
                        If MsgBox("Você deseja fechar sem fazer o fichario  ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
                            Exit Do 'Deu ok

                        End If
                    Else
                        Exit Do 'Deu ok
                    End If
                    var_devolvidas = Fichario_cliente.DEVOL_CLIENTES
                Loop
            End If

            ' After the close is processed, caixa_id_pg is cleared, both record grids are reloaded
            ' and the paused timers resume.
            Fazer_fechamento()
            altera_ficha = 0
            caixa_id_pg = 0
            LoadRecord()
            LoadRecord1()
            Timers_true()

        End If

    End Sub

    ''' <summary>
    ''' Set True by Inclui_fecha_6 only after its insert executes without an exception;
    ''' Bt_fecha_6_Click reads it to decide whether to continue.
    ''' </summary>
    Private fecha_6_gravado As Boolean = False

    Private Sub Ver_fechamento_6()

        ' Reset first, so that a failed query below leaves the close marked as not recorded.
        fecha_6_gravado = False
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()
        ' Closing rows are the ones inserted with mo_quantidade 0 (saida in Inclui_fecha_6);
        ' Inclui_fecha_6 runs whether or not such a row already exists.
        cmd.CommandText = "SELECT * FROM movimento where mo_cartao = @numero and mo_quantidade = 0;"
        cmd.Parameters.Add("@numero", MySqlDbType.VarChar)
        cmd.Parameters("@numero").Value = numero
        Try
            reader = cmd.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection.Close()
            Exit Sub
        End Try

        If reader.Read Then
            Inclui_fecha_6()
        Else
            Inclui_fecha_6()
        End If

        ' Clearing both IDs after the insert means the next close uses the current-caixa branch of
        ' Inclui_fecha_6 unless they are set again first.
        caixa_id_pg = 0
        cartao_id_pg = 0

        connection.Close()
        connection.Open()

        ' A ticket is printed only when the combo text is exactly "Vale"; PrintDocument6_PrintPage
        ' reads the vale_6 amount set in Inclui_fecha_6.
        If CbxPagoFech.Text = "Vale" Then
            PrintDocument6.Print()
        End If

    End Sub

    Private Sub Inclui_fecha_6()

        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        ' Paid equal to the change box text gives F, otherwise A; the vale and partial-close
        ' branches below can still replace this status.
        If pago_6 = fr_troco_6.Text Then
            status_mov = "F"
        Else
            status_mov = "A"
        End If

        ' For a vale payment the amount moves from fr_valor_6 into vale_6, the box is zeroed and
        ' the status becomes V; in the current-caixa branch dinheiro keeps the value read in
        ' Bt_fecha_6_Click.
        If tipo_pag = 3 Then
            vale_6 = fr_valor_6.Text
            fr_valor_6.Text = 0
            status_mov = "V"
        Else
            vale_6 = 0
        End If

        ' var_saida feeds mo_valor (@venda) and saida feeds mo_quantidade, so a closing row has
        ' quantity 0 and codmat 0; Ver_fechamento_6 searches for that quantity.
        Dim var_saida As Decimal = 1
        codmat = 0
        Dim saida As Decimal = 0
        entregue = 1

        ' Fills the date and time parts that are concatenated into mo_data below.
        FrmAgora.AGORA()

        Dim taxa_cartao As Decimal = 0
        If tipo_pag = 2 Or tipo_pag = 5 Then
            ' Types 2 and 5 carry a card fee equal to dinheiro times PercenCartao percent, rounded
            ' to two decimals by Format "N2"; for example, 200 at 3.5 gives 7.00, stored in
            ' mo_valor_cartao_cobrado.
            taxa_cartao = Format((dinheiro * (PercenCartao / 100)), "N2")
        End If

        ' Type 9 records a value of 0 and takes dinheiro from TxtValorCartaoCobrado instead of
        ' fr_valor_6.
        If tipo_pag = 9 Then
            var_saida = 0
            dinheiro = TxtValorCartaoCobrado.Text
            saida = 0
        End If

        ' A caixa_id_pg of 0 means the close belongs to the current caixa: the row is keyed by
        ' numero and caixa_id and also stores the received and vale amounts.
        If caixa_id_pg = "0" Or caixa_id_pg = 0 Then
            cmd.CommandText = " "
            cmd.CommandText = "INSERT INTO movimento (mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_entregue,mo_cpf,
                            mo_cx_id,mo_pago,mo_devolvidas,mo_status,mo_ma_status,mo_tipo_pag,mo_recebido,mo_vale,mo_data,mo_tipo_pagamento,mo_usuario,mo_valor_cartao_cobrado,mo_data_compensado,mo_compensado) VALUES (@numero," & codmat & ",@saida,@venda," & entregue & ",@cpf," & caixa_id & ",@dinheiro,@devolvidas,'" & status_mov & "','F'," & tipo_pag & ",@recebido,@vale" & ",'" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "',@tipo_pagamento, @usuario,@mo_valor_cartao_cobrado,'" & mo_data_compensado & "' ," & mo_compensado & ");"
        Else
            ' Otherwise this is a partial close of a previous caixa: the row goes under
            ' cartao_id_pg and caixa_id_pg, with the current caixa in mo_cx_id_fichas. It stays A
            ' while debt remains; for example, valor_devendo_caixa_ant 150 minus a typed 100
            ' leaves 50, which is above 0, so A.
            dinheiro = CDec(fr_valor_6.Text)
            Dim dinh As Decimal = valor_devendo_caixa_ant - dinheiro
            If dinh > 0 Then
                status_mov = "A"
            End If
            cmd.CommandText = " "
            cmd.CommandText = "INSERT INTO movimento (mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_entregue,mo_cpf,mo_cx_id,mo_pago,
                                                            mo_devolvidas,mo_status,mo_ma_status,mo_tipo_pag,mo_cx_id_fichas,mo_data,mo_tipo_pagamento,mo_usuario,mo_valor_cartao_cobrado,mo_data_compensado,mo_compensado) VALUES (" & cartao_id_pg & "," & codmat & ",@saida,@venda," & entregue & ",@cpf," & caixa_id_pg & ",@dinheiro,@devolvidas,'" & status_mov & "','F'," & tipo_pag & "," & caixa_id & ",'" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":" & FrmAgora.SegundoAgora & "',@tipo_pagamento, @usuario,@mo_valor_cartao_cobrado,'" & mo_data_compensado & "' ," & mo_compensado & ");"
        End If

        ' The parameters are added after the SQL text is chosen, so both INSERT forms share them;
        ' the second form does not reference @numero, @recebido or @vale.
        cmd.Parameters.Add("@dinheiro", MySqlDbType.Decimal)
        cmd.Parameters("@dinheiro").Value = dinheiro

        cmd.Parameters.Add("@devolvidas", MySqlDbType.Decimal)
        cmd.Parameters("@devolvidas").Value = devolvidas

        cmd.Parameters.Add("@saida", MySqlDbType.Decimal)
        cmd.Parameters("@saida").Value = saida

        cmd.Parameters.Add("@venda", MySqlDbType.Decimal)
        cmd.Parameters("@venda").Value = var_saida

        cmd.Parameters.Add("@recebido", MySqlDbType.Decimal)
        cmd.Parameters("@recebido").Value = pago_6

        cmd.Parameters.Add("@vale", MySqlDbType.Decimal)
        cmd.Parameters("@vale").Value = vale_6


        cmd.Parameters.Add("@mo_valor_cartao_cobrado", MySqlDbType.Decimal)
        cmd.Parameters("@mo_valor_cartao_cobrado").Value = taxa_cartao

        cmd.Parameters.Add("@numero", MySqlDbType.VarChar)
        cmd.Parameters("@numero").Value = numero

        cmd.Parameters.Add("@cpf", MySqlDbType.VarChar)
        ' Appending "" turns a Nothing value into an empty string before it is bound.
        cmd.Parameters("@cpf").Value = cpf & ""

        cmd.Parameters.Add("@tipo_pagamento", MySqlDbType.VarChar)
        cmd.Parameters("@tipo_pagamento").Value = mo_tipo_pagamento & ""

        cmd.Parameters.Add("@usuario", MySqlDbType.VarChar)
        cmd.Parameters("@usuario").Value = FrmAccessoSist.usuario_2 & ""

        Try
            reader = cmd.ExecuteReader
            ' The flag is set only when ExecuteReader returns; an exception leaves it False for
            ' Bt_fecha_6_Click.
            fecha_6_gravado = True
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        ' After a partial close that ended with status F, the previous caixa's rows for that card
        ' and cpf with mo_ma_status F are also set to F.
        If caixa_id_pg <> "0" Then
            If caixa_id_pg <> 0 Then
                If status_mov = "F" Then
                    connection.Close()
                    connection.Open()
                    ' Se houver a caixa id ele esta fazendo o fechamento parcial.
                    cmd.CommandText = ""
                    cmd.CommandText = "UPDATE movimento SET mo_status='" & status_mov & "' WHERE mo_cartao=" & cartao_id_pg & " And mo_cx_id= " & caixa_id_pg & " and mo_cpf=@cpf And mo_ma_status='F'"
                    Try
                        cmd.ExecuteNonQuery()
                    Catch myerror As Exception
                        MsgBox(myerror.Message)
                        Exit Sub
                    End Try
                    connection.Close()
                End If
            End If
        End If

    End Sub

    ' ««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««« '
    Private Sub PrintDocument6_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument6.PrintPage
        ' Draws the vale ticket with the date, thanks, title, company name, amount, a signature
        ' line, the client and the logo, moving ypos down after each line.
        Dim str As String = Nothing
        Dim font As New Font("Tahoma", 13, FontStyle.Bold)
        Dim size As SizeF = New SizeF
        Dim ypos As Integer = 0
        Dim posicaoX As Integer = 0
        ypos = 30
        posicaoX = 100

        str = Date.Now
        size = e.Graphics.MeasureString(str, font)
        ' Each line is centred on a point 50 px right of the left margin, at X = margin + (100 −
        ' width) / 2; a 60 px wide text starts at margin + 20, and text wider than 100 px starts
        ' left of the margin.
        e.Graphics.DrawString(str, font, Brushes.Black,
                              e.MarginBounds.X + CInt(0.5 * (posicaoX - size.Width)),
                              ypos)
        ypos += 30
        str = "OBRIGADO PELA PRESENÇA"
        size = e.Graphics.MeasureString(str, font)
        e.Graphics.DrawString(str, font, Brushes.Black,
                              e.MarginBounds.X + CInt(0.5 * (posicaoX - size.Width)),
                              ypos)
        ypos += 30
        str = "VALE"
        size = e.Graphics.MeasureString(str, font)
        e.Graphics.DrawString(str, font, Brushes.Black,
                              e.MarginBounds.X + CInt(0.5 * (posicaoX - size.Width)),
                              ypos)

        ypos += 20
        str = FrmMenuPrincipal.Nome_empresa
        size = e.Graphics.MeasureString(str, font)
        e.Graphics.DrawString(str, font, Brushes.Black,
                              e.MarginBounds.X + CInt(0.5 * (posicaoX - size.Width)),
                              ypos)

        ypos += 40
        font.Dispose()
        font = New Font("Tahoma", 12)
        ' CInt rounds vale_6 to a whole number with banker's rounding, so 12.5 prints as 12.
        str = "Vale de  - " & CInt(vale_6)
        size = e.Graphics.MeasureString(str, font)
        e.Graphics.DrawString(str, font, Brushes.Black,
                              e.MarginBounds.X + CInt(0.5 * (posicaoX - size.Width)),
                              ypos)
        ypos += 30
        str = "___________________ "
        size = e.Graphics.MeasureString(str, font)
        e.Graphics.DrawString(str, font, Brushes.Black,
                              e.MarginBounds.X + CInt(0.5 * (posicaoX - size.Width)),
                              ypos)

        ypos += 20
        ' numero and nome are read from the form's state at the moment the page is printed.
        str = "Cliente: " & numero & "-" & nome
        font.Dispose()
        font = New Font("Tahoma", 10)
        size = e.Graphics.MeasureString(str, font)
        e.Graphics.DrawString(str, font, Brushes.Black,
                              e.MarginBounds.X + CInt(0.5 * (posicaoX - size.Width)),
                              ypos)

        ypos += 20
        Dim caminho As String = Nothing
        caminho = Environment.CurrentDirectory
        caminho = IO.Path.Combine(caminho, "logo_empresa", "logo_impressão", "logo.png")

        Dim largura As Integer = 75
        Dim altura As Integer = 50

        ' The logo is read relative to the working directory; Image.FromFile throws if the file is
        ' absent. The path is joined with the system's separator, which the image loader needs
        ' (Mono's does not read Windows paths).
        Using logo As Image = Image.FromFile(caminho)
            ' The logo is placed at an absolute x of posicaoX, not offset by the margin, and is
            ' scaled to 75×50.
            e.Graphics.DrawImage(logo, posicaoX, ypos, largura, altura)
        End Using
        e.Graphics.RotateTransform(270)
        e.Graphics.Flush()
        font.Dispose()

    End Sub
    ' ««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««« '
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        ' Each tick copies the current caixa from the main menu, and closes then use it.
        caixa_id = FrmMenuPrincipal.caixa_id

        ' With no open caixa the form is cleared and disabled; otherwise the inputs are enabled,
        ' the data is loaded and Timer2 stops. Sem_caixa also stops Timer2, so it ticks again only
        ' after Timers_true.
        If FrmMenuPrincipal.caixa_id = 0 Then
            Sem_caixa()
        Else

            fr_cartao_cliente_6.Enabled = True
            fr_quantidade_cartao_6.Enabled = True
            CbxPagoFech.Enabled = True
            CbxPagoForma.Enabled = True
            CbxPagoFech.Enabled = True

            Busca_vendas_abertas_6()
            Fazer_fechamento()
            LoadRecord()
            LoadRecord1()
            Timer2.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Clears both grids, disables the inputs and sets every amount box to "0", including fr_rake_6
    ''' and fr_devolvidas_6, so that later numeric conversions in Bt_fecha_6_Click still succeed.
    ''' </summary>
    Public Sub Sem_caixa()

        dt = Nothing
        DataGridView8.DataSource = Nothing
        DataGridView9.DataSource = Nothing

        fr_cartao_cliente_6.Enabled = False
        fr_quantidade_cartao_6.Enabled = False
        CbxPagoFech.Enabled = False
        CbxPagoForma.Enabled = False
        CbxPagoFech.Enabled = False

        fr_cartao_cliente_6.Text = "0"
        fr_quantidade_cartao_6.Text = "0"
        fr_total_6.Text = "0"
        fr_pagas_6.Text = "0"
        fr_recebido_6.Text = "0"
        fr_devol_6.Text = "0"
        fr_saldo_6.Text = "0"
        fr_tot_vale_6.Text = "0"
        fr_bar_6.Text = "0"
        fr_cliente_cartao_6.Items.Clear()

        fr_tot_dev_6.Text = "0"
        fr_tot_rec_6.Text = "0"
        fr_tot_ger_6.Text = "0"
        fr_tot_pag_6.Text = "0"
        fr_tot_dev_6.Text = "0"
        fr_tot_rec_6.Text = "0"
        fr_pago_6.Text = "0"
        fr_troco_6.Text = "0"
        fr_devolvidas_6.Text = "0"
        fr_valor_6.Text = "0"

        fr_rake_6.Text = "0"
        LoadRecord()
        LoadRecord1()
        Timer2.Enabled = False

    End Sub

    Public Sub CopyAllMyText() '<-- selection all text from the objects.
        ' Select-all is applied only when nothing is selected, so a selection the user already
        ' made is kept.
        If fr_quantidade_cartao_6.SelectionLength = 0 Then fr_quantidade_cartao_6.SelectAll()
    End Sub

    Private Sub Fr_quantidade_cartao_GotFocus(sender As Object, e As EventArgs) Handles fr_quantidade_cartao_6.GotFocus
        CopyAllMyText()
        ' Timer3 stays off while the quantity box has focus, until Timers_true turns it back on.
        Timer3.Enabled = False
    End Sub

    ''' <summary>
    ''' Bt_fecha_6_Click calls these two as a pair around a close so that no tick interleaves with
    ''' its database work.
    ''' </summary>
    Sub Timers_false()
        Timer1.Enabled = False
        Timer2.Enabled = False
        Timer3.Enabled = False
    End Sub
    Sub Timers_true()
        Timer1.Enabled = True
        Timer2.Enabled = True
        Timer3.Enabled = True
    End Sub
    ''' <summary>
    ''' This form is closed before FrmClientes is shown modally; disposing the default instance
    ''' first makes ShowDialog open a fresh one.
    ''' </summary>
    Private Sub Btn_Cliente_Click(sender As Object, e As EventArgs) Handles Btn_Cliente.Click
        ' Timers and local connections are stopped before this form closes, so no tick runs
        ' against a closed form.
        Timers_desabilitados()
        Timer3.Enabled = False
        FecharLocalConexoes()
        Me.Close()
        FrmClientes.Dispose()
        FrmClientes.Close()
        Frm_espera.Close()
        ' BeginInvoke queues ShowDialog on the menu form's message loop, so it runs only after
        ' this handler and Me.Close have finished.
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmClientes.ShowDialog()))
    End Sub

    Private Sub Btn_Produtos_Click(sender As Object, e As EventArgs) Handles Btn_Produtos.Click
        ' Follows the same sequence as Btn_Cliente_Click: the default FrmProdutos is disposed so
        ' that ShowDialog creates a fresh instance, and BeginInvoke defers the showing until this
        ' form has closed.
        Timers_desabilitados()
        Timer3.Enabled = False
        FecharLocalConexoes()
        Me.Close()
        FrmProdutos.Dispose()
        FrmProdutos.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmProdutos.ShowDialog()))
    End Sub

    Private Sub Btn_Bar_Click(sender As Object, e As EventArgs) Handles Btn_Bar.Click
        ' Follows the same sequence for FrmVendasBar: timers and connections stop, this form
        ' closes, the default instance is disposed, and the menu shows a fresh one modally
        ' afterwards.
        Timers_desabilitados()
        Timer3.Enabled = False
        FecharLocalConexoes()
        Me.Close()
        FrmVendasBar.Dispose()
        FrmVendasBar.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVendasBar.ShowDialog()))

    End Sub

End Class
