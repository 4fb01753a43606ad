' Two routines copy the rows of a form's grid into a new Excel workbook through COM interop, then
' style the title, header, data and total rows and save the result as an .xls file in the current
' directory. Both write through shared module-level state (appExcel, xlWorkBook, xlWorkSheet, j,
' texto, dgv_rows, columna_f, fileName). Borda_Excel runs only after columna_f and dgv_rows are
' assigned. Row progress is shown in Frm_Excel while rows are copied. Before saving, each routine
' deletes the earlier file of the same name, and if that fails it asks the user whether to try
' again or give up.
Imports Microsoft.Office.Interop
Partial Module ModuloRELATORIOS_EXCEL

    '///////////////////////////////////////////////////////////////////////////////////
    Sub Excel_Realtorio_CAIXADIA()
        ' Counts the rows written so far; it is used only for the progress text in Frm_Excel.
        Dim num_linha As Integer = 0

        ' Clears the progress text, the title and columna_f so that values left by an earlier
        ' export do not show while this one runs.
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = Nothing

        ' Sizes the body styling range later on: with 4 grid rows, the range is A3:B6.
        dgv_rows = FrmCaixaDia.DgvListado.RowCount
        ' Each call starts its own Excel instance, which stays hidden until the file is saved. The
        ' abandon paths close it with Quit.
        appExcel = New Microsoft.Office.Interop.Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim modulo_ As String = Nothing

        ' Any other MODULO_CAIXA_DIA leaves modulo_ as Nothing, which concatenates as an empty
        ' string, so the title still builds but shows no module name.
        If FrmCaixaDia.MODULO_CAIXA_DIA = "T" Then
            modulo_ = "TORNEIO"
        ElseIf FrmCaixaDia.MODULO_CAIXA_DIA = "F" Then
            modulo_ = "FICHAS"
        ElseIf FrmCaixaDia.MODULO_CAIXA_DIA = "M" Then
            modulo_ = "BAR"
        ElseIf FrmCaixaDia.MODULO_CAIXA_DIA = "C" Then
            modulo_ = "CLIENTES ASSOCIADOS"
        End If


        Dim Somme As Decimal = 0.0

        With xlWorkSheet
            xlWorkSheet.Cells(1, 1) = "RELATÓRIO CAIXA " & modulo_ & "  Nº " & FrmMenuPrincipal.caixa_id & ""
            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DE CAIXA " & modulo_ & ""
            '///////////////////////////////////////////////////////////////////////////////////////////////////
            With .Range("A1:B1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With
            ' Merges the styled title across columns A and B.
            .Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 2)).Merge()

            xlWorkSheet.Cells(2, 1) = "DESCRIÇÃO"
            xlWorkSheet.Cells(2, 2) = "VALOR(ES)"


            '///////////////////////////////////////////////////////////////////////////////////////////////////
            With .Range("A2:B2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With
            '/////////////////////////////////////////////////////////////////////////////////////////////////
            j = 2


            ' Stops at RowCount - 2, so the last grid row is not exported. With RowCount 4, grid
            ' rows 0 to 2 become sheet rows 3 to 5, because j starts at 2.
            For i = 0 To (FrmCaixaDia.DgvListado.RowCount - 2)
                j = j + 1

                texto = FrmCaixaDia.DgvListado.Rows(i).Cells(0).Value
                .Cells(j, 1) = texto

                texto = ""
                texto = FrmCaixaDia.DgvListado.Rows(i).Cells(1).Value

                Try
                    ' The number format is set before the value is written. A failure here is
                    ' ignored so that the row is still written.
                    xlWorkSheet.Cells(j, 2).NumberFormat = "0.00"
                Catch ex As Exception
                End Try

                ' Rounds to two decimals by formatting with N2 and parsing back under the current
                ' culture, so 1234.567 is written as 1234.57. A cell that CDbl cannot parse throws
                ' here.
                .Cells(j, 2) = CDbl(Format(CDbl(texto), "N2"))
                Somme += CDbl(texto)

                num_linha = num_linha + 1
                ' The denominator RowCount - 1 matches the number of rows this loop exports.
                Frm_Excel.Txt_Linhas.Text = num_linha & " de: " & FrmCaixaDia.DgvListado.RowCount - 1
            Next i

            ' Leaves one blank row after the data. If the last data row is 5, row 6 stays empty
            ' and TOTAL goes on row 7.
            .Cells(j + 2, 1) = "TOTAL"
            Try
                xlWorkSheet.Cells(j + 2, 2).NumberFormat = "0.00"
            Catch ex As Exception
            End Try
            ' The total is read from the LblSomme label text, not from the rows summed in the
            ' loop.
            .Cells(j + 2, 2) = CDbl(Format(CDbl(FrmCaixaDia.LblSomme.Text), "N2"))
            '///////////////////////////////////////////////////////////////////////////////////////////////////
            With .Range("A" & j + 2 & ":" & "B" & j + 2)
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With
            '///////////////////////////////////////////////////////////////////////////////////////////////////
            j = j + 1
            xlWorkSheet.Cells(j + 2, 1) = "LÍQUIDO"
            Try
                xlWorkSheet.Cells(j + 2, 2).NumberFormat = "0.00"
            Catch ex As Exception
            End Try
            ' The net amount comes from the LblValCaixa label text and is rounded the same way as
            ' the data rows.
            xlWorkSheet.Cells(j + 2, 2) = CDbl(Format(CDbl(FrmCaixaDia.LblValCaixa.Text), "N2"))

            '///////////////////////////////////////////////////////////////////////////////////////////////////
            With .Range("A" & j + 2 & ":" & "B" & j + 2)
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With

            ' The sheet must be active because SplitRow and FreezePanes act on the active window.
            .Activate()

            ' Freezes rows 1 and 2 (title and column headers) so they stay visible while the data
            ' scrolls.
            .Application.ActiveWindow.SplitRow = 2
            .Application.ActiveWindow.FreezePanes = True
            columna_f = "B"
            '/////////////////////////////////////////////////////////////////////////////////////////////////
            With .Range("A3" & ":" & columna_f & dgv_rows + 2)
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 1
                    .Size = 14
                    .Name = "Arial"
                End With

            End With

            Borda_Excel()
            ' Save Workbook
            fileName = Environment.CurrentDirectory
            fileName = fileName & "\relatorio_de_caixa.xls"
            Try
                ' File.Delete does not throw when the file is missing. It throws when the file is
                ' locked, for example when it is still open in Excel.
                System.IO.File.Delete(fileName)
            Catch ex As Exception
                Dim titulo = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
                Dim icon = 20
                ' Style 20 is Yes/No with a critical icon. No abandons the export.
                ' Yes retries the delete once, and a second failure is reported and also
                ' abandons it. Abandoning closes the hidden Excel.
                Dim open_excel As Int16 = MsgBox(titulo, icon)
                If open_excel = vbNo Then
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                Else
                    Try
                        System.IO.File.Delete(fileName)
                    Catch ex2 As Exception
                        MsgBox("Não foi possível gerar a planilha. " & ex2.Message, MsgBoxStyle.Critical)
                        xlWorkBook.Close(False)
                        appExcel.Quit()
                        Exit Sub
                    End Try
                End If
            End Try

            ' Fits column widths and row heights only after all text and fonts are in place.
            xlWorkSheet.Cells.EntireColumn.AutoFit()
            xlWorkSheet.Cells.Rows.AutoFit()
            xlWorkSheet.Cells.Columns.AutoFit()
            ' xlExcel8 is the Excel 97-2003 .xls format, which matches the file extension.
            xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)
            ' Excel is shown only after a successful save, so the user sees the saved workbook.
            appExcel.Visible = True
        End With
    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Sub Excel_NaoCompensados()

        Dim num_linha As Integer = 0

        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = Nothing

        ' The + 1 here makes the styling range reach RowCount + 3. With 3 grid rows, data fills
        ' rows 3 to 5 and the range A3:G6 also covers the blank row before the total.
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1

        appExcel = New Microsoft.Office.Interop.Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim Numero1, Numero2 As Decimal
        Numero1 = 0.0
        Numero2 = 0.0
        Dim Numero3 As Decimal = 0.0

        With xlWorkSheet
            ' When the box is unchecked, row 1 has no text but is still styled and merged.
            If FrmRelatorios.Chk_divida_jogadores.Checked Then
                xlWorkSheet.Cells(1, 1) = "RELATÓRIO DE NÃO COMPENSADO"
                Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DE NÃO COMPENSADO"
            End If

            '///////////////////////////////////////////////////////////////////////////////////////////////////
            With .Range("A1:G1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With
            ' The merge covers A1:D1 only, while the title styling spans A1:G1.
            .Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 4)).Merge()

            xlWorkSheet.Cells(2, 1) = "CLIENTE"
            xlWorkSheet.Cells(2, 2) = "MODULO"
            xlWorkSheet.Cells(2, 3) = "DATA"
            xlWorkSheet.Cells(2, 4) = "TIPO PAGAMENTO"
            xlWorkSheet.Cells(2, 5) = "DOCUMENTO"
            xlWorkSheet.Cells(2, 6) = "VENCIMENTO"
            xlWorkSheet.Cells(2, 7) = "VALOR"
            '///////////////////////////////////////////////////////////////////////////////////////////////////
            With .Range("A2:G2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With

            .Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 4)).Merge()
            '/////////////////////////////////////////////////////////////////////////////////////////////////

            j = 2

            ' Unlike the cash report, this loop exports every grid row, from 0 to RowCount - 1.
            For i = 0 To (FrmRelatorios.DataGridView12.RowCount - 1)
                j = j + 1
                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value
                xlWorkSheet.Cells(j, 1) = texto               'pessoa_nome

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value
                xlWorkSheet.Cells(j, 2) = texto                  'modulo

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value
                    ' Swaps the first two dash-separated parts, so a value a-b-c is written as
                    ' b-a-c. A null value or fewer than three parts raises, and the Catch leaves
                    ' the cell empty.
                    Dim mes_ As String = Split(texto, "-")(0)
                    Dim dia_ As String = Split(texto, "-")(1)
                    Dim ano_ As String = Split(texto, "-")(2)
                    texto = dia_ & "-" & mes_ & "-" & ano_
                Catch ex As Exception
                    texto = Nothing
                End Try

                xlWorkSheet.Cells(j, 3) = texto                  'DATA

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value
                xlWorkSheet.Cells(j, 4) = texto                  'FORMA_PAGAMENTO

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(4).Value
                xlWorkSheet.Cells(j, 5) = texto                  'DOCUMENTO


                texto = Nothing
                Try
                    ' The due date goes through the same part swap and the same empty-cell
                    ' fallback as DATA.
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(5).Value  ''VENCIMENTO
                    Dim mes_ As String = Split(texto, "-")(0)
                    Dim dia_ As String = Split(texto, "-")(1)
                    Dim ano_ As String = Split(texto, "-")(2)
                    texto = dia_ & "-" & mes_ & "-" & ano_
                Catch ex As Exception
                    texto = Nothing
                End Try

                xlWorkSheet.Cells(j, 6) = texto

                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(6).Value 'VALOR
                ' Unlike the dates, this conversion has no Try around it, so a value CDbl cannot
                ' parse propagates out of the routine. Values are rounded to two decimals through
                ' N2, as in the cash report.
                xlWorkSheet.Cells(j, 7) = CDbl(Format(CDbl(texto), "N2"))
                Numero3 += CDbl(texto)

                num_linha = num_linha + 1

                ' The denominator is the full RowCount, since every row is exported here.
                Frm_Excel.Txt_Linhas.Text = num_linha & " de: " & FrmRelatorios.DataGridView12.RowCount
            Next i

            ' The label goes in column F and the amount in column G, with one blank row left
            ' between them and the last data row.
            .Cells(j + 2, 6) = "Total :"
            ' The total is taken from the Txt_Total_Cta text box, not from the values summed in
            ' the loop.
            .Cells(j + 2, 7) = CDbl(Format(CDbl(FrmRelatorios.Txt_Total_Cta.Text), "N2"))
            '///////////////////////////////////////////////////////////////////////////////////////////////////
            With .Range("A" & j + 2 & ":" & "G" & j + 2)
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With
            .Activate()

            ' Freezes the title and header rows, as in the cash report; the sheet was activated
            ' just before so the active window is this sheet.
            .Application.ActiveWindow.SplitRow = 2
            .Application.ActiveWindow.FreezePanes = True
            columna_f = "G"
            '/////////////////////////////////////////////////////////////////////////////////////////////////
            With .Range("A3" & ":" & columna_f & dgv_rows + 2)
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 1
                    .Size = 14
                    .Name = "Arial"
                End With

            End With

            Borda_Excel()
            ' Save Workbook
            fileName = Environment.CurrentDirectory
            ' Uses a separate fixed name, so this report and the cash report do not overwrite each
            ' other.
            fileName = fileName & "\relatorio_divida_jogadores.xls"

            Try
                System.IO.File.Delete(fileName)
            Catch ex As Exception
                Dim titulo = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
                Dim icon = 20
                ' Same Yes/No prompt and single retry as the cash report: No, or a second failed
                ' delete, closes the hidden workbook and Excel without saving.
                Dim open_excel As Int16 = MsgBox(titulo, icon)
                If open_excel = vbNo Then
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                Else
                    Try
                        System.IO.File.Delete(fileName)
                    Catch ex2 As Exception
                        MsgBox("Não foi possível gerar a planilha. " & ex2.Message, MsgBoxStyle.Critical)
                        xlWorkBook.Close(False)
                        appExcel.Quit()
                        Exit Sub
                    End Try
                End If
            End Try

            ' Column and row sizes are fitted only after every cell is filled, just before saving.
            xlWorkSheet.Cells.EntireColumn.AutoFit()
            xlWorkSheet.Cells.Rows.AutoFit()
            xlWorkSheet.Cells.Columns.AutoFit()
            xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)
            appExcel.Visible = True
        End With
    End Sub

End Module
