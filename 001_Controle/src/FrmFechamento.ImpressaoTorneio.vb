' Drives the closing screen for a customer card: polling of open sales, choosing a card from the
' grid, entry of cash, discount and returned amounts, change and card-fee calculation, a status
' update of the card's movement rows, and a printed tournament-consumption receipt. Edits in the
' money fields all lead to Troco_4, which writes troco and the charged amount. Situacoa_liente
' reads troco and vale to choose the status it writes to movimento. Grid clicks and the refresh
' button set the shared fields numero, Documento and cxid that the queries use. Timer2 reloads
' open sales once per tick, but only after the refresh button has enabled it.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Threading

Partial Public Class FrmFechamento
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Sets mo_status on the movimento rows of the current card (numero) and cash session (cxid)
    ''' whose material status matches mo_ma_status. A negative troco gives 'A'. A troco of zero or
    ''' more gives 'F' when vale is zero or less, and 'V' when vale is positive. For example, troco
    ''' -5 writes 'A' whatever vale is, and troco 0 with vale 20 writes 'V'. On a database error it
    ''' shows the message and returns.
    ''' </summary>
    Private Sub Situacoa_liente()

        Dim cmd = connection1.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection1.Close()

        connection1.Open()

        ' A null mo_ma_status is sent as an empty string, so the status filter then matches only
        ' rows whose statuses are empty.
        cmd.Parameters.AddWithValue("@mo_ma_status", If(mo_ma_status, ""))
        cmd.Parameters.AddWithValue("@numero", numero)
        cmd.Parameters.AddWithValue("@cxid", cxid)

        If troco < 0 Then

            cmd.CommandText = "update movimento,material set mo_status = 'A' where mo_codmat = ma_codmat and ma_status = @mo_ma_status and mo_ma_status = @mo_ma_status and mo_cartao = @numero and mo_cx_id = @cxid"

            Try

                reader = cmd.ExecuteReader
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub

            End Try
        ElseIf troco >= 0 And vale <= 0 Then

            cmd.CommandText = "update movimento,material set mo_status = 'F' where mo_codmat = ma_codmat and ma_status = @mo_ma_status and mo_ma_status = @mo_ma_status and mo_cartao = @numero and mo_cx_id = @cxid"

            Try

                reader = cmd.ExecuteReader
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub

            End Try
        ElseIf vale > 0 Then

            cmd.CommandText = "update movimento,material set mo_status = 'V' where mo_codmat = ma_codmat and ma_status = @mo_ma_status and mo_ma_status = @mo_ma_status and mo_cartao = @numero and mo_cx_id = @cxid"
            Try

                reader = cmd.ExecuteReader
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub

            End Try
        End If

        connection1.Close()
    End Sub


    ''' <summary>
    ''' Empties the payment inputs and puts the caption back to FECHAMENTO. Setting these texts
    ''' raises their TextChanged handlers, so the change is recalculated, blank money fields are
    ''' refilled with zero text, and the cleared payment choice disables the cash box.
    ''' </summary>
    Private Sub Limpa()
        fr_dinheiro_4.Text = Nothing


        fr_devolvidas_6.Text = Nothing
        Txt_desc.Text = Nothing
        fr_troco.Text = Nothing
        fr_tot_ger_4.Text = Nothing
        CbxPagoFech.Text = Nothing
        Lbl_tipo_despesa.Text = "FECHAMENTO"
    End Sub

    ''' <summary>
    ''' Forgets the selected card, document and cash session, reloads through Ler_catao_cliente, and
    ''' restarts the one-second Timer2 polling that a grid click stops. Clearing Documento_Ant makes
    ''' the next grid click count as a new document, so that click reloads the card.
    ''' </summary>
    Public Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Btn_atualizar.Click
        Documento = Nothing
        Txt_cliente_cartao.Text = Nothing
        TxtSearch.Text = Nothing
        cxid = 0
        Documento_Ant = Nothing
        Txt_cartao_cliente.Text = Nothing
        mo_ma_status = Nothing
        numero_ant = Nothing
        numero = Nothing

        Ler_catao_cliente()
        Timer2.Enabled = True
        Timer2.Interval = 1000


        PanelDividaAsss.Visible = False
    End Sub

    ''' <summary>
    ''' Accepts digits plus control keys such as Backspace. Any other key is swallowed and a message
    ''' is shown.
    ''' </summary>
    Private Sub Fr_cartao_cliente_7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_cartao_cliente.KeyPress

        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Critical, "ERRO")
        End If
    End Sub


    ''' <summary>
    ''' Leaving the returned-amount box blank, or holding the "0,00" placeholder, stores "0", a
    ''' value this digits-only box can hold.
    ''' </summary>
    Private Sub Fr_devolvidas_6_Leave(sender As Object, e As EventArgs) Handles fr_devolvidas_6.Leave
        If fr_devolvidas_6.Text = "0,00" Or (Trim(fr_devolvidas_6.Text) = Nothing) Then
            fr_devolvidas_6.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' A blank change box is refilled with "0,00". That assignment raises this handler once more,
    ''' which then finds text and stops.
    ''' </summary>
    Private Sub Fr_troco_TextChanged(sender As Object, e As System.EventArgs) Handles fr_troco.TextChanged

        If Trim(fr_troco.Text) = Nothing Then
            fr_troco.Text = "0,00"
        End If
    End Sub

    ''' <summary>
    ''' Shared by the discount and cash boxes, with the comma allowed as the decimal mark. Text such
    ''' as "1,,2" can still be typed; the Leave handlers below turn non-numeric text into zero.
    ''' </summary>
    Private Sub Fr_dinheiro_4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_desc.KeyPress, fr_dinheiro_4.KeyPress

        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Then ' permite so numeros e virgula
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Information, "ERROR")
        End If
    End Sub

    Private Sub Fr_devolvidas_6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles fr_devolvidas_6.KeyPress

        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Critical, "ERROR")
        End If
    End Sub

    ''' <summary>
    ''' Normalises the cash amount on exit: blank or non-numeric text becomes zero, then N2
    ''' formatting fixes two decimals, so "12,5" becomes "12,50" under a comma-decimal culture. The
    ''' new text raises TextChanged, which recalculates the change.
    ''' </summary>
    Private Sub Fr_dinheiro_4_Leave(sender As Object, e As EventArgs) Handles fr_dinheiro_4.Leave

        If (Trim(fr_dinheiro_4.Text) = Nothing) OrElse Not IsNumeric(fr_dinheiro_4.Text) Then
            fr_dinheiro_4.Text = "0,00"
        End If
        fr_dinheiro_4.Text = Format(CDec(fr_dinheiro_4.Text), "N2")
    End Sub


    ''' <summary>
    ''' Applies the same normalisation to the discount box, which also triggers a recalculation.
    ''' </summary>
    Private Sub Txt_desc_Leave(sender As Object, e As EventArgs) Handles Txt_desc.Leave

        If (Trim(Txt_desc.Text) = Nothing) OrElse Not IsNumeric(Txt_desc.Text) Then
            Txt_desc.Text = "0,00"
        End If
        Txt_desc.Text = Format(CDec(Txt_desc.Text), "N2")
    End Sub


    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        Frm_Bloqueo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Makes the clicked row of the open-sales grid the current card. It stops Timer2 so polling
    ''' does not run while a row is chosen, then copies the card, document and cash-session columns
    ''' into the shared fields.
    ''' </summary>
    Private Sub DataGridView10_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_fechamento.CellClick
        Timer2.Enabled = False
        Dim Despesa_aux As String
        Try

            ' With no current row, ToString throws and the catch leaves the handler. The If body
            ' does nothing, so this call serves only as that check, and Timer2 stays off in that
            ' case.
            If Dgv_fechamento.CurrentRow.ToString = "Nothing" Then


            End If
        Catch ex As Exception


            Exit Sub

        End Try
        Documento = Nothing
        Txt_cartao_cliente.Text = Dgv_fechamento.CurrentRow.Cells("Cartão").Value
        numero = Txt_cartao_cliente.Text
        Documento = Dgv_fechamento.CurrentRow.Cells("Documento").Value
        cxid = Dgv_fechamento.CurrentRow.Cells("CX").Value
        Despesa_aux = Dgv_fechamento.CurrentRow.Cells("Despesa").Value

        ' The card is reloaded only for non-ASSOCIADOS rows whose document differs from the last
        ' click. Clicking document 15 twice reloads once, because Documento_Ant is set to 15 after
        ' the first click. Documento_Ant is updated for ASSOCIADOS rows too.
        If Despesa_aux <> "ASSOCIADOS" Then

            If Documento_Ant <> Documento Then


                Ler_catao_cliente()

            End If

        End If

        Documento_Ant = Documento

    End Sub

    ''' <summary>
    ''' Resets the main menu item's highlight when this form closes.
    ''' </summary>
    Private Sub FrmFechamento_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        FrmMenuPrincipal.CartõesAbertasToolStripMenuItem.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Copies the main form's caixa_id, which the print query uses, then reloads open sales through
    ''' Busca_vendas_abertas unless the main form shows the no-open-cash message.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        caixa_id = FrmMenuPrincipal.caixa_id

        ' With no cash session open, the grid is emptied and card entry and refresh are disabled.
        ' This check repeats every tick, and nothing in this handler enables the controls again.
        If FrmMenuPrincipal.Nome_tela = "ERRO 101: Não existe caixa aberto" Then
            Dgv_fechamento.DataSource = Nothing
            Dgv_fechamento.Rows.Clear()
            Dgv_fechamento.Columns.Clear()
            Txt_cartao_cliente.Enabled = False
            Txt_cliente_cartao.Enabled = False
            Btn_atualizar.Enabled = False
            Txt_cartao_cliente.Text = ""
            Txt_cliente_cartao.Text = ""

            Exit Sub
        End If

        Busca_vendas_abertas()

    End Sub

    ''' <summary>
    ''' The cash box and close button follow the payment choice: clearing it disables both along
    ''' with the returned-amount box, and any text enables the first two. The returned-amount box is
    ''' not enabled again here.
    ''' </summary>
    Private Sub CbxPagoFech_TextChanged(sender As Object, e As EventArgs) Handles CbxPagoFech.TextChanged
        If CbxPagoFech.Text = "" Then
            fr_dinheiro_4.Enabled = False
            btn_fechar.Enabled = False
            fr_devolvidas_6.Enabled = False
            Exit Sub
        Else
            fr_dinheiro_4.Enabled = True
            btn_fechar.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Computes the change into troco and fr_troco, and the charged amount into
    ''' TxtValorCartaoCobrado. Blank inputs are first set to zero text, which raises the TextChanged
    ''' handler that called this method. That nested run finds the fields filled and computes
    ''' normally.
    ''' </summary>
    Private Sub Troco_4()
        dinheiro = 0
        If fr_dinheiro_4.Text = "" Then
            fr_dinheiro_4.Text = "0,00"
        End If
        If fr_devolvidas_6.Text = "" Then
            fr_devolvidas_6.Text = "0,00"
        End If

        If fr_tot_ger_4.Text = "" Then
            fr_tot_ger_4.Text = "0,00"
        End If

        If Txt_desc.Text = "" Then
            Txt_desc.Text = "0,00"
        End If
        If fr_devolvidas_6.Text = "" Then
            fr_devolvidas_6.Text = "0"
        End If
        Dim valorDig As Decimal
        ' If the cash or the discount cannot be parsed, the method returns with dinheiro at zero
        ' and troco and both result boxes keeping their previous values. valorDig only receives
        ' the parse result.
        If Not Decimal.TryParse(fr_dinheiro_4.Text, valorDig) OrElse Not Decimal.TryParse(Txt_desc.Text, valorDig) Then
            Exit Sub
        End If

        dinheiro = CDec(fr_dinheiro_4.Text)   'SE O DINHEIRO É MAIOR QE A CONTA ++> TROCO  
        ' The change is (fr_tot_pag - fr_tot_ger) plus cash, discount and returned amounts. With
        ' fr_tot_pag 0, total 100, cash 80, discount 10 and returned 0, troco is -10, which
        ' Situacoa_liente maps to 'A'. Cash 95 gives 5, which maps to 'F' when vale is not
        ' positive.
        fr_tot_ger = CDec(fr_tot_ger_4.Text)

        'TROCO DINHEIRO
        troco = (fr_tot_pag - fr_tot_ger) + (dinheiro + CDec(Txt_desc.Text) + CDec(fr_devolvidas_6.Text))
        ' troco is written without formatting, so 5 shows as "5", not "5,00".
        fr_troco.Text = troco

        ' For tipo_pag 2 and 5 the charged value adds PercenCartao percent of the cash, so 100
        ' with PercenCartao 3 gives 103,00. Other types charge the cash alone.
        If tipo_pag = 2 Or tipo_pag = 5 Then
            TxtValorCartaoCobrado.Text = Format(CDec(fr_dinheiro_4.Text) + (fr_dinheiro_4.Text * (PercenCartao / 100)), "N2")
        Else
            TxtValorCartaoCobrado.Text = Format(CDec(fr_dinheiro_4.Text), "N2")
        End If


    End Sub
    ''' <summary>
    ''' Looks up the card-fee percentage for tipo_pag 2 or 5 in the empresas row of CodigoEmp and
    ''' stores it in PercenCartao. It then shows the cash plus that fee in TxtValorCartaoCobrado.
    ''' For any other tipo_pag the charged box stays at 0 and PercenCartao keeps its old value.
    ''' </summary>
    Private Sub LerPerCatoes()
        TxtValorCartaoCobrado.Text = 0


        Dim cmd As MySqlCommand = connection.CreateCommand ' comando do mysql
        Dim reader As MySqlDataReader = Nothing
        Dim Campo As String = Nothing

        If tipo_pag = 0 Then
            Exit Sub
        End If
        ' Type 2 reads e_taxa_cartaodebi and type 5 reads e_taxa_cartaocred. The column name is
        ' concatenated into the SQL because identifiers cannot be bound as parameters, and it can
        ' only be one of these two literals.
        If tipo_pag = 2 Then
            Campo = "e_taxa_cartaodebi"
        ElseIf tipo_pag = 5 Then
            Campo = "e_taxa_cartaocred"
        End If

        If Campo = Nothing Then
            Exit Sub
        End If
        connection.Close()


        connection.Open()
        cmd.CommandText = "SELECT " & Campo & " FROM empresas WHERE codigo=@codigo"
        cmd.Parameters.AddWithValue("@codigo", CodigoEmp)
        Try
            reader = cmd.ExecuteReader

        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try

        ' When the company row is missing or the column is NULL, PercenCartao stays cleared.
        PercenCartao = Nothing
        If reader.Read() Then
            If Not (IsDBNull(reader(Campo))) Then
                PercenCartao = reader(Campo)

            End If

        End If
        connection.Close()
        TxtValorCartaoCobrado.Text = Format(CDec(fr_dinheiro_4.Text) + (fr_dinheiro_4.Text * (PercenCartao / 100)), "N2")
    End Sub
    ''' <summary>
    ''' Every edit to the discount, returned or cash box recalculates the change. Afterwards the
    ''' "0,00" placeholder that Troco_4 puts in the returned box is swapped for "0", which raises
    ''' this handler again and recalculates once more.
    ''' </summary>
    Private Sub Txt_desc_TextChanged(sender As Object, e As EventArgs) Handles Txt_desc.TextChanged, fr_devolvidas_6.TextChanged, fr_dinheiro_4.TextChanged

        Troco_4()  ' BUSCA TROCO

        If fr_devolvidas_6.Text = "0,00" Then
            fr_devolvidas_6.Text = "0"
        End If
    End Sub


    ''' <summary>
    ''' Draws a tournament receipt for the card in Txt_cartao_cliente and the cash session caixa_id:
    ''' a header, one line per movement, running and final balances, a closing message and the logo.
    ''' HasMorePages is never set, so printing ends after this page. With an empty card box the
    ''' handler returns before drawing, which gives a blank page.
    ''' </summary>
    Private Sub PrintTorneio_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintTorneio.PrintPage
        If Txt_cartao_cliente.Text = "" Then
            Exit Sub
        End If
        numero = Txt_cartao_cliente.Text
        Dim cmd As MySqlCommand = connection.CreateCommand ' comando do mysql
        Dim reader As MySqlDataReader = Nothing
        Dim saldo_tot As Decimal
        saldo_tot = 0

        connection.Close()
        connection.Open()

        ' Returns one row per mo_id in id order, limited to status 'T' on both the material and
        ' the movement.
        cmd.CommandText = "select mo_codmat as Codigo ,ma_nome as Nome ,cast(mo_quantidade as DECIMAL(10,0)) as Quantidade ,mo_valor as Valor,mo_entregue as Entregue, mo_id as Id, mo_tipo_pag ,mo_pago,mo_entrada,mo_rebuy,mo_addon  from movimento,material where mo_codmat = ma_codmat and ma_status = 'T'  and mo_ma_status = 'T' and mo_cartao = @numero and mo_cx_id = @caixa_id group by mo_id order by mo_id"
        cmd.Parameters.AddWithValue("@numero", numero)
        cmd.Parameters.AddWithValue("@caixa_id", caixa_id)
        Try

            reader = cmd.ExecuteReader

        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try


        Dim fim_loop As Integer = 0
        Dim ln As String
        Dim varfont As System.Drawing.Font
        Dim fSize As SizeF
        Dim linha As Integer = 0
        Dim coluna As Integer = 0
        ln = Nothing
        varfont = New Drawing.Font("Tahoma", 12)
        fSize = New SizeF
        linha = 0
        coluna = 0
        linha = 30
        coluna = 100


        ' Date.Now is turned into text using the current culture.
        ln = Date.Now
        fSize = e.Graphics.MeasureString(ln, varfont)
        ' Each line's x is MarginBounds.X plus half of (coluna - text width). With coluna 100 and
        ' a string 60 wide, the text starts 20 units right of the margin; a string 300 wide starts
        ' 100 units left of it. The y value linha starts at 30 and moves down by fixed steps.
        e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
        linha = linha + 20
        coluna = 90
        varfont.Dispose()
        varfont = New Drawing.Font("Tahoma", 12, FontStyle.Bold)
        ln = "CONSUMO TORNEIO"
        fSize = e.Graphics.MeasureString(ln, varfont)
        e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
        linha = linha + 20
        coluna = 90
        varfont.Dispose()
        varfont = New Drawing.Font("Tahoma", 12, FontStyle.Bold)
        ln = FrmMenuPrincipal.Nome_empresa
        fSize = e.Graphics.MeasureString(ln, varfont)
        e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
        linha = linha + 25
        ln = "Cliente: " + numero + " -" + nome
        varfont.Dispose()
        varfont = New Drawing.Font("Tahoma", 12)
        fSize = e.Graphics.MeasureString(ln, varfont)
        e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
        linha = linha + 30

        varfont.Dispose()
        varfont = New Drawing.Font("Tahoma", 12)

        ' The tournament name uses nomemat as it stands on entry; the loop below reassigns nomemat
        ' from each row.
        Dim conta_nome_material As String = ""
        conta_nome_material = nomemat
        ln = "Torneio: " + conta_nome_material
        fSize = e.Graphics.MeasureString(ln, varfont)
        e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
        coluna = 100
        linha = linha + 25
        ' These are declared outside the loop, so a NULL column keeps the value read for the
        ' previous row. The paid amount is reset for each row.
        Dim valor_ As Decimal = 0
        Dim pago_ As Decimal = 0

        Dim TipoPaca As Integer = 0
        Dim Saldo_por_consumo As Decimal = 0

        Dim cod_mat As Integer = 0

        Dim cod_entrada As Integer = 0
        Dim cod_rebuy As Integer = 0
        Dim cod_add As Integer = 0
        ' The loop ends when Read returns False, which also prints the final total, or on a read error.
        While fim_loop = 0

            Try


                If reader.Read() Then


                    If Not (IsDBNull(reader("Codigo"))) Then

                        cod_mat = Convert.ToInt32(CDec(reader("Codigo")))

                    End If

                    If Not (IsDBNull(reader("Valor"))) Then

                        valor_ = reader("Valor")

                    End If

                    ' Each row with a nonzero code adds its Valor to saldo_tot and
                    ' Saldo_por_consumo, and each row subtracts its mo_pago. saldo_tot is
                    ' therefore the amount charged minus the amount paid so far.
                    pago_ = 0
                    If Not (IsDBNull(reader("mo_pago"))) Then

                        pago_ = reader("mo_pago")

                    End If

                    If cod_mat <> 0 Then

                        If Not (IsDBNull(reader("Valor"))) Then


                            saldo_tot = saldo_tot + CDec(reader("Valor"))

                            Saldo_por_consumo = Saldo_por_consumo + CDec(reader("Valor"))

                        End If

                    End If

                    If Not (IsDBNull(reader("Nome"))) Then

                        nomemat = reader("Nome")

                    End If


                    If Not (IsDBNull(reader("mo_entrada"))) Then
                        cod_entrada = reader("mo_entrada")

                    End If


                    If Not (IsDBNull(reader("mo_rebuy"))) Then
                        cod_rebuy = reader("mo_rebuy")

                    End If


                    If Not (IsDBNull(reader("mo_addon"))) Then
                        cod_add = reader("mo_addon")

                    End If

                    If Not (IsDBNull(reader("mo_tipo_pag"))) Then
                        ' mo_tipo_pag is read as text and converted to the Integer TipoPaca, which
                        ' forms the tp_id filter. Tipo_nome_ is then taken from TipoPagSing after
                        ' the BUSCAR_TIPO_PAG_ID call.
                        TipoPaca = CStr(reader("mo_tipo_pag"))

                    End If


                    saldo_tot = saldo_tot - pago_

                    Dim Tipo_nome_ As String
                    Dim tipo_entrada As String = ""
                    Tipo_nome_ = " np"

                    BUSCAR_TIPO_PAG_ID("tp_id=" & TipoPaca & " ")
                    Tipo_nome_ = TipoPagSing

                    ' Later checks win: AddOn replaces Entrada and Rebuy. The entrada and rebuy
                    ' flags together give "Entrada rebuy" even when AddOn is also set. With no
                    ' flag the line is labelled Fechamento.
                    If cod_entrada = 1 Then
                        tipo_entrada = "Entrada"
                    End If
                    If cod_rebuy = 1 Then
                        tipo_entrada = "Rebuy"
                    End If

                    If cod_add = 1 Then
                        tipo_entrada = "AddOn"
                    End If

                    If cod_entrada = 1 And cod_rebuy = 1 Then
                        tipo_entrada = "Entrada rebuy"
                    End If

                    If tipo_entrada = "" Then
                        tipo_entrada = "Fechamento"
                    End If

                    ' A row whose material is named Fechamento prints its paid amount and a SALDO
                    ' subtotal. An entry worth 50 and unpaid, followed by a Fechamento row worth 0
                    ' with 50 paid, prints "Fechamento R$ 50" and "SALDO R$ 0". Other rows print
                    ' their label, value and payment name.
                    If nomemat = "Fechamento" Then

                        valor_ = pago_
                        ln = nomemat & "      R$ " & valor_
                        fSize = e.Graphics.MeasureString(ln, varfont)
                        e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
                        linha = linha + 8
                        ln = "_______________________"
                        fSize = e.Graphics.MeasureString(ln, varfont)
                        e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)

                        linha = linha + 20
                        ln = "SALDO      R$ " & saldo_tot
                        fSize = e.Graphics.MeasureString(ln, varfont)
                        e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
                        linha = linha + 8
                        ln = "_______________________"
                        fSize = e.Graphics.MeasureString(ln, varfont)
                        e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
                        linha = linha + 20

                    Else

                        ln = tipo_entrada & "  R$ " & valor_ & Tipo_nome_
                        fSize = e.Graphics.MeasureString(ln, varfont)
                        e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
                        linha = linha + 30


                    End If


                Else
                    ' After the last row, the total balance is printed and the loop ends; a
                    ' MySqlException skips the total instead.
                    ln = "_______________________"
                    fSize = e.Graphics.MeasureString(ln, varfont)
                    e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
                    linha = linha + 20
                    ln = "SALDO TOTAL      R$ " & saldo_tot
                    fSize = e.Graphics.MeasureString(ln, varfont)
                    e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
                    linha = linha + 8
                    ln = "_______________________"
                    fSize = e.Graphics.MeasureString(ln, varfont)
                    e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
                    linha = linha + 20

                    Exit While

                End If


            Catch myerror As MySqlException


                MsgBox("Error: " & myerror.ToString)
                Exit While


            Finally


            End Try

        End While

        ' The closing message and the logo are drawn even after a read error.
        ln = "Obrigado pela presença"
        varfont.Dispose()
        varfont = New Drawing.Font("Tahoma", 12, FontStyle.Bold)
        fSize = e.Graphics.MeasureString(ln, varfont)
        e.Graphics.DrawString(ln, varfont, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (coluna - fSize.Width)), linha)
        varfont.Dispose()
        linha = linha + 20
        Dim Nomelogo As String = Nothing

        ' The logo path is taken from the current working directory, and Image.FromFile throws if
        ' the file is absent. The path is joined with the system's separator, which the image
        ' loader needs (Mono's does not read Windows paths).
        Nomelogo = System.Environment.CurrentDirectory
        Nomelogo = IO.Path.Combine(Nomelogo, "logo_empresa", "logo_impressão", "logo.png")

        Dim largura_logo As Integer = 75
        Dim alt_logo As Integer = 50
        Using logo As Image = Image.FromFile(Nomelogo)
            ' The logo is drawn at x equal to coluna (100), measured from the page edge rather
            ' than the margin, at 75 by 50 units.
            e.Graphics.DrawImage(logo, coluna, linha, largura_logo, alt_logo)
        End Using

        e.Graphics.Flush()
        ' The connection is closed and then reopened, so it is left open after printing.
        connection.Close()
        connection.Open()
    End Sub
End Class
