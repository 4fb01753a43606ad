Imports MySql.Data.MySqlClient

''' <summary>
''' The client's credit: cl_limite_credito and what is left of it once the open debt is taken off.
''' </summary>
Module LimiteCredito
    Public cl_limite_credito As Decimal = 0
    Public CLiCreditoDispo As Decimal = 0

    ''' <summary>
    ''' Reads the limit of the client with document cpf and the client's open debt (divida_ativa's
    ''' saldo, the Divida_ativa of the ficha grid), and sets CLiCreditoDispo = limit - debt, as the
    ''' ficha's saldo box does. numero is the card the client holds; limit and debt go by document.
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
            cmd.CommandText = "SELECT cl_limite_credito, (SELECT saldo FROM divida_ativa WHERE ca_cpf = cl_cpf) AS divida FROM cliente WHERE cl_cpf = @cpf"
            cmd.Parameters.AddWithValue("@cpf", cpf)
            Using leitor As MySqlDataReader = cmd.ExecuteReader()
                If leitor.Read Then
                    If Not IsDBNull(leitor("cl_limite_credito")) Then cl_limite_credito = CDec(leitor("cl_limite_credito"))
                    If Not IsDBNull(leitor("divida")) Then divida = CDec(leitor("divida"))
                End If
            End Using
        End Using
        CLiCreditoDispo = cl_limite_credito - divida
    End Sub
End Module
