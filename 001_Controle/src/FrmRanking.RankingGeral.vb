' Keeps ranking-to-tournament and ranking-to-ranking links in MySQL for a WinForms form. It copies
' tournament links from one ranking into the general ranking, duplicates a ranking under a new
' name through the confirm button handler, and runs the grid of rankings linked to the current
' ranking: ending a cell edit inserts a link, and clicking column 1 deletes one. Queries run on
' two form-level connections, connection and connection1. Each is closed and reopened around its
' use, so a reader left open on one does not block the other. The fields linha, id_ranking and
' Duplicar carry state between these handlers.
Imports MySql.Data.MySqlClient
Partial Public Class FrmRanking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks every torneio_ranking row of the source ranking (ranking_importacao_id) and links each
    ''' tournament to Ranking_geral_id unless that pair already exists.
    ''' </summary>
    Sub Importacao_do_ranking()
        Dim cmd As MySqlCommand
        Dim DR As MySqlDataReader
        cmd = connection.CreateCommand
        DR = Nothing
        connection.Close()
        connection.Open()
        cmd.CommandText = Nothing
        cmd.CommandText = "Select * from torneio_ranking where trk_rk_id=" & ranking_importacao_id & ""
        Try
            DR = cmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' VerRegostroDB is never changed, so the loop ends only through Exit Sub: when DR.Read
        ' finds no more rows, or when the inner query fails.
        Dim VerRegostroDB As Integer = 0
        Dim ID_torneio = 0
        Do While VerRegostroDB = 0
            If DR.Read Then
                If Not IsDBNull(DR("trk_tr_id")) Then ID_torneio = DR("trk_tr_id")
                Dim cmd1 As MySqlCommand
                Dim dr1 As MySqlDataReader
                ' DR still holds connection open, so the duplicate check and the insert use
                ' connection1; a second reader on the same connection would fail.
                cmd1 = connection1.CreateCommand
                dr1 = Nothing
                connection1.Close()
                connection1.Open()
                cmd1.CommandText = Nothing
                cmd1.CommandText = "Select * from torneio_ranking where trk_rk_id=" & Ranking_geral_id & " and trk_tr_id=" & ID_torneio & ""
                Try
                    dr1 = cmd1.ExecuteReader
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
                ' Assigning Nothing to an Integer gives 0. When the general ranking has no row for
                ' this tournament, id_torneio_ver stays 0 and only a tournament id of 0 matches
                ' it.
                Dim id_torneio_ver As Integer = Nothing
                If dr1.Read Then
                    If Not IsDBNull(dr1("trk_tr_id")) Then id_torneio_ver = dr1("trk_tr_id")
                End If
                connection1.Close()
                ' A duplicate only gets a message; the loop goes on to the next source row.
                If id_torneio_ver = ID_torneio Then
                    MsgBox("O Torneio: " & ID_torneio & " já está neste Ranking: " & Ranking_geral_id & "", MsgBoxStyle.Critical)
                Else
                    Dim ccmd As MySqlCommand = connection1.CreateCommand
                    connection1.Open()
                    ccmd.CommandText = ""
                    ccmd.CommandText = "INSERT INTO torneio_ranking(trk_rk_id,trk_tr_id) VALUES (" & Ranking_geral_id & "," & ID_torneio & ")"
                    Try
                        ccmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                    connection1.Close()
                End If
            Else
                Exit Sub
            End If
        Loop
    End Sub
#Region "Dgvs"


    Private Sub DGV_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles Dgv_VPB.EditingControlShowing, Dgv_FMP.EditingControlShowing, Dgv_FMJ.EditingControlShowing
        'Referencia o controle
        Dim tb As TextBox = TryCast(e.Control, TextBox)
        'Verifica se o controle foi carregado corretamento
        If tb IsNot Nothing Then
            ' The grid reuses its editing TextBox. Removing the handler before adding it keeps
            ' exactly one KeyPress handler attached, however often editing starts.
            RemoveHandler tb.KeyPress, AddressOf Tb_KeyPress
            'Adiciona um manipulador de eventos ao controle KeyPress
            AddHandler tb.KeyPress, New KeyPressEventHandler(AddressOf Tb_KeyPress)
        End If

    End Sub
    Private Sub Tb_KeyPress(sender As Object, e As KeyPressEventArgs)

        'Verifica se o caracter pode ser um número ou separador
        If Not Char.IsControl(e.KeyChar) _
            And Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
        ' The comma is neither a control character nor a digit, so the check above blocks it and
        ' this line lets it back in. For example, "7" and Backspace pass, "x" and "." are blocked,
        ' and "," passes.
        If e.KeyChar = "," Then e.Handled = False
    End Sub

