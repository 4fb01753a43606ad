Module ModuloVariaveisGlobal ' modulo criado para fazer alterações no codigo das empresas

    Public ProxCartaoUltimo As Integer = 0
    Public PastaFotoCliente As String = Nothing


End Module
