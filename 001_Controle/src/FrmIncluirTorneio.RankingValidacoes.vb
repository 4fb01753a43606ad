' Manages the tournament form's ranking grid and a set of field-level input handlers. When a
' ranking cell edit ends, the code looks up the pair in torneio_ranking; if the pair is not there,
' Incluir_ranking rewrites the links for every grid row inside one transaction. Clicking a cell's
' content deletes that row's link and reloads the grid through Buscar_ranking. Ranking cells and
' Fr_torneio_10 text are both read as "name - id", taking the piece after the last hyphen.
' Form-level fields such as id_ranking, torneio_id, linha and altera_torneio_10 carry values
' between these methods, and the database methods close and reopen the shared connections
' themselves.
Imports MySql.Data.MySqlClient
Partial Public Class FrmIncluirTorneio
    Inherits Form

    ''' <summary>
    ''' Runs when a ranking cell edit ends and exits early if the Ranking cell or Fr_torneio_10 is
    ''' blank. A pair already found with altera_torneio_10 = 0 is rejected and its row removed. A
    ''' pair already found with any other value of altera_torneio_10 leaves everything as it is.
    ''' When no pair is found, the handler falls through to Incluir_ranking, which saves the whole
    ''' grid.
    ''' </summary>
    Private Sub Dgv_torneio_ranking_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_torneio_ranking.CellEndEdit
        Dim Command As MySqlCommand = connection1.CreateCommand()
        Dim Reader As MySqlDataReader = Nothing
        Dim contador As Integer = 0
        Dim linha As Integer = 0
        Dim idtorneio As Integer
        ' This linha is a local that hides the form-level linha that other handlers in this class
        ' assign.
        linha = dgv_torneio_ranking.CurrentCell.RowIndex
        contador = dgv_torneio_ranking.CurrentCell.ColumnIndex
        Dim IDbusca As Integer = 0
        ' In VB an empty string compares equal to Nothing, so a null, empty or all-space cell ends
        ' the handler here.
        If Trim(dgv_torneio_ranking.Rows(linha).Cells("Ranking").Value) = Nothing Then
            Exit Sub
        End If
        If Trim(Fr_torneio_10.Text) = Nothing Then
            Exit Sub
        End If
        idtorneio = 0
        ' The combo text must be "name - id". The last piece of the split is the id, so "Main - 12"
        ' gives " 12", which converts to 12. A text with no "-" throws here unless it is a number.
        idtorneio = Split(Fr_torneio_10.Text, "-").Last()
        id_ranking = 0
        ' id_ranking is a form field, so this value stays visible to BuscarDuplicacoes, and
        ' Incluir_ranking overwrites it. For example, "Liga - 7" gives 7.
        id_ranking = Split(dgv_torneio_ranking.Rows(linha).Cells("Ranking").Value, "-").Last()
        ' Closing first lets Open succeed whether or not connection1 was already open, and it
        ' drops any reader still attached to the connection.
        connection1.Close()
        connection1.Open()
        Command.CommandText = Nothing
        Command.CommandText = "SELECT trk_tr_id FROM torneio_ranking WHERE trk_rk_id=" & id_ranking & " and trk_tr_id=" & idtorneio & ""
        Try
            Reader = Command.ExecuteReader ' executa a leitura está linha da error de transcao
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Only the first row is read. The query filters on both ids, so any row at all means this
        ' tournament and ranking are already linked.
        If Reader.Read Then
            If Not IsDBNull(Reader("trk_tr_id")) Then
                IDbusca = Reader("trk_tr_id")
            End If
            If IDbusca = idtorneio Then
                ' When altera_torneio_10 is 0, a repeated pair is refused and the row is removed.
                ' Otherwise the existing link is kept, and the handler exits without saving.
                If altera_torneio_10 = 0 Then
                    MsgBox("O torneio    " & idtorneio & "   já está vínculado con o ranking   " & id_ranking, 48, "ERRO")
                    connection.Close()
                    connection1.Close()
                    Try
                        ' The grid's new-entry row cannot be removed, so it is skipped.
                        If dgv_torneio_ranking.CurrentRow.IsNewRow = False Then
                            Dim linhaRemover As DataGridViewRow = dgv_torneio_ranking.CurrentRow
                            ' BeginInvoke delays the removal until CellEndEdit has returned. The
                            ' grid does not allow rows to be removed while it is still finishing
                            ' an edit.
                            dgv_torneio_ranking.BeginInvoke(New MethodInvoker(Sub() dgv_torneio_ranking.Rows.Remove(linhaRemover)))
                        End If
                    Catch ex As Exception

                    End Try
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
        End If
        connection1.Close()
        Incluir_ranking()

    End Sub
    ''' <summary>
    ''' Rewrites the link for every grid row. For each non-empty Ranking cell it deletes and then
    ''' re-inserts the (ranking, torneio_id) pair on connection5 under one transaction, so an
    ''' existing pair is never doubled. A grid with a single row saves nothing.
    ''' </summary>
    Private Sub Incluir_ranking()
        If dgv_torneio_ranking.RowCount = 1 Then
            Exit Sub
        End If
        Dim comando As MySqlCommand = connection.CreateCommand()
        Dim leitor As MySqlDataReader = Nothing
        Dim Sql As String
        Dim Transaction As MySqlTransaction
        ' The Try only checks that a current cell exists. With no current cell, CurrentCell is
        ' Nothing, and the resulting exception makes the method exit.
        Try
            Dim lin As Integer = dgv_torneio_ranking.CurrentCell.RowIndex
        Catch ex As Exception
            Exit Sub
        End Try

        ' torneio_id is re-read from the combo only when altera_torneio_10 is nonzero. Otherwise
        ' the value already held in the field is used.
        If altera_torneio_10 <> 0 Then
            torneio_id = Split(Fr_torneio_10.Text, "-").Last()
        End If
        Sql = Nothing
        Transaction = Nothing
        connection5.Close()
        connection5.Open()
        Transaction = connection5.BeginTransaction() ' ponto de inicio da transcao
        Try ' inicio da transação
            For w As Integer = 0 To dgv_torneio_ranking.RowCount - 1
                ' A row whose Ranking value is Nothing, such as the new-entry row, is skipped.
                If dgv_torneio_ranking.Rows(w).Cells("Ranking").Value <> Nothing Then

                    id_ranking = Split(dgv_torneio_ranking.Rows(w).Cells("Ranking").Value, "-").Last()
                    Dim comando1 As MySqlCommand = connection5.CreateCommand()
                    comando1.Transaction = Transaction
                    ' connection is cycled here, but both the DELETE and the INSERT run on
                    ' connection5 under Transaction.
                    connection.Close()
                    connection.Open()
                    ' The DELETE runs inside Transaction, so a Rollback further down brings back a
                    ' row deleted here.
                    comando1.CommandText = "DELETE FROM torneio_ranking WHERE trk_rk_id=" & id_ranking & " AND trk_tr_id = " & torneio_id & ""
                    ' An error on one row is passed on to the outer Catch, which cancels the whole
                    ' transaction.
                    Try
                        comando1.ExecuteNonQuery()
                        connection.Close()
                        Sql = "INSERT INTO torneio_ranking (trk_rk_id,trk_tr_id) VALUES(" & id_ranking & "," & torneio_id & ")"
                        ' For example, rows "A - 3" and "B - 5" with torneio_id 9 delete and
                        ' re-insert the pairs (3,9) and (5,9), and the method then commits once.
                        Dim Comm = New MySqlCommand(Sql, connection5, Transaction)
                        Comm.ExecuteNonQuery()
                    Catch ex As Exception
                        Throw
                    End Try
                End If
            Next
            Transaction.Commit() ' condirma a inclusão
        Catch exp As Exception ' na ocorrencia de erro cancela toda a transação
            ' The exception is not shown to the user. The grid keeps its rows while the database
            ' keeps its state from before the transaction.
            Transaction.Rollback()
        End Try
        connection5.Close()

    End Sub

    ''' <summary>
    ''' On a right click, the cell under the pointer becomes current, and its row and ranking id are
    ''' stored in the form fields linha and id_ranking. Header clicks (index -1) are ignored. A cell
    ''' whose last piece is not a number throws, and the empty Catch leaves id_ranking as it was.
    ''' </summary>
    Private Sub Dgv_torneio_ranking_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv_torneio_ranking.CellMouseUp
        Try
            If e.Button = MouseButtons.Right Then
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                dgv_torneio_ranking.CurrentCell = dgv_torneio_ranking.Item(e.ColumnIndex, e.RowIndex)
                linha = dgv_torneio_ranking.CurrentCell.RowIndex
                id_ranking = Split(dgv_torneio_ranking.Rows(linha).Cells(0).Value, "-").Last()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the grid with the rankings linked to torneio_id, ordered by name. The grid is
    ''' cleared before the blank check, so a blank Fr_torneio_10 leaves the grid empty. The query
    ''' uses the torneio_id field, not the combo text.
    ''' </summary>
    Private Sub Buscar_ranking()
        dgv_torneio_ranking.Rows.Clear()
        dgv_torneio_ranking.Enabled = True
        dgv_torneio_ranking.ReadOnly = False
        Dim comando As MySqlCommand = connection.CreateCommand()
        Dim leitor As MySqlDataReader = Nothing
        Dim pos As Integer = 0
        If Trim(Fr_torneio_10.Text) = Nothing Then
            Exit Sub
        End If
        connection.Close()
        connection.Open()
        ' The grid values are built as "name - id", matching the Split(...).Last() parsing used on the
        ' Ranking cell elsewhere.
        comando.CommandText = "SELECT concat(rk_nome,' - ',rk_id) as ranking from ranking,torneio_ranking where trk_tr_id = " & torneio_id & " and rk_id=trk_rk_id  ORDER BY rk_nome "
        Try
            leitor = comando.ExecuteReader ' executa a leitura está linha da error de transcao
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Nome1 lives outside the loop. MySQL's concat returns NULL when any of its arguments is
        ' NULL, and in that case the previous row's text is added again.
        Dim Nome1 As String = Nothing
        ' pos never changes, so the loop ends only through Exit While once the reader has no more
        ' rows or a read fails.
        While pos = 0 ' executa enquanto pos for igual a 0
            Try
                If leitor.Read Then ' lê todas as linhas
                    If Not IsDBNull(leitor("ranking")) Then
                        Nome1 = leitor("ranking")
                    End If
                    With dgv_torneio_ranking.Rows
                        .Add(Nome1)
                        .ToString()
                    End With
                Else
                    Exit While
                End If
            Catch Exp As MySqlException
                MsgBox("Error: " & Exp.ToString(), MsgBoxStyle.OkOnly)
                Exit While
            Finally
            End Try
        End While
        ' Closing releases the reader. The reopen leaves connection open when the method returns.
        connection.Close()
        connection.Open()
    End Sub
    ''' <summary>
    ''' Deletes the link between the clicked row's ranking and the tournament parsed from
    ''' Fr_torneio_10, then reloads the grid. The reload reads torneio_id, so the grid shows the
    ''' right tournament only when that field matches the combo.
    ''' </summary>
    Private Sub Dgv_torneio_ranking_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_torneio_ranking.CellContentClick
        Dim cmd As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()
        linha = dgv_torneio_ranking.CurrentCell.RowIndex
        If Trim(dgv_torneio_ranking.Rows(linha).Cells("Ranking").Value) = Nothing Then
            Exit Sub
        End If
        If Trim(Fr_torneio_10.Text) = Nothing Then
            Exit Sub
        End If
        Dim idtorneio As Integer
        idtorneio = Split(Fr_torneio_10.Text, "-").Last()
        id_ranking = 0
        id_ranking = Split(dgv_torneio_ranking.Rows(linha).Cells(0).Value, "-").Last()
        cmd.CommandText = "DELETE FROM torneio_ranking WHERE trk_rk_id = " & id_ranking & " And trk_tr_id = " & idtorneio & ";"
        Try
            ' Only MySqlException is caught here. Any other exception leaves the handler
            ' unhandled.
            cmd.ExecuteNonQuery()
        Catch exp As MySqlException
            MsgBox("Error: " & exp.Message)
            Exit Sub
        Finally
        End Try
        connection.Close()
        connection.Open()
        Buscar_ranking()
    End Sub
    ''' <summary>
    ''' Sets dupl to 1 when any row before the last holds the id already stored in id_ranking, so
    ''' id_ranking must be set before the call. For example, rows "A - 3", "B - 5" and a new-entry
    ''' row, with id_ranking 5, give dupl = 1. The loop stops at RowCount - 2, so the last row is
    ''' never compared.
    ''' </summary>
    Private Sub BuscarDuplicacoes()
        dupl = 0
        For x As Integer = 0 To dgv_torneio_ranking.RowCount - 2
            Dim idnom As Integer = CInt(Split(dgv_torneio_ranking.Rows(x).Cells(0).Value, "-").Last())
            If idnom = id_ranking Then
                dupl = 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' The grid reuses its editing TextBox. Removing the handler before adding it keeps exactly one
    ''' Tb_KeyPress attached, however many times editing starts.
    ''' </summary>
    Private Sub DataGridView17_EditingControlShowing(sender As Object, _
   e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView17.EditingControlShowing
        If TypeOf e.Control Is TextBox Then ' verifica se é textBox

            Dim tb As TextBox = TryCast(e.Control, TextBox)
            RemoveHandler tb.KeyPress, AddressOf Tb_KeyPress
            AddHandler tb.KeyPress, AddressOf Tb_KeyPress
        End If
    End Sub
    ''' <summary>
    ''' Blocks every key that is neither a control key nor a digit, then allows the comma again.
    ''' Typing "1,5" is accepted, while "." and letters are dropped.
    ''' </summary>
    Private Sub Tb_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
        If e.KeyChar = "," Then
            e.Handled = False
        End If
    End Sub
    ''' <summary>
    ''' Unchecking resets txtRebuyDuploProgresFichas to 0. Checking changes nothing.
    ''' </summary>
    Private Sub ChkRebyProgresSemDealer_CheckedChanged(sender As Object, e As EventArgs) Handles chkRebyProgresSemDealer.CheckedChanged
        If chkRebyProgresSemDealer.Checked = True Then

        Else
            txtRebuyDuploProgresFichas.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' NomeArquivoFoto is cleared first, so cancelling the dialog leaves it Nothing while the old
    ''' picture is still shown. The old image is disposed only after the new one is assigned, so the
    ''' PictureBox never holds a disposed image.
    ''' </summary>
    Private Sub BtnProcurar_Logo_evento_Click(sender As Object, e As EventArgs) Handles BtnProcurar_Logo_evento.Click
        NomeArquivoFoto = Nothing
        OpenFileDialog1.Filter = "Imagem do perfil|*.jpg;*bmp;*.png"

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim imagemAnterior As Image = PicLogo_evento.Image
            PicLogo_evento.Image = Image.FromFile(OpenFileDialog1.FileName)
            If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()
            NomeArquivoFoto = (OpenFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' A blank count becomes 0. Any positive count sets DtpReEntradaAteHora to today, which has a
    ''' midnight time. The &gt; 0 test converts the text to a number.
    ''' </summary>
    Private Sub Msk_qtd_reentrada_Leave(sender As Object, e As EventArgs) Handles Msk_qtd_reentrada.Leave
        If Msk_qtd_reentrada.Text = Nothing Then
            Msk_qtd_reentrada.Text = 0
        End If
        If Msk_qtd_reentrada.Text > 0 Then
            DtpReEntradaAteHora.Value = Today
        End If
    End Sub


    ''' <summary>
    ''' "  :" is the text of the empty time mask and is turned into "00:00". Any other time zeroes
    ''' Msk_qtd_reentrada, so a re-entry count and a re-entry time are not kept together. CDate then
    ''' normalises the text, and text it cannot read is reset to "00:00" after a message.
    ''' </summary>
    Private Sub DtpReEntradaAteHora_Leave(sender As Object, e As EventArgs)
        If DtpReEntradaAteHora.Text = "  :" Then
            DtpReEntradaAteHora.Text = "00:00"
        End If
        If DtpReEntradaAteHora.Text <> "  :" And DtpReEntradaAteHora.Text <> "00:00" Then
            Msk_qtd_reentrada.Text = "0"
        End If
        Try
            DtpReEntradaAteHora.Text = CDate(DtpReEntradaAteHora.Text)
        Catch ex As Exception
            MsgBox("Hora correcta.", MsgBoxStyle.Critical)
            DtpReEntradaAteHora.Text = "00:00"
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same mask and CDate normalisation as the re-entry time, but does not clear any
    ''' count field.
    ''' </summary>
    Private Sub DtpEntradaAteHora_Leave(sender As Object, e As EventArgs)
        If DtpEntradaAteHora.Text = "  :" Then
            DtpEntradaAteHora.Text = "00:00"
        End If
        Try
            DtpEntradaAteHora.Text = CDate(DtpEntradaAteHora.Text)
        Catch exp As Exception
            MsgBox("Hora correcta.", MsgBoxStyle.Critical)
            DtpEntradaAteHora.Text = "00:00"
        End Try
    End Sub


    ''' <summary>
    ''' Follows the same rule as Msk_qtd_reentrada_Leave for the bonus level: blank becomes 0, and a
    ''' positive value sets MskFinalBonusHora to today.
    ''' </summary>
    Private Sub MskFinalBonusAtenivel_Leave(sender As Object, e As EventArgs) Handles MskFinalBonusAtenivel.Leave
        If MskFinalBonusAtenivel.Text = Nothing Then
            MskFinalBonusAtenivel.Text = 0
        End If
        If MskFinalBonusAtenivel.Text > 0 Then
            MskFinalBonusHora.Value = Today
        End If
    End Sub

    ''' <summary>
    ''' A bonus time other than 00:00 zeroes MskFinalBonusAtenivel, mirroring the re-entry pair.
    ''' </summary>
    Private Sub MskFinalBonusHora_Leave(sender As Object, e As EventArgs)
        If MskFinalBonusHora.Text = "  :" Then
            MskFinalBonusHora.Text = "00:00"
        End If
        If MskFinalBonusHora.Text <> "  :" And MskFinalBonusHora.Text <> "00:00" Then
            MskFinalBonusAtenivel.Text = "0"
        End If
        
        Try
            MskFinalBonusHora.Text = CDate(MskFinalBonusHora.Text)
        Catch ex As Exception
            MsgBox("Hora correcta.", MsgBoxStyle.Critical)
            MskFinalBonusHora.Text = "00:00"
        End Try

    End Sub

    ''' <summary>
    ''' A blank percentage becomes 0 before it is formatted.
    ''' </summary>
    Private Sub Txt_perceDealer_Leave(sender As Object, e As EventArgs) Handles Txt_perceDealer.Leave
        If Trim(Txt_perceDealer.Text) = Nothing Then
            Txt_perceDealer.Text = 0
        End If
        ' N2 uses the current culture. Under a comma-decimal culture "12,5" becomes "12,50". Text
        ' that is not a number is reset to zero.
        Try
            Txt_perceDealer.Text = Format(CDec(Txt_perceDealer.Text), "N2")
        Catch ex As Exception
            Txt_perceDealer.Text = Format(0, "N2")
        End Try
    End Sub

    ''' <summary>
    ''' A positive players-per-table value enables TxtMesaDE and moves focus to it. A blank value
    ''' becomes 0 and changes nothing.
    ''' </summary>
    Private Sub Txt_qtd_jog_por_mesa_Leave(sender As Object, e As EventArgs) Handles Txt_qtd_jog_por_mesa.Leave
        If Trim(Txt_qtd_jog_por_mesa.Text) = Nothing Then
            Txt_qtd_jog_por_mesa.Text = 0
        End If
        If CInt(Txt_qtd_jog_por_mesa.Text) > 0 Then
            TxtMesaDE.Enabled = True
            TxtMesaDE.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Blank start and end values become 0. When the start is positive, an end below the start is
    ''' reset to 0, the end box is enabled, and the table count is recalculated.
    ''' </summary>
    Private Sub TxtMesaDE_Leave(sender As Object, e As EventArgs) Handles TxtMesaDE.Leave
        If Trim(TxtMesaDE.Text) = Nothing Then
            TxtMesaDE.Text = 0
        End If
        If Trim(TxtMesaATE.Text) = Nothing Then
            TxtMesaATE.Text = 0
        End If

        If CInt(TxtMesaDE.Text) > 0 Then
            If CInt(TxtMesaDE.Text) > CInt(TxtMesaATE.Text) Then
                TxtMesaATE.Text = 0
            End If

            TxtMesaATE.Enabled = True
            TxtMesaATE.Focus()
            CalQtdMesas()
        End If
    End Sub
    ''' <summary>
    ''' Counts tables inclusively. From 3 to 7 gives 7 - 3 + 1 = 5, and from 5 to 5 gives 1. A zero
    ''' bound or an end below the start gives 0. And evaluates all three conversions.
    ''' </summary>
    Private Sub CalQtdMesas()
        If CInt(TxtMesaATE.Text) > 0 And CInt(TxtMesaDE.Text) > 0 And CInt(TxtMesaATE.Text) >= CInt(TxtMesaDE.Text) Then
            Txt_quantidade_mesas.Text = (CInt(TxtMesaATE.Text) - CInt(TxtMesaDE.Text)) + 1
        Else
            Txt_quantidade_mesas.Text = 0
        End If
    End Sub
    Private Sub TxtMesaATE_Leave(sender As Object, e As EventArgs) Handles TxtMesaATE.Leave
        CalQtdMesas()
    End Sub

    ''' <summary>
    ''' Setting Text to 0 inside this handler raises TextChanged once more, this time with "0". A
    ''' nonzero count while the time is "00:00" disables the time. Otherwise both controls stay
    ''' enabled.
    ''' </summary>
    Private Sub Msk_qtd_reentrada_TextChanged(sender As Object, e As EventArgs) Handles Msk_qtd_reentrada.TextChanged
        If Trim(Msk_qtd_reentrada.Text) = Nothing Then
            Msk_qtd_reentrada.Text = 0
        End If
        If Trim(DtpReEntradaAteHora.Text) = Nothing Then
            DtpReEntradaAteHora.Value = Today
        End If
        If Msk_qtd_reentrada.Text <> "0" And DtpReEntradaAteHora.Text = "00:00" Then
            Msk_qtd_reentrada.Enabled = True
            DtpReEntradaAteHora.Enabled = False
        Else
            Msk_qtd_reentrada.Enabled = True
            DtpReEntradaAteHora.Enabled = True
        End If
    End Sub

    Private Sub MskFinalBonusAtenivel_TextChanged(sender As Object, e As EventArgs) Handles MskFinalBonusAtenivel.TextChanged
        If Trim(MskFinalBonusAtenivel.Text) = Nothing Then
            MskFinalBonusAtenivel.Text = 0
        End If
        If Trim(MskFinalBonusHora.Text) = Nothing Then
            MskFinalBonusHora.Value = Today
        End If
        If MskFinalBonusAtenivel.Text <> "0" And MskFinalBonusHora.Text = "00:00" Then
            MskFinalBonusAtenivel.Enabled = True
            MskFinalBonusHora.Enabled = False
        Else
            MskFinalBonusAtenivel.Enabled = True
            MskFinalBonusHora.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This is the inverse of the count rule. A count of "0" with a time other than "00:00"
    ''' disables the count box.
    ''' </summary>
    Private Sub DtpReEntradaAteHora_TextChanged(sender As Object, e As EventArgs)
        If Trim(DtpReEntradaAteHora.Text) = Nothing Then
            DtpReEntradaAteHora.Text = "00:00"
        End If
        If Msk_qtd_reentrada.Text = "0" And DtpReEntradaAteHora.Text <> "00:00" Then
            Msk_qtd_reentrada.Enabled = False
            DtpReEntradaAteHora.Enabled = True
        Else
            Msk_qtd_reentrada.Enabled = True
            DtpReEntradaAteHora.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Applies the same inverse rule to the bonus pair: a level of "0" with a time set disables the
    ''' level box.
    ''' </summary>
    Private Sub MskFinalBonusHora_TextChanged(sender As Object, e As EventArgs)
        If Trim(MskFinalBonusHora.Text) = Nothing Then
            MskFinalBonusHora.Text = "00:00"
        End If
        If MskFinalBonusAtenivel.Text = "0" And MskFinalBonusHora.Text <> "00:00" Then
            MskFinalBonusAtenivel.Enabled = False
            MskFinalBonusHora.Enabled = True
        Else
            MskFinalBonusAtenivel.Enabled = True
            MskFinalBonusHora.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Stores the highest ft_posicao for torneio_id in Maxposicao. MAX returns NULL when no chips
    ''' rows exist, and the IsDBNull check turns that into 0. For example, positions 1, 2 and 4 give
    ''' 4.
    ''' </summary>
    Private Sub VerificarMaxPosicao()
        Dim comando As MySqlCommand = connection.CreateCommand()
        Dim leitor As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        comando.CommandText = "SELECT MAX(ft_posicao) as Maxposicao  FROM fichas_torneio WHERE ft_torneio_id=" & torneio_id & ";"
        Try
            leitor = comando.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Gestor de Torneios", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            connection.Close()
            Exit Sub
        End Try
        Maxposicao = 0
        If leitor.Read Then 'verifica se existe registro 
            If Not IsDBNull(leitor("Maxposicao")) Then 'verefic se o campo é <> de vazio
                Maxposicao = leitor("Maxposicao")
            End If
        End If
        connection.Close()
    End Sub
    ''' <summary>
    ''' A blank rake becomes "0,00" before formatting. CDec reads the text with the current culture,
    ''' and N2 rounds to two decimals, so under a comma-decimal culture "15,5" becomes "15,50". Text
    ''' that cannot be read falls back to "0,00".
    ''' </summary>
    Private Sub TxtRakeEntrada_Leave(sender As Object, e As EventArgs) Handles TxtRakeEntrada.Leave
        Try
            If Trim(TxtRakeEntrada.Text) = Nothing Then
                TxtRakeEntrada.Text = "0,00"
            End If
            TxtRakeEntrada.Text = Format(CDec(TxtRakeEntrada.Text), "N2")
        Catch ex As Exception
            TxtRakeEntrada.Text = "0,00"
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same blank, format and fallback rules as TxtRakeEntrada.
    ''' </summary>
    Private Sub TxtRakeStartBy_Leave(sender As Object, e As EventArgs) Handles TxtRakeStartBy.Leave
        Try
            If Trim(TxtRakeStartBy.Text) = Nothing Then
                TxtRakeStartBy.Text = "0,00"
            End If
            TxtRakeStartBy.Text = Format(CDec(TxtRakeStartBy.Text), "N2")
        Catch ex As Exception
            TxtRakeStartBy.Text = "0,00"
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same blank, format and fallback rules as TxtRakeEntrada.
    ''' </summary>
    Private Sub TxtRakeReentrada_Leave(sender As Object, e As EventArgs) Handles TxtRakeReentrada.Leave
        Try
            If Trim(TxtRakeReentrada.Text) = Nothing Then
                TxtRakeReentrada.Text = "0,00"
            End If
            TxtRakeReentrada.Text = Format(CDec(TxtRakeReentrada.Text), "N2")
        Catch ex As Exception
            TxtRakeReentrada.Text = "0,00"
        End Try
    End Sub


End Class
