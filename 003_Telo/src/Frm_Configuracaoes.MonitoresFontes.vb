' Pushes text colour, font and typed figures from this settings form onto the display form
' Frm_Telao, places that form on one of up to four screens or toggles it between borderless and
' bordered, and edits the levels grid Dgv_Niveis. Numeric text boxes are filtered on key press,
' and as they change their text is copied into the matching labels of Frm_Telao. Colour and font
' choices are kept in Cor_letra, My_Font, Letra_Fonte_name, Letra_Fonte_tamhano and Opcoes_size,
' which Cor_letra_sub and Font_letra_sub then apply label by label. The full-screen toggle keeps
' its state in cheia and shows or hides the window held in TaskBarHwnd through SetWindowPos. Saved
' configurations in table telao_conf are deleted by id over the shared MySQL connection, and
' Limpa_config with its companion resets prepares the form for a new one.
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Win32 SetWindowPos flag values: 128 (0x80) hides the window and 64 (0x40) shows it; every
    ''' call here passes them with zero for the position, size and insert-after arguments.
    ''' </summary>
    Private Const SWP_HIDEWINDOW As Integer = 128
    Private Const SWP_SHOWWINDOW As Integer = 64
#Disable Warning IDE1006 ' Estilos de Nomenclatura

    ''' <summary>
    ''' Returns at once when Cor_letra is unset, so after Limpa_config clears it this does nothing.
    ''' Otherwise Color.FromName turns the stored name into a colour, which is applied to the 22
    ''' caption and value labels of Frm_Telao. Any exception is swallowed, so a failure partway
    ''' leaves the earlier labels recoloured.
    ''' </summary>
    Public Sub Cor_letra_sub()
        If Cor_letra = Nothing Then
            Exit Sub
        End If

        Try

            ' aColor is not a local, so it still holds the last applied text colour after this
            ' call returns.
            aColor = Color.FromName(Cor_letra)

            Frm_Telao.Lbl_Nivel.ForeColor = aColor
            Frm_Telao.Lbl_id_nivel.ForeColor = aColor
            Frm_Telao.Lbl_encabe_entradas.ForeColor = aColor
            Frm_Telao.Lbl_Entradas.ForeColor = aColor
            Frm_Telao.Lbl_encabe_jogadores.ForeColor = aColor
            Frm_Telao.lbl_jog_activo.ForeColor = aColor
            Frm_Telao.Lbl_encabe_rebuy.ForeColor = aColor
            Frm_Telao.Lbl_Rebuy.ForeColor = aColor
            Frm_Telao.Lbl_encabe_AddOn.ForeColor = aColor
            Frm_Telao.Lbl_Addon.ForeColor = aColor
            Frm_Telao.Lbl_Encabe_Media.ForeColor = aColor
            Frm_Telao.Lbl_media.ForeColor = aColor
            Frm_Telao.Lbl_Tempo_chrono.ForeColor = aColor
            Frm_Telao.Lbl_BlindsAtual.ForeColor = aColor
            Frm_Telao.Lbl_Atual_BLINDS.ForeColor = aColor
            Frm_Telao.LblAntAtual.ForeColor = aColor
            Frm_Telao.Lbl_proximo_Blinds.ForeColor = aColor
            Frm_Telao.Lbl_Encabe_totalfichas.ForeColor = aColor
            Frm_Telao.Lbl_tot_fichas.ForeColor = aColor
            Frm_Telao.Lbl_Encabe_Premio.ForeColor = aColor
            Frm_Telao.lbl_Premio.ForeColor = aColor
            Frm_Telao.Lbl_Nome_Torneios.ForeColor = aColor

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' After validation, focus moves to the second column of the first level row so editing can
    ''' start at once; this needs at least one row in Dgv_Niveis.
    ''' </summary>
    Private Sub Cbo_manual_Validated(sender As Object, e As EventArgs) Handles Cbo_manual.Validated
        Dgv_Niveis.Rows(0).Cells(1).Selected = True
        Dgv_Niveis.Select()
    End Sub

    ''' <summary>
    ''' Every keystroke in the combo reloads the levels through Ler_niveis_torneio_manual, so the
    ''' grid follows the typed text.
    ''' </summary>
    Private Sub Cbo_manual_TextUpdate(sender As Object, e As EventArgs) Handles Cbo_manual.TextUpdate
        Ler_niveis_torneio_manual()
    End Sub
    ''' <summary>
    ''' cheia works as a two-state flag. With 0, the window in TaskBarHwnd is hidden and Frm_Telao
    ''' is made borderless and maximized at the origin. With 1, the Fixed3D border returns and that
    ''' window is shown again. Any other value changes nothing except this form's maximize box.
    ''' Debug.Write only prints the SetWindowPos return value.
    ''' </summary>
    Public Sub Btn_full_tela_Click(sender As Object, e As EventArgs) Handles Btn_full_tela.Click
        If cheia = 0 Then
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_HIDEWINDOW))

            Frm_Telao.Size = SystemInformation.PrimaryMonitorSize
            Frm_Telao.WindowState = FormWindowState.Maximized
            Frm_Telao.Location = New System.Drawing.Point(0, 0)
            Frm_Telao.FormBorderStyle = FormBorderStyle.None
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_HIDEWINDOW))

            cheia = 1

        ElseIf cheia = 1 Then
            Frm_Telao.Size = SystemInformation.PrimaryMonitorSize
            Frm_Telao.WindowState = FormWindowState.Maximized
            Frm_Telao.Location = New System.Drawing.Point(0, 0)
            Frm_Telao.FormBorderStyle = FormBorderStyle.Fixed3D
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))
            cheia = 0
        End If
        ' Runs after both branches, so this form's own maximize button is off after every toggle.
        Me.MaximizeBox = False
    End Sub
