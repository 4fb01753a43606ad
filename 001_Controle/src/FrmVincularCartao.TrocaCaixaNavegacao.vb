' Manages the cash sessions (caixa) on this card-linking form. It switches which session is open
' and lists sessions in DgvCaixa, coloured by status. It also moves to other screens, changes a
' client's card number in three tables, and seeds card links for a new session. The methods share
' the connection objects (connection, connection1, connection4), and each one closes and reopens a
' connection before every command. They also share form fields such as cx_status, cx_id, caixa_id
' and cpf. troca_caixa_11 ends by calling mostrar_caixa_11 to refresh the grid, and the card edit
' ends by calling busca_cartao_todos.
Imports MySql.Data.MySqlClient
Imports Controle.MetodoConexao
Partial Public Class FrmVincularCartao
    Inherits System.Windows.Forms.Form

    ' mostrar_caixa_11 ::> Usando na marcacao de DataGrid

    Private Sub troca_caixa_11()

        ' Opens one session in two updates. First every caixa row is set to "F", then only the row
        ' matching cx_id is set to "A". If the second update succeeds, exactly that one session is
        ' left open.
        Dim command As MySqlCommand = connection.CreateCommand
        Dim DR As MySqlDataReader
        ' Closing and reopening the shared connection releases any data reader still open on it.
        ' MySqlConnection allows only one open reader, so a leftover reader would make the next
        ' command fail.
        connection.Close()
        connection.Open()
        cx_status = "F"
        connection.Close()
        connection.Open()
        ' The update has no WHERE clause, so it closes every session, including the one about to
        ' be reopened.
        command.CommandText = "update caixa set cx_status = '" & cx_status & "'"
        Try
            DR = command.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TorsaZo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        cx_status = "A"
        connection.Close()
        connection.Open()
        ' Only this update is filtered by cx_id, so the selected session is the only one switched
        ' to "A".
        command.CommandText = "update caixa set cx_status = '" & cx_status & "' where cx_id = " & cx_id
        Try
            DR = command.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TorsaZo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cx_status = "F"
        End Try

        ' cx_status stays "A" only when the update above opened the session.
        If cx_status = "A" Then
            caixa_id = cx_id
            MsgBox("Caixa Aberto - Numero:" & caixa_id & " Dia: " & cx_data, MsgBoxStyle.Information)
            Me.Text = Nome_tela
            ' Copies the opened session into FrmMenuPrincipal's fields and enables its Timer2. The
            ' main menu then works with the same session as this form.
            FrmMenuPrincipal.caixa_id = cx_id
            ' The cx_data assignment sits in its own Try with an empty Catch. If it fails, the
            ' status and Timer2 lines below still run.
            Try
                FrmMenuPrincipal.cx_data = cx_data
            Catch ex As Exception
            End Try

            FrmMenuPrincipal.cx_status = cx_status
            FrmMenuPrincipal.Timer2.Enabled = True
        End If
        connection.Close()
        mostrar_caixa_11()
    End Sub
    Private Sub mostrar_caixa_11()
        Dim command As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()
        ' Formats the date as day-month-year for display but sorts on a year-month-day string.
        ' Sorting on the display text would compare the day first, whereas yyyymmdd makes string
        ' order match calendar order, newest first.
        command.CommandText = "select cx_id as Caixa , DATE_FORMAT(cx_data,'%d-%m-%Y') as Data , cx_status as Status from caixa order by DATE_FORMAT(cx_data,'%Y%m%d') desc"
        Dim DS As New DataTable
        Try
            ' If the query fails, the DataTable stays empty and the grid is bound with no rows.
            DS.Load(command.ExecuteReader)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TorsaZo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        With DgvCaixa
            ' Columns come from the query aliases Caixa, Data and Status in that order. Status
            ' therefore lands at index 2, which is the index Format_Rows_Estado reads.
            .AutoGenerateColumns = True
            .DataSource = DS
        End With
        DgvCaixa.ReadOnly = True
        command.Dispose()
        command = Nothing
    End Sub
    Public Sub timers_false()
        ' Stops Timer1 so its tick handler no longer runs.
        Timer1.Enabled = False
    End Sub
    Public Sub timers_true()
        Timer1.Enabled = False
    End Sub
    Public Sub Format_Rows_Estado()
        Try
            Dim status_linha As String
            Dim i As Integer
            ' Colours each grid row by its Status cell: "A" is green, "F" is white, and any other
            ' value keeps its current colour. An exception stops the remaining rows from being
            ' coloured, but the Catch still lets the title be set below.
            For i = 0 To DgvCaixa.RowCount - 1
                status_linha = DgvCaixa.Rows(i).Cells(2).Value
                If status_linha = "A" Then
                    DgvCaixa.Rows(i).DefaultCellStyle.BackColor = System.Drawing.Color.Green
                ElseIf status_linha = "F" Then
                    DgvCaixa.Rows(i).DefaultCellStyle.BackColor = System.Drawing.Color.White
                End If
            Next i
            DgvCaixa.ReadOnly = True

        Catch ex As Exception
        End Try
        ' Sets the title from the main menu's caption, so it follows whatever text that form
        ' currently shows.
        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:.VINCULAR CARTÃO.:."
    End Sub
    Private Sub Btn_Cliente_Click(sender As Object, e As EventArgs) Handles Btn_Cliente.Click
        ' Every navigation button follows the same order: stop timers, close this form's
        ' connections, then close this form. Disposing the target's default instance makes the
        ' next reference create a new form, so the dialog opens in its initial state. BeginInvoke
        ' queues ShowDialog on the main menu's message loop, so the dialog opens after this
        ' handler returns instead of nesting inside it.
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmClientes.Dispose()
        FrmClientes.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmClientes.ShowDialog()))
    End Sub

    Private Sub Btn_Bar_Click(sender As Object, e As EventArgs) Handles Btn_Bar.Click
        ' Same sequence as Btn_Cliente_Click, here opening FrmVendasBar.
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmVendasBar.Dispose()
        FrmVendasBar.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVendasBar.ShowDialog()))
    End Sub

    Private Sub Btn_torneio_Click(sender As Object, e As EventArgs) Handles Btn_torneios.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmTorneio.Dispose()
        FrmTorneio.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmTorneio.ShowDialog()))
    End Sub

    Private Sub Btn_Fichas_Click(sender As Object, e As EventArgs) Handles Btn_Fichas.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmFicha.Dispose()
        FrmFicha.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFicha.ShowDialog()))
    End Sub

    Private Sub Btn_Cartaoes_abertos_Click(sender As Object, e As EventArgs) Handles Btn_Cartaoes_abertos.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmFechamento.Dispose()
        FrmFechamento.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFechamento.ShowDialog()))
    End Sub

    Private Sub Btn_incluir_torneio_Click(sender As Object, e As EventArgs) Handles Btn_incluir_torneio.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmIncluirTorneio.Dispose()
        FrmIncluirTorneio.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmIncluirTorneio.ShowDialog()))
    End Sub

    Private Sub Btn_ranking_Click(sender As Object, e As EventArgs) Handles Btn_ranking.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmRanking.Dispose()
        FrmRanking.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRanking.ShowDialog()))
    End Sub

    Private Sub procurar_si_e_torneio_final()
        Dim command As MySqlCommand = connection1.CreateCommand
        Dim DR As MySqlDataReader

        connection1.Close()
        connection1.Open()
        command.CommandText = Nothing
        ' Takes the first movement of the current session that has mo_codmat > 0 and uses it as a
        ' tournament id. If there is no such row, MO_CODMAT stays 0 and the second query looks up
        ' id 0.
        command.CommandText = "Select mo_codmat FROM movimento WHERE mo_cx_id=" & FrmMenuPrincipal.caixa_id & " and mo_codmat>0 limit 1"
        Try
            DR = command.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TorsaZo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Dim MO_CODMAT As Integer = 0
        If DR.Read Then
            If Not (IsDBNull(DR.Item("mo_codmat"))) Then MO_CODMAT = DR.Item("mo_codmat")
        End If
        connection1.Close()
        connection1.Open()
        command.CommandText = Nothing
        command.CommandText = "Select ju_torneio_id FROM juntar_torneio WHERE ju_torneio_id=" & MO_CODMAT & "" & ""
        Try
            DR = command.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TorsaZo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        If DR.Read Then
            ' ju_torneio_id is only assigned when a matching row exists; otherwise it keeps its
            ' earlier value.
            If Not (IsDBNull(DR.Item("ju_torneio_id"))) Then ju_torneio_id = DR.Item("ju_torneio_id")
        End If
        connection1.Close()
        ' The menu item is shown only when both queries ran without error, because either failure
        ' exits the method first.
        EditarCartãoToolStripMenuItem.Visible = True
    End Sub
    Private Sub EditarCartãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarCartãoToolStripMenuItem.Click

        Dim result As String = Nothing
        result = InputBox("Favor digitar um novo número de Cartão para o Cliente: " & Txt_Cliente.Text & ".", "Cartão : " & TxtCartao.Text & " Cliente " & Txt_Cliente.Text & "" & "", result, 810, 500)
        ' InputBox returns an empty string on Cancel. Trim of whitespace-only input also compares
        ' equal to Nothing, so both cases end the edit without touching the database.
        If Trim(result) = Nothing Then Exit Sub

        Dim command As MySqlCommand = connection1.CreateCommand
        connection1.Close()
        connection1.Open()
        command.CommandText = Nothing
        ' The cartao table is updated first, so a rejected number stops the method before
        ' movimento and fichas_torneio are changed.
        command.CommandText = "UPDATE cartao SET ca_numero=@numero WHERE ca_cx_id=" & FrmMenuPrincipal.caixa_id & " and ca_cpf=@cpf"
        command.Parameters.Clear()
        command.Parameters.AddWithValue("@numero", result)
        command.Parameters.AddWithValue("@cpf", cpf)
        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            ' When the server message begins with the word "Duplicate", the user is told the
            ' number is taken and the handler calls itself to prompt again. Each retry adds a call
            ' level until a free number or a blank input ends it.
            Dim espaco_vazio() As String = Split(ex.Message, " ")
            If espaco_vazio(0) = "Duplicate" Then
                MsgBox("Número de cartão já vinculado para outro cliente. Favor inserir outro número de cartão.", MsgBoxStyle.Information)
                EditarCartãoToolStripMenuItem_Click(sender, e)
                Exit Sub
            End If
            MessageBox.Show(ex.Message, "TorsaZo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        connection1.Close()
        connection1.Open()
        command.CommandText = Nothing
        ' Moves the current session's movements for this cpf onto the new card number.
        command.CommandText = "UPDATE movimento SET mo_cartao=@numero WHERE mo_cx_id=" & FrmMenuPrincipal.caixa_id & " and mo_cpf=@cpf"
        command.Parameters.Clear()
        command.Parameters.AddWithValue("@numero", result)
        command.Parameters.AddWithValue("@cpf", cpf)
        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TorsaZo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        connection1.Close()
        connection1.Open()
        command.CommandText = Nothing
        ' Tournament chips are matched by the old number still shown in TxtCartao plus the cpf,
        ' not by session. TxtCartao must therefore still hold the previous number here;
        ' busca_cartao_todos refreshes it only afterwards.
        command.CommandText = "UPDATE fichas_torneio SET ft_cartao=@numero WHERE ft_cartao=@cartao_atual and ft_cpf=@cpf"
        command.Parameters.Clear()
        command.Parameters.AddWithValue("@numero", result)
        command.Parameters.AddWithValue("@cartao_atual", TxtCartao.Text)
        command.Parameters.AddWithValue("@cpf", cpf)
        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TorsaZo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        connection1.Close()
        busca_cartao_todos()

    End Sub
    Private Sub buscar_cliente()
        ' Items.Clear is only allowed on an unbound ComboBox, which is why clearing is done only
        ' when no DataSource is set.
        If Txt_Cliente.DataSource Is Nothing Then
            Txt_Cliente.DataSource = Nothing
            Txt_Cliente.Items.Clear()
        End If
        Dim strSQL As String = Nothing
        Dim dt1 As New DataTable
        Try
            Dim command As MySqlCommand = connection.CreateCommand
            connection.Close()
            connection.Open()
            strSQL = "select concat(cl_nome,' ',cl_apelido,'  - ',cl_cpf) as nome_cpf from cliente WHERE (cl_nome Like @busca OR cl_apelido LIKE @busca OR cl_cpf LIKE @busca) order by cl_nome "
            command.CommandType = CommandType.Text
            command.CommandText = strSQL
            ' The typed text is wrapped in wildcards. For example, "Ana" becomes "%Ana%" and
            ' matches that substring anywhere in the name, nickname or cpf.
            command.Parameters.AddWithValue("@busca", "%" & Txt_Cliente.Text & "%")
            dt1.Load(command.ExecuteReader)
            Try
                With Txt_Cliente
                    .DataSource = dt1.DefaultView
                    .DisplayMember = "nome_cpf"
                    .ValueMember = "Nome_cpf"
                    .DropDownStyle = ComboBoxStyle.DropDown 'CRIA O AUTO COMPLETE
                    .AutoCompleteMode = AutoCompleteMode.SuggestAppend 'CRIA O AUTO COMPLETE
                    .AutoCompleteSource = AutoCompleteSource.ListItems 'CRIA O AUTO COMPLETE
                    ' Opens the list of matches and clears the typed text so the user picks from
                    ' the suggestions. The outer empty Catch means a failed query leaves the
                    ' previous list in place without any message.
                    .DroppedDown = True
                    .Text = Nothing
                End With
            Catch ex As Exception
            End Try
            command.Dispose()
            command = Nothing
        Catch ex As Exception
        End Try

    End Sub

    Public Sub CadastrarTodosClienteNovoCaixa()
        Dim command As MySqlCommand = connection4.CreateCommand
        Dim DR As MySqlDataReader

        connection4.Close()
        connection4.Open()
        command.CommandText = "SELECT * FROM empresas WHERE codigo=" & FrmMenuPrincipal.codigo_empresa & "" & ""
        Try
            DR = command.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TorsaZo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Dim e_trazer_cliente_com_cartao As Integer = 0
        If DR.Read Then
            ' The company flag is converted through CDec and then CInt, so decimal or numeric-text
            ' values are accepted. A missing company row or a NULL flag leaves it at 0, and the
            ' method then exits without creating cards.
            If Not (IsDBNull(DR.Item("e_trazer_cliente_com_cartao"))) Then e_trazer_cliente_com_cartao = CInt(CDec(DR.Item("e_trazer_cliente_com_cartao")))
        End If
        connection4.Close()

        If e_trazer_cliente_com_cartao = 0 Then Exit Sub

        connection4.Open()
        command.CommandText = "SELECT max(cx_id) as cx_id from caixa"
        Try
            DR = command.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TorsaZo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        If DR.Read Then
            ' max(cx_id) picks the newest session. On an empty caixa table it returns NULL, and
            ' caixa_id keeps its previous value.
            If Not (IsDBNull(DR.Item("cx_id"))) Then caixa_id = DR.Item("cx_id")
        End If
        connection4.Close()

        connection4.Open()
        ' Each client with a card of its own (cl_cartao) is linked under that card number.
        command.CommandText = "INSERT INTO cartao (ca_numero,ca_cpf,ca_cx_id) SELECT cl_cartao, cl_cpf," & caixa_id & " FROM CLIENTE WHERE cl_cartao > 0 ORDER BY cl_cartao DESC;"
        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "TorsaZo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        connection1.Close()


    End Sub
    Private Sub BuscarPorCliente()
        Dim command As MySqlCommand = connection.CreateCommand
        Dim DR As MySqlDataReader

        connection.Close()
        connection.Open()
        command.CommandText = "SELECT * FROM cliente WHERE cl_cpf "
    End Sub

    Private Sub BtnAtualizarCliente_Click(sender As Object, e As EventArgs) Handles BtnAtualizarCliente.Click
        ' Resets cl_pode_entrar to 0 before the client list is reloaded and ProxNumCartao is
        ' called.
        cl_pode_entrar = 0
        busca_cliente_todos()
        ProxNumCartao()
    End Sub

    Private Sub TxtBuscar_TextChanged(sender As Object, e As EventArgs) Handles TxtBuscar.TextChanged
        ' Each change to the search text clears the selected card, client, cpf and numero before
        ' the card list reloads. This prevents the card edit from acting on a client picked under
        ' an earlier search.
        TxtCartao.Text = Nothing
        Txt_Cliente.Text = Nothing
        cpf = Nothing
        numero = Nothing
        busca_cartao_todos()
    End Sub
End Class
