' Prints a client-grouped report from DataGridView12, one page per PrintPage call. It also builds
' that grid's columns and the payment-type and cash-type filter lists for the payment-type report,
' deletes a chosen ranking's players from the database, and switches the form's controls between
' report modes when a report checkbox changes. The page handler keeps its place across calls in
' form fields: the row index lP, the last client printed, the mid-client flag Mesmo, the
' ImprimirTotal flag, and the running subtotal and grand total, so these need their starting
' values before a print job begins. Both database methods close and reopen a shared connection
' before running their command. The two checkbox handlers uncheck each other, so one handler's
' Else branch runs inside the other, and the order of the Enabled settings that follow matters.
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.ComponentModel

Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    'VARIAVEIS PARA OBTENÇÃO DE DATA FINAL
    'VARIAVEIS PARA OBTENÇÃO DE DATA INICIAL

    Private Sub pdRelatorios_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Draws one page per call from DataGridView12, starting at the shared row index lP. A page
        ' holds rows of one client only. Its loop stops when the next row's client differs, when
        ' the page's line budget is used up, or when a row can't be read. ClienteAnt carries the
        ' last client printed. Mesmo marks a page that filled up mid-client. ImprimirTotal marks
        ' that every row is done, so the next call prints only the grand total.
        Dim FimCardNomes As Single = 0.0F
        Dim FimCardRc As Single = 0.0F
        Dim FimCardTotal As Single = 0.0F
        Dim InicioCard As Single = 0.0F
        ' LinhaAtual is the left margin, and every column is an offset from it: Data at -50,
        ' Evento at +100, Consumo at +350 and Valor at +600. The Right values set where rule lines
        ' end and where the page number sits, and RodaPe is the bottom margin used for the footer.
        Dim LinhaAtual As Single = e.MarginBounds.Left
        Dim LinhaAtualDC As Single = e.MarginBounds.Right
        Dim RodaPe As Single = e.MarginBounds.Bottom
        Dim LinhaAtualVal As Single = e.MarginBounds.Right
        Dim LinhaAtualDatas As Single = e.MarginBounds.Right
        Dim LinhaAtualHoras As Single = e.MarginBounds.Right
        Dim lapis As Pen = New Pen(Color.Black, 1)
        Dim FontTitulo As Font = New Font("Arial", 9, FontStyle.Bold)
        Dim FontRelatorio As Font = New Font("Arial", 15, FontStyle.Bold)
        Dim FontGrandtotal As Font = New Font("Arial", 12, FontStyle.Bold)
        Dim FontRodape As Font = New Font("Arial", 8)
        Dim FontTexto As Font = New Font("Arial", 9)
        ' The Finally at the end disposes the pen and the five fonts on every exit path, including
        ' the early Exit Sub statements.
        Try
        Dim LinhasporPagina As Integer = 0
        Dim LinhasImpressas As Integer = 0
        Dim StringNomecliente As String = Nothing
        Dim StringDocumento As String = Nothing
        Dim Datavenda As Date = Nothing
        Dim StringEvento As String = Nothing
        Dim StringConsumo As String = Nothing
        Dim Decimalvalor As Decimal = 0
        Dim Decimaltotal As Decimal = 0
        Dim StringDataini As String = Nothing
        Dim StringDatafim As String = Nothing
        Dim StringTotalformatado As String = Nothing
        Dim StringTotal As String = Nothing

        Dim StringNomeProduto As String = Nothing

        LinhasporPagina = 0
        Dim tp As Integer = 0
        Dim Tamanho As SizeF = New SizeF

        Dim StringNomecliente2 As String = Nothing

        ' The first row's client is read before the loop so it can be compared with ClienteAnt to
        ' choose a new-client or a continuation layout. If the read fails, for example because lP
        ' is past the last row, the client stays Nothing.
        Try
            StringNomecliente = DataGridView12.Rows(lP).Cells("Cliente").Value
        Catch ex As Exception

        End Try

        Dim FolhasPrevistas As Single = Nothing
        ' Sets the page's line budget: the usable height divided by the body font's line height,
        ' minus 9 for the header. For example, a height of 1000 and a line height of 15 give 66.67
        ' - 9 = 57.67, which CInt rounds to 58.
        FolhasPrevistas = CInt(e.MarginBounds.Height / FontTexto.GetHeight(e.Graphics) - 9)

        Dim IniciarCabeçalho As Single

        IniciarCabeçalho = 0

        If ImprimirTotal = False Then


            ' A new client starts 100 units below the top margin, leaving room for the logo and
            ' title, and gets 2 extra lines. A continuation page starts at y 30 with no logo and
            ' gets 14 extra lines. With the budget of 58 above, that makes 60 or 72 lines.
            If ClienteAnt <> StringNomecliente Then
                IniciarCabeçalho = e.MarginBounds.Top + 100
                FolhasPrevistas = FolhasPrevistas + 2
            Else
                IniciarCabeçalho = 30
                FolhasPrevistas = FolhasPrevistas + 14
            End If

            Me.DataGridView12.Refresh()

            ' Each pass prints one grid row. LinhasporPagina counts the lines used on this page
            ' and also sets the y position: IniciarCabeçalho + lines × line height.
            While LinhasporPagina < FolhasPrevistas AndAlso TotalLinhaPasou <> 0

                'VARIAVEIS ESTRUTURAIS DE EXIBIÇÃO//////////////////////////////////////////
                StringNomecliente = Nothing

                'VARIAVEL DE EXIBIÇÃO DO DATA
                Datavenda = Nothing

                StringEvento = Nothing
                StringConsumo = Nothing
                Decimalvalor = 0
                Decimaltotal = 0
                'VARIAVEIS DE PERIODO OPCIONAL//////////////////////////////
                StringDataini = Nothing
                StringDatafim = Nothing
                StringTotalformatado = Nothing
                StringTotal = Nothing

                StringNomeProduto = Nothing

                ' Reading past the end of the grid throws, so a failed client read ends this
                ' page's rows.
                Try
                    StringNomecliente = DataGridView12.Rows(lP).Cells("Cliente").Value
                Catch ex As Exception
                    Exit While
                End Try
                StringDocumento = DataGridView12.Rows(lP).Cells("Documento").Value


                FimCardNomes = IniciarCabeçalho + (LinhasporPagina * FontTexto.GetHeight(e.Graphics))


                ' The header is printed only when the client changes and the previous page did not
                ' stop mid-client. When Mesmo is True, the flag is only cleared, and the row
                ' continues the earlier client's table without a new header.
                If Mesmo = False And StringNomecliente <> ClienteAnt Then


                    Dim ls_logo_cabecalho As String = Nothing

                    ls_logo_cabecalho = System.Environment.CurrentDirectory
                    ls_logo_cabecalho = IO.Path.Combine(ls_logo_cabecalho, "logo_empresa", "logo_impressão", "logo.png")
                    ' The logo is read from the process's current directory, so printing fails if
                    ' that file is missing there. The path is joined with the system's separator,
                    ' which the image loader needs (Mono's does not read Windows paths). Tamanho is
                    ' never measured, so its width is 0 and the logo sits at X + 250.
                    Using logo_impressao As Image = Image.FromFile(ls_logo_cabecalho)
                        e.Graphics.DrawImage(logo_impressao, e.MarginBounds.X + CInt(0.5 * (500.0F - Tamanho.Width)), 15, 150, 150)
                    End Using
                    'Titulo
                    Dim titulo_empresa As Font = New Font("Tahoma", 16)

                    e.Graphics.DrawString(RelatorioTitulo, titulo_empresa, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (400 - Tamanho.Width)), 165)

                    e.Graphics.DrawString("Cliente", FontTitulo, Brushes.Black, LinhaAtual - 50, FimCardNomes, New StringFormat)
                    e.Graphics.DrawString(" : " & StringNomecliente, FontTitulo, Brushes.Black, LinhaAtual, FimCardNomes, New StringFormat)
                    ' The header uses 9 lines in all: 2 after Cliente, 2 after Doc., 3 after the
                    ' date range and 2 after the column titles.
                    LinhasporPagina = LinhasporPagina + 2
                    FimCardNomes = IniciarCabeçalho + (LinhasporPagina * FontTexto.GetHeight(e.Graphics))
                    e.Graphics.DrawString("Doc.", FontTitulo, Brushes.Black, LinhaAtual - 50, FimCardNomes, New StringFormat)
                    e.Graphics.DrawString(" : " & StringDocumento, FontTitulo, Brushes.Black, LinhaAtual, FimCardNomes, New StringFormat)
                    LinhasporPagina = LinhasporPagina + 2
                    FimCardNomes = IniciarCabeçalho + (LinhasporPagina * FontTexto.GetHeight(e.Graphics))
                    e.Graphics.DrawString("De.", FontTitulo, Brushes.Black, LinhaAtual - 50, FimCardNomes, New StringFormat)

                    ' The period comes from the form's date boxes exactly as typed, not from the
                    ' row data.
                    e.Graphics.DrawString(" : " & Me.fr_dataini.Text, FontTitulo, Brushes.Black, LinhaAtual, FimCardNomes, New StringFormat)
                    e.Graphics.DrawString("A", FontTitulo, Brushes.Black, LinhaAtual + 100, FimCardNomes, New StringFormat)
                    e.Graphics.DrawString(" : " & Me.fr_datafim.Text, FontTitulo, Brushes.Black, LinhaAtual + 120, FimCardNomes, New StringFormat)


                    LinhasporPagina = LinhasporPagina + 3
                    FimCardNomes = IniciarCabeçalho + (LinhasporPagina * FontTexto.GetHeight(e.Graphics))

                    ' The rules above and below the column titles run from 50 left of the left
                    ' margin to 45 right of the right margin.
                    e.Graphics.DrawLine(lapis, LinhaAtual - 50, FimCardNomes - 5, LinhaAtualDatas + 45, FimCardNomes + -5)

                    e.Graphics.DrawString("Data", FontTitulo, Brushes.Black, LinhaAtual - 50, FimCardNomes, New StringFormat)
                    e.Graphics.DrawString("Evento", FontTitulo, Brushes.Black, LinhaAtual + 100, FimCardNomes, New StringFormat)
                    e.Graphics.DrawString("Consumo", FontTitulo, Brushes.Black, LinhaAtual + 350, FimCardNomes, New StringFormat)
                    e.Graphics.DrawString("Valor", FontTitulo, Brushes.Black, LinhaAtual + 600, FimCardNomes, New StringFormat)
                    e.Graphics.DrawLine(lapis, LinhaAtual - 50, FimCardNomes + 20, LinhaAtualDatas + 45, FimCardNomes + 20)

                    ' SubTotal is reset only when a header is printed, so a client that spans
                    ' pages keeps adding to the same subtotal. Pagina goes back to 1 for each new
                    ' client.
                    SubTotal = 0
                    Pagina = 1

                    LinhasporPagina = LinhasporPagina + 2
                Else
                    Mesmo = False
                End If
                ' If the Data cell can't be read as a Date, Datavenda keeps its default value, and
                ' that value is printed.
                Try
                    Datavenda = DataGridView12.Rows(lP).Cells("Data").Value
                Catch ex As Exception

                End Try

                StringEvento = DataGridView12.Rows(lP).Cells("Evento").Value

                StringConsumo = DataGridView12.Rows(lP).Cells("Consumo").Value

                Decimalvalor = DataGridView12.Rows(lP).Cells("Valor").Value

                ' Each row's value is added to both the client subtotal and the report-wide
                ' GrandTotal. GrandTotal is printed only in the ImprimirTotal branch.
                SubTotal += Decimalvalor
                GrandTotal += Decimalvalor


                FimCardNomes = IniciarCabeçalho + (LinhasporPagina * FontTexto.GetHeight(e.Graphics))

                e.Graphics.DrawString(Datavenda.ToString, FontTexto, Brushes.Black, LinhaAtual - 50, FimCardNomes, New StringFormat)

                e.Graphics.DrawString(StringEvento.ToString, FontTexto, Brushes.Black, LinhaAtual + 100, FimCardNomes, New StringFormat)

                e.Graphics.DrawString(StringConsumo.ToString, FontTexto, Brushes.Black, LinhaAtual + 350, FimCardNomes, New StringFormat)
                ' Format with "N2" uses the current culture, so 1234.5 prints as "R$ 1,234.50" or
                ' "R$ 1.234,50".
                e.Graphics.DrawString("R$ " & Format(Decimalvalor, "N2"), FontTexto, Brushes.Black, LinhaAtual + 600, FimCardNomes, New StringFormat)


                ' Moves on one line and one grid row, and records the client just printed so the
                ' look-ahead below can compare against it.
                LinhasporPagina = LinhasporPagina + 1
                lP = lP + 1
                ClienteAnt = StringNomecliente

                ' Looks ahead at the next row. A failed read (no more rows) or a different client
                ' ends this page, which keeps each page to rows of a single client.
                Try
                    StringNomecliente = DataGridView12.Rows(lP).Cells("cliente").Value
                Catch ex As Exception
                    Exit While
                End Try
                If (StringNomecliente <> ClienteAnt) Then
                    Exit While
                End If
                ' When the budget is reached mid-client, Mesmo = True tells the next call to skip
                ' the header and keep the subtotal.
                If LinhasporPagina = FolhasPrevistas Then
                    Mesmo = True
                    Exit While
                End If
            End While

            ' After the loop, StringNomecliente holds the next row's client. If there is no next
            ' row, it still holds the last printed client, so reaching the last row also closes
            ' the client when no single client is chosen.
            If Mesmo = False And (StringNomecliente <> ClienteAnt Or (lP >= TotalLinhaGeral And Me.Cbo_clientes.Text = Nothing)) Then

                ' The subtotal block uses one blank line and the Total line, then moves 2 more
                ' lines down.
                LinhasporPagina = LinhasporPagina + 1
                FimCardNomes = IniciarCabeçalho + (LinhasporPagina * FontTexto.GetHeight(e.Graphics))
                e.Graphics.DrawString("Total", FontTitulo, Brushes.Black, LinhaAtual - 50, FimCardNomes, New StringFormat)
                e.Graphics.DrawString("R$ " & Format(SubTotal, "N2"), FontTitulo, Brushes.Black, LinhaAtual + 600, FimCardNomes, New StringFormat)
                LinhasporPagina = LinhasporPagina + 2
                FimCardNomes = IniciarCabeçalho + (LinhasporPagina * FontTexto.GetHeight(e.Graphics))
                Pagina = 1

            Else
                ' When a client is chosen in Cbo_clientes and the page has room, the client's
                ' total and footer are printed. The method then returns without setting
                ' HasMorePages, so it stays False and printing stops without a grand-total page. A
                ' full page (Mesmo True) fails this test, because LinhasporPagina then equals the
                ' budget.
                If Me.Cbo_clientes.Text <> Nothing And LinhasporPagina < FolhasPrevistas Then
                    LinhasporPagina = LinhasporPagina + 1
                    FimCardNomes = IniciarCabeçalho + (LinhasporPagina * FontTexto.GetHeight(e.Graphics))
                    e.Graphics.DrawString("Total", FontTitulo, Brushes.Black, LinhaAtual - 50, FimCardNomes, New StringFormat)
                    e.Graphics.DrawString("R$ " & Format(SubTotal, "N2"), FontTitulo, Brushes.Black, LinhaAtual + 600, FimCardNomes, New StringFormat)
                    LinhasporPagina = LinhasporPagina + 2
                    FimCardNomes = IniciarCabeçalho + (LinhasporPagina * FontTexto.GetHeight(e.Graphics))
                    Pagina = 1
                    e.Graphics.DrawLine(lapis, LinhaAtual - 50, RodaPe, LinhaAtualVal + 40, RodaPe)

                    e.Graphics.DrawString(DateTime.Now.ToString, FontRodape, Brushes.Black, LinhaAtual, RodaPe + 5, New StringFormat)
                    LinhasporPagina += CInt(FontTexto.GetHeight(e.Graphics))
                    LinhasporPagina = LinhasporPagina + 1
                    e.Graphics.DrawString("Pagina : " & CStr(paginaAtual), FontRodape, Brushes.Black, LinhaAtualVal - 50, RodaPe + 5, New StringFormat)

                    ImprimirTotal = False
                    Exit Sub
                Else
                    ' Otherwise Pagina counts one more page for the current client.
                    Pagina += 1
                End If
            End If

            ' TotalLinhaPasou holds the rows still to print; lP is the cumulative row index.
            TotalLinhaPasou = TotalLinhaGeral - lP
            ' The footer is a rule at the bottom margin, with the current time on the left and
            ' "Pagina : n" near the right. paginaAtual then counts up for the next page.
            e.Graphics.DrawLine(lapis, LinhaAtual - 50, RodaPe, LinhaAtualVal + 40, RodaPe)

            e.Graphics.DrawString(DateTime.Now.ToString, FontRodape, Brushes.Black, LinhaAtual, RodaPe + 5, New StringFormat)
            LinhasporPagina += CInt(FontTexto.GetHeight(e.Graphics))
            LinhasporPagina = LinhasporPagina + 1
            e.Graphics.DrawString("Pagina : " & CStr(paginaAtual), FontRodape, Brushes.Black, LinhaAtualVal - 50, RodaPe + 5, New StringFormat)
            paginaAtual = paginaAtual + 1
            ' HasMorePages stays True even after the last row, so one more call runs.
            ' ImprimirTotal = True sends that call to the grand-total branch.
            If (lP < TotalLinhaGeral) Then
                e.HasMorePages = True
                ImprimirTotal = False
            Else
                e.HasMorePages = True
                ImprimirTotal = True
            End If
            Exit Sub
        Else
            ' The grand-total page holds a single line at y 30 plus one line height, followed by
            ' the footer. Here the footer text is drawn at RodaPe itself, not 5 below it.
            ' HasMorePages = False ends the job.
            IniciarCabeçalho = 30
            LinhasporPagina = LinhasporPagina + 1
            FimCardNomes = IniciarCabeçalho + (LinhasporPagina * FontTexto.GetHeight(e.Graphics))
            e.Graphics.DrawString("Grand Total", FontTitulo, Brushes.Black, LinhaAtual - 50, FimCardNomes, New StringFormat)
            e.Graphics.DrawString("R$ " & Format(GrandTotal, "N2"), FontTitulo, Brushes.Black, LinhaAtual + 600, FimCardNomes, New StringFormat)
            TotalLinhaPasou = TotalLinhaPasou - lP
            e.Graphics.DrawLine(lapis, LinhaAtual - 50, RodaPe, LinhaAtualVal + 40, RodaPe)

            e.Graphics.DrawString(DateTime.Now.ToString, FontRodape, Brushes.Black, LinhaAtual, RodaPe, New StringFormat)
            LinhasporPagina += CInt(FontTexto.GetHeight(e.Graphics))
            LinhasporPagina = LinhasporPagina + 1
            e.Graphics.DrawString("Pagina : " & CStr(paginaAtual), FontRodape, Brushes.Black, LinhaAtualVal - 50, RodaPe, New StringFormat)
            e.HasMorePages = False

        End If

        Finally
            lapis.Dispose()
            FontTitulo.Dispose()
            FontRelatorio.Dispose()
            FontGrandtotal.Dispose()
            FontRodape.Dispose()
            FontTexto.Dispose()
        End Try



    End Sub

    ''' <summary>
    ''' Has no body, so the shared print fields keep whatever values the last page call left in
    ''' them.
    ''' </summary>
    Private Sub End_Print(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
    End Sub

    ''' <summary>
    ''' Deletes every jogadores_ranking row whose jr_rk_id matches the ranking chosen in
    ''' Cbo_Id_ranking. Blank or whitespace-only text exits at once.
    ''' </summary>
    Private Sub Gravar_Jogadores_Ranking()
        If Trim(Cbo_Id_ranking.Text) = Nothing Then Exit Sub
        Dim int_pos_id_ranking As Integer = Nothing
        Dim lArray() As String

        Dim comando As MySqlCommand
        Try

            ' The combo text must look like "name-id", and the id is read from the part after the
            ' last "-". For example, "Liga-12" gives 12. Text without a "-" or without a number
            ' exits without a message.
            lArray = Cbo_Id_ranking.Text.Split("-")
            int_pos_id_ranking = CInt(lArray(Math.Max(lArray.Length - 1, 1)))

        Catch ex As Exception
            Exit Sub
        End Try

        ' The shared connection is closed before Open, so Open always runs on a closed connection,
        ' whatever state an earlier caller left it in. Opening an already open MySqlConnection
        ' throws.
        comando = connection.CreateCommand

        connection.Close()
        connection.Open()

        comando.CommandText = "DELETE FROM jogadores_ranking where jr_rk_id=" & int_pos_id_ranking & " "

        ' A failed delete shows the server message and closes the connection. Success closes it
        ' too, so the connection ends closed on both paths.
        Try
            comando.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            'falha na atualização 
            connection.Close()
            Exit Sub
        End Try

        connection.Close()

    End Sub


    ''' <summary>
    ''' Prepares the payment-type report. It rebuilds DataGridView12 as seven read-only columns,
    ''' splits the date boxes into day, month and year fields, and gathers the selected payment-type
    ''' ids and the checked cash-type codes into comma lists in form fields. It calls
    ''' RelTipoPagamento only when at least one cash type is checked.
    ''' </summary>
    Private Sub RelatoriosTipoPagamentos()

        ' DataSource is cleared first because ColumnCount can't be set on a data-bound
        ' DataGridView; doing so throws InvalidOperationException.
        DataGridView12.DataSource = Nothing
        Me.DataGridView12.Enabled = True

        Me.DataGridView12.ReadOnly = True
        DataGridView12.ColumnCount = 7
        DataGridView12.Columns(0).Name = "NOME"
        DataGridView12.Columns(0).Width = 250
        DataGridView12.Columns(0).ReadOnly = True
        DataGridView12.Columns(1).Name = "MÓDULO"
        DataGridView12.Columns(1).Width = 250
        DataGridView12.Columns(1).ReadOnly = True
        DataGridView12.Columns(2).Name = "DATA"
        DataGridView12.Columns(2).Width = 250
        DataGridView12.Columns(2).ReadOnly = True
        DataGridView12.Columns(3).Name = "Tipo pagamento"
        DataGridView12.Columns(3).Width = 250
        DataGridView12.Columns(3).ReadOnly = True
        DataGridView12.Columns(4).Name = "VALOR"
        DataGridView12.Columns(4).Width = 250
        DataGridView12.Columns(4).ReadOnly = True
        ' VALOR, Val.Financeiro and Total use N2, so their numeric cells show two decimals.
        DataGridView12.Columns(4).DefaultCellStyle.Format = "N2"

        DataGridView12.Columns(5).Name = "Val.Financeiro"
        DataGridView12.Columns(5).Width = 250
        DataGridView12.Columns(5).ReadOnly = True
        DataGridView12.Columns(5).DefaultCellStyle.Format = "N2"
        DataGridView12.Columns(6).Name = "Total"
        DataGridView12.Columns(6).Width = 250
        DataGridView12.Columns(6).ReadOnly = True
        DataGridView12.Columns(6).DefaultCellStyle.Format = "N2"
        dataini = Me.fr_dataini.Text
        datafim = Me.fr_datafim.Text
        ' The fixed positions expect dd/MM/yyyy-shaped text: characters 0-1 are the day, 3-4 the
        ' month and 6-9 the year. Text shorter than 10 characters throws
        ' ArgumentOutOfRangeException, which is not caught here.
        dia_ini = dataini.Substring(0, 2)
        mes_ini = dataini.Substring(3, 2)
        ano_ini = dataini.Substring(6, 4)

        dia_fim = datafim.Substring(0, 2)
        mes_fim = datafim.Substring(3, 2)
        ano_fim = datafim.Substring(6, 4)

        Me.Txt_Total_Cta.Text = "0,00"
        mo_tipo_pag = Nothing
        Dim comando As MySqlCommand = connection5.CreateCommand
        Dim Reader As MySqlDataReader = Nothing
        ' Uses the same close-then-open pattern on connection5.
        connection5.Close()
        connection5.Open()

        If CbxPagoFech.Text = "TODOS" Or Trim(CbxPagoFech.Text) = Nothing Then
            comando.CommandText = "SELECT * FROM tipospagamentos"
        Else
            comando.CommandText = "SELECT * FROM tipospagamentos WHERE tp_descricao = @tp_descricao "
            comando.Parameters.AddWithValue("@tp_descricao", CbxPagoFech.Text)

        End If

        ' A query failure shows the message and closes the connection. mo_tipo_pag is left as
        ' Nothing, and RelTipoPagamento is not called.
        Try
            Reader = comando.ExecuteReader

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            'falha na atualização 
            connection5.Close()
            Exit Sub
        End Try
        ' Builds mo_tipo_pag as a comma list of ids; for example, ids 2, 5 and 7 give "2,5,7". A
        ' DBNull tp_id leaves TipoPagID at its previous value, which is then appended again. When
        ' no rows come back, mo_tipo_pag stays Nothing.
        While Reader.Read()

            If Not IsDBNull(Reader.Item("tp_id")) Then
                TipoPagID = CInt(Reader.Item("tp_id"))

            End If
            If Trim(mo_tipo_pag) = Nothing Then
                mo_tipo_pag = CInt(TipoPagID)
            Else
                mo_tipo_pag = mo_tipo_pag & "," & CInt(TipoPagID)
            End If

        End While
        ' Closing the connection also ends the open reader.
        connection5.Close()
        ' tipo_rel gets each checked cash type as a single-quoted code, joined by commas in M, F,
        ' T order. For example, M and T checked give "'M','T'".
        tipo_rel = Nothing
        If ChkCxM.Checked = True Then
            If Trim(tipo_rel) = Nothing Then
                tipo_rel = "'M'"
            Else
                tipo_rel = tipo_rel & "," & "'M'"
            End If
        End If
        If ChkCxF.Checked = True Then

            If Trim(tipo_rel) = Nothing Then
                tipo_rel = "'F'"
            Else
                tipo_rel = tipo_rel & "," & "'F'"
            End If

        End If
        If ChkCxT.Checked = True Then
            If Trim(tipo_rel) = Nothing Then
                tipo_rel = "'T'"
            Else
                tipo_rel = tipo_rel & "," & "'T'"
            End If
        End If
        ' When no cash type is checked, nothing runs and the grid keeps its empty columns.
        If Trim(tipo_rel) <> Nothing Then
            RelTipoPagamento()
        End If

    End Sub

    Private Sub ChkTipoPag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTipoPag.CheckedChanged
        If ChkTipoPag.Checked = True Then
            Me.GbxRelatorioPresenca.Visible = False
            Me.ChkCxCAnalitico.Visible = False
            Me.Chk_NaoCompensados.Checked = False

            Me.CbxPagoFech.Enabled = True
            ' With blank text, RelatoriosTipoPagamentos selects every payment type until one is
            ' chosen.
            Me.CbxPagoFech.Text = Nothing
            Me.Lbl_seleccionado.Text = "TIPOS DE PAGAMENTOS"
            ' If Chk_AcoaSocial was checked, unchecking it runs its handler, whose Else branch
            ' disables the date boxes. The Enabled = True settings below turn them back on, so
            ' they must stay after this line.
            Me.Chk_AcoaSocial.Checked = False
            Me.Chk_divida_jogadores.Checked = False
            Me.Panel_Ranking.Visible = False
            Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = True
            Me.Panel_Divida_jogadores.Visible = True

            Me.Busca_cliente_todos()
            Me.Cbo_Id_ranking.Enabled = False
            Me.Cbo_Produtos.Enabled = False
            DataGridView12.Columns.Clear()
            Me.fr_bar_9.Checked = False
            Me.chkRanking.Checked = False
            Me.fr_ficha_9.Checked = False
            Me.fr_torneio_9.Checked = False
            Me.fr_resumo.Checked = False
            Me.Cbo_torneios.Enabled = False
            Me.Cbo_jogadores.Enabled = False
            Me.Chk_movimentacao.Checked = False
            Me.fr_dataini.Enabled = True
            Me.fr_datafim.Enabled = True
            Me.Chk_caixa.Checked = False
            Me.ChkCxM.Visible = True
            Me.ChkCxF.Visible = True
            Me.ChkCxT.Visible = True
            Me.ChkCxC.Visible = False
            Me.ChkCxTodos.Visible = True
            Me.ChkAssociados.Checked = False
            Me.ChkConsumoJog.Checked = False
            ' The date boxes are enabled again after further unchecks, whose CheckedChanged
            ' handlers run first.
            Me.fr_dataini.Enabled = True
            Me.fr_datafim.Enabled = True
            Me.chk_Vale.Checked = False
            Me.RelatorioSToolStripMenuItem.Visible = True
            Me.ImprimirToolStripMenuItem.Visible = False
        Else
            Me.CbxPagoFech.Enabled = False
            Me.Cbo_Produtos.Enabled = False
            Me.Cbo_Id_ranking.Enabled = False
            Me.Cbo_Id_ranking.Text = Nothing
            Me.fr_dataini.Enabled = False
            Me.fr_datafim.Enabled = False
            Me.Cbo_torneios.Enabled = False
            Me.Cbo_torneios.Text = Nothing
            Me.Cbo_jogadores.Enabled = False
            Me.Cbo_jogadores.Text = Nothing
            Me.chkRanking.ForeColor = Color.Black
            Me.LblRanking.BackColor = Color.Transparent
            Me.LblTorneio.BackColor = Color.Transparent
            Me.LblJogador.BackColor = Color.Transparent
        End If

    End Sub

    ''' <summary>
    ''' Checking the box switches the form to the social-action report. It hides every cash-type
    ''' box, resets Txt_Total_Cta to zero in the current culture's currency format, and leaves the
    ''' client combo empty but enabled. Unchecking the box disables and clears the ranking,
    ''' tournament and player controls.
    ''' </summary>
    Private Sub Chk_AcoaSocial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_AcoaSocial.CheckedChanged
        If Chk_AcoaSocial.Checked = True Then
            Me.ChkHistoricoDeEntrada.Checked = False
            Me.ChkJackPot.Checked = False
            Me.GbxRelatorioPresenca.Visible = False
            Me.ChkCxCAnalitico.Visible = False
            Me.Chk_NaoCompensados.Checked = False
            Me.ChkAssociados.Checked = False
            Me.Chk_movimentacao.Checked = False
            Me.chk_Vale.Checked = False
            Me.Panel_Ranking.Visible = False
            ' Unchecking ChkTipoPag runs that handler's Else branch, which disables the date boxes
            ' and clears the ranking, tournament and player combos. The date boxes are enabled
            ' again further down, so that must happen after this line.
            Me.ChkTipoPag.Checked = False
            Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = True
            Me.Panel_Divida_jogadores.Visible = True
            Me.Lbl_seleccionado.Text = "AÇÃO SOCIAL"
            Me.Busca_cliente_todos()
            Me.Cbo_Id_ranking.Enabled = False
            Me.Cbo_Produtos.Enabled = False
            DataGridView12.Columns.Clear()
            Me.fr_bar_9.Checked = False
            Me.chkRanking.Checked = False
            Me.fr_ficha_9.Checked = False
            Me.fr_torneio_9.Checked = False
            Me.fr_resumo.Checked = False
            Me.Cbo_torneios.Enabled = False
            Me.Cbo_jogadores.Enabled = False
            Me.Chk_divida_jogadores.Checked = False
            Me.Chk_caixa.Checked = False
            ' The client combo is emptied and disabled here, then enabled again further down, so
            ' it ends empty and usable.
            Me.Cbo_clientes.Text = Nothing
            Me.Cbo_clientes.Enabled = False
            Me.ChkCxM.Visible = False
            Me.ChkCxF.Visible = False
            Me.ChkCxT.Visible = False
            Me.ChkCxC.Visible = False
            Me.ChkConsumoJog.Checked = False
            Me.ChkCxTodos.Visible = False
            Me.Txt_Total_Cta.Text = FormatCurrency("0,00")
            Me.Cbo_clientes.Enabled = True
            Me.fr_dataini.Enabled = True
            Me.fr_datafim.Enabled = True
            Me.RelatorioSToolStripMenuItem.Visible = True
            Me.ImprimirToolStripMenuItem.Visible = False
        Else
            Me.Cbo_Produtos.Enabled = False
            Me.Cbo_Id_ranking.Enabled = False
            Me.Cbo_Id_ranking.Text = Nothing
            Me.fr_dataini.Enabled = False
            Me.fr_datafim.Enabled = False
            Me.Cbo_torneios.Enabled = False
            Me.Cbo_torneios.Text = Nothing
            Me.Cbo_jogadores.Enabled = False
            Me.Cbo_jogadores.Text = Nothing
            Me.chkRanking.ForeColor = Color.Black
            Me.LblRanking.BackColor = Color.Transparent
            Me.LblTorneio.BackColor = Color.Transparent
            Me.LblJogador.BackColor = Color.Transparent
        End If

    End Sub

End Class
