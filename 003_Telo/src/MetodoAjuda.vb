Module MetodoAJUDA
    Public MODULO As String = Nothing

    Public Sub AJUDA()
        Dim msAjuda As IO.StreamReader = Nothing
        Dim youTorneio As String = Nothing
        Dim youBar As String = Nothing
        Dim youTelao As String = Nothing

        Try
            msAjuda = IO.File.OpenText("lib\Ajuda")
            ' Lines must come in the order TORNEIO, BAR, TELAO. A line without its key makes index
            ' 1 throw, which skips the remaining lines.
            youTorneio = Split(msAjuda.ReadLine, "TORNEIO=")(1)
            youBar = Split(msAjuda.ReadLine, "BAR=")(1)
            youTelao = Split(msAjuda.ReadLine, "TELAO=")(1)

        Catch ex As Exception
        Finally
            If msAjuda IsNot Nothing Then msAjuda.Close()
        End Try

        'CASO NÃO TENHA O ARQUIVO    
        If youTorneio = "" Then
            ' Nothing also equals "" here, so missing or unread entries get this default.
            youTorneio = "https://videos.example/ajuda/torneio"
        End If
        If youBar = "" Then
            youBar = "https://videos.example/ajuda/bar"
        End If
        If youTelao = "" Then
            youTelao = "https://videos.example/ajuda/telao"
        End If

        Try
            If MODULO = "TORNEIO" Then
                Process.Start(youTorneio)
            ElseIf MODULO = "BAR" Then
                Process.Start(youBar)
            ElseIf MODULO = "TELAO" Then
                Process.Start(youTelao)
            End If

        Catch ex As Exception
        End Try

    End Sub

    End Module
