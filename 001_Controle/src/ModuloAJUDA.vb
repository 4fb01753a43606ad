Imports System.IO
Module ModuloAJUDA
    Public MODULO As String = String.Empty
    Sub AJUDA()

        Dim arquivo As StreamReader = Nothing
        Dim TorneioAJUDA As String = Nothing
        Dim BarAJUDA As String = Nothing

        Try
            arquivo = File.OpenText("lib\Ajuda")
            TorneioAJUDA = Split(arquivo.ReadLine, "TORNEIO=")(1)
            BarAJUDA = Split(arquivo.ReadLine, "BAR=")(1)

        Catch ex As Exception
        Finally
            If arquivo IsNot Nothing Then arquivo.Dispose()
        End Try

        If TorneioAJUDA = Nothing Then 'Se Não Achar no arquivo Ajuda Salva o link Padrão abaixo
            TorneioAJUDA = "https://videos.example/ajuda/torneio"
        End If
        If BarAJUDA = Nothing Then 'Se Não Achar no arquivo Ajuda Salva o link Padrão abaixo
            BarAJUDA = "https://videos.example/ajuda/bar"
        End If


        Try
            If MODULO = "TORNEIO" Then
                System.Diagnostics.Process.Start(TorneioAJUDA) 'Abre o Video Ajudar
            ElseIf MODULO = "BAR" Then
                System.Diagnostics.Process.Start(BarAJUDA)
            End If
        Catch ex As Exception

        End Try


    End Sub

End Module
