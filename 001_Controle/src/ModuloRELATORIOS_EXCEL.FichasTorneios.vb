' Exports the rows of FrmRelatorios.DataGridView12 into a new Excel workbook, as either a report
' of forms (seven columns plus three total rows) or a tournament report (eight columns, no
' totals). Both routines follow the same order: start Excel, style a merged title row and a header
' row, copy each grid row from sheet row 3 down while showing progress on Frm_Excel, freeze the
' top two rows, restyle the data block, and save over a fixed .xls file in the current directory.
' They share module-level state (appExcel, xlWorkBook, xlWorkSheet, j, texto, columna_f, dgv_rows,
' fileName) and overwrite it on each call. Excel stays hidden until the save succeeds.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Reflection
Partial Module ModuloRELATORIOS_EXCEL

    ''' <summary>
    ''' Builds the forms report: columns A to G for the grid rows, then the sale, paid and balance
    ''' totals read from FrmRelatorios text boxes.
    ''' </summary>
    Sub Excel_Realtorio_Fichas()
        columna_f = Nothing
        ' dgv_rows + 1 is the last data row, because data starts on sheet row 3. With 10 grid rows
        ' it is 11, and the body range ends at row 12.
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1
        appExcel = New Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim linhas As Integer
        linhas = 0

        ' Clears the progress box and title label so that nothing from an earlier export stays on
        ' screen.
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing

        With xlWorkSheet
            xlWorkSheet.Cells(1, 1) = ("RELATÓRIO " & FrmRelatorios.Nome_relatorio)
            Frm_Excel.Lbl_Tititulo.Text = FrmRelatorios.Nome_relatorio


            '1 LINHA 

            With xlWorkSheet.Range("A1:G1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With

            ' The merge runs from A1 to F1, while the colour fill above covers A1 to G1.
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 6)).Merge()
            '2 LINHA 

            xlWorkSheet.Cells(2, 1) = "NOME"
            xlWorkSheet.Cells(2, 2) = "DATA"
            xlWorkSheet.Cells(2, 3) = "QUANTIDADE"
            xlWorkSheet.Cells(2, 4) = "VALOR UNIT."
            xlWorkSheet.Cells(2, 5) = "TOTAL"
            xlWorkSheet.Cells(2, 6) = "PAGO"
            xlWorkSheet.Cells(2, 7) = "DEVOLIDAS"

            With xlWorkSheet.Range("A2:G2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With

            '---------------------------------------

            j = 2
            ' j counts sheet rows and starts at 2, so grid row i lands on sheet row i + 3. After
            ' the loop, j is the last written row, or stays 2 when the grid is empty.
            For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1

                j = j + 1

                '' NOME'''
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value
                xlWorkSheet.Cells(j, 1) = (texto)

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value

                Dim a, m, aa As String
                ' Expects a value with at least two hyphens. A value with fewer throws when index
                ' 1 or 2 is read, and the export stops with Excel left open and hidden.
                a = Split(texto, "-")(0)
                m = Split(texto, "-")(1)
                aa = Split(texto, "-")(2)


                ' Swaps the first two hyphen-separated parts, so p0-p1-p2 is written as p1-p0-p2.
                ' The third part is kept as is.
                xlWorkSheet.Cells(j, 2) = (m & "-" & a & "-" & aa)


                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value

                xlWorkSheet.Cells(j, 3) = (texto)


                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value

                ' CDbl turns the cell text into a number for Excel. An empty or non-numeric cell
                ' value makes the conversion throw.
                xlWorkSheet.Cells(j, 4) = (CDbl(texto))

                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(4).Value

                xlWorkSheet.Cells(j, 5) = (CDbl(texto))


                '' Premio Pago'''
                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(5).Value

                xlWorkSheet.Cells(j, 6) = (CDbl(texto))

                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(6).Value

                xlWorkSheet.Cells(j, 7) = (CDbl(texto))

                linhas = linhas + 1
                ' Shows progress as "rows done de: total", with the total taken from
                ' FrmRelatorios.Txt_count.
                Frm_Excel.Txt_Linhas.Text = linhas & " de: " & FrmRelatorios.Txt_count.Text
            Next

            ' The three total rows sit just below the data. With 10 grid rows, j is 12, so the
            ' totals go in rows 13, 14 and 15, in columns F and G.
            xlWorkSheet.Cells(j + 1, 6) = ("TOTAL DE VENDA")
            xlWorkSheet.Cells(j + 1, 7) = (FrmRelatorios.fr_total_ger_9.Text)

            With xlWorkSheet.Range("F" & j + 1 & ":" & "G" & j + 1)
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With

            xlWorkSheet.Cells(j + 2, 6) = ("TOTAL PAGO")
            xlWorkSheet.Cells(j + 2, 7) = (FrmRelatorios.fr_total_pag_9.Text)

            With xlWorkSheet.Range("F" & j + 2 & ":" & "G" & j + 2)
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With

            xlWorkSheet.Cells(j + 3, 6) = ("SALDO")
            ' The balance is computed here as sale total minus paid total. Both text boxes must
            ' hold numbers that CDbl can read.
            xlWorkSheet.Cells(j + 3, 7) = CDbl(FrmRelatorios.fr_total_ger_9.Text) - CDbl(FrmRelatorios.fr_total_pag_9.Text)

            With xlWorkSheet.Range("F" & j + 3 & ":" & "G" & j + 3)
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With

            '---------------------------------------
        End With


        xlWorkSheet.Activate()
        ' Splitting below row 2 and then freezing keeps the title and header rows visible while
        ' the user scrolls.
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True
        'formata as celulas
        columna_f = "G"

        ' Styles only the data rows, from A3 to the last data row (dgv_rows + 1 equals j). The
        ' total rows below keep their own colours.
        With xlWorkSheet.Range("A3:" & columna_f & dgv_rows + 1)
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"

            End With
        End With
        ' Runs after columna_f and dgv_rows are set for this report.
        Borda_Excel()


        fileName = Environment.CurrentDirectory
        fileName = fileName & "\relatorio_Fichas.xls"
        ' File.Delete does not throw when the file is missing. It throws here mostly when another
        ' process holds the file open, which is the case the message describes.
        Try
            IO.File.Delete(fileName)
        Catch ex As Exception
            Dim msg1, msg2 As String
            Dim res As Int16
            msg1 = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            msg2 = 20

            res = MsgBox(msg1, msg2)
            ' On No the export ends without saving or showing the workbook.
            If res = vbNo Then
                Exit Sub
            Else
                ' Tries the delete once more after the user answers. If it still fails, the
                ' routine leaves without saving, and the Excel instance stays hidden.
                Try
                    IO.File.Delete(fileName)
                Catch es As Exception
                    Exit Sub
                End Try
            End If
        End Try

        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()
        ' xlExcel8 writes the 97-2003 binary format, which matches the .xls extension in fileName.
        xlWorkSheet.SaveAs(fileName, XlFileFormat.xlExcel8)
        ' Excel is shown only at this point, so the user sees the finished, saved workbook.
        appExcel.Visible = True

    End Sub

    ''' <summary>
    ''' Builds the tournament report in columns A to H, using the same loop and save steps as the
    ''' forms report, but without total rows.
    ''' </summary>
    Sub Excel_Realtorio_Torneios()

        Dim linhas As Integer
        linhas = 0
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing

        columna_f = Nothing
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1
        appExcel = New Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        With xlWorkSheet

            ' The sheet title here is fixed text, while the form label still shows
            ' FrmRelatorios.Nome_relatorio.
            xlWorkSheet.Cells(1, 1) = ("RELATÓRIO TORNEIO(S)")
            Frm_Excel.Lbl_Tititulo.Text = FrmRelatorios.Nome_relatorio
            '1 LINHA 

            With xlWorkSheet.Range("A1:H1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With

            ' Merges A1 to G1, one column short of the coloured A1 to H1 band.
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 7)).Merge()
            '2 LINHA 

            xlWorkSheet.Cells(2, 1) = "NOME"
            xlWorkSheet.Cells(2, 2) = "DATA"
            xlWorkSheet.Cells(2, 3) = "QTDE VENDAS"
            xlWorkSheet.Cells(2, 4) = "J. POTE"
            xlWorkSheet.Cells(2, 5) = "RAKE"
            xlWorkSheet.Cells(2, 6) = "TOTAL VENDAS"
            xlWorkSheet.Cells(2, 7) = "TOTAL PAGO"
            xlWorkSheet.Cells(2, 8) = "RESULTADO"

            With xlWorkSheet.Range("A2:H2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With

            '---------------------------------------

            j = 2
            ' Same row mapping as the forms report: grid row i goes to sheet row i + 3, with eight
            ' columns instead of seven.
            For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1

                j = j + 1

                '' NOME'''
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value
                xlWorkSheet.Cells(j, 1) = (texto)

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value

                Dim a, m, aa As String
                ' Same date handling as the forms report. The first two hyphen-separated parts are
                ' swapped, and a value with fewer than two hyphens throws.
                a = Split(texto, "-")(0)
                m = Split(texto, "-")(1)
                aa = Split(texto, "-")(2)


                xlWorkSheet.Cells(j, 2) = (m & "-" & a & "-" & aa)


                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value

                xlWorkSheet.Cells(j, 3) = (texto)


                'J.POTES'''
                texto = "0"
                ' Columns 3 to 7 of the grid are all converted with CDbl, so each must hold
                ' numeric text.
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value

                xlWorkSheet.Cells(j, 4) = (CDbl(texto))

                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(4).Value

                xlWorkSheet.Cells(j, 5) = (CDbl(texto))

                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(5).Value

                xlWorkSheet.Cells(j, 6) = (CDbl(texto))

                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(6).Value

                xlWorkSheet.Cells(j, 7) = (CDbl(texto))

                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(7).Value

                xlWorkSheet.Cells(j, 8) = (CDbl(texto))
                linhas = linhas + 1
                Frm_Excel.Txt_Linhas.Text = linhas & " de: " & FrmRelatorios.Txt_count.Text

            Next

        End With

        xlWorkSheet.Activate()
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True
        'formata as celulas
        columna_f = "H"

        ' Ends at column H to match this report's eight columns. The row end is again the last
        ' data row.
        With xlWorkSheet.Range("A3:" & columna_f & dgv_rows + 1)
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"

            End With
        End With
        Borda_Excel()

        fileName = Environment.CurrentDirectory
        fileName = fileName & "\relatorio_Torneios.xls"

        ' Same delete-and-retry sequence as the forms report, aimed at relatorio_Torneios.xls
        ' instead.
        Try
            IO.File.Delete(fileName)
        Catch ex As Exception
            Dim msg1, msg2 As String
            Dim res As Int16
            msg1 = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            msg2 = 20

            res = MsgBox(msg1, msg2)
            If res = vbNo Then
                Exit Sub
            Else
                Try
                    IO.File.Delete(fileName)
                Catch es As Exception
                    Exit Sub
                End Try
            End If
        End Try


        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()
        ' Saves in the .xls format, and Excel becomes visible only after the save succeeds.
        xlWorkSheet.SaveAs(fileName, XlFileFormat.xlExcel8)
        appExcel.Visible = True

    End Sub

End Module
