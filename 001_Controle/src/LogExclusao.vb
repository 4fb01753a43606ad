Imports MySql.Data.MySqlClient

''' <summary>
''' Holds the movement the user is about to delete (filled when a row of the ficha is right-clicked)
''' and records it in log_exclusao once the delete went through.
''' </summary>
Module LogExclusao
    ''' <summary>
    ''' The movement's values as they were before the delete, sent to log_exclusao by
    ''' LogExclusaoTransac; lg_datahora left as Nothing is the Date default, the earliest
    ''' representable date.
    ''' </summary>
    Public lg_modudo As String = String.Empty
    Public lg_cliente As String = String.Empty
    Public lg_usuario As String = String.Empty
    Public lg_datahora As Date = Nothing
    Public lg_tipotransac As String = String.Empty
    Public lg_quantidade As Decimal = 0
    Public lg_valor As Decimal = 0
    Public lg_valfinanceiro As Decimal = 0
    Public lg_pago As Decimal = 0
    Public lg_tip_pag As Integer = 0
    Public lg_devol As Decimal = 0
    Public lg_receber As Decimal = 0

    ''' <summary>
    ''' Sets every field back to its declared default, so values of one movement cannot carry into
    ''' the next log row.
    ''' </summary>
    Public Sub LimparVariableLogExc()
        lg_modudo = String.Empty
        lg_cliente = String.Empty
        lg_usuario = String.Empty
        lg_datahora = Nothing
        lg_tipotransac = String.Empty
        lg_quantidade = 0
        lg_valor = 0
        lg_valfinanceiro = 0
        lg_pago = 0
        lg_tip_pag = 0
        lg_devol = 0
        lg_receber = 0
    End Sub

    ''' <summary>
    ''' Writes one log_exclusao row from the current lg_ fields and leaves them as they are;
    ''' clearing them is left to LimparVariableLogExc.
    ''' </summary>
    Public Sub LogExclusaoTransac()
        Dim mysqlc16 = connectionLog.CreateCommand
        ' Closing first lets Open succeed whatever state connectionLog was left in, since opening
        ' an already open connection throws.
        connectionLog.Close()
        connectionLog.Open()
        mysqlc16.CommandText = "INSERT INTO log_exclusao (lg_modudo, lg_cliente, lg_usuario, lg_datahora, lg_tipotransac, lg_quantidade, lg_valor, lg_valfinanceiro, lg_pago, lg_tip_pag, lg_devol, lg_receber) " &
            "VALUES (@modudo, @cliente, @usuario, @datahora, @tipotransac, @quantidade, @valor, @valfinanceiro, @pago, @tip_pag, @devol, @receber)"
        mysqlc16.Parameters.AddWithValue("@modudo", lg_modudo)
        mysqlc16.Parameters.AddWithValue("@cliente", lg_cliente)
        mysqlc16.Parameters.AddWithValue("@usuario", lg_usuario)
        mysqlc16.Parameters.AddWithValue("@datahora", lg_datahora)
        mysqlc16.Parameters.AddWithValue("@tipotransac", lg_tipotransac)
        mysqlc16.Parameters.AddWithValue("@quantidade", lg_quantidade)
        mysqlc16.Parameters.AddWithValue("@valor", lg_valor)
        mysqlc16.Parameters.AddWithValue("@valfinanceiro", lg_valfinanceiro)
        mysqlc16.Parameters.AddWithValue("@pago", lg_pago)
        mysqlc16.Parameters.AddWithValue("@tip_pag", lg_tip_pag)
        mysqlc16.Parameters.AddWithValue("@devol", lg_devol)
        mysqlc16.Parameters.AddWithValue("@receber", lg_receber)
        ' An insert failure is shown and swallowed, so the delete that already happened stands
        ' without a log row.
        Try
            mysqlc16.ExecuteNonQuery()
        Catch erro As Exception
            MsgBox(erro.Message)
        End Try
        ' Reached after success and after a caught failure alike.
        connectionLog.Close()
    End Sub
End Module