#End Region
    Private Sub BtnDuplicar_Click(sender As Object, e As EventArgs) Handles BtnDuplicar.Click
        If txt_nome_ranking.Text = Nothing Then
            MsgBox("Favor selecionar antes o Ranking para duplicar.", MsgBoxStyle.Information, "ERRO")
            txt_nome_ranking.Focus()
            Exit Sub
        End If
        Dim nome_ranking = txt_nome_ranking.Text
        ' The current name is offered as the default. InputBox returns "" on Cancel, so cancelling
        ' ends in the "Nome incorreto" branch below.
        nome_ranking = InputBox("Favor indicar o novo nome.", "", nome_ranking, 200, 200)
        If Trim(nome_ranking) = "" Then
            MsgBox("Nome incorreto.", MsgBoxStyle.Critical)
            Duplicar = False
            Exit Sub
        End If
        Dim cmd1 As MySqlCommand
        Dim dr1 As MySqlDataReader
        cmd1 = connection1.CreateCommand
        dr1 = Nothing
        connection1.Close()
        connection1.Open()
        cmd1.CommandText = Nothing
        ' The name goes in as a parameter, so quotes typed in the InputBox cannot alter the query.
        cmd1.CommandText = "Select * from ranking where rk_nome=@rk_nome"
        cmd1.Parameters.AddWithValue("@rk_nome", nome_ranking)
        Try
            dr1 = cmd1.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim nome_ranking_dp As String = Nothing
        If dr1.Read Then
            If Not IsDBNull(dr1("rk_nome")) Then nome_ranking_dp = dr1("rk_nome")
        End If
        connection1.Close()
        ' Only the first matching row is read. When none exists, nome_ranking_dp stays Nothing and
        ' the non-blank new name does not equal it.
        If nome_ranking_dp = nome_ranking Then
            MsgBox("Já existe um Ranking com este nome.", MsgBoxStyle.Critical)
            Duplicar = False
            Exit Sub
        End If
        ' Duplicar is True and altera_ranking is 0 only while Btn_confirmar_Click runs, with the
        ' id box cleared and the new name in place. Duplicar is reset to False right after that
        ' call.
        Duplicar = True
        altera_ranking = 0

        txt_id_ranking.Text = Nothing
        txt_nome_ranking.Text = nome_ranking
        Call Btn_confirmar_Click(sender, e)
        Duplicar = False
    End Sub
