Imports Controle.MetodoConexao
Imports System.IO
Imports MySql.Data.MySqlClient

Module ModuloCadastrosAuto
    ''' <summary>
    ''' One transaction field is shared by all six subs and replaced by each call, so the loads must
    ''' run one after another.
    ''' </summary>
    Dim transaction As MySqlTransaction = Nothing
    ''' <summary>
    ''' The SQL text is shared as well; each sub resets it to Nothing before reading, so a file's
    ''' text is not appended to the previous one. On the first &amp;=, Nothing acts as an empty
    ''' string.
    ''' </summary>
    Dim strSQL As String = String.Empty
#Region "INSERT AUTOMATICOS"
    ''' <summary>
    ''' Loads the whole Lib\materiais file as one SQL batch inside a single transaction. The other
    ''' five subs repeat these steps, and only the file name differs.
    ''' </summary>
    Sub Materiais()
        Dim strNomArq As String
        Dim line As String

        ' If ConectarLocal is False, MysqlLocalConexao is tried once. If the flag is still False,
        ' the sub returns without any message.
        If ConectarLocal = True Then
        Else
            Call MysqlLocalConexao()
            If ConectarLocal = False Then
                Exit Sub
            End If
        End If

        Dim arqEntrada As StreamReader = Nothing
        strSQL = Nothing
        strNomArq = "Lib\materiais"

        ' A missing file only raises a message box, and no database work happens.
        If Not File.Exists(strNomArq) Then
            MsgBox("O arquivo " + strNomArq + " não foi encontrado.", MsgBoxStyle.Critical, "ERRO")
        Else
            line = Nothing
            arqEntrada = File.OpenText(strNomArq)

            ' Closing and then opening gives an open connection whatever its earlier state;
            ' ADO.NET allows Close on a connection that is already closed.
            connection.Close()
            connection.Open()

            transaction = connection.BeginTransaction()
            Dim parar As Integer = 0

            Try
                ' parar never changes, so the loop ends only through Exit Do at the end of the
                ' file.
                Do While parar = 0
                    line = arqEntrada.ReadLine()
                    If line Is Nothing Then
                        Exit Do
                    End If
                    ' Lines are joined with no separator. "VALUES (1)" followed by ",(2);" becomes
                    ' "VALUES (1),(2);", but "INSERT INTO t" followed by "VALUES" fuses into
                    ' "tVALUES". Each line must therefore start or end with its own spacing.
                    strSQL &= line
                Loop
                ' The whole file text goes to the server as one command, so every statement in it
                ' commits or rolls back together.
                Dim cmd As MySqlCommand = New MySqlCommand(strSQL, connection, transaction)

                cmd.ExecuteNonQuery()
                transaction.Commit()
            Catch ex As MySqlException
                transaction.Rollback()
            Finally
                arqEntrada.Close()
            End Try
            ' The connection is closed after every load, so the next sub reopens it at its own
            ' Close/Open step.
            connection.Close()

        End If
    End Sub
    ''' <summary>
    ''' Same load as Materiais, using the file Lib\cadcid.
    ''' </summary>
    Sub Cadcid()
        Dim strNomArq As String
        Dim line As String

        If ConectarLocal = True Then
        Else
            Call MysqlLocalConexao()
            If ConectarLocal = False Then
                Exit Sub
            End If
        End If

        Dim arqEntrada As StreamReader = Nothing
        strSQL = Nothing
        strNomArq = "Lib\cadcid"

        If Not File.Exists(strNomArq) Then
            MsgBox("O arquivo " + strNomArq + " não foi encontrado.", MsgBoxStyle.Critical, "ERRO")
        Else
            line = Nothing
            arqEntrada = File.OpenText(strNomArq)

            connection.Close()
            connection.Open()

            transaction = connection.BeginTransaction()
            Dim parar As Integer = 0

            Try
                Do While parar = 0
                    line = arqEntrada.ReadLine()
                    If line Is Nothing Then
                        Exit Do
                    End If
                    ' As in Materiais, lines are concatenated with no separator between them.
                    strSQL &= line
                Loop
                Dim cmd As MySqlCommand = New MySqlCommand(strSQL, connection, transaction)

                cmd.ExecuteNonQuery()
                transaction.Commit()
            Catch ex As MySqlException
                transaction.Rollback()
            Finally
                arqEntrada.Close()
            End Try
            connection.Close()

        End If
    End Sub
    ''' <summary>
    ''' Same load as Materiais, using the file Lib\cadpais.
    ''' </summary>
    Sub Cadpais()
        Dim strNomArq As String
        Dim line As String

        If ConectarLocal = True Then
        Else
            Call MysqlLocalConexao()
            If ConectarLocal = False Then
                Exit Sub
            End If
        End If

        Dim arqEntrada As StreamReader = Nothing
        strSQL = Nothing
        strNomArq = "Lib\cadpais"

        If Not File.Exists(strNomArq) Then
            MsgBox("O arquivo " + strNomArq + " não foi encontrado.", MsgBoxStyle.Critical, "ERRO")
        Else
            line = Nothing
            arqEntrada = File.OpenText(strNomArq)

            connection.Close()
            connection.Open()

            transaction = connection.BeginTransaction()
            Dim parar As Integer = 0

            Try
                Do While parar = 0
                    line = arqEntrada.ReadLine()
                    If line Is Nothing Then
                        Exit Do
                    End If
                    strSQL &= line
                Loop
                Dim cmd As MySqlCommand = New MySqlCommand(strSQL, connection, transaction)

                cmd.ExecuteNonQuery()
                transaction.Commit()
            Catch ex As MySqlException
                transaction.Rollback()
            Finally
                arqEntrada.Close()
            End Try
            connection.Close()

        End If
    End Sub
    ''' <summary>
    ''' Same load as Materiais, using the file Lib\caduf.
    ''' </summary>
    Sub Caduf()
        Dim strNomArq As String
        Dim line As String

        If ConectarLocal = True Then
        Else
            Call MysqlLocalConexao()
            If ConectarLocal = False Then
                Exit Sub
            End If
        End If

        Dim arqEntrada As StreamReader = Nothing
        strSQL = Nothing
        strNomArq = "Lib\caduf"

        If Not File.Exists(strNomArq) Then
            MsgBox("O arquivo " + strNomArq + " não foi encontrado.", MsgBoxStyle.Critical, "ERRO")
        Else
            line = Nothing
            arqEntrada = File.OpenText(strNomArq)

            connection.Close()
            connection.Open()

            transaction = connection.BeginTransaction()
            Dim parar As Integer = 0

            Try
                Do While parar = 0
                    line = arqEntrada.ReadLine()
                    If line Is Nothing Then
                        Exit Do
                    End If
                    strSQL &= line
                Loop
                Dim cmd As MySqlCommand = New MySqlCommand(strSQL, connection, transaction)

                cmd.ExecuteNonQuery()
                transaction.Commit()
            Catch ex As MySqlException
                transaction.Rollback()
            Finally
                arqEntrada.Close()
            End Try
            connection.Close()

        End If
    End Sub
    ''' <summary>
    ''' Same load as Materiais, using the file Lib/rankingsmodelos.
    ''' </summary>
    Sub Rankingsmodelos()
        Dim strNomArq As String
        Dim line As String

        If ConectarLocal = True Then
        Else
            Call MysqlLocalConexao()
            If ConectarLocal = False Then
                Exit Sub
            End If
        End If

        Dim arqEntrada As StreamReader = Nothing
        strSQL = Nothing
        ' Forward slash: Mono's File.Exists maps no backslash (MONO_IOMAP or not), and Windows takes both.
        strNomArq = "Lib/rankingsmodelos"

        If Not File.Exists(strNomArq) Then
            MsgBox("O arquivo " + strNomArq + " não foi encontrado.", MsgBoxStyle.Critical, "ERRO")
        Else
            line = Nothing
            arqEntrada = File.OpenText(strNomArq)

            connection.Close()
            connection.Open()

            transaction = connection.BeginTransaction()
            Dim parar As Integer = 0

            Try
                Do While parar = 0
                    line = arqEntrada.ReadLine()
                    If line Is Nothing Then
                        Exit Do
                    End If
                    strSQL &= line
                Loop
                Dim cmd As MySqlCommand = New MySqlCommand(strSQL, connection, transaction)

                cmd.ExecuteNonQuery()
                transaction.Commit()
            Catch ex As MySqlException
                transaction.Rollback()
            Finally
                arqEntrada.Close()
            End Try
            connection.Close()

        End If
    End Sub
    ''' <summary>
    ''' Same load as Materiais, using the file Lib\tipopagamentos.
    ''' </summary>
    Sub TipoPagamentos()
        Dim strNomArq As String
        Dim line As String

        If ConectarLocal = True Then
        Else
            Call MysqlLocalConexao()
            If ConectarLocal = False Then
                Exit Sub
            End If
        End If

        Dim arqEntrada As StreamReader = Nothing
        strSQL = Nothing
        strNomArq = "Lib\tipopagamentos"

        If Not File.Exists(strNomArq) Then
            MsgBox("O arquivo " + strNomArq + " não foi encontrado.", MsgBoxStyle.Critical, "ERRO")
        Else
            line = Nothing
            arqEntrada = File.OpenText(strNomArq)

            connection.Close()
            connection.Open()

            transaction = connection.BeginTransaction()
            Dim parar As Integer = 0

            Try
                Do While parar = 0
                    line = arqEntrada.ReadLine()
                    If line Is Nothing Then
                        Exit Do
                    End If
                    strSQL &= line
                Loop
                Dim cmd As MySqlCommand = New MySqlCommand(strSQL, connection, transaction)

                cmd.ExecuteNonQuery()
                transaction.Commit()
            Catch ex As MySqlException
                ' A failed batch leaves none of this file's statements applied.
                transaction.Rollback()
            Finally
                arqEntrada.Close()
            End Try
            connection.Close()

        End If
    End Sub
#End Region

End Module
