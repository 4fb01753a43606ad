' Prints a customer's bar consumption receipt, filters and recalculates the payment amount boxes,
' and closes a card's open bill. The print handler pulls rows from the form's shared reader DR
' page by page, using AtualPage to decide whether to draw the header and the Static mo_desc to sum
' discounts across pages. The close button validates the entered amount, classifies the payment
' from the combo box, and records the closing through Ver_fechamento_4. It then requeries the
' card's open rows and refreshes the totals and grids. These handlers share form state such as
' numero, total, dinheiro, tipo_pag, cartao_id_pg and the MySQL connections, so the order in which
' they run changes the values each one sees.
Imports MySql.Data.MySqlClient 'BIBLIOTECA MYSQL
Imports Controle.ModuloDesabilitar_timers
Imports System.Drawing.Printing
Imports System.Drawing


Partial Public Class FrmVendasBar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per printed page. Page 0 draws the header, then every call draws as many reader
    ''' rows as fit and either requests another page or draws the balance footer. Only AtualPage,
    ''' total, DR and the Static mo_desc carry values from one page to the next.
    ''' </summary>
    Private Sub PrintVendasBar_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintVendasBar.PrintPage

        ' Exit Sub here leaves HasMorePages false, so the job ends on this page with nothing
        ' drawn.
        If fr_cartao_cliente.Text = " " Or fr_cartao_cliente.Text = "0" Then
            MsgBox("Numero Cartão não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            fr_cartao_cliente.Focus()
            Exit Sub
        End If


        ' numero is a form field that the closing queries also bind, so printing sets it to the
        ' current card text.
        numero = fr_cartao_cliente.Text
        If numero = "" Then
            Exit Sub
        End If


        Dim texto As String = Nothing
        Dim fonte As Font = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Regular)
        Dim tamanho As SizeF
        Dim y_texto, largura As Integer
        Dim margem_esq, y_inicio, margem_dir, margem_inf As Single
        Dim y_linha, max_linhas As Single
        Dim qtd_linhas As Integer = 0
        Dim quantidade As Integer = 0
        ' Static keeps the value between calls of this handler, including across separate print
        ' jobs, which is why page 0 zeroes it.
        Static mo_desc As Decimal
        y_texto = 0
        largura = 0
        ' y_texto is a fixed page position, not tied to the margins. Header lines are centred in a
        ' box of width largura starting at the left margin: with largura 90 and a text 60 wide, X
        ' is MarginBounds.X + 15.
        y_texto = 30
        largura = 100
        y_linha = 0
        max_linhas = 0
        Dim TestFont As Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
        Dim TestFont1 As Font = New System.Drawing.Font("Arial", 15, System.Drawing.FontStyle.Bold)
        Dim TestFont2 As Font = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
        Dim TestFont3 As Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular)
        Dim TestFont4 As Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)
        margem_esq = e.MarginBounds.Left        'X
        ' First-page rows start here, not where the header ended. With a 100-unit top margin both
        ' are 150 (header: 30+20+20+30+30+20).
        y_inicio = e.MarginBounds.Top + 50    'Y    
        margem_dir = e.MarginBounds.Right       'width
        margem_inf = e.MarginBounds.Bottom      'height

        Dim myPen As System.Drawing.Pen
        myPen = New System.Drawing.Pen(Drawing.Color.Black, 1)

        If AtualPage = 0 Then
            mo_desc = 0

            texto = CStr(System.DateTime.Now)
            tamanho = e.Graphics.MeasureString(texto, fonte)
            e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (largura - tamanho.Width)), y_texto)

            y_texto = y_texto + 20
            largura = 90
            fonte.Dispose()
            fonte = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
            texto = "CONSUMO BAR"
            tamanho = e.Graphics.MeasureString(texto, fonte)
            e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (largura - tamanho.Width)), y_texto)

            y_texto = y_texto + 20
            largura = 90
            fonte.Dispose()
            fonte = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
            texto = FrmMenuPrincipal.Nome_empresa
            tamanho = e.Graphics.MeasureString(texto, fonte)
            e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (largura - tamanho.Width)), y_texto)


            y_texto = y_texto + 30
            texto = "Cliente: " & numero & " -" & nome
            fonte.Dispose()
            fonte = New System.Drawing.Font("Tahoma", 10, System.Drawing.FontStyle.Regular)
            tamanho = e.Graphics.MeasureString(texto, fonte)
            e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (largura - tamanho.Width)), y_texto)
            y_texto = y_texto + 30

            ' Column offsets from the left margin (quantity -70, product -40, value +100) are
            ' reused by every row and by the footer, so headers and values line up.
            e.Graphics.DrawString("Qtd.", TestFont, Brushes.Black, margem_esq - 70, y_texto, New StringFormat())
            e.Graphics.DrawString("Produto(s)", TestFont, Brushes.Black, margem_esq - 40, y_texto, New StringFormat())
            e.Graphics.DrawString("Valor R$", TestFont, Brushes.Black, margem_esq + 100, y_texto, New StringFormat())

            y_texto = y_texto + 20
        Else
            ' Pages after the first skip the header, and rows start at y_texto, which is 30 on
            ' every call.
            y_inicio = y_texto
        End If


        ' Rows that fit on a page is the margin height over the 9-point line height, less 9 lines.
        ' For example, a height of 900 and a line height of 14 give 64.3 - 9, which CInt rounds to
        ' 55.
        max_linhas = CInt(e.MarginBounds.Height / TestFont4.GetHeight(e.Graphics) - 9)


        ' The row limit is tested before DR.Read, so a full page does not consume a row it cannot
        ' draw.
        While qtd_linhas < max_linhas AndAlso DR.Read
            Try

                ' quantidade and nomemat are not cleared per row, so a null Quantidade or Nome
                ' reuses the previous row's value.
                If Not IsDBNull(DR("Quantidade")) Then quantidade = Convert.ToInt32(CDec(DR("Quantidade")))
                Dim valor As Decimal = 0
                If Not IsDBNull(DR("Valor")) Then valor = CDec(DR("Valor"))
                Dim valor_a_pagar As Decimal = 0
                If Not IsDBNull(DR("mo_pago")) Then valor_a_pagar = CDec(DR("mo_pago"))
                ' total adds every Valor, and both branches below subtract mo_pago. The footer
                ' balance is therefore sum(Valor) - sum(mo_pago) - sum(mo_desc).
                If Not IsDBNull(DR("Valor")) Then total += CDec(DR("Valor"))
                If Not IsDBNull(DR("Nome")) Then nomemat = CStr(DR("Nome"))
                ' This mo_desc is kept across the pages of one print job and is cleared on the
                ' first page, so it sums the discounts of all rows read.
                If Not IsDBNull(DR("mo_desc")) Then mo_desc += CDec(DR("mo_desc"))

                y_linha = y_inicio + (qtd_linhas * TestFont4.GetHeight(e.Graphics))
                ' A row whose name is Fechamento, in either spelling, is a payment. It prints the
                ' amount paid instead of Valor, shows no quantity and draws a rule on the same
                ' line.
                If nomemat = "Fechamento" Or nomemat = "FECHAMENTO" Then
                    valor = valor_a_pagar
                    total -= valor_a_pagar
                    Try
                        ' Substring(0, 15) throws for names shorter than 15 characters, and the
                        ' Catch then prints the whole name. As a result, only longer names are cut
                        ' to 15.
                        e.Graphics.DrawString(nomemat.Substring(0, 15), TestFont4, Brushes.Black, margem_esq - 40, y_linha, New StringFormat())
                    Catch ex As Exception
                        e.Graphics.DrawString(nomemat, TestFont4, Brushes.Black, margem_esq - 40, y_linha, New StringFormat())
                    End Try

                    e.Graphics.DrawString("R$ " & valor.ToString, TestFont4, Brushes.Black, margem_esq + 100, y_linha, New StringFormat())
                    texto = "__________________________________"
                    e.Graphics.DrawString(texto, TestFont4, Brushes.Black, margem_esq - 70, y_linha, New StringFormat())
                    ' This offset only moves the footer when this is the last row; the next row
                    ' recomputes y_linha from qtd_linhas.
                    y_linha += 15
                Else
                    total -= valor_a_pagar
                    e.Graphics.DrawString(quantidade.ToString, TestFont4, Brushes.Black, margem_esq - 70, y_linha, New StringFormat())
                    Try
                        e.Graphics.DrawString(nomemat.Substring(0, 15), TestFont4, Brushes.Black, margem_esq - 40, y_linha, New StringFormat())
                    Catch ex As Exception
                        e.Graphics.DrawString(nomemat, TestFont4, Brushes.Black, margem_esq - 40, y_linha, New StringFormat())
                    End Try
                    e.Graphics.DrawString("R$ " & valor.ToString, TestFont4, Brushes.Black, margem_esq + 100, y_linha, New StringFormat())
                End If



            Catch ex As MySql.Data.MySqlClient.MySqlException
                ' Only MySQL errors are caught here; a failing conversion leaves the handler.
                MsgBox("Error: " & ex.ToString, MsgBoxStyle.OkOnly)

            Finally

            End Try

            ' The count also advances for a row that raised a database error, so that row still
            ' takes a line slot.
            qtd_linhas += 1
        End While

        ' When exactly max_linhas rows were left, another page is still requested. That page
        ' then prints only the balance footer.
        If qtd_linhas >= max_linhas Then
            ' Setting HasMorePages makes PrintDocument call this handler again. The higher
            ' AtualPage makes that call skip the header and start rows at y = 30.
            e.HasMorePages = True
            AtualPage += 1
        Else
            Dim TotSaldo As Decimal = 0
            ' Worked example: rows of 10 and 15, a Fechamento row paying 20 and no discount give
            ' 5, printed as SALDO TOTAL. A discount of 10 on top gives -5, printed as TROCO with
            ' the minus sign.
            TotSaldo = total - mo_desc
            y_linha += 30

            texto = "__________________________________"
            e.Graphics.DrawString(texto, TestFont4, Brushes.Black, margem_esq - 70, y_linha, New StringFormat())
            y_linha += 15

            If TotSaldo < 0 Then
                texto = "TROCO        :"
            Else
                texto = "SALDO TOTAL  :"
            End If

            e.Graphics.DrawString(texto, TestFont4, Brushes.Black, margem_esq - 70, y_linha, New StringFormat())
            ' Concatenating the Decimal uses the current culture and the value's own scale, with
            ' no fixed number of decimals.
            texto = "R$ " & TotSaldo
            e.Graphics.DrawString(texto, TestFont4, Brushes.Black, margem_esq + 100, y_linha, New StringFormat())
            y_linha += 8
            texto = "__________________________________"
            e.Graphics.DrawString(texto, TestFont4, Brushes.Black, margem_esq - 70, y_linha, New StringFormat())
            y_texto = y_linha + 30

            'Obrigado pela presença
            fonte.Dispose()
            fonte = New System.Drawing.Font("Tahoma", 12, System.Drawing.FontStyle.Bold)
            texto = "Obrigado pela presença"
            tamanho = e.Graphics.MeasureString(texto, fonte)
            e.Graphics.DrawString(texto, fonte, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (largura - tamanho.Width)), y_texto)
            y_texto = y_texto + 30

            Try
                Dim patch As String = ""
                ' The logo path depends on the process working directory. A missing or unreadable
                ' file is swallowed so that the receipt still finishes, and the image is drawn at
                ' X = largura (90) without the margin offset.
                patch = System.Environment.CurrentDirectory
                patch = patch & "\logo_empresa\logo_impressão\logo.png"
                Dim width As Integer = 75
                Dim height As Integer = 50
                Using logo As System.Drawing.Image = System.Drawing.Image.FromFile(patch)
                    e.Graphics.DrawImage(logo, largura, y_texto, width, height)
                End Using
            Catch ex As Exception

            End Try

            e.HasMorePages = False


        End If
        ' All fonts and the pen are created after the early exits, so both footer and continuation
        ' pages release them here.
        fonte.Dispose()
        TestFont.Dispose()
        TestFont1.Dispose()
        TestFont2.Dispose()
        TestFont3.Dispose()
        TestFont4.Dispose()
        myPen.Dispose()
    End Sub

    ''' <summary>
    ''' Shared by the cash and discount boxes. Digits, the comma decimal separator and control keys
    ''' such as Backspace pass; any other key, including a period, is blocked with a message.
    ''' </summary>
    Private Sub Fr_dinheiro_4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fr_dinheiro_4.KeyPress, Txt_desc.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ","c Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Critical, "ERRO")
        End If

    End Sub

    Private Sub Fr_dinheiro_4_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles fr_dinheiro_4.MaskInputRejected
        Try
            Dim dinheiro_4 As Decimal = Decimal.Parse(fr_dinheiro_4.Text).ToString("c2")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fires on edits to either the cash or the discount box. Without a card payment id, Troco_4
    ''' computes the change; otherwise it is computed here from fr_tot_pag.
    ''' </summary>
    Private Sub Fr_dinheiro_4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fr_dinheiro_4.TextChanged, Txt_desc.TextChanged

        If cartao_id_pg = 0 Then
            Troco_4()
        Else

            dinheiro = 0
            ' Writing "0,00" into an empty box raises TextChanged again, so the handler reruns
            ' once with a parsable value.
            If fr_dinheiro_4.Text = "" Then

                fr_dinheiro_4.Text = "0,00"

            End If

            If fr_tot_ger_4.Text = "" Then

                fr_tot_ger_4.Text = "0,00"

            End If


            If Txt_desc.Text = "" Then

                Txt_desc.Text = "0,00"

            End If
            Try
                ' Worked example: fr_tot_pag 50, cash 30 and discount 5 give dinheiro 35 and
                ' change 15. If a box does not parse, the change box keeps its old text.
                dinheiro = CDec(fr_dinheiro_4.Text) + CDec(Txt_desc.Text)
                fr_troco_4.Text = fr_tot_pag - dinheiro
            Catch ey As Exception

            End Try

            If tipo_pag = 2 Or tipo_pag = 5 Then
                ' Payment types 2 and 5 add the card percentage; for example, 100 with
                ' PercenCartao 3 shows 103,00.
                TxtValorCartaoCobrado.Text = Format(dinheiro + (dinheiro * (PercenCartao / 100)), "N2")
            Else
                TxtValorCartaoCobrado.Text = Format(dinheiro, "N2")
            End If
        End If


    End Sub

#Region "fechar vendas Bar"

    ''' <summary>
    ''' Closing flow: stop the timers, validate the amount, classify the payment and insert the
    ''' closing through Ver_fechamento_4. It then requeries open rows, refreshes totals and grids,
    ''' and restarts the timers.
    ''' </summary>
    Private Sub Br_fechar_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles br_fechar_4.Click
        Timers_false()
        MaCompra = 0

        '##########################################
        ' INICIO DO CADASTRO
        '##########################################

        If numero = "" Then

            ' With no card loaded there is nothing to close, so only the grids are refreshed and
            ' the timers restarted.
            LoadVendasBarRecord()
            LoadProduBarRecord()
            Timers_true()
            Format_Rows_4()
            Exit Sub

        End If

        If fr_dinheiro_4.Text = "0,00" Then
            dinheiro = 0
        Else
            dinheiro = CDec(fr_dinheiro_4.Text)
        End If

        If CDec(fr_troco_4.Text) > 0 Then
            ' When change is positive, dinheiro becomes the amount actually kept: cash 100 with
            ' change 30 gives 70.
            dinheiro = CDec(fr_dinheiro_4.Text) - CDec(fr_troco_4.Text)

        End If


        ' The description is escaped before it goes into the filter. The check below reads
        ' tipo_pag, and the second lookup later copies TipoPagID into tipo_pag after it is reset.
        BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySqlHelper.EscapeString(CbxPagoFech.Text) & "'")

        ' Type 9 only needs a non-zero amount. Other types need a non-zero dinheiro, and with no
        ' card payment id they also need the overall total to differ from the paid total.
        If tipo_pag = 9 Then
            If CDec(fr_dinheiro_4.Text) = 0 Then
                MsgBox("Valor Fec. não pode ser zerado.", MsgBoxStyle.Information)
                fr_dinheiro_4.Focus()
                Exit Sub
            End If

        Else

            If dinheiro = 0 Then
                MsgBox("Dinheiro zerado Devolvidas zerado - Favor Digitar algo", MsgBoxStyle.Information)
                LoadVendasBarRecord()
                LoadProduBarRecord()
                Timers_true()
                Format_Rows_4()
                Exit Sub
            End If

            If cartao_id_pg = 0 Then
                If fr_tot_ger_4.Text = fr_tot_pag_4.Text Then
                    MsgBox("Cliente não possui conta para fechar", MsgBoxStyle.Information)
                    LoadVendasBarRecord()
                    LoadProduBarRecord()
                    Timers_true()
                    Format_Rows_4()
                    Exit Sub
                End If

            End If

        End If

        ' Payment flags are cleared before classification; var_pag counts how many payment kinds
        ' were chosen.
        dinheiro_fichas = 0
        cartao_fichas = 0
        vale_fichas = 0
        tipo_pag = 0
        mo_tipo_pagamento = ""
        valor_pag = 0
        var_pag = 0
        mo_status = "A"

        '################################ PEGAR O TIPO_PAG PELO TEXTO DO CBX ###################################################
        BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySqlHelper.EscapeString(CbxPagoFech.Text) & "'")
        tipo_pag = TipoPagID


        ' Type 3 (vale) marks the movement V. Type 0, meaning no match, keeps status A and becomes
        ' "Não pago". Any other type counts as paid with status F and takes valor_pag from the
        ' cash box.
        If tipo_pag = 3 Then 'vale
            vale_fichas = 1
            var_pag += 1
            mo_tipo_pagamento = "Vale"
            vale = CDec(fr_dinheiro_4.Text)
            status_mov = "V"
            mo_status = "V"
            GoTo termina_select
        ElseIf tipo_pag = 0 Then
            GoTo termina_select
        End If

        dinheiro_fichas = 1
        var_pag += 1
        mo_tipo_pagamento = CbxPagoFech.Text
        valor_pag = CDec(fr_dinheiro_4.Text)
        mo_status = "F"
        status_mov = "F"