#Region "Ranking"

    Private Sub Panel15_Paint(sender As Object, e As PaintEventArgs) Handles PanelTorneioranking.Paint
    End Sub
    Private Sub Dgv_ranking_ranking_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_ranking_ranking.CellEndEdit
        Dim cmd As MySqlCommand
        Dim DR As MySqlDataReader
        Dim cmd1 As MySqlCommand
        Dim DR1 As MySqlDataReader
        cmd = connection.CreateCommand
        DR = Nothing
        cmd1 = connection1.CreateCommand
        DR1 = Nothing
        Dim coluna = 0
        Dim Buscar_nome_torneio = 0
        ' linha is a form field, so the row index stays visible to the other handlers after this
        ' one returns.
        linha = e.RowIndex
        coluna = e.ColumnIndex
        ' Mono raises this before the grid's new row holds the picked ranking: run it again, once, when it does.
        If Dgv_ranking_ranking.Rows(linha).IsNewRow AndAlso sender IsNot Nothing Then BeginInvoke(New Action(Sub() Dgv_ranking_ranking_CellEndEdit(Nothing, e))) : Exit Sub
        Try
            ' The cell holds text like "Liga-12"; the last element is the linked ranking id ("12").
            ' A value without "-" or an empty cell throws and the edit is dropped without a message.
            Dim gravar_id_ranking As String() = Dgv_ranking_ranking.Rows(linha).Cells(0).Value.Split("-")
            If Trim(Dgv_ranking_ranking.Rows(linha).Cells(0).Value) = Nothing Then
                Exit Sub
            End If
            connection1.Close()
            connection1.Open()
            cmd1.CommandText = Nothing
            cmd1.CommandText = "SELECT rk_id FROM ranking_ranking WHERE trk_rk_id=" & id_ranking & " and rk_id=@rk_id"
            ' The id index is Math.Max(Length - 1, 1). "Liga-12" gives index 1 ("12") and "A-B-12"
            ' gives index 2 ("12"). Text with no "-" gives index 1 on a one-element array, which
            ' throws into the silent Catch.
            cmd1.Parameters.AddWithValue("@rk_id", gravar_id_ranking(Math.Max(gravar_id_ranking.Length - 1, 1)))
            DR1 = cmd1.ExecuteReader
            If DR1.Read Then
                Buscar_nome_torneio = DR1("rk_id")
                ' rk_id from the database is compared with the id text; VB converts between them,
                ' so 12 equals "12".
                If Buscar_nome_torneio = gravar_id_ranking(Math.Max(gravar_id_ranking.Length - 1, 1)) Then
                    MsgBox("O Ranking    " & gravar_id_ranking(Math.Max(gravar_id_ranking.Length - 1, 1)) & "   já está vínculado con o ranking   " & id_ranking, MsgBoxStyle.Exclamation, "ERRO")
                    connection.Close()
                    connection1.Close()
                    Exit Sub
                End If
            End If
            connection1.Close()

            connection.Close()
            connection.Open()

            cmd.CommandText = Nothing
            ' The INSERT is only prepared inside this Try. It is executed in the next Try, so a
            ' MySqlException there can show its message.
            cmd.CommandText = "INSERT INTO ranking_ranking (trk_rk_id,rk_id) VALUES(" & id_ranking & ",@rk_id);"
            cmd.Parameters.AddWithValue("@rk_id", gravar_id_ranking(Math.Max(gravar_id_ranking.Length - 1, 1)))
        Catch ex As Exception
            Exit Sub
        Finally

        End Try

        Try


            ' ExecuteReader runs the INSERT. A MySqlException shows a message and leaves. Any
            ' other exception is swallowed, and the code goes on to close the connection and
            ' recount.
            DR = cmd.ExecuteReader
        Catch mysqlex As MySqlException
            MsgBox(mysqlex.Message)
            Exit Sub
        Catch ex As Exception
        Finally


        End Try
        connection.Close()
        Load_ranking_rankingRecord()
    End Sub
    Sub Load_ranking_rankingRecord()
        ' RowCount minus one leaves the grid's new-row line out of the count of linked rankings.
        Label28.Text = Dgv_ranking_ranking.RowCount - 1
    End Sub
    Private Sub Dgv_ranking_ranking_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_ranking_ranking.CellContentClick
        connection.Close()
        connection.Open()
        Dim columnIndex = 0
        ' The row comes from the current cell and is stored in the form-level linha. Only a click
        ' in column 1 does anything.
        linha = Dgv_ranking_ranking.CurrentCell.RowIndex
        columnIndex = Dgv_ranking_ranking.CurrentCell.ColumnIndex
        Dim id_torneio As String
        If columnIndex = 1 Then
            Dim id_ranking_ranking As Integer = 0
            Try
                ' The id is the text after the last "-" (the whole text without one). An empty row
                ' or a non-numeric id fails the conversion and leaves without deleting anything.
                id_torneio = Split(Dgv_ranking_ranking.Rows(linha).Cells(0).Value, "-").Last()
                id_ranking_ranking = Trim(id_torneio)
            Catch ex As Exception
                Exit Sub
            End Try
            ' cmd and DR are not declared in this method; the delete runs through the form-level
            ' command. It removes the single link between id_ranking and the parsed id.
            cmd.CommandText = "DELETE FROM ranking_ranking WHERE trk_rk_id = " & id_ranking & " And rk_id = " & id_ranking_ranking & ";"

            Try
                DR = cmd.ExecuteReader
            Catch mysqlex As MySqlException
                MsgBox("Error: " & mysqlex.Message)
                Exit Sub
            Finally
            End Try
            ' The connection is reopened before Buscar_ranking_ranking is called, and then the
            ' count label is recomputed from the grid.
            connection.Close()
            connection.Open()
            Buscar_ranking_ranking()
            Load_ranking_rankingRecord()
        End If
    End Sub
    Private Sub ChkRankingGeral_CheckedChanged(sender As Object, e As EventArgs) Handles ChkRankingGeral.CheckedChanged
        ' Ticking the general-ranking box disables Panel6, and unticking it enables the panel
        ' again.
        If ChkRankingGeral.Checked = True Then
            Panel6.Enabled = False
        Else
            Panel6.Enabled = True
        End If

    End Sub
#End Region

End Class
