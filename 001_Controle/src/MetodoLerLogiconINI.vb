Imports System.IO
Imports System.Drawing.Printing
Module MetodoLerLogiconINI
    Public HostINI As String = String.Empty
    Public UsuarioINI As String = String.Empty
    Public SenhaINI As String = String.Empty
    Public CamBancoINI As String = String.Empty
    Public LerAqrINI As Boolean = False

    ''' <summary>
    ''' Reads the first four lines of Mysql.ini in a fixed order into HostINI, UsuarioINI, SenhaINI
    ''' and CamBancoINI, so the file's line order matters and its key names do not.
    ''' </summary>
    Public Sub LerMysqlini()
        Call FlushMemory() 'Aki temos a função que fará a limpeza
        LerAqrINI = False
        Dim streamReader As StreamReader = Nothing
        Dim line As String = Nothing

        Try
            ' The relative name is resolved against the current directory. If opening fails, the
            ' sub exits before the reset below, so the previous values stay as they were.
            streamReader = File.OpenText("Mysql.ini")
        Catch ex As Exception
            LerAqrINI = False
            Exit Sub
        End Try

        HostINI = Nothing
        UsuarioINI = Nothing
        SenhaINI = Nothing
        CamBancoINI = Nothing
        line = streamReader.ReadLine
        ' Keeps the text after the first "=": for "host=db1", InStr returns 5 and Mid$ starts at
        ' 6, giving "db1". A line with no "=" gives InStr 0, so the whole line is kept.
        HostINI = Mid$(line, InStr(1, line, "=") + 1, Len(line))

        line = streamReader.ReadLine
        UsuarioINI = Mid$(line, InStr(1, line, "=") + 1, Len(line))


        line = streamReader.ReadLine
        SenhaINI = Mid$(line, InStr(1, line, "=") + 1, Len(line))

        line = streamReader.ReadLine
        CamBancoINI = Mid$(line, InStr(1, line, "=") + 1, Len(line))
        streamReader.Close()
        ' LerAqrINI becomes True only here, after all four lines have been read.
        LerAqrINI = True
        sUsuario = UsuarioINI
        sSenha = SenhaINI
        sCaminho = CamBancoINI
        sNomeServ = HostINI
    End Sub
End Module
