' Builds the tournament screen's classification receipt, fills the client/card combo from the
' database, saves one sales-report row per caixa and tournament, and shifts tournament placement
' values when the player count changes. The methods share the form's connections and fields.
' Relatorio_vendas sets torneio_id, which the other queries fall back on. Buscar_QtdJogadores
' fills QtdJogadores, which Altera_colocacao compares right after calling it. The MouseHover and
' Click handlers at the end turn Timer4 on or off.
Imports MySql.Data.MySqlClient
Imports System
Imports System.Drawing.BufferedGraphics
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Linq
Imports System.Drawing

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

#Region "Declaracoes"


#End Region

#Region "Procedimentos passados"

    ''' <summary>
    ''' Draws a single-page receipt for the Dgvtorneios row at linha_fichas. Here x holds the
    ''' vertical position and y is only used to place text horizontally. Each line is measured and
    ''' then drawn at MarginBounds.X + CInt(0.5 * (y - width)), so its centre sits at MarginBounds.X
    ''' + y/2. For example, with y = 100 and a date 80 units wide, the left edge is X + 10.
    ''' </summary>
    Private Sub PrintDocumentFichas_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentFichas.PrintPage
        Dim impressao_imagem As String
        Dim impressao_font = New Font("Tahoma", 12)

        Dim impressao_stringsize = New SizeF
        impressao_stringsize = Nothing

        Dim x As Integer = 0
        Dim y As Integer = 0

        Dim impressora_x = 0
        Dim impressora_y = 0

        ' The date line starts at vertical 30. Later lines step down by 20, 20, 25, 20, 30 and 25,
        ' so the signature line lands at 170 and the logo at 190.
        x = 30
        y = 100

        ' Assigning Date.Now to a String formats it in the current culture's date and time format.
        impressao_imagem = Date.Now
        impressao_stringsize = e.Graphics.MeasureString(impressao_imagem, impressao_font)
        e.Graphics.DrawString(impressao_imagem, impressao_font, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (y - impressao_stringsize.Width)), x)
        impressao_font.Dispose()

        x = x + 20
        ' From here on y is 90, which centres every remaining line on MarginBounds.X + 45, five
        ' units left of the date.
        y = 90

        impressao_font = New Font("Tahoma", 12, FontStyle.Bold)
        impressao_imagem = "Comprovante de classificação"
        impressao_stringsize = e.Graphics.MeasureString(impressao_imagem, impressao_font)
        e.Graphics.DrawString(impressao_imagem, impressao_font, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (y - impressao_stringsize.Width)), x)

        x = x + 20
        y = 90

        impressao_font.Dispose()
        impressao_font = New Font("Tahoma", 12, FontStyle.Bold)
        impressao_imagem = FrmMenuPrincipal.Nome_empresa
        impressao_stringsize = e.Graphics.MeasureString(impressao_imagem, impressao_font)
        e.Graphics.DrawString(impressao_imagem, impressao_font, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (y - impressao_stringsize.Width)), x)

        x = x + 25
        impressao_font.Dispose()
        impressao_font = New Font("Tahoma", 12)
        impressao_imagem = "Torneio: " & nomemat
        impressao_stringsize = e.Graphics.MeasureString(impressao_imagem, impressao_font)
        e.Graphics.DrawString(impressao_imagem, impressao_font, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (y - impressao_stringsize.Width)), x)

        x = x + 20
        impressao_font.Dispose()
        impressao_font = New Font("Tahoma", 12)
        ' linha_fichas must be a valid row index in Dgvtorneios. It is set outside this handler,
        ' and the client line below reads the same row.
        impressao_imagem = "Qtd. de fichas final: " & Dgvtorneios.Rows(linha_fichas).Cells("Fichas").Value
        impressao_stringsize = e.Graphics.MeasureString(impressao_imagem, impressao_font)
        e.Graphics.DrawString(impressao_imagem, impressao_font, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (y - impressao_stringsize.Width)), x)

        x = x + 30
        impressao_imagem = "Cliente: " & Dgvtorneios.Rows(linha_fichas).Cells("Cartao").Value & " -" & Dgvtorneios.Rows(linha_fichas).Cells("Cliente").Value
        impressao_font.Dispose()
        impressao_font = New Font("Tahoma", 10)
        impressao_stringsize = e.Graphics.MeasureString(impressao_imagem, impressao_font)
        e.Graphics.DrawString(impressao_imagem, impressao_font, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (y - impressao_stringsize.Width)), x)

        x = x + 25
        impressao_font.Dispose()
        impressao_font = New Font("Tahoma", 12)
        impressao_imagem = " Assinatura:_______________ "
        impressao_stringsize = e.Graphics.MeasureString(impressao_imagem, impressao_font)
        e.Graphics.DrawString(impressao_imagem, impressao_font, System.Drawing.Brushes.Black, e.MarginBounds.X + CInt(0.5 * (y - impressao_stringsize.Width)), x)

        impressao_font.Dispose()

        x = x + 20

        Try

            Dim logo As String
            Dim extensaoimagem As String
            Dim impressao_x As Integer
            Dim impressao_y As Integer

            logo = Nothing

            ' The logo path depends on the process's current directory, not the executable's
            ' folder. If that directory changes, the image is not found.
            logo = Environment.CurrentDirectory

            extensaoimagem = "\logo_empresa\logo_impressão\logo.png"

            logo = logo & extensaoimagem

            impressao_x = 75
            impressao_y = 50

            ' Any failure to load or draw the logo, such as a missing file, is swallowed by the
            ' empty Catch, and the receipt prints without it.
            Using img As Image = Image.FromFile(logo)
                ' The arguments are swapped relative to their names: y (90) is the horizontal
                ' position and x (190) the vertical one, and the image is scaled to 75 by 50.
                e.Graphics.DrawImage(img, y, x, impressao_x, impressao_y)
            End Using

        Catch EX As Exception
        End Try

        e.Graphics.RotateTransform(270)
        e.Graphics.Flush()

    End Sub
    ''' <summary>
    ''' Any key stops Timer3 and Timer4 before the key itself is handled.
    ''' </summary>
    Private Sub Fr_cliente_cartao_5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fr_cliente_cartao_5.KeyDown

        Timer4.Enabled = False
        Timer3.Enabled = False

        ' The Right arrow reloads the combo list and drops it down instead of moving the caret.
        If e.KeyCode = Keys.Right Then
            Buscar_cliente()
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            ' SuppressKeyPress stops Enter from reaching the combo, and the TAB moves focus on to
            ' the next control.
            SendKeys.Send("{TAB}")
            Timer3.Enabled = False
            Dim str() As String
            Try
                ' Combo entries end in "  -  " followed by the card number, as built in
                ' Buscar_cliente. For "NAME-CPF  -  45" the second piece is "45". Text without
                ' that separator makes str(1) throw, and the Catch skips the card field and its
                ' Leave handler.
                str = Split(fr_cliente_cartao_5.Text, "  -  ")
                Fr_cartao_cliente_5.Text = Trim(str(1))
                Call Fr_cartao_cliente_5_Leave(sender, e)
            Catch ex As Exception

            End Try
        End If

        ' Escape sends Shift+TAB, which moves focus back to the previous control.
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
            Timer3.Enabled = False
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Refills the client combo with every card of the current caixa and drops the list open. Any
    ''' database error is swallowed and the combo stays as it was.
    ''' </summary>
    Private Sub Buscar_cliente()
        Dim SQL_selecao As String = Nothing
        Dim dtBuscaCli As New DataTable

        ' Items.Clear is only allowed while the combo is unbound. Once bound, its list is replaced
        ' by assigning DataSource below.
        If fr_cliente_cartao_5.DataSource Is Nothing Then
            fr_cliente_cartao_5.DataSource = Nothing
            fr_cliente_cartao_5.Items.Clear()
        End If

        If fr_cliente_cartao_5.BackColor <> Color.White Then
            fr_cliente_cartao_5.BackColor = Color.White
        End If

        Try
            Dim comm As MySqlCommand = connection.CreateCommand()

            ' Closing and then opening gives the command a freshly opened connection whatever
            ' state the shared connection was left in.
            connection.Close()
            connection.Open()
            ' When the client has a CPF, the entry is "name-cpf  -  number"; otherwise it is "name
            ' -  number". The card number therefore always follows the last "  -  ".
            SQL_selecao = "select if((cl_cpf <> ''),concat (cl_nome,'-',cl_cpf,'  -  ',ca_numero) ,concat (cl_nome,'  -  ',ca_numero)) as Cliente   from cartao,cliente where " _
                        + " ca_cpf = cl_cpf and ca_cx_id = " & FrmMenuPrincipal.caixa_id & "  order by cl_nome,cl_apelido,ca_numero"

            comm.CommandType = CommandType.Text
            comm.CommandText = SQL_selecao

            dtBuscaCli.Load(comm.ExecuteReader())

            With fr_cliente_cartao_5
                .BackColor = Color.White
                .DataSource = dtBuscaCli.DefaultView
                .DisplayMember = ("Cliente")
                ' Both display and value use the combined string, so the card number can only be
                ' recovered by splitting the text.
                .ValueMember = ("Cliente")
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.ListItems
                ' The text is cleared so the list opens with no filter applied. Autocomplete then
                ' suggests from the newly bound items.
                If Trim(fr_cliente_cartao_5.Text) <> vbNullString Then .Text = vbNullString
                .DroppedDown = True
            End With

            comm.Dispose()
            comm = Nothing

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Saves the tournament's sales summary for the current caixa by deleting the existing 'T' row
    ''' and inserting a fresh one. Each early Exit Sub writes nothing.
    ''' </summary>
    Private Sub Relatorio_vendas()

        Dim comm As MySqlCommand
        Dim comm1 As MySqlCommand

        Try
            comm1 = connection.CreateCommand()
        Catch ex As Exception
            Exit Sub
        End Try

        comm = connection.CreateCommand()
        connection.Close()
        Try
            connection.Open()
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            ' The tournament id is the last hyphen-separated piece of the combo text.
            torneio_id = Split(fr_nome_mat_cartao_5.Text, "-").Last()
        Catch ex As Exception
            Exit Sub
        End Try

        Dim data As String = Nothing
        Dim dia As String = Nothing
        Dim mes As String = Nothing
        Dim ano As String = Nothing

        Dim op_nome As String = Nothing
        Dim SQL_selecao As String = Nothing

        Dim addon As Boolean = False
        Dim qtd_addon As Int32 = 0


        ' The caixa date must convert to a DateTime. It is reformatted as yyyy-MM-dd for the SQL
        ' literal, and a value that does not convert ends the method.
        data = FrmMenuPrincipal.cx_data

        Try
            dia = Format(Convert.ToDateTime(data), "dd")
        Catch ex As Exception
            Exit Sub
        End Try

        mes = Format(Convert.ToDateTime(data), "MM")
        ano = Format(Convert.ToDateTime(data), "yyyy")

        caixa_id = FrmMenuPrincipal.caixa_id

        ' A bare "0" is turned into "0-0" so that the split below works. It is set back to "0"
        ' only when both commands succeed, so an early exit leaves "0-0" in the field.
        If fr_tr_addon.Text = "0" Then
            fr_tr_addon.Text = "0-0"
            addon = True
        End If


        ' "2-3" gives 2 + 3 = 5. A single number such as "4" fills piece 0, then piece 1 throws,
        ' and the Catch takes CInt("4") = 4.
        Try
            qtd_addon = CInt(Split(fr_tr_addon.Text, "-")(0))
            qtd_addon = qtd_addon + CInt(Split(fr_tr_addon.Text, "-")(1))
        Catch ex As Exception
            qtd_addon = CInt(fr_tr_addon.Text)
        End Try


        connection.Close()
        connection.Open()

        comm.CommandText = Nothing

        Try


            ' Counts are joined into the SQL text, and the rebuy field must hold two numbers
            ' separated by a hyphen. Money values go through parameters instead.
            comm.CommandText = "INSERT INTO relatorio_vendas (rvt_cx_id,rvt_cx_data,rvt_tr_id,rvt_ma_status,rvt_garantidos,rvt_premio,rvt_total,rvt_saldo," _
                                + "rvt_qtd_entrada,rvt_qtd_starby,rvt_qtd_reentrada,rvt_qtd_rebuy,rvt_qtd_adOn,rvt_qtd_bonus_hr,rvt_tot_fichas,rvt_chipcount,rvt_rake,rvt_dealer,rvt_j_pote,rvt_pago )" _
                                + "VALUES(" & caixa_id & ",'" & ano & "-" & mes & "-" & dia & "'," _
                                & torneio_id & ",'T',@rvt_garantidos,@rvt_premio,@rvt_total,@rvt_saldo," _
                                & CInt(fr_tr_entrada.Text) & "," & CInt(Txt_tr_start_by.Text) & "," _
                                & CInt(Txt_Reentrada.Text) & "," _
                                & (CInt(Split(fr_tr_Rebuy.Text, "-")(0)) + CInt(Split(fr_tr_Rebuy.Text, "-")(1))) & "," _
                                & qtd_addon & "," & CInt(fr_tr_chip_time.Text) & "," & CInt(fr_tr_fichas.Text) & "," & CInt(fr_qtdfichas_5.Text) & "," _
                                & "@rvt_rake,@rvt_dealer,@rvt_j_pote,@rvt_pago )"


        Catch ex As Exception

            Exit Sub

        End Try


        ' These conversions sit outside any Try, so a money field that is not a number throws out
        ' of the method before the delete runs. CDbl follows the current culture's decimal
        ' separator.
        comm.Parameters.Add("@rvt_garantidos", MySqlDbType.Decimal)
        comm.Parameters("@rvt_garantidos").Value = CDbl(fr_tr_garantidos.Text)
        comm.Parameters.Add("@rvt_premio", MySqlDbType.Decimal)
        comm.Parameters("@rvt_premio").Value = CDbl(tr_tot_premio.Text)
        comm.Parameters.Add("@rvt_total", MySqlDbType.Decimal)
        comm.Parameters("@rvt_total").Value = CDbl(fr_tr_valor.Text)
        comm.Parameters.Add("@rvt_saldo", MySqlDbType.Decimal)
        comm.Parameters("@rvt_saldo").Value = CDbl(fr_saldo.Text)
        comm.Parameters.Add("@rvt_rake", MySqlDbType.Decimal)
        comm.Parameters("@rvt_rake").Value = CDbl(fr_tr_raque.Text)
        comm.Parameters.Add("@rvt_dealer", MySqlDbType.Decimal)
        comm.Parameters("@rvt_dealer").Value = CDbl(tr_tot_dealer.Text)
        comm.Parameters.Add("@rvt_j_pote", MySqlDbType.Decimal)
        comm.Parameters("@rvt_j_pote").Value = CDbl(tot_pote.Text)
        comm.Parameters.Add("@rvt_pago", MySqlDbType.Decimal)
        ' The amount paid is total minus balance; for example, 500 total with 120 still open
        ' stores 380.
        comm.Parameters("@rvt_pago").Value = CDbl(fr_tr_valor.Text) - CDbl(fr_saldo.Text)


        ' Deleting first keeps at most one row per caixa, tournament and 'T' status when saving
        ' repeatedly. The delete runs only once the insert is built, so a count that does not
        ' convert keeps the previous row.
        comm1.CommandText = "DELETE FROM relatorio_vendas where rvt_cx_id=" & FrmMenuPrincipal.caixa_id & " and rvt_tr_id=" & torneio_id & " and rvt_ma_status='T'"


        Try
            ' When the delete fails, the message is shown and the insert is skipped.
            comm1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        Try

            ' By this point the earlier row is already deleted, so a failed insert leaves no 'T'
            ' row for this caixa and tournament.
            comm.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)

            Exit Sub

        End Try
        connection.Close()
        If addon = True Then
            fr_tr_addon.Text = "0"
            addon = False
        End If

    End Sub
    ''' <summary>
    ''' Selecting all the text lets the next keystroke replace the amount. The shared Click handler
    ''' further down also runs for this control.
    ''' </summary>
    Private Sub Fr_dinheiro_5_Click(sender As Object, e As EventArgs) Handles fr_dinheiro_5.Click
        fr_dinheiro_5.SelectAll()
    End Sub
    ''' <summary>
    ''' Sets QtdJogadores to the number of entry movements for the tournament in the current caixa.
    ''' It uses connection2, so a reader open on connection is not disturbed.
    ''' </summary>
    Private Sub Buscar_QtdJogadores()
        Dim comm As MySqlCommand = connection2.CreateCommand()
        Dim dta As MySqlDataReader = Nothing
        Dim materia_id As Int32 = 0

        ' When the last hyphen piece is not an integer, the tournament id saved by
        ' Relatorio_vendas is used instead.
        Try
            materia_id = Split(fr_nome_mat_cartao_5.Text, "-").Last()
        Catch EX As Exception
            materia_id = torneio_id
        End Try

        connection2.Close()
        connection2.Open()

        comm.CommandText = Nothing
        comm.CommandText = "SELECT count(mo_entrada) as QtdJogadores FROM movimento WHERE mo_codmat=" & materia_id _
                         & " AND mo_cx_id=" & FrmMenuPrincipal.caixa_id _
                         & " AND mo_entrada=1"

        Try
            dta = comm.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' A null count, a missing row or a query error leaves QtdJogadores at its previous value.
        If dta.Read() Then
            If Not IsDBNull(dta("QtdJogadores")) Then
                QtdJogadores = dta("QtdJogadores")
            End If

            Try
                ' The count is capped at txtCount. For example, 12 entries with txtCount "10"
                ' gives 10. If txtCount is not a number, the comparison throws and the count is
                ' kept.
                If QtdJogadores > CInt(txtCount.Text) Then
                    QtdJogadores = txtCount.Text
                End If
            Catch ex As Exception
            End Try

        End If

        connection2.Close()

    End Sub
    ''' <summary>
    ''' Compares the highest placement value of the tournament with the player count and moves every
    ''' positive placement up or down by one to match. In every case except a failed query, it ends
    ''' by calling Busca_vendas_abertas_5 and Format_Rows_5.
    ''' </summary>
    Private Sub Altera_colocacao()
        Dim comm As MySqlCommand = connection.CreateCommand()
        Dim dta As MySqlDataReader = Nothing
        Dim materia_id As Int32 = 0

        Dim Coloc_Rec As Int32
        Dim Prim_col As Int32

        Try
            materia_id = Split(fr_nome_mat_cartao_5.Text, "-").Last()
        Catch EX As Exception
            materia_id = torneio_id
        End Try

        connection.Close()
        connection.Open()

        comm.CommandText = Nothing
        ' A null maximum or no row leaves Coloc_Rec at 0. The placements are then left untouched
        ' and only the refresh runs.
        comm.CommandText = "SELECT max(ft_valor) as max_col FROM fichas_torneio WHERE ft_torneio_id=" & materia_id & ""

        Try

            dta = comm.ExecuteReader()

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Coloc_Rec = 0

        If dta.Read() Then

            If Not IsDBNull(dta("max_col")) Then
                Coloc_Rec = dta("max_col")
            End If

        End If

        connection.Close()

        If Coloc_Rec = 0 Then
            Busca_vendas_abertas_5()
            Format_Rows_5()
            Exit Sub
        End If

        ' QtdJogadores must be refreshed here, because the branches below compare against it.
        Call Buscar_QtdJogadores()

        ' When the player count equals the highest placement, neither branch runs and only the
        ' refresh follows.
        Prim_col = Coloc_Rec

        ' ***************************** Inserção ***************************************
        If QtdJogadores > Prim_col Then


            connection.Close()
            connection.Open()

            comm.CommandText = Nothing
            ' The reader only tests that at least one positive placement exists. Its rows are
            ' never read past the first.
            comm.CommandText = "SELECT * FROM fichas_torneio WHERE ft_torneio_id=" & materia_id & " AND ft_valor>0 order by ft_valor desc"
            Try

                dta = comm.ExecuteReader()

            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            Dim saldo As Int32 = 0
            Dim addon As Int32 = 0
            Dim rele As String = Nothing
            Dim query As Int32 = 0

            ' The update runs on connection1 because the reader is still open on connection, and a
            ' MySqlConnection allows only one open reader at a time.
            Dim comma As MySqlCommand = connection1.CreateCommand()

            If dta.Read() Then

                connection1.Close()
                connection1.Open()


                comma.CommandText = Nothing
                ' For example, with a highest placement of 8 and 9 players, every positive value
                ' goes up by one, so 8 becomes 9. Rows at 0 stay out.
                comma.CommandText = "UPDATE fichas_torneio SET ft_valor=ft_valor+1 WHERE ft_torneio_id=" & materia_id & " AND ft_valor>0"

                Try
                    comma.ExecuteNonQuery()
                Catch ex As Exception
                    ' In this branch a failed update only shows the message, and the SQL is still
                    ' logged.
                    MsgBox(ex.Message)
                End Try
                rele = comma.CommandText


                ' Single quotes in the logged SQL become double quotes. The line is stamped with
                ' the current time and tagged before LOG is called.
                rele = Replace(rele, "'", Chr(34))
                Log_Informacaoe = Nothing
                Log_Informacaoe = DateAndTime.Now + "  " + rele + "  jog_torneio_compra()"

                LOG()
            End If
            ' ***************************** Remoção ***************************************
        ElseIf QtdJogadores < Prim_col Then


            connection.Close()
            connection.Open()

            comm.CommandText = Nothing
            comm.CommandText = "SELECT * FROM fichas_torneio WHERE ft_torneio_id=" & materia_id & " AND ft_valor>0 order by ft_valor desc"
            Try

                dta = comm.ExecuteReader()

            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

            Dim saldo As Int32 = 0
            Dim addon As Int32 = 0
            Dim rele As String = Nothing
            Dim query As Int32 = 0

            Dim comma As MySqlCommand = connection1.CreateCommand()

            If dta.Read() Then

                connection1.Close()
                connection1.Open()

                comma.CommandText = Nothing
                ' For example, with a highest placement of 8 and 7 players, 8 becomes 7. A value
                ' of 1 drops to 0 and is excluded from later shifts by ft_valor>0.
                comma.CommandText = "UPDATE fichas_torneio SET ft_valor=ft_valor-1 WHERE ft_torneio_id=" & materia_id & " AND ft_valor>0"

                Try
                    comma.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                    ' Unlike the increment path, a failed decrement exits before logging and
                    ' before the refresh.
                    Exit Sub
                End Try
                rele = comma.CommandText

                rele = Replace(rele, "'", Chr(34))
                Log_Informacaoe = Nothing
                Log_Informacaoe = DateAndTime.Now + "  " + rele + "  jog_torneio_compra()"

                LOG()

            End If
            ' *****************************************************************************
        End If


        connection1.Close()

        Call Busca_vendas_abertas_5()
        Call Format_Rows_5()

    End Sub
    ''' <summary>
    ''' Hovering over any of the listed controls stops Timer4.
    ''' </summary>
    Private Sub Fr_cartao_cliente_5_MouseHover(sender As Object, e As EventArgs) Handles BtnRelatorio.MouseHover, Bt_fechar_5.MouseHover, Fr_cartao_cliente_5.MouseHover, CbxTipoCompra.MouseHover, CbxPagoForma.MouseHover, CbxPagoFech.MouseHover, Btn_atualizar.MouseHover, Chk_taxa_dealer.MouseHover, DeletarToolStripMenuItem.MouseHover, Chk_estado.MouseHover, fr_dinheiro_5.MouseHover, Chk_cortesia.MouseHover, UltimaColocaçãoToolStripMenuItem.MouseHover, ZeraToolStripMenuItem.MouseHover, ZeraTudoToolStripMenuItem.MouseHover, txtSearch.MouseHover, Btn_Cliente.MouseHover, Btn_Bar.MouseHover, Btn_Vincular_cartao.MouseHover, Btn_Fichas.MouseHover, Btn_Cartaoes_abertos.MouseHover, Bt_confirma_5.MouseHover, Bt_exclui_5.MouseHover, fr_imprimir_5.MouseHover, Btn_incluir_torneio.MouseHover, Btn_ranking.MouseHover, Btn_Relatorios.MouseHover, Chk_Gratuito.MouseHover
        Timer4.Enabled = False

    End Sub
    ''' <summary>
    ''' Clicking any of the listed controls stops Timer4. For fr_dinheiro_5 this runs alongside its
    ''' own select-all handler.
    ''' </summary>
    Private Sub Fr_cartao_cliente_5_Click(sender As Object, e As EventArgs) Handles BtnRelatorio.Click, Bt_fechar_5.Click, Fr_cartao_cliente_5.Click, CbxTipoCompra.Click, CbxPagoForma.Click, CbxPagoFech.Click, Btn_atualizar.Click, Chk_taxa_dealer.Click, DeletarToolStripMenuItem.Click, Chk_estado.Click, fr_dinheiro_5.Click, Chk_cortesia.Click, UltimaColocaçãoToolStripMenuItem.Click, ZeraToolStripMenuItem.Click, ZeraTudoToolStripMenuItem.Click, txtSearch.Click, Btn_Cliente.Click, Btn_Bar.Click, Btn_Vincular_cartao.Click, Btn_Fichas.Click, Btn_Cartaoes_abertos.Click, Bt_confirma_5.Click, Bt_exclui_5.Click, fr_imprimir_5.Click, Btn_incluir_torneio.Click, Btn_ranking.Click, Btn_Relatorios.Click, Chk_Gratuito.Click
        Timer4.Enabled = False
    End Sub
    ''' <summary>
    ''' Hovering over the form's own surface, outside its child controls, starts Timer4 again.
    ''' </summary>
    Private Sub FrmTorneio_MouseHover(sender As Object, e As EventArgs) Handles Me.MouseHover

        Timer4.Enabled = True

    End Sub

#End Region

End Class
