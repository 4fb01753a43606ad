' Records and clears tournament eliminations for players in the Dgvtorneios grid, writing each
' placing to fichas_torneio and its prize to relatorio_caixa. The menu handlers first call
' BuscarQtdSeleccionado: when QtdJogSeleccionados is two or more they use the group routines, and
' otherwise they act on the current cell's row. In the group path, EliminacoesPorGrupo writes the
' next placing into each selected row's Colocação cell and calls GravarEliminacaoGrupo, which
' reads that row back through LinhaSelect. The routines share form state (linha_colocacao,
' LinhaSelect, ft_valor_ultima_colocacao and the selection arrays) and switch Timer3 off while
' they edit the grid. In the zero handlers, the current column index chooses what is reset: 6 or 7
' resets table and position, and 4 resets the placing.
Imports MySql.Data

Imports MySql.Data.MySqlClient

Partial Public Class FrmTorneio
    Inherits Form

    ''' <summary>
    ''' Gives the next placing to each row listed in linhacolocacao, one row at a time. Each row's
    ''' Colocação cell is set to ft_valor_ultima_colocacao, and then the row is saved by
    ''' GravarEliminacaoGrupo. Ultima_colocacao is called again for every row, after the previous
    ''' row has been written. A rejected row stops the whole loop, and rows saved before it stay
    ''' saved.
    ''' </summary>
    Sub EliminacoesPorGrupo()
        Dim fr_split_select As Integer = 0
        For i = 0 To linhacolocacao.Count - 1
            If linhacolocacao(i) <> Nothing Then
                linha_colocacao = linhacolocacao(i)
                ' GravarEliminacaoGrupo reads its row through LinhaSelect, so LinhaSelect must
                ' point at this row before the call below.
                LinhaSelect = linha_colocacao
                atualisar_as = 1
                Timer3.Enabled = False
                Timer4.Enabled = False
                ' Any non-blank search text refuses the batch at the current row, before anything
                ' is written for it, and clears the selection.
                If Trim(txtSearch.Text) <> Nothing Then
                    MsgBox("Ação negada", MsgBoxStyle.Information)
                    Frm_espera.Close()
                    Array.Clear(linhacolocacao, 0, 500)
                    Array.Clear(CartaoJogadoresSeleccionado, 0, 500)
                    LimpaSeleccionado()
                    Exit Sub
                End If
                Call Timers_false()
                atualisar_as = 1
                Timer3.Enabled = False
                posica_ant = 0
                posica_ant = Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value
                Call Ultima_colocacao()
                ' A row whose placing is already above zero ends the batch, so placings are only
                ' given to rows that still hold zero.
                If Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value > 0 Then
                    MsgBox("Existe(m) jogador(es) que já possui(em) colocação(ões). Favor selecionar jogador(es) sem colocação.", MsgBoxStyle.Information)
                    Call Frm_espera.Close()
                    Array.Clear(linhacolocacao, 0, 500)
                    Array.Clear(CartaoJogadoresSeleccionado, 0, 500)
                    LimpaSeleccionado()
                    Exit Sub
                End If
                Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Selected = True
                ' The value is written inside a BeginEdit/EndEdit pair on the selected Colocação
                ' cell. sem_repeticao_EndEdit is checked right after EndEdit. When it is 1, this
                ' row is not saved and the batch ends after Colocacao and Format_Rows_4.
                Dgvtorneios.BeginEdit(True)
                linha_fichas = linha_colocacao
                Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value = ft_valor_ultima_colocacao
                Dgvtorneios.EndEdit()
                If sem_repeticao_EndEdit = 1 Then
                    sem_repeticao_EndEdit = 0
                    Call Colocacao()
                    Call Format_Rows_4()
                    Timer3.Enabled = True
                    Frm_espera.Close()
                    Array.Clear(linhacolocacao, 0, 500)
                    Array.Clear(CartaoJogadoresSeleccionado, 0, 500)
                    LimpaSeleccionado()
                    Exit Sub
                End If
                Try
                    ' Text that is not a number after its last '-' falls back to torneio_id.
                    fr_split_select = Split(fr_nome_mat_cartao_5.Text, "-").Last()
                Catch ex As Exception
                    fr_split_select = torneio_id
                End Try
                ' Called once for each accepted row, inside the loop, so each row's insert is
                ' committed before the next row's Ultima_colocacao call.
                Call GravarEliminacaoGrupo()
            End If
        Next
        ' Reached only when the loop runs to its end. The early exits above clear the arrays and
        ' the selection but leave QtdJogSeleccionados unchanged.
        QtdJogSeleccionados = 0
        Array.Clear(linhacolocacao, 0, 500)
        Array.Clear(CartaoJogadoresSeleccionado, 0, 500)
        Call LimpaSeleccionado()
    End Sub

    ''' <summary>
    ''' Unselects the Colocação cell in every grid row, which undoes the cell selections made by the
    ''' elimination steps.
    ''' </summary>
    Private Sub LimpaSeleccionado()
        For i As Integer = 0 To Dgvtorneios.RowCount - 1
            Dgvtorneios.Rows(i).Cells("Colocação").Selected = False
        Next
    End Sub


    ''' <summary>
    ''' Saves the grid row at LinhaSelect. It reads the row's card, tournament, chips, table,
    ''' placing, position and prize, then looks up the card's CPF and the prize for that placing. It
    ''' replaces the card's fichas_torneio row and then its manual prize entry in relatorio_caixa.
    ''' One command object serves every step, so parameters added early stay bound for all later
    ''' statements.
    ''' </summary>
    Sub GravarEliminacaoGrupo()
        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        Dim cartao_numero As Integer
        Dim valor_fichas As Integer
        Dim torneio_nome As String = Nothing
        Dim mesa As Integer
        Dim colocacao As Integer
        Dim posicao As Integer
        Dim premio As Integer

        ' A DBNull cell leaves its variable at 0, or at Nothing for the tournament. Values pass
        ' through CStr before CInt, so text such as "12" converts and non-numeric text throws
        ' here.
        If Not IsDBNull(Dgvtorneios.Rows(LinhaSelect).Cells("Cartao").Value) Then
            cartao_numero = CInt(CStr(Dgvtorneios.Rows(LinhaSelect).Cells("Cartao").Value))
        End If
        If Not IsDBNull(Dgvtorneios.Rows(LinhaSelect).Cells("Torneio").Value) Then
            torneio_nome = CStr(Dgvtorneios.Rows(LinhaSelect).Cells("Torneio").Value)
        End If
        If Not IsDBNull(Dgvtorneios.Rows(LinhaSelect).Cells("Fichas").Value) Then
            valor_fichas = CInt(CStr(Dgvtorneios.Rows(LinhaSelect).Cells("Fichas").Value))
        End If
        If Not IsDBNull(Dgvtorneios.Rows(LinhaSelect).Cells("Mesa").Value) Then
            mesa = CInt(CStr(Dgvtorneios.Rows(LinhaSelect).Cells("Mesa").Value))
        End If
        If Not IsDBNull(Dgvtorneios.Rows(LinhaSelect).Cells("Colocação").Value) Then
            colocacao = CInt(CStr(Dgvtorneios.Rows(LinhaSelect).Cells("Colocação").Value))
        End If
        If Not IsDBNull(Dgvtorneios.Rows(LinhaSelect).Cells("Posição").Value) Then
            posicao = CInt(CStr(Dgvtorneios.Rows(LinhaSelect).Cells("Posição").Value))
        End If
        If Not IsDBNull(Dgvtorneios.Rows(LinhaSelect).Cells("Prêmio").Value) Then
            premio = CInt(CStr(Dgvtorneios.Rows(LinhaSelect).Cells("Prêmio").Value))
        End If

        ' Shows the Prêmio column as currency with two decimals in the current culture.
        Dgvtorneios.Columns("Prêmio").DefaultCellStyle.Format = "c2"


        ' In VB, comparing a String to Nothing with = is also true for an empty string. A blank
        ' tournament or a card of 0 therefore ends the save before any query runs.
        If torneio_nome = Nothing Or cartao_numero = 0 Or torneio_nome = "0" Or cartao_numero = "0" Then
            Exit Sub
        End If

        ' The Torneio cell value is bound as @torneio and matched against pre_torneio_id,
        ' ft_torneio_id and rc_tr_id below.
        cmd.Parameters.AddWithValue("@torneio", torneio_nome)
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        ' The CPF is looked up by card number and caixa_id, and only the first returned row is
        ' read.
        cmd.CommandText = "SELECT * FROM cartao where ca_numero = " & cartao_numero & " and ca_cx_id = " & caixa_id & ";"


        Try
            reader = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' cpf is a form field. It is cleared here, so when the card has no row or ca_cpf is null,
        ' it stays empty.
        cpf = Nothing
        Try
            If reader.Read Then
                If Not IsDBNull(reader("ca_cpf")) Then
                    cpf = CStr(reader("ca_cpf"))
                End If
            End If
        Catch e As Exception
            Exit Try
        End Try

        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        cmd.CommandText = ""
        ' The prize comes from premiacao for this tournament and placing. When no row is found, or
        ' pre_valor is null, premio keeps the value read from the Prêmio cell.
        cmd.CommandText = ("SELECT * FROM premiacao WHERE pre_torneio_id=@torneio AND pre_colocacao=" & colocacao & "")

        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Northwind Cards", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        If reader.Read() Then
            If Not IsDBNull(reader("pre_valor")) Then
                ' CInt rounds to the nearest whole number and sends halves to the even side, so
                ' 150.5 becomes 150, 151.5 becomes 152 and 150.75 becomes 151. The rounded value
                ' is also written back to the grid.
                premio = CInt(CDbl(reader("pre_valor")))

                Dgvtorneios.Rows(LinhaSelect).Cells("Prêmio").Value = premio
            End If
        End If

        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        cmd.CommandText = Nothing
        ' A null cpf is bound as an empty string, so a card with no CPF matches relatorio_caixa
        ' rows whose rc_cpf is empty.
        cmd.Parameters.AddWithValue("@cpf", If(cpf, ""))
        cmd.Parameters.AddWithValue("@usuario", If(MetodoConexao.USUARIO, ""))
        ' In fichas_torneio, ft_colocacao receives the table (Mesa) and ft_valor receives the
        ' placing. The reset handlers and the min(ft_valor) query below depend on this mapping.
        ' The card's previous row is deleted in the same transaction as the insert, so the insert
        ' leaves one fichas_torneio row per card and tournament, and a failed insert keeps the old row.
        Dim transacao As MySqlTransaction = MetodoConexao.connection.BeginTransaction()
        cmd.Transaction = transacao
        cmd.CommandText = "delete from fichas_torneio where ft_torneio_id = @torneio and ft_cartao = " & cartao_numero
        Try
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO fichas_torneio (ft_torneio_id,ft_cartao,ft_qtdfichas,ft_colocacao,ft_valor,ft_cpf,ft_posicao, ft_premio,ft_cx_id) VALUES(@torneio," & cartao_numero & "," & valor_fichas & "," & mesa & "," & colocacao & ",@cpf," & posicao & " ," & premio & " ," & FrmMenuPrincipal.caixa_id & ");"
            cmd.ExecuteNonQuery()
            transacao.Commit()
        Catch myerror As MySqlException
            ' A failed rollback is ignored so that the MySqlException message is the one shown.
            ' Exceptions of other types are not caught here and leave the method after the
            ' Finally.
            Try
                transacao.Rollback()
            Catch
            End Try
            MsgBox("Error: " & myerror.Message)
            Exit Sub
        Finally
            cmd.Transaction = Nothing
        End Try

        MetodoConexao.connection.Close()
        ' Example: placing 3 gives "Premio 3º", while placing 0 or below gives just "Premio".
        Dim premio_colocacao_descricao As String = "Premio " & colocacao & "º"
        If colocacao <= 0 Then
            premio_colocacao_descricao = "Premio"
        End If


        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        ' Removes the card's earlier manual tournament entry ('T', rc_manual=1) for this caixa,
        ' tournament, CPF and user before a new one is written. Saving the same card twice
        ' therefore leaves one entry.
        cmd.CommandText = "DELETE from relatorio_caixa where rc_cx_id = " & FrmMenuPrincipal.caixa_id & "  And rc_ma_status='T' AND rc_tr_id=@torneio AND  rc_cpf=@cpf AND rc_cartao=" & cartao_numero & " AND rc_usuario =@usuario AND rc_manual=1 "
        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        MetodoConexao.connection.Close()

        ' For an Integer, <> Nothing means non-zero. A zero prize leaves the card with no manual
        ' entry after the delete above.
        If premio <> Nothing Then
            MetodoConexao.connection.Open()
            cmd.CommandText = ""
            ' The prize is stored as a negative amount, so premio 500 is written as rc_valor -500
            ' together with the description built above.
            cmd.CommandText = "INSERT INTO relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_cpf,rc_tr_id,rc_cartao,rc_usuario,rc_manual) VALUES(" & FrmMenuPrincipal.caixa_id & ",'" & "T" & "','" & premio_colocacao_descricao & "'," & (-premio) & ",@cpf,@torneio," & cartao_numero & ",@usuario," & 1 & ")"

            Try
                reader = cmd.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            MetodoConexao.connection.Close()
        End If

    End Sub

    ''' <summary>
    ''' Gives the next placing to the current row, or to the whole selection when two or more
    ''' players are selected. This single-row path does not call GravarEliminacaoGrupo. It ends
    ''' after writing the cell and calling Colocacao, Format_Rows_4 and Colocacao_format4.
    ''' </summary>
    Private Sub UltimaColocaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UltimaColocaçãoToolStripMenuItem.Click
        Call Timers_false()
        Call BuscarQtdSeleccionado()
        ' Two or more selected players go to EliminacoesPorGrupo followed by Button4_Click, and
        ' the single-row checks below are skipped.
        If QtdJogSeleccionados >= 2 Then
            Call EliminacoesPorGrupo()
            Call Button4_Click(sender, e)
            Frm_espera.Close()
            Exit Sub
        End If

        atualisar_as = 1
        Timer3.Enabled = False
        Timer4.Enabled = False

        If Trim(txtSearch.Text) <> Nothing Then
            MsgBox("Ação negada", MsgBoxStyle.Information)
            Call Button4_Click(sender, e)
            Frm_espera.Close()
            Exit Sub
        End If
        Call COLOCACAO_ARRAY()
        Call Ultima_colocacao()
        ' A zero left by Ultima_colocacao stops the handler and is reported as the player already
        ' having a placing.
        If ft_valor_ultima_colocacao = 0 Then
            MsgBox("Jogador já possui colocação.", MsgBoxStyle.Information)
            Call Button4_Click(sender, e)
            Call Frm_espera.Close()
            Exit Sub
        End If

        ' The target row is the current cell's row, not an entry of the selection arrays.
        linha_colocacao = Dgvtorneios.CurrentCell.RowIndex
        If Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value > 0 Then
            MsgBox("Jogador já possui colocação.", MsgBoxStyle.Information)
            Call Button4_Click(sender, e)
            Frm_espera.Close()
            Exit Sub
        End If
        Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Selected = True
        Dgvtorneios.BeginEdit(True)
        Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value = ft_valor_ultima_colocacao
        Dgvtorneios.EndEdit()
        ' Same flag check as in EliminacoesPorGrupo, but this exit clears no selection arrays.
        If sem_repeticao_EndEdit = 1 Then
            sem_repeticao_EndEdit = 0
            Call Colocacao()
            Call Format_Rows_4()
            Timer3.Enabled = True
            Frm_espera.Close()
            Exit Sub
        End If

        ' Sem_repeticao reports through repeticao_int. A value of 1 is reset and ends the handler
        ' before Colocacao runs.
        Call Sem_repeticao()
        If repeticao_int = 1 Then
            repeticao_int = 0
            Frm_espera.Close()
            Exit Sub
        End If

        Call Colocacao()
        Call Format_Rows_4()
        Timer3.Enabled = True
        Call Colocacao_format4()
        Frm_espera.Close()
    End Sub

    ''' <summary>
    ''' Resets a field for every player of tournament torneio_id, chosen by the current column.
    ''' Columns 6 and 7 zero ft_colocacao and ft_posicao (table and position), and column 4 zeroes
    ''' ft_valor (placing). Any other column only turns Timer3 back on. Each reset asks for
    ''' confirmation, runs on connection1, reloads through Button4_Click and is logged.
    ''' </summary>
    Private Sub ZeraTudoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZeraTudoToolStripMenuItem.Click

        Call Timers_false()
        atualisar_as = 1
        Timer3.Enabled = False
        Dim cx As Integer = 0

        cx = Dgvtorneios.CurrentCell.ColumnIndex
        Dim cmd As MySqlCommand = MetodoConexao.connection1.CreateCommand

        If cx = 6 Or cx = 7 Then

            Dim Mensagem As String = "Você está prestes a zerar as mesas e posições de todos os jogadores. Confirmar?"
            Dim Msgtitulo As String = 20
            ' Style 20 is Yes/No buttons with the critical icon.
            Dim Style As Short = CInt(MsgBox(Mensagem, Msgtitulo))

            If Style = vbNo Then
                Exit Sub
            End If


            MetodoConexao.connection1.Close()
            MetodoConexao.connection1.Open()
            cmd.CommandText = Nothing
            cmd.CommandText = "Update fichas_torneio set ft_colocacao='0',ft_posicao='0' where ft_torneio_id=" & torneio_id & ""
            Try
                cmd.ExecuteNonQuery()
                ' Button4_Click runs inside the Try only after the update succeeded, so an
                ' exception it raises is reported by the Catch below.
                Call Button4_Click(sender, e)
            Catch ex As Exception
                MsgBox(ex.Message)
                MetodoConexao.connection1.Close()
                Timer3.Enabled = True
                Exit Sub
            End Try
            ' Logging runs only after the update succeeded.
            MetodoConexao.connection1.Close()
            Dim log_comando As String
            log_comando = cmd.CommandText
            ' Single quotes in the logged SQL become double quotes. The log line joins the user,
            ' the current time, the statement and the handler name.
            log_comando = Replace(log_comando, "'", """")
            MetodoConexao.Log_Informacaoe = Nothing
            MetodoConexao.Log_Informacaoe = FrmMenuPrincipal.usuario & "  " & Now & "  " & log_comando & "  CONTROLE-ZeraTudoToolStripMenuItem_Click"
            Call MetodoConexao.LOG()
        End If

        ' Checked separately from the 6/7 branch, and a column index can satisfy only one of the
        ' two.
        If cx = 4 Then


            Dim Mensagem As String = "Você está prestes a zerar as colocações de todos os jogadores. Confirmar?"
            Dim Msgtitulo As String = 20
            Dim Style As Short = CInt(MsgBox(Mensagem, Msgtitulo))

            If Style = vbNo Then
                Exit Sub
            End If


            MetodoConexao.connection1.Close()
            MetodoConexao.connection1.Open()
            cmd.CommandText = Nothing
            cmd.CommandText = "Update fichas_torneio set ft_valor='0' where ft_torneio_id=" & torneio_id & ""
            Try
                cmd.ExecuteNonQuery()
                Call Button4_Click(sender, e)
            Catch ex As Exception
                MsgBox(ex.Message)
                MetodoConexao.connection1.Close()
                Timer3.Enabled = True
                Exit Sub
            End Try
            MetodoConexao.connection1.Close()
            Dim log_comando As String
            log_comando = cmd.CommandText
            log_comando = Replace(log_comando, "'", """")
            MetodoConexao.Log_Informacaoe = Nothing
            MetodoConexao.Log_Informacaoe = FrmMenuPrincipal.usuario & "  " & Now & "  " & log_comando & "  CONTROLE-ZeraTudoToolStripMenuItem_Click"
            Call MetodoConexao.LOG()
        End If

        Timer3.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets the current row, or the whole selection through ZerarPorGrupo when two or more
    ''' players are selected. Columns 6 and 7 zero the row's Mesa and Posição in the grid only. Any
    ''' other column first checks the order of placings, and column 4 then clears the row's placing
    ''' in fichas_torneio and in the grid.
    ''' </summary>
    Private Sub ZeraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZeraToolStripMenuItem.Click
        Call Timers_false()
        atualisar_as = 1
        Call BuscarQtdSeleccionado()
        If QtdJogSeleccionados >= 2 Then
            Call ZerarPorGrupo()
            Call Button4_Click(sender, e)
            Call Frm_espera.Close()
            Exit Sub
        End If

        Timer3.Enabled = False
        linha_colocacao = 0
        linha_colocacao = Dgvtorneios.CurrentCell.RowIndex
        Dim cx As Integer = Dgvtorneios.CurrentCell.ColumnIndex
        ' In this branch only grid cells are edited, and no SQL runs in this method. Colocacao is
        ' called, and then the handler returns.
        If cx = 6 Or cx = 7 Then

            Dim nomecliente As String = Dgvtorneios.Rows(linha_colocacao).Cells("Cliente").Value
            Dim Mensagem As String = "Você está prestes a zerar mesa e posição do jogador : " & nomecliente & ". Confirmar?"
            Dim Msgtitulo As String = 20
            Dim Style As Short = CInt(MsgBox(Mensagem, Msgtitulo))

            If Style = vbNo Then
                Call Frm_espera.Close()
                Exit Sub
            End If
            Dgvtorneios.Rows(linha_colocacao).Cells("Mesa").Selected = True
            Dgvtorneios.BeginEdit(True)
            Dgvtorneios.Rows(linha_colocacao).Cells("Mesa").Value = 0
            Dgvtorneios.EndEdit()
            Dgvtorneios.Rows(linha_colocacao).Cells("Posição").Selected = True
            Dgvtorneios.BeginEdit(True)
            Dgvtorneios.Rows(linha_colocacao).Cells("Posição").Value = 0
            Dgvtorneios.EndEdit()
            Call Dgvtorneios.Refresh()

            Call Colocacao()
            Exit Sub
        Else
            Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand
            Dim reader As MySqlDataReader = Nothing

            Dim linha_menu As String() = fr_nome_mat_cartao_5.Text.Split("-")

            ft_valor_ultima_colocacao = 0
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            cmd.CommandText = Nothing

            ' The combo text must contain a '-'. The part after the last one is the tournament id;
            ' without it this index throws.
            cmd.Parameters.AddWithValue("@torneio", linha_menu(Math.Max(linha_menu.Length - 1, 1)))
            ' ultima_colocacao_eliminados becomes the lowest placing above zero in the tournament,
            ' and it stays 0 when no player has one.
            cmd.CommandText = "SELECT min(ft_valor) as eliminados FROM fichas_torneio WHERE ft_torneio_id=@torneio AND ft_valor>0"
            Try
                reader = cmd.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            Dim ultima_colocacao_eliminados As Integer = 0
            If reader.Read() Then

                If Not IsDBNull(reader("eliminados")) Then
                    ultima_colocacao_eliminados = CInt(reader("eliminados"))
                End If

            End If
            MetodoConexao.connection.Close()

            ' Once placing 1 has been given, only the row holding 1 may be zeroed, and any row
            ' with a higher placing is refused.
            If ultima_colocacao_eliminados = 1 And Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value > 1 Then
                MsgBox("Todos jogadores com colocação inserida. Zerar jogador com colocão 1 para editar colocação de outro jogador", MsgBoxStyle.Information)
                Call Frm_espera.Close()
                Exit Sub
            End If

            ' Placings must be zeroed from the lowest upward. Example: with placings 5, 4 and 3
            ' given, the lowest is 3. The row with 5 gives colcao_zero 4 and the message "3 ate
            ' 4". The row with 4 gives colcao_zero 3, which equals the lowest, so the message
            ' shows just "3". The rows with 3 or 0 pass.
            If ultima_colocacao_eliminados < Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value Then
                Dim colcao_zero As Integer = CInt(Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value - 1)
                Dim desc_sql_zerar_colocacao As String = "ate " & colcao_zero & ""
                If colcao_zero = ultima_colocacao_eliminados Then
                    desc_sql_zerar_colocacao = Nothing
                End If

                MsgBox("Para zerar esse jogador, deve primeiro zerar colocação : " & ultima_colocacao_eliminados & " " & desc_sql_zerar_colocacao, MsgBoxStyle.Information)
                Call Frm_espera.Close()
                Exit Sub
            End If

            ' Only column 4 clears anything. Other columns that pass the checks go straight to
            ' Colocacao_format4.
            If cx = 4 Then

                Dim nomecliente As String = Dgvtorneios.Rows(linha_colocacao).Cells("Cliente").Value
                Dim Mensagem As String = "Você está prestes a zerar colocação do jogador : " & nomecliente & ". Confirmar?"
                Dim Msgtitulo As String = 20
                Dim Style As Short = CInt(MsgBox(Mensagem, Msgtitulo))

                If Style = vbNo Then
                    Call Frm_espera.Close()
                    Exit Sub
                End If

                Dim ft_cartao_zerar_colocacao As String = Dgvtorneios.Rows(linha_colocacao).Cells("Cartao").Value
                MetodoConexao.connection.Close()
                MetodoConexao.connection.Open()
                cmd.CommandText = Nothing
                ' @cartao joins @torneio on the same command, but the update filters by torneio_id
                ' rather than by @torneio.
                cmd.Parameters.AddWithValue("@cartao", ft_cartao_zerar_colocacao)
                cmd.CommandText = "Update fichas_torneio set ft_valor='0' where ft_torneio_id=" & torneio_id & " and ft_cartao = @cartao"
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Call Frm_espera.Close()
                    Exit Sub
                End Try
                MetodoConexao.connection.Close()
                Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Selected = True
                Dgvtorneios.BeginEdit(True)
                ' The grid cell is set to 0 only after the database update succeeded, so a failed
                ' update leaves both the row and the cell as they were.
                Dgvtorneios.Rows(linha_colocacao).Cells("Colocação").Value = 0
                Dgvtorneios.EndEdit()
                ' The card value is compared as a number. For any non-zero card the handler
                ' returns here, so the steps below run for column 4 only when the card compares as
                ' 0.
                If ft_cartao_zerar_colocacao <> 0 Then
                    Call Frm_espera.Close()
                    Exit Sub
                End If
            End If
            ' Reached by columns other than 4, 6 and 7 that pass the checks, and by column 4 when
            ' the card compared as 0.
            Call Colocacao_format4()
            Timer3.Enabled = True
            Frm_espera.Close()

        End If
    End Sub
End Class
