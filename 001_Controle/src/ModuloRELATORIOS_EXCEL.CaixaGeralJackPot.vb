Imports System.IO
Imports System.Reflection
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Partial Module ModuloRELATORIOS_EXCEL


    Public Sub Excel_Realtorio_CAIXAGERAL()
        Dim numero2 As Integer = 0
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = Nothing
        dgv_rows = FrmCaixaGeral.DgvListado.RowCount
        'Cria um novo documento no excel
        appExcel = New Microsoft.Office.Interop.Excel.Application
        misValue = Missing.Value
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)
        'Caso queira mudar o nome da sheet mude o sheet1 para oq vc quiser o nome ficará na aba do excel
        Dim novocaixa As Decimal = 0.0
        With xlWorkSheet
            xlWorkSheet.Cells(1, 1) = "RELATÓRIO GERAL DO CAIXA  Nº " & FrmMenuPrincipal.caixa_id & ""
            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DE CAIXA GERAL"
            'cor de fundo

            With xlWorkSheet.Range("A1:B1")
                'torna o fundo verderibeiro
                .Interior.ColorIndex = 30
                'muda o fonte e configura os caracteristicas dele(Size,Cor,Estilo Negrito,Italico)
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With
            'muda o range para poder centralizar melhor a logo
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 2)).Merge()

            'tamanho dos campos que vai trazer se vc quiser mudar é aki
            xlWorkSheet.Cells(2, 1) = "DESCRIÇÃO"  'align -mudar como desejar alinhar as coluna
            xlWorkSheet.Cells(2, 2) = "VALOR(ES)"

            With xlWorkSheet.Range("A2:B2")
                'muda o cor de fundo 
                .Interior.ColorIndex = 2
                'muda o fonte e configura os caracteristicas dele(Size,Cor,Estilo Negrito,Italico)
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With

            'estanciando o conteudo da datagrid para o excel
            j = 2
            For i = 0 To FrmCaixaGeral.DgvListado.RowCount - 1
                'numero contador pra colocar a quantidade de registros para o carimbo do cabeçalho
                'é como se facao um looping para pegar o tamnho da nossa matriz
                'Exemplo ,capturar valores diretamente do DataGrid, isso pode ser feito usando o componente Controle como um array , j contador linha
                j = j + 1
                texto = FrmCaixaGeral.DgvListado.Rows(i).Cells(0).Value
                xlWorkSheet.Cells(j, 1) = texto
                texto = ""
                texto = FrmCaixaGeral.DgvListado.Rows(i).Cells(1).Value
                Try
                    ' A failure to set the number format is ignored, and the value below is still
                    ' written.
                    xlWorkSheet.Cells(j, 2).NumberFormat = "0.00"
                Catch ex As Exception

                End Try
                ' Formatting to "N2" and converting back rounds the amount to two decimals and
                ' stores a number, not text. For example, 12.3456 becomes 12.35. A non-numeric
                ' grid value closes the hidden Excel and the error is passed on.
                Try
                    xlWorkSheet.Cells(j, 2) = CDbl(Format(CDbl(texto), "N2"))
                Catch ex As Exception
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Throw
                End Try
                novocaixa = novocaixa + texto
                numero2 = numero2 + 1
                Frm_Excel.Txt_Linhas.Text = numero2 & " de: " & FrmCaixaGeral.DgvListado.RowCount
            Next i
        End With

        ' The total goes two rows below the last data row, leaving one blank row. With 5 grid
        ' rows, the data fills rows 3 to 7 and TOTAL lands on row 9. Its value is parsed from
        ' LblSomme's text, not summed from the rows written above.
        xlWorkSheet.Cells(j + 2, 1) = "TOTAL"
        Try
            xlWorkSheet.Cells(j + 2, 2).NumberFormat = "0.00"
        Catch ex As Exception

        End Try
        'totais
        xlWorkSheet.Cells(j + 2, 2) = CDbl(Format(CDbl(FrmCaixaGeral.LblSomme.Text), "N2"))
        With xlWorkSheet.Range("A" & j + 2 & ":B" & j + 2 & "")
            'muda o cor de fundo 
            .Interior.ColorIndex = 30
            'muda o fonte e configura os caracteristicas dele(Size,Cor,Estilo Negrito,Italico)

            With .Font
                .ColorIndex = 2
                .Size = 18
                .Name = "Arial"
            End With
        End With

        ' Moving j down by one puts LÍQUIDO directly under TOTAL, on row 10 in the 5-row case.
        j = j + 1
        xlWorkSheet.Cells(j + 2, 1) = "LÍQUIDO"
        Try
            xlWorkSheet.Cells(j + 2, 2).NumberFormat = "0.00"
        Catch ex As Exception

        End Try
        ' The net value is parsed from LblValCaixa's text, and text that is not a number throws
        ' here.
        xlWorkSheet.Cells(j + 2, 2) = CDbl(Format(CDbl(FrmCaixaGeral.LblValCaixa.Text), "N2"))
        With xlWorkSheet.Range("A" & j + 2 & ":B" & j + 2 & "")
            'muda o cor de fundo 
            .Interior.ColorIndex = 30
            'muda o fonte e configura os caracteristicas dele(Size,Cor,Estilo Negrito,Italico)

            With .Font
                .ColorIndex = 2
                .Size = 18
                .Name = "Arial"
            End With
        End With

        xlWorkSheet.Activate()
        ' Activate comes first because ActiveWindow belongs to whichever sheet is active.
        ' Splitting at row 2 and freezing keeps the title and header visible while scrolling.
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True

        'tamanho da linha a cu='lunas
        columna_f = "B"
        ' The body range ends one row after the data, so 5 grid rows give A3:B8. This keeps the
        ' TOTAL and LÍQUIDO rows in their own colours.
        With xlWorkSheet.Range("A3:" & columna_f & dgv_rows + 3)
            'muda o cor de fundo 
            .Interior.ColorIndex = 2
            'muda o fonte e configura os caracteristicas dele(Size,Cor,Estilo Negrito,Italico)

            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"
            End With
        End With
        'mete mais 1 a quantidade de linha para ser ajustada a borda 
        dgv_rows = dgv_rows + 1
        Borda_Excel()

        ' The name is fixed and relative to the current directory, so every run replaces the
        ' previous report there.
        fileName = Environment.CurrentDirectory
        fileName = fileName & "\relatorio_de_caixa.xls"
        Try
            ' File.Delete does not fail when the file is absent; it fails when the file is in use,
            ' such as an earlier report still open in Excel. Yes retries once, and a second
            ' failure ends the routine without saving.
            File.Delete(fileName)
        Catch ex As Exception
            Dim Mensage = "Já existe uma planilha de excel aberta neste computador. " & _
                                        "" & "Favor fechá-la para que o sistema gere uma nova planilha."
            Dim Style As String = vbYesNo + vbCritical
            Dim Title = Nothing
            Dim Response As Short
            Response = MsgBox(Mensage, Style, Title)
            If Response = vbNo Then    ' Evaluate Response.
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            Else
                Try
                    File.Delete(fileName)
                Catch ex2 As Exception
                    MsgBox(ex2.Message, vbCritical)
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                End Try
            End If
        End Try
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        '      One simple solution (using Excel automation) might be to call the Autofit method  of the Columns collection, e.g.
        xlWorkSheet.Cells.Columns.AutoFit()

        ' Saving comes before making Excel visible, so the workbook the operator sees is already
        ' stored under fileName.
        xlWorkSheet.SaveAs(fileName, XlFileFormat.xlExcel8)
        'se quiser mudar a visibilidade do projeto é aki
        appExcel.Visible = True

    End Sub

    Public Sub ExcelJackPot()
        Dim numero2 As Integer = 0
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = Nothing
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1
        'Cria um novo documento no excel
        appExcel = New Microsoft.Office.Interop.Excel.Application
        misValue = Missing.Value
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)
        'Caso queira mudar o nome da sheet mude o sheet1 para oq vc quiser o nome ficará na aba do excel
        Dim jack As Decimal = 0.0
        Dim novoProduto As Decimal = 0.0
        Dim novoCxFecha As Decimal = 0.0
        With xlWorkSheet
            xlWorkSheet.Cells(1, 1) = "RELATÓRIO DE JACK POT"
            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DE JACK POT"
            'cor de fundo

            With xlWorkSheet.Range("A1:D1")
                'torna o fundo verderibeiro
                .Interior.ColorIndex = 30
                'muda o fonte e configura os caracteristicas dele(Size,Cor,Estilo Negrito,Italico)
                With .Font
                    .ColorIndex = 2
                    .Size = 25
                    .Name = "Arial"
                End With
            End With
            'muda o range para poder centralizar melhor a logo
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 4)).Merge()

            'tamanho dos campos que vai trazer se vc quiser mudar é aki
            xlWorkSheet.Cells(2, 1) = "CÓDIGO"     'align -mudar como desejar alinhar as coluna
            xlWorkSheet.Cells(2, 2) = "TORNEIO"
            xlWorkSheet.Cells(2, 3) = "DATA"
            xlWorkSheet.Cells(2, 4) = "JACK POT"

            With xlWorkSheet.Range("A2:D2")
                'muda o cor de fundo 
                .Interior.ColorIndex = 2
                'muda o fonte e configura os caracteristicas dele(Size,Cor,Estilo Negrito,Italico)
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
                'linha branco 
            End With

            'muda o range para poder centralizar melhor a logo
            xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 4)).Merge()

            'estanciando o conteudo da datagrid para o excel
            j = 2
            For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1
                'numero contador pra colocar a quantidade de registros para o carimbo do cabeçalho
                'é como se facao um looping para pegar o tamnho da nossa matriz
                'Exemplo ,capturar valores diretamente do DataGrid, isso pode ser feito usando o componente Controle como um array , j contador linha
                j = j + 1
                texto = Nothing
                ' Code, tournament and date are read by column name, so renaming those grid
                ' columns makes the lookup throw. The amount is read by position 3.
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells("CÓDIGO").Value
                xlWorkSheet.Cells(j, 1) = texto
                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells("TORNEIO").Value
                xlWorkSheet.Cells(j, 2) = texto

                'Colocando a data no lugar certo MM/DD/yyyy

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells("DATA").Value
                    ' The grid text is read as month/day/year and rebuilt as day/month/year, so
                    ' "a/b/c" becomes "b/a/c". Text with fewer than three parts throws inside the
                    ' Try and leaves the date cell empty.
                    Dim mm = Split(texto, "/")(0)
                    Dim dd = Split(texto, "/")(1)
                    Dim yy = Split(texto, "/")(2)
                    texto = dd & "/" & mm & "/" & yy
                Catch ex1 As Exception
                    texto = Nothing
                End Try

                xlWorkSheet.Cells(j, 3) = texto
                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value
                xlWorkSheet.Cells(j, 4) = CDbl(Format(CDbl(texto), "N2"))
                'tem que formatar, porque na hora de somar se houver milesimo fica com
                'um numereo grande atrapalhando a soma
                jack = jack + texto
                numero2 = numero2 + 1
                Frm_Excel.Txt_Linhas.Text = numero2 & " de: " & FrmRelatorios.DataGridView12.RowCount

            Next i
        End With

        ' The total is parsed from Txt_Total_Cta's text, not summed from the rows, and text that
        ' is not a number throws.
        xlWorkSheet.Cells(j + 2, 3) = "Total :"
        'totais
        xlWorkSheet.Cells(j + 2, 4) = CDbl(Format(CDbl(FrmRelatorios.Txt_Total_Cta.Text), "N2"))
        With xlWorkSheet.Range("A" & j + 2 & ":D" & j + 2 & "")
            'muda o cor de fundo 
            .Interior.ColorIndex = 30
            'muda o fonte e configura os caracteristicas dele(Size,Cor,Estilo Negrito,Italico)

            With .Font
                .ColorIndex = 2
                .Size = 18
                .Name = "Arial"
            End With
        End With
        xlWorkSheet.Activate()
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True

        'tamanho da linha a cu='lunas
        columna_f = "D"
        ' dgv_rows is already RowCount + 1 here, so adding 2 gives the same extent as the cash
        ' report. 5 grid rows give A3:D8, stopping above the total on row 9.
        With xlWorkSheet.Range("A3:" & columna_f & dgv_rows + 2)
            'muda o cor de fundo 
            .Interior.ColorIndex = 2
            'muda o fonte e configura os caracteristicas dele(Size,Cor,Estilo Negrito,Italico)
            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"
            End With
        End With
        Borda_Excel()

        fileName = Environment.CurrentDirectory
        fileName = fileName & "\relatorio_jackpot.xls"
        Try
            File.Delete(fileName)
        Catch ex As Exception

            Dim Mensage = "Já existe uma planilha de excel aberta neste computador. " & _
                                        "" & "Favor fechá-la para que o sistema gere uma nova planilha."
            Dim Style As String = vbYesNo + vbCritical
            Dim Title = Nothing
            Dim Response As Short

            Response = MsgBox(Mensage, Style, Title)
            If Response = vbNo Then    ' Evaluate Response.
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            Else
                Try
                    File.Delete(fileName)
                Catch ex2 As Exception
                    MsgBox(ex2.Message, vbCritical)
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                End Try
            End If
        End Try
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        '      One simple solution (using Excel automation) might be to call the Autofit method  of the Columns collection, e.g.
        xlWorkSheet.Cells.Columns.AutoFit()

        xlWorkSheet.SaveAs(fileName, XlFileFormat.xlExcel8)
        'se quiser mudar a visibilidade do projeto é aki
        appExcel.Visible = True

    End Sub
End Module
