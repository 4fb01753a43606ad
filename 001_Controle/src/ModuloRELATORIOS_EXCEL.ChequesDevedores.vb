' Writes three cashier report text files to the working directory: CHEQUES.TXT, APAGAR.TXT and
' RECEBER.TXT. Each routine deletes the old file, reopens connection6, queries rows for
' FrmMenuPrincipal.caixa_id and writes one line per qualifying row. The rows pass through
' module-level variables shared by all three routines: valor, cartao, cpf and descricao. Each
' routine also adds to its own running total: VALOR_CHQ_EMITIDOS, VALOR_PEN_JOGADORES or
' VALOR_CRE_JOGADORES. devedores and receber run the same balance query and split the cards by the
' sign of SALDO. connection6 must have been created by MysqlLocalConexao before any of them runs.
Imports MySql.Data.MySqlClient
Imports System
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Data.OleDb
Imports System.Security.AccessControl

Partial Module ModuloRELATORIOS_EXCEL
    ''' <summary>
    ''' Groups cheque receipts by card and CPF, limited to the current cashier and the logged-in
    ''' USUARIO. Each group sum is negated and added to VALOR_CHQ_EMITIDOS, which is not reset here,
    ''' so repeated calls keep adding to it. For example, a group sum of -150 becomes valor 150.
    ''' </summary>
    Public Sub cheques()

        'cheques emitidos do gerente de um caixa especifico
        Dim arquivotxt4 As System.IO.StreamWriter
        Dim mysqlc4 As MySqlCommand
        Dim RSTH4 As MySqlDataReader


        Try
            ' A failed delete, such as a missing file, is ignored. The writer below appends, so
            ' stale lines remain only if this delete failed.
            My.Computer.FileSystem.DeleteFile("CHEQUES.TXT")
        Catch ex As Exception

        End Try

        arquivotxt4 = My.Computer.FileSystem.OpenTextFileWriter("CHEQUES.TXT", True)

        mysqlc4 = Nothing
        RSTH4 = Nothing

        ' Close and then Open leaves connection6 open whatever state an earlier routine left it
        ' in.
        connection6.Close()
        connection6.Open()

        mysqlc4 = connection6.CreateCommand

        RSTH4 = Nothing
        mysqlc4.CommandText = "select sum(rc_valor) as rc_valor,rc_descricao,rc_cartao,rc_cpf from relatorio_caixa where rc_cx_id = @caixa_id and rc_descricao like '%RECEBIDO EM Cheque%' and rc_usuario = @usuario Group by rc_cartao,rc_cpf"
        mysqlc4.Parameters.AddWithValue("@caixa_id", FrmMenuPrincipal.caixa_id)
        mysqlc4.Parameters.AddWithValue("@usuario", USUARIO)

        Try
            RSTH4 = mysqlc4.ExecuteReader
        Catch erro As Exception
            MsgBox(erro.Message)
            arquivotxt4.Close()
            Exit Sub
        End Try

        While RSTH4.Read
            ' A NULL column leaves its shared variable with the previous row's value, and that
            ' value is then written on this row's line.
            If Not IsDBNull(RSTH4.Item("rc_valor")) Then
                valor = CDbl(RSTH4.Item("rc_valor")) * -1
                VALOR_CHQ_EMITIDOS += valor
            End If

            If Not IsDBNull(RSTH4.Item("rc_cpf")) Then
                cpf = CStr(RSTH4.Item("rc_cpf"))
            End If
            If Not IsDBNull(RSTH4.Item("rc_cartao")) Then
                cartao = CInt(RSTH4.Item("rc_cartao"))
            End If
            If Not IsDBNull(RSTH4.Item("rc_descricao")) Then
                descricao = CStr(RSTH4.Item("rc_descricao"))
            End If

            ' The rc_cpf value is written after "Numero Cheque:". valor is formatted as currency
            ' using the current culture.
            arquivotxt4.WriteLine("Cartao:" & cartao & " Cliente:" & descricao & " Numero Cheque:" & cpf & " Valor:" & valor.ToString("C"))

        End While
        RSTH4.Close()
        arquivotxt4.Close()
    End Sub
    ''' <summary>
    ''' For each card, SALDO = quantity − paid − returned + received, over movimento rows with
    ''' status 'F' for the current cashier. The client name comes through a LEFT JOIN, so it may be
    ''' NULL. Rows are ordered by SALDO, lowest first.
    ''' </summary>
    Public Sub devedores()
        Dim arquivotxt4 As System.IO.StreamWriter
        Dim mysqlc4 As MySqlCommand = Nothing
        Dim RSTH4 As MySqlDataReader = Nothing

        Try
            My.Computer.FileSystem.DeleteFile("APAGAR.TXT")
        Catch ex As Exception

        End Try

        arquivotxt4 = My.Computer.FileSystem.OpenTextFileWriter("APAGAR.TXT", True)

        connection6.Close()
        connection6.Open()

        mysqlc4 = connection6.CreateCommand

        RSTH4 = Nothing
        totaldevedores = 0
        mysqlc4.CommandText = "SELECT  CL_NOME AS NOME,MO_CARTAO AS RC_CARTAO,SUM(mo_QUANTIDADE) AS GASTO, SUM(mo_pago) AS PAGO,SUM(mo_DEVOLVIDAS) AS DEVOLVIDAS,MO_CARTAO,SUM(MO_RECEBIDO) AS RECEBIDO,SUM(mo_QUANTIDADE- mo_pago- mo_DEVOLVIDAS+MO_RECEBIDO) AS SALDO FROM  movimento LEFT JOIN CLIENTE ON CL_CPF = MO_CPF where mo_ma_status = 'F' and mo_cx_id = @caixa_id GROUP BY MO_CARTAO order by SUM(mo_QUANTIDADE- mo_pago- mo_DEVOLVIDAS+MO_RECEBIDO),MO_CARTAO"
        mysqlc4.Parameters.AddWithValue("@caixa_id", FrmMenuPrincipal.caixa_id)

        Try
            RSTH4 = mysqlc4.ExecuteReader
        Catch erro As Exception
            MsgBox(erro.Message)
            arquivotxt4.Close()
            Exit Sub
        End Try

        While RSTH4.Read
            If Not IsDBNull(RSTH4.Item("SALDO")) Then
                valor = CDbl(RSTH4.Item("SALDO"))
                ' This per-row total is replaced after the loop, so only the negated total of
                ' positive balances remains.
                VALOR_PEN_JOGADORES += valor
            End If

            If Not IsDBNull(RSTH4.Item("mo_cartao")) Then
                cartao = CInt(RSTH4.Item("mo_cartao"))
            End If

            If Not IsDBNull(RSTH4.Item("NOME")) Then
                descricao = CStr(RSTH4.Item("NOME"))
            Else
                descricao = ""
            End If
            ' Only positive balances are written and summed. For example, spent 100, paid 30,
            ' returned 10 and received 0 gives SALDO 60, which is written as owed. A SALDO of -20
            ' is skipped here and reported by receber.
            If valor > 0 Then
                arquivotxt4.WriteLine("Cartao:" & cartao & " Cliente:" & descricao & " Deve o valor:" & valor.ToString("C"))
                totaldevedores += valor

            End If

        End While
        RSTH4.Close()
        ' For example, balances of 60 and 40 give totaldevedores 100, so VALOR_PEN_JOGADORES
        ' becomes -100.
        VALOR_PEN_JOGADORES = totaldevedores * -1
        arquivotxt4.Close()

    End Sub

    ''' <summary>
    ''' Runs the same balance query as devedores but keeps the cards whose SALDO is negative.
    ''' VALOR_CRE_JOGADORES is not reset here.
    ''' </summary>
    Public Sub receber()
        Dim arquivotxt4 As System.IO.StreamWriter
        Dim mysqlc4 As MySqlCommand
        Dim RSTH4 As MySqlDataReader


        Try
            My.Computer.FileSystem.DeleteFile("RECEBER.TXT")
        Catch ex As Exception

        End Try

        arquivotxt4 = My.Computer.FileSystem.OpenTextFileWriter("RECEBER.TXT", True)

        mysqlc4 = Nothing
        RSTH4 = Nothing

        connection6.Close()
        connection6.Open()

        mysqlc4 = connection6.CreateCommand

        RSTH4 = Nothing
        mysqlc4.CommandText = "SELECT  CL_NOME AS NOME,MO_CARTAO AS RC_CARTAO,SUM(mo_QUANTIDADE) AS GASTO, SUM(mo_pago) AS PAGO,SUM(mo_DEVOLVIDAS) AS DEVOLVIDAS,MO_CARTAO,SUM(MO_RECEBIDO) AS RECEBIDO,SUM(mo_QUANTIDADE- mo_pago- mo_DEVOLVIDAS+MO_RECEBIDO) AS SALDO FROM  movimento LEFT JOIN CLIENTE ON CL_CPF = MO_CPF where mo_ma_status = 'F' and mo_cx_id = @caixa_id GROUP BY MO_CARTAO order by SUM(mo_QUANTIDADE- mo_pago- mo_DEVOLVIDAS+MO_RECEBIDO),MO_CARTAO"
        mysqlc4.Parameters.AddWithValue("@caixa_id", FrmMenuPrincipal.caixa_id)

        Try
            RSTH4 = mysqlc4.ExecuteReader
        Catch erro As Exception
            MsgBox(erro.Message)
            arquivotxt4.Close()
            Exit Sub
        End Try

        While RSTH4.Read
            ' A NULL saldo leaves valor holding the previous row's value, or a value from an
            ' earlier routine, and the sign test below uses it.
            If Not IsDBNull(RSTH4.Item("saldo")) Then
                valor = CDbl(RSTH4.Item("saldo"))
            End If
            If valor < 0 Then
                ' For example, SALDO -25 becomes 25. That amount is added to VALOR_CRE_JOGADORES
                ' and written as a positive currency value.
                valor = valor * -1
                VALOR_CRE_JOGADORES += valor
                If Not IsDBNull(RSTH4.Item("rc_cartao")) Then
                    cartao = CInt(RSTH4.Item("rc_cartao"))
                End If
                If Not IsDBNull(RSTH4.Item("nome")) Then
                    descricao = CStr(RSTH4.Item("nome"))
                Else
                    descricao = ""
                End If

                arquivotxt4.WriteLine("Cartao:" & cartao & " Cliente:" & descricao & " Valor:" & valor.ToString("C"))
            End If

        End While
        RSTH4.Close()
        arquivotxt4.Close()
    End Sub
End Module
