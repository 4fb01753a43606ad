' Handles the social-action and associate-fee side of a tournament sale: it syncs the chip count
' with the checkboxes, writes sale rows for the current cash session and rebuilds per-user totals
' in relatorio_caixa. GravarAcoaSocial inserts a relatorio_acaosocial row and saves its id in the
' rac_id field. GravarValorAcaoSocia and GravarValorAssociado then replace the 'T' total line with
' the sum of closed rows, so they count a closed row only if they run after it was written.
' VerificarAcaoSocial loads the card's last movement flags into the checkboxes. The methods share
' form fields (cpf, USUARIO, tipo_pag, codmat, numero) and close and reopen connection,
' connection1 or connection5 before each statement, so a reader left open by an earlier query does
' not block the next one.
Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the tournament name as the text before the first "-", so "Torneio X-12" gives "Torneio
    ''' X". It needs a non-blank field and a nonzero tr_mesa_ate before opening the table map.
    ''' </summary>
    Private Sub BtnMapaMesas_Click(sender As Object, e As EventArgs) Handles BtnMapaMesas.Click

        ' Comparing a string to Nothing in VB treats Nothing as an empty string, so blank or
        ' whitespace-only text exits here.
        If Trim(fr_nome_mat_cartao_5.Text) = Nothing Then Exit Sub
        Dim torneio As String = Split(fr_nome_mat_cartao_5.Text, "-")(0)
        If tr_mesa_ate = 0 Then
            MsgBox("Não tem mesa cadastrada.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Frm_MapaMesas.MontarMesas(tr_mesa_de, tr_mesa_ate, tr_mesas_com, caixa_id, torneio_id, torneio, tr_data)


    End Sub
    ''' <summary>
    ''' When checked, the chip count is recalculated through TxtAcSFich_TextChanged only if the paid
    ''' box is also checked. Both branches test the same thing, because Checked is already True
    ''' here. When unchecked, non-entry types reset the sale chip count to the base qtd_fichas.
    ''' </summary>
    Private Sub ChkTodasVendasAcaoSocial_CheckedChanged(sender As Object, e As EventArgs) Handles ChkTodasVendasAcaoSocial.CheckedChanged


        If ChkTodasVendasAcaoSocial.Checked = True Then
            If CbxTipoCompra.Text = "Entrada" Or CbxTipoCompra.Text = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada Jackpot" Or CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                If ChkPagoAcoaSocial.Checked = True Then
                    TxtAcSFich_TextChanged(sender, e)

                End If

            Else
                If ChkPagoAcoaSocial.Checked = True And ChkTodasVendasAcaoSocial.Checked = True Then
                    TxtAcSFich_TextChanged(sender, e)
                End If
            End If

        Else
            ' "Entrada Jackpot rebuy" is not in this list, so unchecking with that type also
            ' resets the chip count.
            If CbxTipoCompra.Text <> "Entrada" And CbxTipoCompra.Text <> "Entrada rebuy" And CbxTipoCompra.Text <> "Entrada Jackpot" Then

                If CbxTipoCompra.Text = "Rebuy duplo" Then
                    ' Doubles the base count for "Rebuy duplo": 5000 shows as 10,000 (group
                    ' separator depends on culture).
                    Txt_Qtd_fichas_da_venda.Text = Format(qtd_fichas * 2, "N0")
                Else
                    Txt_Qtd_fichas_da_venda.Text = Format(qtd_fichas, "N0")
                End If


            End If

        End If
    End Sub


    ''' <summary>
    ''' Rebuilds this user's 'ASSOCIADOS' total for the cash session in three steps: delete the old
    ''' row, sum ra_valor_assoc over closed rows (ra_fechamento=1), insert the sum. Any failing step
    ''' returns silently. If the SELECT or INSERT fails, the user is left with no total row.
    ''' </summary>
    Private Sub GravarValorAssociado()
        Dim comando As MySql.Data.MySqlClient.MySqlCommand = connection5.CreateCommand
        Dim da As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()

        comando.CommandText = "DELETE FROM relatorio_caixa WHERE rc_cx_id=" & FrmMenuPrincipal.caixa_id & " AND rc_ma_status='T' AND rc_descricao = 'ASSOCIADOS' AND rc_usuario=@usuario; "
        ' The later SELECT and INSERT use this @usuario binding too, because Parameters is never
        ' cleared in this method.
        comando.Parameters.AddWithValue("@usuario", USUARIO)
        Try
            comando.ExecuteNonQuery()
        Catch ex As Exception
            Exit Sub
        End Try
        comando.Dispose()

        connection5.Close()
        connection5.Open()

        comando.CommandText = "SELECT SUM(ra_valor_assoc) as valor FROM relatorio_associados WHERE ra_cx_id=" & FrmMenuPrincipal.caixa_id & " and ra_fechamento=1 and ra_usuario=@usuario "
        Try
            da = comando.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try


        ' Stays 0 when nothing matches or SUM returns NULL, so a 0 total row is still inserted.
        Dim novo_val As Decimal = 0

        If da.Read = True Then
            If IsDBNull(da("valor")) = False Then
                novo_val = CDbl(da("valor"))
            End If
        End If
        comando.Dispose()

        connection5.Close()
        connection5.Open()

        ' Str always uses a period as the decimal separator and puts a leading space before
        ' non-negative numbers, e.g. 150.5 becomes " 150.5". This keeps the SQL literal valid
        ' under any culture.
        comando.CommandText = "INSERT relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_usuario) VALUES (" & FrmMenuPrincipal.caixa_id & ",'T','ASSOCIADOS'," & Str(novo_val) & ",@usuario)  "
        Try
            comando.ExecuteNonQuery()
        Catch ex As Exception
            Exit Sub
        End Try

        comando.Dispose()

        connection5.Close()


    End Sub

    ''' <summary>
    ''' Writes one social-action row only when the paid box is checked. Chips and money come from
    ''' the text boxes. Entry types keep both values. Other types get value 0 and keep chips only
    ''' when "all sales" is checked. The new row's id is then stored in rac_id.
    ''' </summary>
    Private Sub GravarAcoaSocial()
        If ChkPagoAcoaSocial.Checked = False Then Exit Sub
        Dim comando As MySql.Data.MySqlClient.MySqlCommand = connection.CreateCommand
        Dim da As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        ' Int and CDbl run outside any Try, so non-numeric text in these boxes throws to the
        ' caller.
        Dim quantidade_fichas As Integer = Int(TxtAcSFich.Text)
        Dim valor_total As Decimal = CDbl(TxtAcSDin.Text)

        If CbxTipoCompra.Text = "Rebuy duplo" Then
            ' Halves the money for "Rebuy duplo", e.g. 20.00 is stored as 10.00.
            valor_total = valor_total / 2
        End If

        ' Declared as String but holds 0 or 1, which is concatenated as "0"/"1" into the INSERT.
        Dim fechamento As String = 0
        Dim tipopag As Integer = 0

        If Trim(CbxPagoForma.Text) <> Nothing Then
            ' Only three entry types get the question. "Entrada Jackpot rebuy" keeps its value in
            ' the next check but is written with fechamento 0 and tipopag 0.
            If Trim(CbxTipoCompra.Text) = "Entrada" Or Trim(CbxTipoCompra.Text) = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada Jackpot" Then
                Dim msgaocial As MsgBoxResult = MsgBox("Pagou ação social também?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Ação Social")
                If msgaocial = vbYes Then
                    fechamento = 1
                    tipopag = tipo_pag
                End If
            End If

        End If
        ' The empty Then branch means entry types keep both the chip count and the value.
        If Trim(CbxTipoCompra.Text) = "Entrada" Or Trim(CbxTipoCompra.Text) = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada Jackpot" Or CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
        Else
            If ChkTodasVendasAcaoSocial.Checked = False Then
                quantidade_fichas = 0
            End If
            valor_total = 0
        End If

        comando.CommandText = ""
        comando.CommandText = "INSERT INTO relatorio_acaosocial ( " &
"rac_cx_id, " &
"rac_cpf, " &
"rac_tipo_compra, " &
"rac_qtdfichas, " &
"rac_valor, " &
"rac_fechamento,ra_tipopag, ra_usuario  " &
") VALUES ( " &
FrmMenuPrincipal.caixa_id & ",@cpf,@tipo_compra," & Str(quantidade_fichas) & "," & Str(valor_total) & "," & fechamento & "," & tipopag & ",@usuario)"
        comando.Parameters.AddWithValue("@cpf", cpf)
        comando.Parameters.AddWithValue("@tipo_compra", CbxTipoCompra.Text)
        comando.Parameters.AddWithValue("@usuario", USUARIO)
        Try
            ' The INSERT runs through ExecuteReader. The reader is left open, which is why the
            ' connection is closed and reopened before the next query.
            da = comando.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        connection.Close()
        connection.Open()

        ' Clears @cpf, @tipo_compra and @usuario, since the id lookup uses no parameters.
        comando.Parameters.Clear()
        ' MAX(rac_id) for this cash session picks the row just inserted, provided no other insert
        ' for the same caixa_id happened in between.
        comando.CommandText = "SELECT max(rac_id) as rac_id FROM relatorio_acaosocial WHERE rac_cx_id=" & FrmMenuPrincipal.caixa_id & " "
        Try
            da = comando.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try

        ' Reset so that a NULL result leaves rac_id at 0 instead of the previous id.
        rac_id = 0
        If da.Read = True Then
            If IsDBNull(da("rac_id")) = False Then
                rac_id = CDbl(da("rac_id"))
            End If
        End If


        connection.Close()


    End Sub
    ''' <summary>
    ''' Same delete-sum-insert rebuild as GravarValorAssociado, for the 'ACAO SOCIAL' line. It sums
    ''' rac_valor over rows with rac_fechamento=1 for this user.
    ''' </summary>
    Private Sub GravarValorAcaoSocia()
        Dim comando As MySql.Data.MySqlClient.MySqlCommand = connection5.CreateCommand
        Dim da As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()

        comando.CommandText = "DELETE FROM relatorio_caixa WHERE rc_cx_id=" & FrmMenuPrincipal.caixa_id & " AND rc_ma_status='T' AND rc_descricao = 'ACAO SOCIAL' AND rc_usuario=@usuario; "
        comando.Parameters.AddWithValue("@usuario", USUARIO)
        Try
            comando.ExecuteNonQuery()
        Catch ex As Exception
            Exit Sub
        End Try


        comando.Dispose()

        connection5.Close()
        connection5.Open()

        ' Filters on ra_usuario, the same column GravarAcoaSocial fills in relatorio_acaosocial.
        comando.CommandText = "SELECT SUM(rac_valor) as valor FROM relatorio_acaosocial WHERE rac_cx_id=" & FrmMenuPrincipal.caixa_id & " and rac_fechamento=1 and ra_usuario=@usuario "
        Try
            da = comando.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try


        Dim novo_val As Decimal = 0

        If da.Read = True Then
            If IsDBNull(da("valor")) = False Then
                novo_val = CDbl(da("valor"))
            End If
        End If


        comando.Dispose()


        connection5.Close()
        connection5.Open()

        comando.CommandText = "INSERT relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_usuario) VALUES (" & FrmMenuPrincipal.caixa_id & ",'T','ACAO SOCIAL'," & Str(novo_val) & ",@usuario) "
        Try
            comando.ExecuteNonQuery()
        Catch ex As Exception
            Exit Sub
        End Try

        comando.Dispose()

        connection5.Close()
    End Sub


    ''' <summary>
    ''' Needs a non-blank card number. The first query fills the money and chip boxes for the
    ''' session. The second reads the card's latest movement for codmat and sets both checkboxes
    ''' from its mo_acao and mo_acao_todas flags.
    ''' </summary>
    Private Sub VerificarAcaoSocial()

        If Trim(numero) = Nothing Then Exit Sub

        Dim comando As MySql.Data.MySqlClient.MySqlCommand = connection5.CreateCommand
        Dim da As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()

        ' The aggregates return exactly one row, so ORDER BY and LIMIT 1 have no effect. The
        ' values are the session-wide maxima, not the latest row's values.
        comando.CommandText = "SELECT MAX(rac_valor) AS rac_valor ,MAX(rac_qtdfichas) AS rac_qtdfichas  FROM relatorio_acaosocial WHERE rac_cx_id=" & FrmMenuPrincipal.caixa_id & " ORDER BY rac_id DESC LIMIT 1"

        Try
            da = comando.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try

        If da.Read = True Then
            ' On NULL, the rac_valor and rac_qtdfichas fields keep whatever they held before, and
            ' those are shown.
            If IsDBNull(da("rac_valor")) = False Then
                rac_valor = CDbl(da("rac_valor"))

            End If
            If IsDBNull(da("rac_qtdfichas")) = False Then
                rac_qtdfichas = da("rac_qtdfichas")
            End If
        End If
        comando.Dispose()

        connection5.Close()

        TxtAcSDin.Text = Format(rac_valor, "N2")
        TxtAcSFich.Text = Format(rac_qtdfichas, "N0")


        connection5.Close()
        connection5.Open()

        comando.CommandText = "SELECT *  FROM movimento WHERE mo_cx_id=" & FrmMenuPrincipal.caixa_id & " AND mo_cartao=@numero AND mo_codmat=" & codmat & " ORDER BY mo_id DESC LIMIT 1"
        comando.Parameters.AddWithValue("@numero", numero)


        Try
            da = comando.ExecuteReader()
        Catch ex As Exception
            Exit Sub
        End Try

        Dim acaotodas As Integer = 0
        Dim acao As Integer = 0
        If da.Read = True Then
            If IsDBNull(da("mo_acao")) = False Then
                acao = da("mo_acao")
            End If
            If IsDBNull(da("mo_acao_todas")) = False Then
                acaotodas = da("mo_acao_todas")
            End If
        End If
        comando.Dispose()
        connection5.Close()
        ' Without the flag, the group is disabled and the boxes are reset to "0.00" and "0",
        ' replacing the values loaded just above.
        If acao = 1 Then
            ChkPagoAcoaSocial.Checked = True
            GrbAcaoSocial.Enabled = True
        Else
            ChkPagoAcoaSocial.Checked = False
            GrbAcaoSocial.Enabled = False

            TxtAcSDin.Text = "0.00"
            TxtAcSFich.Text = "0"
        End If
        ' Changing Checked raises ChkTodasVendasAcaoSocial_CheckedChanged, which may recalculate
        ' or reset the sale chip count.
        If acaotodas = 1 Then
            ChkTodasVendasAcaoSocial.Checked = True

        Else
            ChkTodasVendasAcaoSocial.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the stored super add-on values first, so unchecking leaves them at 0. When checked,
    ''' the price grows by tr_super_addon_pervalor percent: 100 with 20 becomes 120. The dealer
    ''' share is then 120 × tr_perc_dealer / 100, so 12 at 10. When unchecked, Ver_precio_tipovenda
    ''' restores the price. In both cases the social-action chips are recalculated if both boxes are
    ''' checked.
    ''' </summary>
    Private Sub Chk_SuperAddon_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_SuperAddon.CheckedChanged
        ValSuperAdddON = 0
        QtdFicSuperAdddON = 0

        If Chk_SuperAddon.Checked = True Then
            'Calc para usar no tipo de venda add
            Dim xdec As Decimal = CDec(Txt_ver_precio_tipovenda.Text)
            Dim SuperAddon = xdec + ((xdec * tr_super_addon_pervalor) / 100)

            Txt_ver_precio_tipovenda.Text = Format(Convert.ToDouble(SuperAddon), "N2")

            ValSuperAdddON = SuperAddon
            ' AddOn_fichas runs before qtd_fichas is copied into the chip box below.
            AddOn_fichas()


            Txt_Qtd_fichas_da_venda.Text = qtd_fichas

            ValorPerDealer = SuperAddon * (tr_perc_dealer / 100)


        Else

            Ver_precio_tipovenda()

        End If

        If ChkPagoAcoaSocial.Checked = True And ChkTodasVendasAcaoSocial.Checked = True Then
            TxtAcSFich_TextChanged(sender, e)
        End If

    End Sub
    ''' <summary>
    ''' Runs the same payment-type query twice and binds each combo to its own DataTable. Two
    ''' controls bound to one source in the same BindingContext would share the selected position.
    ''' </summary>
    Private Sub BuscarTipoPag()
        Dim dttable As New DataTable
        Dim SelectQueryTipoCbo As String = Nothing

        Try
            Dim command As MySql.Data.MySqlClient.MySqlCommand = connection1.CreateCommand
            connection1.Close()
            connection1.Open()

            command.CommandType = CommandType.Text
            command.CommandText = ModuloFechamento.SelectQueryTipoCbo
            dttable.Load(command.ExecuteReader())

            ' Appends an empty row so the combo can hold no selection; Text is cleared right after
            ' binding.
            dttable.Rows.Add("")

            With CbxPagoFech
                .DisplayMember = "tp_descricao"
                .DataSource = dttable.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = Nothing
            End With

            command.Dispose()
            command = Nothing
        Catch ex As Exception
            Exit Sub
        End Try

        connection1.Close()


        Dim dttable1 As New DataTable

        Try
            Dim command As MySql.Data.MySqlClient.MySqlCommand = connection1.CreateCommand
            connection1.Close()
            connection1.Open()

            command.CommandType = CommandType.Text
            command.CommandText = ModuloFechamento.SelectQueryTipoCbo
            dttable1.Load(command.ExecuteReader())

            dttable1.Rows.Add("")

            With CbxPagoForma
                .DisplayMember = "tp_descricao"
                .DataSource = dttable1.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = Nothing
            End With

            command.Dispose()
            command = Nothing
        Catch ex As Exception
            Exit Sub
        End Try

        connection1.Close()

    End Sub
    ''' <summary>
    ''' When a payment method is chosen and the type is an entry, it asks whether the monthly fee
    ''' was paid, and "No" exits with nothing written. Otherwise, including when no question is
    ''' asked, it marks the CPF's associate rows in this cash session as closed with the user and
    ''' tipo_pag, then marks the client as paid.
    ''' </summary>
    Private Sub FechamentoAssociado()

        Dim fechamento As String = 0
        Dim tipopag As Integer = 0

        If Trim(CbxPagoForma.Text) <> Nothing Then
            If Trim(CbxTipoCompra.Text) = "Entrada" Or Trim(CbxTipoCompra.Text) = "Entrada rebuy" Or CbxTipoCompra.Text = "Entrada Jackpot" Or CbxTipoCompra.Text = "Entrada Jackpot rebuy" Then
                Dim msgmensalidade As MsgBoxResult = MsgBox("Pagou Mensalidade(ASSOCIADO)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Mensalidade")
                If msgmensalidade = vbYes Then
                    fechamento = 1
                    tipopag = tipo_pag
                Else
                    Exit Sub
                End If
            End If

        End If

        Dim comando As MySql.Data.MySqlClient.MySqlCommand = connection5.CreateCommand
        connection5.Close()
        connection5.Open()

        comando.CommandText = Nothing
        comando.CommandText = "UPDATE relatorio_associados SET ra_fechamento=1 , ra_usuario=@usuario , ra_tipopag=" & tipo_pag & "  WHERE ra_cpf=@cpf AND ra_cx_id=" & FrmMenuPrincipal.caixa_id & " "
        comando.Parameters.AddWithValue("@usuario", USUARIO)
        comando.Parameters.AddWithValue("@cpf", cpf)

        Try
            comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        connection5.Close()
        connection5.Open()

        comando.CommandText = Nothing
        ' Reuses the @cpf binding still on the command. The leftover @usuario is not referenced by
        ' this statement.
        comando.CommandText = "update cliente set cl_pago = 1 where cl_cpf = @cpf"

        Try
            comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


        connection5.Close()

    End Sub
    ''' <summary>
    ''' Counts placements above 0 for tournament codmat. With none, it deletes the tournament's
    ''' ultimo_sorteio row. Otherwise it sets uls_mesa to MesaJog - 1 when that is positive: MesaJog
    ''' 5 gives 4, and MesaJog 1 changes nothing.
    ''' </summary>
    Public Sub AtualizarUltimoSorteio()
        Dim da As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Dim comando As MySql.Data.MySqlClient.MySqlCommand = connection.CreateCommand

        connection.Close()
        connection.Open()

        Dim QtdMesa As Integer = 0

        comando.CommandText = Nothing
        comando.CommandText = "SELECT count(ft_colocacao) as QtdMesa FROM fichas_torneio where ft_torneio_id=" & codmat & " and ft_colocacao >0"
        Try
            ' On error the message is shown and QtdMesa stays 0, which leads into the delete
            ' branch.
            da = comando.ExecuteReader
            If da.Read = True Then
                If IsDBNull(da("QtdMesa")) = False Then
                    QtdMesa = da("QtdMesa")
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        connection.Close()

        If QtdMesa = 0 Then
            connection.Open()

            comando.CommandText = Nothing
            comando.CommandText = "DELETE FROM ultimo_sorteio WHERE uls_torneio=" & codmat & ""
            Try
                da = comando.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            connection.Close()
        Else
            Dim mesaAnterior As Integer = MesaJog - 1
            If mesaAnterior > 0 Then

                connection.Close()
                connection.Open()

                comando.CommandText = Nothing
                comando.CommandText = "UPDATE ultimo_sorteio SET uls_mesa=" & mesaAnterior & " WHERE uls_torneio=" & codmat & ""
                Try
                    da = comando.ExecuteReader
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                connection.Close()

            End If
        End If

        connection.Close()

    End Sub


    ''' <summary>
    ''' Opens the general cash form modally; this form waits until it closes.
    ''' </summary>
    Private Sub BtnCaixaGeral_Click(sender As Object, e As EventArgs) Handles BtnCaixaGeral.Click
        FrmCaixaGeral.ShowDialog()
    End Sub
End Class
