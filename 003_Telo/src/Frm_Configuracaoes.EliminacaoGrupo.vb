' Records player eliminations from the tournament grid in MySQL. A context-menu action on the
' placement column gives the current row the next free finishing place, checks it against places
' already stored and then refreshes the grid. Placements are stored in fichas_torneio.ft_valor.
' Ultima_colocacao derives the next place from the lowest stored value or, before any elimination,
' from the count of entries, and Sem_repeticao rejects a place that is already taken.
' GravarEliminacaoGrupo saves the row at LinhaSelect with its prize. The methods share form fields
' such as linha_colocacao, posica_ant, ft_valor_ultima_colocacao and repeticao_int, so
' COLOCACAO_ARRAY must run before the cell changes and Sem_repeticao after.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the row's cells and takes the CPF linked to the card in this cash session. It then
    ''' looks up the prize for the placement and deletes and re-inserts both the row's
    ''' fichas_torneio record and its 'T' cash report entry, so running it twice replaces them
    ''' rather than duplicating them.
    ''' </summary>
    Sub GravarEliminacaoGrupo()

        Dim command As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing

        ' The connection is closed and reopened before each command, because a reader left open by
        ' the previous command would block the next one on the same connection.
        connection.Close()
        connection.Open()
        Dim torneio_num As Integer = 0
        Dim num_cartao As Integer = 0
        Dim fichas As Integer = 0
        Dim mesa As Integer = 0
        Dim num_colocacao As Integer = 0
        Dim posicao As Integer = 0
        Dim id_torneio As String = Nothing

        ' A DBNull cell leaves the default (0 or Nothing). A non-numeric Cartao, Mesa, Colocação
        ' or Posição cell throws in CInt.
        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("Cartao").Value) Then
            num_cartao = CInt(CStr(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("Cartao").Value))
        End If
        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("CPF").Value) Then
            CPF = CStr(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("CPF").Value)
        End If
        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("Torneio").Value) Then
            id_torneio = CStr(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("Torneio").Value)
        End If
        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("Mesa").Value) Then
            mesa = CInt(CStr(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("Mesa").Value))
        End If
        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("Colocação").Value) Then
            num_colocacao = CInt(CStr(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("Colocação").Value))
        End If
        If Not IsDBNull(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("Posição").Value) Then
            posicao = CInt(CStr(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("Posição").Value))
        End If

        ' The same command object runs every statement below, so @torneio is added once and
        ' reused. @cpf and @premio are added before the fichas_torneio insert and stay on the
        ' command for the later relatorio_caixa statements.
        command.Parameters.AddWithValue("@torneio", id_torneio)
        Dim premio As Decimal
        Dim DescricaoPremio As String
        Dim nova_ficha As Decimal

        'BUSCAR CPF 
        command.CommandText = "SELECT * FROM cartao where ca_numero = " & num_cartao & " and ca_cx_id = " & caixa_id & ";"

        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        Finally
        End Try

        Try
            ' A CPF found in the cartao table overrides the one read from the grid. Any read error
            ' is ignored and the grid value is kept.
            If reader.Read Then
                If Not IsDBNull(reader("ca_cpf")) Then
                    CPF = CStr(reader("ca_cpf"))
                End If
            End If
        Catch ex As Exception
        End Try
        connection.Close()
        connection.Open()

        command.CommandText = Nothing
        command.CommandText = "SELECT * FROM premiacao WHERE pre_torneio_id=@torneio AND pre_colocacao=" & num_colocacao & ""
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Clube Exemplo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        ' With no prize row for this placement, premio stays 0, and the cash report insert at the
        ' end is skipped.
        premio = 0
        If reader.Read Then
            If Not IsDBNull(reader("pre_valor")) Then
                premio = CDec(reader("pre_valor"))
            End If
        End If
        connection.Close()
        connection.Open()
        ' No transaction wraps these steps, so an error after this DELETE returns with the old row
        ' already removed.
        command.CommandText = "delete from fichas_torneio where ft_torneio_id = @torneio And ft_cartao = " & num_cartao
        Try
            reader = command.ExecuteReader
        Catch ex As MySqlException
            MsgBox("Error: " & ex.Message)
            Return
        Finally
        End Try
        connection.Close()
        connection.Open()

        ' Values follow the column list in order, so Mesa goes into ft_colocacao and the placement
        ' into ft_valor, the column that Sem_repeticao, Ultima_colocacao and Max_coloca_jog read
        ' as the placement.
        command.CommandText = "INSERT INTO fichas_torneio (ft_torneio_id,ft_cartao,ft_colocacao,ft_valor,ft_cpf,ft_posicao, ft_premio) VALUES(@torneio," & num_cartao & "," & mesa & "," & num_colocacao & ",@cpf," & posicao & ",@premio);"
        command.Parameters.AddWithValue("@cpf", CPF)
        command.Parameters.Add("@premio", MySqlDbType.Decimal)
        command.Parameters("@premio").Value = premio

        Try
            reader = command.ExecuteReader
        Catch ex As MySqlException
            MsgBox("Error: " & ex.Message)
            Return
        Finally
        End Try
        connection.Close()

        ' Placement 3 gives "Prêmio 3º". A placement of 0 or less gives just "Prêmio".
        DescricaoPremio = "Prêmio " & num_colocacao & "º"
        If (num_colocacao <= 0) Then
            DescricaoPremio = "Prêmio"
        End If
        nova_ficha = 0
        connection.Close()
        connection.Open()
        ' This delete runs even when premio is 0, so a player whose new placement carries no prize
        ' loses the earlier entry without getting a new one.
        command.CommandText = "DELETE from relatorio_caixa where rc_cx_id = " & caixa_id & "  And rc_ma_status='T' AND rc_tr_id=@torneio AND  rc_cpf=@cpf AND rc_cartao=" & num_cartao & " "
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        connection.Close()
        'Salvar relatório o Caixa
        If (premio <> 0) Then
            connection.Open()
            command.CommandText = Nothing
            command.CommandText = "INSERT INTO relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_cpf,rc_tr_id,rc_cartao) VALUES(" & caixa_id & ",'T','" & DescricaoPremio & "',@premio,@cpf,@torneio," & num_cartao & ")"
            ' The prize is written negated in the cash report, so 150.00 becomes -150.00. This
            ' reuses the @premio parameter from the fichas_torneio insert.
            command.Parameters("@premio").Value = premio * -1
            Try
                reader = command.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Return
            End Try
            connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Assigns the next elimination place to the player in the current row. It first checks that an
    ''' eliminator card is set and, when Btn_jog_sorteio shows a number above 1, that the eliminated
    ''' player is not the eliminator.
    ''' </summary>
    Private Sub UltimaColocaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UltimaColocaçãoToolStripMenuItem.Click

        If cartao_eliminador = 0 Then
            MsgBox("Não existe jogador eliminador. Clicle no nome do eliminador e depois no campo coloção do eliminado.")
            Return
        End If
        Dim Continuar As Short
        Dim LinhaSelect As Integer
        ' This local LinhaSelect shadows the form member of the same name, so
        ' GravarEliminacaoGrupo does not see this value.
        LinhaSelect = Dgv_sorteio_jog_ja.CurrentCell.RowIndex
        Cartao = CInt(CStr(Dgv_sorteio_jog_ja.Rows(LinhaSelect).Cells("Cartao").Value))
        If CDbl(Btn_jog_sorteio.Text) > 1 And Cartao = cartao_eliminador Then
            MsgBox("Eliminador nao pode ser igual a eliminado sem estar somente ele")
            Return
        End If
        Dim Message As String = "O Jogador Eliminador vc tem certeza que é : " & nome_jog & ". Confirmar?"
        Dim TabelaGrelha As String = 20
        Continuar = MsgBox(Message, TabelaGrelha)
        ' Only a No answer stops here. Any other response continues.
        If Continuar = vbNo Then   ' Evaluate response.
            Exit Sub
        Else
            Select Case Dgv_sorteio_jog_ja.CurrentCell.ColumnIndex
                Case 6
                    Call BuscarQtdSeleccionado()
                    ' Two or more selected players are handed to EliminacoesPorGrupo. Otherwise
                    ' only the current row is placed here.
                    If QtdJogSeleccionados >= 2 Then
                        EliminacoesPorGrupo()
                    Else
                        ' The previous placement is saved in posica_ant before the cell is
                        ' overwritten, so Sem_repeticao can restore it if the new place is a
                        ' duplicate.
                        Call COLOCACAO_ARRAY()
                        Call Ultima_colocacao()
                        ' A computed place of 0 stops here. That happens with no entries and no
                        ' placements, when the lowest stored place is 1, or when a query failed.
                        If ft_valor_ultima_colocacao = 0 Then
                            Return
                        End If
                        linha_colocacao = Dgv_sorteio_jog_ja.CurrentCell.RowIndex
                        ' A row that already has a positive place is left unchanged.
                        If Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Value > 0 Then
                            Return
                        End If
                        Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Selected = True
                        Dgv_sorteio_jog_ja.BeginEdit(True)
                        Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Value = ft_valor_ultima_colocacao
                        Dgv_sorteio_jog_ja.EndEdit(CType(-1, DataGridViewDataErrorContexts))
                        Call Sem_repeticao()
                        ' On a duplicate, Sem_repeticao has already reset the cell to posica_ant.
                        ' Only the flag is cleared here, and the timers stay off.
                        If repeticao_int = 1 Then
                            repeticao_int = 0
                        Else
                            Call Eliminador_1()
                            Call Colocacao()
                            Call Format_Rows_4()
                            Call Jogadores()
                            Call LoadTorneiosRecord()
                            ' Timer7 and Timer8, stopped by the mouse-up handler, are restarted
                            ' only after a placement succeeds and the refresh runs.
                            Timer7.Enabled = True
                            Timer8.Enabled = True
                        End If

                    End If
                Case Else
                    MsgBox("Você não cliclou na coluna colocação do eliminado")
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Stores the highest positive ft_valor for torneio_id in max_eliminados. When no such row
    ''' exists or the query fails, max_eliminados keeps its previous value.
    ''' ft_valor_ultima_colocacao is reset to 0 as a side effect.
    ''' </summary>
    Private Sub Max_coloca_jog()
        Dim command As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        'buscar a ultima colocoação da mesa
        ft_valor_ultima_colocacao = 0

        connection.Close()
        connection.Open()
        LoadTorneiosRecord()
        command.CommandText = Nothing
        command.CommandText = "Select max(ft_valor) As max_eliminados FROM fichas_torneio WHERE ft_torneio_id=" & torneio_id & " And ft_valor>0"
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        If reader.Read Then
            If Not IsDBNull(reader("max_eliminados")) Then
                max_eliminados = CInt(reader("max_eliminados"))
            End If
        End If
        connection.Close()
    End Sub
    ''' <summary>
    ''' The first call only sets pri_vez and changes nothing. Later calls shift every positive
    ''' placement by one: with a maximum of 8, txtCount 10 turns a place of 5 into 6 and txtCount 6
    ''' turns it into 4. Equal values or a maximum of 0 leave it unchanged.
    ''' </summary>
    Private Sub Format_Rows_4()
        If pri_vez = 0 Then
            pri_vez = 1
        Else

            Call Max_coloca_jog()
            Dim ValorColumn As Integer

            'formatar comentario do resultado
            ValorColumn = CInt(Me.txtCount.Text)
            Dim num As Integer
            num = 0
            For i As Integer = num To Dgv_sorteio_jog_ja.RowCount - 1
                ' codmat and Cartao are form fields, so after the loop they hold the last row's
                ' values.
                codmat = CInt(CStr(Dgv_sorteio_jog_ja.Rows(i).Cells("Torneio").Value))
                Cartao = CInt(CStr(Dgv_sorteio_jog_ja.Rows(i).Cells("Cartao").Value))
                ' A DBNull or non-numeric Colocação cell throws here and stops the loop.
                colocacao_jogador = CInt(CStr(Dgv_sorteio_jog_ja.Rows(i).Cells("Colocação").Value))

                If colocacao_jogador > 0 Then
                    If ValorColumn > max_eliminados And max_eliminados <> 0 Then
                        Dgv_sorteio_jog_ja.Rows(i).Cells("Colocação").Value = colocacao_jogador + 1
                    ElseIf ValorColumn < max_eliminados And max_eliminados <> 0 Then
                        Dgv_sorteio_jog_ja.Rows(i).Cells("Colocação").Value = colocacao_jogador - 1
                    End If

                End If
            Next

        End If
    End Sub
    ''' <summary>
    ''' The duplicate check runs only when the current column index is 6 or 7 and the cell has a value.
    ''' Otherwise repeticao_int stays 0.
    ''' </summary>
    Sub Sem_repeticao()
        repeticao_int = 0
        Dim ft_valor As Integer
        linha_colocacao = 0
        linha_colocacao = Dgv_sorteio_jog_ja.CurrentCell.RowIndex
        Dim coll As Integer
        coll = 0
        coll = Dgv_sorteio_jog_ja.CurrentCell.ColumnIndex
        If coll <> 6 And coll <> 7 Then
            Exit Sub
        End If

        ' A cell whose comparison with Nothing throws is treated as empty, leaving repeticao_int
        ' at 0.
        Try
            If Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Value = Nothing Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        ' Uses connection1, not connection. It is closed first so that a reader still open from an
        ' earlier call does not block the query.
        Dim command As MySqlCommand = connection1.CreateCommand()
        Dim reader As MySqlDataReader = Nothing

        connection1.Close()
        connection1.Open()

        command.CommandText = Nothing
        command.CommandText = "Select ft_valor FROM fichas_torneio WHERE ft_torneio_id=@torneio  And ft_valor=@colocacao"
        command.Parameters.AddWithValue("@torneio", Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Torneio").Value)
        command.Parameters.AddWithValue("@colocacao", Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Value)
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        ft_valor = 0
        If reader.Read Then
            If Not IsDBNull(reader("ft_valor")) Then
                ft_valor = CInt(reader("ft_valor"))
            End If
        End If
        ' On a match the cell goes back to posica_ant, so COLOCACAO_ARRAY must already have run
        ' for this row.
        If ft_valor > 0 And ft_valor = Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Value Then
            MsgBox("Já existe um jogador nesta colocação", MsgBoxStyle.Information, "ERRO")
            repeticao_int = 1
            Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Value = posica_ant
        End If

    End Sub
    ''' <summary>
    ''' Copies the current row's index into linha_colocacao and its Colocação value into posica_ant.
    ''' </summary>
    Sub COLOCACAO_ARRAY()
        posica_ant = 0
        linha_colocacao = 0
        linha_colocacao = Dgv_sorteio_jog_ja.CurrentCell.RowIndex
        posica_ant = Dgv_sorteio_jog_ja.Rows(linha_colocacao).Cells("Colocação").Value
    End Sub

    ''' <summary>
    ''' Any mouse-up stops Timer7 and Timer8. A right-click on a data cell makes that cell current
    ''' so the context menu acts on it, while header clicks (index -1) exit. linha_colocacao is
    ''' taken from the old current cell before the move.
    ''' </summary>
    Private Sub Dgv_sorteio_jog_ja_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_sorteio_jog_ja.CellMouseUp
        Timer7.Enabled = False
        Timer8.Enabled = False
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                linha_colocacao = Dgv_sorteio_jog_ja.CurrentCell.RowIndex
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then ' you need to also handle column index
                    Exit Sub
                End If
                Dgv_sorteio_jog_ja.CurrentCell = Dgv_sorteio_jog_ja(e.ColumnIndex, e.RowIndex) ' select the cell under mouse
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sets ft_valor_ultima_colocacao to the next place to assign. With no positive ft_valor yet,
    ''' it is the count of entries (12 entries give 12); otherwise it is one below the lowest stored
    ''' place (lowest 9 gives 8).
    ''' </summary>
    Public Sub Ultima_colocacao()

        Dim command As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        command.CommandText = Nothing
        command.CommandText = "Select Count(mo_entrada) As Entradas FROM movimento WHERE mo_cx_id=" & caixa_id & " And mo_codmat=" & Torneio & " And mo_entrada=1"
        Dim Entradas As Integer
        Dim torneio_eliminado As Integer
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        Entradas = 0
        If reader.Read Then
            If Not IsDBNull(reader("Entradas")) Then
                Entradas = CInt(reader("Entradas"))
            End If
        End If
        connection.Close()
        ' The reset comes after the count, so if the second query fails the method returns with 0,
        ' which the caller treats as a reason to stop.
        ft_valor_ultima_colocacao = 0
        'buscar a ultima colocoação
        connection.Close()
        connection.Open()

        command.CommandText = Nothing
        command.CommandText = "Select min(ft_valor) As eliminados FROM fichas_torneio WHERE ft_torneio_id=" & Torneio & " And ft_valor>0"
        Try
            reader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        torneio_eliminado = 0
        If reader.Read Then
            If Not IsDBNull(reader("eliminados")) Then
                torneio_eliminado = CInt(reader("eliminados"))
            End If
        End If
        connection.Close()
        If torneio_eliminado <= 0 Then
            ft_valor_ultima_colocacao = Entradas
        Else
            ft_valor_ultima_colocacao = torneio_eliminado - 1
        End If

    End Sub
End Class
