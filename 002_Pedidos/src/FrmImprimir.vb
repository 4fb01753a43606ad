' Splits the lines of an order grid by the printer chosen for each line, then prints one ticket
' per printer. On load, PreencherDT copies the grid into a DataTable and collects the distinct
' printers. BtnImpressao_Click then filters that table's view once per printer and calls
' PrintPedido.Print. PrintPage draws the ticket header, the item lines and a footer. The fields
' QtdLinha, LinhaPasar and AtualPage carry the paging position between PrintPage calls, so each
' trigger resets them before Print. BuscarImpresoras fills the printer combo column from the
' impressora table, and clicking column 6 prints just that row's printer group.
Imports MySql.Data.MySqlClient

Public Class FrmImprimir

    ''' <summary>
    ''' One row per grid line, with the printer address and printer name split out of the combo
    ''' text. It is the source of the filtered views that get printed.
    ''' </summary>
    Private dt As DataTable = New DataTable
    Private dar As DataRow
    ''' <summary>
    ''' Parallel arrays of distinct printer addresses and names, each with 51 slots (0 to 50). They
    ''' are filled from index 0 with no gaps, so the first Nothing slot marks the end of the list.
    ''' </summary>
    Dim GrupoImpresora(50) As String
    Dim GrupoImpresoraNome(50) As String
    ''' <summary>
    ''' Holds dt.DefaultView as its DataSource, so each print trigger can get back the same view and
    ''' re-filter it.
    ''' </summary>
    Dim Dgv As DataGridView = New DataGridView
    Dim cmd As MySqlCommand = Nothing
    Dim DR As MySqlDataReader = Nothing
    Dim Pagenumber As Integer = 0
    Dim ImpNome As String = String.Empty
    ''' <summary>
    ''' QtdLinha (rows to print), LinhaPasar (next row to print) and AtualPage (page index, where 0
    ''' means the header is drawn) are shared with PrintPage and must be reset before every Print
    ''' call.
    ''' </summary>
    Dim QtdLinha As Integer = 0
    Dim AtualPage As Integer = 0
    Dim codmat As Long = 0
    Dim nomemat As String = String.Empty
    Dim statusmat As String = String.Empty
    Dim compra As Decimal = 0
    Dim troco As Decimal = 0
    Dim venda As Decimal = 0
    Dim fr_tot_ger As Decimal = 0
    Dim fr_tot_pag As Decimal = 0
    Dim fr_tot_dev As Decimal = 0
    Dim fr_tot_rec As Decimal = 0
    Dim valor_pag As Decimal = 0
    Dim total As Decimal = 0
    Dim LinhaPasar As Integer = 0
    ''' <summary>
    ''' Set when an edit begins or a cell's content is clicked, and read when the edit ends to
    ''' decide whether the table must be rebuilt.
    ''' </summary>
    Dim LinhaEdit As Integer = 0
    Dim ColunaEdit As Integer = 0

    Private Sub FrmImprimir_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dgv_Imprimir.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv_Imprimir.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv_Imprimir.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv_Imprimir.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv_Imprimir.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv_Imprimir.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        Dgv_Imprimir.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

        Try
            DgvLancaPrint.Rows.Clear()

        Catch ex As Exception

        End Try
        Try
            DgvLancaPrint.Rows.Clear()

        Catch ex As Exception

        End Try

        dt = New DataTable
        PreencherDT()
        ' Printing starts at once, with no user click, and the form closes after every printer
        ' group has been sent.
        BtnImpressao_Click(sender, e)
        Me.Close()

    End Sub
    ''' <summary>
    ''' Rebuilds dt and the printer group arrays from the current grid contents. It runs on load and
    ''' again after a column-5 edit.
    ''' </summary>
    Private Sub PreencherDT()

        Try
            ' When the sort succeeds, descending order puts rows with a chosen printer ahead of
            ' rows whose combo is blank. Any sort error is ignored.
            Dgv_Imprimir.Sort(Dgv_Imprimir.Columns("ClmCboImpresora"), System.ComponentModel.ListSortDirection.Descending)

        Catch ex As Exception

        End Try

        dt.Clear()
        ' On later calls the first Add throws because the column already exists. That is caught,
        ' so the schema is kept, and dt.Clear above has emptied only the rows.
        Try
            dt.Columns.Add("Produto", GetType(String))
            dt.Columns.Add("Quantidade", GetType(Decimal))
            dt.Columns.Add("Preco", GetType(Decimal))
            dt.Columns.Add("Total", GetType(Decimal))
            dt.Columns.Add("ImpNome", GetType(String))
            dt.Columns.Add("Impressora", GetType(String))


        Catch ex As Exception

        End Try
        Dim i As Integer = 0
        ' Only the address array is cleared. The stale names are harmless because readers stop at
        ' the first empty address slot.
        Array.Clear(GrupoImpresora, 0, 50)
        For f As Integer = 0 To Dgv_Imprimir.RowCount - 1

            dar = dt.NewRow

            dar("Produto") = Dgv_Imprimir.Rows(f).Cells("ClmProdutos").Value
            dar("Quantidade") = Dgv_Imprimir.Rows(f).Cells("ClmQuantidade").Value
            dar("Preco") = Dgv_Imprimir.Rows(f).Cells("ClmPreco").Value
            dar("Total") = Dgv_Imprimir.Rows(f).Cells("ClmTotal").Value
            Dim Impressora As String = Nothing
            Dim ImpNomeLocal As String = Nothing
            ' The combo text has the form "name (address) - code". For "Bar (PRN1) - 3",
            ' Impressora becomes "PRN1" and ImpNomeLocal becomes "Bar". A blank combo leaves both
            ' as Nothing.
            If Trim(CStr(Dgv_Imprimir.Rows(f).Cells("ClmCboImpresora").Value)) <> Nothing Then
                Impressora = Split(CStr(Dgv_Imprimir.Rows(f).Cells("ClmCboImpresora").Value), " (")(1)
                Impressora = Split(Impressora, ")")(0)
                ImpNomeLocal = Split(CStr(Dgv_Imprimir.Rows(f).Cells("ClmCboImpresora").Value), " (")(0)

            End If

            ' A row with no printer never starts a group: Contains(Nothing) is true while any slot
            ' is still empty. Duplicate addresses are also skipped, so each printer is listed
            ' once.
            If Not GrupoImpresora.Contains(Impressora) Then
                ' Only 51 slots exist, so a 52nd distinct printer would index past the end of the
                ' array.
                GrupoImpresora(i) = Impressora
                GrupoImpresoraNome(i) = ImpNomeLocal
                i = i + 1
            End If

            dar("ImpNome") = ImpNomeLocal
            dar("Impressora") = Impressora

            dt.Rows.Add(dar)
        Next

        Dgv.DataSource = dt.DefaultView
        LblQtdRegistro.Text = CStr(Dgv_Imprimir.RowCount)
    End Sub
    ''' <summary>
    ''' Loads the printer list into the combo column, using the same "name (address) - code" text
    ''' that PreencherDT and the content-click handler parse.
    ''' </summary>
    Public Sub BuscarImpresoras()
        Dim cmd As MySqlCommand = MetodoConexao.connection3.CreateCommand
        Dim DR As MySqlDataReader = Nothing

        MetodoConexao.connection3.Close()
        MetodoConexao.connection3.Open()

        cmd.CommandText = "Select concat(imp_nome,' (',Imp_endere_red,')',' - ',imp_codigo) as impressora from impressora order by imp_nome "

        Try
            DR = cmd.ExecuteReader()
        Catch ex As Exception

            MsgBox(ex.Message)
            Return
        End Try

        Try
            ClmCboImpresora.Items.Clear()
        Catch ex As Exception

        End Try
        ' The whole grid is made editable first, and the five columns below are then locked again,
        ' so only the remaining columns, including the printer combo, accept edits.
        Dgv_Imprimir.ReadOnly = False


        ClmCboImpresora.Items.Add("") ' ''insere um espaço, para ser a primeira opção de escolha da impressora

        While DR.Read()
            If Not IsDBNull(DR("impressora")) Then
                ClmCboImpresora.Items.Add(DR("impressora"))
            End If
        End While

        cmd.Dispose()
        cmd = Nothing
        MetodoConexao.connection3.Close()

        Dgv_Imprimir.Columns("Column1").ReadOnly = True
        Dgv_Imprimir.Columns("ClmProdutos").ReadOnly = True
        Dgv_Imprimir.Columns("ClmQuantidade").ReadOnly = True
        Dgv_Imprimir.Columns("ClmPreco").ReadOnly = True
        Dgv_Imprimir.Columns("ClmTotal").ReadOnly = True
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Close()
    End Sub
    ''' <summary>
    ''' Prints only when a card number is entered and the client text is neither blank nor "0".
    ''' </summary>
    Private Sub ImprimirPedidoAnteriores()

        If Trim(Frm_Transacao_garcao.Txt_Cartão.Text) = Nothing Then
            Return
        End If

        If Trim(Frm_Transacao_garcao.Cbo_Nome_Cliente.Text) = Nothing Or Trim(Frm_Transacao_garcao.Cbo_Nome_Cliente.Text) = "0" Then
            MsgBox("Numero Cartão não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
        Else
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            cmd = MetodoConexao.connection.CreateCommand
            DR = Nothing
            ' Parameters restrict the query to the current card, cashier session and waiter
            ' number. Grouping by mo_id yields one row per movement.
            cmd.CommandText = "select mo_codmat as Codigo ,ma_nome as Nome ,cast(mo_quantidade as DECIMAL(10,0)) as Quantidade ,
              cast(mo_valor*mo_quantidade as DECIMAL(10,2)) as Valor,mo_entregue as Entregue, mo_id as Id, mo_tipo_pag ,mo_pago,mo_entrada,mo_rebuy,mo_addon,mo_desc from movimento,material where mo_codmat = ma_codmat and ma_status = 'M'  and mo_ma_status = 'M' and mo_cartao = @cartao and mo_cx_id = @caixa_id and mo_numero_garcom=@numero_garcom  group by mo_id order by mo_id"
            cmd.Parameters.AddWithValue("@cartao", Frm_Transacao_garcao.Txt_Cartão.Text)
            cmd.Parameters.AddWithValue("@caixa_id", Frm_Transacao_garcao.caixa_id)
            cmd.Parameters.AddWithValue("@numero_garcom", Frm_Transacao_garcao.mo_numero_garcom)

            Try
                DR = cmd.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Return
            End Try
            ' Restarts at the header page before printing.
            AtualPage = 0
            PrintPedido.Print()
            DR.Close()
            MetodoConexao.connection.Close()
            Frm_espera.Close()

        End If
    End Sub
    ''' <summary>
    ''' Prints one job per printer group, in the order the groups were found in PreencherDT.
    ''' </summary>
    Private Sub BtnImpressao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImpressao.Click

        For i As Integer = 0 To GrupoImpresora.Count - 1

            ' The first empty slot ends the list, because groups are stored with no gaps.
            If GrupoImpresora(i) = Nothing Then
                Return
            End If

            Try
                DgvLancaPrint.DataSource = Nothing
                DgvLancaPrint.Rows.Clear()


            Catch ex As Exception

            End Try

            ImpNome = Nothing

            ' This is the same DataView object as dt.DefaultView, so the RowFilter stays applied
            ' after the loop ends.
            Dim dv As DataView = Dgv.DataSource

            ' The filter compares the whole printer address, so "PRN1" does not match "PRN10".
            dv.RowFilter = " Impressora = '" & GrupoImpresora(i) & "'"

            DgvLancaPrint.DataSource = dv
            ' The row count and cursors must be reset for each group, or PrintPage would continue
            ' from the previous group's position.
            QtdLinha = DgvLancaPrint.RowCount
            AtualPage = 0

            LinhaPasar = 0

            ' The printer is selected by the address part. The name part only appears in the
            ' ticket header.
            PrintPedido.PrinterSettings.PrinterName = GrupoImpresora(i)
            ImpNome = GrupoImpresoraNome(i)
            ' A group whose name part is empty is skipped without printing.
            If ImpNome <> Nothing Then
                Try
                    PrintPedido.Print()
                Catch ex As System.Drawing.Printing.InvalidPrinterException
                    MsgBox(ex.Message, MsgBoxStyle.Information, "ERRO")

                End Try
            End If

        Next
    End Sub
    ''' <summary>
    ''' Runs once per page. AtualPage selects header versus continuation layout, and LinhaPasar
    ''' resumes from where the previous page stopped.
    ''' </summary>
    Private Sub PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintPedido.PrintPage

        Dim mensagem As String = Nothing
        Dim fonteCabecalho As New Font("Arial", 12)
        Dim tamanhoString As SizeF
        Dim LeftDistance As Integer = 0
        Dim Cabecalho As Integer = 0
        Cabecalho = 30
        LeftDistance = 100
        Dim TotalAltura As Integer = 0
        Dim PosicaoY As Single = 0
        Dim Contagem As Integer = 0
        Dim Quantidade As Integer = 0
        Dim fontePedido As New Font("Arial", 9, FontStyle.Bold)
        Dim fonteItemLista As New Font("Arial", 9)

        Dim CtrMargemEsq As Single = e.MarginBounds.Left
        ' On the first page, item lines start 80 units below the top margin, under the header.
        Dim CtrMargemSup As Single = e.MarginBounds.Top + 80

        Dim Preco As Decimal

        If AtualPage = 0 Then

            mensagem = Date.Now
            tamanhoString = e.Graphics.MeasureString(mensagem, fonteCabecalho)
            ' The text is centred on MarginBounds.X + LeftDistance/2. With X = 100, LeftDistance =
            ' 90 and a width of 60, it is drawn at 100 + 0.5*(90-60) = 115, so it spans 115 to 175
            ' around a centre of 145.
            e.Graphics.DrawString(mensagem, fonteCabecalho, Brushes.Black, e.MarginBounds.X + 0.5 * (LeftDistance - tamanhoString.Width), Cabecalho)
            Cabecalho = Cabecalho + 20
            LeftDistance = 90

            fonteCabecalho = New Font("Arial", 12, FontStyle.Bold)
            mensagem = Frm_Logim_garcom.Nome_empresa
            tamanhoString = e.Graphics.MeasureString(mensagem, fonteCabecalho)
            e.Graphics.DrawString(mensagem, fonteCabecalho, Brushes.Black, e.MarginBounds.X + 0.5 * (LeftDistance - tamanhoString.Width), Cabecalho)
            Cabecalho = Cabecalho + 20
            LeftDistance = 90

            fonteCabecalho = New Font("Arial", 12, FontStyle.Bold)
            mensagem = "PEDIDO(S)"
            tamanhoString = e.Graphics.MeasureString(mensagem, fonteCabecalho)
            e.Graphics.DrawString(mensagem, fonteCabecalho, Brushes.Black, e.MarginBounds.X + 0.5 * (LeftDistance - tamanhoString.Width), Cabecalho)
            Cabecalho = Cabecalho + 20

            mensagem = "Impressora : " & ImpNome
            tamanhoString = e.Graphics.MeasureString(mensagem, fonteCabecalho)
            e.Graphics.DrawString(mensagem, fonteCabecalho, Brushes.Black, e.MarginBounds.X + 0.5 * (LeftDistance - tamanhoString.Width), Cabecalho)
            Cabecalho = Cabecalho + 30
            Dim test As String = Frm_Transacao_garcao.Cbo_Nome_Cliente.Text
            ' The client text is "nickname-name - card", or "name - card" without a nickname: the
            ' card part is dropped before the name is taken, so it is never printed as the name.
            Dim numero_Cliente As String = Split(test, "-")(0)
            ' Appending "-" guarantees that index 1 exists. "AB-CD - 12" gives "AB-CD-", so the
            ' name is "CD". "CD - 12" gives "CD-", so the name is "".
            Dim nome_Cliente As String = Split(Split(test, " - ")(0) & "-", "-")(1)

            fonteCabecalho = New Font("Arial", 12, FontStyle.Bold)
            mensagem = "CLIENTE"
            tamanhoString = e.Graphics.MeasureString(mensagem, fonteCabecalho)
            e.Graphics.DrawString(mensagem, fonteCabecalho, Brushes.Black, e.MarginBounds.X + 0.5 * (LeftDistance - tamanhoString.Width), Cabecalho)
            Cabecalho = Cabecalho + 15

            fonteCabecalho = New Font("Arial", 10)
            Try
                ' Substring throws for text under 17 characters, which is caught, so only text of
                ' 17 or more characters is cut to 17 and gets "..".
                numero_Cliente = numero_Cliente.Substring(0, 17) & ".."
            Catch ex As Exception

            End Try

            mensagem = "(" & Frm_Transacao_garcao.Txt_Cartão.Text & ") " & numero_Cliente & " - " & nome_Cliente
            tamanhoString = e.Graphics.MeasureString(mensagem, fonteCabecalho)
            e.Graphics.DrawString(mensagem, fonteCabecalho, Brushes.Black, e.MarginBounds.X + 0.5 * (LeftDistance - tamanhoString.Width), Cabecalho)
            Cabecalho = Cabecalho + 30
            'recibo
            e.Graphics.DrawString("Qtd.", fontePedido, Brushes.Black, CtrMargemEsq - 70, Cabecalho, New StringFormat)
            e.Graphics.DrawString("Produto(s)", fontePedido, Brushes.Black, CtrMargemEsq - 40, Cabecalho, New StringFormat)
            e.Graphics.DrawString("Valor R$", fontePedido, Brushes.Black, CtrMargemEsq + 100, Cabecalho, New StringFormat)

            Cabecalho = Cabecalho + 20
        Else
            ' Continuation pages skip the header, and their item lines start 30 units from the top
            ' of the page.
            CtrMargemSup = Cabecalho
        End If

        ' Sets the number of item lines per page, minus 9 lines reserved. For example, a margin
        ' height of 900 with a line height of 15 gives 60 - 9 = 51 lines.
        TotalAltura = e.MarginBounds.Height / fonteItemLista.GetHeight(e.Graphics) - 9

        While Contagem < TotalAltura
            If QtdLinha = 0 Then
                Exit While

            Else

                ' LinhaPasar is a field, so it keeps its value between pages and stops the loop
                ' once every filtered row has been drawn.
                If QtdLinha = LinhaPasar Then
                    Exit While
                End If

                ' CInt rounds the quantity to a whole number. The unit price, not the line total,
                ' is what gets printed.
                Quantidade = CInt(DgvLancaPrint.Rows(LinhaPasar).Cells("Quantidade").Value)
                nomemat = CStr(DgvLancaPrint.Rows(LinhaPasar).Cells("Produto").Value)
                Preco = CDec(DgvLancaPrint.Rows(LinhaPasar).Cells("Preco").Value)

                PosicaoY = CtrMargemSup + (Contagem * fonteItemLista.GetHeight(e.Graphics))

                'recibo
                e.Graphics.DrawString(Quantidade.ToString, fonteItemLista, Brushes.Black, CtrMargemEsq - 70, PosicaoY, New StringFormat)
                Try
                    ' Names longer than 15 characters are cut to 15. Shorter names make Substring
                    ' throw, and the catch then draws the whole name.
                    e.Graphics.DrawString(nomemat.ToString.Substring(0, 15), fonteItemLista, Brushes.Black, CtrMargemEsq - 40, PosicaoY, New StringFormat) '''
                Catch ex As Exception
                    e.Graphics.DrawString(nomemat.ToString, fonteItemLista, Brushes.Black, CtrMargemEsq - 40, PosicaoY, New StringFormat) '''
                End Try

                e.Graphics.DrawString("R$ " & Preco.ToString, fonteItemLista, Brushes.Black, CtrMargemEsq + 100, PosicaoY, New StringFormat)

                Contagem = Contagem + 1
                LinhaPasar += 1

            End If
        End While

        ' A full page asks for another page. If the remaining rows exactly fill a page, the next
        ' page has no rows left and prints only the footer.
        If Contagem >= TotalAltura Then

            e.HasMorePages = True

            AtualPage += 1

        Else 'recibo

            ' With no rows printed, PosicaoY is still 0, so the footer starts 30 units from the
            ' top of the page.
            PosicaoY += 30

            mensagem = "__________________________________"
            e.Graphics.DrawString(mensagem, fonteItemLista, Brushes.Black, CtrMargemEsq - 70, PosicaoY, New StringFormat)

            PosicaoY += 15

            mensagem = "Garçom : " & Frm_Transacao_garcao.CboGarcom.Text
            e.Graphics.DrawString(mensagem, fonteItemLista, Brushes.Black, CtrMargemEsq - 70, PosicaoY, New StringFormat)

            PosicaoY += 8

            mensagem = "__________________________________"
            e.Graphics.DrawString(mensagem, fonteItemLista, Brushes.Black, CtrMargemEsq - 70, PosicaoY, New StringFormat)

            'Defina a imagem do cabeçalho e rodapé
            Cabecalho = PosicaoY + 30

            ' The logo is read from a folder under the current directory. If the file is missing
            ' or unreadable, the exception is swallowed and the ticket prints without it.
            Try
                Dim Caminho_logo_empresa As String = ""
                Caminho_logo_empresa = System.Environment.CurrentDirectory
                Caminho_logo_empresa &= "\logo_empresa\logo_impressão\logo.png"
                Dim largura As Integer = 75
                Dim altura As Integer = 50
                Using logo As Image = Image.FromFile(Caminho_logo_empresa)
                    ' The logo's x position is LeftDistance: 90 when the header was drawn on this
                    ' call, otherwise 100.
                    e.Graphics.DrawImage(logo, LeftDistance, Cabecalho, largura, altura)
                End Using

            Catch ex As Exception

            End Try



            e.HasMorePages = False

        End If

    End Sub

    Private Sub Dgv_Imprimir_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles Dgv_Imprimir.CellBeginEdit
        LinhaEdit = Dgv_Imprimir.CurrentCell.RowIndex
        ColunaEdit = Dgv_Imprimir.CurrentCell.ColumnIndex
    End Sub

    ''' <summary>
    ''' Only edits in column index 5 rebuild dt and the printer groups. Other edits leave the
    ''' prepared print data as it was.
    ''' </summary>
    Private Sub Dgv_Imprimir_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_Imprimir.CellEndEdit
        If ColunaEdit = 5 Then
            PreencherDT()
        End If

    End Sub

    ''' <summary>
    ''' If there is no current cell, the handler returns early.
    ''' </summary>
    Private Sub Dgv_Imprimir_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgv_Imprimir.CellContentClick
        Try
            LinhaEdit = Dgv_Imprimir.CurrentCell.RowIndex
        Catch ex As Exception
            Return
        End Try

        ColunaEdit = Dgv_Imprimir.CurrentCell.ColumnIndex

        ' A click in column 6 prints only the clicked row's printer group, using the same
        ' reset-filter-print sequence as BtnImpressao_Click.
        If ColunaEdit = 6 Then
            Dim Impressora As String = Nothing
            Dim imp_nome As String = Nothing

            If Trim(CStr(Dgv_Imprimir.Rows(LinhaEdit).Cells("ClmCboImpresora").Value)) <> Nothing Then
                Impressora = Split(CStr(Dgv_Imprimir.Rows(LinhaEdit).Cells("ClmCboImpresora").Value), " (")(1)
                Impressora = Split(Impressora, ")")(0)
                imp_nome = Split(CStr(Dgv_Imprimir.Rows(LinhaEdit).Cells("ClmCboImpresora").Value), " (")(0)

            End If


            Try
                DgvLancaPrint.DataSource = Nothing
                DgvLancaPrint.Rows.Clear()


            Catch ex As Exception

            End Try

            Dim dv As DataView = Dgv.DataSource

            dv.RowFilter = " Impressora = '" & Impressora & "'"

            DgvLancaPrint.DataSource = dv
            QtdLinha = DgvLancaPrint.RowCount
            AtualPage = 0
            LinhaPasar = 0

            PrintPedido.PrinterSettings.PrinterName = Impressora

            ' A row whose combo is blank leaves imp_nome as Nothing, so a warning is shown instead
            ' of printing.
            If imp_nome <> Nothing Then
                Try
                    PrintPedido.Print()
                Catch ex As System.Drawing.Printing.InvalidPrinterException
                    MsgBox(ex.Message, MsgBoxStyle.Information, "ERRO")

                End Try
            Else
                MsgBox("Não tem impressora definida para este item", MsgBoxStyle.Critical, "ATENÇÃO")
            End If

        End If

    End Sub

End Class
