Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Public Class Frm_Siste_fonte
    Private Sub Frm_Siste_fonte_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Adicionando tamanhos das fontes
        Dim Tamanho As Byte = 8
        Dim Item_tamanho_atual As Integer
        Dim Item_selecionado_tamanho As Integer

        ' Sizes run 8, 10, ..., 24, nine entries in all, which fit in a Byte.
        Do
            ComboBox1.Items.Add(Tamanho)
            ' A match stores the index to preselect; otherwise it stays 0, selecting size 8.
            If Tamanho = Item_selecionado_tamanho Then
                'Guardando o item atual
                Item_tamanho_atual = ComboBox1.Items.Count - 1
            End If
            Tamanho += 2
        Loop Until Tamanho > 24
        'trytc catch Acrescentado devido a um bugo permitido no programa screem.net
        Try
            'definindo item selecionado tamanho
            ComboBox1.SelectedIndex = Item_tamanho_atual
        Catch ex As Exception
            ' Falls back to the last size, 24.
            ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
        End Try

        'Adicionando nome das fontes
        For Each FonteDisponivel As FontFamily In FontFamily.Families
            CombPolice.Items.Add(FonteDisponivel.Name)
        Next

        'Definindo item selecionado nome fonte
        Try
            CombPolice.SelectedIndex = Item_tamanho_atual
        Catch ex As Exception
            CombPolice.SelectedIndex = If(CombPolice.Items.Count > 0, 0, -1)
        End Try
    End Sub

End Class
