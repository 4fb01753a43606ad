' Applies a configurable sales surcharge and debit or credit card fee percentages, read from the
' company's row in the empresas table, to the amounts shown in this form's text boxes. It also
' loads payment types into CbxPagoFech, looks up a product's printer address and prints a one-item
' bar consumption slip. Results pass between methods through shared fields such as Taxa,
' TotalApagar, ValorTaxa, tipo_pag and PercenCartao. Each query closes and reopens its shared
' connection. Order matters: SelectTipoPagoFechamento must set tipo_pag before LerPerCatoes picks
' the fee column, and LerValorTaxa must refresh Taxa before the surcharge is computed.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient

Partial Public Class FrmVendasBar
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' On leaving the customer box, copies the card number from its text into fr_cartao_cliente and
    ''' runs that box's Leave logic. When the text has no "  -  " separator, index 1 throws and the
    ''' empty catch leaves the card box unchanged.
    ''' </summary>
    Private Sub Fr_cliente_cartao_Leave(sender As Object, e As EventArgs) Handles fr_cliente_cartao.Leave
        Timers_false()
        ' An empty card number greys the customer box.
        If Trim(fr_cartao_cliente.Text) = Nothing Then
            If Not fr_cliente_cartao.BackColor = Color.LightGray Then fr_cliente_cartao.BackColor = Color.LightGray
        End If

        If Trim(fr_cliente_cartao.Text) <> Nothing Then
            Try
                ' For example, "ANA  -  123" splits into "ANA" and "123", so the card box receives
                ' "123".
                Dim splt As String = Split(fr_cliente_cartao.Text, "  -  ")(1)
                fr_cartao_cliente.Text = Trim(splt)
                fr_cartao_cliente.Focus()
                Fr_cartao_cliente_Leave(sender, e)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Selecting all on click lets typing replace the whole amount.
    ''' </summary>
    Private Sub Fr_dinheiro_4_Click(sender As Object, e As EventArgs) Handles fr_dinheiro_4.Click
        fr_dinheiro_4.SelectAll()
    End Sub

    Private Sub Txt_desc_Click(sender As Object, e As EventArgs) Handles Txt_desc.Click
        Txt_desc.SelectAll()
    End Sub

    ''' <summary>
    ''' FrmCaixaDia.MODULO_CAIXA_DIA is assigned before ShowDialog, which blocks until the dialog
    ''' closes.
    ''' </summary>
    Private Sub BtnRelatorio_Click(sender As Object, e As EventArgs) Handles BtnRelatorio.Click
        Format_Rows_4()
        FrmCaixaDia.MODULO_CAIXA_DIA = "M"
        FrmCaixaDia.ShowDialog()
    End Sub

    ''' <summary>
    ''' Taxa is reset to 0 only after the query succeeds, so a missing row or NULL column gives 0. A
    ''' failed query exits earlier and keeps the previous Taxa.
    ''' </summary>
    Public Sub LerValorTaxa()
        Dim reader As MySqlDataReader = Nothing
        Dim cmd As MySqlCommand = connection.CreateCommand()
        ' Closing before opening stops Open from failing when another method left the shared
        ' connection open.
        connection.Close()
        connection.Open()
        cmd.CommandText = "SELECT * FROM empresas WHERE codigo=@codigo"
        cmd.Parameters.AddWithValue("@codigo", FrmAccessoSist.codigo_empresa)

        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        Taxa = 0
        If reader.Read Then
            If Not IsDBNull(reader("e_vendataxa")) Then
                ' The value is converted through its string form, so parsing follows the current
                ' culture.
                Taxa = CDec(CStr(reader("e_vendataxa")))
            End If
        End If
        connection.Close()
    End Sub

    ''' <summary>
    ''' Recomputes the amount due each time the surcharge box is toggled, starting from a fresh
    ''' Taxa.
    ''' </summary>
    Private Sub Chk_Pagataxa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Pagataxa.CheckedChanged
        If fr_dinheiro_4.Text = Nothing Then fr_dinheiro_4.Text = "0,00"
        LerValorTaxa()

        TotalApagar = 0

        ' With no rate configured, the warning appears only when the box was being checked.
        ' Setting Checked to False raises this handler again, and that call exits silently through
        ' this same branch.
        If Taxa = 0 Then
            If chk_Pagataxa.Checked = True Then MsgBox("Favor configurar % da taxa antes.", MsgBoxStyle.Critical)
            chk_Pagataxa.Checked = False
            Exit Sub
        End If


        ' ValorTaxa is rounded to two decimals. For example, total 50 with Taxa 10 gives 5,00, and
        ' when the box is checked TotalApagar becomes 55.
        ValorTaxa = Format(total * Taxa / 100, "N2")
        If chk_Pagataxa.Checked = True Then
            TotalApagar = total + ValorTaxa
            chk_Pagataxa.Text = "Taxa: " & Taxa & "%"
        Else
            chk_Pagataxa.Text = "Taxa"
            TotalApagar = Format(total, "N2")
        End If

        fr_tot_ger_4.Text = Format(TotalApagar, "N2")
        fr_dinheiro_4.Text = "0,00"

        ' The cash box is zero when Troco_4 runs. The negated value left in fr_troco_4 then
        ' becomes the cash amount, so a shown change of -55,00 puts 55 in the cash box.
        Troco_4()
        fr_dinheiro_4.Text = -CDec(fr_troco_4.Text)

    End Sub

    ''' <summary>
    ''' The customer box is cleared only when a card number is present. Focus then returns to it.
    ''' </summary>
    Private Sub Btn_limpa_cartao_Click(sender As Object, e As EventArgs) Handles Btn_limpa_cartao.Click
        Buscar_cliente()
        If Trim(fr_cartao_cliente.Text) <> Nothing Then
            fr_cliente_cartao.Text = Nothing
        End If
        fr_cliente_cartao.Focus()
    End Sub

    ''' <summary>
    ''' If a card number is already filled, the method exits early and Passar stays True. Otherwise
    ''' Buscar_cliente runs with Passar True, and Passar is reset afterwards.
    ''' </summary>
    Private Sub Fr_cliente_cartao_MouseClick(sender As Object, e As MouseEventArgs) Handles fr_cliente_cartao.MouseClick
        Timers_false()
        Passar = True
        If Trim(fr_cartao_cliente.Text) <> Nothing Then
            Exit Sub
        End If
        Buscar_cliente()
        Passar = False
    End Sub

    Private Sub BtnListaCliente_Click(sender As Object, e As EventArgs)
        Buscar_cliente()
        fr_cliente_cartao.Focus()
    End Sub

    Private Sub Fr_cliente_cartao_MouseUp(sender As Object, e As MouseEventArgs) Handles fr_cliente_cartao.MouseUp
        Timers_false()
    End Sub


    ''' <summary>
    ''' Prints a slip for the single item in the card entry boxes. A header is drawn only when
    ''' AtualPage is 0. cdx is the vertical position and cdy is a width used to centre text.
    ''' </summary>
    Private Sub PrintQuandoConfirmar_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintQuandoConfirmar.PrintPage
        '''''''''''''''''''''
        ''' Imprimir Barr ''''
        '''''''''''''''''''''

        If fr_cartao_cliente.Text = " " Or fr_cartao_cliente.Text = "0" Then
            MsgBox("Numero Cartão não pode ser zero ou branco", vbInformation, "ERRO")
            fr_cartao_cliente.Focus()
            Exit Sub
        End If

        numero = fr_cartao_cliente.Text
        Dim linha As Integer = 0
        Dim Text As String = Nothing

        ' An empty card number prints nothing. Only " " and "0" get the message above.
        If numero = "" Then
            Exit Sub
        End If

        Dim SizeImpBar As New Font("Arial", 12)
        Dim size As SizeF

        Dim cdx As Integer = 0
        Dim cdy As Integer = 0


        cdx = 30
        cdy = 100

        Dim LinhaImprimir As Single = 0
        Dim altura1 As Single = 0
        Dim i As Integer = 0
        Dim MaxLine As Integer = 0

        Dim fonte As Font = New Font("Arial", 9, FontStyle.Bold)
        Dim lestado As Font = New Font("Arial", 15, FontStyle.Bold)
        Dim lcliente As Font = New Font("Arial", 12, FontStyle.Bold)
        Dim Fonte7 As Font = New Font("Arial", 8)
        Dim Normal As Font = New Font("Arial", 9)


        Dim leftMargin As Single = e.MarginBounds.Left
        Dim topMargin As Single = e.MarginBounds.Top + 50 'Da parte de cima do papel Pagina
        Dim rightMargin As Single = e.MarginBounds.Right
        Dim bottomMargin As Single = e.MarginBounds.Bottom
        Dim pen As New Pen(Color.Black, 1)


        If AtualPage = 0 Then

            Text = Date.Now
            size = e.Graphics.MeasureString(Text, SizeImpBar)
            ' The x position is MarginBounds.X + 0.5 * (cdy - text width). With cdy 90 and a text
            ' 150 wide, the text starts 30 left of the margin.
            e.Graphics.DrawString(Text, SizeImpBar, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (cdy - size.Width)), cdx)
            cdx += 20 ' Pula uma linha
            cdy = 90 'Deixa em branco em cima ( Ex: Marca do Papel)
            SizeImpBar.Dispose()
            SizeImpBar = New Font("Arial", 12, FontStyle.Bold)
            Text = "CONSUMO BAR"
            size = e.Graphics.MeasureString(Text, SizeImpBar)
            e.Graphics.DrawString(Text, SizeImpBar, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (cdy - size.Width)), cdx)

            cdx += 20 ' Pula uma linha
            cdy = 90 'Deixa em branco em cima ( Ex: Marca do Papel)
            SizeImpBar.Dispose()
            SizeImpBar = New Font("Arial", 12, FontStyle.Bold)
            Text = FrmMenuPrincipal.Nome_empresa
            size = e.Graphics.MeasureString(Text, SizeImpBar)
            e.Graphics.DrawString(Text, SizeImpBar, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (cdy - size.Width)), cdx)

            cdx += 30 ' Pula uma linha
            Text = "Cliente: " & numero & " -" & nome
            SizeImpBar.Dispose()
            SizeImpBar = New Font("Tahoma", 10)
            size = e.Graphics.MeasureString(Text, SizeImpBar)
            e.Graphics.DrawString(Text, SizeImpBar, Brushes.Black, e.MarginBounds.X + CInt(0.5 * (cdy - size.Width)), cdx)

            cdx += 30

            e.Graphics.DrawString("Qtd.", fonte, Brushes.Black, leftMargin - 70, cdx, New StringFormat)
            e.Graphics.DrawString("Produto(s)", fonte, Brushes.Black, leftMargin - 40, cdx, New StringFormat)
            e.Graphics.DrawString("Valor R$", fonte, Brushes.Black, leftMargin + 100, cdx, New StringFormat)
            cdx += 20
        Else
            'CONTINUACAO DE IMPRESSAO
            topMargin = cdx
        End If

        LinhaImprimir = CInt(e.MarginBounds.Height / Normal.GetHeight(e.Graphics) - 9) 'EXISTENCIA DE NUMERO DE LINHAS EM UMA PAGINA (VERTICALMENTE)

        ' Only the part of the product description before the first "-" is printed.
        nomemat = Split(fr_nome_mat_cartao.Text, "-")(0)
        Dim quantidade As Integer = fr_quantidade_cartao.Text
        Dim valor As Decimal = fr_venda_cartao.Text
        Dim subtotal As Decimal = CDec(fr_quantidade_cartao.Text) * CDec(fr_venda_cartao.Text)
        cdx = cdx + 10
        e.Graphics.DrawString(quantidade.ToString, Normal, Brushes.Black, leftMargin - 70, cdx, New StringFormat)
        Try
            ' Substring throws for names shorter than 15 characters, and the catch then prints the
            ' whole name. Longer names are cut to 15 characters.
            e.Graphics.DrawString(nomemat.Substring(0, 15), Normal, Brushes.Black, leftMargin - 40, cdx, New StringFormat)
        Catch ex As Exception
            e.Graphics.DrawString(nomemat, Normal, Brushes.Black, leftMargin - 40, cdx, New StringFormat)
        End Try
        e.Graphics.DrawString("R$ " & valor.ToString, Normal, Brushes.Black, leftMargin + 100, cdx, New StringFormat)
        ' The slip is always a single page.
        e.HasMorePages = False
        fonte.Dispose()
        lestado.Dispose()
        lcliente.Dispose()
        Fonte7.Dispose()
        Normal.Dispose()
        pen.Dispose()
        SizeImpBar.Dispose()
    End Sub


    ''' <summary>
    ''' Finds the printer address linked to product codmat, going through its product group, and
    ''' only for products with status 'M'. Imp_endere_red changes only when a row with a non-NULL
    ''' address is found. Otherwise it keeps its previous value.
    ''' </summary>
    Private Sub BuscarImpresoraRelacionada() 'PEGA O ENDIPR DA IMPRESSA ESCOLHIDA 
        Dim cmdimp As MySqlCommand = connection4.CreateCommand()
        Dim readerimp As MySqlDataReader = Nothing
        connection4.Close()
        connection4.Open()
        cmdimp.CommandText = " Select concat(imp_nome,' (',Imp_endere_red,')',' - ',imp_codigo) as impressora,Imp_endere_red from material Left Join grupo_produtos ON gr_codigo=ma_grupo Left Join impressora ON imp_codigo=gr_imp_codigo WHERE ma_codmat = @codmat And ma_status='M'"
        cmdimp.Parameters.AddWithValue("@codmat", codmat)

        Try
            ' Only MySqlException is caught here. Other exceptions from ExecuteReader are not
            ' handled in this method.
            readerimp = cmdimp.ExecuteReader()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.ToString())
            connection4.Close()
            Exit Sub
        End Try
        If readerimp.Read Then
            If Not IsDBNull(readerimp("Imp_endere_red")) Then
                Imp_endere_red = CStr(readerimp("Imp_endere_red"))
            End If
        End If
        connection4.Close()
    End Sub

    ''' <summary>
    ''' Loads the payment types returned by SelectQueryTipoCbo into CbxPagoFech. The description
    ''' serves as both display and value because SelectTipoPagoFechamento looks up the type by its
    ''' description text.
    ''' </summary>
    Private Sub BuscarTipoPag()
        Dim dt As New DataTable
        Try
            Dim cmd As MySqlCommand = connection1.CreateCommand()


            connection1.Close()
            connection1.Open()
            cmd.CommandType = CommandType.Text

            cmd.CommandText = SelectQueryTipoCbo
            Try
                dt.Load(cmd.ExecuteReader)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                connection1.Close()
                Exit Sub

            End Try


            ' The extra empty row gives the list a blank choice. Clearing Text below leaves
            ' nothing selected at start.
            dt.Rows.Add("")

            With CbxPagoFech
                .DataSource = dt.DefaultView
                .DisplayMember = "tp_descricao"
                .ValueMember = "tp_descricao"
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = Nothing
            End With
            cmd.Dispose()
            cmd = Nothing
            ''ate aqui carregando o cmbo tipo de pagamento
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection1.Close()
            Exit Sub
        End Try

        connection1.Close()
    End Sub

    ''' <summary>
    ''' Calculates the card fee on the cash amount. tipo_pag 2 reads the debit rate and 5 the credit
    ''' rate. Any other type exits with the fee box left at 0 from the first line.
    ''' </summary>
    Private Sub LerPerCatoes()
        TxtValorCartaoCobrado.Text = 0

        Dim cmd As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        Dim Coluna As String = Nothing
        If tipo_pag = 0 Then
            Exit Sub
        ElseIf tipo_pag = 2 Then 'CARTAO DEBITO
            Coluna = "e_taxa_cartaodebi"
        ElseIf tipo_pag = 5 Then 'CARTAO CREDITO
            Coluna = "e_taxa_cartaocred"

        End If
        If Coluna = Nothing Then
            Exit Sub
        End If
        connection.Close()
        connection.Open()
        ' The column name is concatenated, but it can only be one of the two literals chosen
        ' above.
        cmd.CommandText = "SELECT " & Coluna & " FROM empresas WHERE codigo=@codigo"
        ' The company code comes from CodigoEmp, while LerValorTaxa uses
        ' FrmAccessoSist.codigo_empresa.
        cmd.Parameters.AddWithValue("@codigo", CodigoEmp)

        Try
            reader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Exit Sub
        End Try
        PercenCartao = 0
        If reader.Read Then
            If Not IsDBNull(reader(Coluna)) Then
                PercenCartao = CDec(reader(Coluna))
            End If
        End If
        connection.Close()

        ' For example, cash 100 at a 3% rate gives a fee of 3.
        TxtValorCartaoCobrado.Text = CDbl(fr_dinheiro_4.Text) * (PercenCartao / 100)
    End Sub

    Private Sub SelectTipoPagoFechamento()

        ' tipo_pag and the fee are zeroed before the lookup, so an unmatched description leaves no
        ' card fee.
        TxtValorCartaoCobrado.Text = 0
        tipo_pag = 0
        ' Backslashes are doubled and single quotes are doubled so the description fits inside the
        ' quoted filter passed to BUSCAR_TIPO_PAG_ID. Its result in TipoPagID becomes tipo_pag.
        BUSCAR_TIPO_PAG_ID("tp_descricao='" & Replace(Replace(CbxPagoFech.Text, "\", "\\"), "'", "''") & "'")
        tipo_pag = TipoPagID

        LerPerCatoes()
    End Sub
    Private Sub CbxPagoFech_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxPagoFech.SelectedIndexChanged
        SelectTipoPagoFechamento()
        ' The cash box's TextChanged logic is called directly so values that depend on the cash
        ' amount are recalculated after the fee changes.
        Fr_dinheiro_4_TextChanged(sender, e)
    End Sub

    Private Sub BtnCaixaGeral_Click(sender As Object, e As EventArgs) Handles BtnCaixaGeral.Click
        FrmCaixaGeral.ShowDialog()
    End Sub

    ''' <summary>
    ''' Applies a percentage discount to the card fee and writes the remainder as the cash amount.
    ''' For example, fee 10 and 20% give Txt_desc 2 and a cash amount of 8. The percentage box is
    ''' then reset to 0.
    ''' </summary>
    Private Sub tx_desc_Leave(sender As Object, e As EventArgs) Handles tx_desc.Leave
        Txt_desc.Text = CDbl(TxtValorCartaoCobrado.Text) * (CDbl(tx_desc.Text) / 100)
        fr_dinheiro_4.Text = CDbl(TxtValorCartaoCobrado.Text) - CDbl(Txt_desc.Text)
        tx_desc.Text = 0
    End Sub
End Class
