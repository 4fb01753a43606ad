' Builds and holds the application's shared MySQL connections as module-level fields.
' MysqlLocalConexao closes any earlier set of connections and tests the server with one
' open-and-close on connection. It then creates connection1 to connection6 from the same settings
' without opening them, and records the outcome in ConectarLocal. FTPConexõesMysql separately
' opens connectionFTP against a fixed remote database and records success in ConectarFTP.
Imports MySql.Data.MySqlClient

Module MetodoConexao
    ''' <summary>
    ''' Opened only to test reachability and then left closed, while connection1 through connection6
    ''' are created but never opened here, so code that uses any of them must open it first.
    ''' </summary>
    Public connection As MySqlConnection
    Public connection1 As MySqlConnection
    Public connection2 As MySqlConnection
    Public connection3 As MySqlConnection
    Public connection4 As MySqlConnection
    Public connection5 As MySqlConnection
    Public connection6 As MySqlConnection
    Public ConectarLocal As Boolean
    Public sUsuario, sSenha, sCaminho, sNomeServ As String
    Public CodigCliente As Integer = 0
    'LOGIN MYSQL FTP
    Public connectionFTP As MySqlConnection
    Public ConectarFTP As Boolean = False
    ''' <summary>
    ''' Set to the fixed table name clinfe each time FTPConexõesMysql runs.
    ''' </summary>
    Public TabelaCliente As String = Nothing
    Public Sub MysqlLocalConexao()
        Call LerMysqlini()
        ' If the flag is False, the message is shown and End stops the whole application at once,
        ' so callers never see ConectarLocal = False from this branch.
        If LerAqrINI = False Then
            MessageBox.Show("Arquivo Mysql.ini não localizado. Entre em contato com a Norte Software.", "CONEXÃO",
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            ConectarLocal = False
            End
        End If
        ' Closing the previous set first means a repeated call replaces the connections instead of
        ' leaving the old ones open.
        FecharLocalConexoes()
        Try
            ' Both timeouts are in seconds: the test connection uses the default connect timeout,
            ' the others allow 28800 (8 hours) to connect, and 288000 is 80 hours per command.
            connection = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";Port=3306;Command Timeout=288000; Character Set=utf8;")
            ' If opening fails, control jumps to the Catch, so connection1 to connection6 still
            ' hold whatever FecharLocalConexoes left in them (Nothing on a first call).
            connection.Open()
            connection.Close()
            connection1 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";Port=3306;Connect Timeout=28800;Command Timeout=288000; Character Set=utf8;")
            connection2 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";Port=3306;Connect Timeout=28800;Command Timeout=288000; Character Set=utf8;")
            connection3 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";Port=3306;Connect Timeout=28800;Command Timeout=288000; Character Set=utf8;")
            connection4 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";Port=3306;Connect Timeout=28800;Command Timeout=288000; Character Set=utf8;")
            connection5 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";Port=3306;Connect Timeout=28800;Command Timeout=288000; Character Set=utf8;")
            connection6 = New MySqlConnection("Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";Port=3306;Connect Timeout=28800;Command Timeout=288000; Character Set=utf8;")

            ConectarLocal = True
        Catch ex As Exception
            ConectarLocal = False
            MsgBox("Erro de conexão:" & ex.Message)
        End Try
    End Sub
    Public Sub FecharLocalConexoes()
        Try
            ' On the first call every field is Nothing, so Close throws and the empty Catch
            ' swallows it; any exception ends the sequence, and later connections are not closed.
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
            ' This connection is opened at once and left open, unlike the local ones; a failure
            ' only sets ConectarFTP to False, with no message.
            connectionFTP = New MySqlConnection("User=usuario_exemplo;Password=<PASSWORD>;Database=clientes_exemplo;DataSource=clientes.example;Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connectionFTP.Open()
            ConectarFTP = True
        Catch ex As Exception
            ConectarFTP = False
        End Try
    End Sub
End Module
