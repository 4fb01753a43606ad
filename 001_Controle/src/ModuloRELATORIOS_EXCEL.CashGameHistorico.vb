' Builds two Excel reports through Office Interop. The first is a list of cash game players read
' from a MySQL query for the current cash register. The second is a player entry history copied
' from a grid on the reports form. Both methods follow the same path: start a new Excel
' application and workbook, write and style the title and header rows, fill one sheet row per
' record while showing progress on Frm_Excel, freeze the header rows, call Borda_Excel, delete any
' earlier file of the same name in the current directory, autofit, save as .xls and leave Excel
' visible. They share module-level fields such as appExcel, xlWorkBook, xlWorkSheet, fileName,
' texto, j, i, dgv_rows and columna_f, so each call replaces the values the previous one left
' there.
Imports Microsoft.Office.Interop.Excel
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports Microsoft.Office

Partial Module ModuloRELATORIOS_EXCEL

    ''' <summary>
    ''' Lists one row per card and status for the current cash register, with the player's earliest
    ''' entry time, under a title, the tournament name and the cash date. On a query error or a
    ''' refused file delete it closes the workbook unsaved and quits Excel; otherwise it saves and
    ''' shows the sheet.
    ''' </summary>
    Public Sub Excel_Relacao_de_Jogadores_CashGame()

        Dim cont As Integer = 0
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing

        columna_f = Nothing
        ' Used here only as the total in the progress text "n de: total", and CInt throws on a
        ' non-numeric txtCount before Excel is started. The value is overwritten later with a
        ' layout row count.
        dgv_rows = CInt(FrmFicha.txtCount.Text)
        appExcel = New Microsoft.Office.Interop.Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)
        Dim cor As Decimal = 0
        Dim media_data As Decimal = 0
        Dim data_media As Decimal = 0
        With xlWorkSheet
            xlWorkSheet.Cells(1, 1) = "RELAÇÃO DE JOGADORES CASH GAME"
            Frm_Excel.Lbl_Tititulo.Text = "RELAÇÃO DE JOGADORES CASH GAME"
            With xlWorkSheet.Range("A1:" & "D" & 1 & "")
                .Interior.ColorIndex = 30
                Dim fonte As Microsoft.Office.Interop.Excel.Font = .Font
                fonte.ColorIndex = 2
                fonte.Size = 15
                fonte.Name = "Arial"
            End With
            xlWorkSheet.Cells(2, 1) = FrmTorneio.torneio_nome
            xlWorkSheet.Cells(3, 1) = FrmMenuPrincipal.cx_data
            Dim aj As Integer = 4, s As Integer = 0
            xlWorkSheet.Cells(aj, 1) = "Cartão"
            xlWorkSheet.Cells(aj, 2) = "Documento"
            xlWorkSheet.Cells(aj, 3) = "Jogador"
            xlWorkSheet.Cells(aj, 4) = "Entrou"
            s = 4
            ' Rows 1 to 3 are merged across columns A to D (s = 4), the same width as the four
            ' data columns, so the title lines are centered over the table.
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, s)).Merge()
            xlWorkSheet.Range(xlWorkSheet.Cells(2, 1), xlWorkSheet.Cells(2, s)).Merge()
            xlWorkSheet.Range(xlWorkSheet.Cells(3, 1), xlWorkSheet.Cells(3, s)).Merge()
            With xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, s))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
            End With
            With xlWorkSheet.Range(xlWorkSheet.Cells(2, 1), xlWorkSheet.Cells(2, s))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
            End With
            With xlWorkSheet.Range(xlWorkSheet.Cells(3, 1), xlWorkSheet.Cells(3, s))
                .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
            End With
            With xlWorkSheet.Range("A" & 2 & ":" & "D" & 2 & "")
                .Interior.ColorIndex = 2
                Dim fonte As Microsoft.Office.Interop.Excel.Font = .Font
                fonte.ColorIndex = 30
                fonte.Size = 14
                fonte.Name = "Arial"
            End With
            With xlWorkSheet.Range("A" & 3 & ":" & "D" & 3 & "")
                .Interior.ColorIndex = 2
                Dim fonte As Microsoft.Office.Interop.Excel.Font = .Font
                fonte.ColorIndex = 30
                fonte.Size = 14
                fonte.Name = "Arial"
            End With
            With xlWorkSheet.Range("A" & 4 & ":" & "D" & 4 & "")
                .Interior.ColorIndex = 30
                Dim fonte As Microsoft.Office.Interop.Excel.Font = .Font
                fonte.ColorIndex = 2
                fonte.Size = 15
                fonte.Name = "Arial"
            End With
            Dim cmd As MySql.Data.MySqlClient.MySqlCommand = Nothing
            Dim rdr As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            ' Closing first lets Open succeed whatever state the shared connection was left in,
            ' since opening an already open connection throws and closing a closed one does
            ' nothing.
            connection6.Close()
            connection6.Open()
            cmd = connection6.CreateCommand

            rdr = Nothing

            ' Grouping is by card and status, so one card seen under two statuses gives two rows.
            ' MIN(mo_data) is the card's first movement, rows come newest entry first, and the
            ' nickname is prefixed to the name only when it is not empty.
            cmd.CommandText = "SELECT 
                                 mo_cartao AS Cartao,
                                 mo_cpf AS Documento,
                                 IF((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) AS Jogador,
                                 DATE_FORMAT(MIN(mo_data),'%d/%m/%Y %H:%i:%s') AS Entrou
                                 FROM(movimento, material, cliente)
                                 WHERE mo_cx_id = @caixa_id
                                 AND mo_codmat = ma_codmat
                                 AND ma_status = 'F'
                                 AND mo_ma_status = 'F'
                                 AND mo_cpf = cl_cpf
                                 GROUP BY mo_cartao,mo_status 
                                 ORDER BY MIN(mo_data) DESC,Jogador,Documento,mo_cartao
                                 "
            cmd.Parameters.AddWithValue("@caixa_id", FrmMenuPrincipal.caixa_id)
            ' A failing query shows its message and drops the unsaved workbook, so the Excel
            ' instance started above does not stay running.
            Try
                rdr = cmd.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End Try

            ' j is incremented before each write, so data starts at row 5, right under the headers
            ' in row 4.
            j = 4
            i = 0
            Dim teste As Integer = 0
            While rdr.Read()

                Dim apelido As String = Nothing
                Dim documento As String = Nothing
                Dim cartao As String = Nothing
                Dim entrada As String = Nothing

                ' The card goes through CInt, so a non-numeric card value raises an exception this
                ' loop does not catch.
                If Not IsDBNull(rdr("Cartao")) Then cartao = CInt(rdr("Cartao"))
                If Not IsDBNull(rdr("Documento")) Then documento = CStr(rdr("Documento"))
                If Not IsDBNull(rdr("Jogador")) Then apelido = CStr(rdr("Jogador"))
                If Not IsDBNull(rdr("Entrou")) Then entrada = CStr(rdr("Entrou"))
                teste += 1
                j += 1
                xlWorkSheet.Cells(j, 1) = cartao
                xlWorkSheet.Cells(j, 2) = documento
                xlWorkSheet.Cells(j, 3) = apelido
                texto = Nothing
                ' Swaps day and month in the text, so dd/mm/yyyy hh:mm:ss becomes mm/dd/yyyy
                ' hh:mm:ss. Text with fewer than two slashes, including a null entry, throws on
                ' the index and leaves column D empty for that row.
                Try
                    texto = entrada
                    Dim dia = Split(texto, "/")(0)
                    Dim mes = Split(texto, "/")(1)
                    Dim ano = Split(texto, "/")(2)
                    texto = mes & "/" & dia & "/" & ano
                Catch ex As Exception
                    texto = Nothing
                End Try

                xlWorkSheet.Cells(j, 4) = texto
                cont += 1
                Frm_Excel.Txt_Linhas.Text = cont & " de: " & dgv_rows ''aqui é dgv_rows o valor que está contabilizando as linhas.

            End While
            rdr.Close()

        End With
        ' SplitRow and FreezePanes act on the active window, so the sheet must be activated first.
        xlWorkSheet.Activate()
        ' Together with FreezePanes this keeps rows 1 to 4, the titles and the column headers,
        ' visible while scrolling.
        xlWorkSheet.Application.ActiveWindow.SplitRow = 4
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True

        ' With cont data rows the last data row is cont + 4. For example, 10 rows give dgv_rows =
        ' 13, so the ranges below run from row 4 to row 14, covering the header and all data.
        ' columna_f and dgv_rows get their final values just before Borda_Excel is called.
        dgv_rows = cont + 3
        columna_f = "D"
        ' The card and document columns get the dark fill and white text used for the headers,
        ' while the player and entry columns only get the font.
        With xlWorkSheet.Range("A" & 4 & ":" & "B" & dgv_rows + 1 & "")
            .Interior.ColorIndex = 30
            Dim fonte As Microsoft.Office.Interop.Excel.Font = .Font
            fonte.ColorIndex = 2
            fonte.Size = 15
            fonte.Name = "Arial"
        End With
        With xlWorkSheet.Range("C" & 4 & ":" & "D" & dgv_rows + 1 & "")
            Dim fonte As Microsoft.Office.Interop.Excel.Font = .Font
            fonte.Size = 14
            fonte.Name = "Arial"
        End With
        Borda_Excel()
        fileName = System.Environment.CurrentDirectory
        fileName &= "\relacao_Jogadores_cashgame.xls"
        ' File.Delete does not throw when the file is absent, so this catch only runs when the
        ' file exists and cannot be removed, typically because it is still open. Removing it first
        ' means SaveAs writes to a path with no existing file.
        Try
            IO.File.Delete(fileName)
        Catch ex As Exception
            Dim resp As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            ' Converted back to a style, 20 is YesNo (4) plus the Critical icon (16), so the
            ' dialog returns Yes (6) or No (7).
            Dim Style As String = CStr(20) 'ESTILO DE MSGBOX COM BOTÃO RETORNAR
            Dim resp_retorno As Int16
            resp_retorno = MsgBox(resp, Style)
            ' 7 is the No answer. On Yes the delete is tried once more. If it fails again the
            ' failure is reported and the export stops without saving.
            If resp_retorno = vbNo Then
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            Else
                Try
                    IO.File.Delete(fileName)
                Catch ex2 As Exception
                    MsgBox("Não foi possível gerar a planilha. " & ex2.Message, MsgBoxStyle.Critical)
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                End Try
            End If
        End Try

        ' Sizing is done after every value is written, so the widths fit the longest entry in each
        ' column.
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()

        ' xlExcel8 is the Excel 97-2003 .xls format, which matches the file extension.
        xlWorkSheet.SaveAs(fileName, XlFileFormat.xlExcel8) 'salva o arquivo e o caminho e o nome

        ' The workbook stays open in the visible Excel window and is not closed or released here.
        appExcel.Visible = True

    End Sub
    ''' <summary>
    ''' Copies every row of DataGridView12 into a seven-column sheet: document, player, cash date,
    ''' card, bar, tournament and cash game. Cells are read by column name, so the grid needs
    ''' columns with exactly these names or the lookup throws.
    ''' </summary>
    Public Sub ExcelHistoricoDeEntrada()

        Dim cont As Integer = 0
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing

        columna_f = Nothing
        ' Grid row count plus one, which later sets the last row of the body formatting.
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1
        appExcel = New Microsoft.Office.Interop.Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)
        Dim cor As Decimal = 0
        Dim media_data As Decimal = 0
        Dim data_media As Decimal = 0
        With xlWorkSheet
            xlWorkSheet.Cells(1, 1) = "RELATÓRIO HISTÓRICO DE JOGADOR"
            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO HISTÓRICO DE JOGADOR"
            With xlWorkSheet.Range("A" & 1 & ":" & "D" & 1 & "")
                .Interior.ColorIndex = 30
                Dim fonte As Microsoft.Office.Interop.Excel.Font = .Font
                fonte.ColorIndex = 2
                fonte.Size = 25
                fonte.Name = "Arial"
            End With
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 7)).Merge()
            xlWorkSheet.Cells(2, 1) = "DOCUMENTO"
            xlWorkSheet.Cells(2, 2) = "JOGADOR"
            xlWorkSheet.Cells(2, 3) = "DATA CAIXA"
            xlWorkSheet.Cells(2, 4) = "CARTÃO"
            xlWorkSheet.Cells(2, 5) = "BAR"
            xlWorkSheet.Cells(2, 6) = "TORNEIO"
            xlWorkSheet.Cells(2, 7) = "CASH GAME"
            With xlWorkSheet.Range("A" & 2 & ":" & "G" & 2 & "")
                .Interior.ColorIndex = 2
                Dim fonte As Microsoft.Office.Interop.Excel.Font = .Font
                fonte.ColorIndex = 30
                fonte.Size = 17
                fonte.Name = "Arial"
            End With
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 7)).Merge()

            ' The headers sit in row 2, so the first grid row lands in row 3. An empty grid skips
            ' the loop and writes only the title and headers.
            j = 2
            For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1 Step 1

                j += 1
                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells("DOCUMENTO").Value
                xlWorkSheet.Cells(j, 1) = texto
                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells("JOGADOR").Value
                xlWorkSheet.Cells(j, 2) = texto
                texto = Nothing
                ' Same day and month swap as in the cash game list; a missing or malformed date
                ' leaves column C empty.
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells("DATA CAIXA").Value
                    Dim dia = Split(texto, "/")(0)
                    Dim mes = Split(texto, "/")(1)
                    Dim ano = Split(texto, "/")(2)
                    texto = mes & "/" & dia & "/" & ano
                Catch ex As Exception
                    texto = Nothing
                End Try
                xlWorkSheet.Cells(j, 3) = texto
                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells("CARTÃO").Value
                xlWorkSheet.Cells(j, 4) = texto
                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells("BAR").Value
                xlWorkSheet.Cells(j, 5) = texto
                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells("TORNEIO").Value
                xlWorkSheet.Cells(j, 6) = texto
                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells("CASH GAME").Value
                xlWorkSheet.Cells(j, 7) = texto
                cont += 1
                Frm_Excel.Txt_Linhas.Text = cont & " de: " & FrmRelatorios.DataGridView12.RowCount

            Next
        End With
        xlWorkSheet.Activate()
        ' Only the title and header rows stay fixed while scrolling.
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True
        columna_f = "G"

        ' For example, a grid of 5 rows gives dgv_rows = 6 and the range A3:G8. It starts at the
        ' first data row and gets a white fill with black text.
        With xlWorkSheet.Range("A" & 3 & ":" & columna_f & dgv_rows + 2 & "")
            .Interior.ColorIndex = 2
            Dim fonte As Microsoft.Office.Interop.Excel.Font = .Font
            fonte.ColorIndex = 1
            fonte.Size = 14
            fonte.Name = "Arial"
        End With
        Borda_Excel()
        fileName = System.Environment.CurrentDirectory
        fileName &= "\relatorio_historicoDeEntrada.xls"
        ' Same delete-and-retry flow as the cash game list: No stops without saving, and Yes
        ' retries once, then stops with an error if the file is still locked.
        Try
            IO.File.Delete(fileName)
        Catch ex As Exception
            Dim resp As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            Dim Style As String = CStr(20) 'ESTILO DE MSGBOX COM BOTÃO RETORNAR
            Dim resp_retorno As Int16
            resp_retorno = MsgBox(resp, Style)
            If resp_retorno = vbNo Then
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            Else
                Try
                    IO.File.Delete(fileName)
                Catch ex2 As Exception
                    MsgBox("Não foi possível gerar a planilha. " & ex2.Message, MsgBoxStyle.Critical)
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                End Try
            End If
        End Try
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()
        xlWorkSheet.SaveAs(fileName, XlFileFormat.xlExcel8) 'salva o arquivo e o caminho e o nome
        appExcel.Visible = True

    End Sub
End Module
