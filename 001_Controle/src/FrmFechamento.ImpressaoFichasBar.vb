' Prints a customer's consumption slip from the closing form and runs the closing of bar,
' tournament and chip accounts. Choosing an expense type sets mo_ma_status to M, T or F. That
' value picks which PrintDocument the print button fires and is required by the close button. The
' two PrintPage handlers read the movimento and material rows for the card in Txt_cartao_cliente
' within the current caixa_id, then draw each row, the running balance and a logo. They share
' form-level fields such as numero, nomemat and the database connection. The close handler sets
' the payment type and status fields from the chosen payment description, calls Inclui_fecha_4,
' then resets the screen.
Imports System.Drawing.Printing

Partial Public Class FrmFechamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the chip (F) slip: a header, one line per movement, a SALDO block after each
    ''' Fechamento row, a final SALDO TOTAL, then a thank-you line and the logo. An empty card box
    ''' prints an empty page, because the method returns before drawing anything.
    ''' </summary>
    Private Sub PrintFichas_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintFichas.PrintPage
        If Txt_cartao_cliente.Text = "" Then
            Exit Sub
        Else
            numero = Txt_cartao_cliente.Text
        End If

        ' Closing first lets Open succeed whatever state the shared connection was left in, since
        ' opening an already open connection throws.
        connection.Close()
        connection.Open()
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = connection.CreateCommand
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Dim total As Decimal = 0
        ' Only rows whose material and movement are both flagged F are read, for this card and
        ' this caixa_id, in mo_id order so the slip follows entry order. The card number is bound
        ' as a parameter and caixa_id is concatenated into the text.
        cmd.CommandText = "select mo_codmat as Codigo ,ma_nome as Nome ,cast(mo_quantidade as DECIMAL(10,0)) as Quantidade ,mo_valor as Valor,mo_pago,mo_tipo_pag, mo_id as Id from movimento,material where mo_codmat = ma_codmat and ma_status = 'F'  and mo_ma_status = 'F' and mo_cartao = @numero and mo_cx_id = " & caixa_id & " group by mo_id order by mo_id"
        cmd.Parameters.AddWithValue("@numero", numero)
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        Dim myFont As New Font("Tahoma", 12)
        Dim myText As String
        Dim myTextSize As SizeF
        Dim posicaoY As Integer = 30

        Dim posicaoX As Integer = 100

        'Imprimir data e hora
        posicaoX = 100
        myText = Date.Now
        myTextSize = e.Graphics.MeasureString(myText, myFont)
        ' Every line uses the same placement, X = MarginBounds.X + (posicaoX − text width) / 2,
        ' which centres the text on MarginBounds.X + posicaoX/2. With posicaoX 100, a 60-unit text
        ' starts 20 units right of the margin, and a 140-unit text starts 20 units left of it.
        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
        posicaoY = posicaoY + 20

        'imprime cabecalho
        posicaoX = 90
        ' Each Font here is created anew and replaces the previous one in myFont, and only the
        ' last one assigned is drawn with.
        myFont = New Font("Tahoma", 12, FontStyle.Bold)
        myText = "CONSUMO FICHAS"
        myTextSize = e.Graphics.MeasureString(myText, myFont)
        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
        posicaoY = posicaoY + 20
        posicaoX = 90

        'nome da empresa
        myFont = New Font("Tahoma", 12, FontStyle.Bold)
        myText = FrmMenuPrincipal.Nome_empresa
        myTextSize = e.Graphics.MeasureString(myText, myFont)
        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
        posicaoY = posicaoY + 25

        'nome cliente
        myFont = New Font("Tahoma", 10)
        myText = "Cliente: " & numero & " -" & nome
        myTextSize = e.Graphics.MeasureString(myText, myFont)
        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
        posicaoY = posicaoY + 30

        Dim materialanter As String = Nothing
        materialanter = nomemat
        'nome da tela de fichas
        myText = "FICHAS"
        myFont = New Font("Tahoma", 12, FontStyle.Bold)
        myTextSize = e.Graphics.MeasureString(myText, myFont)
        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
        myFont = New Font("Tahoma", 12)


        posicaoX = 100
        posicaoY = posicaoY + 20
        Dim pago As Decimal = 0
        Dim quantidade As Integer = 0
        Dim interrupt As Integer = 0
        Dim tipopag As Integer = 0
        ' interrupt is only set by the MySqlException handler. The normal end is the Exit While in
        ' the Read-returns-False branch.
        While (interrupt = 0)

            Try
                ' The loop ends when Read returns False, where that branch prints the closing SALDO
                ' TOTAL before leaving, or after a database error has been shown.
                If reader.Read() Then
                    Dim material As Integer = 0

                    material = reader("codigo")
                    quantidade = reader("Quantidade")
                    ' total adds every row's quantity, including the Fechamento row's own
                    ' quantity, before any subtraction. Rows with quantities 5 and 3 give 8. A
                    ' Fechamento row with quantity 1 and mo_pago 6 then gives 9 − 6 = 3 as SALDO.
                    total = total + CInt(reader("Quantidade"))
                    pago = reader("mo_pago")
                    nomemat = reader("Nome")
                    tipopag = reader("mo_tipo_pag")

                    Dim tpAV = " np"
                    'para buscar tipo de pagamento pelo id do tipo de pagamento
                    BUSCAR_TIPO_PAG_ID("tp_id=" & tipopag & " ")
                    tpAV = TipoPagSing

                    If nomemat = "Fechamento" Then
                        ' TOTAL and total are the same local variable, because Visual Basic names
                        ' are not case-sensitive.
                        total = TOTAL - pago

                        myText = nomemat & "     " & pago
                        myTextSize = e.Graphics.MeasureString(myText, myFont)
                        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                        ' The small 8-unit step places the underscore rule that follows just under
                        ' the amount, so the amount reads as underlined. The larger steps then
                        ' leave space before the next line.
                        posicaoY = posicaoY + 8

                        myText = "_______________________"
                        myTextSize = e.Graphics.MeasureString(myText, myFont)
                        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                        posicaoY = posicaoY + 20

                        myText = "SALDO     " & TOTAL
                        myTextSize = e.Graphics.MeasureString(myText, myFont)
                        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                        posicaoY = posicaoY + 8

                        myText = "_______________________"
                        myTextSize = e.Graphics.MeasureString(myText, myFont)
                        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                        posicaoY = posicaoY + 20
                    Else
                        ' Item lines show the name, the quantity and the payment-type text, but
                        ' not the value column read by the query.
                        myText = nomemat & "      " & quantidade & tpAV
                        myTextSize = e.Graphics.MeasureString(myText, myFont)
                        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                        posicaoY = posicaoY + 30
                    End If
                    If material > 0 Then
                    End If
                Else
                    myText = "_______________________"
                    myTextSize = e.Graphics.MeasureString(myText, myFont)
                    e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                    posicaoY = posicaoY + 20

                    myText = "SALDO TOTAL     " & TOTAL
                    myTextSize = e.Graphics.MeasureString(myText, myFont)
                    e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                    posicaoY = posicaoY + 8

                    myText = "_______________________"
                    myTextSize = e.Graphics.MeasureString(myText, myFont)
                    e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                    posicaoY = posicaoY + 20
                    Exit While
                End If
            Catch ex As MySql.Data.MySqlClient.MySqlException
                MsgBox("Error: " & ex.ToString)
                interrupt = 1
            Finally
            End Try
        End While
        'finaliza a impressao
        myText = "Obrigado pela presença"
        myFont = New Font("Tahoma", 12, FontStyle.Bold)
        myTextSize = e.Graphics.MeasureString(myText, myFont)
        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
        posicaoY = posicaoY + 20


        Try
            Dim img As String = Nothing
            img = System.Environment.CurrentDirectory
            ' The logo is looked up under the process's current directory. Any failure to load or
            ' draw it is swallowed, so the slip prints without a logo.
            img = img & "\logo_empresa\logo_impressão\logo.png"
            Dim largura = 75
            Dim altura = 50
            Using imagemLogo As Image = Image.FromFile(img)
                ' The logo's X is posicaoX itself, not offset by the margin as the text lines are.
                e.Graphics.DrawImage(imagemLogo, posicaoX, posicaoY, largura, altura)
            End Using
            e.Graphics.Flush()
        Catch ex As Exception

        End Try
        ' The connection is closed and opened again, which leaves the shared connection open for
        ' the form's later queries.
        connection.Close()
        connection.Open()
    End Sub

    ''' <summary>
    ''' Maps the expense-type label to mo_ma_status and to which inputs are usable. Bar allows a
    ''' description, chips allow returned chips, and tournament allows neither.
    ''' </summary>
    Private Sub Lbl_tipo_despesa_TextChanged(sender As Object, e As EventArgs) Handles Lbl_tipo_despesa.TextChanged

        ' Everything is disabled first, so any label text other than the three recognised ones,
        ' such as the plain "FECHAMENTO" set after a close, leaves printing and cash entry off.
        Btn_Imprimir.Enabled = False
        fr_dinheiro_4.Enabled = False

        If Lbl_tipo_despesa.Text = "FECHAMENTO DO BAR" Then
            mo_ma_status = "M"
            fr_dinheiro_4.Enabled = True
            fr_devolvidas_6.Enabled = False
            Txt_desc.Enabled = True
            Btn_Imprimir.Enabled = True
        ElseIf Lbl_tipo_despesa.Text = "FECHAMENTO DO TORNEIO" Then
            mo_ma_status = "T"
            fr_dinheiro_4.Enabled = True
            fr_devolvidas_6.Enabled = False
            Txt_desc.Enabled = False
            Btn_Imprimir.Enabled = True
        ElseIf Lbl_tipo_despesa.Text = "FECHAMENTO DA FICHA" Then
            mo_ma_status = "F"
            fr_dinheiro_4.Enabled = True
            fr_devolvidas_6.Enabled = True
            Txt_desc.Enabled = False
            Btn_Imprimir.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Draws the bar (M) slip in the same layout as the chip slip, but with monetary values. Each
    ''' row's line total is added and its paid amount subtracted, giving a running balance in R$.
    ''' </summary>
    Private Sub PrintVendasBar_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintVendasBar.PrintPage

        ' Only a single space or "0" triggers the warning. An empty box passes this check and is
        ' stopped by the numero = "" test below without any message.
        If Txt_cartao_cliente.Text = " " Or Txt_cartao_cliente.Text = "0" Then
            MsgBox("Numero Cartão não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            Txt_cartao_cliente.Focus()
            Exit Sub
        End If
        ' nomemat is cleared so a first row with a null Nome cannot print a name left over from an
        ' earlier print.
        nomemat = Nothing
        numero = Txt_cartao_cliente.Text
        If numero = "" Then
            Exit Sub
        Else
            connection.Close()
            connection.Open()
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand = connection.CreateCommand
            Dim reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Dim total As Decimal = 0
            ' Valor here is the line total mo_valor × mo_quantidade, rounded to two decimals by
            ' the cast. The paid amount comes separately from mo_pago.
            cmd.CommandText = "select mo_codmat as Codigo ,ma_nome as Nome ,cast(mo_quantidade as DECIMAL(10,0)) as Quantidade ,
              cast(mo_valor*mo_quantidade as DECIMAL(10,2)) as Valor,mo_entregue as Entregue, mo_id as Id, mo_tipo_pag ,mo_pago,mo_entrada,mo_rebuy,mo_addon  from movimento,material where mo_codmat = ma_codmat and ma_status = 'M'  and mo_ma_status = 'M' and mo_cartao = @numero and mo_cx_id = " & caixa_id & " group by mo_id order by mo_id"
            cmd.Parameters.AddWithValue("@numero", numero)
            Try
                reader = cmd.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Return
            End Try

            '////////////////////////////////////////////////////////
            'Variaveis necessarias para gerar o arquivo de impressao
            Dim i As Integer = 0
            Dim myFont As New Font("Tahoma", 12)
            Dim myText As String = Nothing
            Dim myTextSize As SizeF
            Dim posicaoY As Integer = 0
            Dim posicaoX As Integer = 0

            '//////////////////////////////////////////
            'Cabecalho
            '//////////////////////////////////////////
            'para imprimir a data e hora
            posicaoY = 30
            posicaoX = 100
            myText = Date.Now
            myTextSize = e.Graphics.MeasureString(myText, myFont)
            e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
            posicaoY = posicaoY + 20
            '//////////////////////////////////////////
            'para imprimir o nome da tela
            posicaoX = 90
            myFont = New Font("Tahoma", 12, FontStyle.Bold)
            myText = "CONSUMO BAR"
            myTextSize = e.Graphics.MeasureString(myText, myFont)
            e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
            posicaoY = posicaoY + 20
            '//////////////////////////////////////////
            'para imprimir nome do clube
            posicaoX = 90
            myFont = New Font("Tahoma", 12, FontStyle.Bold)
            myText = FrmMenuPrincipal.Nome_empresa
            myTextSize = e.Graphics.MeasureString(myText, myFont)
            e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
            posicaoY = posicaoY + 30
            '//////////////////////////////////////////
            'para imprimir o nome do cliente
            myFont = New Font("Tahoma", 12)
            myText = "CLIENTE : " & numero & " - " & nome
            myTextSize = e.Graphics.MeasureString(myText, myFont)
            e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
            posicaoY = posicaoY + 30
            '//////////////////////////////////////////
            'titulo da lista de produtos
            posicaoX = 90
            myText = "PRODUTO(S)  & VALOR "
            myFont = New Font("Tahoma", 12, FontStyle.Bold)
            myTextSize = e.Graphics.MeasureString(myText, myFont)
            e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
            myFont = New Font("Tahoma", 12)
            '//////////////////////////////////////////
            'imprimir os dados da produto.. e seus valores
            posicaoX = 100
            posicaoY = posicaoY + 20
            Dim valor_item As Decimal = 0
            Dim atepago As Decimal = 0

            While (i = 0)

                Try

                    If reader.Read() Then

                        ' A null Valor leaves valor_item at the previous row's value, so that row
                        ' prints the previous amount.
                        If Not (IsDBNull(reader("Valor"))) Then
                            valor_item = reader("Valor")
                        End If
                        ' atepago is reset for each row, so a null mo_pago counts as 0 rather than
                        ' repeating the last payment.
                        atepago = 0
                        If Not (IsDBNull(reader("mo_pago"))) Then
                            atepago = reader("mo_pago")
                        End If
                        If Not (IsDBNull(reader("Valor"))) Then
                            total = TOTAL + CDec(reader("Valor"))
                        End If
                        If Not (IsDBNull(reader("Nome"))) Then
                            nomemat = reader("Nome")
                        End If
                        If nomemat = "Fechamento" Then
                            valor_item = atepago
                            ' Both branches subtract the row's mo_pago. A 10.00 item unpaid, a
                            ' 5.00 item paid 5.00, and a Fechamento row with Valor 0 and mo_pago
                            ' 8.00 give balances 10, 10 and 2, and the Fechamento line shows R$ 8.
                            total = TOTAL - atepago

                            myText = nomemat & "      R$ " & valor_item
                            myTextSize = e.Graphics.MeasureString(myText, myFont)
                            e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                            posicaoY = posicaoY + 8

                            myText = "_______________________"
                            myTextSize = e.Graphics.MeasureString(myText, myFont)
                            e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                            posicaoY = posicaoY + 20

                            myText = "SALDO      R$ " & TOTAL
                            myTextSize = e.Graphics.MeasureString(myText, myFont)
                            e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                            posicaoY = posicaoY + 8

                            myText = "_______________________"
                            myTextSize = e.Graphics.MeasureString(myText, myFont)
                            e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                            posicaoY = posicaoY + 20
                        Else
                            ' The amount already paid on an ordinary item lowers the balance even
                            ' though the line itself still prints the item's full value.
                            total = TOTAL - atepago

                            myText = nomemat & "      R$ " & valor_item
                            myTextSize = e.Graphics.MeasureString(myText, myFont)
                            e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                            posicaoY = posicaoY + 20

                        End If


                    Else
                        'imprime o valor total
                        myText = "_______________________"
                        ' Reached when Read returns False, and always reached for an empty result
                        ' set. In that case only the rule and a SALDO TOTAL of 0 are printed.
                        myTextSize = e.Graphics.MeasureString(myText, myFont)
                        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                        posicaoY = posicaoY + 20

                        myText = "SALDO TOTAL      R$ " & TOTAL
                        myTextSize = e.Graphics.MeasureString(myText, myFont)
                        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                        posicaoY = posicaoY + 8

                        myText = "_______________________"
                        myTextSize = e.Graphics.MeasureString(myText, myFont)
                        e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
                        posicaoY = posicaoY + 20

                        Exit While
                    End If

                Catch ex As MySql.Data.MySqlClient.MySqlException
                    MsgBox("Error: " & ex.ToString)
                    i = 1
                Finally
                End Try

            End While
            '//////////////////////////////////////////
            'finaliza a impressao

            myText = "Obrigado pela presença"
            myFont = New Font("Tahoma", 12, FontStyle.Bold)
            myTextSize = e.Graphics.MeasureString(myText, myFont)
            e.Graphics.DrawString(myText, myFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (posicaoX - myTextSize.Width)), posicaoY)
            posicaoY = posicaoY + 20

            Try
                Dim img As String = Nothing
                img = System.Environment.CurrentDirectory
                img = img & "\logo_empresa\logo_impressão\logo.png"
                Dim largura = 75
                Dim altura = 50
                Using imagemLogo As Image = Image.FromFile(img)
                    e.Graphics.DrawImage(imagemLogo, posicaoX, posicaoY, largura, altura)
                End Using
            Catch ex As Exception

            End Try
            ' Unlike the chip slip, Flush runs outside the logo Try block, so it happens even when
            ' the logo fails.
            e.Graphics.Flush()

            ' The connection is closed and not reopened here, unlike the chip handler.
            connection.Close()

        End If

    End Sub

    ''' <summary>
    ''' Starts printing the document that matches the selected expense type. Each Print call raises
    ''' that document's PrintPage handler. When mo_ma_status is empty, nothing is printed and no
    ''' message is shown.
    ''' </summary>
    Private Sub Btn_Imprimir_Click(sender As Object, e As EventArgs) Handles Btn_Imprimir.Click

        If Txt_cartao_cliente.Text = " " Or Txt_cartao_cliente.Text = "0" Then
            MsgBox("Numero Cartão não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            Txt_cartao_cliente.Focus()
            Exit Sub
        Else


            ' M is the bar slip, T is the tournament document and F is the chip slip. The values
            ' are set by Lbl_tipo_despesa_TextChanged.
            If mo_ma_status = "M" Then
                PrintVendasBar.Print()
            ElseIf mo_ma_status = "T" Then
                PrintTorneio.Print()
            ElseIf mo_ma_status = "F" Then
                PrintFichas.Print()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Warns when a payment type is being chosen before an expense has been selected. The chosen
    ''' value itself is only read by the close button.
    ''' </summary>
    Private Sub CbxPagoFech_Click(sender As Object, e As EventArgs) Handles CbxPagoFech.Click

        If mo_ma_status = "" Then
            MsgBox("Para efetuar o fechamento, clicar duas vezes sobre a despesa", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub

    Private Sub Dgv_fechamento_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_fechamento.CellContentDoubleClick

        ' This stops this form's own Timer2. The close handler toggles a different timer,
        ' FrmAccessoSist.Timer2.
        Timer2.Enabled = False 'parar contador caixa aberto

    End Sub


    ''' <summary>
    ''' Records a closing payment. FrmAccessoSist.Timer2 is paused while this runs and re-enabled on
    ''' the two validation exits and at the end.
    ''' </summary>
    Private Sub Fr_fechar_4_Click(sender As Object, e As EventArgs) Handles btn_fechar.Click
        FrmAccessoSist.Timer2.Enabled = False

        'para armazenar o valor dentro da variavel
        If fr_dinheiro_4.Text = "0,00" OrElse Not IsNumeric(fr_dinheiro_4.Text) Then
            dinheiro = 0
        Else
            dinheiro = CDec(fr_dinheiro_4.Text)
        End If


        If dinheiro = 0 Then
            MsgBox("Nenhum valor informado. Para efetuar o fechamento, favor inserir valores.", MsgBoxStyle.Exclamation)
            FrmAccessoSist.Timer2.Enabled = True
            Exit Sub
        End If
        'se mo_ma_status igual a null sair da sub e avisar que preciso clicar duas vezes no codigo que quero definir fechamento sobre a figura do fechamento no datagrid
        If mo_ma_status = "" Then
            MsgBox("Para efetuar o fechamento, clicar duas vezes sobre a despesa", MsgBoxStyle.Exclamation)
            FrmAccessoSist.Timer2.Enabled = True
            Exit Sub
        End If

        '///////////////////////////////////////////////////////////////////////////////////////////
        'declare todas variaveis antes de comecar o programa do fechamento..
        '///////////////////////////////////////////////////////////////////////////////////////////
        mo_tipo_pagamento = ""
        dinheiro_fichas = 0
        cartao_fichas = 0
        vale_fichas = 0
        tipo_pag = 0
        valor_pag = 0
        var_pag = 0
        ' Status stays A when no payment type is found. V marks a voucher payment and F marks any
        ' other known payment type.
        mo_status = "A"

        ' vale is only set to a non-zero value on the voucher branch.
        vale = 0
        '///////////////////////////////////////////////////////////////////////////////////////////
        'Nova solução para pagamento de vales fechamento de vendas bar, torneio
        '///////////////////////////////////////////////////////////////////////////////////////////
        BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CbxPagoFech.Text) & "' ")
        ' The payment description is escaped and passed as a WHERE fragment, and the matching id
        ' is read back from TipoPagID. When no type matches, the id is treated as 0 and falls into
        ' the do-nothing branch.
        tipo_pag = TipoPagID

        ' Id 3 is handled as a voucher. It stores the amount in both valor_pag and vale and sets
        ' the voucher flag instead of the cash one.
        If tipo_pag = 3 Then
            vale_fichas = 1
            var_pag += 1
            mo_tipo_pagamento = CbxPagoFech.Text
            ' The text is converted implicitly to the field's type with the current culture. It
            ' was already checked as numeric and non-zero above.
            valor_pag = fr_dinheiro_4.Text
            vale = fr_dinheiro_4.Text
            mo_status = "V"
        ElseIf tipo_pag = 0 Then ' se não existir tipo de pagamento, não faz nada
        Else
            dinheiro_fichas = 1
            var_pag += 1
            mo_tipo_pagamento = CbxPagoFech.Text
            valor_pag = fr_dinheiro_4.Text
            mo_status = "F"
        End If
        ' With no recognised payment type, the movement is recorded as "Não pago" with status A.
        If mo_tipo_pagamento = "" Then
            mo_tipo_pagamento = "Não pago"
        End If
        'definindo o tipo peagamento.. ele nao pode pagar com dinheiro, vale e cartao na mesma compra
        If var_pag > 1 Then
            MsgBox("Selecione apenas Dinheiro - Cartão, Fichas ou vale", MsgBoxStyle.Critical, "ERRO")

            Exit Sub
        End If
        '///////////////////////////////////////////////////////////////////////////////////////////

        Inclui_fecha_4()

        '////////////////////////////////////////////////////////////////////
        'variaveis para o fechamento
        '////////////////////////////////////////////////////////////////////
        numero_ant = ""
        ' numero_ant is cleared just before Ler_catao_cliente runs, after Inclui_fecha_4 has been
        ' called with the fields set above.
        Ler_catao_cliente()

        'volta os campos dos textos para nada ---> " "
        Lbl_tipo_despesa.Text = "FECHAMENTO"
        ' The label change just above raises Lbl_tipo_despesa_TextChanged, and "FECHAMENTO"
        ' matches none of its branches. Printing and cash entry are therefore disabled until a new
        ' expense type is chosen.
        fr_dinheiro_4.Text = ""
        fr_devolvidas_6.Text = ""
        Txt_desc.Text = ""
        fr_troco.Text = ""
        fr_tot_ger_4.Text = ""

        ' Clearing mo_ma_status makes both the print and close paths require a fresh expense
        ' selection before the next closing.
        mo_ma_status = ""

        btn_fechar.Enabled = False
        ' The access form's timer resumes only once the whole closing and the screen reset have
        ' finished.
        FrmAccessoSist.Timer2.Enabled = True
    End Sub
End Class
