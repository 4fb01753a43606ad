''' <summary>
''' Opens a help link chosen by the shared MODULO value, which must be set before AJUDA runs. The
''' links come from three lines of lib\Ajuda in a fixed order (TORNEIO=, BAR=, TELAO=). Read errors
''' are ignored, any missing link falls back to a built-in one, and an unmatched MODULO opens
''' nothing.
''' </summary>
Module MetodoAJUDA
    Public MODULO As String = Nothing

    Public Sub AJUDA()
        Dim arquivo As IO.StreamReader = Nothing
        Dim TorneioAJUDA As String = Nothing
        Dim BarAJUDA As String = Nothing
        Dim TelaoAJUDA As String = Nothing

        Try
            arquivo = IO.File.OpenText("lib\Ajuda")
            ' If a line lacks its prefix, index (1) throws, so this link and every later one stay
            ' Nothing. VB treats Nothing = "" as True, so the defaults below fill them in.
            TorneioAJUDA = Split(arquivo.ReadLine, "TORNEIO=")(1)
            BarAJUDA = Split(arquivo.ReadLine, "BAR=")(1)
            TelaoAJUDA = Split(arquivo.ReadLine, "TELAO=")(1)

        Catch ex As Exception
        Finally
            If arquivo IsNot Nothing Then arquivo.Close()
        End Try

        'CASO NÃO TENHA O ARQUIVO    
        If TorneioAJUDA = "" Then
            TorneioAJUDA = "https://videos.example/ajuda/torneio"
        End If
        If BarAJUDA = "" Then
            BarAJUDA = "https://videos.example/ajuda/bar"
        End If
        If TelaoAJUDA = "" Then
            TelaoAJUDA = "https://videos.example/ajuda/telao"
        End If

        Try
            If MODULO = "TORNEIO" Then
                Process.Start(TorneioAJUDA)
            ElseIf MODULO = "BAR" Then
                Process.Start(BarAJUDA)
            ElseIf MODULO = "TELAO" Then
                Process.Start(TelaoAJUDA)
            End If

        Catch ex As Exception
        End Try

    End Sub

    End Module
