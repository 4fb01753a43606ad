' Handles the card part of the ficha form: it finds the client linked to a typed card number,
' deletes a selected movement after an authorization check and a confirmation, prints a receipt of
' the card's movements with balances and totals, and filters keys in two value boxes. Each method
' uses the same MySQL connection, closing and reopening it before running a command. Form-level
' fields such as numero, nome, id and caixa_id carry values between methods. Ver_cpf_6 fills nome,
' which the receipt later prints, and the delete handler needs id set beforehand. Timers are
' stopped around deleting and printing and started again afterwards.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class FrmFicha
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the card typed in fr_cartao_cliente_6 and loads the linked client's number, name,
    ''' CPF and two flags into form fields and check boxes, then runs Ver_caixa_aberto_cliente for
    ''' that client.
    ''' </summary>
    Private Sub Ver_cpf_6()

        Dim myCommand As MySqlCommand = connection.CreateCommand()
        Dim myReader As MySqlDataReader = Nothing

        ' Closing before opening resets the connection from whatever state it was left in, because
        ' Open on an already open connection throws. A MySqlConnection allows only one open
        ' reader, and closing it also releases an earlier reader.
        connection.Close()
        connection.Open()

        numero = fr_cartao_cliente_6.Text
        ' Comparing a string with Nothing treats Nothing as an empty string, so a blank or
        ' all-space card number ends the lookup without a message.
        If Trim(numero) = Nothing Then
            Exit Sub
        End If
        ' A card is found only when its CPF matches a client row and it belongs to the current
        ' caixa_id. The card number is passed as a parameter, while caixa_id is joined into the
        ' SQL text.
        myCommand.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = " & caixa_id & ";"
        myCommand.Parameters.AddWithValue("@numero", numero)

        Try
            myReader = myCommand.ExecuteReader()

        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection.Close()
            Exit Sub
        End Try

        ' Only the first matching row is used.
        If (myReader.Read()) Then
            numero = myReader("ca_numero")
            nome = myReader("cl_nome")
            cpf = myReader("cl_cpf")
            cl_pode_sair = myReader("cl_pode_sair")
            ' Carreg is True only while the two check boxes are being set from the stored values,
            ' and goes back to False right after.
            Carreg = True
            ' A stored value of 1 checks the box and any other value unchecks it. cl_pode_entrar
            ' below follows the same rule.
            If cl_pode_sair = 1 Then
                ChkNaoPodeSair.Checked = True
            Else
                ChkNaoPodeSair.Checked = False
            End If
            cl_pode_entrar = myReader("cl_pode_entrar")
            If cl_pode_entrar = 1 Then
                ChkNaoPodeEntrar.Checked = True
            Else
                ChkNaoPodeEntrar.Checked = False
            End If
            Carreg = False
            verifica = 4
            ' The reader still holds the connection, so the connection is cycled before
            ' Ver_caixa_aberto_cliente runs its own command. verifica is set to 4 just before that
            ' call.
            connection.Close()
            connection.Open()
            Ver_caixa_aberto_cliente()
            connection.Close()
            connection.Open()
            ' The name is added to the list and selected only while texto_ficha is empty. Because
            ' texto_ficha then keeps that name, a later lookup adds nothing while it holds that
            ' value.
            If texto_ficha = "" Then
                texto_ficha = nome
                fr_cliente_cartao_6.Items.Add(texto_ficha)
                fr_cliente_cartao_6.SelectedIndex = 0
            End If
        Else
            ' When no card is linked, the client box is cleared and focus returns to the card
            ' number so it can be retyped.
            fr_cliente_cartao_6.Text = Nothing
            MsgBox("Error: Cartão não vinculado")
            fr_cartao_cliente_6.Focus()
        End If

        ' Closing here also closes the reader, and the connection is left open for the next
        ' caller.
        connection.Close()
        connection.Open()

    End Sub
    ''' <summary>
    ''' Deletes the movement whose id is held in the form's id field, logs it, and rebuilds the
    ''' sales views.
    ''' </summary>
    Private Sub Bt_exclui_6_Click(sender As Object, e As EventArgs) Handles Bt_exclui_6.Click

        ' Timers stay stopped for the whole delete. Each early exit below turns them back on with
        ' Timers_true and also enables Timer3.
        Timers_false()

        ' A us_master of 0 blocks deletion.
        If us_master = 0 Then
            MsgBox("Você não é autorizado")
            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        End If

        ' An id of 0 means no movement is selected, so there is nothing to delete.
        If id = 0 Then
            MsgBox("Id nao pode estar em branco", MsgBoxStyle.Information, "ERRO")
            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        End If

        Dim myMensagem As String = "Excluir a venda do : " & fr_quantidade_cartao_6.Text & " fichas da Cliente: " & fr_cliente_cartao_6.Text & " Tem Certeza?"
        ' 36 is MsgBoxStyle YesNo (4) plus Question (32). It is held in a String and converted
        ' back to the style when passed to MsgBox.
        Dim mvbs As String = 36
        Dim vbs As Int16 = MsgBox(myMensagem, mvbs) 'constantes dos msgbox 36 = sim e não

        If vbs = vbNo Then 'vb = valor 6 = sim, 7 = não 
            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        End If
        Dim myCommand As MySqlCommand = connection.CreateCommand()
        Dim myReader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        ' Only the row with this mo_id is removed. ExecuteReader runs the delete even though it
        ' returns no rows.
        myCommand.CommandText = "delete FROM movimento where mo_id = " & id & ";"

        Try
            myReader = myCommand.ExecuteReader()

        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection.Close()
            Timers_true()
            Timer3.Enabled = True
            Exit Sub
        End Try
        ' LogExclusaoTransac runs between closing and reopening the connection. At that point id
        ' and the quantity and paid boxes still hold the deleted sale's values, because they are
        ' cleared only afterwards.
        connection.Close()
        LogExclusaoTransac()
        connection.Open()
        fr_quantidade_cartao_6.Text = Nothing
        fr_devolvidas_6.Text = Nothing
        fr_pago_6.Text = Nothing
        fr_nome_mat_cartao_6.Focus()
        ' The open-sales lists are rebuilt, and Fazer_fechamento, LoadRecord and LoadRecord1 run
        ' again after the delete.
        Busca_vendas_abertas_6()
        Busca_vendas_abertas_cliente_6()
        id = Nothing
        altera_ficha = Nothing
        Fazer_fechamento()
        LoadRecord()
        LoadRecord1()
        Timers_true()

    End Sub
    ''' <summary>
    ''' Starts printing the receipt for the typed card. A count of 0 in txtCount1 stops it, but text
    ''' that CInt cannot convert throws an exception that is swallowed, so printing goes ahead.
    ''' </summary>
    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        Try
            If CInt(txtCount1.Text) = 0 Then
                Exit Sub
            End If
        Catch

        End Try

        If Trim(fr_cartao_cliente_6.Text) = Nothing Then
            Exit Sub
        End If

        ' Timers are off while PrintDocument4.Print runs, and Print raises the PrintPage handler
        ' below.
        Timers_false()
        PrintDocument4.Print()
        Timers_true()
    End Sub
    ''' <summary>
    ''' Draws the whole receipt in one page event, since HasMorePages is never set. The receipt has
    ''' a header, one line per movement, closing and balance lines after each Fechamento row,
    ''' totals, a thank-you line and the logo.
    ''' </summary>
    Private Sub PrintDocument4_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument4.PrintPage

        If Trim(fr_cartao_cliente_6.Text) = Nothing Then
            Exit Sub
        End If
        numero = fr_cartao_cliente_6.Text
        Dim myCommand As MySqlCommand = connection.CreateCommand()
        Dim myReader As MySqlDataReader = Nothing
        Dim recebido As Decimal = Nothing
        Dim devolvido As Decimal
        Dim data1 As String = Nothing

        connection.Close()
        connection.Open()

        ' Rows are movements of material with status F on this card in the current caixa. Grouping
        ' by mo_id gives one row per movement, so the received and returned sums are per movement,
        ' and ordering by mo_id prints them in id order.
        myCommand.CommandText = "select mo_codmat as Codigo ,ma_nome as Nome ,cast(mo_quantidade as DECIMAL(10,0)) as Quantidade , cast(sum(mo_recebido) as DECIMAL(10,0)) as Receb, cast(sum(mo_devolvidas) as DECIMAL(10,0)) as Devol, mo_data as Data, mo_valor As Valor,mo_pago,mo_tipo_pag, mo_id As Id from movimento,material where mo_codmat = ma_codmat And ma_status = 'F'  and mo_ma_status = 'F' and mo_cartao = @numero and mo_cx_id = " & caixa_id & " group by mo_id order by mo_id"
        myCommand.Parameters.AddWithValue("@numero", numero)

        Try
            myReader = myCommand.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)

            ' If the query fails, nothing has been drawn yet, so the page comes out blank.
            Exit Sub
        End Try

        Dim texto As String = Nothing

        texto = Nothing
        Dim f As New System.Drawing.Font("Tahoma", 12)
        Dim fSize As New SizeF()
        Dim y = 0
        Dim x = 0
        Dim flg As Integer = 0

        ' Each line is centred on a band x units wide that starts at the left margin: left edge =
        ' MarginBounds.X + (x - text width) / 2. With x at 100, a text 60 wide starts 20 in, and a
        ' text 140 wide starts 20 left of the margin. y moves down by a fixed step after each
        ' line.
        y = 30
        x = 100
        ' Assigning Date.Now to a String formats it with the current culture.
        texto = Date.Now
        fSize = e.Graphics.MeasureString(texto, f)
        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
        y = y + 20
        x = 90
        f = New Font("Tahoma", 12, FontStyle.Bold)
        texto = "CONSUMO FICHAS"
        fSize = e.Graphics.MeasureString(texto, f)
        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
        y = y + 20
        x = 90
        f = New Font("Tahoma", 12, FontStyle.Bold)
        texto = FrmMenuPrincipal.Nome_empresa
        fSize = e.Graphics.MeasureString(texto, f)
        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
        y = y + 25

        f = New Font("Tahoma", 10)
        texto = "Cliente: " & numero
        fSize = e.Graphics.MeasureString(texto, f)
        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
        y = y + 15
        texto = nome
        fSize = e.Graphics.MeasureString(texto, f)
        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
        y = y + 30
        Dim cl As String = Nothing
        cl = nomemat
        texto = "FICHAS"

        f = New Font("Tahoma", 12, FontStyle.Bold)

        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)

        f = New Font("Tahoma", 12)
        x = 100
        y = y + 20
        Dim pago As Decimal = Nothing
        Dim qtd As Integer = Nothing
        Dim mp As Integer = Nothing
        Dim codigo As Integer = Nothing
        ' These are running totals. qtdtotal and pagoreal add each row's Quantidade, pagototal
        ' adds mo_pago, and devoltotal adds Devol. qtdtotal is also reduced at each Fechamento
        ' row, so it tracks the open balance, while pagoreal keeps the full amount bought.
        Dim qtdtotal As Decimal = Nothing
        Dim pagototal As Decimal = Nothing
        Dim devoltotal As Decimal = Nothing
        Dim restototal As Decimal = Nothing
        Dim pagoreal As Decimal = Nothing
        Dim restofechamento As String = Nothing
        ' flg is never changed, so the loop ends only through Exit Do: after the totals once the
        ' rows run out, or on a MySqlException.
        Do Until flg = 1
            Try
                If myReader.Read() Then
                    codigo = myReader("codigo")
                    qtd = myReader("Quantidade")
                    qtdtotal = qtdtotal + CInt(myReader("Quantidade"))
                    pagoreal = pagoreal + CInt(myReader("Quantidade"))
                    pago = myReader("mo_pago")
                    pagototal = pagototal + CDec(myReader("mo_pago"))
                    recebido = myReader("Receb")
                    devolvido = myReader("Devol")
                    devoltotal = devoltotal + CDec(myReader("Devol"))
                    nomemat = myReader("Nome")
                    data1 = Nothing
                    ' Split with no delimiter splits on spaces, so data1 is the second
                    ' space-separated part of the Data value's text.
                    data1 = Split(myReader("Data"))(1)
                    mp = myReader("mo_tipo_pag")
                    Dim tppag As String = " np"
                    BUSCAR_TIPO_PAG_ID("tp_id=" & mp & " ")
                    tppag = TipoPagSing
                    ' A Fechamento row first has its own Quantidade added like any other row, and
                    ' then its payment is taken off the balance.
                    If nomemat = "Fechamento" Or nomemat = "FECHAMENTO" Then
                        Dim valor_fechamento As Decimal = Nothing
                        restofechamento = nomemat
                        ' Example: sales of 50 and 30, then a Fechamento row with quantity 0, pago
                        ' 60 and nothing received or returned, leave qtdtotal at 80 - 60 = 20. The
                        ' branch below then prints that row with 60, followed by SALDO 20.
                        qtdtotal = qtdtotal - pago
                        valor_fechamento = qtdtotal
                        ' When nothing is paid and some, but not all, of the balance is returned,
                        ' the returned amount is shown and also taken off the balance.
                        If pago = 0 And devolvido > 0 And devolvido < qtdtotal Then
                            valor_fechamento = devolvido
                            qtdtotal = qtdtotal - devolvido
                        End If
                        If recebido > 0 Or devolvido > 0 Then
                            ' When the returns plus the payment equal everything bought so far,
                            ' the payment amount is shown instead.
                            If pagoreal = devolvido + pago Then
                                valor_fechamento = pago
                            End If
                            texto = data1 & " " & nomemat & "     " & Convert.ToInt32(valor_fechamento) & " " & tppag
                            fSize = e.Graphics.MeasureString(texto, f)
                            e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                            y = y + 20

                            texto = "_______________________"
                            fSize = e.Graphics.MeasureString(texto, f)
                            e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                            y = y + 20

                            texto = "Devol.     " & Convert.ToInt32(devolvido)
                            fSize = e.Graphics.MeasureString(texto, f)
                            e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                            y = y + 20
                            texto = "Receb.     " & Convert.ToInt32(recebido)
                            fSize = e.Graphics.MeasureString(texto, f)
                            e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                            y = y + 20
                        Else
                            texto = data1 & " " & nomemat & "     " & Convert.ToInt32(pago)
                            fSize = e.Graphics.MeasureString(texto, f)
                            e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                            y = y + 8
                            ' SALDO is printed only while a balance is left after this closing.
                            If qtdtotal > 0 Then
                                texto = "_______________________"
                                fSize = e.Graphics.MeasureString(texto, f)
                                e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                                y = y + 20

                                texto = "SALDO     " & Convert.ToInt32(qtdtotal)
                                fSize = e.Graphics.MeasureString(texto, f)
                                e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)

                                y = y + 8
                                texto = "_______________________"
                                fSize = e.Graphics.MeasureString(texto, f)
                                e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                                y = y + 20
                            End If
                        End If
                    Else
                        ' A separator goes under the previous line only when that line was a
                        ' Fechamento, because restofechamento holds the previous row's material
                        ' name.
                        If restofechamento = "Fechamento" Or restofechamento = "FECHAMENTO" Then
                            texto = "_______________________"
                            fSize = e.Graphics.MeasureString(texto, f)
                            e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                            y = y + 20
                        End If
                        restofechamento = nomemat
                        texto = data1 & "   " & nomemat & "      " & qtd & tppag
                        fSize = e.Graphics.MeasureString(texto, f)
                        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                        y = y + 20

                    End If

                Else
                    ' And binds tighter than Or, so this reads recebido > 0 Or (devolvido > 0 And
                    ' devolvido >= qtdtotal). recebido and devolvido still hold the values of the
                    ' last row read.
                    If recebido > 0 Or devolvido > 0 And devolvido >= qtdtotal Then
                        texto = "_______________________"
                        fSize = e.Graphics.MeasureString(texto, f)
                        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                        y = y + 20

                        texto = "TOTAL DA COMPRA     " & Convert.ToInt32(pagoreal)
                        fSize = e.Graphics.MeasureString(texto, f)
                        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                        y = y + 20
                        ' This reduces to pagototal + devoltotal, and then recebido is taken off.
                        ' Example: pagoreal 100, pagototal 60, devoltotal 30 and recebido 10 print
                        ' TOTAL PAGO 80 and DIVIDA 20.
                        pagototal = pagoreal - (pagoreal - pagototal - devoltotal)
                        pagototal = pagototal - recebido
                        texto = "TOTAL PAGO     " & Convert.ToInt32(pagototal)
                        fSize = e.Graphics.MeasureString(texto, f)
                        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                        y = y + 20
                        restototal = pagoreal - pagototal
                        texto = "DIVIDA     " & Convert.ToInt32(restototal)
                        fSize = e.Graphics.MeasureString(texto, f)
                        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                        y = y + 8

                        texto = "_______________________"
                        fSize = e.Graphics.MeasureString(texto, f)
                        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                        y = y + 20
                    Else
                        ' In this branch the paid total is printed as summed, and returns only
                        ' reduce the debt.
                        texto = "_______________________"
                        fSize = e.Graphics.MeasureString(texto, f)
                        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                        y = y + 20

                        texto = "TOTAL DA COMPRA     " & Convert.ToInt32(pagoreal)
                        fSize = e.Graphics.MeasureString(texto, f)
                        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                        y = y + 20

                        texto = "TOTAL PAGO     " & Convert.ToInt32(pagototal)
                        fSize = e.Graphics.MeasureString(texto, f)
                        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                        y = y + 20

                        ' Example: pagoreal 100, pagototal 60 and devoltotal 30 print DIVIDA 10.
                        restototal = pagoreal - pagototal - devoltotal
                        texto = "DIVIDA     " & Convert.ToInt32(restototal)
                        fSize = e.Graphics.MeasureString(texto, f)
                        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                        y = y + 8

                        texto = "_______________________"
                        fSize = e.Graphics.MeasureString(texto, f)
                        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
                        y = y + 20
                    End If
                    ' This is the normal end of the loop, reached once after the totals are
                    ' printed.
                    Exit Do
                End If
            Catch myerror As MySqlException
                ' A database error stops reading rows with no totals printed, but the thank-you
                ' line and the logo are still drawn.
                MsgBox("Error: " & myerror.ToString)
                Exit Do
            Finally

            End Try
        Loop
        texto = "Obrigado pela presença"
        f = New Font("Tahoma", 12, FontStyle.Bold)
        fSize = e.Graphics.MeasureString(texto, f)
        e.Graphics.DrawString(texto, f, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (x - fSize.Width)), y)
        y = y + 20
        Try

            ' The logo path is built from the process's current working directory at print time.
            ' Any error loading or drawing the logo is ignored, and the receipt prints without it.
            Dim strLogo As String = Nothing
            strLogo = System.Environment.CurrentDirectory
            strLogo += "\logo_empresa\logo_impressão\logo.png"
            Dim intWidth As Integer = 75
            Dim intHeight As Integer = 50
            Using imgLogo As Image = Image.FromFile(strLogo)
                ' The logo is drawn at the raw x and y, with x still 100, not offset by the
                ' margin, and scaled to 75 by 50. Using disposes the image after drawing.
                e.Graphics.DrawImage(imgLogo, x, y, intWidth, intHeight)
            End Using
            e.Graphics.Flush()

        Catch q As Exception

        End Try

        ' Closing the connection also closes the reader.
        connection.Close()


    End Sub
    ''' <summary>
    ''' Moves focus to fr_devolvidas_6.
    ''' </summary>
    Private Sub Fr_dinheiro_6_CheckedChanged(sender As Object, e As EventArgs)
        fr_devolvidas_6.Focus()
    End Sub

    ''' <summary>
    ''' Key filter shared by fr_troco_6 and fr_valor_6. Digits, the comma and control keys such as
    ''' Backspace pass through. Any other key is dropped and a message is shown.
    ''' </summary>
    Private Sub Fr_troco_6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_troco_6.KeyPress, fr_valor_6.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Information, "ERROR")
        End If
    End Sub
End Class