#Enable Warning IDE1006 ' Estilos de Nomenclatura

    ''' <summary>
    ''' One key filter shared by seven numeric boxes. Digits and control characters such as
    ''' Backspace pass, and anything else is swallowed with a message, so minus signs and decimal
    ''' separators cannot be typed.
    ''' </summary>
    Private Sub Txt_Entradas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_Entradas.KeyPress, Txt_jog_eliminado.KeyPress, Txt_rebuy.KeyPress, Txt_AddOn.KeyPress, txt_tot_fichas.KeyPress, Txt_tot_premio.KeyPress, Txt_media.KeyPress

        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros")
        End If

    End Sub

    ''' <summary>
    ''' Moves Frm_Telao to screens(0) of Screen.AllScreens. The form is first returned to Normal
    ''' state at the primary monitor size and the window in TaskBarHwnd is shown again.
    ''' StartPosition Manual makes the Location set before Show take effect. Maximizing afterwards
    ''' fills the screen the form now sits on.
    ''' </summary>
    Private Sub Btn_monitor1_Click(sender As Object, e As EventArgs) Handles Btn_monitor1.Click
        Try
            Frm_Telao.Size = SystemInformation.PrimaryMonitorSize
            Frm_Telao.WindowState = FormWindowState.Normal

            Frm_Telao.Location = New System.Drawing.Point(0, 0)
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            Dim screens = Screen.AllScreens
            Dim tela = screens(0)
            Frm_Telao.StartPosition = FormStartPosition.Manual
            Frm_Telao.Location = tela.Bounds.Location + New Point(0, 0)
            Frm_Telao.Show()
            Frm_Telao.WindowState = FormWindowState.Maximized
            Frm_Telao.Location = New System.Drawing.Point(0, 0)
        Catch ex As Exception
            Frm_Telao.WindowState = FormWindowState.Maximized
            Frm_Telao.Location = New System.Drawing.Point(0, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the font dialog seeded with the current level-label font. The stored name, size and
    ''' Opcoes_size are cleared before the dialog, so a cancel leaves them empty. The save button is
    ''' enabled whatever the answer.
    ''' </summary>
    Private Sub Btn_tamanho_texto_Click(sender As Object, e As EventArgs) Handles Btn_Fonte2.Click
        Btn_gravar_config.Enabled = True
        My_Font.Font = Frm_Telao.Lbl_Nivel.Font
        Letra_Fonte_name = Nothing
        Letra_Fonte_tamhano = Nothing
        Opcoes_size = 0
        If My_Font.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Fonts above 50 points are replaced, so a 72-point pick becomes Arial Narrow 50 Bold.
            ' That font is written back into the dialog so that Font_letra_sub and the stored
            ' values use the capped font.
            If My_Font.Font.Size > 50 Then
                Frm_Telao.Lbl_Nivel.Font = New Font("Arial Narrow", 50, FontStyle.Bold)
                My_Font.Font = Frm_Telao.Lbl_Nivel.Font

            End If

            Font_letra_sub()

            ' Read back after Font_letra_sub, so these reflect the capped font rather than the raw
            ' dialog choice.
            Letra_Fonte_name = My_Font.Font.Name
            Letra_Fonte_tamhano = My_Font.Font.Size
            Opcoes_size = My_Font.Font.Size


        End If

    End Sub

    ''' <summary>
    ''' Applies My_Font.Font to 16 labels of Frm_Telao. Opcoes_size is zeroed first and set to the
    ''' font size only if every assignment succeeds, so a failure leaves it at 0. Lbl_Tempo_chrono,
    ''' the four labels from Lbl_BlindsAtual to Lbl_proximo_Blinds and Lbl_Nome_Torneios keep their
    ''' font, although Cor_letra_sub recolours them.
    ''' </summary>
    Public Sub Font_letra_sub()
        Opcoes_size = 0
        Try
            Frm_Telao.Lbl_Nivel.Font = My_Font.Font
            Frm_Telao.Lbl_id_nivel.Font = My_Font.Font
            Frm_Telao.Lbl_encabe_entradas.Font = My_Font.Font
            Frm_Telao.Lbl_Entradas.Font = My_Font.Font
            Frm_Telao.Lbl_encabe_jogadores.Font = My_Font.Font
            Frm_Telao.lbl_jog_activo.Font = My_Font.Font
            Frm_Telao.Lbl_encabe_rebuy.Font = My_Font.Font
            Frm_Telao.Lbl_Rebuy.Font = My_Font.Font
            Frm_Telao.Lbl_encabe_AddOn.Font = My_Font.Font
            Frm_Telao.Lbl_Addon.Font = My_Font.Font
            Frm_Telao.Lbl_Encabe_Media.Font = My_Font.Font
            Frm_Telao.Lbl_media.Font = My_Font.Font
            Frm_Telao.Lbl_Encabe_totalfichas.Font = My_Font.Font
            Frm_Telao.Lbl_tot_fichas.Font = My_Font.Font
            Frm_Telao.Lbl_Encabe_Premio.Font = My_Font.Font
            Frm_Telao.lbl_Premio.Font = My_Font.Font
            Opcoes_size = My_Font.Font.Size
        Catch ex As Exception

        End Try
    End Sub

