' Rescales a set of labels to a size read from Frm_Configuracaoes, cycles a picture in PicBoxPub1
' through up to nine configured paths, and cycles up to five prize labels through the rows of
' Frm_Configuracaoes.DgvPremio. Two timers carry the cycling; each tick reads Frm_Configuracaoes
' again, so changes there show on the next tick without any call from here. The picture position
' lives in ImageNumber and each prize label keeps its own row index in linPremio to linPremio5,
' fields that carry state from one tick to the next. OpcoesConf and FontControl only rebuild
' fonts, so other code has to call them when sizes change. Most failures inside the ticks are
' caught and leave the previous display in place.
Partial Public Class Frm_Telao
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is disposed only on an explicit dispose, and the base call sits
        ' in Finally so it still runs if that dispose throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Each label below gets the one size Frm_Configuracaoes.Opcoes_size and keeps its font family.
    ''' The test parses as (Style = Bold) = True, so only a style of exactly Bold stays bold. Bold
    ''' plus Italic fails the test and, like every other style, is rebuilt as Regular.
    ''' </summary>
    Public Sub OpcoesConf()

        If Lbl_Nivel.Font.Style = FontStyle.Bold = True Then
            Lbl_Nivel.Font = New Font(Lbl_Nivel.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_Nivel.Font = New Font(Lbl_Nivel.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'NIVEL BLIND
        If Lbl_id_nivel.Font.Style = FontStyle.Bold = True Then
            Lbl_id_nivel.Font = New Font(Lbl_id_nivel.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_id_nivel.Font = New Font(Lbl_id_nivel.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'EANTRADA ENCABE
        If Lbl_encabe_entradas.Font.Style = FontStyle.Bold = True Then
            Lbl_encabe_entradas.Font = New Font(Lbl_encabe_entradas.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_encabe_entradas.Font = New Font(Lbl_encabe_entradas.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'ENTRADA
        If Lbl_Entradas.Font.Style = FontStyle.Bold = True Then
            Lbl_Entradas.Font = New Font(Lbl_Entradas.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_Entradas.Font = New Font(Lbl_Entradas.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'JOGADORES ENCABE
        If Lbl_encabe_jogadores.Font.Style = FontStyle.Bold = True Then
            Lbl_encabe_jogadores.Font = New Font(Lbl_encabe_jogadores.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_encabe_jogadores.Font = New Font(Lbl_encabe_jogadores.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'ACTIVOS
        If lbl_jog_activo.Font.Style = FontStyle.Bold = True Then
            lbl_jog_activo.Font = New Font(lbl_jog_activo.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            lbl_jog_activo.Font = New Font(lbl_jog_activo.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'REBUY ENCABE
        If Lbl_encabe_rebuy.Font.Style = FontStyle.Bold = True Then
            Lbl_encabe_rebuy.Font = New Font(Lbl_encabe_rebuy.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_encabe_rebuy.Font = New Font(Lbl_encabe_rebuy.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'REBUY
        If Lbl_Rebuy.Font.Style = FontStyle.Bold = True Then
            Lbl_Rebuy.Font = New Font(Lbl_Rebuy.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_Rebuy.Font = New Font(Lbl_Rebuy.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'ADD ON ENCABE
        If Lbl_encabe_AddOn.Font.Style = FontStyle.Bold = True Then
            Lbl_encabe_AddOn.Font = New Font(Lbl_encabe_AddOn.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_encabe_AddOn.Font = New Font(Lbl_encabe_AddOn.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'ADD ON
        If Lbl_Addon.Font.Style = FontStyle.Bold = True Then
            Lbl_Addon.Font = New Font(Lbl_Addon.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_Addon.Font = New Font(Lbl_Addon.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'FICHAS ENCABE
        If Lbl_Encabe_totalfichas.Font.Style = FontStyle.Bold = True Then
            Lbl_Encabe_totalfichas.Font = New Font(Lbl_Encabe_totalfichas.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_Encabe_totalfichas.Font = New Font(Lbl_Encabe_totalfichas.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'FICHAS
        If Lbl_tot_fichas.Font.Style = FontStyle.Bold = True Then
            Lbl_tot_fichas.Font = New Font(Lbl_tot_fichas.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_tot_fichas.Font = New Font(Lbl_tot_fichas.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If

        'MEDIA ENCABE
        If Lbl_Encabe_Media.Font.Style = FontStyle.Bold = True Then
            Lbl_Encabe_Media.Font = New Font(Lbl_Encabe_Media.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_Encabe_Media.Font = New Font(Lbl_Encabe_Media.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If

        If Lbl_media.Font.Style = FontStyle.Bold = True Then
            Lbl_media.Font = New Font(Lbl_media.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_media.Font = New Font(Lbl_media.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If
        'PRÉMIOS LABEL Encabe
        If Lbl_Encabe_Premio.Font.Style = FontStyle.Bold = True Then
            Lbl_Encabe_Premio.Font = New Font(Lbl_Encabe_Premio.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            Lbl_Encabe_Premio.Font = New Font(Lbl_Encabe_Premio.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If

        If lbl_Premio.Font.Style = FontStyle.Bold = True Then
            lbl_Premio.Font = New Font(lbl_Premio.Font.Name, Frm_Configuracaoes.Opcoes_size, System.Drawing.FontStyle.Bold)
        Else
            lbl_Premio.Font = New Font(lbl_Premio.Font.Name, Frm_Configuracaoes.Opcoes_size)
        End If

        ' The panels copy their labels' sizes only after the fonts have been replaced, so any size
        ' change the new font brings is what the panels receive. Placed before the font steps,
        ' these lines would take the old sizes.
        Dim X As Integer = Lbl_Encabe_totalfichas.Width
        Dim Y As Integer = Lbl_Encabe_totalfichas.Height
        Panel2.Size = New Size(X, Y)

        Dim X1 As Integer = Lbl_encabe_entradas.Width
        Dim y1 As Integer = Lbl_encabe_entradas.Height
        Panel7.Size = New Size(X1, y1)

    End Sub
    ''' <summary>
    ''' Each tick shows the path for the slot in ImageNumber, where slot 0 is tc_foto_pub1 and slot
    ''' 8 is tc_foto_pub9. It then moves to the next slot if the next path is set, or back to 0 if
    ''' it is not. With paths 1 to 3 set and path 4 unset, successive ticks show 1, 2, 3, then 1
    ''' again.
    ''' </summary>
    Private Sub TimerFotosPub_Tick(sender As Object, e As EventArgs) Handles TimerFotosPub.Tick
        Try

            If ImageNumber = 0 Then
                ' A load failure is swallowed here, so the previous picture stays up and the slot
                ' logic below still runs on this tick.
                Try
                    ' An unset first path skips the load, but the advance below still happens, so
                    ' slot 0 can show nothing new while later slots play.
                    If Not Frm_Configuracaoes.tc_foto_pub1 = Nothing Then
                        TrocarFotoPub(Frm_Configuracaoes.tc_foto_pub1)
                    End If
                Catch ex As Exception

                End Try
                ' From slot 0 there is no reset branch, so an unset second path leaves ImageNumber
                ' at 0. A single configured picture is then reloaded from disk on every tick.
                If Frm_Configuracaoes.tc_foto_pub2 <> Nothing Then ImageNumber += 1
            ElseIf ImageNumber = 1 Then
                Try
                    If Not Frm_Configuracaoes.tc_foto_pub2 = Nothing Then
                        TrocarFotoPub(Frm_Configuracaoes.tc_foto_pub2)
                    End If
                Catch ex As Exception
                End Try
                If Frm_Configuracaoes.tc_foto_pub3 <> Nothing Then
                    ImageNumber += 1
                Else
                    ImageNumber = 0
                End If
            ElseIf ImageNumber = 2 Then
                Try
                    If Not Frm_Configuracaoes.tc_foto_pub3 = Nothing Then
                        TrocarFotoPub(Frm_Configuracaoes.tc_foto_pub3)
                    End If
                Catch ex As Exception
                End Try

                If Frm_Configuracaoes.tc_foto_pub4 <> Nothing Then ImageNumber += 1 Else ImageNumber = 0
            ElseIf ImageNumber = 3 Then
                Try
                    If Not Frm_Configuracaoes.tc_foto_pub4 = Nothing Then
                        TrocarFotoPub(Frm_Configuracaoes.tc_foto_pub4)
                    End If
                Catch ex As Exception
                End Try
                If Frm_Configuracaoes.tc_foto_pub5 <> Nothing Then
                    ImageNumber += 1
                Else
                    ImageNumber = 0
                End If
            ElseIf ImageNumber = 4 Then
                Try
                    If Not Frm_Configuracaoes.tc_foto_pub5 = Nothing Then
                        TrocarFotoPub(Frm_Configuracaoes.tc_foto_pub5)
                    End If
                Catch ex As Exception
                End Try
                If Frm_Configuracaoes.tc_foto_pub6 <> Nothing Then ImageNumber += 1 Else ImageNumber = 0
            ElseIf ImageNumber = 5 Then
                Try
                    If Not Frm_Configuracaoes.tc_foto_pub6 = Nothing Then
                        TrocarFotoPub(Frm_Configuracaoes.tc_foto_pub6)
                    End If
                Catch ex As Exception
                End Try

                If Frm_Configuracaoes.tc_foto_pub7 <> Nothing Then ImageNumber += 1 Else ImageNumber = 0
            ElseIf ImageNumber = 6 Then
                Try
                    If Not Frm_Configuracaoes.tc_foto_pub7 = Nothing Then
                        TrocarFotoPub(Frm_Configuracaoes.tc_foto_pub7)
                    End If
                Catch ex As Exception
                End Try
                If Frm_Configuracaoes.tc_foto_pub8 <> Nothing Then ImageNumber += 1 Else ImageNumber = 0
            ElseIf ImageNumber = 7 Then
                Try
                    If Not Frm_Configuracaoes.tc_foto_pub8 = Nothing Then
                        TrocarFotoPub(Frm_Configuracaoes.tc_foto_pub8)
                    End If
                Catch ex As Exception
                End Try
                If Frm_Configuracaoes.tc_foto_pub9 <> Nothing Then ImageNumber += 1 Else ImageNumber = 0
            ElseIf ImageNumber = 8 Then
                Try
                    If Not Frm_Configuracaoes.tc_foto_pub9 = Nothing Then
                        TrocarFotoPub(Frm_Configuracaoes.tc_foto_pub9)
                    End If
                Catch ex As Exception
                End Try

                ' Slot 8 is the last, and after it the cycle restarts at 0 without checking any
                ' path.
                ImageNumber = 0
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TrocarFotoPub(caminho As String)
        ' The old image is kept aside and disposed only after the box holds the new one, so the
        ' box never paints a disposed image. If Image.FromFile throws, the assignment and the
        ' dispose are both skipped and the old image stays. Image.FromFile keeps its file open
        ' until the image is disposed, and the dispose here releases that file for the replaced
        ' picture.
        Dim anterior As Image = PicBoxPub1.Image
        PicBoxPub1.Image = Image.FromFile(caminho)
        If anterior IsNot Nothing Then anterior.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds four labels in bold at the sizes held in Size_Tempo, Size_Blinds, Size_Ante and
    ''' Size_Prox_Blinds, keeping each label's font family. Any italic or underline on these labels
    ''' is dropped.
    ''' </summary>
    Public Sub FontControl()

        Lbl_Tempo_chrono.Font = New Font(Lbl_Tempo_chrono.Font.Name, Size_Tempo, System.Drawing.FontStyle.Bold)

        Lbl_BlindsAtual.Font = New Font(Lbl_BlindsAtual.Font.Name, Size_Blinds, System.Drawing.FontStyle.Bold)

        LblAntAtual.Font = New Font(LblAntAtual.Font.Name, Size_Ante, System.Drawing.FontStyle.Bold)

        Lbl_proximo_Blinds.Font = New Font(Lbl_proximo_Blinds.Font.Name, Size_Prox_Blinds, System.Drawing.FontStyle.Bold)


    End Sub
    ''' <summary>
    ''' Each tick writes one prize row into each of up to five labels. Every label has its own row
    ''' index, which advances by one and wraps, so the labels step through the rows independently.
    ''' </summary>
    Private Sub TimerPremios_Tick(sender As Object, e As EventArgs) Handles TimerPremios.Tick

        Dim cont As Integer
        Dim sValorPremio As String
        Try
            ' Only the first row's amount decides between clearing and filling the labels. With no
            ' rows or a missing column the read throws, and the tick ends without touching any
            ' label. A DBNull amount also throws when VB converts it to String, with the same
            ' result.
            sValorPremio = Frm_Configuracaoes.DgvPremio.Rows(0).Cells("Clpre_valor").Value
        Catch ex As Exception
            Exit Sub
        End Try

        ' In VB a Nothing string compares equal to an empty one, so an empty amount and a missing
        ' amount both clear all five labels.
        If sValorPremio = "" Then
            LblPr1.Text = ""
            LblPr2.Text = ""
            lblPr3.Text = ""
            lblPr4.Text = ""
            lblPr5.Text = ""
        Else

            Try

                ' Because cont is RowCount minus 1 and every index wraps on reaching cont, only
                ' rows 0 to cont - 1 are shown. Label k is used only when cont is at least k. For
                ' example, with 4 rows cont is 3: labels 1 to 3 cycle through rows 0 to 2, and
                ' labels 4 and 5 keep whatever text they already had.
                cont = Frm_Configuracaoes.DgvPremio.RowCount - 1

                'PRIMEIRO 
                If cont > 0 Then
                    Dim textoLabel As String = Nothing
                    ' A DBNull note is screened out before Trim sees it. Trim turns blank text
                    ' into an empty string, which equals Nothing here, so a note of only spaces
                    ' adds no suffix. A note that is kept is appended untrimmed.
                    If Not IsDBNull(Frm_Configuracaoes.DgvPremio.Rows(linPremio).Cells("ClmTxtTexo").Value) Then
                        If Not Trim(Frm_Configuracaoes.DgvPremio.Rows(linPremio).Cells("ClmTxtTexo").Value) = Nothing Then

                            textoLabel = " / " & Frm_Configuracaoes.DgvPremio.Rows(linPremio).Cells("ClmTxtTexo").Value


                        End If
                    End If
                    ' This builds text such as "3) 1,500.00 / note" from place 3 and amount 1500.
                    ' The N2 format follows the current culture's separators, and a Nothing note
                    ' adds nothing. An amount that isn't a number leaves the label as it was, and
                    ' the index below still advances.
                    Try
                        LblPr1.Text = Frm_Configuracaoes.DgvPremio.Rows(linPremio).Cells("Clpre_colocacao").Value &
                        ") " & Format(CDec(Frm_Configuracaoes.DgvPremio.Rows(linPremio).Cells("Clpre_valor").Value), "N2") & textoLabel
                    Catch ex As Exception
                    End Try
                    linPremio += 1
                    ' The wrap tests only equality after the increment, so it misses an index that
                    ' a shrinking grid has left at or past cont. Once that index points beyond the
                    ' last row, the lookup throws and the catch below sets it back to 0.
                    If linPremio = cont Then linPremio = 0

                End If


                ' Segundo
                If cont > 1 Then
                    ' Same steps as the first label, driven by linPremio2. This label is used only
                    ' when the grid has at least 3 rows.
                    Dim textoLabel2 As String = Nothing
                    If Not IsDBNull(Frm_Configuracaoes.DgvPremio.Rows(linPremio2).Cells("ClmTxtTexo").Value) Then
                        If Not Trim(Frm_Configuracaoes.DgvPremio.Rows(linPremio2).Cells("ClmTxtTexo").Value) = Nothing Then

                            textoLabel2 = " / " & Frm_Configuracaoes.DgvPremio.Rows(linPremio2).Cells("ClmTxtTexo").Value


                        End If
                    End If


                    Try
                        LblPr2.Text = Frm_Configuracaoes.DgvPremio.Rows(linPremio2).Cells("Clpre_colocacao").Value &
                      ") " & Format(CDec(Frm_Configuracaoes.DgvPremio.Rows(linPremio2).Cells("Clpre_valor").Value), "N2") & textoLabel2
                    Catch ex As Exception
                    End Try
                    linPremio2 += 1
                    If linPremio2 = cont Then linPremio2 = 0
                End If
                'TERCEIRO
                If cont > 2 Then
                    ' Same steps again with linPremio3, needing at least 4 rows.
                    Dim textoLabel3 As String = Nothing

                    If Not IsDBNull(Frm_Configuracaoes.DgvPremio.Rows(linPremio3).Cells("ClmTxtTexo").Value) Then
                        If Not Trim(Frm_Configuracaoes.DgvPremio.Rows(linPremio3).Cells("ClmTxtTexo").Value) = Nothing Then

                            textoLabel3 = " / " & Frm_Configuracaoes.DgvPremio.Rows(linPremio3).Cells("ClmTxtTexo").Value


                        End If
                    End If

                    Try
                        lblPr3.Text = Frm_Configuracaoes.DgvPremio.Rows(linPremio3).Cells("Clpre_colocacao").Value &
                       ") " & Format(CDec(Frm_Configuracaoes.DgvPremio.Rows(linPremio3).Cells("Clpre_valor").Value), "N2") & textoLabel3
                    Catch ex As Exception
                    End Try
                    linPremio3 += 1
                    If linPremio3 = cont Then linPremio3 = 0
                End If
                'QUARTO
                If cont > 3 Then
                    ' Same steps with linPremio4, needing at least 5 rows.
                    Dim textoLabel4 As String = Nothing

                    If Not IsDBNull(Frm_Configuracaoes.DgvPremio.Rows(linPremio4).Cells("ClmTxtTexo").Value) Then
                        If Not Trim(Frm_Configuracaoes.DgvPremio.Rows(linPremio4).Cells("ClmTxtTexo").Value) = Nothing Then

                            textoLabel4 = " / " & Frm_Configuracaoes.DgvPremio.Rows(linPremio4).Cells("ClmTxtTexo").Value


                        End If
                    End If


                    Try
                        lblPr4.Text = Frm_Configuracaoes.DgvPremio.Rows(linPremio4).Cells("Clpre_colocacao").Value &
                        ") " & Format(CDec(Frm_Configuracaoes.DgvPremio.Rows(linPremio4).Cells("Clpre_valor").Value), "N2") & textoLabel4
                    Catch ex As Exception
                    End Try
                    linPremio4 += 1
                    If linPremio4 = cont Then linPremio4 = 0

                End If
                'QUINTO
                If cont > 4 Then
                    ' Same steps with linPremio5, needing at least 6 rows. With fewer rows this
                    ' label is neither filled nor cleared.
                    Dim textoLabel5 As String = Nothing

                    If Not IsDBNull(Frm_Configuracaoes.DgvPremio.Rows(linPremio5).Cells("ClmTxtTexo").Value) Then
                        If Not Trim(Frm_Configuracaoes.DgvPremio.Rows(linPremio5).Cells("ClmTxtTexo").Value) = Nothing Then

                            textoLabel5 = " / " & Frm_Configuracaoes.DgvPremio.Rows(linPremio5).Cells("ClmTxtTexo").Value


                        End If
                    End If


                    Try
                        lblPr5.Text = Frm_Configuracaoes.DgvPremio.Rows(linPremio5).Cells("Clpre_colocacao").Value &
                        ") " & Format(CDec(Frm_Configuracaoes.DgvPremio.Rows(linPremio5).Cells("Clpre_valor").Value), "N2") & textoLabel5
                    Catch ex As Exception
                    End Try
                    linPremio5 += 1
                    If linPremio5 = cont Then linPremio5 = 0

                End If

            Catch ex As Exception

                ' Reached when a row lookup fails. The labels after the
                ' failing one keep their previous text for this tick.
                If linPremio >= cont Then linPremio = 0
                ' Each index is checked on its own because the failure may have come from any of
                ' the five lookups. Indices that are still in range keep their place.
                If linPremio2 >= cont Then linPremio2 = 0
                If linPremio3 >= cont Then linPremio3 = 0
                If linPremio4 >= cont Then linPremio4 = 0
                If linPremio5 >= cont Then linPremio5 = 0
            End Try

        End If


    End Sub

End Class
