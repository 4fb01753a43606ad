''' <summary>
''' Shows a palette of named colors and writes the clicked color's name, as a string, into one of
''' three fields on Frm_Configuracaoes. The field is chosen by Frm_Configuracaoes.cor_opcao, which
''' must be set before this form opens: "letra" selects Cor_letra, "Premio" selects Cor_FontePremio,
''' and any other value selects fondo_cor. Every color handler repeats this three-way branch with
''' only the color string changed, then closes the form, so each opening records one choice at most.
''' A separate button loads images.jpg from the working directory as Frm_Telao's background image.
''' </summary>
Public Class FrmSisteCor
    ''' <summary>
    ''' Unless the project sets Option Compare Text, these comparisons are case-sensitive, so
    ''' "Letra" or "premio" falls through to fondo_cor. An unset cor_opcao (Nothing) equals neither
    ''' string and also goes to fondo_cor.
    ''' </summary>
    Private Sub Btn_Gray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Gray.Click

        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Gray"
        Else


            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Gray"

            Else
                ' fondo_cor is the fallback branch, so a write here only shows that cor_opcao
                ' matched neither of the two checked strings.
                Frm_Configuracaoes.fondo_cor = "Gray"
            End If


        End If
        ' Close runs after whichever branch was taken, so one click both stores the color and
        ' dismisses the picker. Nothing here reverts the field, so closing commits the choice.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Silver uses the same routing. If a new cor_opcao mode is added, every handler needs the
    ''' extra branch, or that mode silently writes fondo_cor.
    ''' </summary>
    Private Sub Btn_silver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_silver.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Silver"
        Else

            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Silver"

            Else
                Frm_Configuracaoes.fondo_cor = "Silver"
            End If


        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Handles clause binds this handler to Btn_IndianRed, not the method name, and it stores
    ''' "IndianRed". Renaming the method does not change which button triggers it.
    ''' </summary>
    Private Sub Btn_Red_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_IndianRed.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "IndianRed"
        Else

            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "IndianRed"

            Else
                Frm_Configuracaoes.fondo_cor = "IndianRed"
            End If


        End If
        Me.Close()
    End Sub

    Private Sub Btn_Maroon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Maroon.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Maroon"
        Else

            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Maroon"

            Else
                Frm_Configuracaoes.fondo_cor = "Maroon"
            End If


        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wired to Btn_Goldenrod and stores "Goldenrod"; the button is chosen by the Handles clause,
    ''' not the method name.
    ''' </summary>
    Private Sub Btn_Yellow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Goldenrod.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Goldenrod"
        Else

            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Goldenrod"

            Else
                Frm_Configuracaoes.fondo_cor = "Goldenrod"
            End If


        End If
        Me.Close()
    End Sub

    Private Sub Btn_Olive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Olive.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Olive"
        Else

            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Olive"

            Else
                Frm_Configuracaoes.fondo_cor = "Olive"
            End If


        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wired to Btn_DarkOliveGreen and stores "DarkOliveGreen", whatever the method name suggests.
    ''' </summary>
    Private Sub Btn_Lime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DarkOliveGreen.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "DarkOliveGreen"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "DarkOliveGreen"

            Else
                Frm_Configuracaoes.fondo_cor = "DarkOliveGreen"
            End If


        End If
        Me.Close()
    End Sub

    Private Sub Btn_Green_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Green.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Green"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Green"

            Else
                Frm_Configuracaoes.fondo_cor = "Green"
            End If


        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wired to Btn_Peru and stores "Peru".
    ''' </summary>
    Private Sub Btn_Cyan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Peru.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Peru"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Peru"

            Else
                Frm_Configuracaoes.fondo_cor = "Peru"
            End If


        End If
        Me.Close()
    End Sub

    Private Sub Btn_Teal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Teal.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Teal"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Teal"

            Else
                Frm_Configuracaoes.fondo_cor = "Teal"
            End If


        End If
        Me.Close()
    End Sub

    Private Sub Btn_Blue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Blue.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Blue"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Blue"

            Else
                Frm_Configuracaoes.fondo_cor = "Blue"
            End If


        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wired to Btn_RoyalBlue and stores "RoyalBlue".
    ''' </summary>
    Private Sub Btn_Navy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RoyalBlue.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "RoyalBlue"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "RoyalBlue"

            Else
                Frm_Configuracaoes.fondo_cor = "RoyalBlue"
            End If


        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wired to Btn_BlueViolet and stores "BlueViolet".
    ''' </summary>
    Private Sub Btn_Fuchsia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_BlueViolet.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "BlueViolet"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "BlueViolet"

            Else
                Frm_Configuracaoes.fondo_cor = "BlueViolet"
            End If


        End If
        Me.Close()
    End Sub

    Private Sub Btn_Purple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Purple.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Purple"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Purple"

            Else
                Frm_Configuracaoes.fondo_cor = "Purple"
            End If


        End If
        Me.Close()
    End Sub

    Private Sub Btn_CornflowerBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CornflowerBlue.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "CornflowerBlue"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "CornflowerBlue"

            Else
                Frm_Configuracaoes.fondo_cor = "CornflowerBlue"
            End If


        End If
        Me.Close()
    End Sub

    Private Sub Btn_DodgerBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_DodgerBlue.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "DodgerBlue"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "DodgerBlue"

            Else
                Frm_Configuracaoes.fondo_cor = "DodgerBlue"
            End If


        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each stored value is a System.Drawing known-color name such as "Black" or "DodgerBlue". Any
    ''' code that turns these strings back into colors depends on exact spelling, so edit them with
    ''' care.
    ''' </summary>
    Private Sub Btn_Black_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Black.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Black"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Black"

            Else
                Frm_Configuracaoes.fondo_cor = "Black"
            End If


        End If
        Me.Close()
    End Sub

    Private Sub Btn_SpringGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_SpringGreen.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "SpringGreen"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "SpringGreen"

            Else
                Frm_Configuracaoes.fondo_cor = "SpringGreen"
            End If
        End If
        ' Close is also reached here whatever cor_opcao held, so SpringGreen always lands in
        ' exactly one of the three fields.
        Me.Close()
    End Sub

    Private Sub Btn_Violet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Violet.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "Violet"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "Violet"

            Else
                Frm_Configuracaoes.fondo_cor = "Violet"
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' White follows the same routing, so with cor_opcao = "Premio" it sets Cor_FontePremio and
    ''' leaves Cor_letra and fondo_cor unchanged.
    ''' </summary>
    Private Sub Btn_White_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_White.Click
        If Frm_Configuracaoes.cor_opcao = "letra" Then
            Frm_Configuracaoes.Cor_letra = "White"
        Else
            If Frm_Configuracaoes.cor_opcao = "Premio" Then
                Frm_Configuracaoes.Cor_FontePremio = "White"

            Else
                Frm_Configuracaoes.fondo_cor = "White"
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Independent of cor_opcao: installs images.jpg as Frm_Telao's background and leaves this form
    ''' open, unlike the color handlers.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim ClientAddress As String
        ' CurrentDirectory is the process working directory, which can differ from the
        ' executable's folder, for example when the program is started with another start-in
        ' folder.
        ClientAddress = System.Environment.CurrentDirectory
        ' Plain concatenation supplies the separator, so a working directory of C:\Telao gives
        ' C:\Telao\images.jpg.
        ClientAddress = ClientAddress + "\images.jpg"
        ' Image.FromFile throws if images.jpg is missing or is not a readable image; the message is
        ' shown and the current background is kept. The file stays locked for as long as the image is in use.
        Dim novaImagem As Image
        Try
            novaImagem = Image.FromFile(ClientAddress)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' The previous image is captured before the swap so it can be disposed once Frm_Telao no
        ' longer refers to it. Disposing it first would leave the form holding a disposed image
        ' that it may still try to paint.
        Dim imagemAnterior As Image = Frm_Telao.BackgroundImage
        Frm_Telao.BackgroundImage = novaImagem
        ' Disposing frees the old image's resources and, if it was loaded with FromFile, releases
        ' that file's lock. On the first load there is no previous image, so the check skips
        ' disposal.
        If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()
    End Sub

End Class
