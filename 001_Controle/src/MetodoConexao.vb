' Opens and tracks the MySQL connections that the rest of the program shares through these public
' module fields. MysqlLocalConexao must run first: it reads the configuration, builds
' ConnectionString, proves the server is reachable with one open and close, and then creates the
' other connections without opening them. Callers open them as needed, and FecharLocalConexoes
' disposes them all. FTPConexõesMysql opens a separate connection to a fixed remote database. LOG
' writes the text held in Log_Informacaoe to log_erros through connectionLog, so callers set that
' field before calling it.
Imports MySql.Data.MySqlClient
Module MetodoConexao
    Public ConectarLocal As Boolean
    Public connection As MySqlConnection = Nothing
    Public connection1 As MySqlConnection = Nothing
    Public connection2 As MySqlConnection = Nothing
    Public connection3 As MySqlConnection = Nothing
    Public connection4 As MySqlConnection = Nothing
    Public connection5 As MySqlConnection = Nothing
    Public connection6 As MySqlConnection = Nothing
    Public sUsuario As String = String.Empty
    Public sSenha As String = String.Empty
    Public sCaminho As String = String.Empty
    Public sNomeServ As String = String.Empty
    Public CodigCliente As Integer = Nothing
    Public ConnectionString As String = Nothing
    Public connectionLog As MySqlConnection = Nothing
    Public connectionFTP As MySqlConnection = Nothing
    Public ConectarFTP As Boolean = False
    Public TabelaCliente As String = Nothing
    Public USUARIO As String = String.Empty
    Public Log_Informacaoe As String = String.Empty
    ''' <summary>
    ''' ConectarLocal is the only result. It is True only after the test open succeeds and all
    ''' connection objects exist, and False on a missing configuration file or any exception.
    ''' </summary>
    Sub MysqlLocalConexao()
        '######################*****************************************************************************************#########################################################
        '############## Conexão Local com o Banco de Dados 
        '############## Nesta seção é apenas passado o usuario padrão do Mysql, uma senha e o caminho da Database que estou querendo Conectar            ###
        '######################*****************************************************************************************#########################################################
        '### Rotina que irá ler o arquivo de configuração 
        MetodoLerLogiconINI.LerMysqlini()
        ' On this path no connection objects are created, so the connection fields stay Nothing.
        ' The waiting form is closed and the admin form blocks until the user closes it.
        If LerAqrINI = False Then
            MessageBox.Show("Arquivo Mysql.ini não localizado. Entre em contato com a Contoso Informática.", "CONEXÃO",
              MessageBoxButtons.OK, MessageBoxIcon.Error)
            ConectarLocal = False
            Frm_espera.Close()
            FrmADMIN.ShowDialog()
        Else
            ' Connect Timeout is 28800 seconds (8 hours), except for the test connection, which keeps
            ' the default, and Command Timeout is 288000 seconds.
            ' Convert Zero Datetime makes zero dates readable as DateTime values instead of
            ' raising errors.
            ConnectionString = "Uid=" & sUsuario & ";Pwd=" & sSenha & ";Database=" & sCaminho & ";Server=" & sNomeServ & ";Port=3306;Connect Timeout=28800;Command Timeout=288000; Character Set=utf8;Convert Zero Datetime=True"
            Try
                ' Without the eight-hour Connect Timeout, an unreachable server makes this test
                ' fail after the driver's default wait instead of hanging.
                Connection = New MySqlConnection(Replace(ConnectionString, "Connect Timeout=28800;", ""))
                connection.Open()
                connection.Close()
                ' These connections are built but not opened. The report routines call Close and
                ' then Open on them before each use.
                connection1 = New MySqlConnection(ConnectionString)
                connection2 = New MySqlConnection(ConnectionString)
                connection3 = New MySqlConnection(ConnectionString)
                connection4 = New MySqlConnection(ConnectionString)
                connection5 = New MySqlConnection(ConnectionString)
                connection6 = New MySqlConnection(ConnectionString)
                connectionLog = New MySqlConnection(ConnectionString)
                ConectarLocal = True
            Catch ex As Exception
                ConectarLocal = False
                MsgBox("Erro de conexão 1:" & ConnectionString & ex.Message)
                Exit Sub
            End Try
        End If
    End Sub
    ''' <summary>
    ''' All calls share one Try, so the first exception stops the rest and is ignored. For example,
    ''' if setup failed and a connection is still Nothing, the connections after it are left
    ''' undisposed.
    ''' </summary>
    Sub FecharLocalConexoes()
        Try
            Connection.Close()
            Connection.Dispose()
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
            connectionLog.Close()
            connectionLog.Dispose()
        Catch ex As Exception
        End Try
    End Sub


    Sub FTPConexõesMysql()

        ' TabelaCliente becomes "clinfe" whether or not the open below succeeds.
        TabelaCliente = Nothing

            TabelaCliente = "clinfe"
            Try
            ' This connection is left open after a successful call, and ConectarFTP is the only
            ' signal of the outcome. A failure shows no message.
            connectionFTP = New MySqlConnection("User=" & "<DB_USER>" & ";Password=" & "<DB_PASSWORD>;Database=" & "suporte_cliente" & ";DataSource=" & "db.example" & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;")
            connectionFTP.Open()
            ConectarFTP = True
        Catch ex As Exception
                ConectarFTP = False
            Exit Sub
            End Try
    End Sub

    ''' <summary>
    ''' connectionLog must already exist from MysqlLocalConexao. The command is created before the
    ''' reopen and keeps its reference to this connection object.
    ''' </summary>
    Sub LOG()
        Dim mysqlc15 = connectionLog.CreateCommand
        ' Closing before opening avoids an error if the connection was left open, so the insert
        ' always runs on a freshly opened connection.
        connectionLog.Close()
        connectionLog.Open()
        mysqlc15.CommandText = Nothing
        mysqlc15.CommandText = "INSERT INTO log_erros (Log_Informacaoe) VALUES (@Log_Informacaoe)"
        mysqlc15.Parameters.AddWithValue("@Log_Informacaoe", Log_Informacaoe)
        Try
            mysqlc15.ExecuteNonQuery()
        Catch erro As Exception
            ' Exit Sub here skips the Close below, so the connection is closed first after a
            ' failed insert.
            MsgBox("ERROR 147")
            connectionLog.Close()
            Exit Sub
        End Try
        connectionLog.Close()
    End Sub
End Module
