Imports MySql.Data.MySqlClient
''' <summary>
''' Manages a per-user temporary log table and reads the user's permission flags.
''' CREATETabelaTemporario builds the connection string from MetodoConexao into the shared sqlconn
''' and sqlquery. It must run before INSERTPrograma and DELETEPrograma, which reuse both objects
''' without setting them up. The table name is suffixed with FrmAccessoSist.usuario_2. Ler_Acesso
''' loads four flags for USUARIO into public fields and zeroes them if anything fails.
''' </summary>
Module ModuloLOGUsuario
    Public sqlconn As New MySqlConnection()
    Public sqlquery As New MySqlCommand()
    Public sqlreader As MySqlDataReader = Nothing
    Public connString As String = String.Empty
    Public PrimeiroAcesso As Boolean = False
    Public us_abr_fec_tro_cx As Integer = 0
    Public us_fazr_fehmento As Integer = 0
    Public us_caixa_geral As Integer = 0
    Public us_master As Integer = 0


    Public Sub CREATETabelaTemporario()

        connString = "Uid=" & MetodoConexao.sUsuario & ";Pwd=" & MetodoConexao.sSenha & ";Database=" & MetodoConexao.sCaminho & ";Server=" & MetodoConexao.sNomeServ & ";Port=3306;Connect Timeout=28800;Command Timeout=288000;"
        sqlconn.ConnectionString = connString
        sqlquery.Connection = sqlconn
        sqlconn.Open()
        ' Doubling backticks keeps the user name inside the quoted identifier: "ana`b" becomes
        ' `temporariologana``b`.
        sqlquery.CommandText = "CREATE TEMPORARY TABLE  `temporariolog" & Replace(FrmAccessoSist.usuario_2, "`", "``") & "` ( `LOG_CODEMP` Integer Default 0, `LOG_STATUS` INTEGER DEFAULT 0, PRIMARY KEY (`LOG_CODEMP`))"
        Try
            sqlquery.ExecuteNonQuery()
        Catch myerror As MySqlException
            MsgBox(myerror.Message, MsgBoxStyle.Critical, "CREATETabelaTemporario()")
        End Try

        sqlconn.Close()

        ' Set even when creation failed, because the handler above only shows the message.
        PrimeiroAcesso = True

    End Sub
    Public Sub INSERTPrograma()

        sqlconn.Open()
        sqlquery.CommandText = "INSERT INTO `temporariolog" & Replace(FrmAccessoSist.usuario_2, "`", "``") & "`  (LOG_CODEMP,LOG_STATUS)  VALUES (@codemp,1)"
        ' Cleared because sqlquery is shared and would otherwise keep parameters from an earlier
        ' call.
        sqlquery.Parameters.Clear()
        sqlquery.Parameters.AddWithValue("@codemp", CodigoEmp)
        Try
            sqlquery.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "INSERTPrograma()")
        End Try
        sqlconn.Close()


    End Sub
    Public Sub DELETEPrograma()

        sqlconn.Open()
        sqlquery.CommandText = "DROP TABLE IF EXISTS `temporariolog" & Replace(FrmAccessoSist.usuario_2, "`", "``") & "`;"
        Try
            sqlquery.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DELETEPrograma()")
        End Try
        sqlconn.Close()

    End Sub
    Sub Ler_Acesso()
        Try
            Dim cmd As MySqlCommand = connection.CreateCommand
            Dim dataReader As MySqlDataReader = Nothing
            connection.Close()
            connection.Open()
            cmd.CommandText = "SELECT * FROM usuario where us_usuario = @usuario;"
            cmd.Parameters.AddWithValue("@usuario", USUARIO)

            Try
                dataReader = cmd.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                connection.Close()
                Exit Sub
            End Try
            ' If no row matches, the four flags keep whatever values they had before.
            If dataReader.Read Then

                ' Each column is converted implicitly to Integer. A DBNull makes the conversion
                ' throw, and the outer handler then zeroes all four flags.
                us_abr_fec_tro_cx = dataReader("us_abr_fec_tro_cx")
                us_fazr_fehmento = dataReader("us_fazr_fehmento")
                us_caixa_geral = dataReader("us_caixa_geral")
                us_master = dataReader("us_master")


            End If
            connection.Close()
        Catch ex As Exception
            us_abr_fec_tro_cx = 0
            us_fazr_fehmento = 0
            us_caixa_geral = 0
            us_master = 0
            connection.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Ler_Acesso()")
        End Try

    End Sub
End Module
