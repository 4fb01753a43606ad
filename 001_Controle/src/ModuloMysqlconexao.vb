Imports MySql.Data.MySqlClient

''' <summary>
''' Two connections of their own to the local database (the one mysql.ini names) for the table map:
''' MysqlconexaoLocal for its reads, Mysqlconexao for its writes, so one can stay open while the
''' other is used. Each is made on first use, connecting first when that has not been done yet.
''' </summary>
Module ModuloMysqlconexao
    Private conexaoMapa As MySqlConnection = Nothing
    Private conexaoMapaLocal As MySqlConnection = Nothing

    Public ReadOnly Property Mysqlconexao As MySqlConnection
        Get
            If conexaoMapa Is Nothing Then
                If ConectarLocal = False Then MysqlLocalConexao()
                conexaoMapa = New MySqlConnection(ConnectionString)
            End If
            Return conexaoMapa
        End Get
    End Property

    Public ReadOnly Property MysqlconexaoLocal As MySqlConnection
        Get
            If conexaoMapaLocal Is Nothing Then
                If ConectarLocal = False Then MysqlLocalConexao()
                conexaoMapaLocal = New MySqlConnection(ConnectionString)
            End If
            Return conexaoMapaLocal
        End Get
    End Property
End Module
