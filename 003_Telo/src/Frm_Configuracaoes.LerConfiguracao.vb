' Loads one display configuration, chosen by the id in Cbo_id_config, from the MySQL table
' telao_conf and applies it to both this form and the Frm_Telao display. Ler_configuracaos first
' clears every shared setting field and releases the preview images. It then copies the row's
' columns into those fields, closes the reader, and only then calls the helpers that push images,
' colors and fonts onto the controls. Those helpers read the shared fields rather than the row, so
' they must run after the fields are filled. Imagen_pub and Ler_Font_letra_sub are public and can
' reapply the current fields without querying again.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar

Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Requires Cbo_id_config to hold an integer id. CInt raises on any other text, and nothing in
    ''' this method catches that.
    ''' </summary>
    Public Sub Ler_configuracaos()

        Dim com As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim i As Integer = 0


            ' An empty combo returns before anything is reset, so the current display stays as it
            ' is.
            If Cbo_id_config.Text = Nothing Then Exit Sub

            ' Everything is cleared before the query so that a NULL column in the new row leaves a
            ' blank setting rather than the previous configuration's value.
            Frm_Telao.Panel7.BackgroundImage = Nothing : Frm_Telao.Panel2.BackgroundImage = Nothing : Frm_Telao.Panel8.BackgroundImage = Nothing
            Frm_Telao.Lbl_BlindsAtual.BackgroundImage = Nothing : Frm_Telao.Panel6.BackgroundImage = Nothing

            Limpa_cor_texo()
            Limpa_fonte_texo()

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

            ' Only this form's nine preview boxes are released here. The display's own box is just
            ' emptied on the next line.
            Libera_imagem(PicBoxPub1)
            Libera_imagem(PicBoxPub2)
            Libera_imagem(PicBoxPub3)
            Libera_imagem(PicBoxPub4)
            Libera_imagem(PicBoxPub5)
            Libera_imagem(PicBoxPub6)
            Libera_imagem(PicBoxPub7)
            Libera_imagem(PicBoxPub8)
            Libera_imagem(PicBoxPub9)

            Frm_Telao.PicBoxPub1.Image = Nothing : Frm_Telao.BackColor = Color.Black : Frm_Telao.Lbl_my_pub.Text = Nothing
            Encabe_Fonte_name = Nothing : Encabe_Fonte_tamhano = Nothing
            Letra_Fonte_name = Nothing : Letra_Fonte_tamhano = Nothing
            tc_Tempo_Fonte_name = Nothing : tc_Tempo_Fonte_tamhano = Nothing
            tc_Blinds_Fonte_name = Nothing : tc_Blinds_Fonte_tamhano = Nothing
            tc_id = Nothing
            Frm_Telao.Size_Tempo = Nothing : Frm_Telao.Size_Blinds = Nothing : Frm_Telao.Size_Prox_Blinds = Nothing : Frm_Telao.Size_Ante = Nothing

            LimpaFontePremios()


            ' Closing and reopening the shared connection drops any reader still open on it,
            ' because ExecuteReader fails while another reader is open on the same connection.
            connection.Close()
            connection.Open()

            tc_id = CInt(Cbo_id_config.Text)
            com.CommandText = "Select * from telao_conf where  tc_id=" & tc_id & ""
            my_id = Nothing
            ' A failed query shows the message and returns, leaving the display in the cleared
            ' state set above.
            Try
                reader = com.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            ' Qt_img counts the non-empty photo paths in slots 1 to 10. For example, paths in
            ' slots 1 and 3 with the rest NULL or empty give 2.
            Qt_img = Nothing ' começa com 0 imagens
            ' Only the first matching row is read. If there is none, every field keeps its cleared
            ' value.
            If reader.Read Then
                If IsDBNull(reader("tc_id")) = False Then tc_id = reader("tc_id")
                If IsDBNull(reader("tc_txt_pub")) = False Then Texto_pub = reader("tc_txt_pub")
                If IsDBNull(reader("tc_fondo")) = False Then fondo_imagen = reader("tc_fondo")
                If IsDBNull(reader("tc_col")) = False Then fondo_cor = reader("tc_col")
                If IsDBNull(reader("tc_son")) = False Then Son_nome = reader("tc_son")

                If IsDBNull(reader("tc_foto_pub1")) = False Then
                    tc_foto_pub1 = reader("tc_foto_pub1")
                    If tc_foto_pub1 <> "" Then Qt_img += 1
                End If
                ' Only slot 1 decides whether the display picture box and its photo timer are on.
                ' An empty path compares equal to Nothing here, so paths in slots 2 to 10 alone
                ' still hide it.
                If tc_foto_pub1 = Nothing Then
                    Frm_Telao.PicBoxPub1.Visible = False : Frm_Telao.TimerFotosPub.Enabled = False
                Else
                    Frm_Telao.PicBoxPub1.Visible = True : Frm_Telao.TimerFotosPub.Enabled = True
                End If
                If IsDBNull(reader("tc_foto_pub2")) = False Then
                    tc_foto_pub2 = reader("tc_foto_pub2")
                    If tc_foto_pub2 <> "" Then Qt_img += 1
                End If

                If IsDBNull(reader("tc_foto_pub3")) = False Then
                    tc_foto_pub3 = reader("tc_foto_pub3")
                    If tc_foto_pub3 <> "" Then Qt_img += 1
                End If
                If IsDBNull(reader("tc_foto_pub4")) = False Then
                    tc_foto_pub4 = reader("tc_foto_pub4")
                    If tc_foto_pub4 <> "" Then Qt_img += 1
                End If
                If IsDBNull(reader("tc_foto_pub5")) = False Then
                    tc_foto_pub5 = reader("tc_foto_pub5")
                    If tc_foto_pub5 <> "" Then Qt_img += 1
                End If
                If IsDBNull(reader("tc_foto_pub6")) = False Then
                    tc_foto_pub6 = reader("tc_foto_pub6")
                    If tc_foto_pub6 <> "" Then Qt_img += 1
                End If
                If IsDBNull(reader("tc_foto_pub7")) = False Then
                    tc_foto_pub7 = reader("tc_foto_pub7")
                    If tc_foto_pub7 <> "" Then Qt_img += 1
                End If
                If IsDBNull(reader("tc_foto_pub8")) = False Then
                    tc_foto_pub8 = reader("tc_foto_pub8")
                    If tc_foto_pub8 <> "" Then Qt_img += 1
                End If
                If IsDBNull(reader("tc_foto_pub9")) = False Then
                    tc_foto_pub9 = reader("tc_foto_pub9")
                    If tc_foto_pub9 <> "" Then Qt_img += 1
                End If
                If IsDBNull(reader("tc_foto_pub10")) = False Then
                    tc_foto_pub10 = reader("tc_foto_pub10")
                    If tc_foto_pub10 <> "" Then Qt_img += 1
                End If

                If IsDBNull(reader("tc_cor_letra")) = False Then Cor_letra = reader("tc_cor_letra")

                If IsDBNull(reader("tc_Encabe_Fonte_name")) = False Then Encabe_Fonte_name = reader("tc_Encabe_Fonte_name")
                If IsDBNull(reader("tc_Encabe_Fonte_tamhano")) = False Then Encabe_Fonte_tamhano = reader("tc_Encabe_Fonte_tamhano")
                If IsDBNull(reader("tc_Letra_Fonte_name")) = False Then Letra_Fonte_name = reader("tc_Letra_Fonte_name")
                If IsDBNull(reader("tc_Letra_Fonte_tamhano")) = False Then Letra_Fonte_tamhano = CStr(reader("tc_Letra_Fonte_tamhano"))
                If IsDBNull(reader("tc_Tempo_Fonte_name")) = False Then tc_Tempo_Fonte_name = reader("tc_Tempo_Fonte_name")
                If IsDBNull(reader("tc_Tempo_Fonte_tamhano")) = False Then tc_Tempo_Fonte_tamhano = reader("tc_Tempo_Fonte_tamhano")
                If IsDBNull(reader("tc_Blinds_Fonte_name")) = False Then tc_Blinds_Fonte_name = reader("tc_Blinds_Fonte_name")
                If IsDBNull(reader("tc_Blinds_Fonte_tamhano")) = False Then tc_Blinds_Fonte_tamhano = CStr(reader("tc_Blinds_Fonte_tamhano"))

                If IsDBNull(reader("tc_PremioFonte")) = False Then FontPremio = reader("tc_PremioFonte")
                If IsDBNull(reader("tc_PremioFonteSize")) = False Then TamanhoFontePremio = CStr(reader("tc_PremioFonteSize"))
                ' On a single-line If, every statement after Then belongs to the If, so
                ' CorFontePremio runs only when the color column is not NULL.
                If IsDBNull(reader("tc_PremioFonteCor")) = False Then Cor_FontePremio = reader("tc_PremioFonteCor") : CorFontePremio()
            End If
            reader.Close()
            ' Writes the id back in canonical form. Typed text "007" parses to 7 and becomes "7",
            ' and an id of 0 clears the combo.
            If Cbo_id_config.Text <> tc_id Then
                Cbo_id_config.Text = tc_id : If Cbo_id_config.Text = "0" Then Cbo_id_config.Text = Nothing
            End If
            ' The helpers below read the fields filled above, so they come after the reader is
            ' closed.
            Lbl_my_pub.Text = Texto_pub : Frm_Telao.Lbl_my_pub.Text = Texto_pub
            Cor_sistema()
            Imagen_pub()
            Cor_letra_sub()
            Try
                ' When a background image path is set, the back color is forced to black,
                ' overriding the color set earlier in this method.
                If fondo_imagen <> "" Then Frm_Telao.BackColor = Color.Black
                Frm_Telao.BackgroundImage = Nothing
                ' FromFile runs even when the path is empty. The exception it raises is swallowed,
                ' so Frm_Telao is left with no BackgroundImage.
                Frm_Telao.BackgroundImage = Image.FromFile(fondo_imagen)
            Catch ex As Exception
            End Try

            ' Each font is applied in its own Try, so an invalid name or size only leaves that
            ' label's existing font in place.
            Try
                If Encabe_Fonte_name <> "" Then Frm_Telao.Lbl_Nome_Torneios.Font = New Font(Encabe_Fonte_name, Encabe_Fonte_tamhano)
            Catch ex As Exception

            End Try
            Try
                If tc_Tempo_Fonte_name <> "" Then Frm_Telao.Lbl_Tempo_chrono.Font = New Font(tc_Tempo_Fonte_name, tc_Tempo_Fonte_tamhano, FontStyle.Bold)
            Catch ex As Exception

            End Try

            ' The three blinds labels share one Try, so a failure on the first skips the other
            ' two. With size 40, the current blinds get 40, the next blinds 20 and the ante 25,
            ' from 40 × 0.5 + 5.
            Try
                If tc_Blinds_Fonte_name <> "" Then Frm_Telao.Lbl_BlindsAtual.Font = New Font(tc_Blinds_Fonte_name, tc_Blinds_Fonte_tamhano)
                If tc_Blinds_Fonte_name <> "" Then Frm_Telao.Lbl_proximo_Blinds.Font = New Font(tc_Blinds_Fonte_name, tc_Blinds_Fonte_tamhano / 2)
                If tc_Blinds_Fonte_name <> "" Then Frm_Telao.LblAntAtual.Font = New Font(tc_Blinds_Fonte_name, (tc_Blinds_Fonte_tamhano * 0.5) + 5)
            Catch ex As Exception

            End Try

            Ler_Font_letra_sub()

            Frm_Telao.Timer4.Start()
            Altera_Fonte = 1
            ' These size fields get the loaded values. With size 40, Size_Prox_Blinds is 20 and
            ' Size_Ante is 35, which differs from the 25 used for the ante label's font above.
            Frm_Telao.Size_Tempo = tc_Tempo_Fonte_tamhano : Frm_Telao.Size_Blinds = tc_Blinds_Fonte_tamhano : Frm_Telao.Size_Prox_Blinds = tc_Blinds_Fonte_tamhano / 2
            Frm_Telao.Size_Ante = tc_Blinds_Fonte_tamhano - 5

        ' Runs after LimpaFontePremios reset the prize font earlier. FontPremio and
        ' TamanhoFontePremio are only refilled when their columns are not NULL.
        Ler_FontePremios()

    End Sub

    ''' <summary>
    ''' Applies the prize font to the five prize labels. All five share one Try, so if one Font
    ''' constructor raises, the labels after it keep their old font.
    ''' </summary>
    Private Sub Ler_FontePremios()
        Try
            Frm_Telao.LblPr1.Font = New Font(FontPremio, TamanhoFontePremio)
            Frm_Telao.LblPr2.Font = New Font(FontPremio, TamanhoFontePremio)
            Frm_Telao.lblPr3.Font = New Font(FontPremio, TamanhoFontePremio)
            Frm_Telao.lblPr4.Font = New Font(FontPremio, TamanhoFontePremio)
            Frm_Telao.lblPr5.Font = New Font(FontPremio, TamanhoFontePremio)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Detaches the image before disposing it, so the box never holds a disposed image. Disposing
    ''' also releases the file lock that Image.FromFile keeps on the source file.
    ''' </summary>
    Private Sub Libera_imagem(ByVal box As System.Windows.Forms.PictureBox)
        Dim img As Image = box.Image
        box.Image = Nothing
        If img IsNot Nothing Then img.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the body font to eight heading and value label pairs on the display. An empty font
    ''' name leaves all of them unchanged. One Try covers all sixteen, so an exception stops at that
    ''' label and the labels before it keep the new font.
    ''' </summary>
    Public Sub Ler_Font_letra_sub()

        Try
            If Letra_Fonte_name <> "" Then
                Frm_Telao.Lbl_Nivel.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)
                Frm_Telao.Lbl_id_nivel.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)

                Frm_Telao.Lbl_encabe_entradas.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)
                Frm_Telao.Lbl_Entradas.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)

                Frm_Telao.Lbl_encabe_jogadores.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)
                Frm_Telao.lbl_jog_activo.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)

                Frm_Telao.Lbl_encabe_rebuy.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)
                Frm_Telao.Lbl_Rebuy.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)

                Frm_Telao.Lbl_encabe_AddOn.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)
                Frm_Telao.Lbl_Addon.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)

                Frm_Telao.Lbl_Encabe_Media.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)
                Frm_Telao.Lbl_media.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)

                Frm_Telao.Lbl_Encabe_totalfichas.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)
                Frm_Telao.Lbl_tot_fichas.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)

                Frm_Telao.Lbl_Encabe_Premio.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)
                Frm_Telao.lbl_Premio.Font = New Font(Letra_Fonte_name, Letra_Fonte_tamhano)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' When slot 1 is empty, all nine previews and the display box are blanked and the timer is
    ''' turned off, even if later slots have paths.
    ''' </summary>
    Public Sub Imagen_pub()
        Dim I As Integer
        If tc_foto_pub1 = Nothing Then
            PicBoxPub1.Image = Nothing : PicBoxPub2.Image = Nothing : PicBoxPub3.Image = Nothing : PicBoxPub4.Image = Nothing
            PicBoxPub5.Image = Nothing : PicBoxPub6.Image = Nothing : PicBoxPub7.Image = Nothing : PicBoxPub8.Image = Nothing
            PicBoxPub9.Image = Nothing
            Frm_Telao.PicBoxPub1.Image = Nothing : Frm_Telao.TimerFotosPub.Enabled = False
            Exit Sub
        Else
            Frm_Telao.TimerFotosPub.Enabled = True
        End If

        For n As Integer = 0 To 10
            Try
                If I = 0 Then
                    PicBoxPub1.Image = Image.FromFile(tc_foto_pub1)
                ElseIf I = 1 Then
                    PicBoxPub2.Image = Image.FromFile(tc_foto_pub2)
                ElseIf I = 2 Then
                    PicBoxPub3.Image = Image.FromFile(tc_foto_pub3)
                ElseIf I = 3 Then
                    PicBoxPub4.Image = Image.FromFile(tc_foto_pub4)
                ElseIf I = 4 Then
                    PicBoxPub5.Image = Image.FromFile(tc_foto_pub5)
                ElseIf I = 5 Then
                    PicBoxPub6.Image = Image.FromFile(tc_foto_pub6)
                ElseIf I = 6 Then
                    PicBoxPub7.Image = Image.FromFile(tc_foto_pub7)
                ElseIf I = 7 Then
                    PicBoxPub8.Image = Image.FromFile(tc_foto_pub8)
                ElseIf I = 8 Then
                    PicBoxPub9.Image = Image.FromFile(tc_foto_pub9)
                End If

            Catch ex As Exception

            End Try
            I += 1
            If I = 11 Then Exit Sub
        Next
    End Sub

End Class
