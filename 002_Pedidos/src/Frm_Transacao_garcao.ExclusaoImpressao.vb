Imports MySql.Data.MySqlClient
Partial Public Class Frm_Transacao_garcao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A right-click on a cell makes it current before the context menu opens.
    ''' DeletarToolStripMenuItem_Click then acts on that row through CurrentRow. Header clicks give
    ''' a negative index and are ignored.
    ''' </summary>
    Private Sub Dgv_Novo_pedidos_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_Novo_pedidos.CellMouseUp
        'Esta Localização do mouse não pode ser diferente 
        Try
            Select Case e.Button
                Case Windows.Forms.MouseButtons.Right
                    If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                        'e.RowIndex < 0 evita que MouseClic seja clicado quando o mouse esteja acima de um outro obejto como Cabeçalho 
                        'e.ColumnIndex < 0 evita que MouseClic seja clicado quando  o mouse esteja acima de um outro obejto como Cabeçalho 
                        Exit Sub
                    Else
                        Dgv_Novo_pedidos.CurrentCell = Dgv_Novo_pedidos(e.ColumnIndex, e.RowIndex)
                        Exit Select
                    End If
            End Select

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This runs on Leave and on every selection change. Limpar stops it while
    ''' Btn_limpa_cartao_Click is resetting the combo, which would otherwise re-enter the card
    ''' lookup.
    ''' </summary>
    Private Sub Cbo_Nome_Cliente_Leave(sender As Object, e As EventArgs) Handles Cbo_Nome_Cliente.Leave, Cbo_Nome_Cliente.SelectedIndexChanged
        If Limpar = True Then Exit Sub 'Se Btn_limpa_cartao_Click for executado este evento tambem vai ser executuda . Por isto que existe essa linha.
        ' Verifico se Não digitou cartão
        If Trim(Txt_Cartão.Text) = vbNullString Then
            If Cbo_Nome_Cliente.BackColor = Color.White Then
                'Se For Branco Quer dizer que esta vazio e atrelo como padrão a cor branca
            Else
                Cbo_Nome_Cliente.BackColor = Color.White
                'Valendo pode deixar cbo como vazio
            End If
        End If

        'Verifico se Não digitou Cliente
        If Trim(Cbo_Nome_Cliente.Text) <> vbNullString Then
            Try
                Dim Cartao As String
                Dim array0() As String
                ' Entries have the form "nickname-name - number". Splitting on " - " puts the card
                ' number at index 1; for example, "A-N - 12" gives "12". Text without " - " makes
                ' array0(1) throw, and the empty Catch leaves the card untouched.
                array0 = Split(Cbo_Nome_Cliente.Text, " - ")

                Cartao = array0(1)

                ' Setting the text already raises TextChanged, which runs Txt_Cartão_Leave. The
                ' explicit call below runs the lookup a second time.
                Txt_Cartão.Text = Trim(Cartao)

                Txt_Cartão.Focus()
                Txt_Cartão_Leave(sender, e)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click

        ' The label holds the row count set by QtdPedidoAtual, so an empty current order has
        ' nothing to delete.
        If Int(LblQtdPedidoAtual.Text) <= 0 Then Exit Sub
        Dim Mensagem As String
        Dim Titulo As String
        Dim mytype As MsgBoxStyle
        Dim Btn_sim_nao_cancela As Short

        Mensagem = "Excluir o item selecionado na lista.Tem Certeza?"
        ' Converted to MsgBoxStyle, 36 is YesNo (4) plus Question (32), so the reply is either
        ' vbYes or vbNo.
        Titulo = 36
        mytype = Titulo
        Btn_sim_nao_cancela = MsgBox(Mensagem, mytype)

        If Btn_sim_nao_cancela = vbNo Then
            Exit Sub
        End If

        Try
            ' The print grid row is removed first, at the same index, while CurrentRow still
            ' points at the row. This relies on both grids holding the order lines in the same
            ' order.
            If Dgv_Novo_pedidos.CurrentRow.IsNewRow = False Then FrmImprimir.Dgv_Imprimir.Rows.RemoveAt(Dgv_Novo_pedidos.CurrentRow.Index)
            If Dgv_Novo_pedidos.CurrentRow.IsNewRow = False Then Dgv_Novo_pedidos.Rows.Remove(Dgv_Novo_pedidos.CurrentRow)
        Catch ex As Exception
            Exit Sub
        End Try

        Txt_Qtd_material.Text = ""
        Txt_Venda_material.Text = ""
        Lbl_total_venda_material.Text = "0,00"
        Lbl_Total_Novo_pedido.Text = "0,00"
        For i As Integer = 0 To Dgv_Novo_pedidos.RowCount - 1
            ' With a String on the left, VB's += adds the cell as a number, so the label works as
            ' a running sum of column 4. For example, lines of 10,50 and 2,00 give 12,5, which N2
            ' then shows as 12,50.
            Lbl_Total_Novo_pedido.Text += CDec(Dgv_Novo_pedidos.Rows(i).Cells(4).Value)
        Next
        Lbl_Total_Novo_pedido.Text = Format(CDec(Lbl_Total_Novo_pedido.Text), "N2")
        If Dgv_Novo_pedidos.Rows.Count < 1 Then
            Btn_Salvar_novo_pedido.Enabled = False

        Else
            Btn_Salvar_novo_pedido.Enabled = True

        End If

        Txt_Qtd_material.Enabled = False
        Txt_Qtd_material.Text = "0,00"
        Txt_Venda_material.Enabled = False
        Txt_Venda_material.Text = "0,00"

        If Dgv_Novo_pedidos.Rows.Count < 1 Then
            Btn_deletar_no_pedido.Enabled = False
        Else
            Btn_deletar_no_pedido.Enabled = True
        End If

        QtdPedidoAtual()
        QtdMoviemento()
        QtdPedAnterior()
    End Sub

    Private Sub Btn_deletar_noo_pedido_Click(sender As Object, e As EventArgs) Handles Btn_deletar_no_pedido.Click
        Dim Mensagem As String
        Dim Titulo As String
        Dim mytype As MsgBoxStyle
        Dim Btn_sim_nao_cancela As Short

        Mensagem = "Cancelar pedido.Tem Certeza?"
        Titulo = 36
        mytype = Titulo
        Btn_sim_nao_cancela = MsgBox(Mensagem, mytype)

        If Btn_sim_nao_cancela = vbNo Then
            Exit Sub
        End If

        ' Both grids are emptied together so the print grid holds no lines of the cancelled order.
        Dgv_Novo_pedidos.Rows.Clear()
        FrmImprimir.Dgv_Imprimir.Rows.Clear()

        Txt_Qtd_material.Text = ""
        Txt_Venda_material.Text = ""
        Lbl_total_venda_material.Text = "0,00"
        Lbl_Total_Novo_pedido.Text = "0,00"

        ' After the clear the grid has no rows, so this loop adds nothing and the total stays
        ' 0,00.
        For i As Integer = 0 To Dgv_Novo_pedidos.RowCount - 1
            Lbl_Total_Novo_pedido.Text += CDec(Dgv_Novo_pedidos.Rows(i).Cells(4).Value)
        Next
        Lbl_Total_Novo_pedido.Text = Format(CDec(Lbl_Total_Novo_pedido.Text), "N2")

        Try         'Quando nao existe linhaa é gerado uma exception 
            Dgv_Novo_pedidos.Rows.Clear()
        Catch ex As Exception
        End Try
        Btn_Salvar_novo_pedido.Enabled = False

        Txt_Qtd_material.Enabled = False
        Txt_Qtd_material.Text = "0,00"
        Txt_Venda_material.Enabled = False
        Txt_Venda_material.Text = "0,00"

        Btn_deletar_no_pedido.Enabled = False

        QtdPedidoAtual()
        QtdMoviemento()
        QtdPedAnterior()
    End Sub

    Private Sub Btn_limpa_cartao_Click(sender As Object, e As EventArgs) Handles Btn_limpa_cartao.Click
        ' Limpar is raised before the card is cleared so Cbo_Nome_Cliente_Leave ignores the combo
        ' changes below. It is lowered only at the end.
        Limpar = True
        Txt_Cartão.Text = ""
        ' Clearing the text already ran Txt_Cartão_Leave through TextChanged. This call repeats
        ' the reset of the empty-card branch.
        Txt_Cartão_Leave(sender, e)
        Buscar_cliente()
        If Trim(Cbo_Nome_Cliente.Text) <> vbNullString Then
            Cbo_Nome_Cliente.Text = vbNullString
        End If

        Txt_Cartão.Text = ""
        Cbo_Nome_Cliente.Text = ""
        Cbo_Nome_Cliente.Focus()

        QtdPedAnterior()
        QtdMoviemento()
        Limpar = False
    End Sub


    Private Sub Buscar_cliente()

        ' Items.Clear is used only when the combo is not data-bound. A bound combo is reset by
        ' giving it a new DataSource below.
        If Cbo_Nome_Cliente.DataSource Is Nothing Then
            Cbo_Nome_Cliente.DataSource = Nothing
            Cbo_Nome_Cliente.Items.Clear()
        Else

        End If
        If Cbo_Nome_Cliente.BackColor <> Color.White Then Cbo_Nome_Cliente.BackColor = Color.White

        Dim sql As String = Nothing
        Dim tabela As New DataTable
        Try
            Dim Mycommand As MySqlCommand = connection.CreateCommand
            connection.Close()
            connection.Open()
            ' This builds the same Cliente text as Ler_cartão, for every card of the open register
            ' (caixa_id), so that Cbo_Nome_Cliente_Leave can split the card number back out.
            sql = "select if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome,' - ',ca_numero) ,concat (cl_nome,' - ',ca_numero)) as Cliente " & _
            "  from cartao,cliente where  ca_cpf = cl_cpf and ca_cx_id = " & caixa_id & _
            "  order by ca_numero"
            Mycommand.CommandType = CommandType.Text
            Mycommand.CommandText = sql
            tabela.Load(Mycommand.ExecuteReader)

            With Cbo_Nome_Cliente
                .DataSource = tabela.DefaultView
                .DisplayMember = "Cliente"
                .ValueMember = "Cliente"
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = ""

            End With
        Catch ex As Exception
            Exit Sub

        End Try
        connection.Close()
        ' The list is opened at once so the waiter can pick a client right after clearing.
        Cbo_Nome_Cliente.DroppedDown = True

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Both forms become fully visible on the first tick. The timer then turns itself off, so
        ' this runs once after Load enables it.
        Me.Opacity = 100
        Frm_cartao_touch.Opacity = 100
        Timer1.Enabled = False
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If Txt_Cartão.Text = "" Then Exit Sub
        ' id is reset to 0 by every card change. It is set only by a right-click on a row of
        ' DgvPedidosAnteriores, so a row must be chosen that way first.
        If id = "0" Then
            MsgBox("Por favor selecionado o caixa id que quer eliminar ", MsgBoxStyle.Critical, "ERRO")
            Exit Sub
        End If

        Dim Linha As Integer
        Dim Nome_produto As String = Nothing
        Linha = DgvPedidosAnteriores.CurrentCell.RowIndex
        Nome_produto = DgvPedidosAnteriores.Rows.Item(Linha).Cells("Produto(s)").Value
        id = DgvPedidosAnteriores.Rows.Item(Linha).Cells("Id").Value

        Dim Cliente As String
        Dim array0() As String
        ' Only the text before "Cta" is kept for the confirmation message. The card number is then
        ' appended after a '-'.
        array0 = Split(Cbo_Nome_Cliente.Text, "Cta")
        Cliente = array0(0)

        Cliente = Cliente & "-" & Txt_Cartão.Text
        Dim Mensagem As String
        Dim Titulo As String
        Dim mytype As MsgBoxStyle
        Dim Btn_sim_nao_cancela As Short

        Mensagem = "Excluir a compra do produto : " & Nome_produto & " do cliente : " & Cliente & " Tem Certeza?"
        Titulo = 36
        mytype = Titulo
        Btn_sim_nao_cancela = MsgBox(Mensagem, mytype)

        If Btn_sim_nao_cancela = vbNo Then
            Exit Sub
        End If
        Dim Mycommand As MySqlCommand = connection.CreateCommand
        Dim MyReader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        'Excluindo do banco
        Mycommand.CommandText = ("delete FROM movimento where mo_id = " & id & ";")
        Try
            MyReader = Mycommand.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        connection.Close()
        ' Rerunning the card lookup reloads the client's earlier orders without the deleted line,
        ' before the counters are refreshed.
        Txt_Cartão_Leave(sender, e)
        Busca_vendas_abertas_cliente()

        QtdPedidoAtual()
        QtdMoviemento()
        QtdPedAnterior()

    End Sub

    Private Sub CboGarcom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboGarcom.SelectedIndexChanged

        ' The text is "nickname - id", so the last piece after '-' is the id, still with its
        ' leading space. For example, "Ana - 7" gives " 7". A '-' inside the nickname does not
        ' change the result.
        mo_numero_garcom = Split(CboGarcom.Text, "-").Last()
        Buscar_caixa()
        Busca_vendas_abertas()
        FrmImprimir.BuscarImpresoras()
        QtdPedidoAtual()
        QtdMoviemento()
        QtdPedAnterior()
        ' Switching waiter ends by clearing the card and client, so no card stays selected under
        ' the new waiter.
        Btn_limpa_cartao_Click(sender, e)
    End Sub

    Private Sub DataGridView5_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvPedidosAnteriores.CellMouseUp
        'Esta Localização do mouse não pode ser diferente 
        Try
            Select Case e.Button
                Case Windows.Forms.MouseButtons.Right
                    ' id is read before the index check. On a header, Rows(-1) throws, the Catch
                    ' absorbs it, and id keeps its earlier value.
                    id = CStr(DgvPedidosAnteriores.Rows(e.RowIndex).Cells("Id").Value)
                    If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                        'e.RowIndex < 0 evita que MouseClic seja clicado quando o mouse esteja acima de um outro obejto como Cabeçalho 
                        'e.ColumnIndex < 0 evita que MouseClic seja clicado quando  o mouse esteja acima de um outro obejto como Cabeçalho 
                        Exit Sub
                    Else
                        DgvPedidosAnteriores.CurrentCell = DgvPedidosAnteriores(e.ColumnIndex, e.RowIndex)
                        Exit Select
                    End If
            End Select

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Txt_Cartão_MouseClick(sender As Object, e As MouseEventArgs) Handles Txt_Cartão.MouseClick
        ' e_touch comes from the empresas row read at login. Only when it is 1 does a click open
        ' the on-screen keypad.
        If Frm_Logim_garcom.e_touch = 1 Then
            ' Only one of the Digit_ flags is 1 while the keypad is open, which shows which field
            ' it is editing. Close first because ShowDialog cannot be called on a form that is
            ' already visible.
            Digit_cartao = 1
            Frm_cartao_touch.Close()
            Frm_cartao_touch.ShowDialog()
            Digit_cartao = 0
        End If
    End Sub

    Private Sub Txt_Qtd_material_MouseClick(sender As Object, e As MouseEventArgs) Handles Txt_Qtd_material.MouseClick
        If Frm_Logim_garcom.e_touch = 1 Then
            Digit_Qtd_material = 1
            Frm_cartao_touch.Close()
            Frm_cartao_touch.ShowDialog()
            Digit_Qtd_material = 0
        End If
    End Sub

    Private Sub Txt_Venda_material_MouseClick(sender As Object, e As MouseEventArgs) Handles Txt_Venda_material.MouseClick
        If Frm_Logim_garcom.e_touch = 1 Then
            Digit_preco = 1
            Frm_cartao_touch.Close()
            Frm_cartao_touch.ShowDialog()
            ' After the keypad closes, the typed price is reformatted with two decimals.
            Txt_Venda_material.Text = Format(CDec(Txt_Venda_material.Text), "N2")
            Digit_preco = 0
        End If

    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        'Detalhe : Se  nao limpar a Dgv_imprimir ( FrmImprimir.Dgv_Imprimir.Rows.Clear()) ele nao imprime produtos do pedido anterior e nem do atual 

        If Int(LblQtdRegistroPedAnteriores.Text) <= 0 Then Exit Sub

        Dim Produto As String = Nothing
        Dim Qtd As Integer = 0
        Dim _Preco As Decimal = Nothing
        Dim Total As Decimal = Nothing
        ' This reprints earlier orders. The print grid is refilled from DgvPedidosAnteriores, one
        ' line per row, each with the printer found for its product.
        Imp_endere_red = Nothing
        ' The print grid also holds the lines of the order being made: kept aside and put back after the reprint.
        Dim LinhasPedidoAtual = FrmImprimir.Dgv_Imprimir.Rows.Cast(Of DataGridViewRow).Select(Function(Linha) Linha.Cells.Cast(Of DataGridViewCell).Select(Function(Celula) Celula.Value).ToArray()).ToList()

        Try
            FrmImprimir.Dgv_Imprimir.Rows.Clear()
        Catch ex As Exception
        End Try

        For i As Integer = 0 To DgvPedidosAnteriores.RowCount - 1
            ma_codmat = DgvPedidosAnteriores.Rows(i).Cells("Codigo").Value
            Produto = DgvPedidosAnteriores.Rows(i).Cells("Produto(s)").Value
            Qtd = DgvPedidosAnteriores.Rows(i).Cells("Qtd.").Value
            _Preco = DgvPedidosAnteriores.Rows(i).Cells("Preço R$").Value
            Total = DgvPedidosAnteriores.Rows(i).Cells("Total R$").Value
            ' Cleared before each lookup so a row with no related printer does not keep the
            ' previous row's printer.
            Imp_endere_red = Nothing
            BuscarImpresoraRelacionada()

            FrmImprimir.Dgv_Imprimir.Rows.Add(ma_codmat, Produto, Qtd, _Preco, Total, Imp_endere_red)

        Next
        ImprimirAnterior = True
        ' ShowDialog blocks until the print form closes. Only then are the reprint lines cleared
        ' and the saved lines of the current order put back.
        FrmImprimir.ShowDialog()
        FrmImprimir.Dgv_Imprimir.Rows.Clear()
        For Each Linha In LinhasPedidoAtual
            FrmImprimir.Dgv_Imprimir.Rows.Add(Linha)
        Next

    End Sub

    Sub LerTodosGarcom()
        Dim Sql As String = Nothing
        'Chamando o comado mysql
        Dim Mycommand As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()

        ' Each item reads "nickname - id", the format that Entrar_garcom writes into
        ' CboGarcom.Text and that CboGarcom_SelectedIndexChanged splits.
        Sql = "SELECT CONCAT(fc_apelido,' - ',fc_id) AS Garcom FROM func_garcom"
        Mycommand.CommandType = CommandType.Text
        Mycommand.CommandText = Sql
        Dim Data As New DataTable

        Try
            Data.Load(Mycommand.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        'Preenchendo o combobox com todos os garçons
        With CboGarcom
            .DisplayMember = "Garcom"
            .DataSource = Data.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With

        'Fecha a conexão e libera recursos
        Mycommand.Dispose()
        Mycommand = Nothing
        connection.Close()

    End Sub
End Class
