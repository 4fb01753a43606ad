' Prints a chip-consumption receipt for one card within one cash session, routes the print menu to
' one of three print documents, closes out an associate or social-action debt, and reloads the
' open-debt grid. The PrintPage handler reads movement rows joined to materials, draws a centred
' header, then one line per row, then a totals block, using the form's shared connection and
' fields such as NumeroVale, CaixaIdVale and nomemat. Closing writes its updates through a second
' connection, refreshes the card reader state and clears the input fields. Busca_vendas_abertas
' picks one of two loaders by a checkbox and then sorts the grid.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Partial Public Class FrmFechamento
    Inherits System.Windows.Forms.Form

    'IMPRIMIR
    Private Sub PrintDocumentValesFichas_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentValesFichas.PrintPage
        ' With no client chosen the handler returns before drawing anything, so the page comes out
        ' blank.
        If Trim(Cbo_clientes.Text) = Nothing Then Exit Sub
        ' A blank card number and a card number of zero both stop printing.
        If Trim(NumeroVale) = Nothing Or NumeroVale = 0 Then Exit Sub
        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        Dim saldo, recebido, devolvidas As Decimal
        Dim data As String = Nothing
        ' Closing before opening lets the shared connection be reopened whatever state earlier
        ' code left it in, since opening one that is already open raises an error.
        connection.Close()
        connection.Open()
        ' Joins each movement to its material, keeps only rows whose material status and movement
        ' status are both 'F', and limits them to this card and cash session. Grouping by mo_id
        ' gives one row per movement with summed received and returned counts, ordered by id. The
        ' casts to DECIMAL(10,0) drop any fraction.
        cmd.CommandText = "select mo_codmat as Codigo " &
     ",ma_nome as Nome " &
 ",cast(mo_quantidade as DECIMAL(10,0)) as Quantidade " &
      ", cast(sum(mo_recebido) as DECIMAL(10,0)) as Receb" &
     ", cast(sum(mo_devolvidas) as DECIMAL(10,0)) as Devol" &
     ", mo_data as Data" &
     ", mo_valor As Valor" &
 ",mo_pago,mo_tipo_pag" &
      ", mo_id As Id " &
            "from movimento,material where mo_codmat = ma_codmat" &
            " And ma_status = 'F' " &
            " and mo_ma_status = 'F' and mo_cartao = @cartao and mo_cx_id = @caixa group by mo_id order by mo_id"
        ' The card number and cash-session id are parameters, so their values never become part of
        ' the SQL text.
        cmd.Parameters.AddWithValue("@cartao", NumeroVale)
        cmd.Parameters.AddWithValue("@caixa", CaixaIdVale)
        Try
            ' If the query fails, the message is shown and nothing more is printed.
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim linha As String = Nothing
        Dim FontReceipt As New Font("Tahoma", 12)
        Dim size As New SizeF
        Dim pos_y As Integer = Nothing
        Dim pos_x As Integer = Nothing
        Dim sair As Integer = Nothing
        '********************************CABEÇALHO************************************************************
        pos_y = 30
        ' Every line is centred with the same formula: X = MarginBounds.X + CInt(0.5 * (pos_x -
        ' text width)), which centres the text on MarginBounds.X + pos_x / 2. With pos_x 100 and a
        ' text 160 wide, X = MarginBounds.X - 30.
        pos_x = 100
        Dim datainicio As String
        ' The current date and time become text in the machine's regional format.
        datainicio = Date.Now
        size = e.Graphics.MeasureString(datainicio, FontReceipt)
        e.Graphics.DrawString(datainicio, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
        pos_y += 20
        ' A pos_x of 90 moves the centre line to MarginBounds.X + 45 for the title and company
        ' lines.
        pos_x = 90
        FontReceipt = New Font("Tahoma", 12, FontStyle.Bold)
        linha = "CONSUMO FICHAS"
        size = e.Graphics.MeasureString(linha, FontReceipt)
        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
        pos_y += 20
        pos_x = 90
        FontReceipt = New Font("Tahoma", 12, FontStyle.Bold)
        linha = My.Forms.FrmMenuPrincipal.Nome_empresa
        size = e.Graphics.MeasureString(linha, FontReceipt)
        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
        pos_y += 25
        FontReceipt = New Font("Tahoma", 10)
        linha = "Cliente: " + (NumeroVale)
        size = e.Graphics.MeasureString(linha, FontReceipt)
        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
        pos_y += 15
        ' Only the text before the first "-" in the client combo is printed. A name with no dash
        ' prints whole.
        linha = Split(Cbo_clientes.Text, "-")(0)
        size = e.Graphics.MeasureString(linha, FontReceipt)
        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
        pos_y += 30

        Dim desc_ant As String = Nothing
        desc_ant = nomemat

        linha = "FICHAS"
        FontReceipt = New Font("Tahoma", 12, FontStyle.Bold)
        size = e.Graphics.MeasureString(linha, FontReceipt)
        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
        FontReceipt = New Font("Tahoma", 12)
        ' Body lines are centred on MarginBounds.X + 50.
        pos_x = 100
        pos_y += 20
        ' qtde_sald_devol adds up the quantity of every row and becomes the purchase total. saldo
        ' also adds each quantity but is reduced by closing rows.
        Dim sald_devol, qtde_sald_devol As Decimal
        Dim quantidade As Integer = Nothing
        Dim tipo_pag As Integer = Nothing
        Dim codigo_origem As Integer = Nothing
        Dim soma_dividas, soma_pgtos, soma_saldo_div As Decimal
        soma_dividas = Nothing
        soma_pgtos = Nothing
        soma_saldo_div = Nothing
        Dim nome_fechamento_res As String = Nothing
        ' sair is never set, so this loop ends only through an Exit While once the reader has no
        ' more rows or a read fails.
        While sair = Nothing

            Try
                ' A row read leads to a detail line. When no row is left, the totals block is
                ' drawn and the loop ends.
                If reader.Read Then
                    Dim pago As Decimal = Nothing
                    codigo_origem = reader("codigo")
                    quantidade = reader("Quantidade")
                    ' saldo is a running balance: each row adds its quantity and each closing row
                    ' later subtracts what was paid.
                    saldo += reader("Quantidade")
                    qtde_sald_devol += reader("Quantidade")
                    pago = reader("mo_pago")
                    ' soma_pgtos sums mo_pago over every row, closing or not.
                    soma_pgtos += reader("mo_pago")

                    recebido = reader("Receb")
                    devolvidas = reader("Devol")
                    nomemat = reader("Nome")
                    data = ""
                    ' This keeps the time part of the date in the general ("G") format, which
                    ' writes it after a space even at midnight.
                    data = Split(Format(CDate(reader("Data")), "G"), " ")(1)
                    ' The lookup gets a where-clause fragment built from the row's payment-type
                    ' id. The text it leaves in TipoPagSing replaces the " np" start value on
                    ' every row.
                    tipo_pag = reader("mo_tipo_pag")
                    Dim TIPO_PAG_END As String = " np"
                    BUSCAR_TIPO_PAG_ID("tp_id=" & tipo_pag & " ")
                    TIPO_PAG_END = TipoPagSing
                    ' Closing rows are recognised only by the material name, in exactly these two
                    ' spellings.
                    If nomemat = "Fechamento" Or nomemat = "FECHAMENTO" Then
                        Dim PAGO_END As Decimal = Nothing
                        nome_fechamento_res = nomemat
                        ' Example: a 50-chip row followed by a closing row with quantity 0 and 30
                        ' paid gives saldo 50 - 30 = 20, and PAGO_END starts at 20.
                        saldo = saldo - pago
                        PAGO_END = saldo
                        ' When nothing was paid and the returned chips are fewer than the balance,
                        ' the returned count is shown and taken off the balance. For example,
                        ' saldo 50 with 20 returned shows 20 and leaves saldo 30.
                        If pago = 0 And devolvidas > 0 And devolvidas < saldo Then
                            PAGO_END = devolvidas
                            saldo = saldo - devolvidas
                        End If
                        ' Returned or received chips on the closing row produce a block with
                        ' separate Devol. and Receb. lines. Otherwise only the paid amount and any
                        ' remaining balance are printed.
                        If recebido > 0 Or devolvidas > 0 Then
                            ' When the quantity total equals exactly returned plus paid, the paid
                            ' amount is shown in place of the computed figure.
                            If qtde_sald_devol = devolvidas + pago Then
                                PAGO_END = pago
                            End If
                            ' The line holds the time, material name, computed amount and
                            ' payment-type text.
                            linha = data & " " & nomemat & "     " & PAGO_END & " " & TIPO_PAG_END
                            size = e.Graphics.MeasureString(linha, FontReceipt)
                            e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                            pos_y += 20
                            linha = "_______________________"
                            size = e.Graphics.MeasureString(linha, FontReceipt)
                            e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                            pos_y += 20
                            linha = "Devol.     " & devolvidas
                            size = e.Graphics.MeasureString(linha, FontReceipt)
                            e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                            pos_y += 20
                            linha = "Receb.     " & recebido
                            size = e.Graphics.MeasureString(linha, FontReceipt)
                            e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                            pos_y += 20

                        Else
                            linha = data & " " & nomemat & "     " & pago
                            size = e.Graphics.MeasureString(linha, FontReceipt)
                            e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                            ' The small step of 8 places the underline just below the text line,
                            ' not a full line lower.
                            pos_y += 8
                            ' The SALDO block appears only while a positive balance remains. In
                            ' the example above, saldo 20 prints "SALDO     20".
                            If saldo > 0 Then
                                linha = "_______________________"
                                size = e.Graphics.MeasureString(linha, FontReceipt)
                                e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                                pos_y += 20
                                linha = "SALDO     " & saldo
                                size = e.Graphics.MeasureString(linha, FontReceipt)
                                e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                                pos_y += 8
                                linha = "_______________________"
                                size = e.Graphics.MeasureString(linha, FontReceipt)
                                e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                                pos_y += 20
                            End If

                        End If

                    Else
                        ' nome_fechamento_res still holds the previous row's name here, so a
                        ' separator is drawn between a closing row and the normal row after it.
                        If nome_fechamento_res = "Fechamento" Or nome_fechamento_res = "FECHAMENTO" Then
                            linha = "_______________________"
                            size = e.Graphics.MeasureString(linha, FontReceipt)
                            e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                            pos_y += 20
                        End If
                        nome_fechamento_res = nomemat
                        ' The payment-type text is joined straight after the quantity, with no
                        ' separator added here.
                        linha = data & "   " & nomemat & "      " & quantidade & TIPO_PAG_END
                        size = e.Graphics.MeasureString(linha, FontReceipt)
                        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                        pos_y += 20

                    End If
                Else

                    ' And binds tighter than Or, so this reads recebido > 0 Or (devolvidas > 0 And
                    ' devolvidas >= saldo). Both counts come from the last row read.
                    If recebido > 0 Or devolvidas > 0 And devolvidas >= saldo Then

                        linha = "_______________________"
                        size = e.Graphics.MeasureString(linha, FontReceipt)
                        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                        pos_y += 20
                        linha = "TOTAL DA COMPRA     " & Format(qtde_sald_devol, "N2")
                        size = e.Graphics.MeasureString(linha, FontReceipt)
                        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                        pos_y += 20
                        ' The expression reduces to soma_pgtos + devolvidas, and received chips
                        ' are then taken off. For example, 30 paid, 10 returned and 5 received
                        ' give a TOTAL PAGO of 35.
                        soma_pgtos = qtde_sald_devol - (qtde_sald_devol - soma_pgtos - devolvidas)
                        soma_pgtos -= recebido
                        linha = "TOTAL PAGO     " & Format(soma_pgtos, "N2")
                        size = e.Graphics.MeasureString(linha, FontReceipt)
                        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                        pos_y += 20
                        ' The debt is the purchase total minus the paid figure, and it goes
                        ' negative when the paid figure is larger.
                        soma_saldo_div = qtde_sald_devol - soma_pgtos
                        linha = "DIVIDA     " & Format(soma_saldo_div, "N2")
                        size = e.Graphics.MeasureString(linha, FontReceipt)
                        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                        pos_y += 8
                        linha = "_______________________"
                        size = e.Graphics.MeasureString(linha, FontReceipt)
                        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                        pos_y += 20
                        Exit While
                    Else
                        linha = "_______________________"
                        size = e.Graphics.MeasureString(linha, FontReceipt)
                        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                        pos_y += 20
                        linha = "TOTAL DA COMPRA     " & Format(qtde_sald_devol, "N2")
                        size = e.Graphics.MeasureString(linha, FontReceipt)
                        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                        pos_y += 20
                        ' This branch prints the raw sum of mo_pago, with no adjustment for
                        ' returned or received chips.
                        linha = "TOTAL PAGO     " & Format(soma_pgtos, "N2")
                        size = e.Graphics.MeasureString(linha, FontReceipt)
                        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                        pos_y += 20
                        soma_saldo_div = qtde_sald_devol - soma_pgtos
                        linha = "DIVIDA     " & Format(soma_saldo_div, "N2")
                        size = e.Graphics.MeasureString(linha, FontReceipt)
                        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                        pos_y += 8
                        linha = "_______________________"
                        size = e.Graphics.MeasureString(linha, FontReceipt)
                        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
                        pos_y += 20
                        Exit While


                    End If
                End If
            Catch myerror As MySqlException
                ' The error is shown and reading stops.
                MsgBox("Error: " & myerror.ToString())
                Exit While
            End Try
        End While

        ' The footer and logo follow the last body line at whatever height the rows reached.
        linha = "Obrigado pela presença"
        FontReceipt = New Font("Tahoma", 12, FontStyle.Bold)
        size = e.Graphics.MeasureString(linha, FontReceipt)
        e.Graphics.DrawString(linha, FontReceipt, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (pos_x - size.Width)), pos_y)
        pos_y += 20
        Try
            Dim Local As String = Nothing
            ' The logo path starts from the process's current directory, which can differ from the
            ' program folder.
            Local = System.Environment.CurrentDirectory
            Local += "\logo_empresa\logo_impressão\logo.png"
            Dim tam_x As Integer = 75
            Dim tam_y As Integer = 50
            ' Using disposes the image after drawing, which releases the file. Any failure to load
            ' or draw is ignored, so the receipt prints without a logo.
            Using logo As Image = Image.FromFile(Local)
                ' The logo is placed at the absolute point (pos_x, pos_y) at 75 by 50, not offset
                ' by the margin like the text.
                e.Graphics.DrawImage(logo, pos_x, pos_y, tam_x, tam_y)
            End Using
            e.Graphics.Flush()
        Catch ex As Exception
        End Try
        ' Closing the connection also ends the reader left open by the loop.
        connection.Close()
    End Sub
    ''' <summary>
    ''' ModuloVale has to match one of the three strings exactly, case included. Any other value
    ''' prints nothing.
    ''' </summary>
    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click

        If ModuloVale = "BAR" Then
            PrintDocumentValesBar.Print()

        End If
        If ModuloVale = "Torneio" Then
            PrintDocumentValesTorneio.Print()

        End If
        If ModuloVale = "Fichas" Then
            PrintDocumentValesFichas.Print()

        End If
    End Sub

    'FECHAMENTO
    Private Sub BtnFecharAssociado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFecharAssociado.Click
        'FECHAMENTO ASSOCIADO
        aSSOC = True
        ' A missing payment type aborts before any database work. aSSOC is reset to False on each
        ' return path of this method.
        If Trim(CbTipo_FechamentoAssoAcSo.Text) = Nothing Then
            MsgBox("Favor Selecionar um tipo de pagamento", vbCritical)
            aSSOC = False
            Exit Sub
        End If

        ' The chosen description is escaped before it goes inside the quoted literal, and the
        ' lookup leaves the matching id in TipoPagID.
        BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySqlHelper.EscapeString(CbTipo_FechamentoAssoAcSo.Text) & "' ")
        tipo_pag = TipoPagID
        Dim comando As MySqlCommand = connection5.CreateCommand
        connection5.Close()
        connection5.Open()
        cpf = txtAssociadoDocumento.Text
        ' The label text picks the table to update. With neither text, no update runs but the form
        ' is still refreshed and cleared below.
        If Label9.Text = "FECHAMENTO ASSOCIADO" Then
            comando.CommandText = Nothing
            ' Every associate report row for this document number in cash session cxid is marked
            ' closed with the current user and payment type. The user and document go in as
            ' parameters, while the type id and session id are joined into the text.
            comando.CommandText = "UPDATE relatorio_associados SET ra_fechamento=1 , ra_usuario=@usuario , ra_tipopag=" & tipo_pag & "  WHERE ra_cpf=@cpf AND ra_cx_id=" & cxid & ""
            comando.Parameters.Clear()
            comando.Parameters.AddWithValue("@usuario", USUARIO)
            comando.Parameters.AddWithValue("@cpf", cpf)
            Try
                comando.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                aSSOC = False
                Exit Sub

            End Try
            ' The connection is cycled again before the second command.
            connection5.Close()
            connection5.Open()
            comando.CommandText = Nothing
            ' The client is marked paid by document number alone, for all of their records and not
            ' only this session's. The social-action branch below does not run this update.
            comando.CommandText = "update cliente set cl_pago = 1 where cl_cpf = @cpf"
            comando.Parameters.Clear()
            comando.Parameters.AddWithValue("@cpf", cpf)
            Try
                comando.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                aSSOC = False
                Exit Sub
            End Try
            connection5.Close()

        ElseIf Label9.Text = "FECHAMENTO ACAO SOCIAL" Then
            comando.CommandText = Nothing
            ' Same closing update for the social-action table. Its user and payment columns use
            ' the ra_ prefix while the key columns use rac_.
            comando.CommandText = "UPDATE relatorio_acaosocial SET rac_fechamento=1 , ra_usuario=@usuario , ra_tipopag=" & tipo_pag & "  WHERE rac_cpf=@cpf AND rac_cx_id=" & cxid & ""
            comando.Parameters.Clear()
            comando.Parameters.AddWithValue("@usuario", USUARIO)
            comando.Parameters.AddWithValue("@cpf", cpf)
            Try
                comando.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                aSSOC = False
                Exit Sub

            End Try
            connection5.Close()

        End If
        PanelDividaAsss.Visible = False
        ' The card data is read twice, with numero_ant emptied between the calls, so the second
        ' call runs with it blank.
        Ler_catao_cliente()
        numero_ant = ""
        Ler_catao_cliente()

        Lbl_tipo_despesa.Text = "FECHAMENTO"
        ' The amount, returned, description, change and total fields are cleared and the close
        ' button is disabled until the next selection.
        fr_dinheiro_4.Text = ""
        fr_devolvidas_6.Text = ""
        Txt_desc.Text = ""
        fr_troco.Text = ""
        fr_tot_ger_4.Text = ""
        mo_ma_status = ""
        btn_fechar.Enabled = False
        aSSOC = False
    End Sub

#Region "Vizualizar_Dividas_abertas"
    'BUSCAR DIVIDAS ABERTAS
    Private Sub Chk_Todos_Caixa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_Todos_Caixa.CheckedChanged
        ' Each toggle of the checkbox reloads the grid.
        Busca_vendas_abertas()
    End Sub
    Private Sub Busca_vendas_abertas()
        ' Checked loads debts from all cash sessions, unchecked only from the open one.
        If Chk_Todos_Caixa.Checked = True Then
            DividasTodasCaixas()
        Else
            DividasCaixaAberto()
        End If


        ' The count shown is the grid's row count after the reload.
        LblCount.Text = Dgv_fechamento.Rows.Count
        'First, sort your DataGridView.
        Try
            ' Any failure of the sort, such as a missing Cliente column, is ignored, and the grid
            ' keeps the order it was loaded in.
            Dgv_fechamento.Sort(Dgv_fechamento.Columns("Cliente"), System.ComponentModel.ListSortDirection.Ascending)
        Catch ex As Exception

        End Try
    End Sub

#End Region
End Class
