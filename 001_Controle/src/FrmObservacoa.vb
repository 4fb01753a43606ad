' Loads and saves the observation text of the movimento rows matched by CxId, Cartao, the global
' USUARIO and Cpf, which callers set on the public fields before showing the form. Load reads the
' text into TxtObservacao, and closing writes the box back with an UPDATE on the same key.
' LeituraFalhou links the two steps: a read that throws blocks the save. Both steps close and
' reopen the shared connection around their single command.
Imports MySql.Data.MySqlClient
Public Class FrmObservacoa

    Public CxId As Integer = 0
    Public Cartao As Integer = 0
    Public Cpf As String = Nothing
    ''' <summary>
    ''' Set at the start of each read and cleared only once the query has run, so the close handler
    ''' saves only after a read that succeeded.
    ''' </summary>
    Private LeituraFalhou As Boolean = False

    Private Sub FrmObservacoa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LerObservacao()
        TxtObservacao.Focus()
    End Sub

    Sub LerObservacao()
        ' The box is cleared and the flag raised before querying, so if the query throws, closing
        ' the form does not write an empty text over the stored one.
        TxtObservacao.Text = Nothing
        LeituraFalhou = True
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim DR As MySqlDataReader = Nothing
        ' Opening an already open MySqlConnection throws, so the shared connection is closed first
        ' in case it was left open.
        connection.Close()
        connection.Open()
        cmd.CommandText = "SELECT mo_observacao FROM movimento WHERE mo_cx_id=" & CxId & " AND mo_cartao=" & Cartao & " AND mo_usuario=@usuario AND mo_cpf=@cpf "
        ' A Nothing user or CPF is sent as an empty string, not NULL, so it matches only rows
        ' whose stored value is empty.
        cmd.Parameters.AddWithValue("@usuario", If(USUARIO, String.Empty))
        cmd.Parameters.AddWithValue("@cpf", If(Cpf, String.Empty))
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try

        ' Only the first matching row is read; with no match the box stays empty, yet the flag is
        ' still cleared.
        If DR.Read Then
            If Not IsDBNull(DR("mo_observacao")) Then TxtObservacao.Text = DR("mo_observacao")

        End If
        LeituraFalhou = False
        connection.Close()
    End Sub

    Sub IntegerObservacao()

        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim DR As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        ' The filter is the same as in LerObservacao, so the save writes to the same rows the form
        ' read; with no match it changes nothing.
        cmd.CommandText = "UPDATE movimento  SET mo_observacao=@observacao WHERE mo_cx_id=" & CxId & " AND mo_cartao=" & Cartao & " AND mo_usuario=@usuario AND mo_cpf=@cpf "
        cmd.Parameters.AddWithValue("@observacao", TxtObservacao.Text)
        cmd.Parameters.AddWithValue("@usuario", If(USUARIO, String.Empty))
        cmd.Parameters.AddWithValue("@cpf", If(Cpf, String.Empty))
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub

        End Try

        connection.Close()


    End Sub

    ''' <summary>
    ''' Saves on every close, even when the text is unchanged, but not after a failed read.
    ''' </summary>
    Private Sub FrmObservacoa_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Not LeituraFalhou Then IntegerObservacao()
    End Sub
End Class
