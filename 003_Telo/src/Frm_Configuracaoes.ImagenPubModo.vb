' Configures a second display form, Frm_Telao, from the settings form: it picks up to nine
' advertising images, fills leftover advertising slots with a default path, switches between
' tournament mode and manual mode, and clears chip-logo slots. Botar_imagen_pub and
' Sair_for_imagen share the ImageNumber counter, and the tc_foto_pub1 to tc_foto_pub10 paths, so
' the second picks up at the slot where the first stopped. The two radio handlers set the shared
' flags es, es_tipo and altera, and both stop the timers on both forms. Frm_Telao is used through
' its Visual Basic default form instance, so every write here changes the one shared display form.
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Asks for advertising images one dialog at a time and stores each chosen path in the
    ''' tc_foto_pub slot given by ImageNumber, which starts at 0 and goes up by one on every pass,
    ''' whether a file was chosen or not.
    ''' </summary>
    Public Sub Botar_imagen_pub()
        ' Restarting at slot 0 and clearing all ten paths means any earlier choices are dropped
        ' before the first dialog opens.
        ImageNumber = 0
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
        ' Each image is disposed before its reference is cleared, so the file handle or GDI
        ' resource it holds is released and not merely orphaned.
        If PicBoxPub1.Image IsNot Nothing Then PicBoxPub1.Image.Dispose()
        PicBoxPub1.Image = Nothing
        If PicBoxPub2.Image IsNot Nothing Then PicBoxPub2.Image.Dispose()
        PicBoxPub2.Image = Nothing
        If PicBoxPub3.Image IsNot Nothing Then PicBoxPub3.Image.Dispose()
        PicBoxPub3.Image = Nothing
        If PicBoxPub4.Image IsNot Nothing Then PicBoxPub4.Image.Dispose()
        PicBoxPub4.Image = Nothing
        If PicBoxPub5.Image IsNot Nothing Then PicBoxPub5.Image.Dispose()
        PicBoxPub5.Image = Nothing
        If PicBoxPub6.Image IsNot Nothing Then PicBoxPub6.Image.Dispose()
        PicBoxPub6.Image = Nothing
        If PicBoxPub7.Image IsNot Nothing Then PicBoxPub7.Image.Dispose()
        PicBoxPub7.Image = Nothing
        If PicBoxPub8.Image IsNot Nothing Then PicBoxPub8.Image.Dispose()
        PicBoxPub8.Image = Nothing
        If PicBoxPub9.Image IsNot Nothing Then PicBoxPub9.Image.Dispose()
        PicBoxPub9.Image = Nothing
        Frm_Telao.PicBoxPub1.Visible = True
        Frm_Telao.PicBoxPub1.Image = Nothing
        ' Although the range runs to 10, the check at the bottom leaves after the pass with j = 8,
        ' so at most nine dialogs open and only slots 0 to 8 are filled here.
        For j = 0 To 10
            ' A throwaway PictureBox; only its Image property is used below, and it is disposed on
            ' both branches.
            Dim img As New PictureBox With {
                .Width = 70,
                .Size = New Drawing.Point(193, 135),
                .Top = 0,
                .Left = j + 0,
                .SizeMode = PictureBoxSizeMode.StretchImage,
                .BorderStyle = BorderStyle.None
            }
            ' The filter label numbers the image for the user: on the first pass ImageNumber is 0,
            ' so the label reads "Imagen1".
            OpenFileDialog1.Filter = "Imagen" & (ImageNumber + 1) & "|*.jpg;*bmp;*.png"
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                ' Loading the chosen file here makes FromFile throw on a file that is not a
                ' readable image before any slot is assigned; the image is then disposed at once.
                img.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                img.Image.Dispose()
                img.Dispose()
            Else
                img.Dispose()
                logo_fichas1 = Nothing
                ' Clearing FileName on Cancel makes the Trim check below fail, so no path is
                ' stored for this slot, but ImageNumber still advances past it.
                OpenFileDialog1.FileName = logo_fichas1

                Dim Msg, Style, MyString As String
                Msg = "Deseja inserir mais imagens publicitárias?"
                ' Yes/No with No as the default button; answering No leaves the loop and keeps
                ' every slot already filled.
                Style = vbYesNo + vbCritical + vbDefaultButton2
                Dim Response As Short = MsgBox(Msg, Style)
                If Response = vbNo Then ' Se o usuário escolher Não 
                    Exit Sub
                End If

            End If

            ' Only slot 0 also goes to the display form's PicBoxPub1; slots 1 to 8 appear only in
            ' this form's preview boxes.
            If Trim(OpenFileDialog1.FileName) <> Nothing Then
                If ImageNumber = 0 Then : tc_foto_pub1 = OpenFileDialog1.FileName
                    Frm_Telao.PicBoxPub1.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                    PicBoxPub1.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                ElseIf ImageNumber = 1 Then
                    tc_foto_pub2 = OpenFileDialog1.FileName
                    PicBoxPub2.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                ElseIf ImageNumber = 2 Then
                    tc_foto_pub3 = OpenFileDialog1.FileName
                    PicBoxPub3.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                ElseIf ImageNumber = 3 Then
                    tc_foto_pub4 = OpenFileDialog1.FileName
                    PicBoxPub4.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                ElseIf ImageNumber = 4 Then
                    tc_foto_pub5 = OpenFileDialog1.FileName
                    PicBoxPub5.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                ElseIf ImageNumber = 5 Then
                    tc_foto_pub6 = OpenFileDialog1.FileName
                    PicBoxPub6.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                ElseIf ImageNumber = 6 Then
                    tc_foto_pub7 = OpenFileDialog1.FileName
                    PicBoxPub7.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                ElseIf ImageNumber = 7 Then
                    tc_foto_pub8 = OpenFileDialog1.FileName
                    PicBoxPub8.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                ElseIf ImageNumber = 8 Then
                    tc_foto_pub9 = OpenFileDialog1.FileName
                    PicBoxPub9.Image = System.Drawing.Image.FromFile(OpenFileDialog1.FileName)
                ElseIf ImageNumber = 9 Then
                    tc_foto_pub10 = OpenFileDialog1.FileName
                End If
            End If
            ImageNumber += 1
            ' Returns after the ninth pass; ImageNumber has already been raised to 9, and
            ' Sair_for_imagen would resume from there.
            If j = 8 Then
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills every slot from the current ImageNumber up to slot 10 with the same default path,
    ''' file.png in the current directory. Example: if ImageNumber is 3, tc_foto_pub4 through
    ''' tc_foto_pub10 get that path, ImageNumber reaches 11, and the loop returns.
    ''' </summary>
    Public Sub Sair_for_imagen()
        For j = ImageNumber To 10
            logo_fichas1 = Nothing
            ' The path depends on Environment.CurrentDirectory at call time, which is not
            ' necessarily the program folder.
            logo_fichas1 = System.Environment.CurrentDirectory
            logo_fichas1 &= "\file.png"
            OpenFileDialog1.FileName = logo_fichas1
            If ImageNumber = 0 Then : tc_foto_pub1 = OpenFileDialog1.FileName
            ElseIf ImageNumber = 1 Then : tc_foto_pub2 = OpenFileDialog1.FileName
            ElseIf ImageNumber = 2 Then : tc_foto_pub3 = OpenFileDialog1.FileName
            ElseIf ImageNumber = 3 Then : tc_foto_pub4 = OpenFileDialog1.FileName
            ElseIf ImageNumber = 4 Then : tc_foto_pub5 = OpenFileDialog1.FileName
            ElseIf ImageNumber = 5 Then : tc_foto_pub6 = OpenFileDialog1.FileName
            ElseIf ImageNumber = 6 Then : tc_foto_pub7 = OpenFileDialog1.FileName
            ElseIf ImageNumber = 7 Then : tc_foto_pub8 = OpenFileDialog1.FileName
            ElseIf ImageNumber = 8 Then : tc_foto_pub9 = OpenFileDialog1.FileName
            ElseIf ImageNumber = 9 Then : tc_foto_pub10 = OpenFileDialog1.FileName
            End If
            ImageNumber += 1
            If ImageNumber = 11 Then : Exit Sub : End If
        Next
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when the button is checked and when it is unchecked, so the Else
    ''' branch runs when the user moves to another mode.
    ''' </summary>
    Private Sub Rdb_torneios_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_torneios.CheckedChanged
        es = 1
        If Rdb_torneios.Checked = True Then
            Ler_torneios_ranking()
            Limpa()
            Cbo_manual.Visible = False
            Cbo_torneios.Visible = True
            Cbo_manual.Enabled = False
            Cbo_torneios.Enabled = True
            Dgv_Niveis.Rows.Clear()
            Dgv_Niveis.ReadOnly = True
            ' Split always returns at least one element, so vers(0) is the text before the first
            ' "-", or the whole text when there is none, or "" when the combo is empty.
            Dim vers() As String = Cbo_torneios.Text.Split("-")
            Frm_Telao.Lbl_Nome_Torneios.Text = vers(0)
            Txt_min_prox_break.Text = "00"
            Txt_segundo_prox_break.Text = "00"
            Frm_Telao.Txt_min_prox_break.Text = "00:00:00"
            Lbl_Nivel_visual_cliente.Text = Nothing
            Telao_ver()
            Txt_min_prox_break.Visible = False
            Txt_segundo_prox_break.Visible = False
            Frm_Telao.Txt_min_prox_break.Visible = False
            Panel11.Visible = False
            Txt_min_prox_break.Visible = False
            Frm_Telao.Lbl_tProx_pausa.Visible = False
            ' es_tipo is cleared during the setup steps and set to "S" only at the end of this
            ' branch.
            es_tipo = Nothing
            Btn_novo_manual.Enabled = False
            Btn_delete_manual.Enabled = False
            Btn_Duplicar.Enabled = False
            Btn_atualizar.Enabled = True
            Chk_Modificar_manualmente.Enabled = True
            LimpaPremiacaoTelao()
            es_tipo = "S"
        Else
            Chk_Modificar_manualmente.Enabled = False
            Cbo_manual.Visible = True
            Cbo_torneios.Visible = False
            Cbo_manual.Enabled = True
            Cbo_torneios.Enabled = False
            Dgv_Niveis.ReadOnly = False
            Dgv_Niveis.Columns(0).ReadOnly = True
            Dgv_Niveis.Rows.Clear()
            Limpa()
        End If
        ' Shared by both branches: any mode change stops the clocks on both forms and resets
        ' progress, so a running level never carries over.
        Timer1.Enabled = False
        Timer2.Enabled = False
        Frm_Telao.Timer1.Enabled = False
        Frm_Telao.Timer2.Enabled = False
        ProgressBar1.Value = 0
        ' Columns 0, 6 and 7 stay read-only in both modes.
        Dgv_Niveis.Columns(0).ReadOnly = True
        Dgv_Niveis.Columns(7).ReadOnly = True
        Dgv_Niveis.Columns(6).ReadOnly = True
        Destabilitade_campos_manual()
    End Sub
    ''' <summary>
    ''' Clears chip slots 10 to 13 on both forms; the chip captions are set to a single space, not
    ''' emptied, while the logo path boxes and images are cleared.
    ''' </summary>
    Public Sub Limpa_fichas_logo()
        logo_fichas1 = Nothing
        fr_ficha_10.Text = " "
        Frm_Telao.fr_ficha_10.Text = " "
        fr_end_logo_10.Text = Nothing
        PictureBox4.ImageLocation = Nothing
        PictureBox4.Image = Nothing

        fr_ficha_11.Text = " "
        Frm_Telao.fr_ficha_11.Text = " "
        fr_end_logo_11.Text = Nothing
        PictureBox5.ImageLocation = Nothing
        PictureBox5.Image = Nothing

        fr_ficha_12.Text = " "
        Frm_Telao.fr_ficha_12.Text = " "
        fr_end_logo_12.Text = Nothing
        PictureBox6.ImageLocation = Nothing
        PictureBox6.Image = Nothing

        fr_ficha_13.Text = " "
        Frm_Telao.fr_ficha_13.Text = " "
        fr_end_logo_13.Text = Nothing
        PictureBox7.ImageLocation = Nothing
        PictureBox7.Image = Nothing

    End Sub
    Private Sub Rdb_Manual_CheckedChanged(sender As Object, e As EventArgs) Handles Rdb_Manual.CheckedChanged
        ' altera and es are reset before the modifica guard, so they change even when the handler
        ' returns early.
        altera = 0
        es = 1

        ' With modifica = 1 none of the mode switch runs, including stopping the timers below.
        If modifica = 1 Then
            Exit Sub
        End If


        If Rdb_Manual.Checked = True Then
            es_tipo = "M"

            ' The manual setups are read before Limpa clears the fields, and the grid is then
            ' emptied and locked until a setup is chosen or created.
            Ler_telao_manual()
            Limpa()
            Cbo_manual.Visible = True

            Chk_Modificar_manualmente.Enabled = False
            Cbo_torneios.Visible = False
            Cbo_manual.Enabled = True
            Cbo_torneios.Enabled = False
            ' Despite its name, Desenabled_manual makes Txt_Entradas editable; manual mode lets
            ' the entry count be typed.
            Desenabled_manual()
            Dgv_Niveis.Rows.Clear()
            Dgv_Niveis.ReadOnly = True
            Btn_novo_manual.Enabled = True
            Btn_delete_manual.Enabled = False
            Btn_Duplicar.Enabled = False
            Cbo_manual.DropDownStyle = ComboBoxStyle.DropDown
            Frm_Telao.Lbl_Nome_Torneios.Text = Nothing
            Cbo_manual.Text = Nothing
            Txt_min_prox_break.Text = "00"
            Txt_segundo_prox_break.Text = "00"
            Frm_Telao.Txt_min_prox_break.Text = "00:00:00"
            Telao_ver()
            Txt_min_prox_break.Visible = False
            Txt_segundo_prox_break.Visible = False
            Frm_Telao.Txt_min_prox_break.Visible = False
            Panel11.Visible = False
            Txt_min_prox_break.Visible = False
            Frm_Telao.Lbl_tProx_pausa.Visible = False
            Dgv_Niveis.Columns(0).ReadOnly = True
            Btn_atualizar.Enabled = True
            Dgv_Niveis.Columns(7).ReadOnly = True
            Dgv_Niveis.Columns(6).ReadOnly = True
            ' es_tipo is set to "M" again after the steps above, so it ends as "M" whatever those
            ' calls did to it.
            es_tipo = Nothing
            es_tipo = "M"
            LimpaPremiacaoTelao()
            ' The grid is cleared whether or not Ler_premiacao throws, so the "1º" row below is the
            ' only row.
            Try
                Ler_premiacao()
                DgvPremio.Rows.Clear()
            Catch ex As Exception
                DgvPremio.Rows.Clear()
            End Try
            DgvPremio.Rows.Add("1º", "")
            Frm_Telao.Lbl_Nome_Torneios.Text = Nothing
            Frm_Telao.Lbl_Tempo_chrono.Text = "00:00"
            Frm_Telao.Lbl_BlindsAtual.Text = Nothing
            Frm_Telao.LblAntAtual.Text = Nothing
            Frm_Telao.Lbl_proximo_Blinds.Text = Nothing
            Lbl_Nivel_visual_cliente.Text = "0"
            Txt_Tempo_proximo_pausa.Text = "00:00:00"
            EnabledOpcao()
            Jogadores()
            ' Manual mode hides the table-draw and placing tabs; unchecking adds them back at the
            ' end of the tab strip, not at their old positions.
            TabControl_MENU.TabPages.Remove(TabPage_Sorteio_mesas)
            TabControl_MENU.TabPages.Remove(TabPage_Lista_de_colocacao)
            es_tipo = "M"
        Else

            Cbo_manual.Visible = False
            Cbo_torneios.Visible = True
            Cbo_manual.Enabled = False
            Cbo_torneios.Enabled = True
            Enabled_manual()
            Dgv_Niveis.ReadOnly = False
            Dgv_Niveis.Columns(0).ReadOnly = True
            Dgv_Niveis.Columns(7).ReadOnly = True
            Dgv_Niveis.Columns(6).ReadOnly = True
            Btn_novo_manual.Enabled = False
            Dgv_Niveis.Rows.Clear()
            TabControl_MENU.TabPages.Add(TabPage_Sorteio_mesas)
            TabControl_MENU.TabPages.Add(TabPage_Lista_de_colocacao)
        End If
        ' Reset on every change, in both directions.
        RdbPriveraVez = 0
        Timer1.Enabled = False
        Timer2.Enabled = False
        Frm_Telao.Timer1.Enabled = False
        Frm_Telao.Timer2.Enabled = False
        ProgressBar1.Value = 0
        Dgv_Niveis.Columns(0).ReadOnly = True
        Dgv_Niveis.Columns(7).ReadOnly = True
        Dgv_Niveis.Columns(6).ReadOnly = True
        Abilitade_campos_manual()
    End Sub
    ''' <summary>
    ''' Makes Txt_Entradas read-only, the opposite of what its name suggests; used when leaving
    ''' manual mode.
    ''' </summary>
    Public Sub Enabled_manual()
        Txt_Entradas.ReadOnly = True
    End Sub
    Public Sub Desenabled_manual()
        Txt_Entradas.ReadOnly = False
    End Sub
    ''' <summary>
    ''' Mirrors chip slot 12's caption onto the display form as it is typed; any exception is
    ''' swallowed, so typing here never shows an error.
    ''' </summary>
    Private Sub Fr_ficha_12_TextChanged(sender As Object, e As EventArgs) Handles fr_ficha_12.TextChanged
        Try
            Frm_Telao.fr_ficha_12.Text = fr_ficha_12.Text
            If Frm_Telao.fr_ficha_12.Text = Nothing Then
                Frm_Telao.fr_ficha_12.Text = Nothing

            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
