Module MetodoLerLogiconINI 'Proximar 3 linhas de codimgo percorre o arquivo Mysql.ini e salva as variaveis  que sao setadas no MetodoConexao.vb 
    Public HostINI As String = Nothing
    Public UsuarioINI As String = Nothing
    Public SenhaINI As String = Nothing
    Public CamBancoINI As String = Nothing
    Public LerAqrINI As Boolean = False
    Public Sub LerMysqlini()
        Call FlushMemory()
        LerAqrINI = False
        Dim objStreamReader As System.IO.StreamReader
        Dim Linha As String
        Try
            objStreamReader = System.IO.File.OpenText("Mysql.ini")
        Catch ex As Exception
            LerAqrINI = False
            Exit Sub
        End Try

        'objStreamReader.ReadLine() é o que Lê realmente 
        ' o arquivo mysql.ini , para fazer é precisso abrir 
        'ele , logo apos ler  tem que ser fechar. 

        HostINI = Nothing
        UsuarioINI = Nothing
        SenhaINI = Nothing
        CamBancoINI = Nothing

        Linha = objStreamReader.ReadLine()
        HostINI = Mid(Linha, InStr(1, Linha, "=") + 1, Len(Linha))

        Linha = objStreamReader.ReadLine()
        UsuarioINI = Mid(Linha, InStr(1, Linha, "=") + 1, Len(Linha))

        Linha = objStreamReader.ReadLine()
        SenhaINI = Mid(Linha, InStr(1, Linha, "=") + 1, Len(Linha))

        Linha = objStreamReader.ReadLine()
        CamBancoINI = Mid(Linha, InStr(1, Linha, "=") + 1, Len(Linha))

        objStreamReader.Close() 'Fecha arquivo , pois  necessario liberar ele .

        LerAqrINI = True

        'variaveis globais
        MetodoConexao.sUsuario = UsuarioINI
        MetodoConexao.sSenha = SenhaINI
        MetodoConexao.sCaminho = CamBancoINI
        MetodoConexao.sNomeServ = HostINI
    End Sub
End Module
