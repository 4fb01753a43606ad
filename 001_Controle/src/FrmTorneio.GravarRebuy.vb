' Records a tournament chip purchase for a player's card as a row in the movimento table or, when
' altera_torneio is not 0, updates the payment and delivery fields of an existing row chosen by
' id. Grava_torneiorebuy reads the card and material text boxes and derives the material code. It
' then prices the chosen purchase type, picks the payment status and runs the entry, rebuy and
' add-on limit checks before writing, and every step shares form-level fields and one connection
' that each query here closes and reopens first. Ultima_colocacao works out the next finishing
' position to assign, and BuscarQtdSeleccionado gathers the grid rows whose placement cell is
' selected.
Imports MySql.Data.MySqlClient
Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    '#################################################################################################################################################
    Private Sub Grava_torneiorebuy()
        ' The card number must be non-blank on entry, even though it is reloaded from
        ' Fr_cartao_cliente_5 a few steps later; a blank value stops with a message before any
        ' field is reset.
        If Trim(numero) = vbNullString Then
            MsgBox("numero esta em branco", MsgBoxStyle.Information, "ERROR")
            Exit Sub
        Else
            Dim myCmd As MySqlCommand = connection.CreateCommand()
            Dim myReader As MySqlDataReader = Nothing
            Dim nome_material As String = Nothing
            Dim cod_material As String = Nothing
            Dim saida As Integer = 0
            'dinheiro_fichas, cartao_fichas, vale_fichas, tipo_pag, var_pag,entregue,
            dinheiro_fichas = 0
            ' Payment fields restart at zero on each call so the tipo_pag branches below decide
            ' them afresh; mo_status starts at "A", which is the value written when no payment
            ' form is found.
            cartao_fichas = 0
            vale_fichas = 0
            tipo_pag = 0
            valor_pag = 0
            var_pag = 0
            mo_status = "A"
            ' From here the card and material come from the form's text boxes; an empty material
            ' name, or one failing the length check below, ends the call without a message.
            numero = Fr_cartao_cliente_5.Text
            nome_material = fr_nome_mat_cartao_5.Text
            'colocação não pode ser incluido, porque tem que validar primeiro  
            If Trim(nome_material) = vbNullString Then Exit Sub

            If nome_material.Length.ToString < 5 Then
                Exit Sub

            Else
                '3-R- $ 1.- SNG PLUS 200
                '6-S- $ 102.- FREEBIE SNG FINAIS

                cod_material = Mid(nome_material,
                Microsoft.VisualBasic.InStrRev(nome_material, "-") + 2, Len(nome_material))  'codigo or nome do  meterial saida
                ' The code is taken from two characters after the last dash, which skips the
                ' separator and one following character. "A- 17" gives InStr = 2 and a start of 4,
                ' so the code is "17".
                If Trim(cod_material) = vbNullString Then Exit Sub

                ' The code must start with a digit from 1 to 9, so "17" passes while "0x" or "AB"
                ' fails; on failure the material box is emptied and refocused for a new entry, and
                ' nothing is written.
                If "123456789".Contains(cod_material.Substring(0, 1)) Then
                    codmat = Mid(nome_material, Microsoft.VisualBasic.InStrRev(nome_material, "-") + 2, Len(nome_material))
                Else
                    If Trim(fr_nome_mat_cartao_5.Text) <> vbNullString Then
                        fr_nome_mat_cartao_5.Text = vbNullString
                    End If

                    fr_nome_mat_cartao_5.Focus()
                    Exit Sub
                End If
            End If
            ' codmat goes straight into the insert text later, so the extracted code has to
            ' convert to an integer here or CInt raises an exception.
            codmat = CInt(cod_material)
            'Ler fichas_torneio para saber se ja nao foi entregue
            'codigo necesario mais rebuy e torneio id
            Ler_torneio()

            'VALIDACAO SÓ POR CODIGO DO MATERIAL SENÃO DEVE SER A SAIDA DO MATERIAL ;0 ENTRADA, 1 SAIDA
            saida = 1
            '-------------------------------------------------------------------validacao Ao For-----------------------------
            Ver_cpf_5()
            ' venda_bruta counts how many purchase-type branches below match. The *_ja counters
            ' are zeroed so the limit checks later read only what Ver_quant_tipo sets for this
            ' card, and the *_grava flags become the mo_entrada, mo_rebuy and mo_addon columns of
            ' the insert.
            Dim venda_bruta As Integer = 0
            entrada_ja = 0
            rebuy_ja = 0
            addon_ja = 0
            entrada_grava = 0
            rebuy_grava = 0
            addon_grava = 0
            ' Each type branch sets which movimento flags are written, the name nome_tipo and the
            ' sale price venda; for a plain entry, valdesc is taken off valor_entrada_10 only in
            ' the branch where the current date text compares below datadesc.
            If CbxTipoCompra.Text = "entrada" Then
                entrada_grava = 1
                nome_tipo = "Entrada"
                'VALIDACAO DE DESCONTO

                Dim agora As String = CStr(Date.Now)
                If agora.ToString < datadesc.ToString Then
                    venda = CDbl(valor_entrada_10) - CDbl(valdesc)
                Else
                    venda = valor_entrada_10
                End If

                venda_bruta += 1     'validar que somente uma opcao esta selecionada
            End If
            ' The combined entry-and-rebuy price is built from valor_entrada_10 and valor_rebuy_10
            ' through Val, and both branches of the date test subtract valdesc.
            If CbxTipoCompra.Text = "entrada rebuy" Then
                entrada_grava = 1
                rebuy_grava = 1
                nome_tipo = "Entrada rebuy"

                Dim agora As String = CStr(Date.Now)
                If agora.ToString < datadesc.ToString Then
                    venda = Val(valor_entrada_10 + valor_rebuy_10) - CDbl(valdesc)
                Else
                    venda = Val(valor_entrada_10 + valor_rebuy_10) - CDbl(valdesc)
                End If

                venda_bruta += 1     'validar que somente uma opcao esta selecionada
            End If

            ' Jackpot entries also set start_by_grava and bring tr_valor_start_by into the price;
            ' nome_tipo takes the box text as it stands.
            If CbxTipoCompra.Text = "Entrada Jackpot" Then
                entrada_grava = 1
                start_by_grava = 1
                nome_tipo = CbxTipoCompra.Text
                Dim agora As String = CStr(Date.Now)
                If agora.ToString < datadesc.ToString Then
                    venda = Val(valor_entrada_10 + tr_valor_start_by) - CDbl(valdesc)
                Else
                    venda = Val(valor_entrada_10 + tr_valor_start_by) - CDbl(valdesc)
                End If

                venda_bruta += 1     'validar que somente uma opcao esta selecionada
            End If

            ' Priced like the Jackpot entry with valor_rebuy_10 also included, and the entrada,
            ' start_by and rebuy flags are all set.
            If CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                entrada_grava = 1
                start_by_grava = 1
                rebuy_grava = 1
                nome_tipo = CbxTipoCompra.Text
                Dim agora As String = CStr(Date.Now)
                If agora.ToString < datadesc.ToString Then
                    venda = Val(valor_entrada_10 + tr_valor_start_by + valor_rebuy_10) - CDbl(valdesc)
                Else
                    venda = Val(valor_entrada_10 + tr_valor_start_by + valor_rebuy_10) - CDbl(valdesc)
                End If

                venda_bruta += 1     'validar que somente uma opcao esta selecionada
            End If

            ' Rebuy types, plain or doubled, charge valor_rebuy_10 with no date test; for a box
            ' reading "Rebuy duplo" a per-round price from the rebuy table may replace it just
            ' before the insert.
            If CbxTipoCompra.Text = "rebuy" Then
                rebuy_grava = 1
                venda = valor_rebuy_10
                nome_tipo = "Rebuy"
                venda_bruta += 1     'validar que somente uma opcao esta selecionada
            End If
            If CbxTipoCompra.Text = "rebuy duplo" Then
                rebuy_grava = 1
                venda = valor_rebuy_10
                nome_tipo = "Rebuy duplo"
                venda_bruta += 1     'validar que somente uma opcao esta selecionada
            End If
            ' The add-on charges valor_addon_10 and sets only addon_grava.
            If CbxTipoCompra.Text = "addOn" Then
                addon_grava = 1
                nome_tipo = "AddOn"
                venda = valor_addon_10
                venda_bruta += 1     'validar que somente uma opcao esta selecionada
            End If
            'validar que os campos de tipo nāo estejam vazios
            If venda_bruta > 1 Then
                ' More than one match stops the sale here and no match at all stops it in the next
                ' branch, meaning the box held none of the seven known type strings; in both cases
                ' nothing has been written yet.
                MsgBox("Somente pode acionar um Tipo.", MsgBoxStyle.Information, "ERROR")
                Exit Sub
            ElseIf venda_bruta = 0 Then
                MsgBox("Nenhum tipo selecionado.", MsgBoxStyle.Information, "ERROR")
                Exit Sub
            End If

            ' The payment form's description is escaped before it goes into the filter;
            ' BUSCAR_TIPO_PAG_ID leaves its answer in TipoPagID, which is read straight after, and
            ' 0 leads to neither payment branch.
            BUSCAR_TIPO_PAG_ID("tp_descricao='" & MySqlHelper.EscapeString(CbxPagoForma.Text) & "'")
            tipo_pag = TipoPagID


            ' Payment type 3 gives the row status "V" and any other non-zero type gives "F"; in
            ' both cases the amount paid equals the sale price, so a 50 sale records 50 in
            ' mo_pago.
            If tipo_pag = 3 Then
                dinheiro_fichas = 1
                var_pag += 1      'Importante para fechamento
                tipo_pag = 3
                mo_tipo_pagamento = CbxPagoForma.Text
                valor_pag = venda
                mo_status = "V"
            ElseIf tipo_pag <> 0 Then
                dinheiro_fichas = 1
                mo_tipo_pagamento = CbxPagoForma.Text
                var_pag += 1     'Importante para fechamento
                valor_pag = venda
                mo_status = "F"
            End If
            If var_pag > 1 Then
                MsgBox("Selecione apenas um tipo de pagamento", MsgBoxStyle.Information, "ERROR")
                Exit Sub
            End If

            ' These checks compare nome_tipo with tournament settings: a 0 in rebuy_10, start_by
            ' or addon_10 leads to the matching not-offered message or prompt.
            If nome_tipo = "rebuy" And rebuy_10 = 0 Then
                MsgBox("Rebuy não Existe.", MsgBoxStyle.Information, "ERROR")
                Exit Sub
            End If
            If nome_tipo = "entrada rebuy" And rebuy_10 = 0 Then

                ' The user may fall back to a plain entry: OK rewrites the type box and reprices
                ' as the plain entry branch does, while Cancel ends the call without writing.
                Dim result As DialogResult = MessageBox.Show("Rebuy não Existe, Só entrada, desea realizar a entrada?", " Informacão",
                MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If (result = DialogResult.OK) Then
                    Try
                        CbxTipoCompra.Text = "entrada"
                        If CbxTipoCompra.Text = "entrada" Then

                            rebuy_grava = 0
                            entrada_grava = 1
                            nome_tipo = "entrada"
                            Dim agora As String = CStr(Date.Now)
                            If agora.ToString < datadesc.ToString Then
                                venda = CDbl(valor_entrada_10) - CDbl(valdesc)
                            Else
                                venda = valor_entrada_10
                            End If

                            venda_bruta += 1     'validar que somente uma opcao esta selecionada
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                Else
                    Exit Sub
                End If

            End If
            ' Same fall-back for a Jackpot entry when start_by is 0.
            If nome_tipo = "Entrada Jackpot" And start_by = 0 Then
                Dim result As DialogResult = MessageBox.Show("Jackpotnão Existe, Só entrada, desea realizar a entrada?", " Informacão",
                                                                 MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                If (result = DialogResult.OK) Then
                    Try
                        CbxTipoCompra.Text = "entrada"
                        If CbxTipoCompra.Text = "entrada" Then

                            rebuy_grava = 0
                            entrada_grava = 1
                            nome_tipo = "entrada"
                            Dim agora As String = CStr(Date.Now)
                            If agora.ToString < datadesc.ToString Then
                                venda = CDbl(valor_entrada_10) - CDbl(valdesc)
                            Else
                                venda = valor_entrada_10
                            End If

                            venda_bruta += 1     'validar que somente uma opcao esta selecionada
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                Else
                    Exit Sub
                End If

            End If

            If nome_tipo = "addOn" And addon_10 = 0 Then
                MsgBox("AddOn não Existe ", MsgBoxStyle.Information, "ERROR")
                Exit Sub

            End If
            '______________________________________________________________________________________________________________

            If altera_torneio = 0 Then

                'fazer validacao de contagem dos tipos
                'Inicio de validao blindada
                Ver_quant_tipo()

                ' With no earlier entry, rebuy or add-on counted for this card, a rebuy or add-on
                ' request is refused so that the entry is bought first.
                If entrada_ja = 0 And rebuy_ja = 0 And addon_ja = 0 Then
                    'Pegar informacao
                    If nome_tipo = "Rebuy" Or nome_tipo = "rebuy duplo" Or nome_tipo = "addOn" Then
                        MsgBox("Cliente não adquiriu entrada. Realizar a entrada primeira.", MsgBoxStyle.Information, "ERRO")
                        Exit Sub

                    End If
                End If
                ' Each entry kind is refused once entrada_ja is 1, so a card gets one entry per
                ' tournament.
                If nome_tipo = "entrada rebuy" And entrada_ja = 1 Then

                    MsgBox("Cliente já adquiriu quantidade máximas de entradas.Seleccione outra opção.", MsgBoxStyle.Information, "ERRO")
                    Exit Sub
                End If
                'Jackpot
                If nome_tipo = "Entrada Jackpot" And entrada_ja = 1 Then

                    MsgBox("Cliente já adquiriu quantidade máximas de entradas.Seleccione outra opção.", MsgBoxStyle.Information, "ERRO")
                    Exit Sub
                End If
                '----------------------------------------------------
                'Nao tem Jackpot
                If nome_tipo = "entrada" And entrada_ja = 1 Then

                    MsgBox("Cliente já adquiriu quantidade máximas de entradas.Seleccione outra opção.", MsgBoxStyle.Information, "ERRO")
                    Exit Sub
                End If
                'AddOn zerado
                If nome_tipo = "Rebuy" And addon_ja = 1 Then

                    ' A rebuy after an add-on is refused, because the add-on closes buying for the
                    ' card.
                    MsgBox("Cliente esgotou o limite de compra neste Torneio", MsgBoxStyle.Information, "ERRO")
                    Exit Sub
                End If

                If nome_tipo = "Rebuy duplo" And addon_ja = 1 Then

                    MsgBox("Cliente esgotou o limite de compra neste Torneio", MsgBoxStyle.Information, "ERRO")
                    Exit Sub
                End If

                '-------------------------------------------------------------------------------------------

                'Valor do rebuy esgotado
                If nome_tipo = "Rebuy" And rebuy_ja >= qtd_rebuy_10 Then
                    ' When the rebuy count has reached qtd_rebuy_10, going past it, an earlier
                    ' add-on, or addon_10 at 0 each end the sale; otherwise the user is asked
                    ' about switching to the add-on. With qtd_rebuy_10 = 3, rebuy_ja = 3 reaches
                    ' the question while 4 stops at once.
                    If rebuy_ja > qtd_rebuy_10 Then
                        MsgBox("Error: Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        Exit Sub
                    End If
                    If addon_ja = 1 Then
                        MsgBox("Error: Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        Exit Sub
                    End If
                    If addon_10 = 0 Then
                        MsgBox("Error: Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        Exit Sub
                    End If
                    Dim mensaje As String = "Rebuy esgotado Troca por AddOn S/N"
                    Dim conta As String = 20
                    Dim titulo As String = "Pagamentos Atrasados"
                    ' Style 20 is YesNo (4) plus Critical (16).
                    ' Answering No resets the type box and aborts the sale, while Yes lets the
                    ' sale continue.
                    Dim x As Int16 = MsgBox(mensaje, conta, titulo)
                    If x = vbNo Then
                        CbxTipoCompra.Text = "rebuy"
                        Exit Sub
                    End If

                End If
                '-------------------------------------------------------------
                'Valor do rebuy duplo esgotado
                If nome_tipo = "Rebuy duplo" And rebuy_ja >= qtd_rebuy_10 Then
                    ' The doubled rebuy repeats these checks, but answering No here only resets
                    ' the type box to "rebuy duplo" and does not leave the method.
                    If rebuy_ja > qtd_rebuy_10 Then
                        MsgBox("Error: Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        Exit Sub
                    End If
                    If addon_ja = 1 Then
                        MsgBox("Error: Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        Exit Sub
                    End If
                    If addon_10 = 0 Then
                        MsgBox("Error: Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        Exit Sub
                    End If
                    Dim mensaje As String = "Rebuy esgotado Troca por AddOn S/N"
                    Dim conta As String = 20
                    Dim titulo As String = "Pagamentos Atrasados"
                    Dim x As Int16 = MsgBox(mensaje, conta, titulo)
                    If x = vbNo Then
                        CbxTipoCompra.Text = "rebuy duplo"

                    Else
                    End If

                Else


                    ' This Else pairs with the doubled-rebuy limit test above, so the add-on
                    ' check, the round price lookup and the insert run only when that test was
                    ' false; a count already past qtd_rebuy_10 stops here.
                    If rebuy_ja > qtd_rebuy_10 Then
                        MsgBox("Error: Compras encerradas ", MsgBoxStyle.Information, "ERRO")
                        Exit Sub
                    End If


                    ' The add-on is refused once addon_ja is 1.
                    If nome_tipo = "AddOn" And addon_ja = 1 Then

                        MsgBox("Cliente esgotou o limite de compra neste Torneio", MsgBoxStyle.Information, "ERRO")
                        Exit Sub
                    End If
                    ' For a box reading "Rebuy duplo" the box is reset to "rebuy" and the price of
                    ' the next rebuy round is read for this tournament: with rebuy_ja = 2 the
                    ' query asks for re_rebuy 3.
                    If CbxTipoCompra.Text = "Rebuy duplo" Then

                        CbxTipoCompra.Text = "rebuy"

                        CbxTipoCompra.Text = "rebuy"


                        'Ler o reenbuy para saber os valores do rebuy actual

                        connection.Close()
                        ' Closing and reopening the shared connection before each command also
                        ' drops any reader still open from an earlier query, since a MySQL
                        ' connection allows only one open reader at a time.
                        connection.Open()
                        myCmd.CommandText = "select * from rebuy where re_id = " & torneio_id & " and re_rebuy = " & rebuy_ja + 1 & " Order by re_rebuy"

                        Try
                            myReader = myCmd.ExecuteReader()
                        Catch myerror As MySqlException
                            MsgBox("Error: " & myerror.ToString)
                            Exit Sub
                        Finally
                        End Try
                        If myReader.Read Then

                            If IsDBNull(myReader("re_valor")) = False Then
                                rebuy_valor = CInt(myReader("re_valor"))
                            End If
                            ' When rebuy_valor ends up positive it replaces both venda and
                            ' valor_pag, so the amount paid follows the round price.
                            If rebuy_valor > 0 Then
                                venda = rebuy_valor
                                valor_pag = rebuy_valor
                            End If
                        End If
                    End If
                    connection.Close()
                    connection.Open()
                    myCmd.CommandText = Nothing
                    ' One movimento row is written per sale with quantity saida (1) and
                    ' mo_ma_status 'T'. Card, CPF and amounts go in as parameters, while the
                    ' material code, till id, flags, status and payment type are built into the
                    ' text.
                    myCmd.CommandText = "INSERT INTO movimento (mo_cartao,mo_codmat,mo_quantidade,mo_valor,mo_pago,mo_cpf,mo_cx_id,mo_entrada,mo_rebuy,mo_addon,mo_ma_status,mo_status,mo_tipo_pag) VALUES " _
                        & "(@numero," & codmat & ",@saida,@venda,@pago,@cpf," & FrmMenuPrincipal.caixa_id & "," & entrada_grava & "," & rebuy_grava & "," & addon_grava & ",'T','" & mo_status & "'," &
                        tipo_pag & ");"

                    myCmd.Parameters.Add("@saida", MySqlDbType.Int16)
                    myCmd.Parameters("@saida").Value = saida
                    myCmd.Parameters.Add("@venda", MySqlDbType.Decimal)
                    myCmd.Parameters("@venda").Value = venda
                    myCmd.Parameters.Add("@pago", MySqlDbType.Decimal)
                    myCmd.Parameters("@pago").Value = valor_pag
                    myCmd.Parameters.Add("@numero", MySqlDbType.VarChar)
                    myCmd.Parameters("@numero").Value = numero
                    myCmd.Parameters.Add("@cpf", MySqlDbType.VarChar)
                    myCmd.Parameters("@cpf").Value = cpf

                    Try

                        ' ExecuteReader runs the insert; a MySQL error is shown and the method
                        ' returns.
                        myReader = myCmd.ExecuteReader()

                    Catch myerror As MySqlException

                        MsgBox("Error: " & myerror.ToString)

                        Exit Sub

                    Finally

                    End Try

                End If

            Else  'Do for Editar_torneio = 1 ou Seja tem que fazer a conferencia de baixo 
                'estou em altera_torneio=1 mudar no botao para saber quando actiavar esta parte da funcao

                'mo_id, vai a entrar como variavel id   
                connection.Close()
                connection.Open()
                myCmd.CommandText = Nothing
                ' In edit mode only mo_entregue, mo_tipo_pag and mo_pago of the row numbered id
                ' change; the type, price and flags worked out above are not written.
                myCmd.CommandText = "update movimento set mo_entregue = " & entregue & ",mo_tipo_pag = " & tipo_pag & ",mo_pago = @pago where mo_id = " & id & ";"
                myCmd.Parameters.Add("@pago", MySqlDbType.Decimal)
                myCmd.Parameters("@pago").Value = valor_pag

                Try

                    myReader = myCmd.ExecuteReader()

                Catch myerror As MySqlException

                    MsgBox("Error: " & myerror.ToString)

                    Exit Sub

                Finally

                End Try

            End If

        End If


    End Sub
    ' ULTIMA COLOCACAO

    Public Sub Ultima_colocacao()

        Dim myCmd As MySqlCommand = connection.CreateCommand()
        Dim myReader As MySqlDataReader = Nothing

        Dim nome_r As String
        Dim C() As String
        nome_r = fr_nome_mat_cartao_5.Text
        C = nome_r.Split("-")
        Dim ft_torneio_id As Integer = 0
        Try
            ' The last dash-separated segment of the material name is the tournament, so "X - 17"
            ' gives tournament 17. A missing segment or non-numeric text lands in the Catch, which
            ' falls back to torneio_id.
            ft_torneio_id = C(Math.Max(C.Length - 1, 1))
        Catch ex As Exception
            ft_torneio_id = torneio_id
        End Try

        ' The result field is cleared first, so a return on a query error leaves it at 0.
        ft_valor_ultima_colocacao = 0
        connection.Close()
        connection.Open()
        myCmd.CommandText = Nothing
        ' Takes the smallest positive ft_valor already stored for the tournament; rows with 0 are
        ' left out of the minimum.
        myCmd.CommandText = "SELECT min(ft_valor) as eliminados FROM fichas_torneio WHERE ft_torneio_id=" & ft_torneio_id & " AND ft_valor>0"
        Try

            myReader = myCmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim elimina As Integer = 0
        cartao_duplicolocacao = 0
        If myReader.Read Then

            If IsDBNull(myReader("eliminados")) = False Then
                elimina = CInt(myReader("eliminados"))
            End If
        End If
        connection.Close()
        'CONSULTAR TOTAL DE JOGADORES
        Buscar_QtdJogadores()
        Dim N_Jogadores As Integer
        N_Jogadores = QtdJogadores

        ' Positions count down: if the lowest stored value is 12, the next player gets 11. With
        ' none stored, the player total left in QtdJogadores by Buscar_QtdJogadores is used, so 30
        ' players give 30.
        If elimina > 0 Then
            ft_valor_ultima_colocacao = elimina - 1

        Else
            ft_valor_ultima_colocacao = N_Jogadores

        End If


    End Sub


    Private Sub BuscarQtdSeleccionado()

        ' The count restarts at 0 and also serves as the next free index of the two parallel
        ' arrays, which hold the row index as text and the card number of each selected row in
        ' grid order; entries past the final count remain from earlier calls.
        QtdJogSeleccionados = 0
        For i = 0 To Dgvtorneios.RowCount - 1

            ' Only the selection state of the Colocação cell counts, so a row selected through
            ' another cell is skipped.
            If Dgvtorneios.Rows(i).Cells("Colocação").Selected = True Then 'Seleccionado Y-N
                linhacolocacao(QtdJogSeleccionados) = CStr(i)
                CartaoJogadoresSeleccionado(QtdJogSeleccionados) = CStr(Dgvtorneios.Rows(i).Cells("Cartao").Value)
                QtdJogSeleccionados += 1
            End If
        Next


    End Sub
    '######################################################################################################################################

End Class