#Disable Warning IDE1006 ' Estilos de Nomenclatura
    ''' <summary>
    ''' Mirrors the chip total onto Frm_Telao while typing. An emptied box is refilled with "0",
    ''' which raises TextChanged again and so also shows 0 on the display.
    ''' </summary>
    Private Sub Txt_tot_fichas_TextChanged(sender As Object, e As EventArgs) Handles txt_tot_fichas.TextChanged
        Try
            Frm_Telao.Lbl_tot_fichas.Text = txt_tot_fichas.Text
        Catch ex As Exception

        End Try
        If txt_tot_fichas.Text = Nothing Then
            txt_tot_fichas.Text = "0"

        End If
    End Sub

    Private Sub Btn_monitor2_Click(sender As Object, e As EventArgs) Handles Btn_monitor2.Click
        Try
            Frm_Telao.Size = SystemInformation.PrimaryMonitorSize
            Frm_Telao.WindowState = FormWindowState.Normal

            Frm_Telao.Location = New System.Drawing.Point(0, 0)
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            Dim screens = Screen.AllScreens
            Dim tela = screens(1)
            Frm_Telao.StartPosition = FormStartPosition.Manual
            Frm_Telao.Location = tela.Bounds.Location + New Point(0, 0)
            Frm_Telao.Show()
            Frm_Telao.WindowState = FormWindowState.Maximized
            Frm_Telao.Location = tela.Bounds.Location
        Catch ex As Exception
            Frm_Telao.WindowState = FormWindowState.Maximized
            Frm_Telao.Location = New System.Drawing.Point(0, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the chip field enables the save-configuration button.
    ''' </summary>
    Private Sub Fr_ficha_10_Leave(sender As Object, e As EventArgs) Handles fr_ficha_10.Leave
        Btn_gravar_config.Enabled = True
        fr_ficha_10.Enabled = True
    End Sub
    ''' <summary>
    ''' Inserts a blank level row above the current row. With the grid read-only, Novalinha is reset
    ''' to 0 and nothing happens; otherwise it stays 1. Any exception ends the insertion silently.
    ''' </summary>
    Private Sub LinhaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LinhaToolStripMenuItem.Click
        Novalinha = 1
        If Dgv_Niveis.ReadOnly = True Then
            Novalinha = 0
        Else
            Try 'linha a cancelar

                Dim linhacancelar As Integer = Dgv_Niveis.CurrentCell.RowIndex
                linha_cancelar = linhacancelar
                Dim Total_linhas As Integer = 0
                Dim total_linhas1 As Integer = 0
                ' Total_linhas counts the filled rows from the current one down to the last; Count
                ' - 2 is the last filled row when the grid shows its new-row line. Example: 5 rows
                ' (0-3 filled plus the new-row line) with row 1 current gives Total_linhas 3 and
                ' total_linhas1 3.
                Total_linhas = Dgv_Niveis.Rows.Count - 1 - linhacancelar
                total_linhas1 = Dgv_Niveis.Rows.Count - 2
                ' The buffers hold indexes 0 to 1000 and are indexed by row number, so the grid
                ' can hold at most 1001 filled rows here.
                Dim linha_novo_nivel(1000) As Integer
                Dim linha_nivel_visual(1000) As String
                Dim linha_obs(1000) As String
                Dim linha_tempo(1000) As Integer
                Dim linha_next_pause(1000) As String
                Dim linha_break(1000) As String

                Dim linha_actualizar As Integer = 0
                ' Zero means the current row is the new-row line, so a blank row is just appended
                ' and opened for editing.
                If Total_linhas = 0 Then
                    Dgv_Niveis.Rows.Add()
                    Dgv_Niveis.Rows(linhacancelar).Cells(1).Selected = True
                    Dgv_Niveis.Select()
                    Dgv_Niveis.BeginEdit(True)
                    Exit Try
                End If
                ' Rows are saved into the buffers and removed from the bottom up. In the example,
                ' rows 3, 2 and 1 are removed on passes 0, 1 and 2, leaving total_linhas1 at 0.
                For i As Integer = 0 To Total_linhas
                    linha_novo_nivel(total_linhas1) = Dgv_Niveis.Rows(total_linhas1).Cells(0).Value
                    linha_nivel_visual(total_linhas1) = Dgv_Niveis.Rows(total_linhas1).Cells(1).Value
                    linha_obs(total_linhas1) = Dgv_Niveis.Rows(total_linhas1).Cells(2).Value
                    linha_tempo(total_linhas1) = Dgv_Niveis.Rows(total_linhas1).Cells(3).Value
                    linha_next_pause(total_linhas1) = Dgv_Niveis.Rows(total_linhas1).Cells(4).Value
                    linha_break(total_linhas1) = Dgv_Niveis.Rows(total_linhas1).Cells(5).Value

                    Dgv_Niveis.Rows.RemoveAt(total_linhas1)
                    total_linhas1 = total_linhas1 - 1
                    ' On the last removal pass (pass 2 in the example), linha_actualizar is 1. A
                    ' blank row is added, then the saved rows 1, 2 and 3 are added back after it,
                    ' giving row 0, blank, old 1, old 2, old 3.
                    If i = Total_linhas - 1 Then
                        linha_actualizar = total_linhas1 + 1
                        Dgv_Niveis.Rows.Add()
                        ' The inner loop exits when m reaches Total_linhas, so exactly
                        ' Total_linhas saved rows are restored.
                        For m As Integer = 0 To Total_linhas
                            If m = Total_linhas Then
                                Exit For
                            End If
                            Dgv_Niveis.Rows.Add(linha_novo_nivel(linha_actualizar), linha_nivel_visual(linha_actualizar), linha_obs(linha_actualizar), linha_tempo(linha_actualizar), linha_next_pause(linha_actualizar), linha_break(linha_actualizar))
                            linha_actualizar = linha_actualizar + 1
                        Next
                        Dgv_Niveis.Rows(linhacancelar).Cells(1).Selected = True
                        Dgv_Niveis.Select()

                        Dgv_Niveis.BeginEdit(True)
                        Exit For
                    End If

                Next

            Catch ex As Exception
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Removes the current level row from the grid, like emptying it by hand; the levels are
    ''' renumbered and the change is kept by Guardar.
    ''' </summary>
    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        ' A read-only grid means editing is off, so nothing is removed.
        If Dgv_Niveis.ReadOnly = True Then Exit Sub
        Try
            Dgv_Niveis.Rows.RemoveAt(Dgv_Niveis.CurrentCell.RowIndex)
        Catch ex As Exception
            Exit Sub
        End Try
        ' Reached only after a successful removal; with no current cell, or with the new-row line
        ' current, RemoveAt throws and the handler returns before renumbering.
        OrganizaGridEstruturas()
        Btn_guardar.Enabled = True
    End Sub
    ''' <summary>
    ''' The next-pause box is hidden only when both level labels read "Pausa", and shown otherwise.
    ''' On every change its text is copied to Txt_min_prox_break on the display.
    ''' </summary>
    Private Sub Txt_Tempo_proximo_pausa_TextChanged(sender As Object, e As EventArgs) Handles Txt_Tempo_proximo_pausa.TextChanged
        If LbL_niv.Text = "Pausa" And Lbl_Nivel_visual_cliente.Text = "Pausa" Then
            Txt_Tempo_proximo_pausa.Visible = False
        Else
            Txt_Tempo_proximo_pausa.Visible = True
        End If
        Try
            Frm_Telao.Txt_min_prox_break.Text = Txt_Tempo_proximo_pausa.Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the prize total onto Frm_Telao; an emptied box is refilled with "0", which fires
    ''' this handler again.
    ''' </summary>
    Private Sub Txt_tot_premio_TextChanged(sender As Object, e As EventArgs) Handles Txt_tot_premio.TextChanged
        Try
            Frm_Telao.lbl_Premio.Text = Txt_tot_premio.Text
        Catch ex As Exception

        End Try
        If Txt_tot_premio.Text = Nothing Then
            Txt_tot_premio.Text = "0"

        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the first-monitor button but for screens(2). With fewer than three screens
    ''' the index throws, and the Catch maximizes the form at the origin.
    ''' </summary>
    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Btn_monitor3.Click
        Try
            Frm_Telao.Size = SystemInformation.PrimaryMonitorSize
            Frm_Telao.WindowState = FormWindowState.Normal

            Frm_Telao.Location = New System.Drawing.Point(0, 0)
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            Dim screens = Screen.AllScreens
            Dim tela = screens(2)
            Frm_Telao.StartPosition = FormStartPosition.Manual
            Frm_Telao.Location = tela.Bounds.Location + New Point(0, 0)
            Frm_Telao.Show()
            Frm_Telao.WindowState = FormWindowState.Maximized
            Frm_Telao.Location = tela.Bounds.Location
        Catch ex As Exception
            Frm_Telao.WindowState = FormWindowState.Maximized
            Frm_Telao.Location = New System.Drawing.Point(0, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Same sequence for screens(3). With fewer than four screens the Catch maximizes the form at
    ''' the origin.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Btn_monitor4.Click
        Try
            Frm_Telao.Size = SystemInformation.PrimaryMonitorSize
            Frm_Telao.WindowState = FormWindowState.Normal
            Frm_Telao.Location = New System.Drawing.Point(0, 0)
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))

            Dim screens = Screen.AllScreens
            Dim tela = screens(3)
            Frm_Telao.StartPosition = FormStartPosition.Manual
            Frm_Telao.Location = tela.Bounds.Location + New Point(0, 0)
            Frm_Telao.Show()
            Frm_Telao.WindowState = FormWindowState.Maximized
            Frm_Telao.Location = tela.Bounds.Location
        Catch ex As Exception
            Frm_Telao.WindowState = FormWindowState.Maximized
            Frm_Telao.Location = New System.Drawing.Point(0, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Needs a selected id and a Yes answer; the confirmation defaults to No.
    ''' </summary>
    Private Sub Btn_Deletar_config_Click(sender As Object, e As EventArgs) Handles Btn_Deletar_config.Click
        Dim reposta As Short
        If Cbo_id_config.Text = Nothing Then
            Exit Sub
        End If
        reposta = MsgBox("Deseja excluir configuração " & Cbo_id_config.Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2)
        If reposta = vbNo Then
            Exit Sub

        End If
        Dim cmd1 As MySql.Data.MySqlClient.MySqlCommand
        Dim datareader As MySql.Data.MySqlClient.MySqlDataReader
        cmd1 = connection.CreateCommand
        datareader = Nothing
        ' Closing and reopening the shared connection makes it open whatever its prior state. The
        ' id is sent as a parameter rather than concatenated into the SQL.
        connection.Close()
        connection.Open()
        cmd1.CommandText = Nothing
        cmd1.CommandText = "delete from telao_conf where tc_id = @tc_id"
        cmd1.Parameters.AddWithValue("@tc_id", Cbo_id_config.Text)
        Try
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

            ' A failed delete is reported, but the connection is still closed and the id list is
            ' still reloaded.
            MsgBox(ex.Message)
        End Try
        connection.Close()
        Ler_id_config()

    End Sub

    ''' <summary>
    ''' Copies the level text to Frm_Telao. When it reads "Pausa" or "Fim do Dia", both level labels
    ''' there are hidden. EspacOpcao runs on every change.
    ''' </summary>
    Private Sub Lbl_Nivel_visual_cliente_TextChanged(sender As Object, e As EventArgs) Handles Lbl_Nivel_visual_cliente.TextChanged
        Frm_Telao.Lbl_id_nivel.Text = Lbl_Nivel_visual_cliente.Text
        If Frm_Telao.Lbl_id_nivel.Text = "Pausa" Or Frm_Telao.Lbl_id_nivel.Text = "Fim do Dia" Then
            Frm_Telao.Lbl_Nivel.Visible = False
            Frm_Telao.Lbl_id_nivel.Visible = False

        Else
            Frm_Telao.Lbl_Nivel.Visible = True
            Frm_Telao.Lbl_id_nivel.Visible = True
        End If
#Enable Warning IDE1006 ' Estilos de Nomenclatura
        EspacOpcao()
#Disable Warning IDE1006 ' Estilos de Nomenclatura
        ' Timer5 is enabled for any text other than empty or "0", and it is never disabled here.
        If Lbl_Nivel_visual_cliente.Text <> "" And Lbl_Nivel_visual_cliente.Text <> "0" Then
            Frm_Telao.Timer5.Enabled = True

        End If
    End Sub
    ''' <summary>
    ''' Hides the settings form. When Btn_guardar is enabled, unsaved blinds edits trigger a prompt
    ''' that defaults to No.
    ''' </summary>
    Private Sub Btn_escondi1_Click(sender As Object, e As EventArgs) Handles Btn_escondi.Click
        ' These three lines run before the prompt, so they stay in effect even when the user
        ' answers No and the form stays open.
        Cbo_id_config.Enabled = True
        Me.TopMost = False
        Btn_Deletar_config.Visible = True
        If Btn_guardar.Enabled = True Then

            Dim resultado As Short
            resultado = MsgBox("Deseja sair sem salvar as alterações nos blinds?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2)

            If resultado = vbYes Then
                Btn_guardar.Enabled = False
                Try
                    ' RowCount - 2 is the last filled row when the new-row line is present.
                    ' Columns 0 and 2-5 are locked, and column 1 stays editable. With fewer than
                    ' two rows the negative index throws and is ignored.
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(0).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(2).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(3).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(4).ReadOnly = True
                    Dgv_Niveis.Rows(Dgv_Niveis.RowCount - 2).Cells(5).ReadOnly = True
                Catch ex As Exception
                End Try
                Me.Hide()
                Novalinha = 0

            Else
                Exit Sub
            End If
        End If

        ' The Yes path also reaches here, so columns 6 and 7 are shown on every path that hides
        ' the form.
        Me.Hide()
        Dgv_Niveis.Columns(6).Visible = True
        Dgv_Niveis.Columns(7).Visible = True

    End Sub

#Disable Warning IDE1006 ' Estilos de Nomenclatura
    ''' <summary>
    ''' Sets the tc_foto_pub1-10 values, Texto_pub, fondo_imagen, fondo_cor, Cor_letra,
    ''' fichas_logo10-13 and Son_nome to Nothing. It then empties the four chip boxes and the nine
    ''' PicBoxPub previews, clears PicBoxPub1 and Lbl_my_pub on Frm_Telao, sets the display
    ''' background to black and calls Limpa_fichas_logo.
    ''' </summary>
    Public Sub Limpa_config()

        tc_foto_pub1 = Nothing
        tc_foto_pub2 = Nothing
        tc_foto_pub3 = Nothing
        tc_foto_pub4 = Nothing
        tc_foto_pub5 = Nothing
        tc_foto_pub6 = Nothing
        tc_foto_pub7 = Nothing
        tc_foto_pub8 = Nothing
        tc_foto_pub9 = Nothing
        tc_foto_pub10 = Nothing
        Texto_pub = Nothing
        fondo_imagen = Nothing
        fondo_imagen = Nothing
        fondo_cor = Nothing
        Cor_letra = Nothing
        fichas_logo10 = Nothing
        Son_nome = Nothing
        fichas_logo11 = Nothing
        fichas_logo12 = Nothing
        fichas_logo13 = Nothing
        fr_ficha_10.Text = Nothing
        fr_ficha_11.Text = Nothing
        fr_ficha_12.Text = Nothing
        fr_ficha_13.Text = Nothing
        PicBoxPub1.Image = Nothing
        PicBoxPub2.Image = Nothing
        PicBoxPub3.Image = Nothing
        PicBoxPub4.Image = Nothing
        PicBoxPub5.Image = Nothing
        PicBoxPub6.Image = Nothing
        PicBoxPub7.Image = Nothing
        PicBoxPub8.Image = Nothing
        PicBoxPub9.Image = Nothing
        Frm_Telao.PicBoxPub1.Image = Nothing
        Frm_Telao.BackColor = Color.Black
        Limpa_fichas_logo()
        Frm_Telao.Lbl_my_pub.Text = Nothing

    End Sub
    ''' <summary>
    ''' Prepares an unsaved configuration: delete is disabled, saving is enabled, the config,
    ''' colour, font and prize-font resets run, altera_config and my_id drop to 0 and the id combo
    ''' is emptied.
    ''' </summary>
    Private Sub Btn_novo_conf_Click(sender As Object, e As EventArgs) Handles Btn_novo_conf.Click
        Btn_Deletar_config.Enabled = False
        Btn_gravar_config.Enabled = True
        Limpa_config()
        Limpa_cor_texo()
        Limpa_fonte_texo()
        LimpaFontePremios()
        altera_config = 0
        Cbo_id_config.Text = Nothing
        my_id = 0

    End Sub


#Enable Warning IDE1006 ' Estilos de Nomenclatura
End Class
