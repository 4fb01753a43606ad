' Builds two Excel reports through COM automation: a ranked list of tournament players who hold
' chips, read from MySQL, and a player consumption report copied from a grid on the reports form.
' Both subs follow the same path. They start a new Excel instance and workbook, write and style
' the title and header rows, and fill the data rows. Then they freeze the header, call
' Borda_Excel, delete any earlier file of the same name in the working directory, autofit, save as
' .xls and show Excel. They share module-level state (appExcel, xlWorkBook, xlWorkSheet, j, i,
' texto, fileName, columna_f, dgv_rows), so each sub resets what it uses before writing. The sheet
' must be filled and styled before Borda_Excel and SaveAs run.
Imports System.Data.OleDb
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Imports MySql.Data.MySqlClient


Partial Module ModuloRELATORIOS_EXCEL


    ''' <summary>
    ''' Exports the players holding more than zero chips for the current tournament and cash box;
    ''' the rows written come from the query, not from any grid.
    ''' </summary>
    Public Sub Excel_Relacao_de_Jogadores_ComFichas()


        Dim cont As Integer = 0

        ' Clears the progress and title labels left by a previous export, since Frm_Excel and
        ' columna_f are shared by every report in the module.
        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = Nothing

        '---------------------------------------------------------------
        dgv_rows = FrmTorneio.txtCount.Text

        ' Each run starts its own Excel process; every exit path below either closes it or leaves
        ' it visible to the user.
        appExcel = New Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        ' Column H is the eighth and last column of the table; the title ranges below are built
        ' from it.
        columna_f = "H"

        Dim total_1 As Decimal = 0
        Dim total_3 As Decimal = 0
        Dim total_7 As Decimal = 0

        With xlWorkSheet
            .Cells(1, 1) = "RELAÇÃO DE JOGADORES"
            Frm_Excel.Lbl_Tititulo.Text = "RELAÇÃO DE JOGADORES"

            .Range("A1:" & columna_f & "1").Interior.ColorIndex = 30
            With .Range("A1:" & columna_f & "1").Font
                .ColorIndex = 2
                .Size = 15
                .Name = "Arial"
            End With
            .Cells(2, 1) = FrmTorneio.torneio_nome
            .Cells(3, 1) = FrmMenuPrincipal.cx_data

            '-------------------------------------------------------------------------------------------------------------------
            Dim Linha As Integer = 4
            ' refer matches the eight header columns and sets how wide the merged rows 1 to 3 are.
            Dim refer As Integer = 0

            .Cells(Linha, 1) = "Colocação"
            .Cells(Linha, 2) = "Jogador"
            .Cells(Linha, 3) = "Documento"
            .Cells(Linha, 4) = "Cidade"
            .Cells(Linha, 5) = "Cartão"
            .Cells(Linha, 6) = "Mesa"
            .Cells(Linha, 7) = "Posição"
            .Cells(Linha, 8) = "Qtd. Ficha"

            refer = 8


            ' Merging rows 1 to 3 across A..H lets the centered title, tournament name and date
            ' span the whole table.
            .Range(.Cells(1, 1), .Cells(1, refer)).Merge()
            .Range(.Cells(2, 1), .Cells(2, refer)).Merge()
            .Range(.Cells(3, 1), .Cells(3, refer)).Merge()

            .Range(.Cells(1, 1), .Cells(1, refer)).VerticalAlignment = Excel.Constants.xlCenter
            .Range(.Cells(1, 1), .Cells(1, refer)).HorizontalAlignment = Excel.Constants.xlCenter

            .Range(.Cells(2, 1), .Cells(2, refer)).VerticalAlignment = Excel.Constants.xlCenter
            .Range(.Cells(2, 1), .Cells(2, refer)).HorizontalAlignment = Excel.Constants.xlCenter

            .Range(.Cells(3, 1), .Cells(3, refer)).VerticalAlignment = Excel.Constants.xlCenter
            .Range(.Cells(3, 1), .Cells(3, refer)).HorizontalAlignment = Excel.Constants.xlCenter

            .Range("A2:H2").Interior.ColorIndex = 2
            With .Range("A2:H2").Font
                .ColorIndex = 30
                .Size = 14
                .Name = "Arial"
            End With
            .Range("A3:H3").Interior.ColorIndex = 2
            With .Range("A3:H3").Font
                .ColorIndex = 30
                .Size = 14
                .Name = "Arial"

            End With
            .Range("A4:H4").Interior.ColorIndex = 30
            With .Range("A4:H4").Font
                .ColorIndex = 2
                .Size = 15
                .Name = "Arial"
            End With
        End With
        Dim cmd_1 As MySqlCommand = Nothing
        Dim recordset_1 As MySqlDataReader = Nothing
        ' Closing first lets Open succeed whether connection6 was left open or closed by an
        ' earlier report.
        connection6.Close()
        connection6.Open()
        cmd_1 = connection6.CreateCommand
        recordset_1 = Nothing

        ' Joins chips, cards, clients and tournament, keeps only cards of the given cash box and
        ' rows with chips above zero, and returns a zero table or position as empty text so the
        ' sheet shows a blank. Rows are ordered by chips descending, then name, then card, which
        ' is the order the placement column ranks.
        cmd_1.CommandText = "SELECT tr_nome as Torneio, DATE_FORMAT(tr_data,'%d/%m/%Y') as 'Data', cl_nome as Jogador, cl_cpf as Documento, cl_cidade as Cidade, ft_cartao as 'Cartão', " &
            "If(ft_colocacao=0,'',ft_colocacao) as 'Mesa', If(ft_posicao=0,'',ft_posicao) as 'Posição', ft_qtdfichas as 'Qtd. Ficha' FROM fichas_torneio,cartao,cliente,torneio where ft_torneio_id = @torneio_id and ft_cartao = ca_numero and ft_qtdfichas>0 " &
            " and ca_cx_id = @caixa_id and ca_cpf = cl_cpf and ft_torneio_id = tr_id order by ft_qtdfichas desc,cl_nome,ft_cartao;"
        cmd_1.Parameters.AddWithValue("@torneio_id", FrmTorneio.codmat)
        cmd_1.Parameters.AddWithValue("@caixa_id", FrmTorneio.caixa_id)

        ' If the query fails, the message is shown and the unsaved workbook and its Excel process
        ' are closed before leaving.
        Try
            recordset_1 = cmd_1.ExecuteReader
        Catch x As Exception
            MsgBox(x.Message)
            xlWorkBook.Close(False)
            appExcel.Quit()
            Exit Sub
        End Try

        ' j is the last row written; row 4 holds the headers, so the first player lands on row 5.
        j = 4 'inicio da linha
        i = 0

        Dim referencia As Integer = 0

        While recordset_1.Read = True

            ' Fields are reset on each row so a NULL column writes an empty cell instead of the
            ' previous player's value.
            Dim jogador As String = Nothing
            Dim documento As String = Nothing
            Dim cidade As String = Nothing
            Dim cartao As String = Nothing
            Dim mesa As String = Nothing
            Dim posicao As String = Nothing
            Dim qtdfichas As Integer = 0

            If Not IsDBNull(recordset_1.Item("Jogador")) Then
                jogador = recordset_1.Item("Jogador")
            End If
            If Not IsDBNull(recordset_1.Item("Documento")) Then
                documento = recordset_1.Item("Documento")
            End If
            If Not IsDBNull(recordset_1.Item("Cidade")) Then
                cidade = recordset_1.Item("Cidade")
            End If
            If Not IsDBNull(recordset_1.Item("Cartão")) Then
                ' The card number passes through CInt, so it is written as whole-number text.
                cartao = CStr(CInt(recordset_1.Item("Cartão")))
            End If
            If Not IsDBNull(recordset_1.Item("Mesa")) Then
                mesa = recordset_1.Item("Mesa")
            End If

            If Not IsDBNull(recordset_1.Item("Posição")) Then
                posicao = recordset_1.Item("Posição")
            End If

            If Not IsDBNull(recordset_1.Item("Qtd. Ficha")) Then
                ' The text form is converted back to Integer on assignment, since qtdfichas is
                ' declared Integer.
                qtdfichas = CStr(recordset_1.Item("Qtd. Ficha"))
            End If

            ' referencia is the placement: the first row read, which has the most chips, gets "1
            ' º", the next "2 º", and so on.
            referencia = referencia + 1

            j = j + 1
            xlWorkSheet.Cells(j, 1) = CStr(referencia) & " º"
            xlWorkSheet.Cells(j, 2) = jogador
            xlWorkSheet.Cells(j, 3) = documento
            xlWorkSheet.Cells(j, 4) = cidade
            xlWorkSheet.Cells(j, 5) = cartao
            xlWorkSheet.Cells(j, 6) = mesa
            xlWorkSheet.Cells(j, 7) = posicao
            xlWorkSheet.Cells(j, 8) = qtdfichas

            cont += 1
            ' The denominator is the count taken from FrmTorneio.txtCount at the start, not the
            ' number of rows the query returns.
            Frm_Excel.Txt_Linhas.Text = CStr(cont) & " de: " & CStr(dgv_rows)

        End While
        recordset_1.Close()


        With xlWorkSheet
            .Activate()
            ' Freezing below row 4 keeps the title, tournament, date and column headers in view
            ' while scrolling.
            .Application.ActiveWindow.SplitRow = 4
            .Application.ActiveWindow.FreezePanes = True
        End With

        '-----------------------------------------------------------------------------------------------------------------------------------
        dgv_rows = cont + 3

        With xlWorkSheet

            ' After the loop dgv_rows is cont + 3, so dgv_rows + 1 is the last data row: with 10
            ' players it is 14, and the ranges cover the headers on row 4 and the players on rows
            ' 5 to 14.
            .Range("A4:A" & CStr(dgv_rows + 1)).Interior.ColorIndex = 30
            With .Range("A4:A" & CStr(dgv_rows + 1)).Font
                .ColorIndex = 2
                .Size = 15
                .Name = "Arial"
            End With

            With .Range("B4:H" & CStr(dgv_rows + 1)).Font
                .Size = 14
                .Name = "Arial"
            End With

        End With

        '-----bordas------------------------------------------------------------------------------

        Borda_Excel()
        '---------------------------------------------------

        '------------------------------------------------------------------------------------------------------------------------------------
        fileName = Environment.CurrentDirectory
        ' The fixed name means each export replaces the previous one in the working directory.
        fileName += "\relacao_Jogadores_ComFichas.xls"

        Try
            ' File.Delete does nothing when the file is missing and throws when the file is still
            ' held, for example open in Excel, which leads to the prompt below.
            System.IO.File.Delete(fileName)
        Catch ex As Exception
            Dim strMsg As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            ' 20 is Yes/No buttons (4) plus the critical icon (16); 7 is the No answer, which
            ' abandons the export. Yes retries once, and a second failure is reported and exits.
            Dim strStyle As String = 20
            Dim response As Short = MsgBox(strMsg, strStyle)
            If response = vbNo Then
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            Else
                Try
                    System.IO.File.Delete(fileName)
                Catch ex2 As Exception
                    MsgBox("Não foi possível gerar a planilha. " & ex2.Message, MsgBoxStyle.Critical)
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                End Try
            End If
        End Try

        ' Sizing happens after all values and fonts are set, so the widths fit the final content.
        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()

        ' xlExcel8 writes the Excel 97-2003 format that the .xls extension expects.
        xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)

        ' Excel is left running and visible so the user can read the report; this sub does not
        ' close the instance.
        appExcel.Visible = True

    End Sub

    ''' <summary>
    ''' Exports the rows currently in FrmRelatorios.DataGridView12, six columns per row, followed by
    ''' a total row taken from Txt_Total_Cta.
    ''' </summary>
    Public Sub Excel_ConsumoJog()

        Dim cont As Integer = 0

        Frm_Excel.Txt_Linhas.Text = Nothing
        Frm_Excel.Lbl_Tititulo.Text = Nothing
        columna_f = Nothing

        '---------------------------------------------------------------
        dgv_rows = FrmRelatorios.DataGridView12.RowCount + 1

        appExcel = New Excel.Application
        xlWorkBook = appExcel.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets(1)

        Dim total_1 As Decimal = 0
        Dim total_3 As Decimal = 0
        Dim total_7 As Decimal = 0

        With xlWorkSheet

            ' The title is written only when the debt checkbox is ticked; otherwise row 1 stays
            ' styled but empty.
            If FrmRelatorios.Chk_divida_jogadores.Checked = True Then
                .Cells(1, 1) = "RELATÓRIO DE CONSUMO DOS JOGADORES"
                Frm_Excel.Lbl_Tititulo.Text = "RELATÓRIO DE CONSUMO DOS JOGADORES"
            End If


            .Range("A1:F1").Interior.ColorIndex = 30
            With .Range("A1:F1").Font
                .ColorIndex = 2
                .Size = 25
                .Name = "Arial"
            End With

            .Range(.Cells(1, 1), .Cells(1, 6)).Merge()

            .Cells(2, 1) = "Cliente"
            .Cells(2, 2) = "Documento"
            .Cells(2, 3) = "Data"
            .Cells(2, 4) = "Evento"
            .Cells(2, 5) = "Consumo"
            .Cells(2, 6) = "Valor"

            With .Range("A2:F2")
                .Interior.ColorIndex = 2
                With .Font
                    .ColorIndex = 30
                    .Size = 17
                    .Name = "Arial"
                End With
            End With
        End With

        With xlWorkSheet
            .Range(.Cells(1, 1), .Cells(1, 6)).Merge()

            ' Row 2 holds the headers, so j starts there and each grid row is written at j + 1,
            ' with grid row 0 on sheet row 3.
            j = 2
            For i = 0 To FrmRelatorios.DataGridView12.RowCount - 1

                Dim dia, mes, ano As String

                j += 1

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(0).Value
                .Cells(j, 1) = texto

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(1).Value
                .Cells(j, 2) = texto

                texto = Nothing
                Try
                    texto = FrmRelatorios.DataGridView12.Rows(i).Cells(2).Value
                    ' The grid date is read as day/month/year and rewritten as month-day-year. A
                    ' null value, or one without three slash-separated parts, throws inside the
                    ' Try and leaves the date cell empty.
                    dia = Split(texto, "/")(0)
                    mes = Split(texto, "/")(1)
                    ano = Split(texto, "/")(2)
                    .Cells(j, 3) = mes & "-" & dia & "-" & ano
                Catch ex As Exception
                End Try

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(3).Value
                .Cells(j, 4) = texto

                texto = Nothing
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(4).Value
                .Cells(j, 5) = texto

                texto = "0"
                texto = FrmRelatorios.DataGridView12.Rows(i).Cells(5).Value
                ' Formatting with N2 and converting back rounds the value to two decimals, so
                ' 12.345 is written as the number 12.35; a value CDbl cannot parse throws out of
                ' this sub.
                .Cells(j, 6) = CDbl(Format(CDbl(texto), "N2"))
                total_7 = total_7 + texto

                cont += 1
                ' Progress is shown against the grid's row count, which here matches the rows
                ' written.
                Frm_Excel.Txt_Linhas.Text = CStr(cont) & " de: " & CStr(FrmRelatorios.DataGridView12.RowCount)

            Next

        End With
        With xlWorkSheet
            ' The total row leaves one blank row after the data: with 5 grid rows the data ends on
            ' row 7 and the total is on row 9.
            .Cells(j + 2, 3) = "Total :"
            ' The total is read from Txt_Total_Cta and rounded to two decimals the same way as
            ' each value.
            .Cells(j + 2, 6) = CDbl(Format(CDbl(FrmRelatorios.Txt_Total_Cta.Text), "N2"))

            With .Range("A" & CStr(j + 2) & ":" & "F" & CStr(j + 2))
                .Interior.ColorIndex = 30
                With .Font
                    .ColorIndex = 2
                    .Size = 18
                    .Name = "Arial"
                End With
            End With
        End With

        With xlWorkSheet
            .Activate()
            ' Freezing below row 2 keeps the title and column headers visible.
            .Application.ActiveWindow.SplitRow = 2
            .Application.ActiveWindow.FreezePanes = True
        End With

        '-----------------------------------------------------------------------------------------------------------------------------------

        columna_f = "F"

        With xlWorkSheet

            ' dgv_rows is RowCount + 1, so the range ends on the blank row before the total. With
            ' 5 rows, the white fill and black font cover rows 3 to 8 and leave the already styled
            ' total row 9 untouched.
            .Range("A3:" & columna_f & CStr(dgv_rows + 2)).Interior.ColorIndex = 2
            With .Range("A3:" & columna_f & CStr(dgv_rows + 2)).Font
                .ColorIndex = 1
                .Size = 14
                .Name = "Arial"
            End With

        End With

        '-----bordas------------------------------------------------------------------------------

        Borda_Excel()

        '------------------------------------------------------------------------------------------------------------------------------------
        fileName = Environment.CurrentDirectory
        ' The fixed name means each export of this report replaces the previous file in the
        ' working directory.
        fileName += "\relatorio_divida_jogadores.xls"

        Try
            ' Same deletion rule as the player list: No abandons the export, Yes retries once, and
            ' a second failure is reported before Excel is closed.
            System.IO.File.Delete(fileName)
        Catch ex As Exception
            Dim strMsg As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
            Dim strStyle As String = 20
            Dim response As Short = MsgBox(strMsg, strStyle)
            If response = vbNo Then
                xlWorkBook.Close(False)
                appExcel.Quit()
                Exit Sub
            Else
                Try
                    System.IO.File.Delete(fileName)
                Catch ex2 As Exception
                    MsgBox("Não foi possível gerar a planilha. " & ex2.Message, MsgBoxStyle.Critical)
                    xlWorkBook.Close(False)
                    appExcel.Quit()
                    Exit Sub
                End Try
            End If
        End Try

        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.Cells.Rows.AutoFit()
        xlWorkSheet.Cells.Columns.AutoFit()

        ' Saved only after the old file is gone, so SaveAs does not collide with an existing file
        ' of that name.
        xlWorkSheet.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)

        '--------------------------------------------------------------------------------------------------------------------------------
        appExcel.Visible = True

    End Sub



End Module
