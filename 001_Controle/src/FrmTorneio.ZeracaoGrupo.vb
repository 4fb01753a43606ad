' Handles tournament-grid actions on FrmTorneio: zeroing selected players' chip records, checking
' placements for duplicates, choosing right-click menu items, listing purchase types, filtering by
' search text and switching to other screens. ZerarPorGrupo walks the row indices in
' Linhacolocacao, points LinhaSelect at each one and calls GravarZeracaoGrupo. That method reads
' the row, rewrites the card's fichas_torneio row and replaces its manual cash-report line.
' Placement edits depend on call order: CellBeginEdit saves the old Colocação in posica_ant
' through COLOCACAO_ARRAY, so Sem_repeticao can restore it when the new placement is already
' taken. Grid handlers stop the refresh timers first, and database work shares the form's
' connection and connection1 objects, closing and reopening them between commands.
Imports MySql.Data.MySqlClient

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Processes rows in Linhacolocacao order and stops at the first empty slot, so the array must
    ''' be filled from index 0 without gaps. With rows 3 and 8 stored and slot 2 empty,
    ''' GravarZeracaoGrupo runs for row 3, then row 8, then the loop ends.
    ''' </summary>
    Sub ZerarPorGrupo()


        Dim n As Integer = 0

        Dim Tamanho As Integer = Linhacolocacao.Count


        For k As Integer = 0 To Tamanho

            ' An empty slot marks the end of the selection; entries after it are never visited.
            If Linhacolocacao(k) = Nothing Then

                Exit For
            End If

            Linha_colocacao = Linhacolocacao(k)
            ' GravarZeracaoGrupo takes its row from LinhaSelect rather than a parameter, so this
            ' assignment must come before the call.
            Me.LinhaSelect = Me.Linha_colocacao

            Try

                n = Convert.ToInt32(Split(Me.Fr_nome_mat_cartao_5.Text, "-").Last())

            Catch ex As Exception

                n = Me.torneio_id

            End Try

            GravarZeracaoGrupo()
        Next

        ' Once the whole group is written, the count and the first 500 slots of both selection
        ' arrays are reset, so a second call finds slot 0 empty and writes nothing.
        QtdJogSeleccionados = 0


        Array.Clear(Linhacolocacao, 0, 500)
        Array.Clear(CartaoJogadoresSeleccionado, 0, 500)

        LimpaSeleccionado()

    End Sub

    ''' <summary>
    ''' Zeroes one player. It reads card, tournament, chips, table, position and prize from grid row
    ''' LinhaSelect, fetches the card's CPF and looks up the prize for placement 0. It then rewrites
    ''' the fichas_torneio row in a transaction and replaces the current user's manual 'T' line in
    ''' relatorio_caixa.
    ''' </summary>
    Sub GravarZeracaoGrupo()


        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim dr As MySqlDataReader = Nothing

        ' Each close-and-reopen drops any reader left open by the previous command, since a
        ' MySqlConnection allows only one open reader at a time.
        connection.Close()
        connection.Open()

        Dim cartao As Integer
        Dim qtd_fichas As Integer
        Dim torneio As String
        Dim mesa As Integer
        Dim colocacao As Integer
        Dim posicao As Integer
        Dim premio As Integer

        ' A DBNull cell leaves the local at its default, 0 for the numbers and Nothing for
        ' torneio. The String from CStr is converted back to Integer on assignment, so a
        ' non-numeric cell throws here.
        If Not IsDBNull(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Cartao").Value) Then

            cartao = CStr(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Cartao").Value)

        End If

        If Not IsDBNull(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Torneio").Value) Then

            torneio = CStr(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Torneio").Value)

        End If


        If Not IsDBNull(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Fichas").Value) Then

            qtd_fichas = CStr(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Fichas").Value)

        End If

        If Not IsDBNull(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Mesa").Value) Then

            mesa = CStr(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Mesa").Value)

        End If

        ' Placement is forced to 0, so the prize lookup below searches placement 0 and the report
        ' description becomes plain "Premio".
        colocacao = 0

        If Not IsDBNull(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Posição").Value) Then

            posicao = CStr(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Posição").Value)

        End If

        If Not IsDBNull(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Prêmio").Value) Then

            premio = CStr(Me.Dgvtorneios.Rows(LinhaSelect).Cells.Item("Prêmio").Value)

        End If

        Me.Dgvtorneios.Columns.Item("Prêmio").DefaultCellStyle.Format = "c2"


        ' Rows with no tournament or with card 0 are skipped before any query runs, so empty grid
        ' rows write nothing.
        If torneio = Nothing Or cartao = 0 Or torneio = "0" Or cartao = "0" Then

            Exit Sub

        End If

        connection.Close()
        connection.Open()

        ' The card lookup filters by Me.caixa_id, while the later writes use
        ' FrmMenuPrincipal.caixa_id; Busca_opcao_disponivel_torneio copies the second into the
        ' first.
        cmd.CommandText = "SELECT * FROM cartao where ca_numero = " & cartao & " and ca_cx_id = " & Me.caixa_id & ";"
        cmd.Parameters.Clear()
        Try

            ' If this lookup fails, only a message is shown and dr stays Nothing. dr.Read below
            ' then throws into the empty Catch, and cpf stays Nothing, which the writes send as an
            ' empty string.
            dr = cmd.ExecuteReader()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


        cpf = Nothing

        Try

            If dr.Read() Then

                ' cpf is a form field, cleared above and only set when the card row has a value. It is reused
                ' below as the CPF for both tables.
                If Not IsDBNull(dr.Item("ca_cpf")) Then

                    cpf = CStr(dr.Item("ca_cpf"))

                End If


            End If

        Catch ex As Exception


        End Try


        connection.Close()
        connection.Open()

        cmd.CommandText = Nothing

        cmd.CommandText = "SELECT * FROM premiacao WHERE pre_torneio_id=@torneio AND pre_colocacao=@colocacao"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@torneio", torneio)
        cmd.Parameters.AddWithValue("@colocacao", colocacao)

        Try

            dr = cmd.ExecuteReader()

        Catch ex As Exception
            ' Unlike the card lookup, a failure here ends the method before anything is deleted.
            MessageBox.Show(ex.Message, "Sala Central", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End Try



        ' When a prize row exists for placement 0, its pre_valor replaces the prize both here and
        ' in the grid cell; with no row, the grid's value is kept. Assigning the Double to an
        ' Integer rounds, so 150.75 becomes 151 and 150.5 becomes 150.
        If dr.Read() Then

            If Not IsDBNull(dr.Item("pre_valor")) Then

                premio = CDbl(dr.Item("pre_valor"))
                Me.Dgvtorneios.Rows(Me.LinhaSelect).Cells.Item("Prêmio").Value = premio

            End If

        End If

        connection.Close()
        connection.Open()

        cmd.CommandText = Nothing

        ' The card's previous row is deleted in the same transaction as the insert, so a failed
        ' lookup or insert keeps the old row.
        cmd.CommandText = "delete from fichas_torneio where ft_torneio_id = @torneio and ft_cartao = @cartao"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@torneio", torneio)
        cmd.Parameters.AddWithValue("@cartao", cartao)
        ' The DELETE ignores these extra parameters; they are added now so the INSERT can reuse
        ' the same collection inside the transaction.
        cmd.Parameters.AddWithValue("@qtd_fichas", qtd_fichas)
        cmd.Parameters.AddWithValue("@mesa", mesa)
        cmd.Parameters.AddWithValue("@colocacao", colocacao)
        cmd.Parameters.AddWithValue("@cpf", If(cpf, ""))
        cmd.Parameters.AddWithValue("@posicao", posicao)
        cmd.Parameters.AddWithValue("@premio", premio)
        cmd.Parameters.AddWithValue("@caixa_id", FrmMenuPrincipal.caixa_id)
        Dim transacao As MySqlTransaction = connection.BeginTransaction()
        cmd.Transaction = transacao

        Try

            cmd.ExecuteNonQuery()
            ' Values are matched by position: ft_colocacao receives @mesa and ft_valor receives
            ' @colocacao. ft_valor is the column Sem_repeticao compares against a newly typed
            ' placement.
            cmd.CommandText = "INSERT INTO fichas_torneio (ft_torneio_id,ft_cartao,ft_qtdfichas,ft_colocacao,ft_valor,ft_cpf,ft_posicao, ft_premio,ft_cx_id) VALUES(@torneio,@cartao,@qtd_fichas,@mesa,@colocacao,@cpf,@posicao ,@premio ,@caixa_id);"
            cmd.ExecuteNonQuery()
            transacao.Commit()

        Catch ex As MySqlException
            ' A MySqlException rolls back both statements and ends the method, so relatorio_caixa
            ' is left untouched. The inner empty Catch keeps a failed rollback from replacing the
            ' original message.
            Try
                transacao.Rollback()
            Catch
            End Try
            MsgBox("Error: " & ex.Message)
            Exit Sub
        Finally
            ' Clearing the transaction lets the later commands on cmd run without it, after either
            ' commit or rollback.
            cmd.Transaction = Nothing
        End Try

        connection.Close()


        Dim ma_manual_tr As String
        ' With colocacao fixed at 0 above, the check below always replaces this with "Premio"; a
        ' placement of 3 would give "Premio 3º".
        ma_manual_tr = "Premio " & colocacao & "º"

        If colocacao <= 0 Then

            ma_manual_tr = "Premio"

        End If



        connection.Close()
        connection.Open()
        cmd.CommandText = Nothing

        ' Deletes only manual rows (rc_manual=1) with status 'T' for this cash register,
        ' tournament, CPF, card and current user. A repeated zeroing therefore replaces its own
        ' line instead of adding another, and other users' entries stay.
        cmd.CommandText = "DELETE from relatorio_caixa where rc_cx_id = @caixa_id  And rc_ma_status='T' AND rc_tr_id=@torneio AND  rc_cpf=@cpf AND rc_cartao=@cartao AND rc_usuario =@usuario AND rc_manual=1 "
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@caixa_id", FrmMenuPrincipal.caixa_id)
        cmd.Parameters.AddWithValue("@torneio", torneio)
        cmd.Parameters.AddWithValue("@cpf", If(cpf, ""))
        cmd.Parameters.AddWithValue("@cartao", cartao)
        cmd.Parameters.AddWithValue("@usuario", If(USUARIO, ""))

        Try

            ' ExecuteReader runs the DELETE; closing the connection right after drops the reader.
            dr = cmd.ExecuteReader()

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub

        End Try

        connection.Close()

        ' A zero prize leaves the report line deleted with nothing in its place. Otherwise the
        ' prize is stored negated, so a prize of 150 becomes rc_valor -150.
        If premio <> 0 Then
            connection.Open()
            cmd.CommandText = Nothing
            cmd.CommandText = "INSERT INTO relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_cpf,rc_tr_id,rc_cartao,rc_usuario,rc_manual) VALUES(@caixa_id,'T',@descricao,@valor,@cpf,@torneio,@cartao,@usuario,1)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@caixa_id", FrmMenuPrincipal.caixa_id)
            cmd.Parameters.AddWithValue("@descricao", ma_manual_tr)
            cmd.Parameters.AddWithValue("@valor", -premio)
            cmd.Parameters.AddWithValue("@cpf", If(cpf, ""))
            cmd.Parameters.AddWithValue("@torneio", torneio)
            cmd.Parameters.AddWithValue("@cartao", cartao)
            cmd.Parameters.AddWithValue("@usuario", If(USUARIO, ""))

            Try
                dr = cmd.ExecuteReader()

            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            connection.Close()

        End If


    End Sub



    ''' <summary>
    ''' Validates a just-edited Colocação cell in column 7. If a fichas_torneio row of this
    ''' tournament already has that placement in ft_valor, it warns, sets repeticao_int to 1 and
    ''' restores the value COLOCACAO_ARRAY saved in posica_ant when editing began.
    ''' </summary>
    Sub Sem_repeticao()

        Timers_false()
        atualisar_as = 1

        Me.Timer3.Enabled = False
        ' Resetting repeticao_int here means it reflects only the latest check.
        repeticao_int = 0
        Linha_colocacao = 0

        Linha_colocacao = Me.Dgvtorneios.CurrentCell.RowIndex
        Dim coluna_posicao As Integer = 0
        coluna_posicao = Me.Dgvtorneios.CurrentCell.ColumnIndex

        ' Only column 7 is checked. A placement of 0, or one that cannot be read, exits without a
        ' query, so clearing a placement never conflicts.
        If coluna_posicao = 7 Then

            Try
                If Me.Dgvtorneios.Rows(Linha_colocacao).Cells.Item("Colocação").Value = 0 Then
                    Exit Sub
                End If
            Catch ex As Exception

                Exit Sub
            End Try

            Dim cmd As MySqlCommand = connection1.CreateCommand()
            Dim dr As MySqlDataReader = Nothing

            connection1.Close()
            connection1.Open()
            cmd.CommandText = Nothing

            ' There is no card filter, so any row with this placement counts, including one stored
            ' for the card being edited.
            cmd.CommandText = "SELECT ft_valor FROM fichas_torneio WHERE ft_torneio_id=@torneio  And ft_valor=@colocacao"
            ' The tournament id is the text after the last hyphen of the tournament field, sent as
            ' a string.
            cmd.Parameters.AddWithValue("@torneio", Split(Me.Fr_nome_mat_cartao_5.Text, "-").Last())
            cmd.Parameters.AddWithValue("@colocacao", Me.Dgvtorneios.Rows(Linha_colocacao).Cells.Item("Colocação").Value)

            Try

                dr = cmd.ExecuteReader()

            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub

            End Try

            Dim qtd_tr_pre As Integer = 0

            If dr.Read() Then

                If Not IsDBNull(dr.Item("ft_valor")) Then

                    qtd_tr_pre = dr.Item("ft_valor")

                End If

            End If

            ' The query already matched on the placement, so this comparison only rules out a
            ' DBNull ft_valor, which leaves qtd_tr_pre at 0. With placement 2 stored for some
            ' card, entering 2 triggers the message.
            If qtd_tr_pre > 0 And qtd_tr_pre = Me.Dgvtorneios.Rows(Linha_colocacao).Cells.Item("Colocação").Value Then

                MsgBox("Já existe um jogador nesta colocação", MsgBoxStyle.Information, "ERRO")
                repeticao_int = 1
                Me.Dgvtorneios.Rows(Linha_colocacao).Cells.Item("Colocação").Value = posica_ant

            End If

        End If

    End Sub


    ''' <summary>
    ''' Runs before editing starts. COLOCACAO_ARRAY captures the old Colocação into posica_ant for
    ''' Sem_repeticao, and Coluna_fichas and Linha_fichas record the edited cell.
    ''' </summary>
    Private Sub Dgvtorneios_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles Dgvtorneios.CellBeginEdit

        Timers_false()
        atualisar_as = 1

        Me.Timer3.Enabled = False

        COLOCACAO_ARRAY()
        Coluna_fichas = Me.Dgvtorneios.CurrentCell.ColumnIndex
        Linha_fichas = Me.Dgvtorneios.CurrentCell.RowIndex

    End Sub


    ''' <summary>
    ''' Reads Colocação from the current row whichever column is being edited, so posica_ant holds
    ''' the row's placement as it was before the edit.
    ''' </summary>
    Sub COLOCACAO_ARRAY()

        Timers_false()
        atualisar_as = 1
        Me.Timer3.Enabled = False

        posica_ant = 0
        Linha_colocacao = 0

        Linha_colocacao = Me.Dgvtorneios.CurrentCell.RowIndex

        posica_ant = Me.Dgvtorneios.Rows(Linha_colocacao).Cells.Item("Colocação").Value

    End Sub


    ''' <summary>
    ''' Only a right click changes anything: it moves the current cell to the clicked one and shows
    ''' the menu items for that column. Timer3 is then re-enabled so the rows are reformatted once.
    ''' </summary>
    Private Sub Dgvtorneios_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Dgvtorneios.CellMouseUp

        Timers_false()
        atualisar_as = 1
        Me.Timer3.Enabled = False
        Me.Timer4.Enabled = False


        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then

                ' These are taken from CurrentCell before it moves to the clicked cell, so they
                ' hold the row that was current before the click.
                Linha_colocacao = Me.Dgvtorneios.CurrentCell.RowIndex
                Linha_fichas = Me.Dgvtorneios.CurrentCell.RowIndex


                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                    Exit Sub
                End If

                Me.Dgvtorneios.CurrentCell = Dgvtorneios(e.ColumnIndex, e.RowIndex)
                Coluna_fichas = Me.Dgvtorneios.CurrentCell.ColumnIndex

                ' Columns 5 and 8 show Imprimir. Columns 4, 6 and 7 show last placement and both
                ' zero items. Column 15 shows Addon, and any other column hides the strip.
                If Coluna_fichas = 5 Or Coluna_fichas = 8 Then
                    Me.ContextMenuStrip2.Visible = True
                    Me.ImprimirToolStripMenuItem.Visible = True
                    Me.UltimaColocaçãoToolStripMenuItem.Visible = False
                    Me.ZeraToolStripMenuItem.Visible = False
                    Me.ZeraTudoToolStripMenuItem.Visible = False
                    Me.AddonToolStripMenuItem.Visible = False

                ElseIf Coluna_fichas = 4 Or Coluna_fichas = 6 Or Coluna_fichas = 7 Then

                    Me.ContextMenuStrip2.Visible = True
                    Me.ContextMenuStrip2.Refresh()
                    Me.UltimaColocaçãoToolStripMenuItem.Visible = True
                    Me.ZeraToolStripMenuItem.Visible = True
                    Me.ZeraTudoToolStripMenuItem.Visible = True
                    Me.ImprimirToolStripMenuItem.Visible = False
                    Me.AddonToolStripMenuItem.Visible = False

                ElseIf Coluna_fichas = 15 Then

                    Me.UltimaColocaçãoToolStripMenuItem.Visible = False
                    Me.ZeraToolStripMenuItem.Visible = False
                    Me.ZeraTudoToolStripMenuItem.Visible = False
                    Me.ImprimirToolStripMenuItem.Visible = False
                    Me.ContextMenuStrip2.Visible = True
                    Me.AddonToolStripMenuItem.Visible = True

                Else

                    Me.UltimaColocaçãoToolStripMenuItem.Visible = False
                    Me.ZeraToolStripMenuItem.Visible = False
                    Me.ZeraTudoToolStripMenuItem.Visible = False
                    Me.ImprimirToolStripMenuItem.Visible = False
                    Me.ContextMenuStrip2.Visible = False
                    Me.AddonToolStripMenuItem.Visible = False

                End If

            End If

        Catch ex As Exception

            ' Any exception exits before Timer3 is re-enabled, so no reformat follows a failed
            ' click.
            Exit Sub
        End Try

        Me.Timer3.Enabled = True

    End Sub


    ''' <summary>
    ''' Timer3 acts as a one-shot: its first tick reformats the grid and disables the timer until a
    ''' handler enables it again.
    ''' </summary>
    Private Sub Timer3_Tick(sender As Object, e As System.EventArgs) Handles Timer3.Tick

        Format_Rows_5()
        Me.Timer3.Enabled = False

    End Sub


    ''' <summary>
    ''' Refills CbxTipoCompra with the purchase types whose flag column equals 1. Exiting for caixa
    ''' 0 or a blank field happens before the Clear, so the previous list stays in place.
    ''' </summary>
    Private Sub Busca_opcao_disponivel_torneio()

        Dim cmd As MySqlCommand = connection1.CreateCommand()
        Dim dr As MySqlDataReader = Nothing

        caixa_id = FrmMenuPrincipal.caixa_id

        If caixa_id = 0 Then
            Exit Sub
        End If

        If Trim(Me.Fr_nome_mat_cartao_5.Text) = Nothing Then
            Exit Sub
        End If
        Dim parts() As [String] = Me.Fr_nome_mat_cartao_5.Text.Split(New Char() {"-"c})
        If Trim(parts(0)) = Nothing Then
            Exit Sub
        End If


        ' The field is read as "name-id". For "Main Event-42" the id is "42". If the name itself
        ' has a hyphen, as in "Sit-Go-17", the last part "17" is used.
        If Not IsNumeric((parts(1))) Then
            Try
                parts(1) = parts(2)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub

            End Try
        End If


        CbxTipoCompra.Items.Clear()
        connection.Close()
        connection.Open()

        Dim sql As String

        sql = "SELECT tr_entrada,tr_rebuy,tr_addon,tr_start_by,tr_reentrada  FROM torneio where tr_id=@tr_id"

        cmd = New MySqlCommand(sql, connection)
        ' Math.Max(parts.Length - 1, 1) picks the last part, so the id always comes from the final
        ' segment whatever was copied into parts(1) above.
        cmd.Parameters.AddWithValue("@tr_id", parts(Math.Max(parts.Length - 1, 1)))

        Try

            dr = cmd.ExecuteReader()

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim entrada, rebuy, addon, jackpot, reentrada As Integer
        entrada = 0
        rebuy = 0
        addon = 0
        jackpot = 0
        reentrada = 0
        Dim str_disponivel As String
        str_disponivel = Nothing

        ' Items are added in flag order. With tr_entrada, tr_start_by and tr_rebuy all 1, the list
        ' is Entrada, Jackpot, Entrada Jackpot, Entrada rebuy, Rebuy, Rebuy duplo, Entrada Jackpot
        ' rebuy.
        While dr.Read()


            If Not IsDBNull(dr.Item("tr_entrada")) Then

                entrada = dr.Item("tr_entrada")

                If entrada = 1 Then

                    str_disponivel = ("Entrada")
                    CbxTipoCompra.Items.Add(str_disponivel)

                End If

            End If

            If Not IsDBNull(dr.Item("tr_start_by")) Then

                jackpot = dr.Item("tr_start_by")

                If jackpot = 1 Then

                    str_disponivel = ("Jackpot")
                    CbxTipoCompra.Items.Add(str_disponivel)
                    str_disponivel = ("Entrada Jackpot")
                    CbxTipoCompra.Items.Add(str_disponivel)

                End If

            End If

            If Not IsDBNull(dr.Item("tr_reentrada")) Then

                reentrada = dr.Item("tr_reentrada")

                If reentrada = 1 Then

                    str_disponivel = ("Reentrada")
                    CbxTipoCompra.Items.Add(str_disponivel)

                End If

            End If

            If Not IsDBNull(dr.Item("tr_rebuy")) Then

                rebuy = dr.Item("tr_rebuy")

                If rebuy = 1 Then
                    str_disponivel = ("Entrada rebuy")
                    CbxTipoCompra.Items.Add(str_disponivel)
                    str_disponivel = ("Rebuy")
                    CbxTipoCompra.Items.Add(str_disponivel)
                    str_disponivel = ("Rebuy duplo")
                    CbxTipoCompra.Items.Add(str_disponivel)

                    ' jackpot was read from tr_start_by earlier in the same row, so this item
                    ' needs both flags set.
                    If jackpot = 1 Then

                        str_disponivel = ("Entrada Jackpot rebuy")
                        CbxTipoCompra.Items.Add(str_disponivel)

                    End If
                End If

            End If

            If Not IsDBNull(dr.Item("tr_addon")) Then

                addon = dr.Item("tr_addon")

                If addon = 1 Then
                    str_disponivel = ("AddOn")
                    CbxTipoCompra.Items.Add(str_disponivel)
                End If

            End If


        End While

        connection.Close()


    End Sub

    ''' <summary>
    ''' Escapes the typed text with MySqlHelper.EscapeString, stores a filter fragment in
    ''' critical_joga_buscar and then reloads with Busca_vendas_abertas_5. Typing Ana gives cl_nome
    ''' Like '%Ana%' OR cl_apelido LIKE '%Ana%'.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged

        Dim texto_busca As String = MySqlHelper.EscapeString(txtSearch.Text)

        critical_joga_buscar = Nothing
        critical_joga_buscar = " And (cl_nome Like '%" & texto_busca & "%' OR cl_apelido LIKE '%" & texto_busca & "%') and mo_quantidade is not null and mo_cpf = cl_cpf "

        ' Blank or whitespace-only text clears the fragment and reformats the rows before the
        ' reload.
        If Trim(txtSearch.Text) = Nothing Then

            critical_joga_buscar = Nothing

            Format_Rows_5()

        End If

        Busca_vendas_abertas_5()

        Frm_espera.Close()

    End Sub

    ''' <summary>
    ''' Hands off to Altera_colocacao only when the grid has rows, a current cell exists and the
    ''' tournament field is not blank. In the blank case Timer3 is turned back on for a reformat;
    ''' the Altera_colocacao path leaves it off.
    ''' </summary>
    Private Sub Colocacao_format4()

        If Dgvtorneios.RowCount = 0 Then

            Exit Sub
        End If

        Dim column As Integer = 0

        Try

            column = Dgvtorneios.CurrentCell.ColumnIndex

        Catch ex As Exception

            Exit Sub
        End Try

        Timers_false()
        atualisar_as = 1

        Timer3.Enabled = False

        If Trim(Fr_nome_mat_cartao_5.Text) = Nothing Then

            Timer3.Enabled = True
            Exit Sub

        Else

            Altera_colocacao()

        End If

    End Sub


    ''' <summary>
    ''' Each navigation button stops timers, closes connections and closes this form. It then
    ''' disposes the target form's default instance, so ShowDialog opens a new one. ShowDialog
    ''' runs from the menu once this screen's modal loop has ended.
    ''' </summary>
    Private Sub Btn_Bar_Click(sender As Object, e As EventArgs) Handles Btn_Bar.Click


        Timers_desabilitados()
        FecharLocalConexoes()

        Me.Close()

        FrmVendasBar.Dispose()
        FrmVendasBar.Close()


        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVendasBar.ShowDialog()))

    End Sub

    Private Sub Btn_Cliente_Click(sender As Object, e As EventArgs) Handles Btn_Cliente.Click

        Timers_desabilitados()
        FecharLocalConexoes()

        Me.Close()

        FrmClientes.Dispose()
        FrmClientes.Close()


        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmClientes.ShowDialog()))

    End Sub

    Private Sub Btn_Fichas_Click(sender As Object, e As EventArgs) Handles Btn_Fichas.Click

        Timers_desabilitados()
        FecharLocalConexoes()

        Me.Close()

        FrmFicha.Dispose()
        FrmFicha.Close()


        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFicha.ShowDialog()))

    End Sub

    Private Sub Btn_Cartaoes_abertos_Click(sender As Object, e As EventArgs) Handles Btn_Cartaoes_abertos.Click

        Timers_desabilitados()
        FecharLocalConexoes()

        Me.Close()

        Frm_espera.Close()

        FrmFechamento.Dispose()
        FrmFechamento.Close()

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFechamento.ShowDialog()))

    End Sub

    Private Sub Btn_Vincular_cartao_Click(sender As Object, e As EventArgs) Handles Btn_Vincular_cartao.Click

        Timers_desabilitados()
        FecharLocalConexoes()

        Me.Close()


        FrmVincularCartao.Dispose()
        FrmVincularCartao.Close()


        ' The target is sized to the primary monitor, the taskbar window is shown through
        ' SetWindowPos, and the form is placed at the first screen's origin and maximized. If any
        ' step throws, it is just maximized at 0,0.
        Try

            FrmVincularCartao.Size = SystemInformation.PrimaryMonitorSize
            FrmVincularCartao.WindowState = FormWindowState.Normal
            FrmVincularCartao.Location = New Point(0, 0)
            FrmVincularCartao.FormBorderStyle = FormBorderStyle.Fixed3D


            System.Diagnostics.Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            Dim fullScreen As System.Windows.Forms.Screen = System.Windows.Forms.Screen.AllScreens(0)


            FrmVincularCartao.StartPosition = FormStartPosition.Manual

            FrmVincularCartao.Location = fullScreen.Bounds.Location + New Point(0, 0)
            FrmVincularCartao.WindowState = FormWindowState.Maximized

            FrmVincularCartao.Location = New Point(0, 0)

        Catch ex As Exception

            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)

        End Try

        Frm_espera.Close()

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVincularCartao.ShowDialog()))

    End Sub

    Private Sub Btn_incluir_torneio_Click(sender As Object, e As EventArgs) Handles Btn_incluir_torneio.Click


        Timers_desabilitados()
        FecharLocalConexoes()

        Me.Close()

        Frm_espera.Close()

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

        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRanking.ShowDialog()))

    End Sub

End Class
