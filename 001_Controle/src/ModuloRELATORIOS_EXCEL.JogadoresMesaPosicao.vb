' Builds an Excel report of the players in the current tournament and cash session, ordered by
' table and seat, saves it as an .xls file in the working directory and then shows Excel to the
' user. It writes a three-row title block and a header row, queries MySQL using the tournament and
' cash ids held by FrmTorneio, and writes one sheet row per result while updating a progress
' counter on Frm_Excel. It works through module-level state shared with other routines (appExcel,
' xlWorkBook, xlWorkSheet, j, i, dgv_rows, columna_f, fileName). Borda_Excel is called only after
' dgv_rows and columna_f have been reassigned. If the query fails or the old file cannot be
' deleted, the workbook is closed unsaved and Excel is quit.
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient

Partial Module ModuloRELATORIOS_EXCEL


    Public Sub Excel_Relacao_de_Jogadores_OrdemMesaPosicao()

        Dim contador As Integer = 0

        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing

        columna_f = Nothing

        ' dgv_rows starts as the count shown on the tournament form and serves as the expected
        ' total in the progress text; after the loop it is reused for the last sheet row.
        dgv_rows = FrmTorneio.txtCount.Text

        appExcel = New Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim quantia As Decimal = 0
        Dim valor As Decimal = 0

        Dim Tt_credito As Decimal = 0


        With xlWorkSheet
            .Cells(1, 1) = "RELAÇÃO DE JOGADORES"
        End With

        Frm_Excel.Lbl_Tititulo.Text = "RELAÇÃO DE JOGADORES"

        With xlWorkSheet.Range("A1:G1")

            .Interior.ColorIndex = 30

            With .Font
                .ColorIndex = 2
                .Size = 15
                .Name = "Arial"
            End With
        End With

        xlWorkSheet.Cells(2, 1) = FrmTorneio.torneio_nome
        xlWorkSheet.Cells(3, 1) = FrmMenuPrincipal.cx_data

        Dim Linha As Integer = 4
        Dim coluna As Integer = 0

        xlWorkSheet.Cells(Linha, 1) = "Mesa"
        xlWorkSheet.Cells(Linha, 2) = "Posição"
        xlWorkSheet.Cells(Linha, 3) = "Jogador"
        xlWorkSheet.Cells(Linha, 4) = "Documento"
        xlWorkSheet.Cells(Linha, 5) = "Cidade"
        xlWorkSheet.Cells(Linha, 6) = "Cartão"
        xlWorkSheet.Cells(Linha, 7) = "Qtd. Ficha"

        coluna = 7

        ' Rows 1 to 3 are merged across columns A to G (coluna = 7), so the title, tournament name
        ' and date span the whole table.
        xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, coluna)).Merge()
        xlWorkSheet.Range(xlWorkSheet.Cells(2, 1), xlWorkSheet.Cells(2, coluna)).Merge()
        xlWorkSheet.Range(xlWorkSheet.Cells(3, 1), xlWorkSheet.Cells(3, coluna)).Merge()

        xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, coluna)).VerticalAlignment = Excel.Constants.xlCenter
        xlWorkSheet.Range(xlWorkSheet.Cells(1, 1), xlWorkSheet.Cells(1, coluna)).HorizontalAlignment = Excel.Constants.xlCenter
        xlWorkSheet.Range(xlWorkSheet.Cells(2, 1), xlWorkSheet.Cells(2, coluna)).VerticalAlignment = Excel.Constants.xlCenter
        xlWorkSheet.Range(xlWorkSheet.Cells(2, 1), xlWorkSheet.Cells(2, coluna)).HorizontalAlignment = Excel.Constants.xlCenter
        xlWorkSheet.Range(xlWorkSheet.Cells(3, 1), xlWorkSheet.Cells(3, coluna)).VerticalAlignment = Excel.Constants.xlCenter
        xlWorkSheet.Range(xlWorkSheet.Cells(3, 1), xlWorkSheet.Cells(3, coluna)).HorizontalAlignment = Excel.Constants.xlCenter


        With xlWorkSheet.Range("A2:G2")

            .Interior.ColorIndex = 2

            With .Font
                .ColorIndex = 30
                .Size = 14
                .Name = "Arial"
            End With

        End With

        With xlWorkSheet.Range("A3:G3")

            .Interior.ColorIndex = 2

            With .Font
                .ColorIndex = 30
                .Size = 14
                .Name = "Arial"
            End With

        End With


        With xlWorkSheet.Range("A4:G4")

            .Interior.ColorIndex = 30

            With .Font
                .ColorIndex = 2
                .Size = 15
                .Name = "Arial"

            End With

        End With

        Dim comando As MySqlCommand = Nothing
        Dim reader As MySqlDataReader = Nothing

        ' The shared connection is closed before it is opened so it always starts closed, because
        ' opening an already open MySqlConnection throws.
        connection6.Close()
        connection6.Open()
        comando = connection6.CreateCommand()

        reader = Nothing

        ' The fichas_torneio join only matches chip rows with ft_valor <= 0 for the same card and
        ' tournament. GROUP BY mo_cpf, mo_codmat yields one row per player document. A zero table,
        ' position or chip count is shown blank, and the chip count becomes a run of spaces.
        comando.CommandText = "SELECT tr_nome as Torneio, DATE_FORMAT(tr_data,'%d/%m/%Y') as 'Data', cl_nome as Jogador, cl_cpf as Documento, cl_cidade as Cidade, ft_cartao as 'Cartão', " _
            & " If(ft_colocacao=0,'',ft_colocacao) as 'Mesa', If(ft_posicao=0,'',ft_posicao) as 'Posição', " _
            & " If(ft_qtdfichas=0,'               ',ft_qtdfichas) as 'Qtd. Ficha'" _
            & " FROM movimento LEFT JOIN fichas_torneio ON ft_cartao = mo_cartao and ft_torneio_id=mo_codmat And ft_valor<=0 LEFT JOIN cliente ON cl_cpf=mo_cpf LEFT JOIN torneio ON tr_id=mo_codmat" _
            & " WHERE mo_codmat = @codmat And mo_cx_id = @caixa_id GROUP BY mo_cpf,mo_codmat order by ft_colocacao,ft_posicao, cl_nome,ft_cartao,ft_qtdfichas desc;"
        comando.Parameters.AddWithValue("@codmat", FrmTorneio.codmat)
        comando.Parameters.AddWithValue("@caixa_id", FrmTorneio.caixa_id)

        ' A failed ExecuteReader shows the error, then closes the workbook without saving and
        ' quits the Excel instance, so no hidden Excel process is left running.
        Try

            reader = comando.ExecuteReader()

        Catch ex As Exception

            MsgBox(ex.Message)
            xlWorkBook.Close(False)
            appExcel.Quit()
            Exit Sub

        End Try

        ' j starts on header row 4 and is incremented before each write, so the first player lands
        ' on row 5. R only counts rows here.
        j = Linha
        i = 0
        Dim R As Integer = 0

        While reader.Read

            Dim Jogador As String = Nothing
            Dim RG As String = Nothing
            Dim Cida As String = Nothing
            Dim Carta As String = Nothing
            Dim Mesa As String = Nothing
            Dim Pos As String = Nothing
            Dim Fichas As String = Nothing

            ' Each field is checked for DBNull because the LEFT JOINs can leave player or chip
            ' columns empty. A null field stays Nothing.
            If (Not IsDBNull(reader("Jogador"))) Then
                Jogador = CStr(reader("Jogador"))
            End If
            If (Not IsDBNull(reader("Documento"))) Then
                RG = CStr(reader("Documento"))
            End If
            If (Not IsDBNull(reader("Cidade"))) Then
                Cida = CStr(reader("Cidade"))
            End If
            If (Not IsDBNull(reader("Cartão"))) Then
                ' The card goes through Integer before becoming text, so it is written as a whole
                ' number.
                Carta = CStr(CInt(reader("Cartão")))
            End If
            If (Not IsDBNull(reader("Mesa"))) Then
                Mesa = CStr(reader("Mesa"))
            End If
            If (Not IsDBNull(reader("Posição"))) Then
                Pos = CStr(reader("Posição"))
            End If
            If (Not IsDBNull(reader("Qtd. Ficha"))) Then
                Fichas = CStr(reader("Qtd. Ficha"))
            End If

            R = R + 1

            j = (j + 1)

            xlWorkSheet.Cells(j, 1) = Mesa
            xlWorkSheet.Cells(j, 2) = Pos
            xlWorkSheet.Cells(j, 3) = Jogador
            xlWorkSheet.Cells(j, 4) = RG
            xlWorkSheet.Cells(j, 5) = Cida
            xlWorkSheet.Cells(j, 6) = Carta
            xlWorkSheet.Cells(j, 7) = Fichas

            contador = contador + 1
            ' For example, the third row with a form count of 20 shows "3 de: 20".
            Frm_Excel.Txt_Linhas.Text = contador & " de: " & dgv_rows

        End While

        reader.Close()

        xlWorkSheet.Activate()
        ' Freezes the title rows and the column header on row 4.
        xlWorkSheet.Application.ActiveWindow.SplitRow = 4
        xlWorkSheet.Application.ActiveWindow.FreezePanes = True


        '-------------------------total de linhas------------------------------------------
        dgv_rows = contador + 3
        columna_f = "G"
        ' The Mesa and Posição columns get the header's dark fill and white 15-point font all the
        ' way down, so the grouping keys stand out.
        With xlWorkSheet.Range("A4:B" & dgv_rows + 1)

            .Interior.ColorIndex = 30

            With .Font
                .ColorIndex = 2
                .Size = 15
                .Name = "Arial"
            End With

        End With

        With xlWorkSheet.Range("C4:G" & dgv_rows + 1)

            With .Font
                .Size = 14
                .Name = "Arial"
            End With

        End With


        Borda_Excel()

        ' The output path depends on the process's current directory, which can change at run
        ' time.
        fileName = System.Environment.CurrentDirectory

        fileName += "\relacao_Jogadores.xls"

        Try
            ' Any earlier report is deleted before SaveAs. Deletion fails while the file is
            ' locked, for example when it is still open in Excel.
            System.IO.File.Delete(fileName)

        Catch ex As System.Exception

            Dim msg As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            ' The value 20 combines the Yes/No buttons (4) with the critical icon (16).
            Dim tipoalerta As String = 20

            Dim resposta As Int16 = MsgBox(msg, tipoalerta)

            ' No aborts the export. Yes retries the deletion once, and a second failure aborts it
            ' too.
            If resposta = MsgBoxResult.No Then
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End If

            Try
                System.IO.File.Delete(fileName)
            Catch ex_ As System.Exception

                MsgBox(ex_.Message)
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            End Try

        End Try

        ' AutoFit runs after all data and fonts are set, so the widths and heights match the final
        ' content.
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()

        ' xlExcel8 is the 97-2003 binary format, which matches the .xls extension.
        xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)

        ' Excel is made visible only after the save, and the workbook is left open for the user.
        appExcel.Visible = True


    End Sub

End Module
