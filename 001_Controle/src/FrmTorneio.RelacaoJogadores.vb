' Builds a per-player tournament report from the MySQL movimento table, either as an Excel
' workbook or as printed pages, and keeps the tournament's pot-adjustment settings saved. The
' report methods run a query into the form's shared reader Leitor and reset paginaAtual. Relacao
' then drains that reader into a new Excel sheet, and the PrintPage handler of
' PrintDocumentRelacaoJog reads the same reader one page at a time. So the reader must be open
' before either of them runs, and the caller closes it afterwards. Event handlers write the print
' flag and the adjustment fields back to shared state and to the torneio table, and
' Limparft_cartao deletes cardless chip rows for the current tournament.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Drawing
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    'Declaração das Variáveis


    Private Sub RelacaoJogador5129()

        ' MyConnection is pointed at the shared connection object, so opening and closing it here
        ' opens and closes that same connection.
        MyConnection = connection
        ' The report title is the text of fr_nome_mat_cartao_5 up to its first hyphen, so "Torneio
        ' X - Mesa 2" gives "Torneio X " with the trailing space kept; text with no hyphen is used
        ' whole.
        RelatorioTitulo = Split(fr_nome_mat_cartao_5.Text, "-")(0)
        Dim pds As New System.Drawing.Printing.PrintDocument
        Dim prvDlg As New System.Windows.Forms.PrintPreviewDialog

        ' Each result row is one card and purchase type, and each SUM(IF(...)) counts the
        ' movimento rows with that flag set to 1, so a card bought under two types yields two
        ' rows. Only rows for this register and code with mo_ma_status 'T' count. The two quoted
        ' literals come back as constant columns 8 and 9. Ordering by cl_nome first puts a
        ' player's rows next to each other, which Relacao relies on to merge them.
        Dim sql As String = "select mo_cartao As Cartao,
                            If ((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente,mo_tipo_compra as'Tipo Compra',
                            SUM(If(mo_entrada = 1, 1, 0)) as 'Entradas',
                            SUM(If (mo_reentrada = 1, 1, 0)) As 'Re-entrada',
                            SUM(If (mo_start_by = 1, 1, 0)) As 'Start_by',
                            SUM(If (mo_rebuy = 1, 1, 0)) As 'Rebuy',
                            SUM(If (mo_addon = 1, 1, 0)) As 'Addon'
                            ,'Nova Compra', 'Novo Addon'                    
                             FROM movimento  LEFT JOIN cliente ON cl_cpf= mo_cpf  WHERE mo_cx_id = @caixa_id  AND mo_codmat=@codmat  AND mo_ma_status = 'T'  GROUP BY mo_cartao,mo_tipo_compra  ORDER BY cl_nome,mo_cartao "

        Dim SQLcomando As New MySqlCommand(sql, MyConnection)
        SQLcomando.Parameters.AddWithValue("@caixa_id", caixa_id)
        SQLcomando.Parameters.AddWithValue("@codmat", codmat)

        ' On success the reader stays open in the shared Leitor for Relacao to consume, and
        ' paginaAtual is reset so a later print run numbers its pages from 1.
        Try
            MyConnection.Open()
            Leitor = SQLcomando.ExecuteReader

            paginaAtual = 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            MyConnection.Close()
            Exit Sub
        End Try

        ' Errors while building the sheet are only shown, and execution continues so the reader
        ' and connection below still get closed.
        Try
            Relacao()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try

            ' Closing is best-effort: any exception raised here is swallowed.
            Leitor.Close()
            MyConnection.Close()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Variant of the report that lists each card once with its client name and counts only rows
    ''' flagged as entries (mo_entrada=1), ordered by card number; its result has just two columns,
    ''' an integer card and a name, which is the layout PdRelatorios_PrintPage reads.
    ''' </summary>
    Private Sub RelacaoJogador5129_anterior()

        MyConnection = connection
        RelatorioTitulo = Split(fr_nome_mat_cartao_5.Text, "-")(0)
        Dim pds As New System.Drawing.Printing.PrintDocument
        Dim prvDlg As New System.Windows.Forms.PrintPreviewDialog

        Dim sql As String = "SELECT mo_cartao As Cartao,If((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente" & _
                            " FROM movimento" & _
                            " LEFT JOIN cliente ON cl_cpf= mo_cpf" & _
                            " WHERE mo_cx_id = @caixa_id AND mo_codmat=@codmat AND mo_ma_status = 'T' AND mo_entrada=1" & _
                            " GROUP BY mo_cartao" & _
                            " ORDER BY mo_cartao"

        Dim SQLcomando As New MySqlCommand(sql, MyConnection)
        SQLcomando.Parameters.AddWithValue("@caixa_id", caixa_id)
        SQLcomando.Parameters.AddWithValue("@codmat", codmat)

        Try
            MyConnection.Open()
            Leitor = SQLcomando.ExecuteReader

            paginaAtual = 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        Try
            Relacao()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try

            Leitor.Close()
            MyConnection.Close()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the checkbox into the shared FrmMenuPrincipal.e_imprimir flag as 1 or 0; it is wired
    ''' to MouseClick, so it reads Checked after the click has toggled it.
    ''' </summary>
    Private Sub Chk_imprimir_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chk_imprimir.MouseClick
        If chk_imprimir.Checked Then
            FrmMenuPrincipal.e_imprimir = 1
        Else
            FrmMenuPrincipal.e_imprimir = 0
        End If
    End Sub

    ''' <summary>
    ''' Runs when the adjustment box is toggled and whenever the pot-total or dealer-percentage box
    ''' loses focus, so each edit is saved at once. Checked makes both boxes editable and sets
    ''' tr_ajuste to 1, and unchecked locks them and sets 0.
    ''' </summary>
    Private Sub Ck_ajuste_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ck_ajuste.CheckedChanged, TxtPerDealer.Leave, tot_pote.Leave
        If ck_ajuste.Checked Then
            tr_ajuste = 1
            Me.tot_pote.ReadOnly = False
            Me.TxtPerDealer.ReadOnly = False
        Else
            tr_ajuste = 0
            Me.tot_pote.ReadOnly = True
            Me.TxtPerDealer.ReadOnly = True
        End If

        ' Both boxes are rewritten with two decimals and the current culture's grouping, so 1500
        ' becomes 1,500.00 under an English culture. Text that CDbl cannot parse becomes 0.00 and
        ' the method returns before saving, so nothing is written to the database and the
        ' percentage box is not reformatted.
        Try
            Dim total_pote1 As Double = CDbl(tot_pote.Text)
            tot_pote.Text = Format(total_pote1, "N2")
        Catch ex As Exception
            tot_pote.Text = Format(0, "N2")
            Exit Sub

        End Try
        Try
            Dim total_percDealer As Double = CDbl(TxtPerDealer.Text)
            TxtPerDealer.Text = Format(total_percDealer, "N2")
        Catch ex As Exception
            TxtPerDealer.Text = Format(0, "N2")
            Exit Sub
        End Try


        Dim Dataupdate As MySqlCommand
        Dataupdate = connection1.CreateCommand
        Dim Leitor1 As MySqlDataReader = Nothing

        ' connection1 is closed and then reopened, so the update starts on a freshly opened
        ' connection whatever state it was in before.
        connection1.Close()
        connection1.Open()
        ' Saves the adjustment flag and both values to the torneio row for torneio_id; the boxes
        ' were already normalized above, so CDbl reads back the formatted numbers.
        Dataupdate.CommandText = "update torneio set tr_ajuste = @tr_ajuste,tr_tot_pote = @tr_tot_pote,tr_TxtPerDealer = @tr_TxtPerDealer where tr_id = @torneio_id"
        Dataupdate.Parameters.AddWithValue("@tr_ajuste", tr_ajuste)
        Dataupdate.Parameters.AddWithValue("@tr_tot_pote", CDbl(tot_pote.Text))
        Dataupdate.Parameters.AddWithValue("@tr_TxtPerDealer", CDbl(TxtPerDealer.Text))
        Dataupdate.Parameters.AddWithValue("@torneio_id", torneio_id)

        Try
            Leitor1 = Dataupdate.ExecuteReader()

        Catch ex As MySqlException
            'Se algum erro acontecer dentro do sql, ela ja captura aqui!!!! 
            MsgBox("Error: " & ex.Message)
            Exit Sub
        Finally

        End Try

        ' The final close and reopen leave connection1 open when the method ends, as it was after
        ' the earlier reopen.
        connection1.Close()
        connection1.Open()
        '******************************************************************************************

    End Sub

    ''' <summary>
    ''' Copies the rows in Leitor into a new Excel workbook, one sheet row per player name, saves it
    ''' as relatorio_historico.xls and shows it. It expects the eight-column layout of
    ''' RelacaoJogador5129: an integer card, a name, a purchase-type string and five integer counts.
    ''' </summary>
    Private Sub Relacao()
        'Declaração das Variáveis
        Dim cpf_cartao As Integer = 0
        Dim record As String = ""
        Dim record1 As String = Nothing
        Dim entrada As Integer = 0
        Dim reentrada As Integer = 0
        Dim start_bye As Integer = 0
        Dim rebuy As Integer = 0
        Dim add_on As Integer = 0

        Dim linha As Integer = 0

        '**********************************************************

        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing

        '*******************************************
        appExcel = New Microsoft.Office.Interop.Excel.Application

        ' Each call starts a new Excel instance and workbook and stores them in the shared
        ' appExcel, xlWorkBook and xlWorkSheet fields, which FecharExcel later closes and
        ' releases.
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        With xlWorkSheet
            'Cabeçalho
            .Cells(1, 1) = "RELATÓRIO HISTÓRICO DE JOGADOR"
            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO HISTÓRICO DE JOGADOR"

            'Alterar cor do frente
            With .Range("A1:I1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With
            ' The title styling covers A:I, but the merge spans only A:G, the seven columns that
            ' receive player data below.
            .Range(.Cells(1, 1), .Cells(1, 7)).Merge()

            .Cells(2, 1) = "CARTÃO"
            .Cells(2, 2) = "JOGADOR"
            .Cells(2, 3) = "ENTRADA"
            .Cells(2, 4) = "RE-ENTRADA"
            .Cells(2, 5) = "START_BY"
            .Cells(2, 6) = "REBUY"
            .Cells(2, 7) = "ADDON"
            .Cells(2, 8) = "ENTRADA "
            .Cells(2, 9) = "ADDON"

            With .Range("A2:I2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With

            .Range(.Cells(1, 1), .Cells(1, 7)).Merge()

        End With


        ' Splitting the window below row 2 and freezing panes keeps the title and headers in view
        ' while scrolling. linha starts at 2, so the first player lands on row 3.
        xlWorkSheet.Activate()
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        linha = 2

        xlWorkSheet.Application.ActiveWindow.FreezePanes = True

        '**********************************************************
        '************************************************************************************************
        '*************************************************************************************************************
        While Leitor.Read
            ' A row is written only when the player name changes. The record1 check skips the first
            ' record, and the counts keep adding up across that player's rows.
            If record1 IsNot Nothing And record <> Convert.ToString(Leitor.GetValue(1)) Then
                ' Rows are grouped by name, not by card. For example, take (12, ANA, one entry,
                ' one rebuy), then (12, ANA, one re-entry, one addon), then (15, BIA). The first
                ' two rows only accumulate. The BIA row writes row 3 as 12, ANA, 1, 1, 0, 1, 1 and
                ' resets the totals before BIA's values are added.
                linha = linha + 1

                texto = Nothing

                texto = cpf_cartao
                xlWorkSheet.Cells(linha, 1) = texto

                texto = Nothing
                texto = record

                xlWorkSheet.Cells(linha, 2) = texto

                texto = "0"
                texto = entrada
                xlWorkSheet.Cells(linha, 3) = texto

                texto = "0"
                texto = reentrada
                xlWorkSheet.Cells(linha, 4) = texto

                texto = "0"
                texto = start_bye
                xlWorkSheet.Cells(linha, 5) = texto

                texto = "0"
                texto = rebuy
                xlWorkSheet.Cells(linha, 6) = texto

                texto = "0"
                texto = add_on
                xlWorkSheet.Cells(linha, 7) = texto
                entrada = 0
                reentrada = 0
                start_bye = 0
                rebuy = 0
                add_on = 0

            End If
            ' These assignments come after the write check, so the card written for a group is
            ' that of its last row. record1 is filled with GetString, which throws if the purchase
            ' type is NULL.
            cpf_cartao = Leitor.GetInt32(0)
            record = Convert.ToString(Leitor.GetValue(1))
            record1 = Leitor.GetString(2)
            entrada = entrada + Leitor.GetInt32(3)
            reentrada = reentrada + Leitor.GetInt32(4)
            start_bye = start_bye + Leitor.GetInt32(5)
            rebuy = rebuy + Leitor.GetInt32(6)
            add_on = add_on + Leitor.GetInt32(7)
        End While
        '**********************************************************************************
        linha = linha + 1

        ' The last player's totals are written here because the loop writes only on a name change.
        ' With an empty reader this still fills row 3 with card 0, an empty name and zero counts.
        texto = Nothing

        texto = cpf_cartao
        xlWorkSheet.Cells(linha, 1) = texto

        texto = Nothing
        texto = record

        xlWorkSheet.Cells(linha, 2) = texto

        texto = "0"
        texto = entrada
        xlWorkSheet.Cells(linha, 3) = texto

        texto = "0"
        texto = reentrada
        xlWorkSheet.Cells(linha, 4) = texto

        texto = "0"
        texto = start_bye
        xlWorkSheet.Cells(linha, 5) = texto

        texto = "0"
        texto = rebuy
        xlWorkSheet.Cells(linha, 6) = texto

        texto = "0"
        texto = add_on
        xlWorkSheet.Cells(linha, 7) = texto
        '************************************************************************************
        fileName = System.Environment.CurrentDirectory
        fileName = fileName & "\relatorio_historico.xls"


        Try
            ' File.Delete does nothing when the file does not exist; it throws when the file
            ' cannot be removed, for instance while another program holds it open.
            File.Delete(fileName)
        Catch ex As Exception
            Dim ButtonPressed As Short
            Dim Message, Title As String
            Message = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            Title = 20
            ButtonPressed = MsgBox(Message, Title)
            ' Answering No abandons the report by closing the new workbook and Excel. Any other
            ' answer retries the delete once, and a second failure also closes Excel and returns.
            If ButtonPressed = vbNo Then
                FecharExcel()
                Exit Sub
            Else
                Try
                    File.Delete(fileName)
                Catch
                    FecharExcel()
                    Exit Sub
                End Try
            End If

        End Try

        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()

        ' The sheet is saved in the Excel 97-2003 format to match the .xls name, and the instance
        ' is then made visible and left running for the user.
        xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)

        appExcel.Visible = True
    End Sub

    ''' <summary>
    ''' Closes the workbook without saving, quits Excel and releases the worksheet, workbook and
    ''' application COM references, so Relacao must have created all three first.
    ''' </summary>
    Private Sub FecharExcel()
        xlWorkBook.Close(False)
        appExcel.Quit()
        If Marshal.IsComObject(appExcel) Then
            Marshal.ReleaseComObject(xlWorkSheet)
            Marshal.ReleaseComObject(xlWorkBook)
            Marshal.ReleaseComObject(appExcel)
        End If
    End Sub

    ''' <summary>
    ''' Draws one page of the player list from the shared Leitor, reading column 0 as the card and
    ''' column 1 as the name. Each call starts its line count at zero, so paging depends on the
    ''' reader position carried over between calls, and HasMorePages asks for another call.
    ''' </summary>
    Private Sub PdRelatorios_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
Handles PrintDocumentRelacaoJog.PrintPage
        Dim y As Single = 0
        Dim linhasPorPagina As Int32 = 0
        Dim Margem As Single = e.MarginBounds.Left
        Dim yRelacao As Single = e.MarginBounds.Top + 100
        Dim xRigth As Single = e.MarginBounds.Right
        Dim yBottom As Single = e.MarginBounds.Bottom
        Dim Caneta As New Pen(Color.Black, 1.0F)

        Dim mo_cartao As Integer = 0
        Dim cl_nome As String = Nothing

        Dim mo_entrada As Integer = 0
        Dim ent_rede As Integer = 0
        Dim mo_start_by As Integer = 0
        Dim mo_rebuy As Integer = 0
        Dim mo_addon As Integer = 0

        Dim fonteDados As New Font("Arial", 9, FontStyle.Bold)
        Dim fonteTitulo As New Font("Arial", 15, FontStyle.Bold)
        Dim fonteRelatorio As New Font("Arial", 12, FontStyle.Bold)
        Dim fonteRdp As New Font("Arial", 8)
        Dim fonteDiferente As New Font("Arial", 9)

        linhasPorPagina = 0
        Dim linhasImpresso As Int32 = 0


        e.Graphics.DrawLine(Caneta, Margem, 60, xRigth, 60)
        e.Graphics.DrawLine(Caneta, Margem, 160, xRigth, 160)
        e.Graphics.DrawString(NomeEmp, fonteTitulo, Brushes.Blue, Margem + 250, 80, New StringFormat)

        'inicio do logo
        Dim DiretorioCripto As String
        DiretorioCripto = System.Environment.CurrentDirectory
        DiretorioCripto = DiretorioCripto & "\logo_empresa\logo_impressão\logo.png"
        ' The logo is loaded from disk on every page; Image.FromFile throws if the file is
        ' missing, and Using disposes the image after drawing.
        Using logo As Image = Image.FromFile(DiretorioCripto)
            e.Graphics.DrawImage(logo, 100, 68)
        End Using
        'fim do logo

        e.Graphics.DrawString(RelatorioTitulo, fonteRelatorio, Brushes.Black, Margem + 200, 120, New StringFormat)
        e.Graphics.DrawString(tr_data.ToString("dd-MM-yyyy HH:mm"), fonteRelatorio, Brushes.Black, Margem + 200, 140, New StringFormat)
        e.Graphics.DrawString("Nome", fonteDados, Brushes.Black, Margem, 170, New StringFormat)
        e.Graphics.DrawString("Tipo Compra", fonteDados, Brushes.Black, Margem + 280, 170, New StringFormat)
        e.Graphics.DrawString("Tipo Pagamento", fonteDados, Brushes.Black, Margem + 480, 170, New StringFormat)
        e.Graphics.DrawLine(Caneta, Margem, 190, xRigth, 190)

        ' Number of lines that fit in the margin area, minus 9 for the header. A margin area 900
        ' units high with a 15-unit line gives 60 - 9 = 51, and the assignment to Int32 rounds the
        ' quotient.
        linhasPorPagina = e.MarginBounds.Height / fonteDiferente.GetHeight(e.Graphics) - 9

        While linhasImpresso < linhasPorPagina

            ' A page holds at most 24 names. Setting linhasImpresso past the limit makes sure
            ' HasMorePages is set to True below, even though the loop ends here.
            If linhasImpresso = 24 Then
                'Controlador para sair do loop
                linhasImpresso = linhasPorPagina + 1
                Exit While
            End If
            If Not Leitor.Read() Then Exit While


            mo_cartao = Leitor.GetInt32(0)
            cl_nome = Leitor.GetString(1)

            ' yRelacao grows by 20 per row and y also adds linhasImpresso line heights, so rows
            ' step by 20 plus one line. With a 15-unit line the first three rows sit at top+120,
            ' top+155 and top+190.
            yRelacao = yRelacao + 20


            y = yRelacao + (linhasImpresso * fonteDiferente.GetHeight(e.Graphics))

            e.Graphics.DrawString(cl_nome.ToString.ToUpper, fonteDados, Brushes.Black, Margem, y, New StringFormat)
            e.Graphics.DrawString("----------------------------------", fonteDiferente, Brushes.Black, Margem + 280, y, New StringFormat)
            e.Graphics.DrawString("----------------------------------", fonteDiferente, Brushes.Black, Margem + 480, y, New StringFormat)

            linhasImpresso = linhasImpresso + 1
        End While

        e.Graphics.DrawLine(Caneta, Margem, yBottom, xRigth, yBottom)
        e.Graphics.DrawString(Date.Now.ToString, fonteRdp, Brushes.Black, Margem, yBottom, New StringFormat)
        ' One line height plus one is added before the page test. A page cut off by the 24-row cap
        ' is already over the limit, so another page follows. A page that ended because the reader
        ' ran out usually stays under it: with the 51-line example, 10 rows give 10 + 15 + 1 = 26,
        ' which ends printing.
        linhasImpresso = linhasImpresso + CInt(fonteDiferente.GetHeight(e.Graphics))
        linhasImpresso = linhasImpresso + 1
        ' paginaAtual is shared state: it is set to 1 when a report query runs and advances once
        ' per printed page.
        e.Graphics.DrawString("Página : " & paginaAtual, fonteRdp, Brushes.Black, xRigth - 50, yBottom, New StringFormat)
        paginaAtual += 1
        If linhasImpresso > linhasPorPagina Then
            ' Se eu imprimi as linhas maximas de uma pagina pode passar para a proxima
            e.HasMorePages = True

        Else
            ' Se eu não imprimi as linhas maxima de uma pagina não possa ter mais paginas
            e.HasMorePages = False
        End If

        Caneta.Dispose()
        fonteDados.Dispose()
        fonteTitulo.Dispose()
        fonteRelatorio.Dispose()
        fonteRdp.Dispose()
        fonteDiferente.Dispose()
    End Sub

    'deletar fichas com cartoes iguais a zero
    Public Sub Limparft_cartao()
        ' This local reader shadows the form's shared Leitor within this method only.
        Dim Leitor As MySqlDataReader = Nothing

        Dim Card As MySqlCommand = connection.CreateCommand

        Try

            ' The shared connection is closed and reopened so the delete runs on a freshly opened
            ' connection. Any error is swallowed after closing the connection, so callers get no
            ' sign of failure.
            connection.Close()
            connection.Open()
            ' The @codmat parameter is matched against ft_torneio_id. Rows without a card are
            ' deleted unless they mark an inactive seat (ft_inativa=1).
            Card.CommandText = "DELETE FROM fichas_torneio WHERE ft_torneio_id=@codmat AND (ft_cartao='0' OR ft_cartao IS NULL OR ft_cartao='') AND ft_inativa<>1"
            Card.Parameters.AddWithValue("@codmat", codmat)
            Leitor = Card.ExecuteReader()

            connection.Close()

        Catch ex As Exception

            connection.Close()

        End Try

    End Sub
End Class
