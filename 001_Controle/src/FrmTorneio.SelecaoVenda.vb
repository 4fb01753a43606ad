' Drives the tournament sales screen of FrmTorneio. A one-shot timer checks for an open cash
' register: it either clears and locks the screen, or loads the data and formats the tournament
' grid. Clicking a sale row in DataGridView7 loads that movement from the MySQL table into the
' purchase-type and payment controls. The methods share form-level fields such as caixa_id,
' codmat, saldo, altera_torneio and connection. Timer2_Tick must assign caixa_id before
' Format_Rows_5 runs, because Format_Rows_5 does nothing while caixa_id is zero.
Imports MySql.Data.MySqlClient
Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks every row of Dgvtorneios, colouring it by Situação, locking cells, summing SALDO for
    ''' "A" rows and FICHAS for all rows, then writing both totals. Any exception, such as a
    ''' non-numeric FICHAS cell, is swallowed and leaves the totals unwritten, but Relatorio_vendas
    ''' is still called.
    ''' </summary>
    Public Sub Format_Rows_5()
        ' With no register open, the method returns before formatting and before Relatorio_vendas.
        If caixa_id = 0 Then Exit Sub
        ' passa counts processed rows, so after a clean loop it equals the row count.
        passa = 0
        Dim qtd As Integer
        Try
            Dim Type As String

            ' Reset before the loop so a previous total is not carried into this sum.
            saldo = "0,00"
            For i = 0 To (Dgvtorneios.RowCount - 1)
                Type = Dgvtorneios.Rows(i).Cells("Situação").Value

                ' Colours are red for "A", moccasin for "V" and green for "F". Any other status
                ' keeps whatever colour the row already had, and each colour is only assigned when
                ' it differs.
                If Type = "A" Then


                    If Not Dgvtorneios.Rows(i).DefaultCellStyle.BackColor = Color.Red Then

                        Dgvtorneios.Rows(i).DefaultCellStyle.BackColor = Color.Red
                    End If

                ElseIf Type = "V" Then
                    If Not Dgvtorneios.Rows(i).DefaultCellStyle.BackColor = Color.Moccasin Then

                        Dgvtorneios.Rows(i).DefaultCellStyle.BackColor = Color.Moccasin
                    End If
                ElseIf Type = "F" Then
                    If Not Dgvtorneios.Rows(i).DefaultCellStyle.BackColor = Color.Green Then
                        Dgvtorneios.Rows(i).DefaultCellStyle.BackColor = Color.Green
                    End If

                End If

                ' Cells 0 to 4 are locked on every row.
                Dgvtorneios.Rows(i).Cells(0).ReadOnly = True
                Dgvtorneios.Rows(i).Cells(1).ReadOnly = True
                Dgvtorneios.Rows(i).Cells(2).ReadOnly = True
                Dgvtorneios.Rows(i).Cells(3).ReadOnly = True
                Dgvtorneios.Rows(i).Cells(4).ReadOnly = True

                Dgvtorneios.Columns("Colocação").ReadOnly = True
                ' When tr_sorteio_automatico is 0, Mesa and Posição are editable for manual
                ' seating; otherwise cells 6 and 7 are locked by index.
                If tr_sorteio_automatico = 0 Then
                    Dgvtorneios.Rows(i).Cells("Mesa").ReadOnly = False
                    Dgvtorneios.Rows(i).Cells("Posição").ReadOnly = False
                Else
                    Dgvtorneios.Rows(i).Cells(6).ReadOnly = True
                    Dgvtorneios.Rows(i).Cells(7).ReadOnly = True
                End If


                ' Cell 8 stays editable, while cells 9 to 16 are locked.
                Dgvtorneios.Rows(i).Cells(8).ReadOnly = False

                Dgvtorneios.Rows(i).Cells(9).ReadOnly = True
                Dgvtorneios.Rows(i).Cells(10).ReadOnly = True
                Dgvtorneios.Rows(i).Cells(11).ReadOnly = True
                Dgvtorneios.Rows(i).Cells(12).ReadOnly = True
                Dgvtorneios.Rows(i).Cells(13).ReadOnly = True
                Dgvtorneios.Rows(i).Cells(14).ReadOnly = True
                Dgvtorneios.Rows(i).Cells(15).ReadOnly = True
                Dgvtorneios.Rows(i).Cells(16).ReadOnly = True
                Dgvtorneios.Columns("Total").DefaultCellStyle.Format = "c2"


                Dgvtorneios.Columns("Saldo").DefaultCellStyle.Format = "c2"
                Dgvtorneios.Columns("Prêmio").DefaultCellStyle.Format = "c2"
                ' Only "A" rows add to saldo. For example, A rows with 10 and 15 plus an F row
                ' with 50 give 25.
                If Type = "A" Then

                    saldo += CDec(Dgvtorneios.Rows(i).Cells("SALDO").Value)
                End If
                ' Chips are summed over every row regardless of status, and qtd starts at the
                ' Integer default of 0.
                qtd = qtd + CInt(Dgvtorneios.Rows(i).Cells("FICHAS").Value)
                ' After the loop, codmat holds the TORNEIO value of the last row.
                codmat = Dgvtorneios.Rows(i).Cells("TORNEIO").Value

                passa += 1

            Next


            fr_qtdfichas_5.Text = qtd
            fr_saldo.Text = saldo

        Catch ex As Exception

        End Try
        Relatorio_vendas()



    End Sub
    ''' <summary>
    ''' Sets the shared MODULO to "TORNEIO" before AJUDA is called.
    ''' </summary>
    Private Sub Btn_Tutorial_Click(sender As Object, e As EventArgs) Handles Btn_Tutorial.Click
        MODULO = "TORNEIO"

        AJUDA()

    End Sub
    ''' <summary>
    ''' Loads the clicked sale movement into the editing controls. Reading Codigo, Id or mo_rac_id
    ''' can throw, for example on a header click where e.RowIndex is -1; the catch then exits with
    ''' the fields just reset.
    ''' </summary>
    Private Sub DataGridView7_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView7.CellClick
        dgv7 = 1
        Txt_ver_precio_tipovenda.Text = "0"
        Txt_Qtd_fichas_da_venda.Text = "0"
        count_rebuy = 0
        CbxTipoCompra.Enabled = True
        rac_id = 0
        Try
            codmat = CInt(CStr(DataGridView7.Rows(e.RowIndex).Cells("Codigo").Value))
            id = CInt(CStr(DataGridView7.Rows(e.RowIndex).Cells("Id").Value))
            rac_id = CInt(CStr(DataGridView7.Rows(e.RowIndex).Cells("mo_rac_id").Value))
        Catch ex As Exception

            Exit Sub
        End Try


        ' A zero code or id means there is no movement to load.
        If codmat = 0 Then Exit Sub
        If id = 0 Then Exit Sub

        start_by = 0
        fr_nome_mat_cartao_5.Text = torneio_nome & " - " & torneio_id
        Dim command As MySqlCommand = connection.CreateCommand
        Dim Reader As MySqlDataReader
        ' Closing and reopening puts the shared connection into an open state whatever state it
        ' was left in.
        connection.Close()
        connection.Open()
        command.CommandText = "Select * FROM movimento where mo_id = @mo_id;"
        command.Parameters.AddWithValue("@mo_id", id)
        ' If the query fails, the message is shown and the connection closed before exiting.
        Try
            Reader = command.ExecuteReader

        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection.Close()
            Exit Sub
        End Try
        If Reader.Read Then


            ' Each column is copied only when not null. Only start_by and mo_super_addon are reset
            ' to 0 here; the other shared fields keep the value from a previously clicked row when
            ' their column is null.
            If Not IsDBNull(Reader("mo_quantidade")) Then saida = CInt(CStr(Reader("mo_quantidade")))
            If Not IsDBNull(Reader("mo_valor")) Then venda = CDec(CStr(Reader("mo_valor")))
            If Not IsDBNull(Reader("mo_entregue")) Then entregue = CInt(CStr(Reader("mo_entregue")))
            If Not IsDBNull(Reader("mo_entrada")) Then entrada_10 = CInt(CStr(Reader("mo_entrada")))
            If Not IsDBNull(Reader("mo_rebuy")) Then rebuy_10 = CInt(CStr(Reader("mo_rebuy")))
            If Not IsDBNull(Reader("mo_addon")) Then addon_10 = CInt(CStr(Reader("mo_addon")))
            If Not IsDBNull(Reader("mo_tipo_pag")) Then tipo_pag = CInt(CStr(Reader("mo_tipo_pag")))
            If Not IsDBNull(Reader("mo_taxa_delear_estado")) Then
                mo_taxa_delear_estado = Reader("mo_taxa_delear_estado")

                If mo_taxa_delear_estado = 1 Then
                    Chk_taxa_dealer.Checked = True
                Else
                    Chk_taxa_dealer.Checked = False

                End If
            End If
            If Not IsDBNull(Reader("mo_start_by")) Then start_by = Reader("mo_start_by")
            If Not IsDBNull(Reader("mo_reentrada")) Then reentrada = Reader("mo_reentrada")
            mo_super_addon = 0
            If Not IsDBNull(Reader("mo_super_addon")) Then mo_super_addon = Reader("mo_super_addon")


            If mo_super_addon = 1 Then
                Chk_SuperAddon.Checked = True
            Else
                Chk_SuperAddon.Checked = False
            End If

            ' The purchase type is decided by successive checks, with later ones overriding
            ' earlier ones. For example, entrada_10 = 1 with reentrada = 1 yields "Reentrada", and
            ' rebuy_10 = 1 with addon_10 = 1 yields "addon".
            If entrada_10 = 1 Then CbxTipoCompra.Text = "Entrada"
            If start_by = 1 Then CbxTipoCompra.Text = "Jackpot"
            If (reentrada = 1) Then CbxTipoCompra.Text = "Reentrada"

            If (rebuy_10 = 2) Then
                CbxTipoCompra.Text = "rebuy duplo"

            End If
            ' For a single rebuy, the price and chip count come from the clicked row's Valor and
            ' qtd_fichas; if either cell is missing, its box stays "0".
            If (rebuy_10 = 1) Then
                Txt_ver_precio_tipovenda.Text = "0"
                Txt_Qtd_fichas_da_venda.Text = "0"
                count_rebuy = 0
                CbxTipoCompra.Text = "rebuy"
                Try
                    Txt_ver_precio_tipovenda.Text = DataGridView7.Rows(e.RowIndex).Cells("Valor").Value
                Catch ex As Exception
                End Try
                Try
                    Txt_Qtd_fichas_da_venda.Text = DataGridView7.Rows(e.RowIndex).Cells("qtd_fichas").Value


                Catch ex As Exception

                End Try
            End If

            If (addon_10 = 1) Then
                CbxTipoCompra.Text = "addon"

            End If

            ' These combinations override everything above. For example, entrada 1, start_by 1 and
            ' rebuy 1 end as "Entrada Jackpot rebuy".
            If entrada_10 = 1 And rebuy_10 = 1 Then CbxTipoCompra.Text = "Entrada rebuy"
            If entrada_10 = 1 And start_by = 1 Then CbxTipoCompra.Text = "Entrada Jackpot"
            If entrada_10 = 1 And start_by = 1 And rebuy_10 = 1 Then CbxTipoCompra.Text = "Entrada Jackpot rebuy"
            CbxPagoForma.Text = Nothing

            Try

                Txfechamcont.Text = DataGridView7.CurrentRow.Cells(0).Value
            Catch ex As Exception

            End Try

            Try
                ' Both branches look up the payment description for tipo_pag. The Else branch
                ' blanks the combo first, so a failing lookup leaves it empty rather than showing
                ' the previous text.
                If Txfechamcont.Text = "0" Then
                    BUSCAR_TIPO_PAG_ID("tp_id=" & tipo_pag & "")
                    CbxPagoFech.Text = TipoPagDescricao
                Else
                    CbxPagoFech.Text = Nothing
                    BUSCAR_TIPO_PAG_ID("tp_id=" & tipo_pag & "")
                    CbxPagoFech.Text = TipoPagDescricao
                End If
            Catch ex As Exception
            End Try
            ' altera_torneio is 1 only when a movement row was found.
            altera_torneio = 1
        Else
            altera_torneio = 0
            If Not dgv7 = 1 Then
                MsgBox("Error: Cartão não vinculado")
                Fr_cartao_cliente_5.Focus()

            End If

        End If

        ' The connection is closed before Associado_movimento and Cortesia_movimento run.
        connection.Close()

        Associado_movimento()

        Cortesia_movimento()

    End Sub

    ''' <summary>
    ''' Mirrors the chosen purchase type into TxtUltimaSelct.
    ''' </summary>
    Private Sub CbxPagamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxTipoCompra.SelectedIndexChanged
        TxtUltimaSelct.Text = CbxTipoCompra.Text


    End Sub

    Private Sub Fr_cliente_cartao_5_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fr_cliente_cartao_5.MouseClick

        ' Trim(...) <> Nothing is True for any non-blank text, so the client search runs only
        ' while the card box is empty.
        If Trim(Fr_cartao_cliente_5.Text) <> Nothing Then Exit Sub

        Buscar_cliente()
    End Sub

    Private Sub Fr_troco_5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fr_troco_5.TextChanged
        ' fr_dinheiro_5 is enabled only when the change text is non-blank and not exactly "0";
        ' text such as "0,00" still enables it.
        If Trim(fr_troco_5.Text) = Nothing Or Trim(fr_troco_5.Text) = "0" Then
            If fr_dinheiro_5.Enabled = True Then
                fr_dinheiro_5.Enabled = False

            End If
        Else
            If fr_dinheiro_5.Enabled = False Then
                fr_dinheiro_5.Enabled = True

            End If

        End If
    End Sub
    ''' <summary>
    ''' Copies the register id from FrmMenuPrincipal. With no register, Sem_caixa clears the screen
    ''' and stops this timer. Otherwise the loads run with LoadTorneiosRecord before Format_Rows_5,
    ''' which reads the reloaded grid, and all the listed timers are then disabled so this runs
    ''' once.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick


        caixa_id = FrmMenuPrincipal.caixa_id
        If FrmMenuPrincipal.caixa_id = 0 Then
            Sem_caixa()


        Else

            If fr_cliente_cartao_5.Enabled = False Then

                fr_cliente_cartao_5.Enabled = True
            End If

            If fr_nome_mat_cartao_5.Enabled = False Then

                fr_nome_mat_cartao_5.Enabled = True
            End If

            If Fr_cartao_cliente_5.Enabled = False Then

                Fr_cartao_cliente_5.Enabled = True
            End If

            If CbxTipoCompra.Enabled = False Then

                CbxTipoCompra.Enabled = True
            End If
            If CbxPagoFech.Enabled = False Then

                CbxPagoFech.Enabled = True
            End If
            Totalizar_torneio()
            Busca_vendas_abertas_cliente_5()

            Busca_material_cartao_5()
            Busca_vendas_abertas_5()

            Format_Rows_4()
            altera_torneio = 0


            LoadTorneiosRecord()

            Format_Rows_5()
            ' msg_re is set before Button4_Click is invoked directly with the timer's sender and
            ' arguments.
            msg_re = 1
            Button4_Click(sender, e)
            Timer2.Enabled = False
            FrmMenuPrincipal.Timer2.Enabled = False
            FrmAccessoSist.Timer1.Enabled = False
            FrmMenuPrincipal.Timer1.Enabled = False
        End If

    End Sub
    Private Sub Btn_limpa_cbo_clientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_limpa_cartao.Click


        ' Buscar_cliente runs first, then the client combo is cleared only if a card number is
        ' present.
        Buscar_cliente()
        If Trim(Fr_cartao_cliente_5.Text) <> Nothing Then

            fr_cliente_cartao_5.Text = Nothing
        End If
        fr_cliente_cartao_5.Focus()


    End Sub

    ''' <summary>
    ''' Puts the screen into its no-register state: it unbinds both grids, disables purchase and
    ''' payment selection, blanks totals and inputs, disables the card and client fields, and stops
    ''' Timer2 and the report button.
    ''' </summary>
    Sub Sem_caixa()
        Dgvtorneios.DataSource = Nothing
        DataGridView7.DataSource = Nothing
        CbxTipoCompra.Enabled = False
        CbxPagoFech.Enabled = False
        LoadTorneiosRecord()
        If Trim(fr_nome_mat_cartao_5.Text) <> Nothing Then
            fr_nome_mat_cartao_5.Text = Nothing
        End If
        If Trim(Fr_cartao_cliente_5.Text) <> Nothing Then
            fr_cliente_cartao_5.Text = Nothing
        End If
        fr_cliente_cartao_5.Items.Clear()
        fr_tr_garantidos.Text = Nothing
        tr_tot_premio.Text = Nothing
        fr_tr_valor.Text = Nothing
        fr_saldo.Text = Nothing
        fr_tr_entrada.Text = Nothing
        fr_tr_Rebuy.Text = Nothing
        fr_tr_addon.Text = Nothing
        fr_tr_chip_time.Text = Nothing
        fr_tr_fichas.Text = Nothing
        fr_qtdfichas_5.Text = Nothing
        fr_tr_raque.Text = Nothing
        tr_tot_dealer.Text = Nothing
        tot_pote.Text = Nothing
        fr_tot_ger_5.Text = Nothing
        fr_tot_pag_5.Text = Nothing
        CbxPagoForma.Text = Nothing


        fr_dinheiro_5.Text = Nothing
        fr_troco_5.Text = Nothing
        fr_nome_mat_cartao_5.Enabled = False
        Fr_cartao_cliente_5.Enabled = False
        fr_cliente_cartao_5.Enabled = False
        Timer2.Enabled = False
        BtnRelatorio.Enabled = False

    End Sub

End Class