termina_select:
        If mo_tipo_pagamento = "" Then
            mo_tipo_pagamento = "Não pago"
        End If


        If var_pag > 1 Then
            MsgBox("Selecione apenas Dinheiro - Cartão ou Fichas", MsgBoxStyle.Critical, "ERRO")
            Timers_true()
            Format_Rows_4()
        Else

            If dinheiro > 0 Then
                ' Money was entered but no payment kind matched, so the closing stops before
                ' anything is written.
                If var_pag = 0 Then
                    MsgBox("Selecione Dinheiro - Cartão ou Fichas", MsgBoxStyle.Critical, "ERRO")
                    Timers_true()
                    Format_Rows_4()
                    Exit Sub
                End If
            End If

            '##########################################
            ' SELECT DO EDITOR
            '##########################################

            Ver_fechamento_4()


            Dim cmd_edita As MySqlCommand
            Dim DR_Edita As MySqlDataReader


            cmd_edita = connection.CreateCommand

            ' Closing and reopening discards any reader still open on this connection, since a
            ' MySQL connection serves one open reader at a time.
            connection.Close()
            connection.Open()

            ' After the closing insert, this looks for rows of the card in the current cash
            ' register that are still open (status A).
            cmd_edita.CommandText = "Select * from movimento, material where mo_codmat = ma_codmat And mo_status = 'A' and mo_cartao = @numero and mo_cx_id = " & caixa_id & ";"
            cmd_edita.Parameters.AddWithValue("@numero", numero)
            Try
                DR_Edita = cmd_edita.ExecuteReader
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

            ' Both branches clear the entry fields and reload the open sales; only a found row
            ' updates numero from the database.
            If DR_Edita.Read Then


                If Not IsDBNull(DR_Edita.Item("mo_cartao")) Then
                    numero = DR_Edita.Item("mo_cartao")
                End If

                ' Closing the connection also ends DR_Edita.
                connection.Close()
                connection.Open()

                fr_nome_mat_cartao.Text = ""
                fr_quantidade_cartao.Text = ""
                fr_cliente_cartao.Text = ""
                fr_venda_cartao.Text = "0,00"
                fr_nome_mat_cartao.Focus()

                Busca_vendas_abertas()
                Busca_vendas_abertas_cliente()
                id = 0
                fr_tot_ger_4.Text = "0,00"
                fr_nome_mat_cartao.Focus()

            Else

                connection.Close()
                connection.Open()

                fr_nome_mat_cartao.Text = ""
                fr_quantidade_cartao.Text = ""
                fr_cliente_cartao.Text = ""
                fr_venda_cartao.Text = "0,00"

                Busca_vendas_abertas()
                Busca_vendas_abertas_cliente()
                id = 0
                fr_tot_ger_4.Text = "0,00"
                fr_nome_mat_cartao.Focus()

            End If

            CbxPagoFech.Text = "" 'fechar combox
            cartao_atual = fr_cartao_cliente.Text

            fr_cartao_cliente.Text = cartao_atual

            '########################################################################################
            ' ATUALIZAR TOTAL 
            '########################################################################################

            Dim cmd_cartao As MySqlCommand
            Dim DR_cartao As MySqlDataReader

            cmd_cartao = connection1.CreateCommand

            connection1.Close()
            connection1.Open()

            cmd_cartao.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = " & caixa_id & ";"
            cmd_cartao.Parameters.AddWithValue("@numero", numero)


            Try
                DR_cartao = cmd_cartao.ExecuteReader
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try
            DR_cartao.Close()

            connection.Close()
            connection.Open()


            ' The box shows the form's total. Clearing the cash box and running Troco_4 recomputes
            ' the change, and its negation pre-fills the amount still owed (change -25 gives 25).
            ' Each write to the cash box raises the TextChanged handler above.
            fr_tot_ger_4.Text = total
            fr_dinheiro_4.Text = "0,00"
            Troco_4()

            fr_dinheiro_4.Text = -CDec(fr_troco_4.Text)

            Busca_vendas_abertas()
            'DESCONTO DA COMISSÃO DO USUARIO PARA EVITAR REPETIÇÃO
            Fr_cartao_cliente_Leave(sender, e)
            CbxPagoFech.Focus() 'fechar combox para poder acessar outros items.

            LoadVendasBarRecord()
            LoadProduBarRecord()


            ' Payment state is cleared and the checkbox unchecked so that the next card starts
            ' from zero.
            caixa_id_pg = 0
            Timers_true()
            Ver_fichas_pagas_4()
            Format_Rows_4()
            chk_Pagataxa.Checked = False

        End If

    End Sub


#End Region


    ''' <summary>
    ''' Timers are stopped and local connections closed before this form is closed. ShowDialog
    ''' then runs from the menu once this form's modal loop has ended.
    ''' </summary>
    Private Sub Btn_Grupos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Grupos.Click

        Timers_desabilitados() 'para os timers
        FecharLocalConexoes()

        Close()
        Frm_Grupo.Dispose()
        Frm_Grupo.Close()
        Frm_espera.Close()
        ' Frm_Grupo is a default form instance; using it after Dispose creates a new instance.
        ' BeginInvoke defers ShowDialog until the menu's message loop runs again.
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() Frm_Grupo.ShowDialog()))
    End Sub

    Private Sub Ver_fechamento_4()

        ' The closing insert runs first, then both payment ids are zeroed and the connection is
        ' closed. The caller reopens the connection before querying.
        Inclui_fecha_4()

        caixa_id_pg = 0
        cartao_id_pg = 0
        connection.Close()

    End Sub

    'AJUDA
    Private Sub Btn_Tutorial_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Tutorial.Click
        ' AJUDA reads the shared MODULO value, so it must be set first.
        MODULO = "BAR" 'COLOCAR MODULO 
        AJUDA()
    End Sub

End Class
