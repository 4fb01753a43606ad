Imports MySql.Data.MySqlClient
''' <summary>
''' Looks up one payment type by a condition supplied by the caller and publishes its id, sign and
''' description in module fields for other code to read. SelectQueryTipoCbo holds the query that
''' lists descriptions of active payment types.
''' </summary>
Module ModuloFechamento

    Public TipoPagID As Integer = 0
    Public TipoPagSing As String = " np"
    Public TipoPagDescricao As String = String.Empty
    Public SelectQueryTipoCbo As String = "SELECT tp_descricao FROM tipospagamentos WHERE tp_ativo=1"
    Public Sub BUSCAR_TIPO_PAG_ID(ByVal Parametro As String)


        ' The fields are reset to their defaults before any check, so an empty parameter, failed
        ' query or missing row leaves 0, " np" and Nothing.
        TipoPagID = 0
        TipoPagSing = " np"
        TipoPagDescricao = Nothing
        'se o parametro for um texto nulo nao executa o resto
        If Parametro = Nothing Then
            Exit Sub
        End If

        Try
            'SE ACHAR NA STRING PARAMETRO A VARIAVEL COM TEXTO NULO NAO EXRCUTA O CODIGO DO RESTO DO PROGRAMA
            If Trim(Split(Parametro, "=")(1)) = Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
        End Try


        Dim cmd As MySqlCommand = connection5.CreateCommand
        Dim dataReader As MySqlDataReader = Nothing
        ' Closing first makes Open work whatever state the shared connection was left in.
        connection5.Close()
        connection5.Open()
        cmd.CommandText = "SELECT * FROM tipospagamentos WHERE " & Parametro & " "

        Try
            dataReader = cmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection5.Close()
            Exit Sub
        End Try
        ' Only the first matching row is read; a DBNull column keeps its default.
        If dataReader.Read Then
            If Not IsDBNull(dataReader("tp_id")) Then
                TipoPagID = dataReader("tp_id")
            End If
            If Not IsDBNull(dataReader("tp_signo")) Then
                TipoPagSing = dataReader("tp_signo")
            End If
            If Not IsDBNull(dataReader("tp_descricao")) Then
                TipoPagDescricao = dataReader("tp_descricao")
            End If
        End If
        connection5.Close()

    End Sub
    Sub FechamentoTodasDividas()

        Dim cmd As MySqlCommand = connection4.CreateCommand
        Dim dataReader As MySqlDataReader = Nothing
        connection4.Close()
        connection4.Open()

        cmd.CommandText = ""

    End Sub

End Module
