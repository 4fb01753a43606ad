' Prints a single-page tournament consumption receipt for the selected client's card (NumeroVale)
' and cash-register session (CaixaIdVale). The PrintPage handler reads that card's movement rows,
' joined with material, from the shared MySQL connection. It draws a centered header, then one
' line per row while keeping a running balance of charges minus payments and bonuses. Closing rows
' print the amount paid and the balance so far, and at the end of the data a total balance, a
' thank-you line and a logo finish the page. NumeroVale, CaixaIdVale and nomemat must be set
' before printing, and the handler overwrites nomemat with each row's name.
Imports MySql.Data.MySqlClient

Partial Public Class FrmFechamento
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocumentValesTorneio_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentValesTorneio.PrintPage
        ' Comparing a string to Nothing in VB matches blank text, so a client box that is empty or
        ' holds only spaces ends the handler before anything is drawn.
        If Trim(Cbo_clientes.Text) = Nothing Then
            Exit Sub
        End If

        ' A missing or zero card number also prints a blank page, because no query is run.
        If Trim(NumeroVale) = Nothing OrElse NumeroVale = 0 Then
            Exit Sub
        End If

        Dim Cmd As MySqlCommand = connection.CreateCommand
        Dim Dr As MySqlDataReader = Nothing
        Dim Total As Decimal

        Total = 0
        ' Closing and then reopening leaves the shared connection open whatever state it was in,
        ' and drops any reader still open on it before this command runs.
        connection.Close()
        connection.Open()
        ' Rows are limited to the given card and cash session and to material and movement status
        ' 'T'. They are ordered by mo_id, so the running balance follows the order in which the
        ' movements were recorded.
        Cmd.CommandText = "select mo_codmat as Codigo ,ma_nome as Nome ,cast(mo_quantidade as DECIMAL(10,0)) as Quantidade , mo_data as Data,mo_valor_gratuito,mo_gratuito,mo_valor as Valor,mo_entregue as Entregue, mo_id as Id, mo_tipo_pag ,mo_pago,mo_entrada,mo_rebuy,mo_addon  from movimento,material where mo_codmat = ma_codmat and ma_status = 'T'  and mo_ma_status = 'T' and mo_cartao = @cartao and mo_cx_id = @cx_id group by mo_id order by mo_id"
        Cmd.Parameters.AddWithValue("@cartao", NumeroVale)
        Cmd.Parameters.AddWithValue("@cx_id", CaixaIdVale)

        Try
            Dr = Cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        Dim myResult As Integer
        myResult = 0

        Dim MyText As String = Nothing
        Dim MyPrintFont As New Font("Tahoma", 12)
        Dim MytextSize As New SizeF


        Dim DistY As Integer = 0
        Dim DistX As Integer = 0


        DistY = 30
        DistX = 100

        MyText = Date.Now
        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
        ' Each line is centered on the point MarginBounds.X + DistX/2. For example, with DistX 90
        ' and a text 150 wide, the offset is CInt(0.5 * (90 - 150)) = -30, so the text starts 30
        ' units left of the margin.
        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)
        DistY += 20

        DistX = 90
        MyPrintFont = New Font("Tahoma", 12, FontStyle.Bold)
        MyText = "CONSUMO TORNEIO"
        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)
        DistY += 20

        DistX = 90
        MyPrintFont = New Font("Tahoma", 12, FontStyle.Bold)
        MyText = My.Forms.FrmMenuPrincipal.Nome_empresa
        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)

        DistY += 25

        MyText = "Cliente: " & NumeroVale
        MyPrintFont = New Font("Tahoma", 12)
        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)

        DistY += 15

        ' Only the part of the client box before the first hyphen is printed; text with no hyphen
        ' prints whole.
        MyText = Split(Cbo_clientes.Text, "-")(0)
        MyPrintFont = New Font("Tahoma", 12)
        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)
        DistY += 30

        MyPrintFont = New Font("Tahoma", 12)

        Dim nomeTorneio As String = Nothing
        ' nomemat is a form-level field. At this point it still holds whatever it held before this
        ' page, because the loop below overwrites it with each row's Nome.
        nomeTorneio = nomemat
        MyText = "Torneio: " & nomeTorneio
        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)

        DistX = 100
        DistY += 25

        ' These values live outside the loop, so a NULL column keeps the previous row's value;
        ' only Pago, hora, valor_bonificado and gratuito are reset per row.
        Dim valor As Decimal = Nothing
        Dim Pago As Decimal = Nothing
        Dim TipoPag As Integer = Nothing
        Dim ValorSoma As Decimal = Nothing
        Dim id_material As Integer = Nothing
        Dim entrada As Integer = Nothing
        Dim rebuy As Integer = Nothing
        Dim addon As Integer = Nothing
        Dim hora As String = Nothing
        Dim valor_bonificado As Decimal = Nothing
        ' The loop ends only through Exit While, either when the reader runs out or on a
        ' MySqlException. Other exceptions are not caught here and leave the handler.
        While myResult = 0

            Try

                If Dr.Read = True Then

                    If IsDBNull(Dr("Codigo")) = False Then
                        id_material = Convert.ToDecimal(Dr("Codigo"))
                    End If

                    If IsDBNull(Dr("Valor")) = False Then
                        valor = Dr("Valor")
                    End If

                    Pago = 0
                    If IsDBNull(Dr("mo_pago")) = False Then
                        Pago = Dr("mo_pago")

                    End If

                    ' A row whose Codigo is 0 adds nothing to the balance, but its mo_pago is
                    ' still subtracted below.
                    If id_material <> 0 Then
                        If IsDBNull(Dr("Valor")) = False Then
                            Total += Dr("Valor")
                            ValorSoma += Dr("Valor")

                        End If
                    End If

                    If IsDBNull(Dr("Nome")) = False Then
                        nomemat = Dr("Nome")

                    End If

                    If IsDBNull(Dr("mo_entrada")) = False Then
                        entrada = Dr("mo_entrada")
                    End If

                    If IsDBNull(Dr("mo_rebuy")) = False Then
                        rebuy = Dr("mo_rebuy")
                    End If
                    If IsDBNull(Dr("mo_addon")) = False Then
                        addon = Dr("mo_addon")

                    End If

                    If IsDBNull(Dr("mo_tipo_pag")) = False Then
                        TipoPag = CStr(Dr("mo_tipo_pag"))

                    End If

                    hora = ""

                    If IsDBNull(Dr("Data")) = False Then
                        ' This takes the second space-separated part of Data in the general ("G")
                        ' format, which writes the time after a space even at midnight.
                        hora = Split(Format(CDate(Dr("Data")), "G"), " ")(1)

                    End If

                    valor_bonificado = 0

                    If IsDBNull(Dr("mo_valor_gratuito")) = False Then
                        valor_bonificado = Dr("mo_valor_gratuito")

                    End If
                    Dim gratuito As Integer
                    gratuito = 0
                    If IsDBNull(Dr("mo_gratuito")) = False Then
                        gratuito = Dr("mo_gratuito")
                    End If

                    ' A worked balance: a row with Valor 100, Pago 0 and gratuito 0 gives Total
                    ' 100. A later closing row with Valor 0 and Pago 60 gives 100 + 0 - 60 = 40.
                    ' If the first row had gratuito 1 and a bonus of 20, its printed value would
                    ' be 80 and the Total would also fall by 20.
                    Total = Total - Pago
                    If gratuito = 1 Then
                        valor = valor - valor_bonificado
                        Total = Total - valor_bonificado

                    End If

                    Dim TipoPag2 As String
                    Dim NOMEMATREE As String = ""
                    TipoPag2 = " np"
                    ' The filter text is built from the payment type id, so id 3 becomes "tp_id=3
                    ' ". The label printed on the row is read from TipoPagSing after the call.
                    BUSCAR_TIPO_PAG_ID("tp_id=" & TipoPag & " ")
                    TipoPag2 = TipoPagSing

                    ' Labels are chosen in order, and later checks override earlier ones: Entrada
                    ' (or DEALER when free and still above zero after the bonus), then Rebuy, then
                    ' AddOn, then "Entrada rebuy" when both entry and rebuy are set. A row with
                    ' all three flags therefore prints "Entrada rebuy", and a row with none prints
                    ' "Fechamento".
                    If entrada = 1 Then
                        NOMEMATREE = "Entrada"
                        If gratuito = 1 And valor > 0 Then
                            NOMEMATREE = "DEALER"
                        End If
                    End If

                    If rebuy = 1 Then
                        NOMEMATREE = "Rebuy"
                    End If
                    If addon = 1 Then
                        NOMEMATREE = "AddOn"
                    End If

                    If entrada = 1 And rebuy = 1 Then
                        NOMEMATREE = "Entrada rebuy"
                    End If
                    If NOMEMATREE = "" Then
                        NOMEMATREE = "Fechamento"
                    End If

                    ' The match is case-sensitive and accepts only these two spellings. Closing
                    ' rows show the amount paid instead of Valor and are followed by the balance
                    ' up to that row.
                    If nomemat = "Fechamento" Or nomemat = "FECHAMENTO" Then
                        valor = Pago

                        MyText = hora & " " & nomemat & "      R$ " & valor
                        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
                        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)
                        ' The small step places the underline just beneath the text line above it.
                        DistY += 8
                        MyText = "_______________________"
                        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
                        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)

                        DistY += 20

                        If Total <> 0 Then
                            MyText = "SALDO      R$ " & Total
                            MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
                            e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)
                            DistY += 8

                            MyText = "_______________________"
                            MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
                            e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)
                            DistY += 20
                        End If
                    Else
                        ' A normal row prints as time, label, value and the payment-type text, for
                        ' example "14:05:10 Rebuy  R$ 50" followed by that text.
                        MyText = hora & " " & NOMEMATREE & "  R$ " & valor & TipoPag2
                        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
                        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)
                        DistY += 30

                    End If

                Else

                    ' With no rows left, the closing underline is drawn, and the total balance
                    ' line is drawn only when it is not zero.
                    MyText = "_______________________"
                    MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
                    e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)
                    DistY += 20
                    If Total <> 0 Then
                        MyText = "SALDO TOTAL      R$ " & Total
                        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
                        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)
                        DistY += 8


                        MyText = "_______________________"
                        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
                        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)
                        DistY += 20
                    End If

                    Exit While
                End If


            Catch myerror As MySqlException
                ' The full exception text is shown and printing continues with the footer, so a
                ' partly drawn list still gets the thank-you line and logo.
                MsgBox("Error: " & myerror.ToString)
                Exit While
            Finally

            End Try
        End While

        MyText = "Obrigado pela presença"
        MyPrintFont = New Font("Tahoma", 12, FontStyle.Bold)
        MytextSize = e.Graphics.MeasureString(MyText, MyPrintFont)
        e.Graphics.DrawString(MyText, MyPrintFont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (DistX - MytextSize.Width)), DistY)
        DistY += 20

        Dim filename As String = Nothing
        ' The logo path depends on the current directory, not the executable's folder, and
        ' Image.FromFile throws if the file is missing. It is joined with the system's separator,
        ' which the image loader needs (Mono's does not read Windows paths).
        filename = System.Environment.CurrentDirectory
        filename = IO.Path.Combine(filename, "logo_empresa", "logo_impressão", "logo.png")


        Dim logowidth As Integer
        Dim LogoHeight As Integer


        logowidth = 75
        LogoHeight = 50

        ' The logo is placed at page coordinates (DistX, DistY), which is 100 across with no
        ' margin offset, and it is scaled to 75 by 50. The Using block releases the image file
        ' after drawing.
        Using logo As System.Drawing.Image = System.Drawing.Image.FromFile(filename)
            e.Graphics.DrawImage(logo, DistX, DistY, logowidth, LogoHeight)
        End Using
        ' e.HasMorePages is never set, so the document ends after this one page whatever the
        ' number of rows.
        e.Graphics.Flush()

        ' Reopening the connection at the end leaves it open for other code on the form without
        ' the reader from this page still attached.
        connection.Close()
        connection.Open()


    End Sub

End Class
