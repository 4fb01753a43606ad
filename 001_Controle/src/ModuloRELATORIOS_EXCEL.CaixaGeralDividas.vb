' Both routines copy the rows of FrmRelatorios.DataGridView12 into a new Excel workbook and save
' it as a fixed-name .xls file in the current directory. Each then leaves Excel open and visible.
' Both use the same flow: a merged title on row 1, column headers on row 2, one sheet row per grid
' row from row 3 on, then summary rows and styling. They share module-level state (appExcel,
' xlWorkBook, xlWorkSheet, j, texto, dgv_rows, columna_f, fileName) and overwrite it on every
' call. Borda_Excel runs only after every row is written, so those fields already hold this
' report's values. Frm_Excel shows the title and a running row count while the export runs.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.IO
Partial Module ModuloRELATORIOS_EXCEL

    ''' <summary>
    ''' Builds the cash report. Each grid row must hold a number, a dash-separated date, a module, a
    ''' description and a signed value. The values are summed into income, expense and total rows.
    ''' </summary>
    Sub Excel_Realtorio_CAIXA_Geral()
        Dim cont As Integer = 0
        ' LIMPAR CAMPOS ANTES DE POPULAR
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        ' Cleared here and set to "E" before the data area is styled.
        columna_f = Nothing
        ' - FIM  - LIMPAR CAMPOS ANTES DE POPULAR

        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1

        ' A new Excel instance is started on each call. It is quit only when saving is abandoned;
        ' otherwise it stays open for the user.
        appExcel = New Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        ' Positive values go to receita_caixa and negative ones to despesa_caixa, which therefore
        ' stays at or below zero. Every value goes to total_caixa. For values 100, -30 and 0 the
        ' results are 100, -30 and 70; a zero counts only in the total.
        Dim receita_caixa As Decimal = 0.0
        Dim despesa_caixa As Decimal = 0.0
        Dim total_caixa As Decimal = 0.0

        ' - CONSTRUIR HEADER
        With xlWorkSheet
            xlWorkSheet.Cells(1, 1) = "RELATÓRIO DO CAIXA"
            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DO CAIXA"
            ' TITULO
            With xlWorkSheet.Range("A1:E1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With
            ' Spans the title across columns A to E.
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 5)).Merge()
            xlWorkSheet.Cells(2, 1) = "Nº CAIXA"
            xlWorkSheet.Cells(2, 2) = "DATA DO CAIXA"
            xlWorkSheet.Cells(2, 3) = "MÓDULO"
            xlWorkSheet.Cells(2, 4) = "DESCRIÇÃO"
            xlWorkSheet.Cells(2, 5) = "VALOR(ES)"
            ' HEADER
            With xlWorkSheet.Range("A2:E2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With

            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 5)).Merge()
        End With

        ' - FIM CONSTRUIR HEADER
        j = 2
        ' j starts at 2, so the first grid row lands on sheet row 3 and j ends at 2 + RowCount.
        ' With an empty grid the loop is skipped, j stays 2 and the summary goes to rows 4 to 6.
        For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1
            j += 1
            texto = Nothing
            texto = CStr(FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value)
            ' The first column must convert to an integer; CInt throws on empty or non-numeric
            ' text.
            xlWorkSheet.Cells(j, 1) = CInt(texto)

            texto = Nothing
            texto = CStr(FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value)
            Dim dia As String = Split(texto, "-")(0)
            Dim mes As String = Split(texto, "-")(1)
            Dim ano As String = Split(texto, "-")(2)

            xlWorkSheet.Cells(j, 2) = mes + "-" + dia + "-" + ano

            texto = Nothing
            texto = CStr(FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value)
            xlWorkSheet.Cells(j, 3) = texto

            texto = Nothing
            texto = CStr(FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value)
            xlWorkSheet.Cells(j, 4) = texto

            texto = Nothing
            texto = CStr(FrmRelatorios.DataGridView12.Rows(i).Cells(4).Value)

            ' Formatting with N2 rounds to two decimals, and CDbl parses the result back, so the
            ' cell stores a number. Under the current culture, 1234.567 becomes "1,234.57" and
            ' then 1234.57.
            xlWorkSheet.Cells(j, 5) = CDbl(Format(CDbl(texto), "N2"))

            If CDbl(texto) > 0 Then
                receita_caixa = receita_caixa + CDbl(texto)
            End If

            If CDbl(texto) < 0 Then
                despesa_caixa = despesa_caixa + CDbl(texto)
            End If


            total_caixa = total_caixa + CDbl(texto)

            '###################################################################################################################################
            cont = cont + 1
            ' Shows progress as "processed de: total".
            Frm_Excel.Txt_Linhas.Text = cont & " de: " & FrmRelatorios.DataGridView12.RowCount
        Next

        With xlWorkSheet
            ' Summary rows go at j+2, j+3 and j+4, leaving row j+1 blank. With 3 grid rows, the
            ' data fills rows 3 to 5, row 6 is blank, and RECEITA, DESPESA and TOTAL are rows 7, 8
            ' and 9.
            xlWorkSheet.Cells(j + 2, 4) = "RECEITA"
            xlWorkSheet.Cells(j + 2, 5) = CDbl(Format(Convert.ToDouble(receita_caixa), "N2"))
            With xlWorkSheet.Range("A" & j + 2 & ":" & "E" & j + 2 & "")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With

            xlWorkSheet.Cells(j + 3, 4) = "DESPESA"
            xlWorkSheet.Cells(j + 3, 5) = CDbl(Format(Convert.ToDouble(despesa_caixa), "N2"))
            With xlWorkSheet.Range("A" & j + 3 & ":" & "E" & j + 3 & "")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With

            xlWorkSheet.Cells(j + 4, 4) = "TOTAL"
            xlWorkSheet.Cells(j + 4, 5) = CDbl(Format(Convert.ToDouble(total_caixa), "N2"))
            With xlWorkSheet.Range("A" & j + 4 & ":" & "E" & j + 4 & "")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With

            xlWorkSheet.Activate()
            ' Freezing below row 2 keeps the title and headers in view while scrolling.
            xlWorkSheet.Application.ActiveWindow.SplitRow = 2
            xlWorkSheet.Application.ActiveWindow.FreezePanes = True
            columna_f = "E"

            ' dgv_rows is RowCount + 1, so this range ends at RowCount + 3, the blank spacer row.
            ' With 3 rows it is A3:E6. This data styling is applied after the summary rows were
            ' styled.
            With xlWorkSheet.Range("A" & "3" & ":" & columna_f & dgv_rows + 2)

                .Interior.ColorIndex = 2

                With .Font
                    .ColorIndex = 1
                    .Size = 14
                    .Name = "Arial"
                End With
            End With

            Borda_Excel()

            ' The fixed name means every run replaces the previous report.
            fileName = Environment.CurrentDirectory
            fileName &= "\relatorio_de_caixa.xls"

            ' File.Delete does not throw when the file is absent. A throw here comes from a file
            ' that cannot be removed, such as one held open, and the user is then asked to close
            ' it.
            Try
                File.Delete(fileName)
            Catch ex As Exception
                Dim mensagem As String = "Já existe uma planilha de excel aberta neste computador. " &
                "Favor fechá-la para que o sistema gere uma nova planilha."

                ' The style sum is passed as the Buttons argument, where the string converts back
                ' to the number. The box therefore shows Yes/No buttons with the critical icon.
                Dim Titulo As String = CStr(MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
                Dim resposta As Short = MsgBox(mensagem, Titulo)

                ' RETORNA VALOR 7 QUANDO É CLICADO O BOTÃO NÃO
                If resposta = vbNo Then
                    ' Answering No discards the unsaved workbook and quits Excel before returning.
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                Else
                    ' Answering Yes retries the delete once; a second failure reports the error
                    ' and abandons the export.
                    Try
                        File.Delete(fileName)
                    Catch e As Exception
                        MsgBox("Não foi possível gerar a planilha. " & e.Message, MsgBoxStyle.Critical)
                        xlWorkBook.Close(False)
                        appExcel.Quit()
                        Exit Sub
                    End Try
                End If


            End Try

            ' Columns and rows are fitted after all content and styling are in place, right before
            ' saving.
            xlWorkSheet.Cells.EntireColumn.AutoFit()
            xlWorkSheet.Cells.Rows.AutoFit()
            xlWorkSheet.Cells.Columns.AutoFit()
            ' xlExcel8 is the Excel 97-2003 binary format, which matches the .xls extension.
            xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)

            ' Excel is shown only after the file is saved.
            appExcel.Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Builds the player-debt or voucher report with the same layout. Column A holds a name as
    ''' text, and an unreadable date leaves its cell empty instead of stopping the export. The
    ''' single TOTAL row takes its figure from the form rather than from the rows.
    ''' </summary>
    Sub Excel_Dividas_jogadores()
        Dim cont As Integer = 0
        ' LIMPAR CAMPOS ANTES DE POPULAR
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = Nothing
        ' - FIM  - LIMPAR CAMPOS ANTES DE POPULAR

        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1

        appExcel = New Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim receita_caixa As Decimal = 0.0
        Dim despesa_caixa As Decimal = 0.0
        Dim total_caixa As Decimal = 0.0

        ' - CONSTRUIR HEADER
        With xlWorkSheet
            ' Chk_divida_jogadores wins when both boxes are checked. If neither is checked, A1 and
            ' the title label stay empty.
            If FrmRelatorios.Chk_divida_jogadores.Checked = True Then
                xlWorkSheet.Cells(1, 1) = "RELATÓRIO DIVIDAS JOGADOR(ES)"
                Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DIVIDAS JOGADOR(ES)"
            ElseIf FrmRelatorios.chk_Vale.Checked = True Then
                xlWorkSheet.Cells(1, 1) = "RELATÓRIO DE VALE(S)"
                Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DE VALE(S)"
            End If

            ' TITULO
            With xlWorkSheet.Range("A1:E1")
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 5)).Merge()
            xlWorkSheet.Cells(2, 1) = "NOME"
            xlWorkSheet.Cells(2, 2) = "DATA"
            xlWorkSheet.Cells(2, 3) = "MÓDULO"
            xlWorkSheet.Cells(2, 4) = "ITENS"
            xlWorkSheet.Cells(2, 5) = "VALOR"

            ' HEADER
            With xlWorkSheet.Range("A2:E2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With

            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 5)).Merge()
        End With

        ' - FIM CONSTRUIR HEADER
        j = 2
        For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1
            j += 1
            texto = Nothing
            texto = CStr(FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value)
            xlWorkSheet.Cells(j, 1) = texto

            texto = Nothing

            ' An empty or malformed date is caught here, and column B stays blank for that row.
            Try

                texto = CStr(FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value)
                Dim dia As String = Split(texto, "-")(0)
                Dim mes As String = Split(texto, "-")(1)
                Dim ano As String = Split(texto, "-")(2)

                xlWorkSheet.Cells(j, 2) = mes + "-" + dia + "-" + ano
            Catch ex As Exception

            End Try

            texto = Nothing
            texto = CStr(FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value)
            xlWorkSheet.Cells(j, 3) = texto

            texto = Nothing
            texto = CStr(FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value)
            xlWorkSheet.Cells(j, 4) = texto

            texto = "0"
            texto = CStr(FrmRelatorios.DataGridView12.Rows(i).Cells(4).Value)
            ' The value column must parse as a number; CDbl throws otherwise, uncaught.
            xlWorkSheet.Cells(j, 5) = CDbl(Format(CDbl(texto), "N2"))

            total_caixa = total_caixa + CDbl(texto)

            '###################################################################################################################################
            cont = cont + 1
            Frm_Excel.Txt_Linhas.Text = cont & " de: " & FrmRelatorios.DataGridView12.RowCount
        Next

        With xlWorkSheet
            ' There is one summary row at j+2, labelled in column C.
            xlWorkSheet.Cells(j + 2, 3) = "TOTAL:"
            ' The shown total is parsed from the Txt_Total_Cta text on FrmRelatorios, not taken
            ' from total_caixa.
            xlWorkSheet.Cells(j + 2, 5) = CDbl(Format(CDbl(FrmRelatorios.Txt_Total_Cta.Text), "N2"))
            With xlWorkSheet.Range("A" & j + 2 & ":" & "E" & j + 2)
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With

            xlWorkSheet.Activate()
            xlWorkSheet.Application.ActiveWindow.SplitRow = 2
            xlWorkSheet.Application.ActiveWindow.FreezePanes = True
            columna_f = "E"

            With xlWorkSheet.Range("A" & "3" & ":" & columna_f & dgv_rows + 2)

                .Interior.ColorIndex = 2

                With .Font
                    .ColorIndex = 1
                    .Size = 14
                    .Name = "Arial"
                End With
            End With

            ' Borders are drawn before the optional column removal below.
            Borda_Excel()

            ' When ChkCxCAnalitico is unchecked, the ITENS cells from the title row down to the
            ' total row are removed.
            If FrmRelatorios.ChkCxCAnalitico.Checked = False Then
                xlWorkSheet.Range("D1:D" & j + 2).Delete()
            End If

            fileName = Environment.CurrentDirectory
            ' This report uses its own fixed file name, so it does not overwrite the cash report.
            fileName &= "\relatorio_divida_jogadores.xls"

            Try
                File.Delete(fileName)
            Catch ex As Exception
                Dim mensagem As String = "Já existe uma planilha de excel aberta neste computador. " &
                "Favor fechá-la para que o sistema gere uma nova planilha."

                Dim Titulo As String = CStr(MsgBoxStyle.YesNo + MsgBoxStyle.Critical)
                Dim resposta As Short = MsgBox(mensagem, Titulo)

                ' RETORNA VALOR 7 QUANDO É CLICADO O BOTÃO NÃO
                If resposta = vbNo Then
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                Else
                    Try
                        File.Delete(fileName)
                    Catch e As Exception
                        MsgBox("Não foi possível gerar a planilha. " & e.Message, MsgBoxStyle.Critical)
                        xlWorkBook.Close(False)
                        appExcel.Quit()
                        Exit Sub
                    End Try
                End If


            End Try

            xlWorkSheet.Cells.EntireColumn.AutoFit()
            xlWorkSheet.Cells.Rows.AutoFit()
            xlWorkSheet.Cells.Columns.AutoFit()
            xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)

            appExcel.Visible = True
        End With
    End Sub

End Module
