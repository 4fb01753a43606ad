' Resizes four panels, sets four font-size fields and pushes an option size into
' Frm_Configuracaoes so that the Frm_Telao display fits its current size. ComponentesSize first
' picks a band from the form's own width and applies that band's defaults. Then, for certain
' primary-screen working-area sizes, it applies a second set of values that overwrite the first.
' In every branch the Size_ fields and Frm_Configuracaoes.Opcoes_size are assigned before
' FontControl and OpcoesConf are called, so those calls see the values chosen here. The Resize
' handler at the end reruns the whole routine each time the form changes size.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Telão.funcoes
Imports Telão.Janelas
Imports DevComponents.DotNetBar.BarFunctions
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar
Imports System.Security.Cryptography
Imports DevComponents.DotNetBar.Rendering
Imports Telão.ModuloConexao

Partial Public Class Frm_Telao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form widths below 1, or 2500 and up, match none of the three bands, so only Panel2 changes.
    ''' The bands do not overlap. Inside each band the screen checks use distinct widths or disjoint
    ''' height ranges, so at most one override block runs after the band defaults. When one does,
    ''' OpcoesConf and FontControl are each called twice in one pass.
    ''' </summary>
    Sub ComponentesSize()
        ' Panel2 takes the header label's current size on every call, before any band test, so it
        ' follows the label even when the form width falls outside all bands.
        Dim width_enc As Integer = Lbl_Encabe_totalfichas.Width
        Dim height_enc As Integer = Lbl_Encabe_totalfichas.Height

        Panel2.Size = New Size(width_enc, height_enc)

        'Telas 800 600, 1024 768, 1152 864
        If Me.Width >= 1 And Me.Width < 1234 Then

            '_____________________________________________________________________________

            'MINIMO PLACA DE VIDEO : 1080 X 720 ]  800 X 600 

            If Frm_Configuracaoes.Altera_Fonte = 1 Then


                ' When Altera_Fonte is 1, the current font sizes of the four labels are kept. Each
                ' FontDialog is never shown; it only carries the label's Font so that its Size can
                ' be read back. A resize therefore keeps whatever sizes the labels already have
                ' instead of restoring fixed defaults.
                Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                Size_Tempo = fnt.Font.Size

                Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                Size_Blinds = fnt_blinds.Font.Size

                Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                Size_Ante = fntAnt.Font.Size

                Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                Size_Prox_Blinds = fntProx.Font.Size
            Else
                ' Fixed sizes for form widths 1 to 1233, used whenever Altera_Fonte holds any
                ' value other than 1.
                Size_Tempo = 75
                Size_Blinds = 35
                Size_Ante = 25
                Size_Prox_Blinds = 20
            End If

            ' FontControl runs only after all four Size_ fields are set here; calling it earlier
            ' would use whatever those shared fields held from the previous pass.
            FontControl()

            ' Base panel sizes for this band; a matching screen block below may overwrite all
            ' four.
            Panel5.Size = New Size(593, 105)

            Panel6.Size = New Size(232, 57)

            Panel8.Size = New Size(211, 69)

            Panel10.Size = New Size(162, 80)


            ' Stored on Frm_Configuracaoes before OpcoesConf runs, so the value is already 15 when
            ' that call is made.
            Frm_Configuracaoes.Opcoes_size = 15

            OpcoesConf()


            'MINIMO PLACA DE VIDEO : 1080 X 720 ]  800 X 600 
            If Screen.PrimaryScreen.WorkingArea.Width = 800 And Screen.PrimaryScreen.WorkingArea.Height <= 600 Then

                ' A working area exactly 800 wide and at most 600 high repeats the band defaults,
                ' with the same fonts and Opcoes_size 15. It differs only in Panel10, whose height
                ' drops from 80 to 40.
                If Frm_Configuracaoes.Altera_Fonte = 1 Then


                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    Size_Tempo = 75
                    Size_Blinds = 35
                    Size_Ante = 25
                    Size_Prox_Blinds = 20
                End If

                FontControl()


                Panel5.Size = New Size(593, 105)


                Panel6.Size = New Size(232, 57)

                Panel8.Size = New Size(211, 69)

                ' The only value in this block that differs from the band defaults above.
                Panel10.Size = New Size(162, 40)


                Frm_Configuracaoes.Opcoes_size = 15

                OpcoesConf()
            End If



            '__________________________________________________________________________________
            ' 1024 768
            If Screen.PrimaryScreen.WorkingArea.Width = 1024 And Screen.PrimaryScreen.WorkingArea.Height <= 768 Then
                ' A working area exactly 1024 wide and at most 768 high keeps the band's font
                ' defaults. It enlarges Panel5, Panel6 and Panel10 and raises Opcoes_size from 15
                ' to 20.
                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    Size_Tempo = 75
                    Size_Blinds = 35
                    Size_Ante = 25
                    Size_Prox_Blinds = 20
                End If

                FontControl()

                Panel5.Size = New Size(658, 121)


                Panel6.Size = New Size(343, 95)

                Panel8.Size = New Size(211, 69)


                Panel10.Size = New Size(243, 50)


                ' Set before OpcoesConf, so the call a few lines below already sees 20.
                Frm_Configuracaoes.Opcoes_size = 20

                OpcoesConf()

            End If

            '__________________________________________________________________________________

            '1152 864
            If Screen.PrimaryScreen.WorkingArea.Width = 1152 And Screen.PrimaryScreen.WorkingArea.Height <= 864 Then

                ' For a working area exactly 1152 wide, this is the only block of the narrow band
                ' whose fixed fonts differ. It raises blinds, ante and next-blinds to 50, 35 and
                ' 25, while the clock stays at 75.
                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    Size_Tempo = 75
                    Size_Blinds = 50
                    Size_Ante = 35
                    Size_Prox_Blinds = 25
                End If

                FontControl()

                Panel5.Size = New Size(792, 153)


                Panel6.Size = New Size(396, 97)

                Panel8.Size = New Size(211, 69)


                Panel10.Size = New Size(263, 65)

                ' Replaces the 15 set by the band defaults.
                Frm_Configuracaoes.Opcoes_size = 25

                OpcoesConf()

            End If

        End If

        'Telas 1280 768, 1280 1024, 1360 768, 1366 768 
        If Me.Width >= 1234 And Me.Width < 1700 Then

            ' In this band OpcoesConf runs before the font sizes are chosen, unlike the narrow
            ' band where it runs after FontControl; the Opcoes_size assignment still precedes the
            ' call.
            Frm_Configuracaoes.Opcoes_size = 20
            OpcoesConf()


            If Frm_Configuracaoes.Altera_Fonte = 1 Then

                Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                Size_Tempo = fnt.Font.Size

                Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                Size_Blinds = fnt_blinds.Font.Size

                Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                Size_Ante = fntAnt.Font.Size

                Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                Size_Prox_Blinds = fntProx.Font.Size

            Else
                ' Band defaults for form widths 1234 to 1699 when Altera_Fonte is not 1.
                Size_Tempo = 80
                Size_Blinds = 40
                Size_Ante = 25
                Size_Prox_Blinds = 20
            End If

            FontControl()

            ' Panel5 starts at 792x153 here, the same size the 1152 case uses in the narrow band.
            Panel5.Size = New Size(792, 153)

            Panel6.Size = New Size(211, 109)

            Panel8.Size = New Size(243, 90)

            Panel10.Size = New Size(162, 80)
            '2. MAXIMO RESOLUÇÃO 1280 X 600]
            If Screen.PrimaryScreen.WorkingArea.Width = 1280 And Screen.PrimaryScreen.WorkingArea.Height > 1 And Screen.PrimaryScreen.WorkingArea.Height <= 600 Then

                ' Matches a working area 1280 wide and 2 to 600 high. This block has no font
                ' branch, so FontControl reuses the Size_ values the band defaults just set, for
                ' example 80, 40, 25 and 20 when Altera_Fonte is not 1. The only panel that
                ' changes is Panel10, from 162x80 to 162x40.
                Frm_Configuracaoes.Opcoes_size = 20
                OpcoesConf()

                FontControl()

                Panel5.Size = New Size(792, 153)

                Panel6.Size = New Size(211, 109)

                Panel8.Size = New Size(243, 90)

                Panel10.Size = New Size(162, 40)

            End If

            'MAXIMO RESOLUÇÃO 1280 X 768]
            If Screen.PrimaryScreen.WorkingArea.Width = 1280 And Screen.PrimaryScreen.WorkingArea.Height > 600 And Screen.PrimaryScreen.WorkingArea.Height <= 768 Then


                ' The 1280-wide blocks split on working-area height into 2..600, 601..768,
                ' 769..800 and 801..1024, so at most one of them runs. A 1280 working area taller
                ' than 1024 keeps the band defaults.
                Frm_Configuracaoes.Opcoes_size = 25
                OpcoesConf()

                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size

                Else
                    ' Fixed sizes for a 1280 by 601-768 working area. The same 90/50/35/25 set is
                    ' reused for the two taller 1280 ranges below.
                    Size_Tempo = 90
                    Size_Blinds = 50
                    Size_Ante = 35
                    Size_Prox_Blinds = 25
                End If

                FontControl()

                Panel5.Size = New Size(792, 153)


                Panel6.Size = New Size(593, 145)

                Panel8.Size = New Size(211, 69)

                Panel10.Size = New Size(211, 69)


            End If

            'MAXIMO RESOLUÇÃO 1280 X 800]
            If Screen.PrimaryScreen.WorkingArea.Width = 1280 And Screen.PrimaryScreen.WorkingArea.Height > 768 And Screen.PrimaryScreen.WorkingArea.Height <= 800 Then


                ' For 1280 by 769-800, the fonts and Opcoes_size match the 768 case, but Panel5
                ' grows to 1051x217 and Panel8 to 299x73.
                Frm_Configuracaoes.Opcoes_size = 25
                OpcoesConf()


                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    Size_Tempo = 90
                    Size_Blinds = 50
                    Size_Ante = 35
                    Size_Prox_Blinds = 25
                End If

                FontControl()

                Panel5.Size = New Size(1051, 217)


                Panel6.Size = New Size(593, 145)


                Panel8.Size = New Size(299, 73)

                Panel10.Size = New Size(211, 69)
            End If

            '1280 x 1024]
            If Screen.PrimaryScreen.WorkingArea.Width = 1280 And Screen.PrimaryScreen.WorkingArea.Height > 800 And Screen.PrimaryScreen.WorkingArea.Height <= 1024 Then

                ' For 1280 by 801-1024, the values match the 800-high case except Panel10, which
                ' becomes 343x95.
                Frm_Configuracaoes.Opcoes_size = 25
                OpcoesConf()

                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    Size_Tempo = 90
                    Size_Blinds = 50
                    Size_Ante = 35
                    Size_Prox_Blinds = 25
                End If

                FontControl()

                Panel5.Size = New Size(1051, 217)

                Panel6.Size = New Size(593, 145)

                Panel8.Size = New Size(299, 73)

                Panel10.Size = New Size(343, 95)

            End If

            '            1360 x 768]
            If Screen.PrimaryScreen.WorkingArea.Width = 1360 And Screen.PrimaryScreen.WorkingArea.Height <= 1024 Then

                ' Matches a working area 1360 wide up to 1024 high. Unlike the 1280 checks there
                ' is no lower height limit, so any shorter working area also matches.
                Frm_Configuracaoes.Opcoes_size = 30
                OpcoesConf()

                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    ' From here on the fixed clock size is 125, while blinds go back to 40.
                    Size_Tempo = 125
                    Size_Blinds = 40
                    Size_Ante = 25
                    Size_Prox_Blinds = 20
                End If

                FontControl()

                Panel5.Size = New Size(891, 178)


                Panel6.Size = New Size(593, 145)

                Panel8.Size = New Size(211, 69)


                Panel10.Size = New Size(343, 95)

            End If

            'Max 1366 X 768]
            If Screen.PrimaryScreen.WorkingArea.Width = 1366 And Screen.PrimaryScreen.WorkingArea.Height <= 1024 Then

                ' Example: a form 1366 wide on a 1366x728 working area first gets the band
                ' defaults, namely Opcoes_size 20, fonts 80/40/25/20 when Altera_Fonte is not 1,
                ' and Panel5 at 792x153. This block then overwrites them with Opcoes_size 30,
                ' fonts 125/45/30/25 and Panel5 at 1122x224, calling OpcoesConf and FontControl a
                ' second time.
                Frm_Configuracaoes.Opcoes_size = 30
                OpcoesConf()


                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    Size_Tempo = 125
                    Size_Blinds = 45
                    Size_Ante = 30
                    Size_Prox_Blinds = 25
                End If

                FontControl()

                Panel5.Size = New Size(1122, 224)


                Panel6.Size = New Size(343, 95)

                Panel8.Size = New Size(431, 106)

                Panel10.Size = New Size(243, 50)

            End If

            ' 1400 x 1050]
            If Screen.PrimaryScreen.WorkingArea.Width = 1400 And Screen.PrimaryScreen.WorkingArea.Height <= 1050 Then


                ' Matches 1400 wide up to 1050 high. The fonts match the 1360 case, while Panel5
                ' becomes 953x193.
                Frm_Configuracaoes.Opcoes_size = 30
                OpcoesConf()

                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    Size_Tempo = 125
                    Size_Blinds = 40
                    Size_Ante = 25
                    Size_Prox_Blinds = 20
                End If

                FontControl()

                Panel5.Size = New Size(953, 193)

                Panel6.Size = New Size(593, 145)

                Panel8.Size = New Size(211, 69)

                Panel10.Size = New Size(343, 95)

            End If

            '1440 x 1050]
            If Screen.PrimaryScreen.WorkingArea.Width = 1440 And Screen.PrimaryScreen.WorkingArea.Height <= 1050 Then

                Frm_Configuracaoes.Opcoes_size = 30
                OpcoesConf()
                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    ' For this width the fixed ante size is 20 and the next-blinds size is 25.
                    Size_Tempo = 125
                    Size_Blinds = 45
                    Size_Ante = 20
                    Size_Prox_Blinds = 25
                End If

                FontControl()


                Panel5.Size = New Size(953, 193)


                Panel6.Size = New Size(593, 145)

                Panel8.Size = New Size(211, 69)

                Panel10.Size = New Size(343, 95)

            End If

            '1600 x 1050]

            If Screen.PrimaryScreen.WorkingArea.Width = 1600 And Screen.PrimaryScreen.WorkingArea.Height <= 1050 Then

                ' Matches 1600 wide up to 1050 high, with Panel5 at 1122x234 and fonts
                ' 125/50/35/30.
                Frm_Configuracaoes.Opcoes_size = 30
                OpcoesConf()

                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    Size_Tempo = 125
                    Size_Blinds = 50
                    Size_Ante = 35
                    Size_Prox_Blinds = 30
                End If

                FontControl()


                Panel5.Size = New Size(1122, 234)


                Panel6.Size = New Size(593, 145)

                Panel8.Size = New Size(211, 69)

                Panel10.Size = New Size(343, 95)

            End If


            ' This check runs only while the form itself is narrower than 1700. A form 1700 or
            ' wider on a 1680 working area falls into the next band instead.
            If Screen.PrimaryScreen.WorkingArea.Width = 1680 And Screen.PrimaryScreen.WorkingArea.Height <= 1050 Then

                Frm_Configuracaoes.Opcoes_size = 30
                OpcoesConf()
                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    Size_Tempo = 125
                    Size_Blinds = 50
                    Size_Ante = 35
                    Size_Prox_Blinds = 30
                End If

                FontControl()


                ' The largest panel set of this band.
                Panel5.Size = New Size(1318, 284)

                Panel6.Size = New Size(792, 193)

                Panel8.Size = New Size(431, 106)

                Panel10.Size = New Size(460, 113)

            End If

        End If

        ' The widest band covers form widths 1700 to 2499. Both of its branches set Opcoes_size 30
        ' and, when Altera_Fonte is not 1, fonts 125/50/35/30.
        If Me.Width >= 1700 And Me.Width < 2500 Then

            Frm_Configuracaoes.Opcoes_size = 30
            OpcoesConf()
            If Frm_Configuracaoes.Altera_Fonte = 1 Then

                Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                Size_Tempo = fnt.Font.Size

                Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                Size_Blinds = fnt_blinds.Font.Size

                Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                Size_Ante = fntAnt.Font.Size

                Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                Size_Prox_Blinds = fntProx.Font.Size
            Else
                Size_Tempo = 125
                Size_Blinds = 50
                Size_Ante = 35
                Size_Prox_Blinds = 30
            End If

            FontControl()


            ' At 1646x365, this is the largest Panel5 size in the routine.
            Panel5.Size = New Size(1646, 365)

            Panel6.Size = New Size(343, 95)

            Panel8.Size = New Size(431, 106)

            Panel10.Size = New Size(460, 113)

            ' For a working area 1920 or wider, this block assigns the same Opcoes_size, font
            ' sizes and panel sizes as the band defaults just above, and calls OpcoesConf and
            ' FontControl again.
            If Screen.PrimaryScreen.WorkingArea.Width >= 1920 Then
                Frm_Configuracaoes.Opcoes_size = 30
                OpcoesConf()
                If Frm_Configuracaoes.Altera_Fonte = 1 Then

                    Dim fnt As New FontDialog With {.Font = Lbl_Tempo_chrono.Font}
                    Size_Tempo = fnt.Font.Size

                    Dim fnt_blinds As New FontDialog With {.Font = Lbl_BlindsAtual.Font}
                    Size_Blinds = fnt_blinds.Font.Size

                    Dim fntAnt As New FontDialog With {.Font = LblAntAtual.Font}
                    Size_Ante = fntAnt.Font.Size

                    Dim fntProx As New FontDialog With {.Font = Lbl_proximo_Blinds.Font}
                    Size_Prox_Blinds = fntProx.Font.Size
                Else
                    Size_Tempo = 125
                    Size_Blinds = 50
                    Size_Ante = 35
                    Size_Prox_Blinds = 30
                End If

                FontControl()

                Panel5.Size = New Size(1646, 365)

                Panel6.Size = New Size(343, 95)

                Panel8.Size = New Size(431, 106)

                Panel10.Size = New Size(460, 113)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Every Resize event reruns the whole sizing pass, so the layout follows the form width as it
    ''' changes. Because Altera_Fonte 1 reads sizes back from the labels, repeated resizes then keep
    ''' the labels' current sizes rather than the fixed defaults.
    ''' </summary>
    Private Sub Frm_Telao_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ComponentesSize()
    End Sub


End Class
