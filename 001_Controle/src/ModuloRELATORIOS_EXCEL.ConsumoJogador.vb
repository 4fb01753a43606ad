' Exports every row of the report grid `FrmRelatorios.DataGridView12` into a new Excel workbook
' and opens it for the user. One sheet is built with a title row, a 16-column header row, one row
' per grid row, and a total row. While rows are copied, `Frm_Excel` shows a progress count. The
' sub then formats the sheet and freezes the top two rows. It deletes any earlier copy of the file
' in the current directory before saving it there as an `.xls`. The variables `j`, `texto`,
' `columna_f`, `dgv_rows`, `fileName`, `appExcel`, `xlWorkBook` and `xlWorkSheet` are not declared
' in this sub, so their values are shared with the rest of the module.
Imports System.IO

Partial Module ModuloRELATORIOS_EXCEL
    
    '=====================================================================================================================
    '================================== RELATÓRIO DE CONSUMO DOS JOGADORES===============================================
    Public Sub Excel_ConsumoJog_5140()
        ' Counts the grid rows copied so far, only to drive the "n de: total" progress text.
        Dim Cont As Integer = 0
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing

        columna_f = Nothing

        ' With the loop below, the sheet uses one row per grid row starting at row 3, so the last
        ' data row is RowCount + 2; this value plus 2 is used later as the bottom of the body
        ' formatting range.
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1

        ' Each call starts its own Excel instance with one new workbook and writes into its first
        ' sheet.
        appExcel = New Microsoft.Office.Interop.Excel.Application()
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim TOTAL As Decimal = 0
        Dim valor_total As Decimal = 0.0
        Dim valor As Decimal = 0.0
        With xlWorkSheet
            '==insert data into excel sheet.=========================================================================================================
            xlWorkSheet.Cells(1, 1) = "RELATÓRIO DE CONSUMO DOS JOGADORES"
            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DE CONSUMO DOS JOGADORES"
            ' CABEÇALHO DO EXCEL
            With xlWorkSheet.Range("A1:P1")
                .Interior.ColorIndex = 30
                .Font.ColorIndex = 2
                .Font.Size = 25
                .Font.Name = "Arial"
            End With
            'MERGE AS FUNÇOES SENDO ASSIM DECIMAL O TITULO CENTRALIZADO
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 6)).Merge()

            ' The 16 headings in A to P line up with grid cells 0 to 15 in order; grid cell n is
            ' written to sheet column n + 1.
            xlWorkSheet.Cells(2, 1) = "Cliente"
            xlWorkSheet.Cells(2, 2) = "Documento"
            xlWorkSheet.Cells(2, 3) = "Data"
            xlWorkSheet.Cells(2, 4) = "Evento"
            xlWorkSheet.Cells(2, 5) = "Consumo"
            xlWorkSheet.Cells(2, 6) = "Qtd."
            xlWorkSheet.Cells(2, 7) = "Preço"
            xlWorkSheet.Cells(2, 8) = "Total"
            xlWorkSheet.Cells(2, 9) = "Desconto"
            xlWorkSheet.Cells(2, 10) = "Pago"
            xlWorkSheet.Cells(2, 11) = "Tipo pagamento"
            xlWorkSheet.Cells(2, 12) = "Devolvido"
            xlWorkSheet.Cells(2, 13) = "Recebido"
            xlWorkSheet.Cells(2, 14) = "Resultado"
            xlWorkSheet.Cells(2, 15) = "Observação"
            xlWorkSheet.Cells(2, 16) = "Caixa Usuário"

            'FORMATAR LINHA DO CABEÇALHO DO EXCEL
            With xlWorkSheet.Range("A2:P2")
                .Interior.ColorIndex = 2
                .Font.ColorIndex = 30
                .Font.Size = 17
                .Font.Name = "Arial"
            End With

            'MERGE AS FUNÇOES SENDO ASSIM DECIMAL O TITULO CENTRALIZADO
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 6)).Merge()
            ' `j` is the sheet row, pre-incremented in the loop, so the first grid row lands on
            ' sheet row 3 under the title and header rows.
            j = 2
            For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1
                j += 1

                texto = Nothing
                Try
                    ' Every cell copy is wrapped in its own Try with an empty Catch, so a failing
                    ' read or conversion leaves that one cell empty and the export goes on with
                    ' the next column.
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value
                Catch ex As Exception

                End Try
                xlWorkSheet.Cells(j, 1) = texto

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value
                Catch ex As Exception

                End Try
                xlWorkSheet.Cells(j, 2) = texto

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value
                    ' The grid date is expected as day/month/year and is rewritten as
                    ' month-day-year; a value with fewer than three parts raises an index error
                    ' and the date cell stays empty.
                    Dim arr As String() = Split(texto, "/")
                    Dim dia As String = arr(0)
                    Dim mes As String = arr(1)
                    Dim ano As String = arr(2)
                    xlWorkSheet.Cells(j, 3) = mes & "-" & dia & "-" & ano
                Catch ex As Exception

                End Try

                Try
                    texto = Nothing
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value
                    xlWorkSheet.Cells(j, 4) = texto
                Catch ex As Exception

                End Try

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(4).Value
                    xlWorkSheet.Cells(j, 5) = texto
                Catch ex As Exception

                End Try

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(5).Value
                    ' Numeric columns are written as strings formatted with two decimals and group
                    ' separators, e.g. 1234.5 becomes "1,234.50" under an en-US culture; a value
                    ' that cannot convert to Double leaves the cell empty.
                    xlWorkSheet.Cells(j, 6) = Format(CType(texto, Double), "N2")
                Catch ex As Exception

                End Try


                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(6).Value
                    xlWorkSheet.Cells(j, 7) = Format(CType(texto, Double), "N2")
                Catch ex As Exception

                End Try

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(7).Value
                    xlWorkSheet.Cells(j, 8) = Format(CType(texto, Double), "N2")
                    TOTAL = TOTAL + CType(texto, Double)
                Catch ex As Exception
                End Try

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(8).Value
                    xlWorkSheet.Cells(j, 9) = Format(CType(texto, Double), "N2")
                Catch ex As Exception
                End Try


                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(9).Value
                    xlWorkSheet.Cells(j, 10) = Format(CType(texto, Double), "N2")
                Catch ex As Exception
                End Try

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(10).Value
                    xlWorkSheet.Cells(j, 11) = texto
                Catch ex As Exception
                End Try

                texto = Nothing

                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(11).Value
                    xlWorkSheet.Cells(j, 12) = Format(CType(texto, Double), "N2")
                Catch ex As Exception
                End Try

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(12).Value
                    xlWorkSheet.Cells(j, 13) = Format(CType(texto, Double), "N2")
                    TOTAL = TOTAL + CType(texto, Double)
                Catch ex As Exception
                End Try

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(13).Value
                    xlWorkSheet.Cells(j, 14) = Format(CType(texto, Double), "N2")
                    TOTAL = TOTAL + CType(texto, Double)
                Catch ex As Exception
                End Try

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(14).Value
                    xlWorkSheet.Cells(j, 15) = texto
                Catch ex As Exception

                End Try




                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(15).Value
                    xlWorkSheet.Cells(j, 16) = texto
                Catch ex As Exception

                End Try



                Cont = Cont + 1
                ' Updated after every row, e.g. after the third of ten rows it reads "3 de: 10".
                Frm_Excel.Txt_Linhas.Text = CType(Cont, String) & " de: " & CType(FrmRelatorios.DataGridView12.RowCount, String)
            Next

        End With
        ' The total row sits one blank row below the last data row; with 5 grid rows, data fills
        ' rows 3 to 7, `j` ends at 7 and the total goes on row 9.
        xlWorkSheet.Cells(j + 2, 3) = "Total :"
        ' The total shown comes from the `Txt_Total_Cta` text box, not from the rows just copied;
        ' it is rounded through "N2" and turned back into a number so Excel stores it as a value.
        xlWorkSheet.Cells(j + 2, 6) = CDbl(Format(CType(FrmRelatorios.Txt_Total_Cta.Text, Double), "N2"))
        'FORMATAR LINHA DO TOTAL
        With xlWorkSheet.Range("A" & (j + 2) & ":P" & (j + 2))
            .Interior.ColorIndex = 30
            .Font.ColorIndex = 2
            .Font.Size = 18
            .Font.Name = "Arial"
        End With
        'FIXAR CABEÇALHO
        xlWorkSheet.Activate()
        ' Activate makes this sheet the active window's sheet, so splitting at row 2 and freezing
        ' keeps the title and header visible while scrolling.
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True
        columna_f = "P"
        ' PINTAR CORPO DO EXCEL

        With xlWorkSheet.Range("A3:" & columna_f & (dgv_rows + 2))
            ' The body range runs from row 3 to RowCount + 3; with 5 grid rows that is A3:P8,
            ' covering the data and the blank row but not the total row 9, which keeps its own
            ' colours.
            .Interior.ColorIndex = 2
            .Font.ColorIndex = 1
            .Font.Size = 14
            .Font.Name = "Arial"
        End With

        Borda_Excel()

        fileName = System.Environment.CurrentDirectory

        ' The workbook is always saved under this fixed name in the process's current directory,
        ' so each run replaces the previous report.
        fileName = fileName & "\relatorio_divida_jogadores.xls"

        Try
            ' The old file is removed first so that SaveAs does not meet an existing file;
            ' deleting fails when the file is held open, which is what the message below tells the
            ' user.
            File.Delete(fileName)
        Catch ex As Exception
            Dim Message As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            Dim Titulo_Janela As String = 20
            Dim opcao As Short
            ' 20 is vbCritical (16) plus vbYesNo (4), so the box shows Yes and No. It is kept in a
            ' String and turned back by CInt. Yes retries the delete once. No, or a second
            ' failure (which is reported), closes Excel and leaves the sub without saving.
            opcao = MsgBox(Message, CInt(Titulo_Janela))
            If opcao = vbNo Then
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            Else
                Try
                    File.Delete(fileName)
                Catch ex2 As Exception
                    MsgBox("Não foi possível gerar a planilha. " & ex2.Message, MsgBoxStyle.Critical)
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                End Try
            End If
        End Try

        ' Sizing is done after all data and formatting are in place, so the widths and heights fit
        ' the final content.
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()

        ' `xlExcel8` is the Excel 97-2003 binary format, matching the `.xls` extension.
        xlWorkSheet.SaveAs(fileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)
        ' The workbook is left open in a visible Excel window for the user; the sub neither closes
        ' it nor quits Excel on this path.
        appExcel.Visible = True
    End Sub

    '====================================================================================================================================

End Module
