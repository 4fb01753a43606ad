Imports System.IO
Imports MySql.Data.MySqlClient

Module ModuloExecuteScriptMysql
    ''' <summary>
    ''' Runs the SQL file strNomArq on the local database in one transaction, as the automatic
    ''' inserts of ModuloCadastrosAuto do with their files.
    ''' </summary>
    Sub ExecuteScriptMysql(ByVal strNomArq As String)
        If ConectarLocal = False Then
            Call MysqlLocalConexao()
            If ConectarLocal = False Then
                Exit Sub
            End If
        End If

        If Not File.Exists(strNomArq) Then
            MsgBox("O arquivo " + strNomArq + " não foi encontrado.", MsgBoxStyle.Critical, "ERRO")
            Exit Sub
        End If

        connection.Close()
        connection.Open()
        Dim transaction As MySqlTransaction = connection.BeginTransaction()
        Try
            Dim cmd As MySqlCommand = New MySqlCommand(File.ReadAllText(strNomArq), connection, transaction)
            cmd.ExecuteNonQuery()
            transaction.Commit()
        Catch ex As MySqlException
            transaction.Rollback()
        End Try
        connection.Close()
    End Sub
End Module
