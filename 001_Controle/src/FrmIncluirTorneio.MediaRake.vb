' Normalizes and averages the rake amounts entered on the tournament form. The Leave handlers for
' the rebuy and addon fields turn blank or unreadable text into zero and reformat valid values
' with two decimals. MediaRake reads all five rake fields, fills blanks with zero, and writes the
' average of the positive amounts to Txt_Rake.
Imports MySql.Data.MySqlClient
Imports MySql.Data

Partial Public Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    Private Sub TxtRakeRebuy_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRakeRebuy.Leave
        Try
            ' Blank or whitespace-only text is set to zero before formatting, so the field never
            ' stays empty after focus leaves.
            If Trim(TxtRakeRebuy.Text) = vbNullString Then
                TxtRakeRebuy.Text = "0,00"
            End If
            TxtRakeRebuy.Text = Format(CDec(TxtRakeRebuy.Text), "N2")

        Catch ex As Exception
            ' Any text CDec cannot parse is replaced with zero instead of raising an error.
            TxtRakeRebuy.Text = "0,00"
        End Try

    End Sub

    Private Sub TxtRakeAddon_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRakeAddon.Leave
        Try
            If Trim(TxtRakeAddon.Text) = vbNullString Then
                TxtRakeAddon.Text = "0,00"
            End If
            TxtRakeAddon.Text = Format(CDec(TxtRakeAddon.Text), "N2")

        Catch ex As Exception
            TxtRakeAddon.Text = "0,00"
        End Try
    End Sub

    ''' <summary>
    ''' Example: entry 2,00 and rebuy 4,00 with the others at zero gives contador 2 and a sum of
    ''' 6,00, so the average is 3.
    ''' </summary>
    Private Sub MediaRake()
        Dim contador As Integer = 0
        If (TxtRakeEntrada.Text) = vbNullString Then
            TxtRakeEntrada.Text = "0.00"
        End If
        If CDec(TxtRakeEntrada.Text) > 0 Then
            contador += 1
        End If

        If (TxtRakeStartBy.Text) = vbNullString Then
            TxtRakeStartBy.Text = "0.00"
        End If
        If CDec(TxtRakeStartBy.Text) > 0 Then
            contador += 1
        End If

        If (TxtRakeReentrada.Text) = vbNullString Then
            TxtRakeReentrada.Text = "0.00"
        End If
        If CDec(TxtRakeReentrada.Text) > 0 Then
            contador += 1
        End If

        If (TxtRakeRebuy.Text) = vbNullString Then
            TxtRakeRebuy.Text = "0.00"
        End If
        If CDec(TxtRakeRebuy.Text) > 0 Then
            contador += 1
        End If

        If (TxtRakeAddon.Text) = vbNullString Then
            TxtRakeAddon.Text = "0.00"
        End If
        If CDec(TxtRakeAddon.Text) > 0 Then
            contador += 1
        End If

        Try
            ' The sum includes every field, but the divisor counts only the positive ones. When no
            ' field is positive, the division by zero throws, and the empty Catch leaves Txt_Rake
            ' unchanged.
            Txt_Rake.Text = (CDec(TxtRakeEntrada.Text) + CDec(TxtRakeStartBy.Text) + CDec(TxtRakeReentrada.Text) + CDec(TxtRakeRebuy.Text) + CDec(TxtRakeAddon.Text)) / (contador)
        Catch ex As Exception
        End Try
    End Sub


End Class
