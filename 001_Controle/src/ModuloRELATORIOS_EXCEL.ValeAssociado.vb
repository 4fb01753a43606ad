' Exports the rows of the report form's DataGridView12 into a new Excel workbook, one routine per
' report layout, and saves it as an .xls file in the current directory before showing Excel. Both
' routines follow the same path: title row, header row, one sheet row per grid row with the date
' rearranged, a total row, styling and frozen panes, then delete-and-save. They share module-level
' state (appExcel, xlWorkBook, xlWorkSheet, j, texto, columna_f, dgv_rows, fileName) and call
' Borda_Excel. Progress and title are echoed to Frm_Excel while rows are written.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Partial Module ModuloRELATORIOS_EXCEL
    ''' <summary>
    ''' Builds a four-column sheet (name, value, module, date) from DataGridView12, titled as a
    ''' debts or a vouchers report depending on which checkbox is ticked on FrmRelatorios.
    ''' </summary>
    Public Sub Excel_Vale_jogadores()
        Dim cont As Integer = 0
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = Nothing

        ' Used as the last styled body row. With 5 grid rows dgv_rows is 6, and the body range
        ' becomes A3:D8, while data fills rows 3 to 7.
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1

        appExcel = New Excel.Application()
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim ent, vale, sai, total_geral As Decimal

        ent = Nothing
        vale = Nothing
        total_geral = Nothing

        With xlWorkSheet
            ' The debts checkbox is tested first, so it wins if both are ticked. If neither is
            ' ticked, the title cell and the form label stay blank.
            If FrmRelatorios.Chk_divida_jogadores.Checked = True Then
                xlWorkSheet.Cells(1, 1) = "RELATÓRIO DIVIDAS JOGADOR(ES)"
                Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DIVIDAS JOGADOR(ES)"
            ElseIf FrmRelatorios.chk_Vale.Checked = True Then
                xlWorkSheet.Cells(1, 1) = "RELATÓRIO DE VALE(S)"
                Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DE VALE(S)"
            End If
            With xlWorkSheet.Range("A1:D1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 4)).Merge()

            xlWorkSheet.Cells(2, 1) = "NOME"
            xlWorkSheet.Cells(2, 2) = "VALOR"
            xlWorkSheet.Cells(2, 3) = "MÓDULO"
            xlWorkSheet.Cells(2, 4) = "DATA"


            With xlWorkSheet.Range("A2:D2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 4)).Merge()

            ' Starting at 2 and incrementing before each write puts the first grid row on sheet
            ' row 3, below the title and header.
            j = 2

            For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1
                j = j + 1

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value
                xlWorkSheet.Cells(j, 1) = texto

                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value
                ' Rounds to two decimals by formatting with N2 and parsing back, both under the
                ' current culture. For example, 12.345 becomes 12.35.
                xlWorkSheet.Cells(j, 2) = CDbl(Format(CDbl(texto), "N2"))
                total_geral = total_geral + texto

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value
                xlWorkSheet.Cells(j, 3) = texto

                ''DATA
                Dim Dia, Mes, Ano As String
                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value

                ' The grid text must have at least three hyphen-separated parts, or indexing the
                ' Split result throws. A value "a-b-c" is written as "b-a-c", swapping the first
                ' two parts.
                Dia = Split(texto, "-")(0)
                Mes = Split(texto, "-")(1)
                Ano = Split(texto, "-")(2)

                xlWorkSheet.Cells(j, 4) = Mes & "-" & Dia & "-" & Ano
                cont = cont + 1
                ' Shows progress such as "3 de: 10" on Frm_Excel after each row.
                Frm_Excel.Txt_Linhas.Text = cont & " de: " & FrmRelatorios.DataGridView12.RowCount
            Next

        End With

        ' Leaves one blank row after the last data row. With an empty grid j stays 2, so the total
        ' lands on row 4.
        xlWorkSheet.Cells(j + 2, 3) = "TOTAL:"
        ' The printed total is read from the form's Txt_Total_Cta text box, not from the values
        ' written above.
        xlWorkSheet.Cells(j + 2, 4) = CDbl(Format(CDbl(FrmRelatorios.Txt_Total_Cta.Text), "N2"))


        With xlWorkSheet.Range("A" & j + 2 & ":D" & j + 2)
            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 18
                .Name = "Arial"
            End With
        End With

        xlWorkSheet.Activate()
        ' Freezing below row 2 keeps the title and header visible while scrolling. The sheet is
        ' activated first because the split applies to the active window.
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True

        columna_f = "D"

        With xlWorkSheet.Range("A3:" & columna_f & (dgv_rows + 2))
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"
            End With
        End With

        Borda_Excel()

        ' Fixed file name in the working directory, so each export replaces the previous one.
        fileName = Environment.CurrentDirectory

        fileName = fileName & "\relatorio_divida_jogadores.xls"

        Try
            ' File.Delete does not throw when the file is absent. A failure here usually means the
            ' file is locked, for example by an open Excel window.
            File.Delete(fileName)

        Catch ex As Exception

            Dim t As Short

            ' Style 20 is vbYesNo plus vbCritical. "No" abandons the export. "Yes" retries the
            ' delete once, and a second failure is reported and also exits without saving.
            t = MsgBox("Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha.", 20)

            If t = vbNo Then
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End If
            Try

                File.Delete(fileName)

            Catch ex1 As Exception
                MsgBox("Não foi possível gerar a planilha. " & ex1.Message, MsgBoxStyle.Critical)
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End Try

        End Try

        ' Autofit runs after all content and styling, so column widths reflect the final text and
        ' font sizes.
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()

        ' xlExcel8 is the Excel 97-2003 binary format, matching the .xls extension.
        xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)

        ' Excel is shown only after a successful save. The early exits above close this instance
        ' without saving.
        appExcel.Visible = True
    End Sub
    ''' <summary>
    ''' Same flow as the vouchers export but with three columns (client, date, value). The date is
    ''' in grid column 1 and the value in grid column 2.
    ''' </summary>
    Public Sub Excel_Cliente_Associado()
        Dim cont As Integer = 0
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = ""

        ' As above, the styled body range ends one row past the last data row, e.g. 4 grid rows
        ' give A3:C7.
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1

        appExcel = New Excel.Application()
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim ent, vale, sai, total_geral As Decimal

        ent = Nothing
        vale = Nothing
        total_geral = Nothing

        With xlWorkSheet
            xlWorkSheet.Cells(1, 1) = "RELATÓRIO CLIENTE(S) ASSOCIADO(S)"
            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO CLIENTE(S) ASSOCIADO(S)"
            With xlWorkSheet.Range("A1:C1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 16
                    .Name = "Arial"
                End With
            End With
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 3)).Merge()
            xlWorkSheet.Cells(2, 1) = "CLIENTE"
            xlWorkSheet.Cells(2, 2) = "DATA"
            xlWorkSheet.Cells(2, 3) = "VALOR"

            With xlWorkSheet.Range("A2:C2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 3)).Merge()

            j = 2

            For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1
                j = j + 1

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value
                xlWorkSheet.Cells(j, 1) = texto

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value

                ''DATA
                Dim Dia, Mes, Ano As String


                ' Same three-part date split as the other export. Fewer than two hyphens in the
                ' grid text throws here.
                Dia = Split(texto, "-")(0)
                Mes = Split(texto, "-")(1)
                Ano = Split(texto, "-")(2)

                xlWorkSheet.Cells(j, 2) = Mes & "-" & Dia & "-" & Ano

                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value
                xlWorkSheet.Cells(j, 3) = CDbl(Format(CDbl(texto), "N2"))
                ' Adds the cell text to the Decimal total through implicit conversion, so
                ' non-numeric text throws here.
                total_geral = total_geral + texto
                cont = cont + 1
                Frm_Excel.Txt_Linhas.Text = cont & " de: " & FrmRelatorios.DataGridView12.RowCount
            Next

        End With

        xlWorkSheet.Cells(j + 2, 2) = "TOTAL:"
        ' Unlike the vouchers export, the total is the sum accumulated over the grid rows.
        xlWorkSheet.Cells(j + 2, 3) = CDbl(Format(total_geral, "N2"))


        With xlWorkSheet.Range("A" & j + 2 & ":C" & j + 2)
            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 12
                .Name = "Arial"
            End With
        End With

        xlWorkSheet.Activate()
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True

        columna_f = "C"

        With xlWorkSheet.Range("A3:" & columna_f & (dgv_rows + 2))
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"
            End With
        End With

        Borda_Excel()

        ' Like the other export, the file goes to the current working directory with a fixed name.
        ' A locked file triggers the same prompt-and-retry sequence before saving.
        fileName = Environment.CurrentDirectory

        fileName = fileName & "\relatorio_Cliente_Associado.xls"

        Try
            File.Delete(fileName)

        Catch ex As Exception

            Dim t As Short

            t = MsgBox("Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha.", 20)

            If t = vbNo Then
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End If
            Try

                File.Delete(fileName)

            Catch ex1 As Exception
                MsgBox("Não foi possível gerar a planilha. " & ex1.Message, MsgBoxStyle.Critical)
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End Try

        End Try

        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()

        xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)

        appExcel.Visible = True
    End Sub
End Module
