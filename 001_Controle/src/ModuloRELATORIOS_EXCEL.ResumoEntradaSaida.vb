' Builds Excel reports through COM interop from the rows already loaded in
' FrmRelatorios.DataGridView12, one sheet per call, and saves each as an .xls file in the current
' directory. Both methods run the same sequence: create a new Excel application and workbook in
' the module-level fields appExcel, xlWorkBook and xlWorkSheet; write a merged title row and a
' header row; copy the grid rows from sheet row 3 on while showing progress in
' Frm_Excel.Txt_Linhas; add total rows; freeze the top two rows; then call Borda_Excel, replace
' any earlier file, save and show Excel. Excel_Realtorio_resumo_por_dia picks a two- or
' four-column layout from FrmRelatorios.fr_bar_9 and adds up its totals itself.
' Excel_entrada_saida writes seven columns and copies its totals from form text boxes. The row
' counter j, texto, fileName, columna_f and dgv_rows are shared module fields that each method
' assigns before it uses them.
Partial Module ModuloRELATORIOS_EXCEL


    Public Sub Excel_Realtorio_resumo_por_dia()

        ' Counts the rows written so far, for the progress text only.
        Dim w As Integer = 0

        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = Nothing
        ' One more than the grid's row count, so the data-block range later ends at RowCount + 2,
        ' which is the last data row.
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1


        appExcel = New Microsoft.Office.Interop.Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim colunaFinal As String = Nothing
        Dim dvg_tot As Decimal = 0
        Dim dgv_pgt As Decimal = 0


        ' With fr_bar_9 checked the sheet has two columns (DATA, TOTAL), otherwise four (NOME,
        ' DATA, TOTAL, PAGO). The title, header and data ranges all end at this column letter.
        If FrmRelatorios.fr_bar_9.Checked = True Then
            colunaFinal = "B"
        Else
            colunaFinal = "D"
        End If


        With xlWorkSheet

            .Cells(1, 1) = "RELATÓRIO " & FrmRelatorios.Nome_relatorio

            Frm_Excel.Lbl_Tititulo.Text = FrmRelatorios.Nome_relatorio

            With .Range("A1:" & colunaFinal & "1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With


            ' The numeric twin of colunaFinal: 2 matches B and 4 matches D, so the merged title
            ' spans the same columns as the header.
            Dim col_nif As Integer = Nothing

            If FrmRelatorios.fr_bar_9.Checked = True Then
                col_nif = 2
            Else
                col_nif = 4
            End If


            .Range(.Cells(1, 1), .Cells(1, col_nif)).Merge()

            If FrmRelatorios.fr_bar_9.Checked = True Then
                .Cells(2, 1) = "DATA"
                .Cells(2, 2) = "TOTAL"
            Else
                .Cells(2, 1) = "NOME"
                .Cells(2, 2) = "DATA"
                .Cells(2, 3) = "TOTAL"
                .Cells(2, 4) = "PAGO"
            End If

            With .Range("A2:" & colunaFinal & "2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With

            ' Row 1 is the title and row 2 the header, so the first grid row lands on sheet row 3.
            ' j ends on the last data row and places the totals below it.
            j = 2


            For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1

                j = j + 1

                If FrmRelatorios.fr_bar_9.Checked = True Then

                    texto = Nothing
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value

                    ' Cell 0 must hold text with at least two "-" separators, or the indexing
                    ' fails. The parts are written back with the first two swapped, so A-B-C
                    ' becomes B-A-C, and anything after a third separator is dropped.
                    Dim h As String = Split(texto, "-")(0)
                    Dim m As String = Split(texto, "-")(1)
                    Dim a As String = Split(texto, "-")(2)

                    .Cells(j, 1) = m + "-" + h + "-" + a

                    texto = "0"
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value
                    ' Written as a Double so Excel stores a number. The same value is added into
                    ' dvg_tot, which fills the TOTAL row.
                    .Cells(j, 2) = CDbl(texto)
                    dvg_tot = dvg_tot + CDbl(texto)

                Else
                    ' The summary grid holds Data, Total and Pago, with no name, so NOME stays
                    ' empty and the date goes to the DATA column.
                    texto = Nothing
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value

                    ' The first two parts swap here too.
                    Dim m_2 As String = Split(texto, "-")(0)
                    Dim h_2 As String = Split(texto, "-")(1)
                    Dim a_2 As String = Split(texto, "-")(2)

                    .Cells(j, 2) = h_2 + "-" + m_2 + "-" + a_2

                    texto = "0"
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value
                    .Cells(j, 3) = CDbl(texto)
                    dvg_tot = dvg_tot + CDbl(texto)

                    texto = "0"
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value
                    .Cells(j, 4) = CDbl(texto)
                    ' Paid amounts are added up apart from the sales total, so that SALDO can
                    ' subtract them.
                    dgv_pgt = dgv_pgt + CDbl(texto)

                End If


                ' The label reads "w de: n". n is the text of Txt_count, not the grid's row count,
                ' so the two numbers agree only if that box holds the row count.
                w = w + 1
                Frm_Excel.Txt_Linhas.Text = CStr(w) + " de: " + FrmRelatorios.Txt_count.Text

            Next

            ' In the two-column layout a single TOTAL row sits in A:B just under the data. The
            ' four-column layout puts three rows in C:D instead.
            If FrmRelatorios.fr_bar_9.Checked = True Then
                .Cells(j + 1, 1) = "TOTAL"
                .Cells(j + 1, 2) = CDbl(dvg_tot)

                With .Range("A" + CStr(j + 1) + ":B" + CStr(j + 1))
                    .Interior.ColorIndex = 30
                    With .Font
                        .ColorIndex = 2
                        .Size = 18
                        .Name = "Arial"
                    End With
                End With

            Else
                .Cells(j + 1, 3) = "TOTAL DE VENDA"
                .Cells(j + 1, 4) = CDbl(dvg_tot)

                With .Range("C" + CStr(j + 1) + ":D" + CStr(j + 1))
                    .Interior.ColorIndex = 30
                    With .Font
                        .ColorIndex = 2
                        .Size = 18
                        .Name = "Arial"
                    End With
                End With

                .Cells(j + 2, 3) = "TOTAL PAGO"
                .Cells(j + 2, 4) = CDbl(dgv_pgt)

                With .Range("C" + CStr(j + 2) + ":D" + CStr(j + 2))
                    .Interior.ColorIndex = 30
                    With .Font
                        .ColorIndex = 2
                        .Size = 18
                        .Name = "Arial"
                    End With
                End With

                .Cells(j + 3, 3) = "SALDO"
                ' SALDO is sales minus paid, so a sales total of 150 and a paid total of 100 give
                ' 50.
                .Cells(j + 3, 4) = CDbl(dvg_tot - dgv_pgt)

                With .Range("C" + CStr(j + 3) + ":D" + CStr(j + 3))
                    .Interior.ColorIndex = 30
                    With .Font
                        .ColorIndex = 2
                        .Size = 18
                        .Name = "Arial"
                    End With
                End With

            End If

            ' ActiveWindow belongs to the active sheet, so the sheet is activated first. A split
            ' at row 2 with frozen panes keeps the title and header visible while scrolling.
            .Activate()

            .Application.ActiveWindow.SplitRow = 2
            .Application.ActiveWindow.FreezePanes = True

            columna_f = colunaFinal

            ' With 5 grid rows, dgv_rows is 6 and the range is A3:D7 (or A3:B7), which is exactly
            ' the data rows. The total rows below it keep their own formatting.
            With .Range("A3:" & columna_f & dgv_rows + 1)
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 1
                    .Size = 14
                    .Name = "Arial"
                End With
            End With

        End With

        ' columna_f and dgv_rows already hold this report's last column and row count when
        ' Borda_Excel runs.
        Borda_Excel()

        fileName = System.Environment.CurrentDirectory
        fileName = fileName + "\relatorio.xls"

        ' File.Delete does not throw when the file is absent, so this Catch runs only when an
        ' existing file cannot be removed, for example while it is open in Excel.
        Try
            System.IO.File.Delete(fileName)
        Catch ex As Exception
            Dim msg_k As String
            Dim style_kill As String
            Dim response_kill As Short

            msg_k = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."

            ' MsgBox style 20 is vbYesNo (4) plus vbCritical (16), so the answer is either vbYes
            ' or vbNo.
            style_kill = 20
            response_kill = CShort(MsgBox(msg_k, style_kill))
            If response_kill = vbNo Then
                ' Closing with False discards the unsaved workbook without a prompt, and Quit ends
                ' the Excel instance this method started.
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End If

            ' After the user answers Yes, one more delete is tried. If it still fails the user is
            ' told and the method returns without saving.
            Try
                System.IO.File.Delete(fileName)
            Catch ex_2 As Exception
                MsgBox("Não foi possível salvar a planilha: " & ex_2.Message)
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End Try

        End Try

        ' Autofit runs after all values are written, so the widths cover the longest title,
        ' header, data and total texts.
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()

        ' xlExcel8 is the Excel 97-2003 binary format, which matches the .xls extension.
        xlWorkSheet.SaveAs(fileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)

        ' The Excel instance is only shown after the save, so the user sees the saved workbook.
        appExcel.Visible = True


    End Sub


    ''' <summary>
    ''' Writes a movement report with seven fixed columns and copies each grid cell to the
    ''' same-numbered sheet column. The date is reordered and the unit value is passed through a
    ''' numeric conversion.
    ''' </summary>
    Public Sub Excel_entrada_saida()

        Dim w As Integer = 0

        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1

        appExcel = New Microsoft.Office.Interop.Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        With xlWorkSheet

            .Cells(1, 1) = "RELATÓRIO DE MOVIMENTAÇÃO"

            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DE MOVIMENTAÇÃO"

            With .Range("A1:G1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With

            .Range(.Cells(1, 1), .Cells(1, 7)).Merge()

            .Cells(2, 1) = "PRODUTO"
            .Cells(2, 2) = "DOCUMENTO"
            .Cells(2, 3) = "TIPO"
            .Cells(2, 4) = "DATA"
            .Cells(2, 5) = "QUANTIDADE"
            .Cells(2, 6) = "VALOR UNIT."
            .Cells(2, 7) = "VALOR TOTAL"

            With .Range("A2:G2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With

            ' As in the daily summary, data starts on row 3 and j ends on the last data row.
            j = 2

            For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1

                j = j + 1

                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value
                .Cells(j, 1) = texto

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value
                .Cells(j, 2) = texto

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value
                .Cells(j, 3) = texto

                texto = Nothing
                ' Grid cell 3 holds the date, with the same rules as the daily summary: at least
                ' two "-" separators, and the first two parts swapped.
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value

                Dim h As String = Split(texto, "-")(0)
                Dim m As String = Split(texto, "-")(1)
                Dim a As String = Split(texto, "-")(2)

                .Cells(j, 4) = m + "-" + h + "-" + a

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(4).Value
                .Cells(j, 5) = texto

                texto = Nothing
                ' Cell 5 goes through CDbl and then back to text, so a non-numeric unit value
                ' throws here. The sheet receives the number's text in the current culture.
                texto = CStr(CDbl(FrmRelatorios.DataGridView12.Rows(i).Cells(5).Value))
                .Cells(j, 6) = texto

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(6).Value
                .Cells(j, 7) = texto

                w = w + 1
                Frm_Excel.Txt_Linhas.Text = CStr(w) + " de: " + FrmRelatorios.Txt_count.Text

            Next


            ' The purchase and sales totals are not summed from the rows. They are the current
            ' text of Txt_tot_compra and fr_total_ger_9, written as they stand.
            .Cells(j + 1, 6) = "TOTAL DE COMPRA"
            .Cells(j + 1, 7) = FrmRelatorios.Txt_tot_compra.Text

            ' Together, this block (row j + 2) and the next one (row j + 1) format both total rows
            ' in F:G.
            With .Range("F" + CStr(j + 2) + ":G" + CStr(j + 2))
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With

            .Cells(j + 2, 6) = "TOTAL DE VENDA"
            .Cells(j + 2, 7) = FrmRelatorios.fr_total_ger_9.Text

            With .Range("F" + CStr(j + 1) + ":G" + CStr(j + 1))
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With


            .Activate()

            .Application.ActiveWindow.SplitRow = 2
            .Application.ActiveWindow.FreezePanes = True

            ' Seven columns end at G. columna_f is set before the data-block formatting and before
            ' Borda_Excel.
            columna_f = "G"

            With .Range("A3:" & columna_f & dgv_rows + 1)
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 1
                    .Size = 14
                    .Name = "Arial"
                End With
            End With

        End With

        Borda_Excel()


        ' The file name differs from the daily summary's relatorio.xls, so the two reports do not
        ' overwrite each other.
        fileName = System.Environment.CurrentDirectory
        fileName = fileName + "\relatorio_de_movimentacao.xls"
        Try
            System.IO.File.Delete(fileName)
        Catch ex As Exception
            Dim msg_k As String
            Dim style_kill As String
            Dim response_kill As Short

            msg_k = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."

            ' The same Yes/No prompt and single retry as in the daily summary. A No or a second
            ' failure closes the workbook unsaved and quits Excel.
            style_kill = 20
            response_kill = CShort(MsgBox(msg_k, style_kill))
            If response_kill = vbNo Then
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End If

            Try
                System.IO.File.Delete(fileName)
            Catch ex_2 As Exception
                MsgBox("Não foi possível salvar a planilha: " & ex_2.Message)
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End Try

        End Try

        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()

        xlWorkSheet.SaveAs(fileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)

        appExcel.Visible = True


    End Sub

End Module
