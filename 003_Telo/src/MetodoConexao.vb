''' <summary>
''' Holds module-level MySQL connection objects and the flags that report whether they were set up,
''' so every form shares the same instances. MysqlLocalConexao calls LerMysqlini and stops the
''' application unless LerAqrINI is True. It then closes the previous local set through
''' FecharLocalConexoes and builds seven connections from sUsuario, sSenha, sCaminho, sNomeServ and
''' porta, none of them opened here. FTPConexõesMysql separately opens connectionFTP against a fixed
''' server, sets TabelaCliente and records the outcome in ConectarFTP.
''' </summary>
Module MetodoConexao

    Public ConectarLocal, ConectarFTP As Boolean
    Public connection, connection1, connection2, connection3, connection4, connection5, connection6, connectionFTP As MySql.Data.MySqlClient.MySqlConnection
    Public sUsuario, sSenha, sCaminho, sNomeServ As String
    Public CodigCliente As Integer = 0
    Public TabelaCliente As String = Nothing

    Public Sub MysqlLocalConexao()
        LerMysqlini()
        ' When LerAqrINI is False the user is warned and End terminates the whole application, so
        ' nothing after this check runs.
        If LerAqrINI = False Then
            MessageBox.Show("Arquivo Mysql.ini não localizado. Entre em contato com a DALNELIO Sistemas.", "CONEXÃO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ConectarLocal = False
            End
        End If
        ' Runs before the fields are reassigned, so a repeated call closes and disposes the
        ' earlier set instead of leaving it open.
        FecharLocalConexoes()


        Try
            ' A MySqlConnection constructor only parses the string and does not contact the
            ' server, so an exception here comes from the settings. Connect Timeout 28800 s is 8
            ' hours and Command Timeout 288000 s is 80 hours.
            connection = New MySql.Data.MySqlClient.MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";" & "Port=" & porta & ";Connect Timeout=28800;Command Timeout=288000;")
            connection1 = New MySql.Data.MySqlClient.MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";" & "Port=" & porta & ";Connect Timeout=28800;Command Timeout=288000;")
            connection2 = New MySql.Data.MySqlClient.MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";" & "Port=" & porta & ";Connect Timeout=28800;Command Timeout=288000;")
            connection3 = New MySql.Data.MySqlClient.MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";" & "Port=" & porta & ";Connect Timeout=28800;Command Timeout=288000;")
            connection4 = New MySql.Data.MySqlClient.MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";" & "Port=" & porta & ";Connect Timeout=28800;Command Timeout=288000;")
            connection5 = New MySql.Data.MySqlClient.MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";" & "Port=" & porta & ";Connect Timeout=28800;Command Timeout=288000;")
            connection6 = New MySql.Data.MySqlClient.MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";" & "Port=" & porta & ";Connect Timeout=28800;Command Timeout=288000;")
            ConectarLocal = True
        Catch ex As Exception
            ' ConectarLocal is not changed on this path and keeps its earlier value.
            MsgBox("Erro de conexão:" & ex.Message)
        End Try

    End Sub


    Sub FecharLocalConexoes()

        ' A single Try covers all seven connections, so the first failing call skips the rest. On
        ' the first run, connection is still Nothing, so the first Close throws and the exception
        ' is swallowed.
        Try

            connection.Close()
            connection.Dispose()

            connection1.Close()
            connection1.Dispose()

            connection2.Close()
            connection2.Dispose()

            connection3.Close()
            connection3.Dispose()

            connection4.Close()
            connection4.Dispose()

            connection5.Close()
            connection5.Dispose()

            connection6.Close()
            connection6.Dispose()

        Catch ex As Exception

        End Try

    End Sub

    Public Sub FTPConexõesMysql()
        TabelaCliente = Nothing
        TabelaCliente = "clinfe"

        Try
            ' Unlike the local connections, this one is opened at once. ConectarFTP becomes True
            ' only if Open succeeds, and any exception sets it False.
            connectionFTP = New MySql.Data.MySqlClient.MySqlConnection("User=usuario_app;Password=<PASSWORD>;Database=clientes_db;DataSource=servidor.example;Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connectionFTP.Open()
            ConectarFTP = True
            Exit Sub
        Catch ex As Exception
            ConectarFTP = False

        End Try

    End Sub
End Module
