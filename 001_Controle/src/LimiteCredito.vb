Imports MySql.Data.MySqlClient

''' <summary>
''' The client's credit: cl_limite_credito and what is left of it once the open debt is taken off.
''' </summary>
Module LimiteCredito
    Public cl_limite_credito As Decimal = 0
    Public CLiCreditoDispo As Decimal = 0

    ''' <summary>
    ''' Reads the limit of the client with document cpf and sums the client's open debt ('Total
    ''' divida' of every open group, the figure the debts screen shows), then sets CLiCreditoDispo =
    ''' limit - debt. numero is the card the client holds; the debt is the client's, by document.
    ''' A connection of its own leaves the callers' open readers alone.
    ''' </summary>
    Public Sub VerificarDividasCliente(ByVal cpf As String, ByVal numero As Integer)
        cl_limite_credito = 0
        CLiCreditoDispo = 0
        If ConectarLocal = False Then MysqlLocalConexao()
        Dim divida As Decimal = 0
        Using conexao As New MySqlConnection(ConnectionString)
            conexao.Open()
            Dim cmd As MySqlCommand = conexao.CreateCommand
            cmd.CommandText = "SELECT cl_limite_credito FROM cliente WHERE cl_cpf = @cpf"
            cmd.Parameters.AddWithValue("@cpf", cpf)
            Dim limite = cmd.ExecuteScalar()
            If limite IsNot Nothing AndAlso Not IsDBNull(limite) Then cl_limite_credito = CDec(limite)

            cmd.CommandText = "Select cast(sum((mo_quantidade*mo_valor)-(mo_pago+mo_devolvidas+mo_desc))-mo_valor_gratuito As Decimal(10,2)) As divida FROM(movimento, material, cliente,cartao,caixa) where  mo_cpf = @cpf  and cx_id=mo_cx_id and ca_cpf=mo_cpf and ca_cx_id=mo_cx_id  and mo_codmat = ma_codmat and ma_status = mo_ma_status and mo_cpf = cl_cpf and mo_status = 'A'  group by mo_cpf,mo_ma_status,mo_cx_id"
            Using leitor As MySqlDataReader = cmd.ExecuteReader()
                Do While leitor.Read
                    If Not IsDBNull(leitor("divida")) Then divida += CDec(leitor("divida"))
                Loop
            End Using
        End Using
        CLiCreditoDispo = cl_limite_credito - divida
    End Sub
End Module
