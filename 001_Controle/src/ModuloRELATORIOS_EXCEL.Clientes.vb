' Copies every row of the client grid on FrmClientes into a new Excel workbook, with a colored
' title row, a 16-column header, one worksheet row per grid row and a closing total line. It then
' saves the workbook as relatorio_Clientes.xls in the current directory and makes Excel visible.
' Progress is shown on Frm_Excel while rows are copied. The work relies on module-level variables
' shared across the module (appExcel, xlWorkBook, xlWorkSheet, j, texto, columna_f, dgv_rows,
' fileName), and Borda_Excel is called after the cell formatting and before the file is saved.
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Partial Module ModuloRELATORIOS_EXCEL
    'Excel

    Public Sub Excel_Clientes()
        ' Counts the copied rows. It feeds both the progress text and the total line, so it must
        ' rise once per grid row.
        Dim Contador As Integer = 0
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = Nothing
        ' Used later to size the formatted data range. For example, 10 grid rows give dgv_rows =
        ' 11 and the range A3:P13.
        dgv_rows = FrmClientes.DgvClientes.RowCount + 1
        appExcel = New Microsoft.Office.Interop.Excel.Application 'Cria um novo Excel
        xlWorkBook = appExcel.Workbooks.Add 'Adiciona a pasta de trabalho do Excel 
        xlWorkSheet = xlWorkBook.Sheets.Item(1) 'Seleciona a primeira planilha
        Dim Q As Decimal = 0
        Dim V As Decimal = 0
        Dim N As Decimal = 0
        ' Propriedades da planilha
        With xlWorkSheet
            ' The title goes into cell A1 and also onto the progress form, so the user sees which
            ' report is running.
            .Cells(1, 1) = "RELATÓRIO CLIENTE(S)"
            Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO CLIENTE(S)"
            'Cor do fundo
            With .Range("A1:" & "P1")
                ' The fill covers all 16 columns, A to P, even though only A1:C1 is merged.
                .Interior.ColorIndex = 30
                With .Font
                    'Cor texto
                    .ColorIndex = 2
                    'tamanho
                    .Size = 15
                    'Fonte
                    .Name = "Arial"

                End With

            End With
            'Define o número de colunas que ocupará o cabeçalho
            .Range(.Cells(1, 1), .Cells(1, 3)).Merge()
            'Desenha o Cabeçalho no Excel
            .Cells(2, 1) = "Documento"
            .Cells(2, 2) = "Cartão"
            .Cells(2, 3) = "Nome"
            .Cells(2, 4) = "Apelido"
            .Cells(2, 5) = "Dt.Nasc."
            .Cells(2, 6) = "Dt.Cadast."
            .Cells(2, 7) = "Associado"
            .Cells(2, 8) = "Patota"
            .Cells(2, 9) = "Telefone"
            .Cells(2, 10) = "Email"
            .Cells(2, 11) = "CEP"
            .Cells(2, 12) = "UF"
            .Cells(2, 13) = "Cidade"
            .Cells(2, 14) = "Numero"
            .Cells(2, 15) = "Bairro"
            .Cells(2, 16) = "Complemento"
            'Cor do cabeçalho
            With .Range("A2:" & "P2")
                .Interior.ColorIndex = 2
                With .Font
                    'Cor texto
                    .ColorIndex = 30
                    'tamanho
                    .Size = 14
                    'Fonte
                    .Name = "Arial"
                End With

            End With
            .Range(.Cells(1, 1), .Cells(1, 3)).Merge()


            'preenxe as linhas do datagrid
            j = 2 'cabeçalho arquivo excel

            ' j is the worksheet row and i is the grid row, so grid row i lands on worksheet row i
            ' + 3. Cells are read by column name, and each name must match a grid column exactly,
            ' which is not always the same as the header text written above.
            For i = 0 To FrmClientes.DgvClientes.RowCount - 1
                j += 1
                'Documento
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Documento").Value
                .Cells(CInt(j), 1) = texto
                'Cartão
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Cartão").Value
                .Cells(CInt(j), 2) = texto
                'Nome
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Nome").Value
                .Cells(CInt(j), 3) = texto
                'Apelido
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Apelido").Value
                .Cells(CInt(j), 4) = texto
                'Dt. Nascimento
                Try
                    texto = Nothing
                    texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Dt.Nasc.").Value
                    ' Expects day/month/year text and writes it back month first. For example,
                    ' "25/12/1990" becomes "12/25/1990". An empty value or text with fewer than
                    ' three parts makes the indexing throw, and the empty Catch leaves column 5
                    ' blank for that row.
                    Dim Dia = (Split(texto, "/")(0))
                    Dim Mes = (Split(texto, "/")(1))
                    Dim Ano = (Split(texto, "/")(2))
                    .Cells(CInt(j), 5) = Mes & "/" & Dia & "/" & Ano
                Catch ex As Exception
                End Try
                'Dt Cadastro
                Try
                    texto = Nothing
                    ' The grid column name here has a space ("Dt. Cadast."), unlike the header
                    ' "Dt.Cadast.". The same day/month swap and silent skip on bad text apply to
                    ' column 6.
                    texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Dt. Cadast.").Value
                    Dim Dia = (Split(texto, "/")(0))
                    Dim Mes = (Split(texto, "/")(1))
                    Dim Ano = (Split(texto, "/")(2))
                    .Cells(CInt(j), 6) = Mes & "/" & Dia & "/" & Ano
                Catch ex As Exception
                End Try
                'Associado
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Associado").Value
                .Cells(CInt(j), 7) = texto
                'Patota
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Patota").Value
                .Cells(CInt(j), 8) = texto
                'telefone
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Telefone").Value
                .Cells(CInt(j), 9) = texto
                'Email
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Email").Value
                .Cells(CInt(j), 10) = texto
                'Cep
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("CEP").Value
                .Cells(CInt(j), 11) = texto
                'Uf
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("UF").Value
                .Cells(CInt(j), 12) = texto
                'Nmº
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Cidade").Value
                .Cells(CInt(j), 13) = texto
                'Número
                texto = Nothing
                ' The accented name "Número" must match the grid column, while the sheet header is
                ' written as "Numero".
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Número").Value
                .Cells(CInt(j), 14) = texto
                'BAIRRO
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Bairro").Value
                .Cells(CInt(j), 15) = texto
                'COMPLEMENTO
                texto = Nothing
                texto = FrmClientes.DgvClientes.Rows(CInt(i)).Cells("Complemento").Value
                .Cells(CInt(j), 16) = texto
                Contador += 1
                ' Shows running progress, for example "3 de: 10".
                Frm_Excel.Txt_Linhas.Text = CStr(Contador) & " de: " & FrmClientes.DgvClientes.RowCount
            Next
        End With

        ' Totais
        xlWorkSheet.Cells(j + 2, 2) = "TOTAL:"
        ' The total sits two rows below the last data row, leaving one blank row between them.
        ' With an empty grid, j stays 2, so the total lands on row 4 and reads "0 CLIENTE(S)
        ' REGISTRADO(S)".
        xlWorkSheet.Cells(j + 2, 3) = CStr(Contador) & " CLIENTE(S) REGISTRADO(S)"

        'Marca a linha de total com cor de fundo
        With xlWorkSheet.Range("A" & j + 2 & ":" & "P" & j + 2 & "")
            ' Highlights the whole total row from column A to P with the same colors as the title.
            .Interior.ColorIndex = 30
            With .Font
                'Cor texto
                .ColorIndex = 2
                'Tamanho
                .Size = 12
                'Fonte
                .Name = "Arial"
            End With

        End With
        ' Congela o Cabeçalho.
        xlWorkSheet.Activate()
        'Divide a janela abaixo da segunda linha.
        xlWorkSheet.Application.ActiveWindow.SplitRow = 2
        'Congela os painéis.
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True
        'Fim congelamento.
        '---------//--------
        'Formata as linhas de dados
        columna_f = "P"
        ' Covers data rows 3 through dgv_rows + 2. With 10 rows, data ends at row 12 and the total
        ' is on row 14, so A3:P13 is styled, while the total row keeps its own colors.
        With xlWorkSheet.Range("A3:" & columna_f & CStr((dgv_rows + 2)))
            .Interior.ColorIndex = 2
            With .Font
                'Cor texto
                .ColorIndex = 1
                'Tangnho
                .Size = 12
                'Fonte
                .Name = "Arial"
            End With
        End With
        ' Called only after all cell colors and fonts are set, and before autofit and saving.
        Borda_Excel()
        '-----------------------//------------------------

        'Salva arquivo 
        fileName = Environment.CurrentDirectory
        ' The full path is built by plain concatenation with a backslash onto the working
        ' directory.
        fileName = fileName & "\relatorio_Clientes.xls"
        'Exclui arquivo caso já exista
        Try
            ' Any earlier report is removed first so SaveAs can write the same name. The Catch
            ' assumes the failure comes from the file being held open, and asks the user to close
            ' it.
            IO.File.Delete(fileName)
        Catch ex As Exception
            Dim Msgem1 As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            ' 20 is the sum of the Yes/No button style (4) and the exclamation icon (16). It is
            ' held as a String and converted implicitly when passed to MsgBox.
            Dim Buton1 As String = 20
            Dim Msg1 As Int16 = MsgBox(Msgem1, Buton1)
            ' Answering No leaves without saving. Yes retries the delete once, and a second
            ' failure also leaves without saving.
            If Msg1 = vbNo Then Exit Sub
            Try
                IO.File.Delete(fileName)
            Catch exd As Exception
                Exit Sub
            End Try
        End Try
        'Autofit coloca o conteudo nas medidas a serem vistas.
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        ' Rows and columns are autofitted after all text is written, so the widths match the final
        ' content before SaveAs stores it in the Excel 97-2003 format.
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()
        'salva o arquivo com os parametros passados
        xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)
        'torna o arquivo do Excel visivel apos salvar
        appExcel.Visible = True
    End Sub

End Module
