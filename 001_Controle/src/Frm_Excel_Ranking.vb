' Exports the rows of the MySQL ranking table into a new Excel workbook, either with every column
' except CPF (analytic) or with only id, player and total (synthetic), then saves it as an .xls
' file in the current directory and shows it. Picking one of the two radio buttons sets the table
' name and the mode flag and runs GerarPlanilhasExcel. That method queries the table structure,
' then the row count, then the data, in that order, and writes headers, rows, title and borders
' through the interop objects held in fields. While the first data row is written, ver_coluna and
' Main turn each column into its sheet letter and leave the last one in ultima_letra for the later
' formatting ranges. The totals helpers build SUM formulas from those same shared letter fields.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Globalization
Imports System.Threading
Imports Microsoft.Office.Interop
Public Class Frm_Excel_Ranking
  Dim colunas As Integer = 0
  Dim appExcel As Microsoft.Office.Interop.Excel.Application = Nothing
  Private wbk As Microsoft.Office.Interop.Excel.Workbook = Nothing
  Private wks As Microsoft.Office.Interop.Excel.Worksheet = Nothing
  Dim xlApp As Excel.Application = Nothing
  Dim xlWorkBook As Excel.Workbook = Nothing
  Dim xlWorkSheet As Excel.Worksheet = Nothing
  Dim rng As Excel.Range = Nothing
  Dim fileName As String = String.Empty
  Dim Rx As String = String.Empty
  Dim ssql As String = String.Empty
  Dim tabela As String = String.Empty
  Dim linhas As Integer = 0
  Dim ult_linhas As Integer = 0
  ''' <summary>
  ''' Holds the table's row count plus one, as text. Visual Basic converts it to a number when it is
  ''' added to, so with 10 rows it holds "11" and numero_linhas + 1 gives 12, the last data row.
  ''' </summary>
  Dim numero_linhas As String = String.Empty
  Dim coluna As String = String.Empty
  Dim letra As String = String.Empty
  ''' <summary>
  ''' Prefix letter that Main puts before the next generated letter. totais_finais, anterior and
  ''' Main1 also reassign it.
  ''' </summary>
  Dim letra_ant As String = String.Empty
  Dim letra_receber As String = String.Empty
  ''' <summary>
  ''' Letter of the last column that ver_coluna handled. Every full-width formatting range below
  ''' ends at this letter.
  ''' </summary>
  Dim ultima_letra As String = String.Empty
  Dim numero As Integer = 0
  ''' <summary>
  ''' Letters of columns whose type starts with "dec", stored by Main at index contador.
  ''' totais_finais reads them back and skips empty slots.
  ''' </summary>
  Dim col_excel(50000) As String
  ''' <summary>
  ''' Row numbers that totais_finais joins into a SUM list. Reading stops at the first empty entry.
  ''' </summary>
  Dim tot_excel(5000) As String
  Dim tot_exceld(5000) As String
  Dim contador As Integer = 0
  ''' <summary>
  ''' Counts finished blocks of 26 letters. w_contador counts the letters within the current block.
  ''' </summary>
  Dim ocorencias As Integer = 0
  Dim w_contador As Integer = 0
  Dim col As Integer = 1
  Dim w_descricao As String = String.Empty
  Dim w_tot As String = String.Empty
  Dim w_totant As String = String.Empty
  ''' <summary>
  ''' Scratch string shared between methods. It holds a cell value, then the column type that
  ''' ver_coluna and Main inspect.
  ''' </summary>
  Dim teste As String = String.Empty
  Dim numero_coluna As Integer = 0
  Dim pri_total As Integer = 0
  Dim linha_d As String = String.Empty
  Dim EMPRESA As String = String.Empty
  Dim cor As Integer = 0
  ''' <summary>
  ''' 0 gives the analytic export of all columns, 1 gives the three-column synthetic export. The
  ''' radio button handlers set it.
  ''' </summary>
  Dim sintetico As Integer = 0
  ''' <summary>
  ''' Clears both options so the first click raises exactly one CheckedChanged handler. Keeps the
  ''' command line in EMPRESA and opens the local MySQL connection when ConectarLocal reports no
  ''' connection.
  ''' </summary>
  Private Sub Frm_Excel_Ranking_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Rdb_Excel_Analitico.Checked = False
    Me.Rdb_Excel_Sintetico.Checked = False
    EMPRESA = Microsoft.VisualBasic.Command()
    If ConectarLocal = False Then
      MysqlLocalConexao()
    End If
    Me.WindowState = FormWindowState.Normal
    Me.Text = "Exportar para Excel"
    Me.Show()
      Refresh()
    End Sub
    ''' <summary>
    ''' Builds the whole workbook in a hidden Excel instance and needs tabela, sintetico and a
    ''' usable connection set first. On success Excel is made visible with the saved file; if saving
    ''' fails, the user may retry once before the workbook is discarded.
    ''' </summary>
    Sub GerarPlanilhasExcel()


    ' Switching the thread to en-US makes the "N0" format below group thousands with commas, so
    ' 12345 is written as "12,345". The option handlers below give the culture back afterwards.
    Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")

    appExcel = New Microsoft.Office.Interop.Excel.Application
    appExcel.Visible = False
    wbk = appExcel.Workbooks.Add()
    wks = wbk.Worksheets(1)
    wks.Name = "Plan1"
    rng = wks.Range("A2:I4001")

    Dim command As MySqlCommand
    Dim reader As MySqlDataReader

      command = connection.CreateCommand()
      ' A MySQL connection allows only one open reader, and none of the readers here is closed, so
      ' the connection is closed and reopened before every ExecuteReader.
      connection.Close()
      connection.Open()
      ' "desc" returns one row per table column with its Field and Type. These become the header
      ' text and the type that is later checked for "dec".
      command.CommandText = "desc " & tabela
      reader = command.ExecuteReader
      linhas = 1
      colunas = 1
      colunas += 1
      colunas += 1
      linhas = 2
      colunas = 1
      ' Holds False (zero) and never changes, so every loop below ends only through Exit Do.
      Dim coluna_fim As Integer = False
      Dim tabela_colunas(1000) As String
      numero_coluna = 0
      Dim tabela_tipo(1000) As String
      col = 1
      ' Analytic headers go in row 2 in table order, skipping CPF. tabela_colunas and tabela_tipo
      ' are filled from index 1 so each index equals its sheet column. Underscores become spaces
      ' only in the header, so total_geral is shown as "total geral" while the real name is kept
      ' for reading values.
      If sintetico = 0 Then
      Do While coluna_fim = False
        If reader.Read() = True Then
         
          teste = reader("Field")
          If Trim(teste) <> "CPF" Then
            tabela_colunas(col) = teste
            teste = reader("type")
            tabela_tipo(col) = teste
            Dim campo As String = tabela_colunas(col)
            Try
              Dim campo1() As String = tabela_colunas(col).Split("_")
              campo = Replace(tabela_colunas(col), "_", " ")
            Catch ex As Exception
            End Try
            wks.Cells(linhas, col).Value = campo
            col += 1
            numero_coluna += 1
          End If
        Else
          Exit Do
        End If
      Loop
      End If

      ' Synthetic headers are fixed and stored from index 0, which is why the data loop reads
      ' names with col - 1.
      If sintetico = 1 Then
        tabela_colunas(0) = "id"
        tabela_tipo(0) = "varchar"
        wks.Cells(linhas, 1).Value = tabela_colunas(0)
        tabela_colunas(1) = "Jogador"
        tabela_tipo(1) = "varchar"
        wks.Cells(linhas, 2).Value = tabela_colunas(1)
        tabela_colunas(2) = "Total"
        tabela_tipo(2) = "decr"
        wks.Cells(linhas, 3).Value = tabela_colunas(2)
        numero_coluna = 3
      End If
      connection.Close()

      connection.Open()
    If tabela = "rank" Then
      command.CommandText = "select distinct count(id) as numero_linhas from " & tabela
    End If
      reader = command.ExecuteReader
      linhas = 2
      col = 1
      If reader.Read() = True Then
        numero_linhas = reader("numero_linhas")
      End If
      ' A count of 10 becomes "11" here. The data then occupies rows 3 to numero_linhas + 1, which
      ' is row 12.
      numero_linhas += 1
      ult_linhas = 2
      connection.Close()
      connection.Open()
    If tabela = "rank" Then
      command.CommandText = "select * from " & tabela & " order by total desc,jogador"
    End If
    ' Replaces the query set just above, selecting only the three columns named in the synthetic
    ' headers.
    If sintetico = 1 Then
      command.CommandText = "select id,jogador,total from " & tabela & " order by total desc,jogador"
    End If
      reader = command.ExecuteReader
      linhas = 3
      col = 1
      pri_total = 0
    Dim entrou As Integer = 0
    contador = 0
    Dim cont_linha As Integer = 0
      ' Each result row goes to the next sheet row starting at row 3. The inner loop walks columns
      ' 1 to numero_coluna.
      Do While coluna_fim = False
        If reader.Read() = True Then
          cont_linha += 1
          Do While coluna_fim = False
            If sintetico = 1 Then
              teste = reader(tabela_colunas(col - 1))
            Else
              teste = reader(tabela_colunas(col))
            End If
          ' The first column shows the row's position in the order by total descending, not the
          ' stored id, so the third row read shows 3.
          If tabela = "rank" And col = 1 Then
            teste = cont_linha
          End If
          ' Columns after the second go through CInt and are written as "N0" text, which under
          ' en-US turns 12345 into "12,345".
          If col > 2 Then
            wks.Cells(linhas, col).Value = Format(CInt(teste), "N0")
          Else
            wks.Cells(linhas, col).Value = teste
          End If
          teste = tabela_tipo(col)

          ' Column letters are worked out only while the first row is written, so ver_coluna runs
          ' once per column. entrou is set once that row is done.
          If entrou = 0 Then
            ver_coluna()
          End If
          col += 1
          If col > numero_coluna Then
            Exit Do
          End If
        Loop
          col = 1
      Else
        Exit Do
      End If
      entrou = 1

      linhas += 1
      ' Shows progress, for example "5 de: 11".
      Txt_Linhas.Text = linhas & " de: " & numero_linhas
      Txt_Linhas.Refresh()
      w_totant = w_tot
    Loop
      ' In synthetic mode the third type slot read in the loop is empty, so ver_coluna skipped
      ' that column. Calling it again with the non-blank row count advances the letter to C, so
      ' ultima_letra covers all three columns; with no rows it only reaches A.
      If sintetico = 1 Then
        teste = cont_linha
        ver_coluna()
      End If

    With wks
      ' The title is the ranking chosen on FrmRelatorios, uppercased and cut at its first hyphen,
      ' so "x-y" gives "X".
      wks.Cells(1, 1) = "RELATÓRIO " & Split(FrmRelatorios.Cbo_Id_ranking.Text.ToUpper, "-")(0) & ""
      If sintetico = 1 Then
        With .Range("A1:" & ultima_letra & "1")
          .Interior.ColorIndex = 30
          With .Font
            .ColorIndex = 2
            .Size = 25
            .Name = "Arial"
          End With
        End With
      Else
        With .Range("A1:" & ultima_letra & "1")
          .Interior.ColorIndex = 30
          With .Font
            .ColorIndex = 2
            .Size = 25
            .Name = "Arial"
          End With
        End With
      End If
      ' Merges row 1 across the used columns so the title spans the table.
      wks.Range(wks.Cells(1, 1), wks.Cells(1, numero_coluna)).Merge()
      ' After the loop, linhas is one past the last data row, so this range also takes in one
      ' blank row below.
      With .Range("A2:" & ultima_letra & linhas)
        .Interior.ColorIndex = 2
        With .Font
          .ColorIndex = 1
          .Size = 14
          .Name = "Arial"
        End With
      End With
      ' Borders run from header row 2 to numero_linhas + 1, the last data row. The left edge is a
      ' double line and the other edges are single lines.
      With .Range("A2:" & ultima_letra & (numero_linhas + 1))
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
      .Columns("A:" & ultima_letra).EntireColumn.AutoFit()
    End With
    ' "Posições" is used when CodigoEmp equals CodEmpSyvoVo or is positive; otherwise
    ' "Colocações".
    If CodigoEmp = CodEmpSyvoVo Or CodigoEmp > 0 Then
      wks.Cells(2, 1) = "Posições"
    Else
      wks.Cells(2, 1) = "Colocações"
    End If
    ' The order matters: column A is styled first, then row 2, then the last column. As a result
    ' A2 ends white with coloured text, and the last header cell ends coloured with white text.
    With wks.Range("A2:A" & (numero_linhas + 1))
      .Interior.ColorIndex = 30
      With .Font
        .ColorIndex = 2
        .Size = 17
        .Name = "Arial"
      End With
    End With
    wks.Cells(2, 2) = "Jogadores"
    With wks.Range("A2:" & ultima_letra & "2")
      .Interior.ColorIndex = 2
      With .Font
        .ColorIndex = 30
        .Size = 17
        .Name = "Arial"
      End With
    End With
    ' numero_coluna is also the index of the last column, so "TOTAL" lands in the header of
    ' ultima_letra.
    wks.Cells(2, numero_coluna) = "TOTAL"
    With wks.Range(ultima_letra & "2:" & ultima_letra & (numero_linhas + 1))
      .Interior.ColorIndex = 30
      With .Font
        .ColorIndex = 2
        .Size = 17
        .Name = "Arial"
      End With
    End With
    wks.Cells.EntireColumn.AutoFit()
    ' The file goes to the process's current directory under a name chosen by mode. xlExcel8 is
    ' the Excel 97-2003 .xls format.
    fileName = Environment.CurrentDirectory
    If sintetico = 0 Then
      fileName = System.IO.Path.Combine(fileName, "ranking_Análitico.xls")
    Else
      fileName = System.IO.Path.Combine(fileName, "ranking_Sintético.xls")
    End If

    ' If saving fails, the message asks the user to close an open spreadsheet. No closes the
    ' workbook unsaved and quits Excel. Yes retries once, and a second failure also closes and
    ' quits.
    Try
      wks.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)
    Catch ex As Exception
      Dim informacao_crm As String = "Já existe uma planilha de excel aberta neste computador. Favor fechá-la para que o sistema gere uma nova planilha."
      Dim buttonType_crm As String = MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1
      Dim result_crm As Short = MsgBox(informacao_crm, buttonType_crm)

      If result_crm = MsgBoxResult.No Then
        wbk.Close(False)
        appExcel.Quit()
        Exit Sub
      Else
        Try
          wks.SaveAs(fileName, Excel.XlFileFormat.xlExcel8)
        Catch ex1 As Exception
          wbk.Close(False)
          appExcel.Quit()
          Exit Sub
        End Try
      End If
    End Try
    appExcel.Visible = True
    GoTo final
