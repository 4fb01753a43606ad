Imports System.IO
Module MetodoLerLogiconINI

    'cria as variaveis de acesso
    Public HostINI As String = Nothing
    Public porta As String = Nothing
    Public UsuarioINI As String = Nothing
    Public SenhaINI As String = Nothing
    Public CamBancoINI As String = Nothing
    Public LerAqrINI As Boolean = False

    Public Sub LerMysqlini()
        'varável para armazenar
        Dim sLinha As String
        MemoryManagement.FlushMemory()
        LerAqrINI = False

        Dim fs As StreamReader

        'tenta ler o arquivo mysql, caso não tenha, retorna vazio
        Try
            fs = File.OpenText("Mysql.ini")
        Catch ex As Exception
            'ERRO AO LER ARQUIVO
            LerAqrINI = False
            Exit Sub
        End Try

        'limpa a variavel
        HostINI = Nothing
        UsuarioINI = Nothing
        SenhaINI = Nothing
        CamBancoINI = Nothing

        sLinha = fs.ReadLine
        If sLinha Is Nothing Then
            fs.Close()
            LerAqrINI = False
            Exit Sub
        End If

        ' The first line is expected as key=host;port. For example, "server=db;3307" gives porta
        ' "3307" and host "db".
        Dim array As String() = sLinha.Split(";")

        'verifica se o host tem porta
        Try
            ' With no ";" there is one element, so this throws and the default port applies.
            porta = array(1)
            sLinha = sLinha.Replace(";" & porta, "")
        Catch ex As Exception
            'DEFINE O MYSQL PADRAO
            porta = 3306
        End Try
        HostINI = Mid(sLinha, InStr(1, sLinha, "=", CompareMethod.Binary) + 1, Len(sLinha))
        sLinha = fs.ReadLine
        UsuarioINI = Mid(sLinha, InStr(1, sLinha, "=", CompareMethod.Binary) + 1, Len(sLinha))
        sLinha = fs.ReadLine
        SenhaINI = Mid(sLinha, InStr(1, sLinha, "=", CompareMethod.Binary) + 1, Len(sLinha))
        sLinha = fs.ReadLine
        CamBancoINI = Mid(sLinha, InStr(1, sLinha, "=", CompareMethod.Binary) + 1, Len(sLinha))
        fs.Close()
        ' Set only after host, user, password and database are read, in that fixed order.
        LerAqrINI = True

        'DEFINE A CLASSE MetodoConexao COM OS VALORES DO INI
        MetodoConexao.sUsuario = UsuarioINI
        MetodoConexao.sSenha = SenhaINI
        MetodoConexao.sCaminho = CamBancoINI
        MetodoConexao.sNomeServ = HostINI


    End Sub
End Module
