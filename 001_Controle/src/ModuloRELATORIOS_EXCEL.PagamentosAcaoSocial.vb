' Builds two Excel reports from the rows of FrmRelatorios.DataGridView12 through Excel interop: a
' seven-column payment-types sheet and a three-column ação social client sheet. Each report sub
' starts a new Excel instance and stores it in the shared module fields appExcel, xlWorkBook and
' xlWorkSheet. It then writes a styled title and header in rows 1 and 2, copies the grid from row
' 3 while showing progress on Frm_Excel, and adds a total row. Next it freezes the header and
' calls Borda_Excel. Last, it replaces any earlier file in the current directory, saves it as .xls
' and shows Excel. Liberar_Excel closes and releases those same fields when the old file cannot be
' removed.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Interop
Partial Module ModuloRELATORIOS_EXCEL

    '#############################################################################
    '###########################RELATORIOS PAGAMENTOS############################
    '#############################################################################
    '#############################################################################
    '#############################TIPOS pagamentos################################
    '#############################################################################
    '#############################################################################
    Public Sub Excel_TiposPagamentos()
        Dim contador As Integer = 0
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = Nothing

        ' Holds RowCount + 1, so the body range styled later ends at row RowCount + 3. For
        ' example, with 5 grid rows the data fills rows 3 to 7 and the body styling covers A3:G8.
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1

        appExcel = New excel.Application
        xlWorkBook = appExcel.Workbooks.Add(Misvalue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim total_cre As Decimal = Nothing
        Dim total_deb As Decimal = Nothing
        Dim sub_total As Decimal = Nothing

        With xlWorkSheet
            ' The title text is written only when this checkbox is ticked. Otherwise row 1 still
            ' gets the colours below but stays empty.
            If FrmRelatorios.Chk_divida_jogadores.Checked = True Then
                xlWorkSheet.Cells(1, 1) = "TIPOS DE PAGAMENTOS"
                Frm_Excel.Lbl_Tititulo.Text = "TIPOS DE PAGAMENTOS"


            End If

        End With
        With xlWorkSheet.Range("A1:G1")
            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 25
                .Name = "Arial"
            End With
        End With

        xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 4)).Merge()

        xlWorkSheet.Cells(2, 1) = "NOME"
        xlWorkSheet.Cells(2, 2) = "MÓDULO"
        xlWorkSheet.Cells(2, 3) = "DATA"
        xlWorkSheet.Cells(2, 4) = "Tipo pagamento"
        xlWorkSheet.Cells(2, 5) = "Valor"
        xlWorkSheet.Cells(2, 6) = "Val.Financeiro"
        xlWorkSheet.Cells(2, 7) = "Total"

        With xlWorkSheet.Range("A2:G2")
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 30
                .Size = 17
                .Name = "Arial"
            End With
        End With

        xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 4)).Merge()

        ' j is the sheet row of the last written line. It starts at the header row, so the first
        ' grid row lands on row 3.
        j = 2

        For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1 Step +1
            j = j + 1
            Texto = Nothing
            Texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value ''Nome
            xlWorkSheet.Cells(j, 1) = Texto

            Texto = Nothing
            Texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value 'MOD
            xlWorkSheet.Cells(j, 2) = Texto

            Texto = Nothing
            Texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value 'Data
            ' Expects the grid date as day/month/year and rewrites it as month-day-year with
            ' dashes. A value with fewer than two slashes makes the index (1) or (2) throw.
            Dim dia As String = Split(Texto, "/")(0)
            Dim mes As String = Split(Texto, "/")(1)
            Dim ano As String = Split(Texto, "/")(2)
            xlWorkSheet.Cells(j, 3) = mes + "-" + dia + "-" + ano

            Texto = Nothing
            Texto = FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value 'Pagamento
            xlWorkSheet.Cells(j, 4) = Texto

            Texto = "0"
            Texto = FrmRelatorios.DataGridView12.Rows(i).Cells(4).Value ''Valor
            ' Formatting with "N2" and converting back rounds the value to two decimals in the
            ' current culture before it is stored as a number. For example, 1234.567 becomes
            ' 1234.57.
            xlWorkSheet.Cells(j, 5) = CDbl(Format(CDbl(Texto), "N2"))

            total_deb = total_deb + Texto

            Texto = Nothing
            Texto = FrmRelatorios.DataGridView12.Rows(i).Cells(5).Value ''Val financeiro
            xlWorkSheet.Cells(j, 6) = CDbl(Format(CDbl(Texto), "N2"))

            total_deb = total_deb + Texto

            Texto = "0"
            Texto = FrmRelatorios.DataGridView12.Rows(i).Cells(6).Value 'Total
            xlWorkSheet.Cells(j, 7) = CDbl(Format(CDbl(Texto), "N2"))

            total_deb = total_deb + Texto

            contador += 1

            ' Updates the progress text, such as "3 de: 10", on every row.
            Frm_Excel.Txt_Linhas.Text = contador & " de: " & FrmRelatorios.DataGridView12.RowCount

        Next
        With xlWorkSheet
            ' The total row sits two rows below the last data row. With 5 grid rows, j ends at 7
            ' and the total goes on row 9, leaving row 8 blank.
            xlWorkSheet.Cells(j + 2, 6) = "Total :"
            ' This total is taken from the Txt_Total_Cta text box on FrmRelatorios, not from the
            ' rows copied above.
            xlWorkSheet.Cells(j + 2, 7) = CDbl(Format(CDbl(FrmRelatorios.Txt_Total_Cta.Text), "N2"))
        End With


        With xlWorkSheet.Range("A" & j + 2 & ":" & "G" & j + 2)

            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 18
                .Name = "Arial"
            End With
        End With

        ' The sheet must be active because SplitRow and FreezePanes act on the active window.
        ' Splitting after row 2 keeps the title and header visible while scrolling.
        xlWorkSheet.Activate()
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True
        columna_f = "G"


        With xlWorkSheet.Range("A3:" & columna_f & dgv_rows + 2)
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"
            End With
        End With
        Call Borda_Excel()

        FILENAME = System.Environment.CurrentDirectory
        FILENAME = FILENAME + "\relatorio_divida_jogadores.xls"

        ' The old file is deleted before SaveAs. If the delete fails, "No" ends the sub, and "Yes"
        ' retries once. A second failure is reported and also ends it. Either way Excel is closed
        ' and the workbook is neither saved nor shown.
        Try
            IO.File.Delete(FILENAME)
        Catch ex As Exception
            Dim mensagem As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            Dim estilos As String = MsgBoxStyle.Critical + MsgBoxStyle.YesNo
            Dim resposta As Int16 = MsgBox(mensagem, estilos)

            If resposta = MsgBoxResult.No Then
                Liberar_Excel()
                GoTo 1
            End If


            Try
                IO.File.Delete(FILENAME)
            Catch e As Exception
                MsgBox(mensagem, MsgBoxStyle.Critical)
                Liberar_Excel()
                GoTo 1
            End Try
        End Try


        ' Autofit runs after all text and fonts are set, so the column widths match the final
        ' content.
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()
        ' xlExcel8 is the Excel 97-2003 workbook format, which matches the .xls extension in
        ' FILENAME.
        xlWorkSheet.SaveAs(FILENAME, Excel.XlFileFormat.xlExcel8)


        ' Excel is shown only after a successful save, and the workbook stays open for the user.
        ' The label below is where both failure paths in the delete handling jump.
        appExcel.Visible = True
