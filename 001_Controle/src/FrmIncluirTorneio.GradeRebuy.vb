' Backs the tournament form's keyboard handling and its rebuy-level grid (DataGridView17), where
' column 0 holds a read-only level number that is rewritten from 1 after rows are added, edited or
' deleted. Starting an edit saves the rebuy text boxes into the *_memoria fields and zeroes the
' boxes. Ending an edit restores them if an all-zero row was removed. A right-click must come
' before the delete menu item, because the click stores the row's level in rebuy_dgv_id and the
' delete uses it with the tournament id to delete rows in the MySQL rebuy table. A second grid,
' DataGridView18, has the same right-click selection and a grid-only row removal.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Linq

Partial Public Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves to the next control and Escape to the previous one by sending Tab or Shift+Tab.
    ''' SuppressKeyPress stops the key from also reaching the focused control.
    ''' </summary>
    Private Sub Fr_torneio_10_KeyDown(sender As Object, e As KeyEventArgs) Handles fr_valdesc.KeyDown, fr_pote_10.KeyDown, fr_garantidos_10.KeyDown, Txt_Rake.KeyDown, fr_valor_addon_10.KeyDown, fr_valor_rebuy_10.KeyDown, fr_valor_entrada_10.KeyDown, fr_fichas_entrada_10.KeyDown, Fr_entrada_10.KeyDown, fr_fichas_rebuy_10.KeyDown, fr_fichas_addon_10.KeyDown, Fr_torneio_10.KeyDown, fr_rebuy_10.KeyDown, fr_addon_10.KeyDown, fr_data_10.KeyDown, fr_nome_10.KeyDown, fr_datadesc.KeyDown, Cbo_id_ranking.KeyDown, Txt_per_acres_rank.KeyDown, fr_taxa_dealer_10.KeyDown, Txt_Jack_pote_dinhero.KeyDown, NUP_qtd_rebuy.KeyDown, Txt_bonus_associado_entrada.KeyDown, fr_time_chip_10_entrada.KeyDown, fr_time_chip_10_Addon.KeyDown, fr_time_chip_10_Rebuy.KeyDown, Txt_bonus_fichas_dealer_AddOn.KeyDown, Txt_bonus_fichas_dealer_Rebuy.KeyDown, Txt_bonus_fichas_dealer_entrada.KeyDown, Txt_bonus_associado_AddOn.KeyDown, Txt_bonus_associado_Rebuy.KeyDown, fr_time_chip_10_Reentrada.KeyDown, Txt_bonus_fichas_dealer_Reentrada.KeyDown, Txt_bonus_associado_Reentrada.KeyDown, Txt_valor_Reentrada.KeyDown, Txt_Qtd_fichas_Reentrada.KeyDown, Chk_Reentrada.KeyDown, fr_time_chip_10_Start_by.KeyDown, Txt_bonus_fichas_dealer_Start_by.KeyDown, Txt_bonus_associado_Start_by.KeyDown, Txt_valor_Start_by.KeyDown, Txt_Qtd_fichas_Start_by.KeyDown, Chk_Start_By.KeyDown, Txt_bonus_fichas_cortesia_entrada.KeyDown, Txt_bonus_fichas_cortesia_addon.KeyDown, Txt_bonus_fichas_cortesia_Rebuy.KeyDown, Txt_bonus_fichas_cortesia_reentrada.KeyDown, Txt_bonus_fichas_cortesia_start_by.KeyDown, Txt_rebuy_duplo_Factor_Soma.KeyDown, Txt_Rebuy_duplo_prog.KeyDown, Txt_Valor_da_entarad_ranking.KeyDown, chkRebyProgresSemDealer.KeyDown, txtRebuyDuploProgresFichas.KeyDown, Txt_qtd_jog_por_mesa.KeyDown, Txt_quantidade_mesas.KeyDown, ChkSorteioAutomatico.KeyDown, ChkSorteioReentrada.KeyDown, TxtMesaATE.KeyDown, TxtMesaDE.KeyDown, MskFinalBonusAtenivel.KeyDown, Msk_qtd_reentrada.KeyDown, Txt_perceDealer.KeyDown, TxtSuperAddOnPerValor.KeyDown, TxtSuperAddOnPerFichas.KeyDown, RdbRandomica.KeyDown, RdbSequencia.KeyDown, ChkRakeDinheiro.KeyDown, ChkRakeDinheiro.KeyDown, TxtRakeAddon.KeyDown, TxtRakeRebuy.KeyDown, TxtRakeReentrada.KeyDown, TxtRakeStartBy.KeyDown, TxtRakeEntrada.KeyDown, Ck_fechado.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            System.Windows.Forms.SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            System.Windows.Forms.SendKeys.Send("+{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Reloads the form by running Inicio again.
    ''' </summary>
    Public Sub Btn_atualizar_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click
        Inicio()
    End Sub

    Private Sub Fr_datadesc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_datadesc.KeyPress
        Dim verdadefalso As Boolean = False
        If e.GetHashCode = 9 Then
            fr_datadesc.Focus()
            ' %{F4} is Alt+F4, so when the condition holds the active window is asked to close.
            System.Windows.Forms.SendKeys.Send("%{F4}")
            verdadefalso = True
        Else

        End If
    End Sub

    Private Sub Fr_nome_10_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_nome_10.KeyPress
        ' Marking any character in puntuacaoes as handled keeps it out of the name box.
        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Btn_trocar_caixa_Click(sender As Object, e As EventArgs) Handles Btn_trocar_caixa.Click
        Frm_Caixa_trocar.ShowDialog()
        ' The title is copied from the main menu form after the dialog closes, so it matches
        ' whatever the menu shows once the cash register is changed.
        Me.Text = FrmMenuPrincipal.Text
    End Sub

    Private Sub DataGridView17_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView17.RowsAdded
        ' Numbering is skipped while there is no tournament name, or when the grid holds only one
        ' row.
        If fr_nome_10.Text = "" Then
            Exit Sub
        End If
        If DataGridView17.RowCount = 1 Then
            Exit Sub
        End If
        Try
            Dim linha As Integer = 0
            Try
                ' The row after the current one gets the current level plus one, so a current
                ' level of 3 gives 4. Both cells are locked. A missing current cell or a missing
                ' next row is caught and ignored.
                linha = DataGridView17.CurrentCell.RowIndex
                DataGridView17.Rows(linha).Cells(0).ReadOnly = True
                DataGridView17.Rows(linha + 1).Cells(0).Value = DataGridView17.Rows(linha).Cells(0).Value + 1
                DataGridView17.Rows(linha + 1).Cells(0).ReadOnly = True
            Catch ex As Exception

            End Try

        Catch ex As Exception
        End Try

    End Sub

    Private Sub DataGridView17_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView17.CellEndEdit
        Dim rw As Integer = 0
        Try
            rw = DataGridView17.CurrentCell.RowIndex
            Dim id As String = DataGridView17.Rows(rw).Cells(0).Value
            ' A row is taken as empty when its values in columns 1, 2 and 3 are all zero. Such a
            ' row is removed and the remaining rows are renumbered.
            If DataGridView17.Rows(rw).Cells(1).Value = 0 And DataGridView17.Rows(rw).Cells(2).Value = 0 And DataGridView17.Rows(rw).Cells(3).Value = 0 Then
                Try
                    DataGridView17.Rows.RemoveAt(DataGridView17.CurrentCell.RowIndex)
                Catch ex As Exception
                End Try
                Dim contador As Integer = 0
                rw = 0
                ' The loop is driven by rw, because c is reset to rw on each pass. It ends when rw
                ' reaches RowCount, or when a write throws and the catch locks that cell and
                ' exits.
                For c As Integer = 0 To DataGridView17.RowCount
                    c = rw
                    If c = 0 Then
                        DataGridView17.Rows(rw).Cells(0).Value = 1
                        ' These values are put back from the memory that CellBeginEdit filled
                        ' before it zeroed the text boxes.
                        fr_fichas_rebuy_10.Text = fr_fichas_rebuy_10_memoria
                        fr_valor_rebuy_10.Text = fr_valor_rebuy_10_memoria
                        NUP_qtd_rebuy.Text = fr_qtd_rebuy_10_memoria
                        Txt_bonus_fichas_dealer_Rebuy.Text = bonus_fichas_dealer_Rebuy_memoria

                        contador = 1
                    End If
                    Try
                        DataGridView17.Rows(rw).Cells(0).Value = ""
                        DataGridView17.Rows(rw).Cells(0).Value = contador
                        DataGridView17.Rows(rw).Cells(0).ReadOnly = True
                        contador = contador + 1
                    Catch ex As Exception
                        DataGridView17.Rows(rw).Cells(0).ReadOnly = True
                        Exit For
                    End Try
                    rw = rw + 1
                    If rw = DataGridView17.RowCount Then
                        Exit For
                    End If
                Next
            End If
            ' Renumbering also numbers the last row, so its level cell is blanked here.
            DataGridView17.Rows(DataGridView17.RowCount - 1).Cells(0).Value = ""
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView17_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView17.CellBeginEdit
        Dim rw As Integer = 0
        Dim contador As Integer = 0
        ' In this method qtd_rebuy is read from the spinner only while it is still 0. Later
        ' changes to the spinner do not affect it once it holds a value.
        If qtd_rebuy = 0 Then
            qtd_rebuy = NUP_qtd_rebuy.Text
        End If
        rw = 0
        ' Blank boxes are set to "0" so the comparisons with 0 below convert them to numbers
        ' without throwing.
        If Trim(fr_fichas_rebuy_10.Text) = vbNullString Then
            fr_fichas_rebuy_10.Text = "0"
        End If
        If Trim(fr_valor_rebuy_10.Text) = vbNullString Then
            fr_valor_rebuy_10.Text = "0"
        End If
        If Trim(NUP_qtd_rebuy.Text) = vbNullString Then
            NUP_qtd_rebuy.Text = "0"
        End If
        If Trim(Txt_bonus_fichas_dealer_Rebuy.Text) = vbNullString Then
            Txt_bonus_fichas_dealer_Rebuy.Text = "0"
        End If
        ' Only positive values replace the saved memory, so a box that is already zeroed does not
        ' wipe the last real value.
        If fr_fichas_rebuy_10.Text > 0 Then
            fr_fichas_rebuy_10_memoria = fr_fichas_rebuy_10.Text
        End If
        If fr_valor_rebuy_10.Text > 0 Then
            fr_valor_rebuy_10_memoria = fr_valor_rebuy_10.Text
        End If
        If NUP_qtd_rebuy.Text > 0 Then
            fr_qtd_rebuy_10_memoria = NUP_qtd_rebuy.Text
        End If
        If Txt_bonus_fichas_dealer_Rebuy.Text > 0 Then
            bonus_fichas_dealer_Rebuy_memoria = Txt_bonus_fichas_dealer_Rebuy.Text
        End If

        ' This uses the same renumbering as CellEndEdit, so rows are numbered 1, 2, 3 and so on
        ' from the top before the edit starts.
        For c As Integer = 0 To DataGridView17.RowCount
            c = rw
            If c = 0 Then
                DataGridView17.Rows(rw).Cells(0).Value = 1

                contador = 1
            End If
            Try
                DataGridView17.Rows(rw).Cells(0).Value = ""
                DataGridView17.Rows(rw).Cells(0).Value = contador
                DataGridView17.Rows(rw).Cells(0).ReadOnly = True
                contador = contador + 1
            Catch ex As Exception
                DataGridView17.Rows(rw).Cells(0).ReadOnly = True
                Exit For
            End Try
            rw = rw + 1
            If rw = DataGridView17.RowCount Then
                Exit For
            End If
        Next
        ' Once the grid holds the levels, the single-rebuy boxes are zeroed. The value box uses a
        ' comma as the decimal separator.
        fr_fichas_rebuy_10.Text = "0"
        fr_valor_rebuy_10.Text = "0,00"
        NUP_qtd_rebuy.Text = "0"
        Txt_bonus_fichas_dealer_Rebuy.Text = "0"
        Dim p As Integer = CStr(DataGridView17.Rows(e.RowIndex).Cells(0).Value)
        ' The offer to auto-fill appears only when the user starts editing the row numbered 2.
        If p = 2 Then
            Dim res As DialogResult = MessageBox.Show("Deseja que o sistema calcule automaticamente para " & qtd_rebuy & " Rebuy ", " Informacão", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If res = DialogResult.OK Then
                ' Row 0 is the template. Columns 1 and 3 are copied unchanged, and column 2 grows
                ' by row 0's value at each level. For example, 1000, 500, 50 with qtd_rebuy 3
                ' gives 1000/500/50, then 1000/1000/50, then 1000/1500/50.
                Dim v_fichas_rebuy As Integer = CStr(DataGridView17.Rows(0).Cells(1).Value)
                Dim v_fichas_rebuy_add As Integer = CStr(DataGridView17.Rows(0).Cells(2).Value)
                Dim v_valor As Decimal = CStr(DataGridView17.Rows(0).Cells(3).Value)
                Dim add As Integer = v_fichas_rebuy_add
                Dim nivel As Integer = 0
                ' Clearing the grid discards every row entered so far, including the one being
                ' edited, before the generated levels are added.
                DataGridView17.Rows.Clear()
                For nivel = 1 To qtd_rebuy
                    With DataGridView17.Rows
                        .Add(New Object() {nivel, v_fichas_rebuy, v_fichas_rebuy_add, v_valor})
                        .ToString()
                    End With
                    v_fichas_rebuy_add = v_fichas_rebuy_add + add
                Next
            End If
        End If

    End Sub

    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        If Trim(Fr_torneio_10.Text) = vbNullString Then
            Exit Sub
        End If
        Dim cmd3 As MySqlCommand = MetodoConexao.connection.CreateCommand
        ' The tournament id is the text after the last "-": "abc-15" gives 15. Text with no dash
        ' has no partes_torneio(1) and throws here.
        Dim partes_torneio As String() = Fr_torneio_10.Text.Split("-")
        Dim id_torneio As Integer = partes_torneio(Math.Max(partes_torneio.Length - 1, 1))
        ' The connection is closed first so the Open below does not fail when it is already open.
        MetodoConexao.connection.Close()

        MetodoConexao.connection.Open()
        ' Only the level picked by the last right-click (rebuy_dgv_id) is deleted, for this
        ' tournament.
        cmd3.CommandText = "delete from rebuy where re_id = @re_id And re_rebuy = @re_rebuy"
        cmd3.Parameters.AddWithValue("@re_id", id_torneio)
        cmd3.Parameters.AddWithValue("@re_rebuy", rebuy_dgv_id)

        cmd3.ExecuteNonQuery()
        MetodoConexao.connection.Close()
        Dim v As Integer = 0
        Dim contador As Integer = 0
        v = 0
        ' After the delete, the grid is renumbered with the same loop as the edit handlers, and
        ' then Ler_rebuy_torneio is called.
        For w As Integer = 0 To DataGridView17.RowCount
            w = v
            If w = 0 Then
                DataGridView17.Rows(v).Cells(0).Value = 1
                contador = 1
            End If
            Try
                DataGridView17.Rows(v).Cells(0).Value = ""
                DataGridView17.Rows(v).Cells(0).Value = contador
                DataGridView17.Rows(v).Cells(0).ReadOnly = True
                contador = contador + 1
            Catch ex As Exception
                DataGridView17.Rows(v).Cells(0).ReadOnly = True
                Exit For
            End Try
            v = v + 1
            If v = DataGridView17.RowCount Then
                Exit For
            End If
        Next
        Ler_rebuy_torneio()
    End Sub

    Private Sub Cbo_id_ranking_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Cbo_id_ranking.KeyPress
        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        End If
        ' This second test sets the final Handled value. Only digits, the comma and control keys
        ' such as Backspace get through, even if the check above blocked one of them.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView17_Validated(sender As Object, e As EventArgs) Handles DataGridView17.Validated
        ' Once the grid passes validation, focus moves to the confirm button.
        Btn_confimar.Focus()
    End Sub

    Private Sub DataGridView17_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView17.CellMouseUp
        ' The grid is usable only while the rebuy check box is ticked.
        If fr_rebuy_10.Checked Then
            DataGridView17.Enabled = True
        Else
            DataGridView17.Enabled = False
        End If
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Negative indices mean a header was clicked, so no row is selected.
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                ' Right-clicking does not move the current cell by itself, so it is set here for
                ' the context menu to act on the clicked row.
                DataGridView17.CurrentCell = DataGridView17(e.ColumnIndex,
                                                            e.RowIndex)
                Dim linha As Integer = DataGridView17.CurrentCell.RowIndex
                ' This stores the level number of the clicked row, which the delete menu item uses.
                rebuy_dgv_id = (DataGridView17.Rows(linha).Cells(0).Value)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Fr_rebuy_10_Leave(sender As Object, e As EventArgs) Handles fr_rebuy_10.Leave
        ' Applies the same enable rule when focus leaves the check box, so unticking it locks the
        ' grid.
        If fr_rebuy_10.Checked Then
            DataGridView17.Enabled = True
        Else
            DataGridView17.Enabled = False
        End If
    End Sub

    Private Sub DataGridView18_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView18.CellMouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                ' This sets the current cell to the clicked one, so the menu item below removes
                ' the row under the pointer.
                DataGridView18.CurrentCell = DataGridView18(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' This removes the row from the grid only; no database command is run. With no current row,
    ''' or on the new row at the bottom, there is nothing to remove.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If DataGridView18.CurrentRow Is Nothing OrElse DataGridView18.CurrentRow.IsNewRow Then Exit Sub
        Dim linha_selecionada As Integer = DataGridView18.CurrentCell.RowIndex
        DataGridView18.Rows.RemoveAt(linha_selecionada)
    End Sub

End Class
