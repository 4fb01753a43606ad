' Maintains a grid of tournament levels as the user edits it, and handles two related settings for
' the Frm_Telao display form. After each cell edit, the grid handler fills in missing values: each
' Dgv_Txt_Small_Bling and Dgv_Txt_Big_Bling value is the earlier level's value doubled, keeping
' any D, K or B suffix. It also locks and zeroes "Pausa" rows, numbers the following level,
' removes rows left blank and renumbers the rest. It enables or disables Btn_guardar, then calls
' OrganizaGridEstruturas unless a validation message ended it early. The tournament combo decides
' whether the grid can be edited and sets the title label on Frm_Telao, and the image button sets
' that form's background.
Imports System.Data.OleDb
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after every cell edit in Dgv_Niveis. It works in stages: fill defaults, derive the two
    ''' blind columns, set numbering and read-only state around the edited row, then handle empty or
    ''' nameless rows. Each stage has its own Try, so a failure in one stage does not stop the next,
    ''' except where a stage ends with Exit Sub.
    ''' </summary>
    Private Sub Dgv_Niveis_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_Niveis.CellEndEdit

        Dim row As Integer = 0

        ' The edited row is read once from CurrentCell and used by all the fill and numbering
        ' stages. The cleanup stage reads CurrentCell again into l, because that stage can remove
        ' rows.
        row = Me.Dgv_Niveis.CurrentCell.RowIndex


        'NÃO 
        Try
            ' A null cell and an empty cell both pass this test. Convert.ToString turns a null
            ' cell into an empty string, and VB's = treats Nothing as an empty string.
            If Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells("Column4").Value) = Nothing Or Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells("Column4").Value) = Nothing Then
                Me.Dgv_Niveis.Rows(row).Cells("Column4").Value = "0"
            End If

            'SUBIDA
            If Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells("Column3").Value) = Nothing Or Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells("Column3").Value) = Nothing Or Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells("Column3").Value) = "0" Then
                Try
                    ' And does not short-circuit, so on row 0 Rows(-1) is still evaluated and
                    ' throws, and the catch sets "1". A previous value of 1 also produces "1". In
                    ' effect the previous level's value is copied, with 1 as the default. A
                    ' previous value that cannot be compared as a number also ends in the catch.
                    If row > 0 And Me.Dgv_Niveis.Rows(row - 1).Cells("Column3").Value <> 1 Then
                        Me.Dgv_Niveis.Rows(row).Cells("Column3").Value = Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells("Column3").Value)
                    Else
                        Me.Dgv_Niveis.Rows(row).Cells("Column3").Value = "1"
                    End If
                Catch ex As Exception
                    Me.Dgv_Niveis.Rows(row).Cells("Column3").Value = "1"
                End Try
            End If

            Try
                'PROXIMO 
                Dim subida As Integer = 2

                ' An empty small-blind cell is derived from the row directly above, doubled by
                ' subida.
                If Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Small_Bling").Value) = Nothing Or Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Small_Bling").Value) = Nothing Then
                    Try
                        ' A previous value of "0" means the row above has no usable blind, such as
                        ' a Pausa row zeroed further down in this method. In that case the blind
                        ' starts again at subida, which is 2. On row 0 the lookup at row - 1
                        ' throws, and the catch also sets 2.
                        If Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells("Dgv_Txt_Small_Bling").Value) <> "0" Then
                            Dim last_num As String = Nothing
                            Dim last_letra As String = Nothing

                            Try
                                ' Letters D, K and B in either case are treated as a unit suffix.
                                ' They are stripped before the number is doubled and appended
                                ' afterwards, so "50K" becomes "100K". An empty previous cell
                                ' leaves last_num as "", which CDec rejects, and the outer catch
                                ' then sets the blind to subida.
                                Dim hexString() As Char = Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells("Dgv_Txt_Small_Bling").Value)
                                last_num = Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells("Dgv_Txt_Small_Bling").Value)
                                For Each letra As String In hexString.Where(Function(Name) Name.ToString().Contains("D") Or Name.ToString().Contains("d") Or Name.ToString().Contains("K") Or Name.ToString().Contains("k") Or Name.ToString().Contains("B") Or Name.ToString().Contains("b"))
                                    last_letra += letra
                                    last_num = last_num.Replace(last_letra, String.Empty)
                                Next

                            Catch ex As Exception

                            End Try

                            ' For example, "25" becomes "50". The suffix letters stripped above
                            ' are added back on the next line.
                            last_num = CDec(last_num) * subida
                            Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Small_Bling").Value = last_num & last_letra

                        Else
                            Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Small_Bling").Value = subida
                        End If
                    Catch ex As Exception
                        Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Small_Bling").Value = subida
                    End Try
                Else
                    ' A typed "0" asks for the value to be derived as well. Unlike the empty-cell
                    ' case, this path skips back over a Pausa row.
                    If Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Small_Bling").Value) = "0" Then

                        Dim hexString() As Char
                        Dim s As String = Nothing
                        ' Cells(1) holds the level name. A Pausa row has its blinds zeroed, so the
                        ' value comes from two rows up. Doubling "0" would give "0".
                        If Me.Dgv_Niveis.Rows(row - 1).Cells(1).Value = "Pausa" Then
                            hexString = Convert.ToString(Me.Dgv_Niveis.Rows(row - 2).Cells("Dgv_Txt_Small_Bling").Value)
                            s = Convert.ToString(Me.Dgv_Niveis.Rows(row - 2).Cells("Dgv_Txt_Small_Bling").Value)
                        Else
                            hexString = Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells("Dgv_Txt_Small_Bling").Value)
                            s = Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells("Dgv_Txt_Small_Bling").Value)
                        End If
                        Dim last_num As String = Nothing
                        Dim last_letra As String = Nothing

                        ' Removes the suffix letters from s so that CDec can read the number.
                        ' last_num then holds the suffix to add back.
                        For Each letra As String In hexString.Where(Function(Name) Name.ToString().Contains("D") Or Name.ToString().Contains("d") Or Name.ToString().Contains("K") Or Name.ToString().Contains("k") Or Name.ToString().Contains("B") Or Name.ToString().Contains("b"))
                            last_letra += letra
                            s = s.Replace(last_letra, String.Empty)
                        Next
                        last_num = last_letra

                        Dim actual_letra As String = Nothing
                        Try
                            ' Any suffix letters typed in the current cell are added to the copied
                            ' suffix. If the cell value cannot be turned into a Char array, the
                            ' error is ignored and the suffix from the source row stands alone.
                            Dim actual_chars() As Char = Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Small_Bling").Value
                            actual_letra = Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Small_Bling").Value
                            For Each letra As String In actual_chars.Where(Function(Name) Name.ToString().Contains("D") Or Name.ToString().Contains("d") Or Name.ToString().Contains("K") Or Name.ToString().Contains("k") Or Name.ToString().Contains("B") Or Name.ToString().Contains("b"))
                                last_letra += letra
                                last_num = last_letra
                                actual_letra = actual_letra.Replace(last_letra, String.Empty)
                            Next
                        Catch ex As Exception

                        End Try
                        Dim valor As String = "0"
                        ' For example, if the source row holds "100K" and the current cell holds
                        ' "0", s is "100", the suffix is "K", and valor becomes "200K". A source
                        ' that is not numeric throws here and reaches the catch at the end of the
                        ' block.
                        valor = CDec(s) * subida
                        valor &= last_num

                        ' If the doubled result is a bare "0", the value is left as whatever the
                        ' current cell held after its letters were removed, provided that value is
                        ' not "0".
                        If (valor = "0") And (actual_letra <> "0") Then valor = actual_letra
                        Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Small_Bling").Value = valor
                    End If
                End If

                ' The big-blind column follows the same steps as the small-blind column, with the
                ' same multiplier.
                If Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Big_Bling").Value) = Nothing Or Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Big_Bling").Value) = Nothing Then
                    Try
                        ' Whether to double is decided by the previous row's Dgv_Txt_Small_Bling
                        ' value, while the value that gets doubled is read from that row's
                        ' Dgv_Txt_Big_Bling column.
                        If Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells("Dgv_Txt_Small_Bling").Value) <> "0" Then
                            Dim last_num As String = Nothing
                            Dim last_letra As String = Nothing

                            Try
                                Dim hexString() As Char = Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells("Dgv_Txt_Big_Bling").Value)
                                last_num = Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells("Dgv_Txt_Big_Bling").Value)
                                For Each letra As String In hexString.Where(Function(Name) Name.ToString().Contains("D") Or Name.ToString().Contains("d") Or Name.ToString().Contains("K") Or Name.ToString().Contains("k") Or Name.ToString().Contains("B") Or Name.ToString().Contains("b"))
                                    last_letra += letra
                                    last_num = last_num.Replace(last_letra, String.Empty)
                                Next

                            Catch ex As Exception

                            End Try

                            last_num = CDec(last_num) * subida
                            Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Big_Bling").Value = last_num & last_letra

                        Else
                            Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Big_Bling").Value = subida
                        End If
                    Catch ex As Exception
                        Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Big_Bling").Value = subida
                    End Try
                Else
                    ' Same look-back as the small-blind "0" case: one row up, or two rows up when
                    ' the row above is a Pausa row.
                    If Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Big_Bling").Value) = "0" Then
                        Dim hexString() As Char
                        Dim s As String = Nothing
                        If Me.Dgv_Niveis.Rows(row - 1).Cells(1).Value = "Pausa" Then
                            hexString = Me.Dgv_Niveis.Rows(row - 2).Cells("Dgv_Txt_Big_Bling").Value
                            s = Me.Dgv_Niveis.Rows(row - 2).Cells("Dgv_Txt_Big_Bling").Value
                        Else
                            hexString = Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells("Dgv_Txt_Big_Bling").Value)
                            s = Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells("Dgv_Txt_Big_Bling").Value)
                        End If


                        Dim last_num As String = Nothing
                        Dim last_letra As String = Nothing
                        For Each letra As String In hexString.Where(Function(Name) Name.ToString().Contains("D") Or Name.ToString().Contains("d") Or Name.ToString().Contains("K") Or Name.ToString().Contains("k") Or Name.ToString().Contains("B") Or Name.ToString().Contains("b"))
                            last_letra += letra
                            s = s.Replace(last_letra, String.Empty)
                        Next
                        last_num = last_letra

                        Dim actual_letra As String = Nothing
                        Try
                            Dim actual_chars() As Char = Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Big_Bling").Value
                            actual_letra = Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Big_Bling").Value
                            For Each letra As String In actual_chars.Where(Function(Name) Name.ToString().Contains("D") Or Name.ToString().Contains("d") Or Name.ToString().Contains("K") Or Name.ToString().Contains("k") Or Name.ToString().Contains("B") Or Name.ToString().Contains("b"))
                                last_letra += letra
                                last_num = last_letra
                                actual_letra = actual_letra.Replace(last_letra, String.Empty)
                            Next
                        Catch ex As Exception

                        End Try
                        Dim valor As String = "0"
                        valor = CDec(s) * subida
                        valor &= last_num

                        If (valor = "0") And (actual_letra <> "0") Then valor = actual_letra
                        Me.Dgv_Niveis.Rows(row).Cells("Dgv_Txt_Big_Bling").Value = valor

                    End If
                End If


            Catch ex As Exception
                ' On row 0 every lookup at row - 1 fails, so errors there are not reported. Errors
                ' on later rows are shown to the user.
                If row > 0 Then MsgBox(ex.Message)
            End Try

        Catch ex As Exception
        End Try

        Try
            ' Gives the next row a level number one higher than this row's. If no row follows,
            ' Rows(row + 1) throws and the rest of this block, including the Pausa locking, is
            ' skipped.
            Me.Dgv_Niveis.Rows(row + 1).Cells(0).Value = Me.Dgv_Niveis.Rows(row).Cells(0).Value + 1
            Me.Dgv_Niveis.Rows(row + 1).Cells(0).ReadOnly = True

            ' A Pausa row keeps only column 3 editable, and columns 2, 4 and 5 are set to "0".
            ' Those zeros are what the blind look-back above tests for when it decides to skip the
            ' row.
            If Me.Dgv_Niveis.Rows(row).Cells(1).Value = "Pausa" Then

                Me.Dgv_Niveis.Rows(row).Cells(2).ReadOnly = True ' subida 
                Me.Dgv_Niveis.Rows(row).Cells(4).ReadOnly = True
                Me.Dgv_Niveis.Rows(row).Cells(5).ReadOnly = True
                Me.Dgv_Niveis.Rows(row).Cells(3).ReadOnly = False
                Me.Dgv_Niveis.Rows(row).Cells(2).Value = "0" 'subida 
                Me.Dgv_Niveis.Rows(row).Cells(4).Value = "0" ' small 
                Me.Dgv_Niveis.Rows(row).Cells(5).Value = "0" ' big 
            Else
                Me.Dgv_Niveis.Rows(row + 1).Cells(0).ReadOnly = True
                Me.Dgv_Niveis.Rows(row + 1).Cells(1).ReadOnly = False
                Me.Dgv_Niveis.Rows(row).Cells(2).ReadOnly = False
                Me.Dgv_Niveis.Rows(row).Cells(3).ReadOnly = False
                Me.Dgv_Niveis.Rows(row).Cells(4).ReadOnly = False
                Me.Dgv_Niveis.Rows(row).Cells(5).ReadOnly = False
            End If

            ' If the row above has a level number but no name, the edited row is removed, saving
            ' is disabled and the method stops before OrganizaGridEstruturas.
            If Convert.ToString(Me.Dgv_Niveis.Rows(row - 1).Cells(0).Value) <> "" And Me.Dgv_Niveis.Rows(row - 1).Cells(1).Value = Nothing Then
                MsgBox("Você deve escolher um nome")
                Me.Dgv_Niveis.Rows.RemoveAt(row)
                Btn_guardar.Enabled = False
                Exit Sub
            Else
                Btn_guardar.Enabled = True
            End If

            ' A numbered row without a name keeps Btn_guardar disabled, even though the check
            ' above may have just enabled it.
            If Convert.ToString(Me.Dgv_Niveis.Rows(row).Cells(0).Value) <> "" And Me.Dgv_Niveis.Rows(row).Cells(1).Value = Nothing Then
                Btn_guardar.Enabled = False
            End If
        Catch ex As Exception
        End Try


        Dim l As Integer = 0
        Try
            ' CurrentCell is read again because earlier stages may have changed the grid. The
            ' value of nivel is not used afterwards.
            l = Me.Dgv_Niveis.CurrentCell.RowIndex
            Dim nivel As String = Me.Dgv_Niveis.Rows(l).Cells(0).Value

            ' A row whose columns 1 to 5 are all empty is removed, and every remaining row is then
            ' renumbered from 1 in column 0.
            If Me.Dgv_Niveis.Rows(l).Cells(1).Value = Nothing AndAlso
                Me.Dgv_Niveis.Rows(l).Cells(2).Value = Nothing AndAlso
                Me.Dgv_Niveis.Rows(l).Cells(3).Value = Nothing AndAlso
                Me.Dgv_Niveis.Rows(l).Cells(4).Value = Nothing AndAlso
                Me.Dgv_Niveis.Rows(l).Cells(5).Value = Nothing Then

                Try
                    Me.Dgv_Niveis.Rows.RemoveAt(Me.Dgv_Niveis.CurrentCell.RowIndex)
                Catch ex As Exception
                End Try
                Dim linha As Integer = 0
                l = 0
                ' The loop variable is overwritten by l on every pass, so l alone controls the
                ' loop. It ends when l reaches RowCount or when writing to a row throws.
                For i As Integer = 0 To Me.Dgv_Niveis.RowCount

                    i = l
                    If i = 0 Then
                        Me.Dgv_Niveis.Rows(l).Cells(0).Value = 1
                        linha = 1
                        ' When Novalinha is not 1, saving is disabled as soon as renumbering
                        ' begins.
                        If Novalinha <> 1 Then Btn_guardar.Enabled = False
                    End If


                    Try
                        Me.Dgv_Niveis.Rows(l).Cells(0).Value = Nothing
                        Me.Dgv_Niveis.Rows(l).Cells(0).Value = linha
                        Me.Dgv_Niveis.Rows(l).Cells(0).ReadOnly = True
                        linha = linha + 1
                    Catch ex As Exception
                        Me.Dgv_Niveis.Rows(l).Cells(0).ReadOnly = True
                        Exit For
                    End Try

                    l = l + 1
                    If l = Me.Dgv_Niveis.RowCount Then Exit For

                Next

            Else
                ' A row with values in columns 2 to 5 but no name in column 1 triggers a prompt.
                ' The last row's number is cleared and the row is made read-only, and
                ' OrganizaGridEstruturas is skipped.
                If Me.Dgv_Niveis.Rows(l).Cells(1).Value = Nothing AndAlso
                    Me.Dgv_Niveis.Rows(l).Cells(2).Value <> Nothing AndAlso
                    Me.Dgv_Niveis.Rows(l).Cells(3).Value <> Nothing AndAlso
                    Me.Dgv_Niveis.Rows(l).Cells(4).Value <> Nothing AndAlso
                    Me.Dgv_Niveis.Rows(l).Cells(5).Value <> Nothing Then
                    MsgBox("Favor deve escolher um nivel")
                    Me.Dgv_Niveis.Rows(Me.Dgv_Niveis.RowCount - 1).Cells(0).Value = Nothing
                    Me.Dgv_Niveis.Rows(Me.Dgv_Niveis.RowCount - 1).ReadOnly = True
                    Exit Sub
                End If

                ' A shorter check catches a row that has only a big blind (column 5) and no name.
                If Me.Dgv_Niveis.Rows(l).Cells(1).Value = Nothing AndAlso
                    Me.Dgv_Niveis.Rows(l).Cells(5).Value <> Nothing Then
                    MsgBox("Favor deve escolher um nivel")
                    Me.Dgv_Niveis.Rows(Me.Dgv_Niveis.RowCount - 1).Cells(0).Value = Nothing
                    Me.Dgv_Niveis.Rows(Me.Dgv_Niveis.RowCount - 1).ReadOnly = True
                    Exit Sub
                End If

            End If


            'OK
            Me.Dgv_Niveis.Rows(Me.Dgv_Niveis.RowCount - 1).Cells(0).Value = Nothing
            ' The last row's number is cleared just above. Setting ReadOnly to True and then back
            ' to False leaves the last row editable.
            Me.Dgv_Niveis.Rows(Me.Dgv_Niveis.RowCount - 1).ReadOnly = True

            Me.Dgv_Niveis.Rows(Me.Dgv_Niveis.RowCount - 1).ReadOnly = False
        Catch ex As Exception
            ' Any error in the cleanup stage is shown, and the method stops without calling
            ' OrganizaGridEstruturas.
            MsgBox(ex.Message)
            Exit Sub
        End Try


        'Pausa signigica q o jogador volta para o level anterior levando todos seus contadores com segur 
        '+ se ele ganha um novo stacj ele vai herdar a mesma aposta do stace anterior
        '+ entao quando ele vai ganhar um stac , vc em vez de digitar um novo valor de chip tê q deixar a pessoa meter pausa , ou copiar o valor da fase anterior
        '+ pausa siginica q o jogador está no level anterior

        OrganizaGridEstruturas()
    End Sub


    ''' <summary>
    ''' With no tournament text, the whole grid is locked. Otherwise the grid becomes editable,
    ''' while columns 0, 6 and 7 stay read-only in both cases.
    ''' </summary>
    Private Sub Cbo_torneios_TextChanged(sender As Object, e As EventArgs) Handles Cbo_torneios.TextChanged
        If Cbo_torneios.Text = Nothing Then
            Dgv_Niveis.ReadOnly = True
            Dgv_Niveis.Columns(0).ReadOnly = True
            Dgv_Niveis.Columns(7).ReadOnly = True
            Dgv_Niveis.Columns(6).ReadOnly = True
        Else
            Dgv_Niveis.ReadOnly = False
            Dgv_Niveis.Columns(0).ReadOnly = True
            Dgv_Niveis.Columns(7).ReadOnly = True
            Dgv_Niveis.Columns(6).ReadOnly = True

            ' The part before the first "-" becomes the title on Frm_Telao. Text with no "-" is
            ' used whole.
            Dim myStrings() As String = Cbo_torneios.Text.Split("-"c)
            Frm_Telao.Lbl_Nome_Torneios.Text = myStrings(0)
        End If
    End Sub



    ''' <summary>
    ''' Lets the user pick an image file, shows it as the Frm_Telao background and enables
    ''' Btn_gravar_config so the choice can be saved.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Btn_Imagen_fundo.Click
        Btn_gravar_config.Enabled = True
        ' Mostrar el cuadro de diálogo para seleccionar el archivo
        OpenFileDialog1.Filter = "Imagen|*.jpg;*bmp;*.png;*jpeg;*img;*gif;"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            Frm_Telao.BackColor = Color.Black
            ' The old image is disposed only after the new one has been assigned, so the form
            ' never holds a disposed image. Disposing it also releases the file that
            ' Image.FromFile had kept open.
            Dim imagemAnterior As Image = Frm_Telao.BackgroundImage
            Frm_Telao.BackgroundImage = Image.FromFile(OpenFileDialog1.FileName) ' Cargar la imagen seleccionada
            If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()
            fondo_imagen = Nothing
            ' The chosen path is stored in fondo_imagen alongside the loaded image.
            fondo_imagen = OpenFileDialog1.FileName
        End If

    End Sub

End Class
