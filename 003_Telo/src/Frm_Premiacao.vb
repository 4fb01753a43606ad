' Fills the list box with column A of the first worksheet of a fixed workbook, read through Excel
' automation when the button is clicked.
Imports System.Drawing.Drawing2D

Public Class Frm_Premiacao
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'Carregando planilha excel
        Dim Aplicacao = CreateObject("Excel.Application")
        Dim Planilha = Aplicacao.Workbooks.Open("C:\Users\Suporte\Desktop\Teste_excel_para_listbx.xlsx")
        Dim Aba = Planilha.Worksheets(1)

        'Lendo planlha e adicionando ao listbox
        ListBox1.Items.Clear()
        ' Reads up to the last used row: a used range starting at row 3 with 5 rows gives linha 0
        ' to 6, cells A1 to A7.
        For linha As Integer = 0 To Aba.UsedRange.Row + Aba.UsedRange.Rows.Count - 2
            Dim Celula As String = "A" & Convert.ToString(linha + 1)
            Celula = Aba.Range(Celula).Value

            ' Reading stops at the first blank cell, so values below a gap are not listed.
            If Celula = "" Then
                Exit For

            End If

            ListBox1.Items.Add(Celula)
        Next

        'Fechando planilha excel
        Aplicacao.Quit()
    End Sub
End Class
