' Builds an Excel workbook through COM interop from the rows of FrmRelatorios.DataGridView12. The
' workbook gets a title, a header row, one sheet row per grid row and three total rows, and it is
' saved as an .xls file in the current directory before Excel is shown. Module-level fields carry
' the Excel objects and sizes from Excel_Realtorio_bar into Borda_Excel. That means xlWorkSheet,
' columna_f and dgv_rows must be set before the border routine runs. Letra_columna turns a column
' number held in Columna into its letter name.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Module ModuloRELATORIOS_EXCEL
    Dim appExcel As Microsoft.Office.Interop.Excel.Application
    Dim wbk As Microsoft.Office.Interop.Excel.Workbook
    Dim wks As Microsoft.Office.Interop.Excel.Worksheet
    Dim misValue As Object = System.Reflection.Missing.Value
    Dim numero As Integer = 0
    Dim Columna As String = String.Empty
    ''' <summary>
    ''' xlWorkBook and xlWorkSheet are shared with Borda_Excel, which formats whatever sheet was
    ''' last assigned here.
    ''' </summary>
    Dim xlApp As Excel.Application
    Dim xlWorkBook As Excel.Workbook
    Dim xlWorkSheet As Excel.Worksheet
    Dim rng As Excel.Range
    ''' <summary>
    ''' i indexes grid rows and j indexes sheet rows; as Int16 they overflow past 32767, which caps
    ''' the grid size the loop can handle.
    ''' </summary>
    Dim i As Int16 = 0
    Dim j As Int16 = 0
    Dim dgv_rows As Integer = 0
    Dim ultima_columna As Integer = 0
    Dim columna_final As String = Nothing
    Dim fileName As String = String.Empty
    Dim texto As String = String.Empty
    Dim columna_f As String = String.Empty
    Dim VALOR_CHQ_EMITIDOS As Double = 0
    Dim VALOR_PEN_JOGADORES As Double = 0
    Dim VALOR_CRE_JOGADORES As Double = 0
    Dim VALOR_APORTE As Double = 0
    Dim VALOR_ZERADO As Double = 0
    Dim descricao As String = Nothing
    Dim cpf As String = Nothing

    Dim cartao As Integer = 0
    Dim valor As Double = 0
    Dim totaldevedores As Double = 0

    ''' <summary>
    ''' Borders the block from A1 to column columna_f, row dgv_rows + 1, on xlWorkSheet; the left
    ''' edge is a double line and all other edges and inner lines are thin continuous.
    ''' </summary>
    Public Sub Borda_Excel()

        Columna = "A"

        With xlWorkSheet

            ' With 5 grid rows, dgv_rows is 6, so the block is A1:E7: title row 1, header row 2
            ' and data rows 3 to 7; the total rows below are left unbordered.
            Dim intervalo = .Range("A1:" & columna_f & (dgv_rows + 1))

            With intervalo.Borders(Excel.XlBordersIndex.xlEdgeLeft)
                .LineStyle = Excel.XlLineStyle.xlDouble
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With intervalo.Borders(Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With intervalo.Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With intervalo.Borders(Excel.XlBordersIndex.xlEdgeRight)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With intervalo.Borders(Excel.XlBordersIndex.xlInsideVertical)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With intervalo.Borders(Excel.XlBordersIndex.xlInsideHorizontal)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
        End With
    End Sub
    ''' <summary>
    ''' Converts the number in Columna (1 to 182) to a column name by offsetting it into the capital
    ''' letters from code 65, adding a leading letter for each block of 26; for example 28 gives 28
    ''' - 26 + 64 = 66, so "AB". Values above 182 leave Columna unchanged.
    ''' </summary>
    Private Sub Letra_columna()
        If Columna < 27 Then
            numero = Columna + 64
            Columna = Chr(numero)
        Else
            If Columna > 26 And Columna <= 52 Then
                numero = Columna - 26 + 64
                Columna = "A" & Chr(numero)
            Else
                If Columna > 52 And Columna <= 78 Then
                    numero = Columna - 52 + 64
                    Columna = "B" & Chr(numero)
                Else
                    If Columna > 78 And Columna <= 104 Then
                        numero = Columna - 78 + 64
                        Columna = "C" & Chr(numero)
                    Else
                        If Columna > 104 And Columna <= 130 Then
                            numero = Columna - 104 + 64
                            Columna = "D" & Chr(numero)
                        Else
                            If Columna > 130 And Columna <= 156 Then
                                numero = Columna - 130 + 64
                                Columna = "E" & Chr(numero)
                            Else
                                If Columna > 156 And Columna <= 182 Then
                                    numero = Columna - 156 + 64
                                    Columna = "F" & Chr(numero)
                                Else
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Public Sub Excel_Realtorio_bar()

        columna_f = Nothing

        ' One more than the grid's row count, so that dgv_rows + 1 is the last data row on the
        ' sheet, since the data starts at row 3.
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1

        appExcel = New Microsoft.Office.Interop.Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)

        xlWorkSheet = xlWorkBook.Sheets(1)
        Dim linhas As Integer = 0

        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing

        With xlWorkSheet
            ' ---------------------------------------------------------------------------
            '..Estabelecer Titulo do relatório 
            xlWorkSheet.Cells(1, 1) = "RELATÓRIO " & FrmRelatorios.Nome_relatorio
            Frm_Excel.Lbl_Tititulo.Text = FrmRelatorios.Nome_relatorio
            With xlWorkSheet.Range("A1:E1")

                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With
            ' Merges the five title cells so the report name spans the same columns as the data.
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 5)).Merge()
            ' ---------------------------------------------------------------------------
            '..Estabelecer os titulo do dgv1 na planilha excel
            xlWorkSheet.Cells(2, 1) = "NOME"
            xlWorkSheet.Cells(2, 2) = "DATA"
            xlWorkSheet.Cells(2, 3) = "QUANTIDADE"
            xlWorkSheet.Cells(2, 4) = "VALOR UNIT."
            xlWorkSheet.Cells(2, 5) = "TOTAL"
            With xlWorkSheet.Range("A2:G2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With

            ' ---------------------------------------------------------------------------
            '..Passar valores do datagridview para excel
            j = 2

            ' j starts at 2 and is incremented before each write, so grid row i lands on sheet row
            ' i + 3 and j ends on the last data row.
            For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1 Step 1

                j = j + 1
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value
                xlWorkSheet.Cells(j, 1) = texto
                texto = Nothing

                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value
                ' The grid date is read as day-month-year and written back as month-day-year; text
                ' with fewer than two dashes makes the Split index fail.
                Dim dia As String = Split(texto, "-")(0)
                Dim mes As String = Split(texto, "-")(1)
                Dim ano As String = Split(texto, "-")(2)
                xlWorkSheet.Cells(j, 2) = mes & "-" & dia & "-" & ano

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value
                xlWorkSheet.Cells(j, 3) = texto

                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value
                ' CDbl turns unit price and total into numbers so Excel stores them as values;
                ' non-numeric cell text raises a conversion error here.
                xlWorkSheet.Cells(j, 4) = CDbl(texto)
                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(4).Value
                xlWorkSheet.Cells(j, 5) = CDbl(texto)

                linhas = linhas + 1
                ' Shows progress on Frm_Excel as the rows written so far against the count shown
                ' on FrmRelatorios.
                Frm_Excel.Txt_Linhas.Text = linhas & " de: " & FrmRelatorios.Txt_count.Text

            Next
            xlWorkSheet.Cells(j + 1, 4) = "TOTAL DE VENDA"
            ' The sales and paid totals are copied as the text shown on the form, not summed from
            ' the rows written above.
            xlWorkSheet.Cells(j + 1, 5) = FrmRelatorios.fr_total_ger_9.Text
            With xlWorkSheet.Range("D" & (j + 1) & ":E" & (j + 1))
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With

            xlWorkSheet.Cells(j + 2, 4) = "TOTAL PAGO"
            xlWorkSheet.Cells(j + 2, 5) = FrmRelatorios.fr_total_pag_9.Text
            With xlWorkSheet.Range("D" & (j + 2) & ":E" & (j + 2))
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With

            xlWorkSheet.Cells(j + 3, 4) = "SALDO"
            ' The balance is computed here as total sales minus total paid, both parsed from the
            ' form's text boxes.
            xlWorkSheet.Cells(j + 3, 5) = CDbl(FrmRelatorios.fr_total_ger_9.Text) - CDbl(FrmRelatorios.fr_total_pag_9.Text)
            With xlWorkSheet.Range("D" & (j + 3) & ":E" & (j + 3))
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With
        End With

        xlWorkSheet.Activate()
        ' Splitting after row 2 and freezing keeps the title and header visible while the data
        ' scrolls.
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2

        xlWorkSheet.Application.ActiveWindow.FreezePanes = True
        '  pinta a pagina inteira 
        columna_f = "E"
        ' Repaints only the data rows, A3 to the last data row, with a white background and black
        ' 14-point Arial; the title, header and total rows keep their own styling.
        With xlWorkSheet.Range("A3" & ":" & columna_f & (dgv_rows + 1))
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"
            End With
        End With

        ' ----------------------------------------
        Borda_Excel()

        ' ......... SALVAR .....................................................
        fileName = Environment.CurrentDirectory
        fileName = (fileName & "\relatorio_Bar.xls")
        Try
            ' The old report is deleted first so SaveAs can write to the same path; a delete fails
            ' while that file is still open, which is what the prompt below tells the user.
            System.IO.File.Delete(fileName)
        Catch ex As Exception
            Dim mensagem1 As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            Dim estilo1 As String = 20
            Dim resposta1 As Int16

            resposta1 = MsgBox(mensagem1, estilo1)
            ' Answering No, or a second failed delete, closes the workbook and Excel and leaves
            ' the sub without saving; a second failed delete is also reported.
            If resposta1 = vbNo Then
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            Else
                Try
                    System.IO.File.Delete(fileName)
                Catch exc As Exception
                    MsgBox("Não foi possível gerar a planilha. " & exc.Message, MsgBoxStyle.Critical)
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                End Try
            End If
        End Try
        '----- AUTO AJUSTE DA LINHA --------------------

        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()
        ' Saves in the Excel 97-2003 format to match the .xls name, then hands the open workbook
        ' to the user by making Excel visible.
        xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)
        appExcel.Visible = True
    End Sub

End Module