final:
    Me.Close()
  End Sub
  ''' <summary>
  ''' Writes a "Total Geral" row at row linhas. For each letter stored in col_excel, it builds a SUM
  ''' over that column at the rows listed in tot_excel; letter "E" with tot_excel {"5","9",""} gives
  ''' "=sum(E5,E9)". The formula goes to column i + 1 with a two-decimal format.
  ''' </summary>
  Private Sub totais_finais()
    With wks
        .Range("C" & linhas & ":" & "C" & linhas).Interior.ColorIndex = 16
        With .Range("C" & linhas & ":" & "C" & linhas).Font
          .ColorIndex = 1
          .Size = 8
          .Name = "Tahoma"
          .Bold = False
        End With
    wks.Cells(linhas, 3).Value = "Total Geral"
      letra_ant = Nothing
      For i As Integer = 0 To numero_coluna
        letra = col_excel(i)
        If letra <> "" Then
          With .Range(letra & linhas & ":" & letra & linhas).Interior
            .ColorIndex = 16
          End With
          With .Range(letra & linhas & ":" & letra & linhas).Font
            .ColorIndex = 1
            .Size = 8
            .Name = "Tahoma"
            .Bold = False
          End With
          Dim indice As Integer = 0
          teste = ""

          ' A comma is added only when the next entry is non-empty, so the list never ends with a
          ' comma.
          For indice = 0 To numero_linhas
            If tot_excel(indice) = "" Then
              Exit For

            End If
            If tot_excel(indice + 1) = "" Then
              teste = teste & letra & tot_excel(indice)
            Else
              teste = teste & letra & tot_excel(indice) & ","
            End If

          Next
            If letra_ant <> "" Then
              teste = "=sum(" & teste & ")"
            Else
              teste = "=sum(" & teste & ")"
            End If
            wks.Cells(linhas, i + 1).Value = teste
            wks.Cells(linhas, i + 1).NumberFormat = "#,##0.00"
          End If
          letra_ant = letra
        Next
    End With
  End Sub
  ''' <summary>
  ''' Reads the column type from teste; a blank type gets no letter. Otherwise Main advances the
  ''' letter, and types starting with "dec" get a two-decimal format from row 1 to numero_linhas +
  ''' 10. A type shorter than three characters throws in Substring, and the empty Catch ignores it.
  ''' </summary>
  Private Sub ver_coluna()
    If Trim(teste) = Nothing Then
      Exit Sub
    End If
    Main()
    Try
      If teste.Substring(0, 3) = "dec" Then
        wks.Range(letra & "1:" & letra & (numero_linhas + 10)).NumberFormat = "#,##0.00"
      End If
    Catch ex As Exception
    End Try
    ultima_letra = letra
  End Sub

  ''' <summary>
  ''' Advances the letter counter and builds letra: calls 1 to 26 give A to Z, the 27th resets
  ''' w_contador to 1 and sets letra_ant to "A" to give "AA", and the 53rd gives "BA". The row 1
  ''' cell styled here is restyled later for the title.
  ''' </summary>
  Sub Main()
    w_contador += 1
    If w_contador > 26 Then
      w_contador = 1
      ocorencias += 1
      numero = ocorencias + 64
      letra_ant = Chr(numero)
    End If
    numero = w_contador + 64
    letra = letra_ant & Chr(numero)
    Try
      If teste.Substring(0, 3) = "dec" Then
        col_excel(contador) = letra
      End If
    Catch ex As Exception
    End Try

    contador += 1
    With wks.Range(letra & "1:" & letra & "1")
      .Interior.ColorIndex = 16
      With .Font
        .ColorIndex = 1
        .Size = 8
        .Name = "Tahoma"
        .Bold = False
      End With
    End With

  End Sub

  ''' <summary>
  ''' Maps col to a letter in ranges of 26: 1–26 give one letter, 27–52 add prefix "A", and so on up
  ''' to 157–182 with "F". For example, col 30 gives 30 − 26 + 64 = 68, which is "AD". Outside
  ''' 1..182, letra keeps its previous value.
  ''' </summary>
  Sub anterior()
    If col < 27 Then
      numero = col + 64
      letra = Chr(numero)
    End If
    If col > 26 And col < 53 Then
      numero = col - 26 + 64
      letra = "A" & Chr(numero)
    End If
    If col > 52 And col < 79 Then
      numero = col - 52 + 64
      letra = "B" & Chr(numero)
    End If
    If col > 78 And col < 105 Then
      numero = col - 78 + 64
      letra = "C" & Chr(numero)
    End If
    If col > 104 And col < 131 Then
      numero = col - 104 + 64
      letra = "D" & Chr(numero)
    End If
    If col > 130 And col < 157 Then
      numero = col - 130 + 64
      letra = "E" & Chr(numero)
    End If
    If col > 156 And col < 183 Then
      numero = col - 156 + 64
      letra = "F" & Chr(numero)
    End If
    With wks
      ' The totals row sits just below the data at row numero_linhas + 1. When letra_ant holds a
      ' letter, the previous column's total is added to give a running total, so numero_linhas
      ' "11" with letra "D" and letra_ant "C" gives "=sum(D2: D11)+C12".
      wks.Cells(numero_linhas + 1, 3).Value = "Total Geral"
      If Trim(letra_ant) <> Nothing Then
        wks.Cells(numero_linhas + 1, col).Value = "=sum(" & letra & "2: " & letra & numero_linhas & ")+" & letra_ant & (numero_linhas + 1)
      Else
        wks.Cells(numero_linhas + 1, col).Value = "=sum(" & letra & "2: " & letra & numero_linhas & ")"
      End If
      With .Range(letra & "1:" & letra & "1")
        .Interior.ColorIndex = 16
        With .Font
          .ColorIndex = 1
          .Size = 8
          .Name = "Tahoma"
          .Bold = False
        End With
      End With
    End With
    ' Gives header cells A1, B1 and C1 the same small grey style.
    coluna = "A"
    With wks.Range(coluna & "1:" & coluna & "1")
      .Interior.ColorIndex = 16
      With .Font
        .ColorIndex = 1
        .Size = 8
        .Name = "Tahoma"
        .Bold = False
      End With
    End With
    coluna = "B"
    With wks.Range(coluna & "1:" & coluna & "1")
      .Interior.ColorIndex = 16
      With .Font
        .ColorIndex = 1
        .Size = 8
        .Name = "Tahoma"
        .Bold = False
      End With
    End With
    coluna = "C"
    With wks.Range(coluna & "1:" & coluna & "1")
      .Interior.ColorIndex = 16
      With .Font
        .ColorIndex = 1
        .Size = 8
        .Name = "Tahoma"
        .Bold = False
      End With
    End With
  End Sub
  ''' <summary>
  ''' Writes the same chained column total as anterior, with its own letter mapping: col above 26
  ''' gets an "A" prefix, while col up to 26 gets one letter and puts "Total Geral" in column B.
  ''' Setting letra_ant at the end makes the next call add this column's total.
  ''' </summary>
  Sub Main1()
    If col > 26 Then
      numero = col - 26 + 64
      letra = "A" & Chr(numero)
      With wks
        wks.Cells(numero_linhas + 1, 3).Value = "Total Geral"
        If letra_ant <> "" Then
          wks.Cells(numero_linhas + 1, col).Value = "=sum(" & letra & "2: " & letra & numero_linhas & ")+" & letra_ant & (numero_linhas + 1)
        Else
          wks.Cells(numero_linhas + 1, col).Value = "=sum(" & letra & "2: " & letra & numero_linhas & ")"
        End If
      End With
    Else
      If col > 52 Then
        letra = "B" & Chr(numero)

      Else
        If col > 104 Then
          letra = "C" & Chr(numero)
        Else
          If col > 157 Then
            letra = "C" & Chr(numero)
          Else
            numero = col + 64
            letra = Chr(numero)
            With wks

              wks.Cells(numero_linhas + 1, 2).Value = "Total Geral"
              If letra_ant <> "" Then
                wks.Cells(numero_linhas + 1, col).Value = "=sum(" & letra & "2: " & letra & numero_linhas & ")+" & letra_ant & (numero_linhas + 1)
              Else
                wks.Cells(numero_linhas + 1, col).Value = "=sum(" & letra & "2: " & letra & numero_linhas & ")"
              End If

            End With
          End If
        End If
      End If
    End If
    letra_ant = letra
  End Sub

  ''' <summary>
  ''' Keeps the caller's culture and restores it after the export, because GerarPlanilhasExcel
  ''' switches it to en-US. The form then closes, so only the first choice runs.
  ''' </summary>
  Private Sub Rdb_Excel_Analitico_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Excel_Analitico.CheckedChanged
    tabela = "rank"
    sintetico = 0
    Dim cultura = Thread.CurrentThread.CurrentCulture
    GerarPlanilhasExcel()
    Thread.CurrentThread.CurrentCulture = cultura
    Me.Close()
  End Sub

  ''' <summary>
  ''' Same sequence as the analytic option, with sintetico set to 1 for the three-column export.
  ''' </summary>
  Private Sub Rdb_Excel_Sintetico_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Excel_Sintetico.CheckedChanged
    tabela = "rank"
    sintetico = 1
    Dim cultura = Thread.CurrentThread.CurrentCulture
    GerarPlanilhasExcel()
    Thread.CurrentThread.CurrentCulture = cultura
    Me.Close()
  End Sub

  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Btn_Fechar.Click
    Me.Close()
  End Sub
End Class
