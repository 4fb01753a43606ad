' Manages the prize table for a tournament chosen from one of two combo boxes, and drives the
' big-screen prize labels, the final-table draw and the closing of single tables. Most handlers
' first parse the tournament id from the selected combo text into tc_tr_id and set es_tipo to "S"
' or "M". Queries then go through the shared connection, and batch updates go through connection4
' inside a transaction. Prize edits end by reloading DgvPremio through Ler_premiacao, and table
' changes end by reloading players and reopening Frm_mesas.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Loads the prizes for the selected tournament and type into DgvPremio as placement, formatted
    ''' value and text, ordered by placement. It then appends one empty row numbered after the last
    ''' row, ready for the next prize to be typed in.
    ''' </summary>
    Public Sub Ler_premiacao()

        ' Any exception, including a combo text that does not parse, ends the method silently with
        ' the grid in whatever state it had reached.
        Try


            If Rdb_torneios.Checked Then
                If Cbo_torneios.Text = Nothing Then Exit Sub
                ' The combo text must read as name-id, with the numeric id as the last
                ' hyphen-separated part. Text without a hyphen, or with a non-numeric part there,
                ' throws.
                Dim data() As String = Cbo_torneios.Text.Split("-")
                tc_tr_id = 0
                ' The index is the last part but never below 1, so "Open-12" reads data(1) = "12"
                ' and "A-B-7" reads data(2) = "7". The string is converted to the numeric id by
                ' the assignment.
                tc_tr_id = data(Math.Max(data.Length - 1, 1))

                ' es_tipo filters pr_tipo: "S" for prizes tied to the tournament list, "M" for the
                ' manual list. If neither radio button is checked, the previous value is kept.
                es_tipo = Nothing : es_tipo = "S"
            ElseIf Rdb_Manual.Checked Then
                If Cbo_manual.Text = Nothing Then Exit Sub
                Dim data() As String = Cbo_manual.Text.Split("-")
                tc_tr_id = 0
                tc_tr_id = data(Math.Max(data.Length - 1, 1))

                es_tipo = Nothing : es_tipo = "M"

            End If

            Dim scmd As MySqlCommand = connection.CreateCommand()
            Dim myReadera As MySqlDataReader = Nothing
            ' Closing before opening makes the reader start on a freshly opened shared connection,
            ' whatever state an earlier handler left it in.
            connection.Close()
            connection.Open()


            scmd.CommandText = Nothing

            scmd.CommandText = "SELECT * from premiacao Where pre_torneio_id=" & tc_tr_id & " and" _
            & " pr_tipo=@es_tipo order by pre_colocacao"
            ' When es_tipo is Nothing, an empty string is bound instead.
            scmd.Parameters.AddWithValue("@es_tipo", If(es_tipo, ""))
            Dim coloca As String = Nothing
            Dim valor1 As String = Nothing
            Dim texto As String = Nothing
            ' The data source is detached first because Rows.Clear throws on a data-bound grid; if
            ' clearing still fails, the method exits and leaves the old rows.
            DgvPremio.DataSource = Nothing
            Try
                DgvPremio.Rows.Clear()
            Catch ex As Exception
                Exit Sub
            End Try

            ' Blanks the five screen labels and resets their line counters, so the display does
            ' not keep showing prizes from the previous load.
            LimpaPremiacaoTelao()

            Dim o As Integer = 1
            Try
                myReadera = scmd.ExecuteReader()


                While (myReadera.Read())
                    ' Reset on every row so that a NULL column does not inherit the previous row's
                    ' value.
                    coloca = Nothing : valor1 = Nothing : texto = Nothing

                    If Not IsDBNull(myReadera("pre_colocacao")) = True Then

                        coloca = myReadera("pre_colocacao")
                        ' A stored placement of 2 becomes "2º", the format OrganizarGridPremiacao
                        ' also writes and the delete handler splits on.
                        coloca = coloca & "º"

                    End If

                    If Not IsDBNull(myReadera("pre_valor")) = True Then

                        ' The stored value keeps its fraction. A stored 1500.75 is shown with its
                        ' cents, in the current culture's N2 pattern.
                        valor1 = Format(CDec(CStr(myReadera("pre_valor"))), "N2")
                    End If

                    If Not IsDBNull(myReadera("pre_texto")) = True Then

                        texto = myReadera("pre_texto")
                    End If

                    If (coloca <> Nothing) Or (coloca <> "0") Or (coloca <> " ") Or (valor1 <> "0,00") Then
                        DgvPremio.Rows.Add(coloca, valor1, texto)
                    End If


                End While


            Catch Ex As Exception


            End Try

            ' Reached even when reading fails partway, so rows read before the error stay. With
            ' three prize rows in the grid, p is 4 and the blank row reads "4º".
            Dim p As Integer = DgvPremio.RowCount + 1
            Dim pr As String = Convert.ToString(p) & "º"

            DgvPremio.Rows.Add(pr, "")

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Every time focus leaves the grid, it is reloaded from the database.
    ''' </summary>
    Private Sub DgvPremio_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgvPremio.Leave
        Ler_premiacao()
    End Sub

    ''' <summary>
    ''' On a right-click, moves the current cell to the clicked cell so the context menu acts on
    ''' that row. Header clicks have negative indexes and are ignored.
    ''' </summary>
    Private Sub DgvPremio_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DgvPremio.CellMouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim index As Integer = DgvPremio.CurrentCell.RowIndex
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                DgvPremio.CurrentCell = DgvPremio(e.ColumnIndex, e.RowIndex)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the prize at the current row's placement for the selected tournament and type, then
    ''' reloads, renumbers and passes the grid to GravarPremiacoes.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim scmd As MySqlCommand = connection.CreateCommand()
        Dim myReadera As MySqlDataReader = Nothing
        ' Declared locally, so this handler does not update the shared tc_tr_id that the other
        ' handlers set.
        Dim tc_tr_id As Integer = 0
        If Rdb_torneios.Checked Then
            If Cbo_torneios.Text = Nothing Then Exit Sub
            Dim data() As String = Cbo_torneios.Text.Split("-")
            tc_tr_id = 0
            tc_tr_id = data(Math.Max(data.Length - 1, 1))

            es_tipo = Nothing : es_tipo = "S"
        ElseIf Rdb_Manual.Checked Then
            If Cbo_manual.Text = Nothing Then Exit Sub
            Dim data() As String = Cbo_manual.Text.Split("-")
            tc_tr_id = 0
            tc_tr_id = data(Math.Max(data.Length - 1, 1))
            es_tipo = Nothing : es_tipo = "M"

        End If

        Dim Id_reg As Integer = DgvPremio.CurrentCell.RowIndex
        ' A cell reading "3º" splits on "º" to "3", which is matched against pre_colocacao.
        niveis_dgv_id = Split(DgvPremio.Rows(Id_reg).Cells(0).Value, "º")(0)


        connection.Close()
        connection.Open()
        scmd.CommandText = "delete from premiacao " _
                           & " where" _
                           & " pre_torneio_id = " & tc_tr_id _
                           & " And pre_colocacao=" & niveis_dgv_id & " AND pr_tipo=@es_tipo"
        scmd.Parameters.AddWithValue("@es_tipo", If(es_tipo, ""))
        Try

            ' A failed delete is reported in a message box, but the reload and renumbering below
            ' still run.
            myReadera = scmd.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        connection.Close()

        Ler_premiacao()
        LimpaPremiacaoTelao()
        Frm_Telao.lblPr5.Text = Nothing

        ' Renumbering after the reload closes the gap: stored placements 1, 2 and 4 plus the
        ' appended 5º become 1º, 2º, 3º and 4º before GravarPremiacoes runs.
        OrganizarGridPremiacao()

        GravarPremiacoes()

        Dgv_Niveis.Refresh()

    End Sub

    ''' <summary>
    ''' The text column (index 2) accepts free input by setting Escivel to 1. Other columns get the
    ''' numeric key filter. The handler is removed before it is added because the grid reuses the
    ''' same editing TextBox, and this prevents it from being attached twice.
    ''' </summary>
    Private Sub DgvPremio_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DgvPremio.EditingControlShowing
        If TypeOf e.Control Is TextBox Then

            If DgvPremio.CurrentCell.ColumnIndex = 2 Then

                Escivel = 1
                Exit Sub
            End If

            Escivel = 0

            Dim tb As TextBox = TryCast(e.Control, TextBox)
            RemoveHandler tb.KeyPress, AddressOf Tb_KeyPress
            AddHandler tb.KeyPress, AddressOf Tb_KeyPress
        End If
    End Sub
    Private Sub Tb_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        If Escivel = 1 Then Exit Sub
        ' Only control keys such as backspace, digits and the comma decimal separator pass, so
        ' "1500,75" can be typed but letters or a dot cannot.
        If Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar) Then e.Handled = True
        If e.KeyChar = "," Then e.Handled = False

    End Sub
    ''' <summary>
    ''' Prepares the final-table draw, and only in tournament mode. It removes table 1 from the
    ''' closed-tables list, resets placement and position to "0" for each listed player with a CPF
    ''' or card whose ft_valor is '0', then reloads players and runs the draw with one table.
    ''' </summary>
    Private Sub BtnSorteioMesaFinal_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSorteioMesaFinal.Click

        If Rdb_torneios.Checked Then
            If Cbo_torneios.Text = Nothing Then Exit Sub
            Dim data() As String = Cbo_torneios.Text.Split("-")
            tc_tr_id = 0
            tc_tr_id = data(Math.Max(data.Length - 1, 1))

            es_tipo = Nothing : es_tipo = "S"
        Else : Exit Sub
        End If

        QtdMSj_ant = 1

        IdMesaFinal = 1

        If IdMesaFinal = Nothing Then : MessageBox.Show("Favor informar qual mesa será a mesa final", "Gestor de Torneios", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Txt_qtd_Mesas.Focus() : Exit Sub : End If

        'apaga mesas fechadas
        Dim scmd As MySqlCommand = connection.CreateCommand()
        Dim myReaderMef As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()

        scmd.CommandText = Nothing
        ' Deleting the closed-table record lets table 1 be drawn and closed again later.
        scmd.CommandText = ("DELETE FROM mesas_eliminadas WHERE me_tr_id= " & tc_tr_id & " AND me_num=@me_num")
        scmd.Parameters.AddWithValue("@me_num", IdMesaFinal)
        Try
            myReaderMef = scmd.ExecuteReader()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Gestor de Torneios", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


        connection4.Close()
        connection4.Open()
        Dim union As String

        Dim transaction As MySqlTransaction
        ' The resets are batched in one transaction on connection4, separate from the shared
        ' connection used for queries.
        transaction = connection4.BeginTransaction

        Try
            For i = 0 To Dgv_sorteio_jog_ja.RowCount - 1


                Dim CPF_Ganho As String = Dgv_sorteio_jog_ja.Rows(i).Cells("CPF").Value
                Dim Cartao_Ganho As String = Dgv_sorteio_jog_ja.Rows(i).Cells("Cartao").Value
                NumMesaFechado = CStr(Dgv_sorteio_jog_ja.Rows(i).Cells("Mesa").Value)

                ' Rows with neither a CPF nor a card are skipped.
                If CPF_Ganho <> "" Or Cartao_Ganho <> Nothing Then


                    union = ("Update fichas_torneio " _
                                       & " Set ft_colocacao='" & "0" & "'," _
                                       & "ft_posicao='" & "0" & "' " _
                                       & " where ft_torneio_id=" & tc_tr_id & "  AND ft_cpf=@cpf" _
                                       & " AND ft_cartao=@cartao AND ft_valor='0'")


                    Dim comm5 As New MySqlCommand(union, connection4, transaction)
                    comm5.Parameters.AddWithValue("@cpf", If(CPF_Ganho, ""))
                    comm5.Parameters.AddWithValue("@cartao", If(Cartao_Ganho, ""))
                    comm5.ExecuteNonQuery()

                End If
            Next
            'Finaliza a transacao

            transaction.Commit()

        Catch myex As MySqlException
            ' Only a MySqlException rolls back the batch; any other exception leaves this handler
            ' without commit or rollback.
            transaction.Rollback()
        End Try


        connection4.Close()

        Jogadores()

        ' The table count is set to QtdMSj_ant (1) before the draw button handler is invoked
        ' directly, with this handler's sender and arguments.
        Txt_qtd_Mesas.Text = QtdMSj_ant

        Btn_sortear_Click(sender, e)

        ' Both markers are cleared so the next close-table check starts from zero.
        NumMesaFechado = 0
        verifiME = 0

        Frm_mesas.Show()


    End Sub
    ''' <summary>
    ''' The draw button is enabled only when both the count and the players-per-table box are
    ''' non-empty and non-zero, and it is re-evaluated only when txtCount changes.
    ''' </summary>
    Private Sub TxtCount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCount.TextChanged
        If txtCount.Text = Nothing Or txtCount.Text = "0" Or Txt_qtd_jog_por_mesa.Text = Nothing Or Txt_qtd_jog_por_mesa.Text = "0" Then
            Btn_sortear.Enabled = False
        Else : Btn_sortear.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Rewrites column 0 as 1º, 2º and so on down every row, whatever placements were stored.
    ''' </summary>
    Public Sub OrganizarGridPremiacao()
        Dim c As Integer = 1
        For i As Integer = 0 To DgvPremio.RowCount - 1
            DgvPremio.Rows(i).Cells(0).Value = Convert.ToString(c) & "º"
            c = c + 1
        Next

    End Sub
    ''' <summary>
    ''' Empties the five prize labels and sets their line counters back to the consecutive starting
    ''' values 0 to 4.
    ''' </summary>
    Private Sub LimpaPremiacaoTelao()
        Frm_Telao.LblPr1.Text = Nothing
        Frm_Telao.LblPr2.Text = Nothing
        Frm_Telao.lblPr3.Text = Nothing
        Frm_Telao.lblPr4.Text = Nothing
        Frm_Telao.lblPr5.Text = Nothing


        Frm_Telao.linPremio = 0
        Frm_Telao.linPremio2 = 1
        Frm_Telao.linPremio3 = 2
        Frm_Telao.linPremio4 = 3
        Frm_Telao.linPremio5 = 4


    End Sub
    ''' <summary>
    ''' The font dialog starts from LblPr1's font. On OK, the chosen font goes to all five labels,
    ''' its name and size are kept in FontPremio and TamanhoFontePremio, and the save button is
    ''' enabled.
    ''' </summary>
    Private Sub BtnFontePremio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFontePremio.Click

        Btn_gravar_config.Enabled = True
        My_FontPremio.Font = Frm_Telao.LblPr1.Font

        If My_FontPremio.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Frm_Telao.LblPr1.Font = My_FontPremio.Font
            Frm_Telao.LblPr2.Font = My_FontPremio.Font
            Frm_Telao.lblPr3.Font = My_FontPremio.Font
            Frm_Telao.lblPr4.Font = My_FontPremio.Font
            Frm_Telao.lblPr5.Font = My_FontPremio.Font
            FontPremio = My_FontPremio.Font.Name
            TamanhoFontePremio = My_FontPremio.Font.Size
        End If

    End Sub

    Private Sub Btn_CorFontePremio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CorFontePremio.Click
        Btn_gravar_config.Enabled = True
        cor_opcao = Nothing
        cor_opcao = "Premio"
        ' cor_opcao holds "Premio" only while the colour dialog is open modally; afterwards
        ' CorFontePremio applies whatever Cor_FontePremio then holds.
        FrmSisteCor.ShowDialog()
        CorFontePremio()
        cor_opcao = Nothing

    End Sub
    Private Sub CorFontePremio()

        ' A blank or empty colour name falls back to "White", and an exception from the colour
        ' lookup leaves the label colours unchanged.
        If Cor_FontePremio = " " Or Cor_FontePremio = Nothing Then Cor_FontePremio = "White"

        Try

            aColor = Color.FromName(Cor_FontePremio)
            Frm_Telao.LblPr1.ForeColor = aColor
            Frm_Telao.LblPr2.ForeColor = aColor
            Frm_Telao.lblPr3.ForeColor = aColor
            Frm_Telao.lblPr4.ForeColor = aColor
            Frm_Telao.lblPr5.ForeColor = aColor

        Catch ex As Exception
            Exit Sub

        End Try

    End Sub
    ''' <summary>
    ''' Restores the five labels to a fixed 15-point bold font and white text.
    ''' </summary>
    Public Sub LimpaFontePremios()


        Frm_Telao.LblPr1.Font = New Font("Franklin Gothic Demi", 15, FontStyle.Bold)
        Frm_Telao.LblPr2.Font = New Font("Franklin Gothic Demi", 15, FontStyle.Bold)
        Frm_Telao.lblPr3.Font = New Font("Franklin Gothic Demi", 15, FontStyle.Bold)
        Frm_Telao.lblPr4.Font = New Font("Franklin Gothic Demi", 15, FontStyle.Bold)
        Frm_Telao.lblPr5.Font = New Font("Franklin Gothic Demi", 15, FontStyle.Bold)

        Cor_FontePremio = "White"
        CorFontePremio()

    End Sub
    Private Sub BtLimparFontePremio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLimparFontePremio.Click
        LimpaFontePremios()

    End Sub
    ''' <summary>
    ''' Closes one table in tournament mode. The user picks the table and confirms. The table is
    ''' rejected if it is already recorded as closed or numbered above the table count. Otherwise
    ''' its placements are reset, the closure is recorded, and players and the tables form are
    ''' rebuilt.
    ''' </summary>
    Private Sub BtnFechaMesa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechaMesa.Click

        If Rdb_torneios.Checked Then
            If Cbo_torneios.Text = Nothing Then Exit Sub
            Dim data() As String = Cbo_torneios.Text.Split("-")
            tc_tr_id = 0
            tc_tr_id = data(Math.Max(data.Length - 1, 1))

            es_tipo = Nothing : es_tipo = "S"
        Else : Exit Sub
        End If
        ' Zeroed before the dialog so that a dialog closed without a choice reads as cancel.
        NumMesaFechado = 0
        FrmFechaMesa.ShowDialog()
        If NumMesaFechado = Nothing Then Exit Sub

        Dim message As String = ("Você fechará a mesa " & NumMesaFechado & ".  Confirma?")

        Dim title As String = CStr(&H114)


        ' No cancels the closure.
        Dim result As Short = MsgBox(message, CInt(title))

        ' On No, Timer8 stops with a 15-second interval and the table count box is cleared.
        If (result = vbNo) Then
            Timer8.Enabled = False
            Timer8.Interval = 15000
            Txt_qtd_Mesas.Text = Nothing
        Else

            Timer8.Enabled = False

            Dim scmd As MySqlCommand = connection.CreateCommand()
            Dim myReader8 As MySqlDataReader = Nothing
            connection.Close()
            connection.Open()

            scmd.CommandText = Nothing
            scmd.CommandText = ("SELECT * FROM mesas_eliminadas WHERE me_tr_id= " & tc_tr_id & " AND me_num=" & NumMesaFechado & "")
            Try
                myReader8 = scmd.ExecuteReader()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Gestor de Torneios", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            verifiME = 0
            ' Only the first matching record is read; verifiME stays 0 when the table has no
            ' closure record.
            If myReader8.Read() Then
                If Not IsDBNull(myReader8("me_num")) = True Then

                    verifiME = myReader8("me_num")

                End If
            End If

            connection.Close()


            ' A table already closed, such as table 3 with a stored me_num of 3, is refused here.
            If verifiME = NumMesaFechado Then
                MessageBox.Show("Mesa já foi fechada", "Gestor de Torneios", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            End If

            ' With a table count of "4", table 5 is refused.
            If NumMesaFechado > Convert.ToInt32(Btn_Qtd_mesa.Text) Then
                MessageBox.Show("Mesa não foi existida", "Gestor de Torneios", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
            End If


            Dim union As String = Nothing
            Dim transaction As MySqlTransaction = Nothing


            connection4.Close()
            connection4.Open()

            transaction = connection4.BeginTransaction

            Try


                ' For each player seated at the closed table, the update is run, matching on
                ' ft_colocacao equal to the table number rather than on the player.
                For i = 0 To Dgv_sorteio_jog_ja.RowCount - 1
                    Dim Mesao = Convert.ToInt32(Dgv_sorteio_jog_ja.Rows(i).Cells("Mesa").Value)

                    If Mesao = NumMesaFechado Then


                        union = ("Update fichas_torneio " _
                                           & " Set ft_colocacao='" & "0" & "'," _
                                           & "ft_posicao='" & "0" & "' " _
                                           & " where ft_torneio_id=" & tc_tr_id & "  AND ft_colocacao='" & NumMesaFechado & "'" _
                                           & " AND ft_valor='0'")


                        Dim comm5 As New MySqlCommand(union, connection4, transaction)
                        comm5.ExecuteNonQuery()

                    End If


                Next

                'Finaliza a transacao

                transaction.Commit()

            Catch myex As MySqlException


                transaction.Rollback()
            End Try


            connection4.Close()


            Dim scmd4 As MySqlCommand = connection.CreateCommand()

            connection.Close()
            connection.Open()

            scmd4.CommandText = Nothing
            ' This record is what the already-closed check above reads next time, and the
            ' final-table draw deletes it for table 1.
            scmd4.CommandText = ("INSERT INTO mesas_eliminadas (me_tr_id,me_num) values" & _
                                 " (" & tc_tr_id & ", " & NumMesaFechado & " )")
            Try
                scmd4.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Gestor de Torneios", MessageBoxButtons.OK, MessageBoxIcon.Error)
                connection.Close()
                Exit Sub
            End Try

            connection.Close()

            ' Frm_mesas is closed and shown again after players reload, so it is rebuilt with the
            ' remaining seats; the table count is copied from Btn_Qtd_mesa.
            Frm_mesas.Close()
            Jogadores()
            Txt_qtd_Mesas.Text = Btn_Qtd_mesa.Text


            Frm_mesas.ConfiguraDataGridView_com_jog_soteio_ja()
            NumMesaFechado = 0
            verifiME = 0
            Frm_mesas.Show()
            Frm_mesas.Visible = True

        End If


    End Sub
    ''' <summary>
    ''' Timer7 and Timer8 run only while the third tab (index 2) is selected.
    ''' </summary>
    Private Sub TabControl_MENU_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl_MENU.SelectedIndexChanged

        If TabControl_MENU.SelectedIndex = 2 Then
            Timer7.Enabled = True
            Timer8.Enabled = True
        Else
            Timer7.Enabled = False
            Timer8.Enabled = False
        End If
    End Sub


End Class
