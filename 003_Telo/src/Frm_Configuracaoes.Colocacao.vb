' Records and clears tournament placements for players shown in two grids of the settings form,
' and writes them to the MySQL tables fichas_torneio and relatorio_caixa. Colocacao copies a row
' of Dgv_sorteio_jog_ja into fichas_torneio, looks up the prize in premiacao and books it as a
' negative relatorio_caixa entry. Colocacao_Zerado rewrites a row of
' DataGridView_Lista_de_colocacoes without touching prizes. The context-menu handlers ask for
' confirmation, blank grid cells, then call these writers and refresh through Jogadores and
' LoadTorneiosRecord. Timer7 and Timer8 are switched off on mouse-up in the placement grid, and
' the menu handlers switch them back on before returning.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    Public Sub Colocacao()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim oReader As MySqlDataReader = Nothing
        ' Closing and reopening gives an open connection whatever state a previous caller left it
        ' in. The same Close/Open pair between queries releases the previous reader, because a
        ' MySQL connection allows only one open reader at a time.
        connection.Close()
        connection.Open()
        Dim linha As Integer = 0
        Dim coluna As Integer = 0
        Dim Linha_coloca As Integer = 0
        Dim col_mesa As Integer = 0
        Dim col_posicao As Integer = 0
        Dim col_cell_colocacao As Integer = 0
        Dim col_colocacao As Integer = 0
        Dim Torneio As String = Nothing

        ' Every value comes from the current cell's row, so the caller must make that row current
        ' first.
        linha = Dgv_sorteio_jog_ja.CurrentCell.RowIndex
        coluna = Dgv_sorteio_jog_ja.CurrentCell.ColumnIndex

        ' A card number is required; an empty Cartao cell ends the method before any database
        ' work.
        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(linha).Cells("Cartao").Value) Then
            Me.Cartao = CStr(Dgv_sorteio_jog_ja.Rows(linha).Cells("Cartao").Value)
        Else
            Exit Sub
        End If

        ' The CPF from the grid is only a fallback and is overwritten below when the card table
        ' holds a CPF for this card.
        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(linha).Cells("CPF").Value) Then
            Me.CPF = (Dgv_sorteio_jog_ja.Rows(linha).Cells("CPF").Value)
        End If

        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(linha).Cells("Torneio").Value) Then
            Torneio = (Dgv_sorteio_jog_ja.Rows(linha).Cells("Torneio").Value)
        End If

        ' Empty Mesa, Colocação or Posição cells leave the value at 0, and that 0 is what gets
        ' written to fichas_torneio.
        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(linha).Cells("Mesa").Value) Then
            col_mesa = CStr(Dgv_sorteio_jog_ja.Rows(linha).Cells("Mesa").Value)
        End If


        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(linha).Cells("Colocação").Value) Then
            col_colocacao = CStr(Dgv_sorteio_jog_ja.Rows(linha).Cells("Colocação").Value)
        End If

        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(linha).Cells("Posição").Value) Then

            col_posicao = CStr(Dgv_sorteio_jog_ja.Rows(linha).Cells("Posição").Value)


        End If

        ' @torneio is added once and reused by every later statement run on this same command.
        cmd.Parameters.AddWithValue("@torneio", Torneio)
        cmd.CommandText = "SELECT * FROM cartao where ca_numero = " & Cartao & " and " &
                      "ca_cx_id = " & caixa_id & ";"

        Try
            oReader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' A failed read is ignored, which leaves the CPF taken from the grid.
        Try

            If oReader.Read Then

                If Not IsDBNull(oReader("ca_cpf")) Then
                    Me.CPF = oReader("ca_cpf")
                End If
            End If
        Catch ex As Exception

        End Try
        connection.Close()
        connection.Open()


        Dim valorpremio As Decimal
        Dim Descricao As String
        Dim value As Decimal

        cmd.CommandText = Nothing

        cmd.CommandText = "SELECT * FROM premiacao WHERE pre_torneio_id=@torneio AND pre_colocacao=" & col_colocacao & ""

        Try
            oReader = cmd.ExecuteReader()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Clube Exemplo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End Try
        ' valorpremio stays 0 when no premiacao row matches the tournament and placement or
        ' pre_valor is null, and a 0 prize later skips the relatorio_caixa insert.
        valorpremio = 0
        If oReader.Read Then
            If Not IsDBNull(oReader("pre_valor")) Then
                valorpremio = (oReader("pre_valor"))
            End If
        End If

        connection.Close()
        connection.Open()
        ' Deleting first and then inserting means that rerunning for the same tournament and card
        ' replaces its earlier fichas_torneio record instead of adding another.
        cmd.CommandText = ("delete from fichas_torneio where ft_torneio_id = @torneio And ft_cartao = " & Cartao)
        Try
            oReader = cmd.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.Message)
            Exit Sub
        Finally
        End Try
        connection.Close()
        connection.Open()
        ' The Mesa value goes into ft_colocacao and the Colocação value into ft_valor.
        ' Max_colocacao and the zero-all handler read and reset placements through ft_valor, so
        ' they depend on this mapping.
        cmd.CommandText = "INSERT INTO fichas_torneio (ft_torneio_id,ft_cartao,ft_colocacao,ft_valor,ft_cpf,ft_posicao, ft_premio) VALUES(@torneio," & Cartao & "," & col_mesa & "," & col_colocacao & ",@cpf," & col_posicao & ",@premio);"

        ' @premio and @cpf stay on the command, so the relatorio_caixa delete below can use @cpf
        ' and the final insert only has to change @premio's value.
        cmd.Parameters.Add("@premio", MySqlDbType.Decimal)
        cmd.Parameters("@premio").Value = valorpremio
        cmd.Parameters.AddWithValue("@cpf", CPF)

        Try
            oReader = cmd.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.Message)
            Exit Sub
        Finally
        End Try

        connection.Close()

        ' Placement 3 gives "Prêmio 3º"; zero or a negative placement gives plain "Prêmio".
        Descricao = "Prêmio " & col_colocacao & "º"
        If col_colocacao <= 0 Then
            Descricao = "Prêmio"
        End If

        value = 0


        connection.Close()
        connection.Open()


        ' The earlier 'T' entry for this caixa_id, tournament, CPF and card is removed even when
        ' the new prize is 0, so a rerun never leaves an old prize booked.
        cmd.CommandText = "DELETE from relatorio_caixa where rc_cx_id = " & caixa_id & "  And rc_ma_status='T' AND rc_tr_id=@torneio AND  rc_cpf=@cpf AND rc_cartao=" & Cartao & " "

        Try
            oReader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        connection.Close()


        If valorpremio = 0 Then
        Else

            connection.Open()
            cmd.CommandText = Nothing
            cmd.CommandText = "INSERT INTO relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_cpf,rc_tr_id,rc_cartao) VALUES(" & caixa_id & ",'T','" & Descricao & "',@premio,@cpf,@torneio," & Cartao & ")"

            ' The prize is booked as a negative amount, so a prize of 500 is written as -500.
            cmd.Parameters("@premio").Value = -valorpremio


            Try
                oReader = cmd.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            connection.Close()

        End If

    End Sub



    ''' <summary>
    ''' Clears the selected player's placement in DataGridView_Lista_de_colocacoes and writes the
    ''' row back through Colocacao_Zerado. It does this only for the highest recorded placement, and
    ''' only after the user confirms.
    ''' </summary>
    Private Sub ZeraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZeraToolStripMenuItem.Click

        Dim coluna As Integer = 0

        Try

            ' With no current cell this throws, and the handler restarts the timers and returns.
            coluna = DataGridView_Lista_de_colocacoes.CurrentCell.ColumnIndex

        Catch ex As Exception
            Timer7.Enabled = True
            Timer8.Enabled = True
            Exit Sub

        End Try
        Dim msg As String
        Dim title As String
        Dim response As Short

        Linha_colocacao = 0
        linha_colocacao = DataGridView_Lista_de_colocacoes.CurrentCell.RowIndex

        ' Refreshes max_coloca from fichas_torneio for the form's Torneio field before the check
        ' below.
        Max_colocacao()




        ' Only a row whose placement is at least the stored maximum may be cleared. With
        ' max_coloca 5, a row showing 3 is refused and a row showing 5 goes ahead; an empty cell
        ' is also refused.
        If IsDBNull(Me.DataGridView_Lista_de_colocacoes.Rows(Linha_colocacao).Cells("Colocação").Value) OrElse max_coloca > Me.DataGridView_Lista_de_colocacoes.Rows(Linha_colocacao).Cells("Colocação").Value Then

            MsgBox("Ação nõa valida")
            Timer7.Enabled = True
            Timer8.Enabled = True
            Exit Sub
        End If


        Dim Cliente As String = Me.DataGridView_Lista_de_colocacoes.Rows(Linha_colocacao).Cells("JOGADORES").Value
        msg = "Você está prestes a zerar colocação do jogador : " & Cliente & ". Confirmar?"    ' Define message.
        ' title is passed as MsgBox's second argument, which selects the buttons and icon rather
        ' than the caption.
        title = 20
        ' Display message.
        response = MsgBox(msg, title)


        'Yes : 6
        'No : 7
        'Cancel : 2


        If response = vbNo Then               ' User chose No.
            Timer7.Enabled = True
            Timer8.Enabled = True
            Exit Sub
        Else
            ' Any answer other than No clears the cell. BeginEdit and EndEdit wrap the assignment
            ' so the blank is committed before Colocacao_Zerado reads the row.
            DataGridView_Lista_de_colocacoes.Rows(linha_colocacao).Cells("Colocação").Selected = True


            DataGridView_Lista_de_colocacoes.BeginEdit(True)
            DataGridView_Lista_de_colocacoes.Rows(linha_colocacao).Cells("Colocação").Value = Nothing
            DataGridView_Lista_de_colocacoes.EndEdit()

            ' Colocacao_Zerado reads the current cell's row, which is the same row linha_colocacao
            ' was taken from.
            Colocacao_Zerado()


            Timer7.Enabled = True
            Timer8.Enabled = True

        End If
    End Sub

    Private Sub DataGridView_Lista_de_colocacoes_CellMouseUp(ByVal sender As System.Object,
                                                             ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView_Lista_de_colocacoes.CellMouseUp

        ' The timers stop on every mouse-up in this grid, not only on right-clicks, and stay off
        ' until a menu handler switches them back on.
        Timer7.Enabled = False
        Timer8.Enabled = False


        Try

            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                ' linha_colocacao is taken before the current cell moves. The current cell then
                ' moves to the clicked cell so the menu items act on the row under the mouse.
                ' Header clicks (index -1) stop here, and any exception is ignored.
                linha_colocacao = DataGridView_Lista_de_colocacoes.CurrentCell.RowIndex
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                    Exit Sub
                End If
                DataGridView_Lista_de_colocacoes.CurrentCell =
               DataGridView_Lista_de_colocacoes(e.ColumnIndex, e.RowIndex)

            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Rewrites the fichas_torneio row for a card from the current values in
    ''' DataGridView_Lista_de_colocacoes. It writes no prize and does not touch relatorio_caixa.
    ''' </summary>
    Public Sub Colocacao_Zerado()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim oReader As MySqlDataReader = Nothing


        connection.Close()
        connection.Open()
        Dim linha As Integer = 0
        Dim coluna As Integer = 0
        Dim Col_torneio As Integer = 0
        Dim col_mesa As Integer = 0
        Dim col_posicao As Integer = 0
        Dim col_colocacao As Integer = 0
        Dim Cartao As Integer = 0
        Dim Torneio As String = Nothing

        linha = DataGridView_Lista_de_colocacoes.CurrentCell.RowIndex
        coluna = DataGridView_Lista_de_colocacoes.CurrentCell.ColumnIndex


        ' While zt is 1, the row index comes from Zera_tudo instead of the current cell.
        If zt = 1 Then linha = Zera_tudo


        If Not IsDBNull(Me.DataGridView_Lista_de_colocacoes.Rows(linha).Cells("Cartao").Value) Then
            Cartao = CStr(Me.DataGridView_Lista_de_colocacoes.Rows(linha).Cells("Cartao").Value)
        End If

        ' Cartao is an Integer here, so the cell text is converted; a missing card leaves 0, and
        ' nothing is deleted or written.
        If Cartao = 0 Then Exit Sub

        If Not IsDBNull(Me.DataGridView_Lista_de_colocacoes.Rows(linha).Cells("Torneio").Value) Then
            Torneio = Me.DataGridView_Lista_de_colocacoes.Rows(linha).Cells("Torneio").Value
        End If
        If Not IsDBNull(Me.DataGridView_Lista_de_colocacoes.Rows(linha).Cells("Mesa").Value) Then
            col_mesa = CStr(Me.DataGridView_Lista_de_colocacoes.Rows(linha).Cells("Mesa").Value)
        End If


        If Not IsDBNull(Me.DataGridView_Lista_de_colocacoes.Rows(linha).Cells("Colocação").Value) Then
            col_colocacao = CStr(Me.DataGridView_Lista_de_colocacoes.Rows(linha).Cells("Colocação").Value)
        End If

        If Not IsDBNull(Me.DataGridView_Lista_de_colocacoes.Rows(linha).Cells("Posição").Value) Then
            col_posicao = CStr(Me.DataGridView_Lista_de_colocacoes.Rows(linha).Cells("Posição").Value)
        End If

        ' Deleting first and then inserting replaces this card's record for the tournament.
        cmd.Parameters.AddWithValue("@torneio", Torneio)
        cmd.CommandText = ("delete from fichas_torneio where ft_torneio_id = @torneio and ft_cartao = " & Cartao)

        Try
            oReader = cmd.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.Message)
            Exit Sub
        Finally

        End Try

        connection.Close()

        connection.Open()
        cmd.CommandText = "SELECT * FROM cartao where ca_numero = " & Cartao & " and " &
                      "ca_cx_id = " & caixa_id & ";"

        Try
            oReader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try

            ' CPF is not read from the grid here. Without a matching card row, Me.CPF is left
            ' empty.
            Me.CPF = ""
            If oReader.Read Then

                If Not IsDBNull(oReader("ca_cpf")) Then
                    Me.CPF = oReader("ca_cpf")
                End If
            End If
        Catch ex As Exception

        End Try
        connection.Close()
        connection.Open()


        cmd.Parameters.AddWithValue("@cpf", CPF)
        ' ft_qtdfichas always receives 0 because Col_torneio is never assigned. As in Colocacao,
        ' the Mesa value goes to ft_colocacao and the Colocação value to ft_valor.
        cmd.CommandText = "INSERT INTO fichas_torneio (ft_torneio_id,ft_cartao,ft_qtdfichas,ft_colocacao,ft_valor,ft_cpf,ft_posicao) VALUES(@torneio," & Cartao & "," & Col_torneio & "," & col_mesa & "," & col_colocacao & ",@cpf," & col_posicao & ");"

        Try
            oReader = cmd.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.Message)
            Exit Sub
        Finally
        End Try
        connection.Close()
        connection.Open()


    End Sub

    Private Sub Txt_Minutos_TextChanged_1(sender As Object, e As EventArgs) Handles Txt_Minutos.TextChanged

        Try
            ' The text plus 1 is numeric addition. For example, with minutes "14" and level "2",
            ' 15 is compared with column 3 of row 1 and, if equal, Btn_Up is disabled. Non-numeric
            ' text or a missing row throws and is ignored, and nothing here enables Btn_Up again.
            If CInt(Txt_Minutos.Text + 1) = Dgv_Niveis.Rows(txt_niv_id.Text - 1).Cells(3).Value() Then
                Btn_Up.Enabled = False
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub Btn_fonte1_Click(sender As Object, e As EventArgs) Handles Btn_fonte1.Click

        Btn_gravar_config.Enabled = True
        ' The dialog opens with the label's current font, and Btn_gravar_config is enabled even if
        ' the dialog is cancelled.
        My_Font1.Font = Telão.Frm_Telao.Lbl_Nome_Torneios.Font


        Dim result As DialogResult = My_Font1.ShowDialog()
        ' See if OK was pressed.
        If result = Windows.Forms.DialogResult.OK Then
            ' On OK, the font is applied to the tournament-name label on Frm_Telao, and its name
            ' and size are kept in Encabe_Fonte_name and Encabe_Fonte_tamhano.
            Telão.Frm_Telao.Lbl_Nome_Torneios.Font = My_Font1.Font
            Encabe_Fonte_name = My_Font1.Font.Name
            Encabe_Fonte_tamhano = My_Font1.Font.Size

        End If

    End Sub

    Private Sub Btn_atualizar_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click
        Limpa()
        Dim rdbmover As Integer = 0

        ' Remembers the checked radio button, clears both and checks it again, so CheckedChanged
        ' is raised again after Limpa for the same selection. If neither was checked, both stay
        ' cleared.
        If Rdb_torneios.Checked = True Then rdbmover = 1
        If Rdb_Manual.Checked = True Then rdbmover = 2
        Rdb_Manual.Checked = False
        Rdb_torneios.Checked = False
        If rdbmover = 1 Then Rdb_torneios.Checked = True
        If rdbmover = 2 Then Rdb_Manual.Checked = True
        rdbmover = 0

    End Sub

    ''' <summary>
    ''' Resets every placement of the form's Torneio on connection1. It sets ft_valor to 0 for all
    ''' of the tournament's fichas_torneio rows and deletes its eliminacoes rows.
    ''' </summary>
    Private Sub ZeraTudoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZeraTudoToolStripMenuItem.Click
        Timer7.Enabled = False
        Timer8.Enabled = False
        ' zt is 1 while the handler runs and goes back to 0 on every exit path.
        zt = 1

        Dim coluna_atual As Integer = 0
        Dim ct As MySqlCommand = connection1.CreateCommand


        Try

            coluna_atual = Me.DataGridView_Lista_de_colocacoes.CurrentCell.ColumnIndex

        Catch ex As Exception
            zt = 0
            Timer7.Enabled = True
            Timer8.Enabled = True
            Exit Sub

        End Try

        Zera_tudo = 0

        ' Only the first row is checked; if it has no placement, the handler returns without
        ' asking.
        If Me.DataGridView_Lista_de_colocacoes.Rows(Zera_tudo).Cells("Colocação").Value = Nothing Then
            zt = 0
            Timer7.Enabled = True
            Timer8.Enabled = True
            Exit Sub
        End If

        Dim msg As String
        Dim title As String
        Dim response As Short
        Dim valor_torn As String


        msg = "Você está prestes a zerar as colocações de todos os jogadores. Confirmar?"    ' Define message.
        title = 20
        ' Display message.
        response = MsgBox(msg, title)


        'Yes : 6
        'No : 7
        'Cancel : 2


        If response = vbNo Then               ' User chose No.
            zt = 0
            Timer7.Enabled = True
            Timer8.Enabled = True
            Exit Sub
        Else

            connection1.Close()
            connection1.Open()

            ct.CommandText = Nothing
            ' Setting ft_valor to 0 removes every row from Max_colocacao's ft_valor>0 maximum, so
            ' max_coloca reads 0 afterwards.
            ct.CommandText = "Update fichas_torneio set ft_valor='0' where ft_torneio_id=" & Torneio & ""

            Try
                ' Failures of the update and the delete are swallowed, so logging and the refresh
                ' still run.
                ct.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            connection1.Close()
            connection1.Open()


            ct.CommandText = Nothing
            ct.CommandText = "delete from eliminacoes where el_codmat=" & Torneio & ""


            Try
                ct.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' Only the last command text, the eliminacoes delete, is logged.
            valor_torn = ct.CommandText
            ' troca apostrofe por aspas duplas

            valor_torn = Replace(valor_torn, "'", Chr(34))

            Log_Informacaoe = Nothing

            Log_Informacaoe = Now & "  " & valor_torn & "  " & "TELÃO-ZeraTudoToolStripMenuItem_Click"
            LOG()

            zt = 0
            ' With the grid reloaded and placements reset, the timers resume.
            Jogadores()
            LoadTorneiosRecord()

            Timer7.Enabled = True
            Timer8.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Sets max_coloca to the highest positive ft_valor for the form's Torneio. Stored values 0, 3
    ''' and 5 give 5, and no positive value gives 0. If the query fails, max_coloca keeps its old
    ''' value, because it is reset only after the query runs.
    ''' </summary>
    Public Sub Max_colocacao()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim oReader As MySqlDataReader = Nothing
        ft_valor_ultima_colocacao = 0


        connection.Close()
        connection.Open()

        cmd.CommandText = Nothing


        cmd.CommandText = "SELECT max(ft_valor) as eliminados FROM fichas_torneio WHERE ft_torneio_id=" & Torneio & " AND ft_valor>0"


        Try
            oReader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        max_coloca = 0

        If oReader.Read Then

            If Not IsDBNull(oReader("eliminados")) Then
                max_coloca = oReader("eliminados")

            End If

        End If


        connection.Close()


    End Sub
    ''' <summary>
    ''' Clears the selected player's table, position and placement in Dgv_sorteio_jog_ja, writes the
    ''' row through Colocacao, then refreshes.
    ''' </summary>
    Private Sub ToolStripMenuItemZera_mesa_e_posicao_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemZera_mesa_e_posicao.Click

        Linha_colocacao = 0
        Dim coluna As Integer
        Try

            Linha_colocacao = Dgv_sorteio_jog_ja.CurrentCell.RowIndex


        Catch ex As Exception
            Timer7.Enabled = True
            Timer8.Enabled = True
            Exit Sub

        End Try
        coluna = 0
        Try

            coluna = Dgv_sorteio_jog_ja.CurrentCell.ColumnIndex

        Catch ex As Exception
            Timer7.Enabled = True
            Timer8.Enabled = True
            Exit Sub

        End Try


        ' A row with no Mesa value is left alone.
        If Me.Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Mesa").Value = Nothing Then
            Timer7.Enabled = True
            Timer8.Enabled = True
            Exit Sub
        End If

        ' Only a current cell in column 4 or 5 asks and clears the cells. From any other column,
        ' the row is still written back unchanged through Colocacao and the views are refreshed.
        If coluna = 4 Or coluna = 5 Then

            Dim Cliente As String = Me.Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("JOGADORES").Value
            Dim msg As String
            Dim title As String
            Dim response As Short


            msg = "Você está prestes a zerar mesa, posição e colocação do jogador : " & Cliente & ". Confirmar?"    ' Define message.
            title = 20
            ' Display message.
            response = MsgBox(msg, title)


            'Yes : 6
            'No : 7
            'Cancel : 2


            If response = vbNo Then               ' User chose No.
                Timer7.Enabled = True
                Timer8.Enabled = True
                Exit Sub
            Else
                Me.Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Mesa").Selected = True

                Me.Dgv_sorteio_jog_ja.BeginEdit(True)
                Me.Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Mesa").Value = Nothing
                Me.Dgv_sorteio_jog_ja.EndEdit()

                Me.Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Posição").Selected = True

                Me.Dgv_sorteio_jog_ja.BeginEdit(True)
                Me.Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Posição").Value = Nothing
                Me.Dgv_sorteio_jog_ja.EndEdit()

                Me.Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Selected = True

                Me.Dgv_sorteio_jog_ja.BeginEdit(True)
                Me.Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Value = Nothing
                Me.Dgv_sorteio_jog_ja.EndEdit()


            End If
        End If
        ' Colocacao reads the current cell's row, which is the same row linha_colocacao came from,
        ' so it stores the blanked cells.
        Colocacao()
        Jogadores()
        LoadTorneiosRecord()

        Timer7.Enabled = True
        Timer8.Enabled = True

    End Sub


End Class
