' Builds a one-sheet daily cash summary in a new Excel workbook, saves it as caixa.xls in the
' process's working directory and then shows Excel to the user. Excel_Caixa_ori first zeroes the
' shared module totals and calls cheques, devedores and receber, then reads VALOR_CHQ_EMITIDOS,
' VALOR_PEN_JOGADORES and VALOR_CRE_JOGADORES into rows 8 to 10 of the summary. The sheet has
' three labelled blocks: results in A:B, cash by kind in E:F and expenses in H:I. Formulas link
' them, so the expense total in I16 flows into B15, the day's result in B16 and the cash
' difference in F16. Any existing caixa.xls is deleted before saving, and the user is asked what
' to do when that delete fails.
Partial Module ModuloRELATORIOS_EXCEL
    ''' <summary>
    ''' Takes no arguments and returns nothing; it works entirely through module-level fields
    ''' (appExcel, xlWorkBook, xlWorkSheet, texto, fileName and the VALOR_ totals), which it
    ''' overwrites, so two runs must not overlap. Each call starts its own Excel instance.
    ''' </summary>
    Public Sub Excel_Caixa_ori()
        ' The totals are cleared before the three calls below so that rows 8 to 10 show only what
        ' those calls leave in these fields, not amounts from an earlier run.
        valor = 0
        VALOR_CHQ_EMITIDOS = 0
        VALOR_PEN_JOGADORES = 0
        VALOR_CRE_JOGADORES = 0

        Dim linha As Integer = 0

        'Verifica se tem cheques recebidos do jogadores para trazer no relatório
        cheques()
        'Toda as pendencias de Jogadores que estão no cadastro de jogadores
        devedores()
        'Todos os créditos dos jogadores
        receber()

        ' A fresh Excel application object is created on every call; it stays hidden until the
        ' workbook has been saved near the end.
        appExcel = New Microsoft.Office.Interop.Excel.Application 'Cria uma nova instância do aplicativo.

        Try
            ' Sheets(1) is the first sheet of the newly added workbook, and every later write and
            ' format goes to it through xlWorkSheet.
            xlWorkBook = appExcel.Workbooks.Add(misValue) ' Nova planilha de trabalho
            xlWorkSheet = xlWorkBook.Sheets(1) ' Seleciona Sheet1 na Planilha

        Catch ex As Exception
            ' If the workbook or its first sheet cannot be obtained, the sub returns before
            ' anything is written, and the totals from the three calls above stay in the shared
            ' fields.
            Exit Sub
        End Try

        With xlWorkSheet

            ' Row 1 holds the title and rows 3 to 16 hold the three blocks. Row 2 stays empty as a
            ' gap, which the frozen pane set near the end keeps in view together with the title.
            xlWorkSheet.Cells(1, 1) = "Resumo do dia"

            ' The form's title label is given the same text as the sheet title.
            Frm_Excel.Lbl_Tititulo.Text = "Resumo do dia"

            ' The title is merged across A:G only, while the fill and font applied further down
            ' cover A1:I1.
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 7)).Merge() 'Messcla as Celulas

            ' Column A labels the values in column B, one per row from 3 to 16. Rows 12 and 13
            ' carry only spaces, so they act as unnamed slots that still fall inside the B3:B14
            ' sum.
            xlWorkSheet.Cells(3, 1) = "RAKE TORNEIO 1"
            xlWorkSheet.Cells(4, 1) = "RAKE TORNEIO 2"
            xlWorkSheet.Cells(5, 1) = "RAKE TORNEIO 3"
            xlWorkSheet.Cells(6, 1) = "STAFF BONUS"
            xlWorkSheet.Cells(7, 1) = "RAKE RING GAME"
            xlWorkSheet.Cells(8, 1) = "CHEQUES EMITIDOS"
            xlWorkSheet.Cells(9, 1) = "PENDENCIAS JOGADORES"
            xlWorkSheet.Cells(10, 1) = "CREDITO JOGADORES"
            xlWorkSheet.Cells(11, 1) = "APORTE DINHEIRO"
            xlWorkSheet.Cells(12, 1) = "               "
            xlWorkSheet.Cells(13, 1) = "               "
            xlWorkSheet.Cells(14, 1) = "DIFERENÇA FICHAS RING"
            xlWorkSheet.Cells(15, 1) = "DESPESAS TOTAL"
            xlWorkSheet.Cells(16, 1) = "RESULTADO DO DIA"

            ' Each value cell follows the same steps: load texto, set the cell's two-decimal
            ' display format, then write the rounded number. The writes sit outside any Try, so
            ' whatever texto holds must be readable by CDbl as a number.
            texto = VALOR_ZERADO
            Try
                ' A failure to set the display format is ignored so that the value below is still
                ' written; the cell then keeps Excel's default format.
                xlWorkSheet.Cells(3, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            ' Format with N2 rounds to two decimals and adds group separators in the current
            ' culture, and CDbl reads that text back in the same culture. Under an English
            ' culture, 1234.567 becomes the string 1,234.57 and is written as the number 1234.57.
            xlWorkSheet.Cells(3, 2) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(4, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(4, 2) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(5, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(5, 2) = CDbl(Format(CDbl(texto), "N2"))


            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(6, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(6, 2) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(7, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(7, 2) = CDbl(Format(CDbl(texto), "N2"))

            ' Row 8 shows whatever VALOR_CHQ_EMITIDOS holds after the call to cheques() at the
            ' top.
            texto = VALOR_CHQ_EMITIDOS
            Try
                xlWorkSheet.Cells(8, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(8, 2) = CDbl(Format(CDbl(texto), "N2"))

            ' Row 9 takes whatever VALOR_PEN_JOGADORES holds after the earlier calls.
            texto = VALOR_PEN_JOGADORES
            Try
                xlWorkSheet.Cells(9, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(9, 2) = CDbl(Format(CDbl(texto), "N2"))

            ' Row 10 takes whatever VALOR_CRE_JOGADORES holds after the earlier calls.
            texto = VALOR_CRE_JOGADORES
            Try
                xlWorkSheet.Cells(10, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(10, 2) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(11, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(11, 2) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(12, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(12, 2) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(13, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(13, 2) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(14, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(14, 2) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(15, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            ' The number written here is replaced by the formula set right after the block, so B15
            ' keeps only the two-decimal format from this step.
            xlWorkSheet.Cells(15, 2) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(16, 2).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            ' B16's number is likewise replaced by the result formula below, keeping only its
            ' format.
            xlWorkSheet.Cells(16, 2) = CDbl(Format(CDbl(texto), "N2"))

            ' B15 mirrors the expense total in I16, which is itself a formula over I3:I15; with I3
            ' at 80, I4 at 30 and I5 at 10, both I16 and B15 show 120. This formula must be
            ' written after the plain value set for the cell above, or that value would overwrite
            ' it.
            xlWorkSheet.Cells(15, 2) = "=(I16)" '[I16 é o total das despesas diárias]
            ' B15, the expense total, is subtracted from this range. With B3:B14 summing 500 and
            ' I16 at 120, B16 shows 380.
            xlWorkSheet.Cells(16, 2) = "=SUM(B3:B14)-B15"

        End With


        With xlWorkSheet

            ' Column E labels the cash by kind in column F. Rows 10 to 14 carry only spaces and
            ' stay as unnamed slots inside the F3:F14 sum, with F15 as the counted total and F16
            ' as the difference.
            xlWorkSheet.Cells(3, 5) = "DINHEIRO"
            xlWorkSheet.Cells(4, 5) = "CHEQUES "
            xlWorkSheet.Cells(5, 5) = "DEPOSITOS"
            xlWorkSheet.Cells(6, 5) = "DOLARES"
            xlWorkSheet.Cells(7, 5) = "EUROS"
            xlWorkSheet.Cells(8, 5) = "CARTOES DEBITO"
            xlWorkSheet.Cells(9, 5) = "CARTOES CREDITO"
            xlWorkSheet.Cells(10, 5) = "              "
            xlWorkSheet.Cells(11, 5) = "              "
            xlWorkSheet.Cells(12, 5) = "              "
            xlWorkSheet.Cells(13, 5) = "              "
            xlWorkSheet.Cells(14, 5) = "              "
            xlWorkSheet.Cells(15, 5) = "TOTAL CAIXA"
            xlWorkSheet.Cells(16, 5) = "DIFERENÇA DE CAIXA"

            ' Every F cell from row 3 to row 16 starts from VALOR_ZERADO, using the same
            ' format-then-write steps as column B; none of the shared totals feeds this block.
            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(3, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(3, 6) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(4, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(4, 6) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(5, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(5, 6) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(6, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(6, 6) = CDbl(Format(CDbl(texto), "N2"))


            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(7, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(7, 6) = CDbl(Format(CDbl(texto), "N2"))


            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(8, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(8, 6) = CDbl(Format(CDbl(texto), "N2"))


            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(9, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(9, 6) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(10, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(10, 6) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(11, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(11, 6) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(12, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(12, 6) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(13, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(13, 6) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(14, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(14, 6) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(15, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            ' This number, like the one written to F16 next, is replaced by the formulas that
            ' follow the block.
            xlWorkSheet.Cells(15, 6) = CDbl(Format(CDbl(texto), "N2"))

            texto = VALOR_ZERADO
            Try
                xlWorkSheet.Cells(16, 6).NumberFormat = "0.00"
            Catch ex As Exception

            End Try
            xlWorkSheet.Cells(16, 6) = CDbl(Format(CDbl(texto), "N2"))

            ' F15 adds every cash row: with F3 at 600, F4 at 400 and the rest at zero, it shows
            ' 1000, the figure the difference formula below starts from.
            xlWorkSheet.Cells(15, 6) = "=SUM(F3:F14)"
            ' Cash difference is the counted cash minus the day's result. With F15 at 1000 and B16
            ' at 380, F16 shows 620.
            xlWorkSheet.Cells(16, 6) = "=(F15-B16)"

        End With

        With xlWorkSheet
            xlWorkSheet.Cells(3, 8) = "DIÁRIA ADM"
            xlWorkSheet.Cells(4, 8) = "DIÁRIA STAFF TORNEIO"
            xlWorkSheet.Cells(5, 8) = "BONUS RING"
            xlWorkSheet.Cells(16, 8) = "TOTAL DESPESAS"
            ' Here texto is set to a literal rather than VALOR_ZERADO, and the same rounded number
            ' is written to every cell from I3 through I16.
            texto = "0.00"
            xlWorkSheet.Cells(3, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(4, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(5, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(6, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(7, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(8, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(9, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(10, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(11, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(12, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(13, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(14, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(15, 9) = CDbl(Format(CDbl(texto), "N2"))
            xlWorkSheet.Cells(16, 9) = CDbl(Format(CDbl(texto), "N2"))
            ' In this block the values are written first and the two-decimal format is applied
            ' afterwards, without a Try around each step.
            xlWorkSheet.Cells(3, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(4, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(5, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(6, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(7, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(8, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(9, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(10, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(11, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(12, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(13, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(14, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(15, 9).NumberFormat = "0.00"
            xlWorkSheet.Cells(16, 9).NumberFormat = "0.00"
            ' I16 replaces the number written above with a total of I3 to I15. B15 reads this
            ' cell, so a change to any expense row moves B15, B16 and F16 together.
            xlWorkSheet.Cells(16, 9) = "=SUM(I3:I15)"

            'TIPOS DE FONTES

            With xlWorkSheet.Range("H3:I16").Font
                .ColorIndex = 30
                .Size = 12
                .Name = "Arial"
            End With

        End With

        'CRIA LINK
        With xlWorkSheet

            ' The links in column C sit beside rows 8 to 10 and give a bare file name with no
            ' folder, so Excel resolves them relative to the saved workbook. The fourth argument
            ' is the tooltip and the fifth is the text shown in the cell.
            .Hyperlinks.Add(.Range("C8"), "CHEQUES.TXT", , "Contoso Software ", "Arquivo de Cheques")


            ' C9 sits beside the pending amounts in row 9 and points to the payables file.
            .Hyperlinks.Add(.Range("C9"), "APAGAR.TXT", , "Contoso Software ", "Arquivo a pagar")

            ' C10 sits beside the player credits in row 10 and points to the receivables file.
            .Hyperlinks.Add(.Range("C10"), "RECEBER.TXT", , "Contoso Software ", "Arquivo a receber")

        End With



        'MUDAR COR DA PRIMEIRA CELULA
        With xlWorkSheet.Range("A1:I1").Interior
            ' The title row gets a fill across all three blocks, A1 to I1, and a 25-point font.
            ' The AutoFit near the end sizes the row height for that font.
            .ColorIndex = 30
        End With
        With xlWorkSheet.Range("A1:I1").Font
            .ColorIndex = 2
            .Size = 25
            .Name = "Arial"
        End With

        ' The results block, A3:B16, gets the label font and a grid of thin lines with a double
        ' left edge. The same setup is repeated for E3:F16 and H3:I16 below, so any change to the
        ' block style has to be made in all three places.
        With xlWorkSheet.Range("A3:B16")

            'TIPOS DE FONTES
            With .Font
                .ColorIndex = 30
                .Size = 12
                .Name = "Arial"
            End With

            'INSERINDO BORDEIRAS
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        End With

        'TIPOS DE FONTES
        With xlWorkSheet.Range("B3:B16").Font
            ' This must come after the A3:B16 font settings, since it changes the colour of the
            ' value column only and leaves the labels in A with the block colour.
            .ColorIndex = 0
            .Size = 12
            .Name = "Arial"
        End With

        ' The cash block gets the same font and border settings as A3:B16.
        With xlWorkSheet.Range("E3:F16")
            'TIPOS DE FONTES
            With .Font
                .ColorIndex = 30
                .Size = 12
                .Name = "Arial"
            End With

            'INSERINDO BORDEIRAS
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        End With

        'TIPOS DE FONTES
        With xlWorkSheet.Range("F3:F16").Font
            ' As with column B, this runs after the block font so that only the values in F get
            ' the different colour.
            .ColorIndex = 0
            .Size = 12
            .Name = "Arial"
        End With


        ' The expense block gets the same font and border settings as the other two blocks; its
        ' font was already set to these values earlier.
        With xlWorkSheet.Range("H3:I16")

            'TIPOS DE FONTES
            With .Font
                .ColorIndex = 30
                .Size = 12
                .Name = "Arial"
            End With

            'INSERINDO BORDEIRAS
            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With

            With .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal)
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
            End With
        End With


        'TIPOS DE FONTES
        With xlWorkSheet.Range("I3:I16").Font
            ' This changes the colour of the expense amounts only, and must stay after the H3:I16
            ' settings for the same reason as columns B and F.
            .ColorIndex = 0
            .Size = 12
            .Name = "Arial"
        End With

        ' CurrentDirectory is the process's working directory at the moment of the call, not
        ' necessarily the folder of the executable, and the file is written there.
        fileName = System.Environment.CurrentDirectory
        ' The .xls extension matches the Excel 97-2003 format that the SaveAs below uses.
        fileName += "\caixa.xls"

        'DELETA O ARQUIVO CASO JÁ EXISTA 
        Try
            ' File.Delete does not throw when the file is absent, so the Catch is reached when an
            ' existing caixa.xls cannot be removed, for example while Excel still holds it open.
            ' Removing the old file first lets SaveAs write a new one without meeting an existing
            ' file of the same name.
            IO.File.Delete(fileName)
        Catch ex As Exception
            Dim mensagem As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            ' The string 20 converts to a MsgBox style that combines Yes and No buttons with the
            ' critical icon, which is why the answer is compared with vbNo below.
            Dim estilo As String = 20
            Dim resp As Int16
            resp = MsgBox(mensagem, estilo)
            ' On No, nothing is saved and Excel is closed unseen.
            If resp = vbNo Then
                ' Closing with False makes Excel discard the workbook without asking to save, and
                ' Quit ends the instance created at the start.
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End If
            'AQUI PEGA CASO SEJA LOCAL, PARA DAR UM DELETA FORÇADO CASO O ERRO ACIME SEJA NA NATUREZA E NÂO HAJA PLANILHA ABERTA
            Try
                ' On Yes, the delete is retried once, on the assumption that the user has closed
                ' the open sheet. If it still fails, the message is shown again and the sub
                ' returns without saving.
                IO.File.Delete(fileName)
            Catch ex2 As Exception
                ' On the second failure the message uses the critical style alone, which has only
                ' an OK button, so the user is not asked again.
                MsgBox(mensagem, MsgBoxStyle.Critical)
                ' Same close-and-quit as the No answer: the unsaved workbook is discarded and
                ' Excel is ended.
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End Try
        End Try

        ' The sheet is activated first because the split and freeze below act on the active
        ' window, which must be showing this sheet.
        xlWorkSheet.Activate()

        ' SplitRow 2 places the split under row 2, so freezing keeps the title and the gap row in
        ' view while rows 3 to 16 scroll.
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True

        'AUTO FIT
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        ' Row heights and column widths are fitted after every value, format and font has been
        ' set, so the 25-point title and the 12-point cells are measured in their final state.
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()


        'SAVE AS
        xlWorkSheet.SaveAs(fileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel8)

        ' Excel is shown only after a successful save. The exits at the delete above close it
        ' unseen.
        appExcel.Visible = True

        ' This reset is reached only after a successful save; the early exits above return without
        ' it, though the next call zeroes the same fields before using them.
        valor = 0
        VALOR_CHQ_EMITIDOS = 0
        VALOR_PEN_JOGADORES = 0
        VALOR_CRE_JOGADORES = 0


    End Sub


End Module