1:
    End Sub

    ''' <summary>
    ''' Produces the client report from the same grid, using columns for client, date and value.
    ''' Unlike the payment-types report, its total is summed from the rows themselves into
    ''' sub_total.
    ''' </summary>
    Public Sub Excel_Cliente_AcaoSocial()
        Dim contador As Integer = 0

        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing

        columna_f = ""

        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1

        appExcel = New excel.Application
        xlWorkBook = appExcel.Workbooks.Add(Misvalue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim total_cre As Decimal = Nothing
        Dim total_deb As Decimal = Nothing
        Dim sub_total As Decimal = Nothing

        With xlWorkSheet
            xlWorkSheet.Cells(1, 1) = "RELATÓRIO AÇÃO SOCIAL"
            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO AÇÃO SOCIAL"

        End With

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

        For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1 Step +1
            j = j + 1
            Texto = Nothing
            Texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value ''Cliente

            xlWorkSheet.Cells(j, 1) = Texto


            Dim Data_frente, Data_verso, Data_final As String
            Texto = Nothing
            Texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value ''Data


            ' This date is split on dashes, and its first two parts are swapped before writing.
            ' The third part is kept as it is. Fewer than two dashes makes the index throw.
            Data_verso = Split(Texto, "-")(0)
            Data_frente = Split(Texto, "-")(1)
            Data_final = Split(Texto, "-")(2)


            xlWorkSheet.Cells(j, 2) = Data_frente & "-" & Data_verso & "-" & Data_final

            Texto = "0"
            Texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value  'Valor
            xlWorkSheet.Cells(j, 3) = CDbl(Format(CDbl(Texto), "N2"))

            ' Adds the unrounded cell value to sub_total. The total written below is rounded only
            ' once, at the end.
            sub_total = sub_total + Texto

            contador += 1

            Frm_Excel.Txt_Linhas.Text = contador & " de: " & FrmRelatorios.DataGridView12.RowCount

        Next


        xlWorkSheet.Cells(j + 2, 2) = "TOTAL:"
        xlWorkSheet.Cells(j + 2, 3) = CDbl(Format(sub_total, "N2"))

        With xlWorkSheet.Range("A" & j + 2 & ":" & "C" & j + 2)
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

        With xlWorkSheet.Range("A3:" & columna_f & dgv_rows + 2)
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"
            End With
        End With


        Call Borda_Excel()

        FILENAME = System.Environment.CurrentDirectory
        FILENAME = FILENAME + "\relatorio_Cliente_Associado.xls"
        ' Same delete-then-retry handling as the payment-types report. Either failure path
        ' releases Excel and skips the save.
        Try
            IO.File.Delete(FILENAME)
        Catch ex As Exception
            Dim mensagem As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            Dim estilos As String = MsgBoxStyle.Critical + MsgBoxStyle.YesNo
            Dim resposta As Int16 = MsgBox(mensagem, estilos)

            If resposta = MsgBoxResult.No Then
                Liberar_Excel()
                GoTo 1
            End If


            Try
                IO.File.Delete(FILENAME)
            Catch e As Exception
                MsgBox(mensagem, MsgBoxStyle.Critical)
                Liberar_Excel()
                GoTo 1
            End Try
        End Try

        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()
        xlWorkSheet.SaveAs(FILENAME, Excel.XlFileFormat.xlExcel8)


        appExcel.Visible = True
1:
    End Sub

    ''' <summary>
    ''' Tears down the Excel instance held in the shared fields. The workbook is closed without
    ''' saving before Quit, and then each COM reference is released so the Excel process can exit.
    ''' The fields are set to Nothing so that no one uses the released objects again.
    ''' </summary>
    Private Sub Liberar_Excel()
        xlWorkBook.Close(False)
        appExcel.Quit()
        ReleaseComObject(xlWorkSheet)
        ReleaseComObject(xlWorkBook)
        ReleaseComObject(appExcel)
        xlWorkSheet = Nothing
        xlWorkBook = Nothing
        appExcel = Nothing
    End Sub
End Module
