Imports MySql.Data.MySqlClient

Partial Public Class FrmTorneio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the card's fichas_torneio rows for tournament codmat when the cpf has no movement
    ''' with mo_entrada=1 for that tournament in register caixa_id, then logs the last statement
    ''' run. Compra_tor is preset to 1 so that, if no row can be read, the delete is skipped rather
    ''' than run.
    ''' </summary>
    Public Sub Jog_torneio_compra()
        ' A blank or whitespace-only cpf stops here, before any connection work.
        If Trim(cpf) = Nothing Then Exit Sub
        Dim rsg As MySqlDataReader = Nothing
        Dim cmdg As MySqlCommand = MetodoConexao.connection.CreateCommand
        ' Closing before opening lets the shared connection be opened whatever state earlier code
        ' left it in; the same Close/Open pair precedes each command in this file.
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        cmdg.CommandText = Nothing
        cmdg.CommandText = "SELECT count(mo_id) as Compra_tor FROM movimento where mo_codmat=" & codmat & " and mo_cpf = @cpf and mo_cartao = @cartao and mo_cx_id = " & caixa_id & " and mo_entrada=1"
        ' @cpf and @cartao stay on cmdg and are reused by the DELETE below, which only swaps
        ' CommandText.
        cmdg.Parameters.AddWithValue("@cpf", cpf)
        cmdg.Parameters.AddWithValue("@cartao", numero)
        Try
            rsg = cmdg.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Compra_tor = 1
        If rsg.Read Then
            If IsDBNull(rsg("Compra_tor")) = False Then
                Compra_tor = rsg("Compra_tor")
            End If
        End If
        MetodoConexao.connection.Close()

        ' Example: a card with two entry rows gives Compra_tor = 2 and keeps its chips record;
        ' with none, COUNT returns 0 and the rows are deleted.
        If Compra_tor = 0 Then
            MetodoConexao.connection.Open()
            cmdg.CommandText = Nothing
            cmdg.CommandText = "DELETE FROM fichas_torneio WHERE ft_torneio_id=" & codmat & " AND ft_cpf = @cpf AND ft_cartao= @cartao" & ""
            Try
                rsg = cmdg.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
        MetodoConexao.connection.Close()
        Dim texto_log_msg As String

        ' CommandText holds whichever statement ran last, so the log shows the DELETE when it ran
        ' and the SELECT otherwise; single quotes are turned into double quotes before logging.
        texto_log_msg = cmdg.CommandText
        texto_log_msg = Replace(texto_log_msg, "'", Chr(34))
        MetodoConexao.Log_Informacaoe = Nothing
        ' Log_Informacaoe is set before LOG() is called; the entry is the current time, the
        ' statement and the method name.
        MetodoConexao.Log_Informacaoe = Now & "  " & texto_log_msg & "  jog_torneio_compra()"
        MetodoConexao.LOG()

    End Sub


    ''' <summary>
    ''' Only builds the query text into stm1; nothing is executed here. Each result row is one card
    ''' and movement status for tournament critical_torneio in register caixa_id, limited to 'T'
    ''' items.
    ''' </summary>
    Private Sub Stm_torneio()
        If caixa_id = Nothing Then Exit Sub
        stm1 = Nothing
        ' Total is sum(quantity × value) minus the free value of the client's 'T' movements in the
        ' register, and Saldo also subtracts what was paid. For example, 3 × 50 with 20 paid and
        ' 10 free gives Total 140 and Saldo 120. Colocação is read from ft_valor, Mesa from
        ' ft_colocacao and Posição from ft_posicao, each 0 without a fichas_torneio row. Bônus is
        ' 'Sim' when the entry row predates tr_tempo_time_chip. critical_joga_buscar is spliced
        ' just before GROUP BY and so must continue the WHERE clause as valid SQL.
        stm1 = "Select mo_cartao As Cartao, If((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, (Select cast(sum(mo_quantidade * mo_valor)-sum(mo_valor_gratuito) As Decimal(10,2)) from movimento where mo_cx_id = " & caixa_id & " and mo_cpf = cl_cpf and mo_ma_status = 'T') As Total, (Select cast(sum(mo_quantidade * mo_valor)-sum(mo_pago)-sum(mo_valor_gratuito) As Decimal(10,2)) from movimento where mo_cx_id =" & caixa_id & " and mo_cpf = cl_cpf and mo_ma_status = 'T' ) As Saldo, IFNULL((Select ft_valor from fichas_torneio where mo_codmat = ft_torneio_id And mo_cartao = ft_cartao),0) As Colocação, IFNULL((Select ft_qtdfichas from fichas_torneio where mo_codmat = ft_torneio_id And mo_cartao = ft_cartao),0) As Fichas, IFNULL((Select ft_colocacao from fichas_torneio where mo_codmat = ft_torneio_id And mo_cartao = ft_cartao),0) As Mesa, IFNULL((Select ft_posicao from fichas_torneio where mo_codmat = ft_torneio_id And mo_cartao = ft_cartao),0) As Posição, IFNULL((Select ft_premio from fichas_torneio where mo_codmat = ft_torneio_id And mo_cartao = ft_cartao),0) As Prêmio,min(mo_data) As Data, mo_id as id,  (select 'Sim'from movimento,torneio where mo_id = id and mo_codmat = ma_codmat and mo_entrada = 1 and mo_codmat = tr_id and mo_data < tr_tempo_time_chip) as Bônus, mo_status as Situação,  (Select sum(mo_entrada) from movimento where mo_cx_id = " & caixa_id & " and mo_cpf = cl_cpf and mo_codmat = " & critical_torneio & ") As Entrada, (Select sum(mo_rebuy) from movimento where mo_cx_id = " & caixa_id & " and mo_cpf = cl_cpf and mo_codmat = " & critical_torneio & ") As Rebuy, (Select sum(mo_addon) from movimento where mo_cx_id = " & caixa_id & " and mo_cpf = cl_cpf and mo_codmat = " & critical_torneio & ") As AddOn, mo_codmat as Torneio FROM(movimento, material, cliente) where mo_cx_id = " & caixa_id & " And mo_codmat = " & critical_torneio & " And ma_status = 'T' and mo_ma_status = 'T' and mo_cpf = cl_cpf" & critical_joga_buscar & " group by mo_cartao,mo_status order by mo_status,mo_cartao,mo_status"
    End Sub

    ''' <summary>
    ''' Fills the fr_nome_mat_cartao_5 combo on connection1 with the tournaments held on the open
    ''' register's date, shown as name and id. Any failure closes the connection and returns without
    ''' a message.
    ''' </summary>
    Private Sub Busca_material_cartao_5()

        Dim caixa_data As String = Nothing
        Try

            Dim cmd1 As MySqlCommand = MetodoConexao.connection1.CreateCommand
            MetodoConexao.connection1.Close()
            MetodoConexao.connection1.Open()

            If Trim(fr_nome_mat_cartao_5.Text) <> Nothing Then
                fr_nome_mat_cartao_5.Text = Nothing
            End If
            ' The register id is copied from FrmMenuPrincipal on each call; with no register the
            ' combo is left unbound.
            caixa_id = FrmMenuPrincipal.caixa_id
            If caixa_id = Nothing Then
                MetodoConexao.connection1.Close()
                Exit Sub
            End If
            ' tr_data is cut to its date part so that a tournament at any hour of the register's
            ' day matches cx_data.
            caixa_data = "SELECT cx_data, concat(tr_nome,' - ',tr_id) as nome_cod FROM caixa,torneio where cX_id=" & caixa_id & " and DATE_FORMAT(tr_data,'%Y-%m-%d')=cx_data"
            cmd1.CommandType = CommandType.Text
            cmd1.CommandText = caixa_data
            Dim dt1 As DataTable = New DataTable()
            dt1.Load(cmd1.ExecuteReader())
            With fr_nome_mat_cartao_5
                .DisplayMember = "nome_cod"
                .DataSource = dt1.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                ' TorAnt is applied after binding, because assigning DataSource moves the
                ' selection to the first row and would otherwise replace the earlier choice.
                If TorAnt <> Nothing Then
                    .Text = TorAnt
                End If
            End With

            cmd1.Dispose()
            cmd1 = Nothing
        Catch ex As Exception
            MetodoConexao.connection1.Close()
            Exit Sub
        End Try
        MetodoConexao.connection1.Close()

    End Sub
    ''' <summary>
    ''' Marks the cpf as associated (cl_estado 1), with the amount from Alteracao and the register
    ''' date as association date, and mirrors this in Chk_estado and DTP_Data_Assiado.
    ''' </summary>
    Public Sub Re_associado()
        Dim cmdas As MySqlCommand = MetodoConexao.connection1.CreateCommand
        Dim rsas As MySqlDataReader = Nothing

        Associado_Data_hora = Nothing
        estado = 1
        Chk_estado.Checked = True
        DTP_Data_Assiado.Value = CDate(FrmMenuPrincipal.cx_data)
        Associado_Data_hora = FrmMenuPrincipal.cx_data

        ' The register date is parsed with the current culture and rebuilt as zero-padded
        ' year-MM-dd, so the SQL literal does not depend on how cx_data is written; day 5 of month
        ' 3 ends in "-03-05".
        dia = Format(Convert.ToDateTime(Associado_Data_hora), "dd")
        mes = Format(Convert.ToDateTime(Associado_Data_hora), "MM")
        ano = Format(Convert.ToDateTime(Associado_Data_hora), "yyyy")

        ' CDec throws for a non-numeric Alteracao before any database work is done.
        cl_associado_valor = CDec(Alteracao)
        MetodoConexao.connection1.Close()
        MetodoConexao.connection1.Open()

        cmdas.CommandText = "update cliente set cl_associado_valor = @cl_associado_valor,cl_associa_data_hora =  '" & ano & "-" & mes & "-" & dia & "',cl_estado = '" & estado & "' where cl_cpf = @cl_cpf"
        cmdas.Parameters.Add("@cl_associado_valor", MySqlDbType.Decimal)
        cmdas.Parameters("@cl_associado_valor").Value = cl_associado_valor
        cmdas.Parameters.AddWithValue("@cl_cpf", cpf)

        ' An Exit Sub in the Catch still runs Finally, so the reader and connection1 are closed
        ' after success and after a MySQL error alike; other exception types are not caught here.
        Try
            rsas = cmdas.ExecuteReader()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.Message)
            Exit Sub
        Finally
            If rsas IsNot Nothing Then rsas.Close()
            MetodoConexao.connection1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Ends the association: sets cl_estado to 0 and stamps cl_associa_data_hora with the current
    ''' time to the minute, with seconds fixed at 00.
    ''' </summary>
    Public Sub De_associado()
        Dim cmdas As MySqlCommand = MetodoConexao.connection1.CreateCommand
        Dim rsas As MySqlDataReader = Nothing
        Dim ano As String = Nothing
        Dim dia As String = Nothing
        Dim mes As String = Nothing
        Dim min As String = Nothing
        Dim hora As String = Nothing

        Associado_Data_hora = Nothing
        estado = 0
        ' AGORA() runs first because it fills the AnoAgora to MinutoAgora fields that the
        ' statement below reads.
        FrmAgora.AGORA()
        MetodoConexao.connection1.Close()
        MetodoConexao.connection1.Open()
        cmdas.CommandText = "update cliente set cl_associa_data_hora =  '" & FrmAgora.AnoAgora & "-" & FrmAgora.MesAgora & "-" & FrmAgora.DiaAgora & " " & FrmAgora.HoraAgora & ":" & FrmAgora.MinutoAgora & ":00" & "'" & ",cl_estado = '" & estado & "' where cl_cpf = @cl_cpf"
        cmdas.Parameters.AddWithValue("@cl_cpf", cpf)

        ' As in Re_associado, Finally closes the reader and connection1 even on the Exit Sub path.
        Try
            rsas = cmdas.ExecuteReader()
        Catch ex As MySqlException
            MsgBox("Error: " & ex.Message)
            Exit Sub
        Finally
            If rsas IsNot Nothing Then rsas.Close()
            MetodoConexao.connection1.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs when focus leaves the card field: Timers_false and Timers_true bracket the card lookup
    ''' and the refresh of the credit panel and social-action check. With exit_sub = 2 the form
    ''' closes instead, and Timers_true is not reached.
    ''' </summary>
    Private Sub Fr_cartao_cliente_5_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Fr_cartao_cliente_5.Leave
        Timers_false()
        If exit_sub = 2 Then
            Me.Close()
            Exit Sub
        End If
        If Trim(Fr_cartao_cliente_5.Text) <> Nothing Then Timer4.Enabled = False
        Ler_cartao()

        TxtLimiteCred.Text = 0.0

        ' The available credit stays 0 unless VerificarDividasCliente succeeds; any failure,
        ' including CInt on a non-numeric card number, is ignored.
        Try
            LimiteCredito.VerificarDividasCliente(cpf, CInt(numero))

            TxtLimiteCred.Text = LimiteCredito.CLiCreditoDispo
        Catch ex As Exception

        End Try
        VerificarAcaoSocial()
        Timers_true()
    End Sub

    ''' <summary>
    ''' Loads the client linked to the typed card in the current register, updates the association,
    ''' dealer-fee and free-entry controls, and triggers the open-sales and tournament reloads.
    ''' </summary>
    Private Sub Ler_cartao()

        Chk_estado.Text = "Associado"
        If Trim(Fr_cartao_cliente_5.Text) = Nothing Then Exit Sub
        Associado_Data_hora = 0
        Chk_estado.Checked = False
        estado_cliente_associado = 0
        numero = Fr_cartao_cliente_5.Text
        ' es is cleared only when a different card is typed, so the Deseja_asso_si prompt below
        ' runs again only for a new card.
        If numero_ant <> numero Then es = 0
        If Trim(numero) = Nothing Then Exit Sub
        numero_ant = numero
        If fr_cliente_cartao_5.BackColor <> Color.White Then fr_cliente_cartao_5.BackColor = Color.White
        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim rs As MySqlDataReader = Nothing
        If FrmAccessoSist.e_limite_cred = 1 Then
            PanelLimiteCredito.Visible = True
        Else
            PanelLimiteCredito.Visible = False
        End If

        TxtLimiteCred.Text = 0.0

        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        ' ca_cx_id ties the card to the current register, so a card linked only in another
        ' register is treated as unlinked; Data gives the association date without its time.
        cmd.CommandText = "Select *,DATE_FORMAT(cl_associa_data_hora,'%Y-%m-%d') as Data FROM cartao,cliente where ca_cpf = cl_cpf And ca_numero = @numero And ca_cx_id = " & caixa_id & ";"
        cmd.Parameters.AddWithValue("@numero", numero)

        Try
            rs = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If rs.Read Then
            If IsDBNull(rs("ca_numero")) = False Then
                numero = rs("ca_numero")
            End If
            If IsDBNull(rs("cl_nome")) = False Then
                nome = rs("cl_nome")
                fr_cliente_cartao_5.Text = nome
                Nome_cliente = rs("cl_nome")
            End If
            If IsDBNull(rs("cl_cpf")) = False Then
                cpf = rs("cl_cpf")
            End If
            Associado_Data_hora = ""
            If IsDBNull(rs("Data")) = False Then
                Associado_Data_hora = rs("Data")
            End If
            ' While deletar_as or atualisar_as is 1 the state is not recomputed here, but the call
            ' inside the date check below is not gated by these flags.
            If deletar_as = 1 Or atualisar_as = 1 Then
            Else
                Estado_associado_do_cliente()
            End If


            verifica = 3


            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()

            Ver_caixa_aberto_cliente()

            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            If Trim(texto_torneio) = Nothing Then
                texto_torneio = nome
                fr_cliente_cartao_5.Items.Add(texto_torneio)
                fr_cliente_cartao_5.SelectedIndex = 0
            End If

            ' When Data was NULL, CDate fails on the value set above, and the Catch skips both the
            ' picker update and the second state check.
            If Associado_Data_hora <> "0000-00-00" Then
                Try
                    DTP_Data_Assiado.Value = CDate(Associado_Data_hora)
                    Estado_associado_do_cliente()
                Catch ex As Exception
                End Try
            End If

            If estado_cliente_associado = 1 Then
                Chk_estado.Checked = True
                Chk_estado.Enabled = True
                Dim data As String = Nothing

                If Associado_Data_hora <> "0000-00-00" Then
                    Try
                        ' Only the first space-separated token of the picker text is shown, so any
                        ' time part is dropped from the label.
                        Dim data2() As String : data2 = Split(DTP_Data_Assiado.Text, " ")
                        data = data2(0)
                    Catch ex As Exception
                        data = Nothing
                    End Try
                End If
                Chk_estado.Text = "Associado : " & data
            Else
                Chk_estado.Checked = False
                Chk_estado.Text = "Associado"
            End If
        Else
            rs.Close()
            MetodoConexao.connection.Close()
            ' msg_re = 1 asks for a silent reset: the card and client list are cleared without the
            ' "not linked" message, and the flag is consumed.
            If msg_re = 1 Then
                If Trim(Fr_cartao_cliente_5.Text) <> Nothing Then
                    Fr_cartao_cliente_5.Text = Nothing
                End If
                texto_torneio = Nothing
                fr_cliente_cartao_5.Items.Clear()
                msg_re = 0
                Exit Sub
            End If
            MsgBox("Cartão não vinculado", MsgBoxStyle.Critical, "ERRO")
            Chk_estado.Checked = False
            estado_cliente_associado = 0
            If Trim(Fr_cartao_cliente_5.Text) <> Nothing Then
                Fr_cartao_cliente_5.Text = Nothing
            End If
            Fr_cartao_cliente_5.Focus()
            Exit Sub
        End If


        ' The card is read a second time with the number taken again from the text box. On success
        ' the total, client list and card text are refreshed. Both the open-sales grid and the
        ' tournament records reload after either outcome, except on the silent reset path.
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        Try
            numero = Fr_cartao_cliente_5.Text
            fr_tot_ger_5.Text = total
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            cmd.CommandText = "Select * FROM cartao,cliente where ca_cpf = cl_cpf And ca_numero = @numero And ca_cx_id = " & caixa_id & ";"
            ' Only the value changes; the @numero parameter added for the first query is reused.
            cmd.Parameters("@numero").Value = numero


            Try
                rs = cmd.ExecuteReader()
            Catch ex As Exception

                MsgBox(ex.Message)
                Exit Sub
            End Try

            If rs.Read Then

                numero = rs("ca_numero")
                nome = rs("cl_nome")
                cpf = rs("cl_cpf")

                verifica = 3

                MetodoConexao.connection.Close()
                MetodoConexao.connection.Open()

                Ver_caixa_aberto_cliente()

                MetodoConexao.connection.Close()
                MetodoConexao.connection.Open()
                If Trim(texto_torneio) = Nothing Then
                    texto_torneio = nome
                    fr_cliente_cartao_5.Items.Add(texto_torneio)
                    fr_cliente_cartao_5.SelectedIndex = 0
                End If

                Fr_cartao_cliente_5.Text = numero
            Else
                If msg_re = 1 Then
                    If Trim(Fr_cartao_cliente_5.Text) <> Nothing Then
                        Fr_cartao_cliente_5.Text = Nothing
                    End If
                    texto_torneio = Nothing
                    fr_cliente_cartao_5.Items.Clear()
                    msg_re = 0
                    Exit Sub
                End If

                MsgBox("Error: Cartão não vinculado")
                If Trim(Fr_cartao_cliente_5.Text) <> Nothing Then
                    Fr_cartao_cliente_5.Text = Nothing
                End If
                Fr_cartao_cliente_5.Focus()

            End If
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()

            Busca_vendas_abertas_cliente_5()
            LoadTorneiosRecord()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' With taxa_dealer_10 at 0 the dealer-fee option is disabled; otherwise the card's entry
        ' movement decides the fee and free-entry checkboxes.
        If taxa_dealer_10 = 0.0 Then
            Chk_taxa_dealer.Checked = False
            Chk_taxa_dealer.Enabled = False

            If es = 0 Then
                es = 1
                If deletar_as = 1 Or atualisar_as = 1 Then
                Else
                    Deseja_asso_si()
                End If

            End If

        Else
            Dim entrada As Integer = 0
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            ' Only rows with mo_entrada=1 are read, and only the first returned row is used.
            cmd.CommandText = "Select mo_taxa_delear_estado,mo_entrada,mo_gratuito FROM movimento where mo_cpf = @cpf and mo_cartao = @numero and mo_cx_id = " & caixa_id & " and mo_entrada=1"
            cmd.Parameters("@numero").Value = numero
            ' @cpf is first added to cmd here; the earlier queries on cmd used only @numero.
            cmd.Parameters.AddWithValue("@cpf", cpf)

            Try
                rs = cmd.ExecuteReader()
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
            If rs.Read Then
                ' mo_taxa_delear_estado and mo_gratutito_estado are fields kept across calls, so a
                ' NULL column leaves the value from an earlier card in place.
                If IsDBNull(rs("mo_taxa_delear_estado")) = False Then
                    mo_taxa_delear_estado = rs("mo_taxa_delear_estado")
                End If
                If IsDBNull(rs("mo_entrada")) = False Then
                    entrada = rs("mo_entrada")
                End If
                If IsDBNull(rs("mo_gratuito")) = False Then
                    mo_gratutito_estado = rs("mo_gratuito")
                End If
                ' An existing entry shows its stored flags read-only; for example, fee state 1
                ' with entry 1 gives a checked, disabled box.
                If mo_taxa_delear_estado = 1 And entrada = 1 Then
                    Chk_taxa_dealer.Checked = True
                    Chk_taxa_dealer.Visible = True
                    Chk_taxa_dealer.Enabled = False
                Else
                    Chk_taxa_dealer.Checked = False
                    Chk_taxa_dealer.Enabled = False
                    Chk_taxa_dealer.Visible = True
                End If
                If mo_gratutito_estado = 1 And entrada = 1 Then
                    Chk_Gratuito.Checked = True
                    Chk_Gratuito.Visible = True
                    Chk_Gratuito.Enabled = False
                Else
                    Chk_Gratuito.Checked = False
                    Chk_Gratuito.Enabled = False
                    Chk_Gratuito.Visible = True
                End If
            Else
                ' With no entry yet, both options are pre-checked and editable, and the cortesia
                ' and association checkboxes are enabled.
                Chk_taxa_dealer.Checked = True
                Chk_taxa_dealer.Enabled = True
                Chk_taxa_dealer.Visible = True
                Chk_cortesia.Enabled = True
                Chk_estado.Enabled = True
                Chk_Gratuito.Checked = True
                Chk_Gratuito.Enabled = True
                Chk_Gratuito.Visible = True
            End If
            MetodoConexao.connection.Close()
            ' This is the same once-per-card association prompt as in the zero-fee branch.
            If es = 0 Then
                es = 1
                If deletar_as = 1 Or atualisar_as = 1 Then
                Else
                    Deseja_asso_si()
                End If

            End If
        End If
    End Sub

End Class
