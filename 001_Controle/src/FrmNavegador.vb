Imports System.IO

''' <summary>
''' The main window's web browser, an MDI child opened at start and from Ferramentas - Navegador.
''' ComboBox1 holds the address; its list is mysql.ini's URL= lines (the home and maps pages FrmADMIN
''' writes), and the first of them opens with the form.
''' </summary>
Public Class FrmNavegador

    Private Sub FrmNavegador_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = FrmAccessoSist.BackColor
        ComboBox1.Items.Clear()
        Try
            For Each linha As String In File.ReadAllLines("mysql.ini")
                If linha.StartsWith("URL=") Then ComboBox1.Items.Add(Mid(linha, 5))
            Next
        Catch ex As Exception
        End Try
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Navegar()
        If Trim(ComboBox1.Text) = Nothing Then Exit Sub
        Try
            WebBrowser1.Navigate(ComboBox1.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Navegar()
    End Sub

    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Navegar()
        End If
    End Sub
End Class
