' Prints a paginated tournament player list and handles the seat, payment-fee and chip-count
' fields of the tournament form. The PrintPage handler reads rows from the already-open reader
' DRRJ and resumes where the previous page stopped, so the reader's position is the pagination
' state. The first page also gets a header, and the last page gets a closing logo. The query
' helpers open connection or connection5 fresh and write results into shared form fields
' (MesaJog_ant, PosicaoJog_ant, PercenCartao, PosicaoDisponivel, CartaoPosicao,
' VerifiQtdJogTorneio). The payment handlers must set tipo_pag before LerPerCatoes reads the
' matching fee into PercenCartao, which the price handler then uses.
Imports MySql.Data.MySqlClient

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised once per printed page. Everything drawn depends on AtualPage and on how far DRRJ has
    ''' already been read, so DRRJ must be open before printing starts.
    ''' </summary>
    Private Sub PrintDocumentRJ_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentRJ.PrintPage
        Dim HeigthCab As Integer = 0
        Dim line As String = Nothing
        Dim fontDefault As New Font("Arial", 12)
        Dim sizeFont As SizeF

        'CABEÇALHO
        Dim YposCab As Integer = 0
        Dim XposCab As Integer = 0

        ' The header cursor restarts at (100, 30) on every call, and YposCab moves down as each
        ' header element is drawn.
        YposCab = 30
        XposCab = 100

        Dim linesPerPage As Single = 0.0F
        Dim yPos As Single = 0.0F
        Dim count As Integer = 0
        Dim pageLine As Integer = 0

        Dim fBold As New Font("Arial", 9, FontStyle.Bold)
        Dim fFichaTorneio As New Font("Arial", 15, FontStyle.Bold)
        Dim fFichaTorneio1 As New Font("Arial", 12, FontStyle.Bold)
        Dim fFichaTorneio2 As New Font("Arial", 8)
        Dim f4 As New Font("Arial", 9)

        'BORDA
        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin1 As Single = e.MarginBounds.Top + 50
        Dim rightMargin As Single = e.MarginBounds.Right
        Dim bottomMargin As Single = e.MarginBounds.Bottom

        Dim pnBorda As New Pen(Color.Black, 1)

        ' Only the first page gets the logo, the name, the date and the column titles. Later pages
        ' start their rows at YposCab, which is still 30 there, because the MarginBounds-based
        ' value of topMargin1 is overwritten in both branches.
        If AtualPage = 0 Then


            If Not tr_logo_evento Is Nothing Then
                Try
                    ' The logo is drawn at 70x70. A drawing failure is swallowed, and the cursor
                    ' still moves down 70 because the shift sits outside the Try.
                    Dim reducedImageWidth As Integer = 70
                    Dim reducedImageHeight As Integer = 70

                    e.Graphics.DrawImage(tr_logo_eventoImage, XposCab, YposCab, reducedImageWidth, reducedImageHeight)
                Catch ex As Exception
                End Try
                YposCab = YposCab + 70
            End If


            XposCab = 70

            'CABEÇALHO
            fontDefault = New Font("Arial", 12, FontStyle.Bold)
            line = torneio_nome
            sizeFont = e.Graphics.MeasureString(line, fontDefault)
            e.Graphics.DrawString(line, fontDefault, Brushes.Black, leftMargin - 70, YposCab, New StringFormat())
            YposCab = YposCab + 20

            line = FrmMenuPrincipal.cx_data
            sizeFont = e.Graphics.MeasureString(line, fontDefault)
            e.Graphics.DrawString(line, fontDefault, Brushes.Black, leftMargin - 70, YposCab, New StringFormat())

            YposCab = YposCab + 30
            XposCab = 90

            ' ComFichas selects the column layout. The header x offsets here must stay in step
            ' with the row offsets used for the same mode further down, or titles and values will
            ' not line up.
            If ComFichas = True Then

                e.Graphics.DrawString("Mesa", fBold, Brushes.Black, leftMargin - 70, YposCab, New StringFormat())
                e.Graphics.DrawString("Posição", fBold, Brushes.Black, leftMargin - 20, YposCab, New StringFormat())
                e.Graphics.DrawString("Jogador", fBold, Brushes.Black, leftMargin + 40, YposCab, New StringFormat())
                e.Graphics.DrawString("Documento", fBold, Brushes.Black, leftMargin + 240, YposCab, New StringFormat())
                e.Graphics.DrawString("Cidade", fBold, Brushes.Black, leftMargin + 340, YposCab, New StringFormat())
                e.Graphics.DrawString("Cartão", fBold, Brushes.Black, leftMargin + 450, YposCab, New StringFormat())
                e.Graphics.DrawString("Colocação", fBold, Brushes.Black, leftMargin + 520, YposCab, New StringFormat())
                e.Graphics.DrawString("Qtd. Ficha", fBold, Brushes.Black, leftMargin + 610, YposCab, New StringFormat())

            Else


                e.Graphics.DrawString("Colocação", fBold, Brushes.Black, leftMargin - 70, YposCab, New StringFormat())
                e.Graphics.DrawString("Jogador", fBold, Brushes.Black, leftMargin + 10, YposCab, New StringFormat())
                e.Graphics.DrawString("Documento", fBold, Brushes.Black, leftMargin + 220, YposCab, New StringFormat())
                e.Graphics.DrawString("Cidade", fBold, Brushes.Black, leftMargin + 320, YposCab, New StringFormat())
                e.Graphics.DrawString("Cartão", fBold, Brushes.Black, leftMargin + 430, YposCab, New StringFormat())
                e.Graphics.DrawString("Mesa", fBold, Brushes.Black, leftMargin + 480, YposCab, New StringFormat())
                e.Graphics.DrawString("Posição", fBold, Brushes.Black, leftMargin + 530, YposCab, New StringFormat())
                e.Graphics.DrawString("Qtd. Ficha", fBold, Brushes.Black, leftMargin + 610, YposCab, New StringFormat())
            End If


            YposCab = YposCab + 20

            ' Data rows begin 20 units below the column titles.
            topMargin1 = YposCab
        Else
            topMargin1 = YposCab
        End If

        ' The row capacity is the margin height divided by the line height of the 9-point font,
        ' less 9 lines kept for header and footer. For example, a height of 900 with a line height
        ' of 15 gives 900/15 - 9 = 51 rows.
        linesPerPage = CInt((e.MarginBounds.Height / f4.GetHeight(e.Graphics)) - 9)


        ' count is tested before Read. If Read came first, the row fetched when the page is full
        ' would be consumed and lost instead of printed on the next page.
        While count < linesPerPage AndAlso DRRJ.Read()

            ' Every field defaults to an empty string, so a DBNull column prints blank.
            Dim jogador As String = "", documento As String = "", apelido As String = "", cidade As String = "", cartao As String = "", mesa As String = "", posicao As String = "", colocacao As String = "", qtd_ficha As String = ""

            Try

                ' These column names, including the accented ones and "Qtd. Ficha", must match the
                ' aliases of the query that opened DRRJ. An unknown name throws.
                If Not IsDBNull(DRRJ("Jogador")) Then
                    jogador = DRRJ("Jogador")
                End If

                If Not IsDBNull(DRRJ("Documento")) Then
                    documento = DRRJ("Documento")
                End If

                If Not IsDBNull(DRRJ("Apelido")) Then
                    apelido = DRRJ("Apelido")
                End If

                If Not IsDBNull(DRRJ("Cidade")) Then
                    cidade = DRRJ("Cidade")
                End If

                If Not IsDBNull(DRRJ("Cartão")) Then
                    cartao = DRRJ("Cartão")
                End If

                If Not IsDBNull(DRRJ("Mesa")) Then
                    mesa = DRRJ("Mesa")
                End If

                If Not IsDBNull(DRRJ("Posição")) Then
                    posicao = DRRJ("Posição")
                End If
                If Not IsDBNull(DRRJ("Colocação")) Then
                    colocacao = DRRJ("Colocação")
                End If

                If Not IsDBNull(DRRJ("Qtd. Ficha")) Then
                    qtd_ficha = DRRJ("Qtd. Ficha")
                End If

                ' In the chip layout, a blank or zero chip count becomes a dotted line to be
                ' filled in by hand.
                If ComFichas = True Then
                    If Trim(qtd_ficha) = Nothing Or Trim(qtd_ficha) = "0" Then
                        qtd_ficha = ".........................."
                    End If
                End If

                ' Calculate the starting position based on the line number.
                yPos = topMargin1 + (count * f4.GetHeight(e.Graphics))


                If ComFichas = True Then
                    e.Graphics.DrawString(mesa.ToString, f4, Brushes.Black, leftMargin - 70, yPos, New StringFormat())
                    e.Graphics.DrawString(posicao.ToString, f4, Brushes.Black, leftMargin - 15, yPos, New StringFormat())
                    ' Substring(0, 23) throws when the name is shorter than 23 characters, and the
                    ' Catch then prints it whole. A 30-character name prints as its first 23
                    ' characters plus ".", and a name of exactly 23 also gains the period.
                    ' Documents are cut at 25 characters without a period and cities at 20 with
                    ' one.
                    Try
                        e.Graphics.DrawString(jogador.ToString.Substring(0, 23) & ".", f4, Brushes.Black, leftMargin + 40, yPos, New StringFormat())
                    Catch
                        e.Graphics.DrawString(jogador.ToString, f4, Brushes.Black, leftMargin + 40, yPos, New StringFormat())
                    End Try

                    Try
                        e.Graphics.DrawString(documento.ToString.Substring(0, 25), f4, Brushes.Black, leftMargin + 240, yPos, New StringFormat())
                    Catch
                        e.Graphics.DrawString(documento.ToString, f4, Brushes.Black, leftMargin + 240, yPos, New StringFormat())

                    End Try

                    Try
                        e.Graphics.DrawString(cidade.ToString.Substring(0, 20) & ".", f4, Brushes.Black, leftMargin + 340, yPos, New StringFormat())
                    Catch
                        e.Graphics.DrawString(cidade.ToString, f4, Brushes.Black, leftMargin + 340, yPos, New StringFormat())

                    End Try
                    e.Graphics.DrawString(cartao.ToString, f4, Brushes.Black, leftMargin + 450, yPos, New StringFormat())
                    ' The placement is printed with an ordinal mark appended.
                    e.Graphics.DrawString(colocacao.ToString & " º", f4, Brushes.Black, leftMargin + 520, yPos, New StringFormat())
                    e.Graphics.DrawString(qtd_ficha.ToString, f4, Brushes.Black, leftMargin + 620, yPos, New StringFormat())

                Else
                    ' In the layout without chips, placement is the first column and table and
                    ' position move to the right.
                    e.Graphics.DrawString(colocacao.ToString & " º", f4, Brushes.Black, leftMargin - 45, yPos, New StringFormat())

                    Try
                        e.Graphics.DrawString(jogador.ToString.Substring(0, 23) & ".", f4, Brushes.Black, leftMargin + 10, yPos, New StringFormat())
                    Catch
                        e.Graphics.DrawString(jogador.ToString, f4, Brushes.Black, leftMargin + 10, yPos, New StringFormat())
                    End Try

                    Try
                        e.Graphics.DrawString(documento.ToString.Substring(0, 25), f4, Brushes.Black, leftMargin + 220, yPos, New StringFormat())
                    Catch
                        e.Graphics.DrawString(documento.ToString, f4, Brushes.Black, leftMargin + 220, yPos, New StringFormat())
                    End Try

                    Try
                        e.Graphics.DrawString(cidade.ToString.Substring(0, 20) & ".", f4, Brushes.Black, leftMargin + 320, yPos, New StringFormat())
                    Catch
                        e.Graphics.DrawString(cidade.ToString, f4, Brushes.Black, leftMargin + 320, yPos, New StringFormat())
                    End Try
                    e.Graphics.DrawString(cartao.ToString, f4, Brushes.Black, leftMargin + 430, yPos, New StringFormat())
                    e.Graphics.DrawString(mesa.ToString, f4, Brushes.Black, leftMargin + 500, yPos, New StringFormat())
                    e.Graphics.DrawString(posicao.ToString, f4, Brushes.Black, leftMargin + 550, yPos, New StringFormat())
                    e.Graphics.DrawString(qtd_ficha.ToString, f4, Brushes.Black, leftMargin + 620, yPos, New StringFormat())
                End If

                ' The extra 15 only affects the final yPos, which places the closing logo.
                yPos = yPos + 15


            Catch ex As MySqlException
                MsgBox("Error: " & ex.ToString())
            Finally
            End Try


            count += 1
        End While

        ' The closing logo is placed from the last row's position. If no row was read, yPos is
        ' still 0, so the logo lands at 30.
        YposCab = CInt(yPos)


        ' A full page asks for another page, and the next call resumes reading DRRJ. When the rows
        ' exactly fill a page, the extra call reads nothing and prints only the logo.
        If count >= linesPerPage Then

            e.HasMorePages = True

            AtualPage += 1

        Else
            ' On the last page a logo is loaded from a fixed subfolder of the current directory
            ' and drawn at 100x100, 30 below the last row. A missing file is silently ignored, and
            ' Using releases the file handle.
            YposCab = YposCab + 30

            Try
                Dim strImg As String = ""
                strImg = Environment.CurrentDirectory
                strImg = strImg + "\logo_empresa\logo_impressão\logo.png"

                Dim reducedImageWidth As Integer = 100
                Dim reducedImageHeight As Integer = 100

                XposCab = 370
                Using imgLogo As Image = Image.FromFile(strImg)
                    e.Graphics.DrawImage(imgLogo, XposCab, YposCab, reducedImageWidth, reducedImageHeight)
                End Using

            Catch ex As Exception

            End Try

            ' HasMorePages = False ends the print job. AtualPage is not reset in this method.
            e.HasMorePages = False
            ' Utilizado para imprimir varias paginas 
        End If
    End Sub


    ''' <summary>
    ''' Looks up the table (ft_colocacao) and seat of card numero with document cpf in tournament
    ''' codmat and stores them in MesaJog_ant and PosicaoJog_ant. Both are 0 when no row is found or
    ''' a column is NULL. If the query itself fails, the method exits before the reset, so both keep
    ''' their earlier values.
    ''' </summary>
    Private Sub VerificarAtualMesaPosicao()
        Dim Command As MySqlCommand
        Command = connection5.CreateCommand

        Dim numConsult As MySqlDataReader = Nothing

        ' Close then Open gives a freshly opened connection whatever state it was left in. Closing
        ' it at the end also releases the reader.
        connection5.Close()
        connection5.Open()

        ' codmat is concatenated into the SQL, while card and document are bound as parameters.
        Command.CommandText = "SELECT ft_colocacao,ft_posicao FROM fichas_torneio WHERE ft_torneio_id=" & codmat & " AND ft_cartao=@cartao AND ft_cpf=@cpf "
        Command.Parameters.AddWithValue("@cartao", numero)
        Command.Parameters.AddWithValue("@cpf", cpf)

        Try
            numConsult = Command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection5.Close()

            Exit Sub
        End Try
        MesaJog_ant = 0
        PosicaoJog_ant = 0
        If numConsult.Read = True Then

            If Not IsDBNull(numConsult("ft_colocacao")) Then
                MesaJog_ant = numConsult("ft_colocacao")
            End If
            If Not IsDBNull(numConsult("ft_posicao")) Then
                PosicaoJog_ant = numConsult("ft_posicao")
            End If
        End If
        connection5.Close()
    End Sub

    ''' <summary>
    ''' When tr_sorteio_reentrada is set, frees the current card's seat by zeroing its table and
    ''' position, using the same row filter as the seat lookup. Otherwise it does nothing.
    ''' </summary>
    Private Sub LiberarMesaPosicao()
        If tr_sorteio_reentrada = False Then
            Exit Sub
        End If
        Dim Command As MySqlCommand
        Command = connection5.CreateCommand
        connection5.Close()
        connection5.Open()

        Command.CommandText = Nothing
        Command.CommandText = "UPDATE fichas_torneio SET ft_colocacao=0, ft_posicao=0 WHERE ft_torneio_id=" & codmat & " AND ft_cartao=@cartao AND ft_cpf=@cpf "
        Command.Parameters.AddWithValue("@cartao", numero)
        Command.Parameters.AddWithValue("@cpf", cpf)


        Try
            Command.ExecuteNonQuery()
        Catch ex As MySqlException
            MsgBox(ex.Message)
        End Try

        connection5.Close()

    End Sub

    ''' <summary>
    ''' Resets the charged-fee box, then reads the company's card fee percentage for the current
    ''' payment type into PercenCartao. Type 2 reads the debit column and type 5 the credit column.
    ''' Any other type exits early, leaving PercenCartao with its previous value and the fee box at
    ''' 0.
    ''' </summary>
    Private Sub LerPerCatoes()
        TxtValorCartaoCobrado.Text = 0.0

        Dim Command As MySqlCommand
        Command = connection.CreateCommand
        Dim DR As MySqlDataReader = Nothing

        Dim Campo_taxa_cartao As String = Nothing

        If tipo_pag = 0 Then
            Exit Sub
        End If

        If tipo_pag = 2 Then
            Campo_taxa_cartao = "e_taxa_cartaodebi"
        ElseIf tipo_pag = 5 Then
            Campo_taxa_cartao = "e_taxa_cartaocred"
        End If

        If Campo_taxa_cartao = Nothing Then
            Exit Sub
        End If

        connection.Close()
        connection.Open()

        ' The column name comes only from the two fixed names above, and CodigoEmp selects the
        ' company row.
        Command.CommandText = "SELECT " & Campo_taxa_cartao & " FROM empresas WHERE codigo=" & CodigoEmp
        Try
            DR = Command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()

            Exit Sub
        End Try
        PercenCartao = 0
        If DR.Read = True Then
            If Not IsDBNull(DR(Campo_taxa_cartao)) Then
                PercenCartao = DR(Campo_taxa_cartao)
            End If
        End If
        connection.Close()
        ' The fee equals the fr_dinheiro_5 amount times the percentage over 100. For example, 200
        ' at 3.5 gives 7. The box text is converted implicitly, so non-numeric text throws here.
        TxtValorCartaoCobrado.Text = fr_dinheiro_5.Text * Convert.ToDouble(PercenCartao / 100)
    End Sub

    ''' <summary>
    ''' The payment type for paying now is resolved from the combo's description. The text is
    ''' escaped before going into the quoted tp_descricao filter. tipo_pag is then copied from
    ''' TipoPagID, and the card fee is reloaded.
    ''' </summary>
    Private Sub SelectTipoPagoNaHora()

        TxtValorCartaoCobrado.Text = 0.0

        tipo_pag = 0
        BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySqlHelper.EscapeString(CbxPagoForma.Text) & "'")
        tipo_pag = TipoPagID

        LerPerCatoes()
    End Sub

    ''' <summary>
    ''' The same resolution as for paying now, driven by the closing-payment combo instead.
    ''' </summary>
    Private Sub SelectTipoPagoFechamento()
        TxtValorCartaoCobrado.Text = 0.0

        tipo_pag = 0
        BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySqlHelper.EscapeString(CbxPagoFech.Text) & "'")
        tipo_pag = TipoPagID

        LerPerCatoes()
    End Sub

    ''' <summary>
    ''' Shows the amount to charge. Assigning 0 to a blank box raises this handler once more, and
    ''' that second run goes on with "0". For card types 2 and 5 it adds PercenCartao percent, so
    ''' 100 at 5 shows 105.00. Other types show the price itself formatted with two decimals.
    ''' </summary>
    Private Sub Txt_ver_precio_tipovenda_TextChanged(sender As Object, e As EventArgs) Handles Txt_ver_precio_tipovenda.TextChanged

        If Txt_ver_precio_tipovenda.Text = Nothing Then
            Txt_ver_precio_tipovenda.Text = 0.0
        End If

        If tipo_pag = 2 Or tipo_pag = 5 Then 'Então vai pegar a porcentagem de acordo com os dados da empresa
            TxtValorCartaoCobrado.Text = Format(Txt_ver_precio_tipovenda.Text + (Txt_ver_precio_tipovenda.Text * Convert.ToDouble(PercenCartao / 100)), "N2")
        Else
            TxtValorCartaoCobrado.Text = Format(CDbl(Txt_ver_precio_tipovenda.Text), "N2")
        End If

    End Sub

    ''' <summary>
    ''' Choosing a pay-now type clears the closing-payment combo so that only one payment mode is
    ''' chosen. The type and price are then recalculated.
    ''' </summary>
    Private Sub CbxPagoForma_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxPagoForma.SelectedIndexChanged
        If Trim(CbxPagoForma.Text) <> Nothing Then
            CbxPagoFech.Text = Nothing
        End If

        SelectTipoPagoNaHora()
        Txt_ver_precio_tipovenda_TextChanged(sender, e)

        ' Type id 9 is refused as a pay-now type: a message says deposit is only accepted at
        ' closing, and the combo is cleared.
        If TipoPagID = 9 Then
            TipoPagID = 0
            MessageBox.Show("Deposito só como fechamento.", "EconomiC Poker", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CbxPagoForma.Text = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The mirror of the pay-now handler. It clears the pay-now combo, then resolves the closing
    ''' type and recalculates through the fr_dinheiro_5 handler.
    ''' </summary>
    Private Sub CbxPagoFech_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxPagoFech.SelectedIndexChanged

        If Trim(CbxPagoFech.Text) <> Nothing Then
            CbxPagoForma.Text = Nothing
        End If

        SelectTipoPagoFechamento()

        Fr_dinheiro_5_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' On leaving the field, a blank cash value becomes 0.00, and the text is reformatted with two
    ''' decimals.
    ''' </summary>
    Private Sub TxtAcSDin_Leave(sender As Object, e As EventArgs) Handles TxtAcSDin.Leave
        If TxtAcSDin.Text = Nothing Then
            TxtAcSDin.Text = "0.00"
        End If

        TxtAcSDin.Text = Format(CDbl(TxtAcSDin.Text), "N2")
    End Sub

    ''' <summary>
    ''' Reformats the chip count with grouping and no decimals. Assigning the formatted text raises
    ''' this handler again, but the second run yields the same text, so the events stop. Text that
    ''' cannot be parsed falls back to 0.
    ''' </summary>
    Private Sub Txt_Qtd_fichas_da_venda_TextChanged(sender As Object, e As EventArgs) Handles Txt_Qtd_fichas_da_venda.TextChanged

        If Txt_Qtd_fichas_da_venda.Text = Nothing Then
            Txt_Qtd_fichas_da_venda.Text = "0"
        End If
        Try
            Txt_Qtd_fichas_da_venda.Text = Format(CDbl(Txt_Qtd_fichas_da_venda.Text), "N0")
        Catch ex As Exception
            Txt_Qtd_fichas_da_venda.Text = Format(0.0, "N0")
        End Try
    End Sub

    ''' <summary>
    ''' On leaving the field, the social-action chip count is normalised to a whole number, and
    ''' unparsable text becomes 0.
    ''' </summary>
    Private Sub TxtAcSFich_Leave(sender As Object, e As EventArgs) Handles TxtAcSFich.Leave
        If TxtAcSFich.Text = Nothing Then
            TxtAcSFich.Text = "0"
        End If
        Try
            TxtAcSFich.Text = Format(CDbl(TxtAcSFich.Text), "N0")
        Catch ex As Exception
            TxtAcSFich.Text = Format(0.0, "N0")
        End Try
    End Sub

    ''' <summary>
    ''' Computes the sale's chip total as the base qtd_fichas plus the social-action chips, scaled
    ''' by purchase type. "Rebuy duplo" doubles both. For example, with 10000 base and 2000 social
    ''' chips it gives 20000 + 4000 = 24000. The two entry types double only the social chips, and
    ''' "Entrada Jackpot rebuy" triples them. Writing the result triggers the chip-count formatter.
    ''' </summary>
    Private Sub TxtAcSFich_TextChanged(sender As Object, e As EventArgs) Handles TxtAcSFich.TextChanged
        If TxtAcSFich.Text = Nothing Then
            TxtAcSFich.Text = "0"
        End If

        Dim fichas, fichasAcSoc As Integer

        fichas = qtd_fichas
        fichasAcSoc = Int(TxtAcSFich.Text)

        If CbxTipoCompra.Text = "Rebuy duplo" Then
            fichas = fichas * 2
            fichasAcSoc = fichasAcSoc * 2
        End If

        If CbxTipoCompra.Text = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada Jackpot" Then
            fichasAcSoc = fichasAcSoc * 2
        End If
        If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
            fichasAcSoc = fichasAcSoc * 3
        End If

        Txt_Qtd_fichas_da_venda.Text = fichas + fichasAcSoc
    End Sub

    ''' <summary>
    ''' Counts the rows of tournament codmat that occupy table MesaJog, seat PosicaoJog. A count of
    ''' 0 in PosicaoDisponivel means the seat is free, and CartaoPosicao holds an occupant's card.
    ''' The query has no GROUP BY, so it returns one row even when the count is 0. In that case the
    ''' card column is NULL and CartaoPosicao stays 0. On a query error PosicaoDisponivel keeps its
    ''' old value.
    ''' </summary>
    Public Sub VerificarDisposicaoMesaePisicao()
        Dim Command As MySqlCommand
        Command = connection.CreateCommand

        Dim numConsult As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        Command.CommandText = "SELECT  COUNT(ft_cartao) AS PosicaoDisponivel,ft_cartao as CartaoPosicao FROM fichas_torneio WHERE ft_torneio_id=" & codmat & " AND ft_colocacao=" & MesaJog & " AND ft_posicao=" & PosicaoJog & " "

        Try
            numConsult = Command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()

            Exit Sub
        End Try
        CartaoPosicao = 0
        If numConsult.Read = True Then

            If Not IsDBNull(numConsult("PosicaoDisponivel")) Then
                PosicaoDisponivel = numConsult("PosicaoDisponivel")
            End If
            If Not IsDBNull(numConsult("CartaoPosicao")) Then
                CartaoPosicao = numConsult("CartaoPosicao")
            End If
        End If
        connection.Close()
    End Sub

    ''' <summary>
    ''' Checking the box enables the social-action group and fills in its default cash and chip
    ''' values. Unchecking it zeroes them, and the chip change recalculates the sale's chip total.
    ''' </summary>
    Private Sub ChkPagoAcoaSocial_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPagoAcoaSocial.CheckedChanged

        If ChkPagoAcoaSocial.Checked = True Then
            GrbAcaoSocial.Enabled = True
            TxtAcSDin.Text = Format(rac_valor, "N2")
            TxtAcSFich.Text = Format(rac_qtdfichas, "N0")
        Else
            GrbAcaoSocial.Enabled = False
            TxtAcSDin.Text = "0.00"
            TxtAcSFich.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Stores in VerifiQtdJogTorneio the number of rows with a nonzero card in tournament codmat.
    ''' COUNT(ft_colocacao) skips rows whose table is NULL. On a query error the previous value is
    ''' kept.
    ''' </summary>
    Private Sub BuscarSiChegouQtdJogDOTorneio()

        Dim Command As MySqlCommand
        Command = connection5.CreateCommand
        Dim DR As MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()

        Command.CommandText = "Select count(ft_colocacao) As QtdJogMesa  FROM fichas_torneio WHERE ft_torneio_id=" & codmat & "  And ft_cartao<>0 "

        Try
            DR = Command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection5.Close()
            Exit Sub
        End Try

        If DR.Read = True Then
            If Not IsDBNull(DR("QtdJogMesa")) Then
                VerifiQtdJogTorneio = DR("QtdJogMesa")
            End If
        End If

        Command.Dispose()

        connection5.Close()

    End Sub
End Class
