' Handlers and helpers that act on the form's grids and on the MySQL tables behind them. The reset
' handler sets ft_valor, ft_colocacao and ft_posicao to zero for each row of Dgv_sorteio_jog_ja
' that has a Cartao value, in one transaction on connection5. It then deletes the tournament's
' mesas_eliminadas rows on connection3. Timer7 and Timer8 are switched off at the start and
' switched back on along every exit path. OrganizaGridEstruturas numbers the rows of Dgv_Niveis
' and colours them, and the KeyPress filter attached in EditingControlShowing limits what can be
' typed into its cells.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripMenuItem_zerar_tudo_mesas_e_posicoes_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_zerar_tudo_mesas_e_posicoes.Click

        ' Both timers stay off for the whole reset, so they cannot tick while the grid and tables
        ' are being changed; each branch below that leaves the method turns them back on.
        Timer7.Enabled = False
        Timer8.Enabled = False
        zt = 1

        Dim g As Integer = 0
        Dim MNsql2 As MySqlCommand = connection1.CreateCommand

        Try
            ' Reading ColumnIndex throws when the grid has no current cell. That case is used as
            ' the signal to abort before anything is changed.
            g = Dgv_sorteio_jog_ja.CurrentCell.ColumnIndex
        Catch ex As Exception
            Timer7.Enabled = True
            Timer8.Enabled = True
            Exit Sub
        End Try
        Zera_tudo = 0
        ' An empty Mesa cell in the first row is taken to mean that no tables have been assigned,
        ' so the timers are restored and nothing else happens.
        If Dgv_sorteio_jog_ja.Rows(Zera_tudo).Cells("Mesa").Value = Nothing Then
            Timer7.Enabled = True
            Timer8.Enabled = True

        Else
            Dim Continuar As String
            Dim Botao As String
            Dim Janela As Short
            Continuar = "Você está prestes a zerar as mesas,posições e colocações de todos os jogadores. Confirmar?"
            ' MsgBox style 20 is 4 (Yes/No buttons) plus 16 (critical icon).
            Botao = 20 '4+16+0
            Janela = MsgBox(Continuar, Botao)
            ' Only No aborts. Any other result falls through to the reset.
            Select Case Janela
                Case vbNo
                    zt = 0
                    Timer7.Enabled = True
                    Timer8.Enabled = True
                    Exit Sub
            End Select
            Dim cartao4 As String = Nothing
            Dim MNsql4 As String = Nothing
            Dim sqltran5 As MySqlTransaction = Nothing


            ' Close is called before Open because Open on a connection that is already open
            ' throws.
            connection5.Close()
            connection5.Open()
            ' All the row updates share this transaction, so either every player is reset or, on a
            ' MySqlException, none is.
            sqltran5 = connection5.BeginTransaction()

            Try
                For i As Integer = 0 To Dgv_sorteio_jog_ja.RowCount - 1 Step +1
                    cartao4 = Convert.ToString(Dgv_sorteio_jog_ja.Rows(i).Cells("Cartao").Value)

                    ' Rows with an empty or missing Cartao are skipped. A grid with no carded rows
                    ' commits an empty transaction.
                    If cartao4 <> "" Or cartao4 <> Nothing Then

                        MNsql4 = "Update fichas_torneio set ft_valor='0',ft_colocacao='0',ft_posicao='0' where ft_torneio_id=@torneio AND ft_cartao=@cartao"

                        Dim MNMyCommand5 As New MySqlCommand(MNsql4, connection5, sqltran5)
                        MNMyCommand5.Parameters.AddWithValue("@torneio", Torneio)
                        MNMyCommand5.Parameters.AddWithValue("@cartao", cartao4)
                        MNMyCommand5.ExecuteNonQuery()
                    End If
                Next
                sqltran5.Commit()
            Catch ex As MySqlException
                sqltran5.Rollback()
                connection5.Close()
                MsgBox("Error: " & ex.Message)
                zt = 0
                Timer7.Enabled = True
                Timer8.Enabled = True
                Exit Sub
            End Try
            connection5.Close()
            '-----------------Deletar as mesa elimnadas ----------------------
            Dim MNsql6 As MySqlCommand = connection3.CreateCommand
            connection3.Close()
            connection3.Open()
            ' This delete runs after the commit and outside the transaction. If it fails, the chip
            ' and placing resets stay committed.
            MNsql6.CommandText = "DELETE FROM mesas_eliminadas WHERE me_tr_id = @torneio"
            MNsql6.Parameters.AddWithValue("@torneio", Torneio)

            Try
                MNsql6.ExecuteNonQuery()
            Catch ex As MySqlException
                connection3.Close()
                MsgBox("Error: " & ex.Message)
                zt = 0
                ' Jogadores and LoadTorneiosRecord are called on the failure path as well as the
                ' success path, so the form reflects the committed resets either way.
                Jogadores()
                LoadTorneiosRecord()
                Timer7.Enabled = True
                Timer8.Enabled = True
                Exit Sub
            Finally
            End Try
            connection3.Close()

            zt = 0

            Jogadores()

            LoadTorneiosRecord()

            Timer7.Enabled = True
            Timer8.Enabled = True
        End If

    End Sub

    Private Sub Dgv_sorteio_jog_ja_Scroll(sender As Object, e As ScrollEventArgs) Handles Dgv_sorteio_jog_ja.Scroll
        ' Scrolling the grid only stops Timer7. Timer8 keeps running, and nothing here switches
        ' Timer7 back on.
        Timer7.Enabled = False
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim e As System.EventArgs = Nothing
        Dim sender As Object = Nothing

        ' With Escivel at 1 the function returns False without calling the base, so no key is
        ' handled here or by the base class.
        If Escivel = 1 Then
            Exit Function
        End If


        If keyData = Keys.Escape Then
            Call Btn_escondi1_Click(sender, e)
            Return True
        End If
        ' Escape is handled before these checks. Space only works once the display form has a
        ' tournament name and altera is non-zero.
        If Frm_Telao.Lbl_Nome_Torneios.Text = Nothing Then
            Exit Function
        End If
        If altera = 0 Then
            Exit Function
        End If

        ' Space toggles the clock: a disabled Play button means it is running, so pause is
        ' pressed, otherwise Play is pressed. Space is consumed even when both buttons are
        ' enabled.
        If keyData = Keys.Space Then
            If Btn_Play.Enabled = False Then
                Call Btn_pausa_Click(sender, e)
            ElseIf Btn_pausa.Enabled = False Then
                Call Btn_Play_Click(sender, e)
            End If
            Return True
        Else

            Return MyBase.ProcessCmdKey(msg, keyData)

        End If
    End Function

    Private Sub Cbo_torneios_MouseClick(sender As Object, e As MouseEventArgs) Handles Cbo_torneios.MouseClick
        ' Clicking the tournament combo stops Frm_Telao's Timer5 and sets atualizar to 2 for code
        ' elsewhere to read.
        Frm_Telao.Timer5.Enabled = False
        atualizar = 2
    End Sub

    Public Sub Btn_Ver_no_telao_Click(sender As Object, e As EventArgs) Handles Btn_Ver_no_telao.Click
        ' With the VB default form instance, Close disposes Frm_mesas and Show then builds a fresh
        ' one, which stays hidden while its grid is filled.
        Frm_mesas.Close()
        Frm_mesas.Show()

        Frm_mesas.Visible = False

        Jogadores()
        Txt_qtd_Mesas.Text = Btn_Qtd_mesa.Text

        ' VerNotelao is 1 only for the duration of ConfiguraDataGridView_com_jog_soteio_ja, so
        ' that routine can tell this caller apart from others.
        VerNotelao = 1
        Frm_mesas.ConfiguraDataGridView_com_jog_soteio_ja()
        VerNotelao = 0

        Frm_mesas.Visible = True

    End Sub

    Private Sub Btn_jog_sorteio_TextChanged(sender As Object, e As EventArgs) Handles Btn_jog_sorteio.TextChanged
        ' An empty count or "0" disables the button itself together with the two actions that
        ' depend on a draw. Any other text, including non-numeric text, enables all three.
        If Btn_jog_sorteio.Text = Nothing Or Btn_jog_sorteio.Text = "0" Then
            Btn_jog_sorteio.Enabled = False
            Btn_Ver_no_telao.Enabled = False
            BtnSorteioMesaFinal.Enabled = False
        Else
            Btn_jog_sorteio.Enabled = True
            Btn_Ver_no_telao.Enabled = True
            BtnSorteioMesaFinal.Enabled = True
        End If

        AtivaFechaEMesaFinal()

    End Sub

    Private Sub Btn_Duplicar_Click(sender As Object, e As EventArgs) Handles Btn_Duplicar.Click

        ' The field is cleared before the dialog, so if it is still Nothing afterwards the dialog
        ' was cancelled.
        nome_torneio = Nothing
        FrmDuplicate.ShowDialog()
        If nome_torneio = Nothing Then
            Exit Sub
        End If

        ' DataSource must be released before Items.Clear, because a bound ComboBox throws on
        ' Items.Clear.
        Cbo_manual.DataSource = Nothing
        FrmDuplicate.Close()
        Cbo_manual.Items.Clear()

        ' DropDown style lets Text hold the new name even though that name is not among the items.
        Cbo_manual.DropDownStyle = ComboBoxStyle.DropDown
        Cbo_manual.Text = nome_torneio

        altera = 0

        Dgv_Niveis.Enabled = True
        Dgv_Niveis.ReadOnly = False
        Dgv_Niveis.Columns(0).ReadOnly = True
        ' Columns 0, 6 and 7 are kept read-only. OrganizaGridEstruturas fills columns 0 and 7.
        Dgv_Niveis.Columns(7).ReadOnly = True
        Dgv_Niveis.Columns(6).ReadOnly = True
        Btn_guardar.Enabled = False
        Btn_delete_manual.Enabled = False
        ' Duplicacao is 1 only while the save, refresh and reload calls run, so those routines can
        ' follow their duplication path.
        Duplicacao = 1

        Btn_guardar_Click(sender, e)
        Btn_atualizar_Click(sender, e)
        Ler_telao_manual()
        Duplicacao = 0


    End Sub

    Public Sub LOG()
        Dim MNsql As MySqlCommand = connection1.CreateCommand
        Dim MNMyDataReader As MySqlDataReader = Nothing
        connection1.Close()
        connection1.Open()


        MNsql.CommandText = Nothing
        ' The text logged is whatever the shared Log_Informacaoe holds at the time of the call.
        MNsql.CommandText = "INSERT INTO log_erros (Log_Informacaoe) VALUES (@info)"
        MNsql.Parameters.AddWithValue("@info", Log_Informacaoe)

        Try
            MNsql.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERROR 147")
            Exit Sub
        End Try
        connection1.Close()

    End Sub
    Public Sub EspacOpcao()
        ' A separator after a header is shown only if that header is visible and at least one
        ' later header in the same group is too. For example, with Nivel and Media visible and
        ' Jogadores and TotFichas hidden, only LblDepoisNivel shows.
        If Frm_Telao.Lbl_Nivel.Visible = True Then
            If Frm_Telao.Lbl_encabe_jogadores.Visible = True Or Frm_Telao.Lbl_Encabe_totalfichas.Visible = True Or Frm_Telao.Lbl_Encabe_Media.Visible = True Then
                Frm_Telao.LblDepoisNivel.Visible = True
            Else
                Frm_Telao.LblDepoisNivel.Visible = False
            End If
        Else
            Frm_Telao.LblDepoisNivel.Visible = False
        End If

        If Frm_Telao.Lbl_encabe_jogadores.Visible = True Then
            If Frm_Telao.Lbl_Encabe_totalfichas.Visible = True Or Frm_Telao.Lbl_Encabe_Media.Visible = True Then
                Frm_Telao.LblDepoisJogadores.Visible = True
            Else
                Frm_Telao.LblDepoisJogadores.Visible = False
            End If
        Else
            Frm_Telao.LblDepoisJogadores.Visible = False
        End If
        If Frm_Telao.Lbl_Encabe_totalfichas.Visible = True Then
            If Frm_Telao.Lbl_Encabe_Media.Visible = True Then
                Frm_Telao.LblDespoisTotFichas.Visible = True
            Else
                Frm_Telao.LblDespoisTotFichas.Visible = False
            End If
        Else
            Frm_Telao.LblDespoisTotFichas.Visible = False
        End If

        ' The second group works the same way over entries, rebuy, add-on and prize.
        If Frm_Telao.Lbl_encabe_entradas.Visible = True Then
            If Frm_Telao.Lbl_encabe_rebuy.Visible = True Or Frm_Telao.Lbl_encabe_AddOn.Visible = True Or Frm_Telao.Lbl_Encabe_Premio.Visible = True Then
                Frm_Telao.LblDepoisEntrada.Visible = True
            Else
                Frm_Telao.LblDepoisEntrada.Visible = False
            End If
        Else
            Frm_Telao.LblDepoisEntrada.Visible = False
        End If

        If Frm_Telao.Lbl_encabe_rebuy.Visible = True Then
            If Frm_Telao.Lbl_encabe_AddOn.Visible = True Or Frm_Telao.Lbl_Encabe_Premio.Visible = True Then
                Frm_Telao.LblDepoisRebuy.Visible = True
            Else
                Frm_Telao.LblDepoisRebuy.Visible = False
            End If
        Else
            Frm_Telao.LblDepoisRebuy.Visible = False
        End If

        If Frm_Telao.Lbl_encabe_AddOn.Visible = True Then
            If Frm_Telao.Lbl_Encabe_Premio.Visible = True Then
                Frm_Telao.LblDepoisAddOn.Visible = True
            Else
                Frm_Telao.LblDepoisAddOn.Visible = False
            End If
        Else
            Frm_Telao.LblDepoisAddOn.Visible = False
        End If

    End Sub
    Public Sub SubId_Tipo_Torneio()
        ' Both values are reset first, so empty combo text or an unchecked pair of radios leaves
        ' IdTorneio at 0 and TipoTorneio at Nothing.
        IdTorneio = 0
        TipoTorneio = Nothing
        If Rdb_Manual.Checked Then
            If Cbo_manual.Text = Nothing Then
                Exit Sub
            End If

            ' The text must read name-id; the field after the last hyphen is converted to
            ' Integer, so a missing hyphen or a non-numeric id throws.
            IdTorneio = Split(Cbo_manual.Text, "-").Last()
            TipoTorneio = "M"
        ElseIf Rdb_torneios.Checked Then

            If Cbo_torneios.Text = Nothing Then
                Exit Sub
            End If
            ' The parsing matches the manual branch. Text such as "Sexta-Feira-7" gives 7, because
            ' only the final field is used.
            IdTorneio = Split(Cbo_torneios.Text, "-").Last()
            TipoTorneio = "S"
        End If

    End Sub

    Public Sub ColunEncabeCogelado()

        For i As Integer = 0 To Dgv_Niveis.ColumnCount - 1 Step +1
            ' Programmatic sort mode stops header clicks from sorting the grid, so the level order
            ' stays as entered. The code can still sort it.
            Dgv_Niveis.Columns(i).SortMode = DataGridViewColumnSortMode.Programmatic
        Next
    End Sub

    Public Sub OrganizaGridEstruturas()
        ' Numero goes up on every row, including blank ones, while k goes up only on playable
        ' levels. Rows "100/200", "Pausa", "200/400" and "Fim do Dia" get 1 to 4 in column 0 and
        ' 1, "Pausa", 2, "Fim do Dia" in column 7.
        Dim Numero As Integer = 1
        Dim Nivel_Text As String = Nothing
        Dim k As Integer = 1

        Dgv_Niveis.Columns(7).Visible = True

        For j As Integer = 0 To Dgv_Niveis.RowCount - 1 Step +1

            Try

                If Not Dgv_Niveis.Rows(j).Cells(1).Value = Nothing Then
                    Dgv_Niveis.Rows(j).Cells(0).Value = Numero
                End If
            Catch ex As Exception
            End Try


            Try
                ' Row 0 is checked on every pass, so the structure never starts with a break or an
                ' end-of-day row. Such a row is removed and the rows below it shift up.
                If Dgv_Niveis.Rows(0).Cells(1).Value = "Pausa" Or Dgv_Niveis.Rows(0).Cells(1).Value = "Fim do Dia" Then
                    Dgv_Niveis.CurrentCell = Dgv_Niveis.Item(1, 0)                          'SELECIONA CELULA A REMOVER
                    Dgv_Niveis.Rows.Remove(Dgv_Niveis.CurrentRow)                           'REMOVE O VALOR DA LINHA SELECIONADA
                    Dgv_Niveis.Refresh()                                                    'ATUALIZA DATAGRID NO FORMULARIO
                End If
            Catch ex As Exception

            End Try

            Try
                If Dgv_Niveis.Rows(j).Cells(1).Value = "Pausa" Then
                    Dgv_Niveis.Rows(j).Cells(7).Value = "Pausa"
                    Dgv_Niveis.Rows(j).DefaultCellStyle.BackColor = Color.CornflowerBlue
                ElseIf Dgv_Niveis.Rows(j).Cells(1).Value = "Fim do Dia" Then
                    Dgv_Niveis.Rows(j).Cells(7).Value = "Fim do Dia"
                    Dgv_Niveis.Rows(j).DefaultCellStyle.BackColor = Color.Green
                    Nivel_Text = Dgv_Niveis.Rows(j).Cells(1).Value

                Else
                    If Not Dgv_Niveis.Rows(j).Cells(1).Value = Nothing Then
                        Dgv_Niveis.Rows(j).Cells(7).Value = k
                        k = k + 1
                        Dgv_Niveis.Rows(j).DefaultCellStyle.BackColor = Color.White
                    End If
                End If
            Catch ex As Exception
            End Try

            Numero = Numero + 1
        Next
        Dgv_Niveis.Refresh()
    End Sub

    Private Sub Tb_KeyPressEstrutura(sender As Object, e As KeyPressEventArgs)
        ' Anything other than control keys and digits is rejected first.
        If (Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar)) Then

            e.Handled = True
        End If


        ' Outside column 3, the letters K, B and D and the separators "," and "." are let through
        ' again. A value like "2.5k" is accepted there, while column 3 takes digits only.
        If Not Dgv_Niveis.CurrentCell.ColumnIndex = 3 Then
            If e.KeyChar = "K" Or e.KeyChar = "k" Then
                e.Handled = False

            End If
            If e.KeyChar = "B" Or e.KeyChar = "b" Then
                e.Handled = False
            End If
            If e.KeyChar = "D" Or e.KeyChar = "d" Then
                e.Handled = False
            End If
            If e.KeyChar = "," Or e.KeyChar = "." Then
                e.Handled = False
            End If
        End If
    End Sub

    Private Sub DataGridView_Lista_de_colocacoes_Scroll(sender As Object, e As ScrollEventArgs) Handles DataGridView_Lista_de_colocacoes.Scroll
        Timer7.Enabled = False
    End Sub
    Private Sub Dgv_Niveis_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles Dgv_Niveis.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim cellTextBox As TextBox = TryCast(e.Control, TextBox)
            ' The grid reuses one TextBox editing control, so the handler is removed before it is
            ' added. Without that, a second handler would be attached on each edit.
            RemoveHandler cellTextBox.KeyPress, AddressOf Tb_KeyPressEstrutura
            ' Adds an editing control event handler to the TextBox control. 
            AddHandler cellTextBox.KeyPress, AddressOf Tb_KeyPressEstrutura
        End If
    End Sub


    Private Sub Chk_Modificar_manualmente_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Modificar_manualmente.CheckedChanged

        ope_manual = 0
        If Chk_Modificar_manualmente.Checked = True Then

            Txt_jog_eliminado.ReadOnly = False
            txt_tot_fichas.ReadOnly = False
            ' Txt_media stays read-only in both states.
            Txt_media.ReadOnly = True
            Txt_Entradas.ReadOnly = False
            Txt_rebuy.ReadOnly = False
            Txt_AddOn.ReadOnly = False
            Txt_tot_premio.ReadOnly = False
            Modificar_manualmente()
            ' ope_manual becomes 1 only after Modificar_manualmente returns, so that call still
            ' sees 0.
            ope_manual = 1
        Else
            Txt_jog_eliminado.ReadOnly = True
            txt_tot_fichas.ReadOnly = True
            Txt_media.ReadOnly = True
            Txt_Entradas.ReadOnly = True
            Txt_rebuy.ReadOnly = True
            Txt_AddOn.ReadOnly = True
            Txt_tot_premio.ReadOnly = True
            Totalizar_torneio()
            ope_manual = 0
        End If

        Dim MNsql As MySqlCommand = connection.CreateCommand()
        Dim MNMyDataReader As MySqlDataReader = Nothing
        Dim MNid_tor As Integer = 0
        Dim es_tor() As String
        If Cbo_torneios.Text = Nothing Then
            Exit Sub
        End If
        es_tor = Cbo_torneios.Text.Split(New Char() {"-"c})
        ' The tournament id is taken from the text after the last hyphen, e.g. "Liga-5" gives 5.
        MNid_tor = es_tor(Math.Max(es_tor.Length - 1, 1))
        es_tipo = Nothing
        ' The row is always stored with type "M", even though the id comes from Cbo_torneios.
        es_tipo = "M"

        Dim es_verifica As Integer = 0

        If MNid_tor = 0 Then
        Else
            connection.Close()
            connection.Open()
            '------------PRIMEIRO OS NIVEIS DO TORNEIO--------
            MNsql.CommandText = Nothing
            MNsql.CommandText = "SELECT * FROM opcoes_enabilitade WHERE ope_torneio_id=@torneio And ope_tipo=@tipo "
            MNsql.Parameters.Clear()
            MNsql.Parameters.AddWithValue("@torneio", MNid_tor)
            MNsql.Parameters.AddWithValue("@tipo", es_tipo)
            Try
                MNMyDataReader = MNsql.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try


            ' Only the first matching row is read. A missing row leaves es_verifica at 0, which
            ' leads to an insert below.
            If MNMyDataReader.Read Then

                If Not IsDBNull("ope_torneio_id") Then
                    Try
                        es_verifica = MNMyDataReader("ope_torneio_id")
                    Catch ex As Exception
                        es_verifica = 0
                    End Try
                End If

            End If

            ' The reader is never closed, so the connection is reopened before the next command
            ' can run on it.
            connection.Close()
            connection.Open()

            ' This acts as an upsert: update the flag if a row exists for the tournament,
            ' otherwise insert one.
            If es_verifica = MNid_tor Then

                MNsql.CommandText = Nothing
                MNsql.CommandText = "UPDATE opcoes_enabilitade SET ope_manual=@manual WHERE ope_torneio_id=@torneio AND ope_tipo=@tipo"

            Else
                MNsql.CommandText = Nothing
                MNsql.CommandText = "INSERT INTO opcoes_enabilitade (ope_torneio_id, ope_manual, ope_tipo) VALUES(@torneio,@manual,@tipo)"


            End If
            ' Parameters are cleared because the same command object was used for the select.
            MNsql.Parameters.Clear()
            MNsql.Parameters.AddWithValue("@torneio", MNid_tor)
            MNsql.Parameters.AddWithValue("@manual", ope_manual)
            MNsql.Parameters.AddWithValue("@tipo", es_tipo)
            Try
                MNsql.ExecuteNonQuery()
            Catch ex As Exception
                connection.Close()
                MsgBox(ex.Message)
                Exit Sub
            End Try

        End If

        connection.Close()

    End Sub

End Class
