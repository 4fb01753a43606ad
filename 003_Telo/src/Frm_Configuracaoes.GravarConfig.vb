' Handlers for the configuration form. The main one saves the display settings to the MySQL table
' telao_conf: it updates the row whose id is shown in Cbo_id_config, or inserts a new row and then
' shows the new id. It reads the fonts straight from the labels on Frm_Telao and shares the
' altConf, altera_config and load_config flags with Cbo_id_config_SelectedIndexChanged, which
' stops that handler from reloading a configuration while the id list is refilled. The other
' handlers keep the chip values distinct, count down to the next break, and move focus with Enter
' and Escape.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every exit taken after a failed conversion or query returns before the last block, so the
    ''' save button stays enabled and the user can try again.
    ''' </summary>
    Private Sub Btn_gravar_config_Click(sender As Object, e As EventArgs) Handles Btn_gravar_config.Click

        Dim ExisteConfig As MySqlCommand = connection.CreateCommand
        Dim teste_gravar As Integer = 0
        ' First turns each doubled backslash back into one, then doubles every backslash, so a
        ' path ends with doubled separators however often it was saved before. For example
        ' "C:\\img\a.png" becomes "C:\img\a.png" and then "C:\\img\\a.png".
        Son_nome = Replace(Son_nome, "\\", "\")
        fondo_imagen = Replace(fondo_imagen, "\\", "\")
        fichas_logo10 = Replace(fichas_logo10, "\\", "\")
        fichas_logo11 = Replace(fichas_logo11, "\\", "\")
        fichas_logo12 = Replace(fichas_logo12, "\\", "\")
        fichas_logo13 = Replace(fichas_logo13, "\\", "\")
        tc_foto_pub1 = Replace(tc_foto_pub1, "\\", "\")
        tc_foto_pub2 = Replace(tc_foto_pub2, "\\", "\")
        tc_foto_pub3 = Replace(tc_foto_pub3, "\\", "\")
        tc_foto_pub4 = Replace(tc_foto_pub4, "\\", "\")
        tc_foto_pub5 = Replace(tc_foto_pub5, "\\", "\")
        tc_foto_pub6 = Replace(tc_foto_pub6, "\\", "\")
        tc_foto_pub7 = Replace(tc_foto_pub7, "\\", "\")
        tc_foto_pub8 = Replace(tc_foto_pub8, "\\", "\")
        tc_foto_pub9 = Replace(tc_foto_pub9, "\\", "\")
        tc_foto_pub10 = Replace(tc_foto_pub10, "\\", "\")
        Son_nome = Replace(Son_nome, "\", "\\")
        fondo_imagen = Replace(fondo_imagen, "\", "\\")
        fichas_logo10 = Replace(fichas_logo10, "\", "\\")
        fichas_logo11 = Replace(fichas_logo11, "\", "\\")
        fichas_logo12 = Replace(fichas_logo12, "\", "\\")
        fichas_logo13 = Replace(fichas_logo13, "\", "\\")
        tc_foto_pub1 = Replace(tc_foto_pub1, "\", "\\")
        tc_foto_pub2 = Replace(tc_foto_pub2, "\", "\\")
        tc_foto_pub3 = Replace(tc_foto_pub3, "\", "\\")
        tc_foto_pub4 = Replace(tc_foto_pub4, "\", "\\")
        tc_foto_pub5 = Replace(tc_foto_pub5, "\", "\\")
        tc_foto_pub6 = Replace(tc_foto_pub6, "\", "\\")
        tc_foto_pub7 = Replace(tc_foto_pub7, "\", "\\")
        tc_foto_pub8 = Replace(tc_foto_pub8, "\", "\\")
        tc_foto_pub9 = Replace(tc_foto_pub9, "\", "\\")
        tc_foto_pub10 = Replace(tc_foto_pub10, "\", "\\")
        Dim teste_int As Integer

        ' If this assignment throws, the error is ignored and id_conf_ant keeps its previous
        ' value.
        Try
            id_conf_ant = Cbo_id_config.Text
        Catch ex As Exception
        End Try

        ' Closing and then reopening makes sure the command below runs on an open connection,
        ' whatever state earlier code left it in.
        connection.Close()
        connection.Open()
        teste_int = 0
        ' altera_config is set to 1 only for a non-empty id other than "0". For "0" it keeps
        ' whatever value it already had.
        If Cbo_id_config.Text = "" Then
        Else
            If Cbo_id_config.Text = "0" Then
            Else
                altera_config = 1
            End If
        End If

        ' The fonts currently shown on Frm_Telao are what gets stored. The names are sent as
        ' parameters, and the sizes are placed into the SQL text further down.
        My_Font.Font = Frm_Telao.Lbl_Nivel.Font
        Letra_Fonte_name = My_Font.Font.Name
        Letra_Fonte_tamhano = My_Font.Font.Size
        My_Font1.Font = Frm_Telao.Lbl_Nome_Torneios.Font
        Encabe_Fonte_name = My_Font1.Font.Name
        Encabe_Fonte_tamhano = My_Font1.Font.Size
        My_FontPremio.Font = Frm_Telao.LblPr1.Font
        FontPremio = My_FontPremio.Font.Name
        TamanhoFontePremio = My_FontPremio.Font.Size
        My_Font_Tempo.Font = Frm_Telao.Lbl_Tempo_chrono.Font
        tc_Tempo_Fonte_name = My_Font_Tempo.Font.Name
        tc_Tempo_Fonte_tamhano = My_Font_Tempo.Font.Size
        My_Font_Blinds.Font = Frm_Telao.Lbl_BlindsAtual.Font
        tc_Blinds_Fonte_name = My_Font_Blinds.Font.Name
        tc_Blinds_Fonte_tamhano = My_Font_Blinds.Font.Size
        ' In VB an empty string equals Nothing, so a blank id always leads to the INSERT branch.
        If Cbo_id_config.Text = Nothing Then
            altera_config = 0
        End If

        ' One set of parameters serves both statements. The stored paths are turned back to single
        ' backslashes, and If(..., "") stores an empty string wherever Replace or the variable
        ' gives Nothing. @tc_id is used only by the UPDATE.
        ExisteConfig.Parameters.AddWithValue("@tc_txt_pub", Lbl_my_pub.Text)
        ExisteConfig.Parameters.AddWithValue("@tc_fondo", If(Replace(fondo_imagen, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_son", If(Replace(Son_nome, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_col", If(fondo_cor, ""))
        ExisteConfig.Parameters.AddWithValue("@tc_lgfichas_1", If(Replace(fichas_logo10, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_lgfvalor_1", fr_ficha_10.Text)
        ExisteConfig.Parameters.AddWithValue("@tc_lgfichas_2", If(Replace(fichas_logo11, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_lgfvalor_2", fr_ficha_11.Text)
        ExisteConfig.Parameters.AddWithValue("@tc_lgfichas_3", If(Replace(fichas_logo12, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_lgfvalor_3", fr_ficha_12.Text)
        ExisteConfig.Parameters.AddWithValue("@tc_lgfichas_4", If(Replace(fichas_logo13, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_lgfvalor_4", fr_ficha_13.Text)
        ExisteConfig.Parameters.AddWithValue("@tc_foto_pub1", If(Replace(tc_foto_pub1, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_foto_pub2", If(Replace(tc_foto_pub2, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_foto_pub3", If(Replace(tc_foto_pub3, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_foto_pub4", If(Replace(tc_foto_pub4, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_foto_pub5", If(Replace(tc_foto_pub5, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_foto_pub6", If(Replace(tc_foto_pub6, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_foto_pub7", If(Replace(tc_foto_pub7, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_foto_pub8", If(Replace(tc_foto_pub8, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_foto_pub9", If(Replace(tc_foto_pub9, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_foto_pub10", If(Replace(tc_foto_pub10, "\\", "\"), ""))
        ExisteConfig.Parameters.AddWithValue("@tc_cor_letra", If(Cor_letra, ""))
        ExisteConfig.Parameters.AddWithValue("@tc_Letra_Fonte_name", If(Letra_Fonte_name, ""))
        ExisteConfig.Parameters.AddWithValue("@tc_Encabe_Fonte_name", If(Encabe_Fonte_name, ""))
        ExisteConfig.Parameters.AddWithValue("@tc_Tempo_Fonte_name", If(tc_Tempo_Fonte_name, ""))
        ExisteConfig.Parameters.AddWithValue("@tc_Blinds_Fonte_name", If(tc_Blinds_Fonte_name, ""))
        ExisteConfig.Parameters.AddWithValue("@tc_PremioFonte", If(FontPremio, ""))
        ExisteConfig.Parameters.AddWithValue("@tc_PremioFonteCor", If(Cor_FontePremio, ""))
        ExisteConfig.Parameters.AddWithValue("@tc_id", Cbo_id_config.Text)

        ' altera_config = 1 means the id in the combo names an existing row, which is overwritten.
        ' Any other value inserts a new row.
        If altera_config = 1 Then


            ExisteConfig.CommandText = Nothing

            ExisteConfig.CommandText = "UPDATE telao_conf SET tc_txt_pub=@tc_txt_pub,tc_fondo=@tc_fondo, tc_son=@tc_son, tc_col=@tc_col, tc_lgfichas_1=@tc_lgfichas_1, tc_lgfvalor_1=@tc_lgfvalor_1, tc_lgfichas_2= @tc_lgfichas_2, tc_lgfvalor_2=@tc_lgfvalor_2, tc_lgfichas_3=@tc_lgfichas_3, tc_lgfvalor_3=@tc_lgfvalor_3, tc_lgfichas_4=@tc_lgfichas_4, tc_lgfvalor_4=@tc_lgfvalor_4, tc_foto_pub1=@tc_foto_pub1, tc_foto_pub2=@tc_foto_pub2, tc_foto_pub3=@tc_foto_pub3, tc_foto_pub4=@tc_foto_pub4, tc_foto_pub5=@tc_foto_pub5, tc_foto_pub6=@tc_foto_pub6, tc_foto_pub7=@tc_foto_pub7, tc_foto_pub8=@tc_foto_pub8, tc_foto_pub9=@tc_foto_pub9, tc_foto_pub10=@tc_foto_pub10, tc_cor_letra=@tc_cor_letra, tc_Letra_Fonte_name=@tc_Letra_Fonte_name, tc_Letra_Fonte_tamhano=" & Letra_Fonte_tamhano & ", tc_Encabe_Fonte_name=@tc_Encabe_Fonte_name, tc_Encabe_Fonte_tamhano=" & Encabe_Fonte_tamhano & " , tc_Tempo_Fonte_name=@tc_Tempo_Fonte_name, tc_Tempo_Fonte_tamhano=" & tc_Tempo_Fonte_tamhano & ", tc_Blinds_Fonte_name=@tc_Blinds_Fonte_name , tc_Blinds_Fonte_tamhano=" & tc_Blinds_Fonte_tamhano & ", tc_PremioFonte=@tc_PremioFonte,tc_PremioFonteSize=" & TamanhoFontePremio & ",tc_PremioFonteCor=@tc_PremioFonteCor WHERE tc_id=@tc_id "
            ' The id must convert to an Integer, for example "12" to 12. Otherwise the handler
            ' returns before the UPDATE and nothing is written.
            Try
                teste_gravar = Cbo_id_config.Text
            Catch ex As Exception
                Exit Sub
            End Try


            Try
                ' On a database error the message is shown and the handler returns without the
                ' final UI changes below.
                ExisteConfig.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            connection.Close()
            ' altConf = 1 makes Cbo_id_config_SelectedIndexChanged return at once while
            ' Ler_id_config refills the list, so refilling does not load a configuration over the
            ' one just saved.
            altConf = 1
            Ler_id_config()
            ' Puts back the id that was saved, because refilling the list may change the combo
            ' text. An id of 0 is shown as blank.
            Cbo_id_config.Text = teste_gravar
            If Cbo_id_config.Text = "0" Then
                Cbo_id_config.Text = Nothing
            End If
        Else
            altConf = 0
            ExisteConfig.CommandText = Nothing

            ' The INSERT has no tc_id column, so the database assigns the new id, which is read
            ' back below.
            ExisteConfig.CommandText = " INSERT INTO telao_conf(tc_txt_pub, tc_fondo, tc_son, tc_col,  tc_lgfichas_1, tc_lgfvalor_1, tc_lgfichas_2 ,  tc_lgfvalor_2, " &
                "tc_lgfichas_3, tc_lgfvalor_3, tc_lgfichas_4, tc_lgfvalor_4,  tc_foto_pub1, tc_foto_pub2, tc_foto_pub3, tc_foto_pub4, tc_foto_pub5,  tc_foto_pub6, " &
                "tc_foto_pub7, tc_foto_pub8, tc_foto_pub9, tc_foto_pub10,tc_cor_letra, tc_Letra_Fonte_name, tc_Letra_Fonte_tamhano, tc_Encabe_Fonte_name, " &
                "tc_Encabe_Fonte_tamhano, tc_Tempo_Fonte_name, tc_Tempo_Fonte_tamhano, tc_Blinds_Fonte_name, tc_Blinds_Fonte_tamhano, tc_PremioFonte,tc_PremioFonteSize,tc_PremioFonteCor) " &
                "VALUES (@tc_txt_pub,@tc_fondo, @tc_son, @tc_col,  @tc_lgfichas_1, @tc_lgfvalor_1, @tc_lgfichas_2, @tc_lgfvalor_2, @tc_lgfichas_3, @tc_lgfvalor_3,  @tc_lgfichas_4, @tc_lgfvalor_4, " &
                "@tc_foto_pub1,@tc_foto_pub2,@tc_foto_pub3,@tc_foto_pub4,@tc_foto_pub5, @tc_foto_pub6,@tc_foto_pub7,@tc_foto_pub8,@tc_foto_pub9,@tc_foto_pub10, " &
                "@tc_cor_letra, @tc_Letra_Fonte_name, " & Letra_Fonte_tamhano & ",@tc_Encabe_Fonte_name, " & Encabe_Fonte_tamhano & ", @tc_Tempo_Fonte_name, " &
                tc_Tempo_Fonte_tamhano & ", @tc_Blinds_Fonte_name, " & tc_Blinds_Fonte_tamhano & ", @tc_PremioFonte," & TamanhoFontePremio & ",@tc_PremioFonteCor)"


            Try
                ExisteConfig.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            ' Refreshes the id list so that it includes the row just inserted.
            Ler_id_config()

            connection.Close()
            connection.Open()
            ' The highest tc_id is taken as the id of the row just inserted and is shown in the
            ' combo.
            ExisteConfig.CommandText = "SELECT max(tc_id) as id_conf  FROM telao_conf "
            Try
                DR = ExisteConfig.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            ' If the table has no rows, or max returns NULL, the combo text is left unchanged.
            If DR.Read Then
                If Not IsDBNull(DR("id_conf")) Then
                    Cbo_id_config.Text = DR("id_conf")
                    If Cbo_id_config.Text = "0" Then
                        Cbo_id_config.Text = Nothing
                    End If
                End If
            End If
            connection.Close()

        End If
        ' After a successful save, the save button stays disabled until another edit enables it
        ' again, and the id combo and delete button become available.
        altConf = 0
        Btn_gravar_config.Enabled = False
        Cbo_id_config.Enabled = True
        Btn_Deletar_config.Visible = True
        Timer4.Enabled = True

    End Sub

    ''' <summary>
    ''' When focus leaves the manual combo, the levels grid becomes editable, except columns 0, 6
    ''' and 7, which stay read-only.
    ''' </summary>
    Private Sub Cbo_manual_Leave(sender As Object, e As EventArgs) Handles Cbo_manual.Leave
        Dgv_Niveis.Enabled = True
        Dgv_Niveis.ReadOnly = False
        Dgv_Niveis.Columns(0).ReadOnly = True
        Dgv_Niveis.Columns(7).ReadOnly = True
        Dgv_Niveis.Columns(6).ReadOnly = True

    End Sub

    ''' <summary>
    ''' Reloads the tournament levels on every change the user types, not only on selection.
    ''' </summary>
    Private Sub Cbo_torneios_TextUpdate(sender As Object, e As EventArgs) Handles Cbo_torneios.TextUpdate
        Ler_niveis_torneio()
    End Sub

    ''' <summary>
    ''' Chip value 11 must differ from values 10, 12 and 13. Editing it enables saving and unlocks
    ''' chip 12.
    ''' </summary>
    Private Sub Fr_ficha_11_Leave(sender As Object, e As EventArgs) Handles fr_ficha_11.Leave
        Btn_gravar_config.Enabled = True
        fr_ficha_12.Enabled = True

        ' A duplicate is cleared together with its picture, and chips 12 and 13 are locked again.
        ' Two empty boxes also count as equal, so a blank 11 next to a blank 12 locks both.
        If fr_ficha_11.Text = fr_ficha_10.Text Then
            fr_ficha_11.Text = Nothing
            PictureBox5.ImageLocation = Nothing
            fr_ficha_12.Enabled = False
            fr_ficha_13.Enabled = False
        Else
            If fr_ficha_11.Text = fr_ficha_12.Text Then
                fr_ficha_11.Text = Nothing
                PictureBox5.ImageLocation = Nothing
                fr_ficha_12.Enabled = False
                fr_ficha_13.Enabled = False
            Else
                If fr_ficha_11.Text = fr_ficha_13.Text Then
                    fr_ficha_11.Text = Nothing
                    PictureBox5.ImageLocation = Nothing
                    fr_ficha_12.Enabled = False
                    fr_ficha_13.Enabled = False
                Else

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same duplicate check for chip 12, except that chip 13 stays enabled in every case.
    ''' </summary>
    Private Sub Fr_ficha_12_Leave(sender As Object, e As EventArgs) Handles fr_ficha_12.Leave
        Btn_gravar_config.Enabled = True
        fr_ficha_13.Enabled = True
        If fr_ficha_12.Text = fr_ficha_10.Text Then
            fr_ficha_12.Text = Nothing
            PictureBox6.ImageLocation = Nothing

            fr_ficha_13.Enabled = True
        Else
            If fr_ficha_12.Text = fr_ficha_11.Text Then
                fr_ficha_12.Text = Nothing
                PictureBox6.ImageLocation = Nothing
                fr_ficha_13.Enabled = True
            Else
                If fr_ficha_12.Text = fr_ficha_13.Text Then
                    fr_ficha_12.Text = Nothing
                    PictureBox6.ImageLocation = Nothing
                    fr_ficha_13.Enabled = True
                Else

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same duplicate check for chip 13, which has no later chip to lock.
    ''' </summary>
    Private Sub Fr_ficha_13_Leave(sender As Object, e As EventArgs) Handles fr_ficha_13.Leave
        Btn_gravar_config.Enabled = True
        fr_ficha_13.Enabled = True

        If fr_ficha_13.Text = fr_ficha_10.Text Then
            fr_ficha_13.Text = Nothing
            PictureBox7.ImageLocation = Nothing
        Else
            If fr_ficha_13.Text = fr_ficha_11.Text Then
                fr_ficha_13.Text = Nothing
                PictureBox7.ImageLocation = Nothing
            Else
                If fr_ficha_13.Text = fr_ficha_12.Text Then
                    fr_ficha_13.Text = Nothing
                    PictureBox7.ImageLocation = Nothing
                Else

                End If
            End If
        End If

    End Sub

    Private Sub Cbo_torneios_Leave(sender As Object, e As EventArgs) Handles Cbo_torneios.Leave
        ' The tournament name is the text before the first "-". For example "Sunday Cup - 100"
        ' shows "Sunday Cup " with its trailing space, and text without a "-" is used whole.
        Dim MyArray() As String = Cbo_torneios.Text.Split("-")
        Frm_Telao.Lbl_Nome_Torneios.Text = MyArray(0)
        Dim Teste1 As Integer

        Teste1 = Dgv_Niveis.Rows.Count
        ' With more than one grid row, the level display is refreshed through the previous-level
        ' handler.
        If Teste1 > 1 Then
            Btn_Ant_nivel_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' While altera is 1 every key is blocked. Punctuation listed in puntuacaoes is always blocked.
    ''' Any other key still enables the save button, even when the key itself was blocked.
    ''' </summary>
    Private Sub Cbo_manual_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Cbo_manual.KeyPress
        If altera = 1 Then
            e.Handled = True
        End If
        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        Else
            Btn_guardar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the first ad picture controls whether the ad box and its rotation timer run on
    ''' Frm_Telao. An empty path also equals Nothing and turns them off.
    ''' </summary>
    Private Sub Btn_proc_imagen_pub_Click(sender As Object, e As EventArgs) Handles Btn_imagen_pub.Click
        Btn_gravar_config.Enabled = True
        Botar_imagen_pub()
        If tc_foto_pub1 = Nothing Then
            Frm_Telao.PicBoxPub1.Visible = False
            Frm_Telao.TimerFotosPub.Enabled = False
        Else
            Frm_Telao.PicBoxPub1.Visible = True
            Frm_Telao.TimerFotosPub.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected configuration only when no guard flag is set. altConf marks a refill
    ''' during saving, load_config marks loading, and Config_1_ent skips one change and is reset
    ''' here.
    ''' </summary>
    Public Sub Cbo_id_config_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbo_id_config.SelectedIndexChanged
        If altConf = 1 Then
            Exit Sub
        End If
        If load_config = 1 Then Exit Sub
        If Config_1_ent = 1 Then
            Config_1_ent = 0
            If Cbo_id_config.Text = "0" Then
                Cbo_id_config.Text = Nothing
            End If
            Exit Sub
        End If

        ' Marks the selection as an existing row, so the next save takes the UPDATE branch.
        altera_config = 1
        my_id = 1
        Ler_configuracaos()
        Btn_Deletar_config.Enabled = True
        Btn_gravar_config.Enabled = True
        If Cbo_id_config.Text = "0" Then
            Cbo_id_config.Text = Nothing
        End If

    End Sub

    Private Sub Dgv_Niveis_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_Niveis.CellMouseUp
        Try
            If (e.Button = Windows.Forms.MouseButtons.Right) Then

                ' The id comes from the row that was clicked, and the current cell then moves to
                ' the clicked cell. Any exception is ignored.
                If (e.RowIndex < 0) Or (e.ColumnIndex < 0) Then Exit Sub
                Dim rowNumber As Integer = e.RowIndex
                ' Stores the id from column 0 of the clicked row in niveis_dgv_id for use by other
                ' code.
                niveis_dgv_id = Dgv_Niveis.Rows(rowNumber).Cells(0).Value

                Dgv_Niveis.CurrentCell = Dgv_Niveis(e.ColumnIndex, e.RowIndex)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' This handler does not decrement the seconds. It rolls "00" seconds over into one fewer
    ''' minute and pads the fields to two digits.
    ''' </summary>
    Private Sub Timer5_Tick(sender As Object, e As EventArgs) Handles Timer5.Tick
        ' During a break the countdown is hidden on both forms and nothing else runs.
        If LbL_niv.Text = "Pausa" Then
            Txt_min_prox_break.Visible = False
            Txt_segundo_prox_break.Visible = False
            Frm_Telao.Txt_min_prox_break.Visible = False
            Frm_Telao.Lbl_tProx_pausa.Visible = False
            Panel11.Visible = False
            Exit Sub
        End If


        'Se o segundo for Zero
        If Txt_segundo_prox_break.Text = "00" Then
            'Atribuir valor 60 para o segundo
            Txt_segundo_prox_break.Text = "60"
            'Diminuir um minuto
            Txt_min_prox_break.Text = Txt_min_prox_break.Text - 1
            ' Prox_break drops along with the minute field, so both stay in step.
            Prox_break = Prox_break - 1
        End If

        ' The text is converted to a number for the comparison, so a minute count that went below
        ' zero is shown as "00".
        If Txt_min_prox_break.Text = -1 Then
            Txt_min_prox_break.Text = "00"
        End If
        ' Pads a single digit to two, for example "5" to "05". Values of two digits, including the
        ' "60" set above, are left as they are.
        If Txt_segundo_prox_break.Text = "1" Then
            Txt_segundo_prox_break.Text = "01"
        ElseIf Txt_segundo_prox_break.Text = "2" Then
            Txt_segundo_prox_break.Text = "02"
        ElseIf Txt_segundo_prox_break.Text = "3" Then
            Txt_segundo_prox_break.Text = "03"
        ElseIf Txt_segundo_prox_break.Text = "4" Then
            Txt_segundo_prox_break.Text = "04"
        ElseIf Txt_segundo_prox_break.Text = "5" Then
            Txt_segundo_prox_break.Text = "05"
        ElseIf Txt_segundo_prox_break.Text = "6" Then
            Txt_segundo_prox_break.Text = "06"
        ElseIf Txt_segundo_prox_break.Text = "7" Then
            Txt_segundo_prox_break.Text = "07"
        ElseIf Txt_segundo_prox_break.Text = "8" Then
            Txt_segundo_prox_break.Text = "08"
        ElseIf Txt_segundo_prox_break.Text = "9" Then
            Txt_segundo_prox_break.Text = "09"
        ElseIf Txt_segundo_prox_break.Text = "0" Then
            Txt_segundo_prox_break.Text = "00"

        End If
        ' The minute field is padded the same way. For example "05" minus 1 gives "4", which
        ' becomes "04" here.
        If Txt_min_prox_break.Text = "1" Then
            Txt_min_prox_break.Text = "01"
        ElseIf Txt_min_prox_break.Text = "2" Then
            Txt_min_prox_break.Text = "02"
        ElseIf Txt_min_prox_break.Text = "3" Then
            Txt_min_prox_break.Text = "03"
        ElseIf Txt_min_prox_break.Text = "4" Then
            Txt_min_prox_break.Text = "04"
        ElseIf Txt_min_prox_break.Text = "5" Then
            Txt_min_prox_break.Text = "05"
        ElseIf Txt_min_prox_break.Text = "6" Then
            Txt_min_prox_break.Text = "06"
        ElseIf Txt_min_prox_break.Text = "7" Then
            Txt_min_prox_break.Text = "07"
        ElseIf Txt_min_prox_break.Text = "8" Then
            Txt_min_prox_break.Text = "08"
        ElseIf Txt_min_prox_break.Text = "9" Then
            Txt_min_prox_break.Text = "09"
        ElseIf Txt_min_prox_break.Text = "0" Then
            Txt_min_prox_break.Text = "00"

        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control and Escape to the previous one (Shift+Tab), for all
    ''' the listed controls. Suppressing the key stops the control from handling it as well.
    ''' </summary>
    Private Sub Cbo_manual_KeyDown(sender As Object, e As KeyEventArgs) Handles Txt_Entradas.KeyDown, Cbo_torneios.KeyDown, Btn_guardar.KeyDown, Btn_Play.KeyDown, Btn_pausa.KeyDown, Btn_prox_nivel.KeyDown, Btn_Ant_nivel.KeyDown, Btn_Sons.KeyDown, Btn_Texto_pub.KeyDown, Btn_imagen_pub.KeyDown, fr_ficha_10.KeyDown, fr_ficha_12.KeyDown, fr_ficha_11.KeyDown, Btn_proc_Logo_ficha1.KeyDown, Btn_proc_Logo_ficha3.KeyDown, Btn_proc_Logo_ficha2.KeyDown, Btn_proc_Logo_ficha4.KeyDown, fr_ficha_13.KeyDown, Txt_jog_eliminado.KeyDown, Txt_media.KeyDown, Btn_Cor_Fondo.KeyDown, Txt_rebuy.KeyDown, Txt_AddOn.KeyDown, Btn_delete_manual.KeyDown, Btn_novo_manual.KeyDown, Btn_gravar_config.KeyDown, txt_tot_fichas.KeyDown, Cbo_id_config.KeyDown, Btn_cor_Fonte.KeyDown, Txt_tot_premio.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub


    ''' <summary>
    ''' cor_opcao = "letra" tells the colour dialog which colour is being chosen. It is cleared
    ''' after the modal dialog closes and Cor_letra_sub has used the choice.
    ''' </summary>
    Private Sub Btn_cor_tela_Click(sender As Object, e As EventArgs) Handles Btn_cor_Fonte.Click
        Btn_gravar_config.Enabled = True
        cor_opcao = Nothing
        cor_opcao = "letra"
        FrmSisteCor.ShowDialog()
        Cor_letra_sub()
        cor_opcao = Nothing
        ' Black title text gets a white background, and any other colour gets a transparent one.
        If Frm_Telao.Lbl_Nome_Torneios.ForeColor = Color.Black Then
            Frm_Telao.Lbl_Nome_Torneios.BackColor = Color.White
        Else
            Frm_Telao.Lbl_Nome_Torneios.BackColor = Color.Transparent
        End If

    End Sub
End Class
