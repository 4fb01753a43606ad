' Two routines turn on-screen grids into Excel reports: one copies the product grid into an
' 11-column stock sheet, and the other copies the cash grid into a two-column description/value
' sheet. Both run the same sequence: start Excel, write a merged title in row 1 and headers in row
' 2, fill data from row 3 on, add a totals row, freeze the top two rows, call Borda_Excel, then
' save as an .xls file in the current directory and show Excel. They share module-level state
' (appExcel, xlWorkBook, xlWorkSheet, j, texto, dgv_rows, columna_f, fileName), so the sheet
' objects must be set before Borda_Excel runs. While rows are copied, progress is shown on
' Frm_Excel.
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel


Partial Module ModuloRELATORIOS_EXCEL


    ''' <summary>
    ''' Builds the physical stock report from FrmProdutos.DgvProductos, copying grid cells 0 to 10
    ''' into sheet columns A to K and adding each numeric column into its running total.
    ''' </summary>
    Sub Excel_de_estoque_fizica()
        Dim total_registros = 0

        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing


        ' dgv_rows is later used only to size the body formatting range. With 5 grid rows it is 6,
        ' so the range ends at row 7, which is the last data row.
        dgv_rows = FrmProdutos.DgvProductos.RowCount + 1

        '' Inicia Excel
        appExcel = New Excel.Application
        '' Adiciona Workbook
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        '' Poe a name table ano na planilha
        xlWorkSheet = xlWorkBook.Sheets(1)

        texto = Nothing
        Dim total_entrada As Integer = 0
        Dim total_saida As Integer = 0
        Dim total_saldo As Integer = 0
        ' The money totals add up the raw grid values, not the rounded values written to the
        ' cells, and are rounded only once when the totals row is written.
        Dim total_r_media As Decimal = 0.0
        Dim total_r_venda As Decimal = 0.0
        Dim total_total_r_estoque As Decimal = 0.0
        Dim total_total_r_venda As Decimal = 0.0

        ' titulo do relatorio
        With xlWorkSheet
            xlWorkSheet.Cells(1, 2) = "RELATÓRIO DE ESTOQUE"
            Frm_Excel.Lbl_Tititulo.Text = "ESTOQUE FÍSIC0"
        End With
        '' formata titulo do relatorio
        With xlWorkSheet.Range("A1:K1")
            ' ColorIndex values index Excel's colour palette. The same pairs 30 and 2 are swapped
            ' between the title, header and footer rows.
            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 25
                .Name = "Arial"
            End With
        End With
        ' The merge is done after formatting A1:K1, so the title text in B1 ends up in a single
        ' merged cell that spans all eleven columns.
        xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 11)).Merge()
        '' poe as colunas da tabela
        xlWorkSheet.Cells(2, 1) = "CÓDIGO"
        xlWorkSheet.Cells(2, 2) = "NOME"
        xlWorkSheet.Cells(2, 3) = "ENTRADA"
        xlWorkSheet.Cells(2, 4) = "SAÍDA"
        xlWorkSheet.Cells(2, 5) = "SALDO"
        xlWorkSheet.Cells(2, 6) = "R$ UNIT. COMPRA"
        xlWorkSheet.Cells(2, 7) = "R$ UNIT. VENDA"
        xlWorkSheet.Cells(2, 8) = "TOTAL R$ ESTOQUE"
        xlWorkSheet.Cells(2, 9) = "TOTAL R$ PARA VENDA"
        xlWorkSheet.Cells(2, 10) = "GRUPO"
        xlWorkSheet.Cells(2, 11) = "SUB-GRUPO"
        ' formata celulas das colunas
        With xlWorkSheet.Range("A2:K2")
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 30
                .Size = 17
                .Name = "Arial"
            End With
        End With
        '' popula as linhas do relatorio com dados do dgv
        j = 2
        ' Every grid row is copied, and j tracks the sheet row: grid row 0 goes to sheet row 3.
        For i = 0 To FrmProdutos.DgvProductos.RowCount() - 1
            j += 1
            texto = FrmProdutos.DgvProductos.Rows(i).Cells(0).Value ' codigo
            xlWorkSheet.Cells(j, 1) = texto
            texto = Nothing
            texto = FrmProdutos.DgvProductos.Rows(i).Cells(1).Value ' nome
            xlWorkSheet.Cells(j, 2) = texto
            texto = Nothing
            texto = FrmProdutos.DgvProductos.Rows(i).Cells(2).Value    'entrada
            xlWorkSheet.Cells(j, 3) = texto
            ' The raw cell value is added to the running total, so an empty or non-numeric cell
            ' makes this late-bound addition fail.
            total_entrada += texto
            texto = Nothing
            texto = FrmProdutos.DgvProductos.Rows(i).Cells(3).Value    'saida
            xlWorkSheet.Cells(j, 4) = texto
            total_saida += texto
            texto = Nothing
            texto = FrmProdutos.DgvProductos.Rows(i).Cells(4).Value    'saldo
            xlWorkSheet.Cells(j, 5) = texto
            total_saldo += texto
            texto = "0"
            texto = CDbl(FrmProdutos.DgvProductos.Rows(i).Cells(5).Value)    'r$ unit. compra
            ' Formatting with N2 and converting back rounds to two decimals and still stores a
            ' number rather than text, for example 3.14159 becomes 3.14.
            xlWorkSheet.Cells(j, 6) = CDbl(Format(CDbl(texto), "N2"))
            total_r_media += texto
            texto = "0"
            texto = FrmProdutos.DgvProductos.Rows(i).Cells(6).Value    'r$ unit. venda
            xlWorkSheet.Cells(j, 7) = CDbl(Format(CDbl(texto), "N2"))
            total_r_venda += texto
            texto = "0"
            texto = FrmProdutos.DgvProductos.Rows(i).Cells(7).Value    'total r$ estoque
            xlWorkSheet.Cells(j, 8) = CDbl(Format(CDbl(texto), "N2"))
            total_total_r_estoque += texto
            texto = "0"
            texto = FrmProdutos.DgvProductos.Rows(i).Cells(8).Value    'total r$ para venda
            xlWorkSheet.Cells(j, 9) = CDbl(Format(CDbl(texto), "N2"))
            total_total_r_venda += texto
            texto = Nothing
            texto = FrmProdutos.DgvProductos.Rows(i).Cells(9).Value    'grupo
            xlWorkSheet.Cells(j, 10) = texto
            texto = Nothing
            texto = FrmProdutos.DgvProductos.Rows(i).Cells(10).Value    'sub_grupo
            xlWorkSheet.Cells(j, 11) = texto

            total_registros += 1
            ' The denominator comes from FrmRelatorios.Txt_count, not from the grid being copied,
            ' so the two counts may differ.
            Frm_Excel.Txt_Linhas.Text = total_registros & " de: " & FrmRelatorios.Txt_count.Text
        Next i

        '' poe os totais
        xlWorkSheet.Cells(j + 1, 2) = "TOTAIS"
        ' After the loop j is the last data row, so the totals go on the row right below it. With
        ' 5 rows, data fills rows 3 to 7 and the totals fill row 8.
        xlWorkSheet.Cells(j + 1, 3) = total_entrada
        xlWorkSheet.Cells(j + 1, 4) = total_saida
        xlWorkSheet.Cells(j + 1, 5) = total_saldo
        xlWorkSheet.Cells(j + 1, 6) = CDbl(Format(total_r_media, "N2"))
        xlWorkSheet.Cells(j + 1, 7) = CDbl(Format(total_r_venda, "N2"))
        xlWorkSheet.Cells(j + 1, 8) = CDbl(Format(total_total_r_estoque, "N2"))
        xlWorkSheet.Cells(j + 1, 9) = CDbl(Format(total_total_r_venda, "N2"))

        ''Formata rodapé
        With xlWorkSheet.Range("B" & j + 1 & ":" & "K" & j + 1)
            ' The footer colouring starts at column B, where the TOTAIS label is written, so
            ' column A of the totals row keeps the body formatting.
            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 14
                .Name = "Arial"
            End With
        End With

        ' FIXA O TITULO E O CABEÇARIO DAS COLUNAS NA TELA
        xlWorkSheet.Activate()
        ' Splitting after row 2 and freezing keeps the title and column headers visible while
        ' scrolling.
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True

        '' Formata o celulas besta
        columna_f = "K"
        With xlWorkSheet.Range("A3:" & columna_f & (dgv_rows + 1))
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"
            End With
        End With
        ' chamada dac criação das borrdas
        Borda_Excel()

        ' The report always goes to the same fixed file name in the process's current directory,
        ' overwriting the previous run.
        fileName = Environment.CurrentDirectory
        fileName = fileName & "\relatorio_de_estoque_fisico.xls"

        Try
            ' File.Delete does nothing when the file does not exist, so the catch block runs only
            ' when deletion fails, for example while the file is open.
            File.Delete(fileName)
        Catch ex As Exception
            Dim msg, style As String
            Dim response As Short
            msg = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            ' Style 20 is vbCritical (16) plus vbYesNo (4). Answering No calls Liberar_Excel and
            ' abandons the report, and answering Yes tries the delete once more.
            style = 20
            response = MsgBox(msg, style)
            If response = vbNo Then
                Liberar_Excel()
                Exit Sub
            End If
            Try
                File.Delete(fileName)
            Catch exa As Exception
                MsgBox("Não foi possível gerar a planilha. " & exa.Message, MsgBoxStyle.Critical)
                Liberar_Excel()
                Exit Sub
            End Try
        End Try

        ' Guarda a Planilha em disco no caminho actual
        With xlWorkSheet
            ' Columns and rows are autofitted just before saving, once all text and fonts are in
            ' place.
            .Cells.EntireColumn.AutoFit()
            .Cells.Rows.AutoFit()
            .Cells.Columns.AutoFit()
        End With
        ' xlExcel8 is the legacy binary workbook format, which matches the .xls extension.
        xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)
        ' abre file excel
        appExcel.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the cash report from FrmCaixa.DataGridView100 as description/value pairs with a
    ''' single total.
    ''' </summary>
    Sub Excel_Realtorio_CAIXA()
        Dim total_registros = 0

        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing

        columna_f = Nothing
        ' Unlike the stock report, dgv_rows here is the plain row count and is used only to size
        ' the body formatting range.
        dgv_rows = FrmCaixa.DataGridView100.RowCount
        '' Inicia Excel
        appExcel = New Excel.Application
        '' Adiciona Workbook
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        '' Poe a name table ano na planilha
        xlWorkSheet = xlWorkBook.Sheets(1)
        Dim total_entradas As Decimal = 0.0
        Dim tipo_caixa As String = Nothing
        ' titulo do relatorio
        With xlWorkSheet
            ' tipo_rel values 1 to 4 choose the label in the title. Any other value leaves
            ' tipo_caixa as Nothing, so the title keeps just the prefix and the cash number.
            If FrmCaixa.tipo_rel = 1 Then ' TORNEIO
                tipo_caixa = "TORNEIO"
            ElseIf FrmCaixa.tipo_rel = 2 Then '  de FICHA
                tipo_caixa = "FICHAS"
            ElseIf FrmCaixa.tipo_rel = 3 Then '  de BAR
                tipo_caixa = "BAR"
            ElseIf FrmCaixa.tipo_rel = 4 Then '  de CLIENTES
                tipo_caixa = "CLIENTES ASSOCIADOS"
            End If
            total_entradas = 0

            xlWorkSheet.Cells(1, 1) = "RELATÓRIO CAIXA " & tipo_caixa & "  Nº " & FrmMenuPrincipal.caixa_id
            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DE CAIXA " & tipo_caixa
        End With
        '' formata titulo do relatorio
        With xlWorkSheet.Range("A1:B1")
            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 25
                .Name = "Arial"
            End With
        End With
        ' Only A1:B1 is merged, to match the report's two columns.
        xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, 2)).Merge()
        '' poe as colunas da tabela
        xlWorkSheet.Cells(2, 1) = "DESCRIÇÃO"
        xlWorkSheet.Cells(2, 2) = "VALOR(ES)"
        ' formata celulas das colunas
        With xlWorkSheet.Range("A2:B2")
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 30
                .Size = 17
                .Name = "Arial"
            End With
        End With
        '' popula as linhas do relatorio com dados do dgv
        j = 2
        ' The loop stops at RowCount - 2, so the last grid row is never copied. With 6 grid rows,
        ' rows 0 to 4 fill sheet rows 3 to 7.
        For i = 0 To FrmCaixa.DataGridView100.RowCount() - 2
            j += 1
            texto = FrmCaixa.DataGridView100.Rows(i).Cells(0).Value ' descricao
            xlWorkSheet.Cells(j, 1) = texto
            texto = ""
            texto = FrmCaixa.DataGridView100.Rows(i).Cells(1).Value ' valor
            xlWorkSheet.Cells(j, 2) = CDbl(Format(CDbl(texto), "N2"))
            ' The total adds the unrounded grid value, and it is rounded only when written to the
            ' TOTAL row.
            total_entradas += texto
            total_registros += 1
            ' The denominator RowCount - 1 matches the number of rows the loop actually copies.
            Frm_Excel.Txt_Linhas.Text = total_registros & " de: " & CStr(FrmCaixa.DataGridView100.RowCount - 1)
        Next i
        With xlWorkSheet
            ' The total goes two rows below the last data row, which leaves one blank row. With
            ' data in rows 3 to 7, TOTAL lands in row 9.
            xlWorkSheet.Cells(j + 2, 1) = "TOTAL"
            xlWorkSheet.Cells(j + 2, 2) = CDbl(Format(Convert.ToDouble(total_entradas), "N2"))
        End With

        With xlWorkSheet.Range("A" & j + 2 & ":" & "B" & j + 2)
            .Interior.ColorIndex = 30
            With .Font
                .ColorIndex = 2
                .Size = 18
                .Name = "Arial"
            End With
        End With
        ' FIXA O TITULO E O CABEÇARIO DAS COLUNAS NA TELA
        xlWorkSheet.Activate()
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True
        '' Formata o celulas besta
        columna_f = "B"
        ' With 6 grid rows the range is A3:B8, which covers the five data rows and the blank
        ' separator row but not the TOTAL row.
        With xlWorkSheet.Range("A3:" & columna_f & (dgv_rows + 2))
            .Interior.ColorIndex = 2
            With .Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"
            End With
        End With
        ' chamada dac criação das borrdas
        Borda_Excel()

        ' As in the stock report, a fixed file name in the current directory is deleted and then
        ' rewritten.
        fileName = Environment.CurrentDirectory
        fileName = fileName & "\relatorio_de_caixa.xls"

        Try
            ' The delete, retry and abort logic is the same as in the stock report, including
            ' style 20 giving a Yes/No prompt.
            File.Delete(fileName)
        Catch ex As Exception
            Dim msg, style As String
            Dim response As Short
            msg = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            style = 20
            response = MsgBox(msg, style)
            If response = vbNo Then
                Liberar_Excel()
                Exit Sub
            End If
            Try
                File.Delete(fileName)
            Catch exa As Exception
                MsgBox("Não foi possível gerar a planilha. " & exa.Message, MsgBoxStyle.Critical)
                Liberar_Excel()
                Exit Sub
            End Try
        End Try

        ' Guarda a Planilha em disco no caminho actual
        With xlWorkSheet
            .Cells.EntireColumn.AutoFit()
            .Cells.Rows.AutoFit()
            .Cells.Columns.AutoFit()
        End With
        ' The sheet is saved in the legacy .xls format, and then the Excel instance is made
        ' visible so the user can see the report.
        xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)
        ' abre file excel
        appExcel.Visible = True
    End Sub

End Module
