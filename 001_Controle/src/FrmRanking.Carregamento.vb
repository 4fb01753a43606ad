' Sets up the ranking screen and saves a ranking's formula factors. On load, the form sets its
' tooltips and title. It picks which panels, grids and fields to show from
' FrmMenuPrincipal.codigo_empresa, opens the local database connection, and then calls
' BtnNovo_Click to fill the ranking grid and clear the editor. Form-level variables carry values
' between the methods: Bota_dados copies the text boxes and the first two rows of Dgv_FMP and
' Dgv_FMJ into them, and Factorer_formulas sends those values to the ranking table. altera_ranking
' chooses between updating the row with id_ranking and inserting a new row, and Limpa_dados resets
' it to 0.
Partial Public Class FrmRanking
    Inherits System.Windows.Forms.Form

    Private Sub FrmRanking_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        FrmMenuPrincipal.RankingsToolStripMenuItem.BackColor = Color.Transparent
    End Sub

    Private Sub FrmRanking_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only Objeto_LDM sets this flag to True, so it is reset on every load before the company
        ' layout is chosen.
        LDMFormula = False


        Dim toolt = New ToolTip()
        ' Delays are in milliseconds: the tip appears after 1 second, stays for 5, and takes 0.5
        ' seconds to reappear when moving between buttons.
        toolt.AutoPopDelay = 5000
        toolt.InitialDelay = 1000
        toolt.ReshowDelay = 500
        toolt.ShowAlways = True
        toolt.SetToolTip(Me.Btn_confirmar, "Confirmar")
        toolt.SetToolTip(Me.Btn_deletar, "Deletar")
        toolt.SetToolTip(Me.BtnNovo, "Novo")
        toolt.SetToolTip(Me.Btn_atualizar, "Atualizar")
        toolt.SetToolTip(Me.Btn_Cliente, "Clientes")
        toolt.SetToolTip(Me.Btn_Bar, "Bar")
        toolt.SetToolTip(Me.Btn_Vincular_cartao, "Vincular Cartões")
        toolt.SetToolTip(Me.Btn_incluir_torneio, "Incluir torneios")
        toolt.SetToolTip(Me.Btn_Fichas, "Fichas")
        toolt.SetToolTip(Me.Btn_Cartaoes_abertos, "Cartões abertos")
        toolt.SetToolTip(Me.Btn_torneios, "Torneios")
        toolt.SetToolTip(Me.Btn_Relatorios, "Relatórios")

        FrmMenuPrincipal.Permissao_usuario()

        ModuloDesabilitar_timers.Timers_desabilitados()

        Frm_espera.Show()


        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:.RANKING.:."

        Me.BackColor = FrmAccessoSist.BackColor

        ' The order of these checks matters: the company codes are matched before any other
        ' positive code, which gets the Objeto_LDM layout.
        If FrmMenuPrincipal.codigo_empresa = CodEmpVelveNex Then

            Escondi_objeto_388()
        ElseIf FrmMenuPrincipal.codigo_empresa = CodEmpBelnoNex Then
            Escondi_objeto_5002()
        ElseIf FrmMenuPrincipal.codigo_empresa = CodEmpCaltaNia Then
            Escondi_objeto_385()
        ElseIf FrmMenuPrincipal.codigo_empresa = QuaviVik Then
            ' This code gets the same layout as CodEmpBelnoNex.
            Escondi_objeto_5002()

        ElseIf FrmMenuPrincipal.codigo_empresa = CodEmpSyvoVo Then
            Escondi_objeto_5129()
        ElseIf FrmMenuPrincipal.codigo_empresa > 0 Then
            Objeto_LDM()
        Else
            Objeto_LDM()
        End If


        ' The first check tries to open the connection. The second check runs after that attempt
        ' and closes the form before any query if the connection is still not open.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If

        If ConectarLocal = False Then
            Me.Close()
            Exit Sub
        End If

        caixa_id = FrmMenuPrincipal.caixa_id
        load_tor = 0
        ' RefrescarDatos reads this query, so it must be set before BtnNovo_Click runs below.
        Filtro = "SELECT rk_id Código, rk_nome as Nome from ranking order by rk_nome"

        Ler_torneio_id()

        ' load_tor is 0 only while Ler_torneio_id runs and is 1 for the rest of the form's life.
        load_tor = 1


        ' Loading ends in the same state as pressing Novo: the ranking grid is filled and the
        ' editor is empty.
        BtnNovo_Click(sender, e)

        Frm_espera.Close()

    End Sub

    Sub Objeto_LDM()
        ' With LDMFormula True, Bota_dados stores fact_manu as 1 whatever the checkbox shows
        ' later.
        LDMFormula = True
        ChkB_Factores_Manualmente.Checked = True
        Panel_Valor_da_Entrada.Visible = True
        PanelUsar.Visible = True


    End Sub

    Sub Escondi_objeto_388()

        ' Hides the factor panels, the factor grids and the manual-factor option, leaving only the
        ' basic ranking fields.
        PanelFatores.Visible = False
        lblCOunt_DGV_FMJ.Visible = False
        Label26.Visible = False
        Dgv_FMJ.Visible = False
        Dgv_FMP.Visible = False
        Panel6.Visible = False

        Btn_duplicate.Visible = False
        ChkB_Factores_Manualmente.Visible = False

        Panel_Valor_da_Entrada.Visible = False
        Panel_valor_brutos.Visible = False

    End Sub

    Sub Escondi_objeto_390()

        PanelFatores.Visible = False
        lblCOunt_DGV_FMJ.Visible = False
        Label26.Visible = False
        Dgv_FMJ.Visible = False
        Dgv_FMP.Visible = False
        Panel6.Visible = True

        Btn_duplicate.Visible = False
        ChkB_Factores_Manualmente.Visible = False
        Label19.Visible = False
        txt_perc_max.Visible = False
        Panel_Valor_da_Entrada.Visible = False
        Panel_valor_brutos.Visible = False
        PanelUsar.Visible = False

    End Sub

    Sub Escondi_objeto_385()


        lblCOunt_DGV_FMJ.Visible = False
        Label26.Visible = False
        Dgv_FMJ.Visible = False
        Dgv_FMP.Visible = False
        Panel6.Visible = False

        Btn_duplicate.Visible = False
        ChkB_Factores_Manualmente.Visible = False

        Panel_Valor_da_Entrada.Visible = True
        Panel_valor_brutos.Visible = True
        PanelUsar.Visible = True

    End Sub

    Sub Escondi_objeto_5002()

        PanelFatores.Visible = False
        lblCOunt_DGV_FMJ.Visible = False
        Label26.Visible = False
        Dgv_FMJ.Visible = False
        Dgv_FMP.Visible = False
        Panel6.Visible = True
        Btn_duplicate.Visible = False
        ChkB_Factores_Manualmente.Visible = False

        Panel_Valor_da_Entrada.Visible = True
        Panel_valor_brutos.Visible = False


        ' Hides the percentage fields from the fourth column through the maximum, so only the
        ' first three percentages stay visible.
        Label13.Visible = False
        txt_perc_col4.Visible = False

        Label14.Visible = False
        txt_perc_col5.Visible = False

        Label15.Visible = False
        txt_perc_col6.Visible = False
        Label16.Visible = False
        txt_perc_col7.Visible = False
        Label17.Visible = False
        txt_perc_col8.Visible = False
        Label18.Visible = False
        txt_perc_col9.Visible = False
        Label19.Visible = False
        txt_perc_max.Visible = False
        PanelUsar.Visible = False
    End Sub

    Sub Escondi_objeto_5129()

        ' Clears the flag and unchecks the manual-factor box again here, so Bota_dados takes
        ' fact_manu from the checkbox, which is now 0.
        LDMFormula = False
        ChkB_Factores_Manualmente.Checked = False
        Panel_Valor_da_Entrada.Visible = False
        PanelUsar.Visible = False

        Panel_valor_brutos.Visible = False

        Panel6.Visible = True

        PanelFatores.Visible = False

        Panel_valor_brutos.Visible = False

        Label19.Visible = False
        txt_perc_max.Visible = False

        Panel5.Visible = False
        Panel_Valor_da_Entrada.Visible = False

        BtnDuplicar.Visible = True
        Btn_deletar.Visible = True

        ChkRankingGeral.Visible = True


    End Sub

    Private Sub RefrescarDatos()
        Try
            ' The DataSet is emptied first so that Fill does not add the new rows to those already
            ' in the "ranking" table.
            Ds.clear()
            ' Closing before opening makes the open start from a closed connection whatever state
            ' an earlier call left it in.
            connection.Close()
            connection.Open()
            Comando = New MySql.Data.MySqlClient.MySqlCommand(Filtro, connection)
            Adaptor = New MySql.Data.MySqlClient.MySqlDataAdapter(Comando)
            Adaptor.Fill(Ds, "ranking")
            dgv_ranking.DataSource = Ds
            dgv_ranking.DataMember = "ranking"
            connection.Close()

            ' If any step fails, the exception is caught here and the grid and both count labels
            ' stay as they were.
            LoadRankingRecord()

            Load_Torneio_RankingRecord()

        Catch ex As Exception

        End Try
    End Sub
    Sub LoadRankingRecord()
        lbl_Count_ranking.Text = dgv_ranking.RowCount
    End Sub
    Sub Load_Torneio_RankingRecord()
        ' The label shows one less than RowCount. For example, a grid showing four rows gives a
        ' label of 3.
        lbl_Count_tr_rk.Text = Dgv_torneio_ranking.RowCount - 1
    End Sub

    Sub Load_factoresRecord()
        ' The label formula depends on the checkbox: when checked the label is RowCount minus 1,
        ' otherwise it is RowCount minus 2 and DGV_VPB's count is also shown. For example, with 5
        ' rows, checked gives 4 and unchecked gives 3.
        If ChkB_Factores_Manualmente.Checked = True Then

            lblCOunt_DGV_FMJ.Text = Dgv_FMJ.RowCount - 1

        Else
            lblCOunt_DGV_FMJ.Text = Dgv_FMJ.RowCount - 2
            Label6.Text = DGV_VPB.RowCount - 1

        End If
    End Sub

    Sub BtnNovo_Click(sender As Object, e As EventArgs) Handles BtnNovo.Click

        Dgv_FMJ.Enabled = False
        Dgv_FMP.Enabled = False
        DGV_VPB.Enabled = False
        Rdb_Usar_Nao.Checked = True
        Rdb_Usar_Sim.Checked = False
        ' Limpa_dados runs after the refresh and turns Btn_confirmar off and txt_id_ranking on.
        ' The two lines after it undo those settings for new-record entry.
        txt_nome_ranking.Enabled = True
        RefrescarDatos()
        Limpa_dados()

        txt_id_ranking.Enabled = False

        Btn_confirmar.Enabled = True

        Load_Torneio_RankingRecord()

    End Sub

    Private Sub Bota_dados()


        ' In Visual Basic, comparing a string to Nothing treats Nothing as an empty string. A
        ' blank or all-space ID therefore leaves id_ranking as it was, which is 0 after
        ' Limpa_dados.
        If Trim(txt_id_ranking.Text) <> Nothing Then
            id_ranking = txt_id_ranking.Text
        End If


        nome_ranking = txt_nome_ranking.Text


        rk_geral = 0
        If ChkRankingGeral.Checked Then
            rk_geral = 1
        End If


        ' The text boxes are assigned directly, so their contents are converted to the variables'
        ' types by Visual Basic's implicit conversion.
        p1 = txt_perc_col1.Text
        p2 = txt_perc_col2.Text
        p3 = txt_perc_col3.Text
        p4 = txt_perc_col4.Text
        p5 = txt_perc_col5.Text
        p6 = txt_perc_col6.Text
        p7 = txt_perc_col7.Text
        p8 = txt_perc_col8.Text
        p9 = txt_perc_col9.Text

        pontos_pre = Txt_Pontos_pres.Text


        If ChkB_Factores_Manualmente.Checked = True Then
            fact_manu = 1
        ElseIf ChkB_Factores_Manualmente.Checked = False Then
            fact_manu = 0
        End If

        ' LDMFormula overrides the checkbox, so fact_manu is 1 even when the box is unchecked.
        If LDMFormula Then
            fact_manu = 1
        End If


        FormatoDinheiro()


        Try
            ' Row 0 of each grid fills the first set of factors and row 1 fills the _p set. If a
            ' row or cell is missing, reading stops at that point and the later variables keep
            ' their earlier values, which are 0 after Limpa_dados.
            fmp = Dgv_FMP.Rows(0).Cells(0).Value
            fmp2 = Dgv_FMP.Rows(0).Cells(1).Value
            fmpp = Dgv_FMP.Rows(0).Cells(2).Value
            fmj = Dgv_FMJ.Rows(0).Cells(0).Value
            fmj2 = Dgv_FMJ.Rows(0).Cells(1).Value
            fmjp = Dgv_FMJ.Rows(0).Cells(2).Value

            fmp1_p = Dgv_FMP.Rows(1).Cells(0).Value
            fmp2_p = Dgv_FMP.Rows(1).Cells(1).Value
            fmp_pp = Dgv_FMP.Rows(1).Cells(2).Value
            fmj1_p = Dgv_FMJ.Rows(1).Cells(0).Value
            fmj2_p = Dgv_FMJ.Rows(1).Cells(1).Value
            fmjp_p = Dgv_FMJ.Rows(1).Cells(2).Value

        Catch ex As Exception

        End Try


    End Sub

    Private Sub Limpa_dados()

        ' altera_ranking set to 0 makes the next Factorer_formulas call insert a new row instead
        ' of updating one.
        altera_ranking = 0
        id_ranking = 0
        txt_id_ranking.Clear()
        txt_nome_ranking.Clear()
        txt_nome_ranking.Focus()

        txt_id_ranking.Enabled = True


        p1 = 0
        p2 = 0
        p3 = 0
        p4 = 0
        p5 = 0
        p5 = 0
        p6 = 0
        p7 = 0
        p8 = 0
        p9 = 0

        ToPerc = "0"

        txt_perc_col1.Text = "0"
        txt_perc_col2.Text = "0"
        txt_perc_col3.Text = "0"
        txt_perc_col4.Text = "0"
        txt_perc_col5.Text = "0"
        txt_perc_col6.Text = "0"
        txt_perc_col7.Text = "0"
        txt_perc_col8.Text = "0"
        txt_perc_col9.Text = "0"
        txt_perc_max.Text = "0"

        txt_perc_max.BackColor = Color.WhiteSmoke

        Txt_Pontos_pres.Text = "0"

        ChkB_Factores_Manualmente.Checked = False
        ChkB_Factores_Manualmente.Enabled = True
        lblCOunt_DGV_FMJ.Text = "0"

        ' The checkbox was unchecked just above, so this sets fact_manu to 0.
        If ChkB_Factores_Manualmente.Checked = True Then
            fact_manu = 1
        ElseIf ChkB_Factores_Manualmente.Checked = False Then
            fact_manu = 0
        End If

        fmj = 0
        fmj2 = 0
        fmjp = 0

        fmj1_p = 0
        fmj2_p = 0
        fmjp_p = 0

        fmp = 0
        fmp2 = 0
        fmpp = 0
        fmp1_p = 0
        fmp2_p = 0
        fmp_pp = 0


        Btn_confirmar.Enabled = False
        Btn_deletar.Enabled = False
        altera_ranking = 0

        ' Emptying the grids means Bota_dados finds no row 0 until new rows are entered, so the
        ' factor variables keep the zeros set above.
        Dgv_torneio_ranking.Rows.Clear()
        Dgv_FMJ.Rows.Clear()
        Dgv_FMP.Rows.Clear()
        DGV_VPB.Rows.Clear()

        BtnDuplicar.Enabled = False


        ' rk_geral and the checkbox are reset together, so the next Bota_dados again reads 0 from
        ' the unchecked box.
        ChkRankingGeral.Checked = False
        rk_geral = 0
        PanelRankinranking.Visible = False

    End Sub

    Private Sub Factorer_formulas()

        ' This local Comando is separate from the form-level one that RefrescarDatos assigns.
        Dim Comando As MySql.Data.MySqlClient.MySqlCommand = connection.CreateCommand
        Dim reader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        ' Bota_dados must run before the parameters are built, because the parameters read the
        ' variables it fills.
        Bota_dados()

        If altera_ranking = 1 Then
            Comando.CommandText = Nothing
            ' The ID is joined into the text. For example, with altera_ranking 1 and id_ranking 7
            ' the statement ends in WHERE rk_id = 7. The update leaves rk_nome unchanged.
            Comando.CommandText = ("UPDATE ranking SET rk_fmj1 = @fmj1, rk_fmj2 = @fmj2, rk_fmjp = @fmjp, rk_fmj1_p = @fmj1_p, rk_fmj2_p = @fmj2_p,  rk_fmjp_p = @fmjp_p, rk_fmp1 = @fmp, rk_fmp2 = @fmp2, rk_fmp_p = @fmpp, rk_fmp1_p = @fmp1_p, rk_fmp2_p = @fmp2_p , rk_fmp_pp = @fmp_pp WHERE rk_id = " & id_ranking)

        Else

            Comando.CommandText = Nothing

            Comando.CommandText = ("INSERT INTO ranking (rk_nome, rk_fmj1, rk_fmj2, rk_fmjp, rk_fmj1_p, rk_fmj2_p, rk_fmjp_p, rk_fmp1, rk_fmp2, rk_fmp_p, rk_fmp1_p, rk_fmp2_p, rk_fmp_pp) VALUES (@nome,@fmj1,@fmj2,@fmjp,@fmj1_p,@fmj2_p,@fmjp_p,@fmp,@fmp2,@fmpp,@fmp1_p,@fmp2_p,@fmp_pp)")
            ' Only the insert branch uses @nome, so a new row gets its name together with the
            ' twelve factor columns.
            Comando.Parameters.AddWithValue("@nome", nome_ranking)

        End If


        ' The twelve decimal parameters are added after the branch because both statements use the
        ' same names.
        Comando.Parameters.Add("@fmj1", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmj1").Value = fmj
        Comando.Parameters.Add("@fmj2", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmj2").Value = fmj2
        Comando.Parameters.Add("@fmjp", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmjp").Value = fmjp
        Comando.Parameters.Add("@fmj1_p", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmj1_p").Value = fmj1_p
        Comando.Parameters.Add("@fmj2_p", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmj2_p").Value = fmj2_p
        Comando.Parameters.Add("@fmjp_p", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmjp_p").Value = fmjp_p


        Comando.Parameters.Add("@fmp", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmp").Value = fmp
        Comando.Parameters.Add("@fmp2", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmp2").Value = fmp2
        Comando.Parameters.Add("@fmpp", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmpp").Value = fmpp
        Comando.Parameters.Add("@fmp1_p", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmp1_p").Value = fmp1_p
        Comando.Parameters.Add("@fmp2_p", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmp2_p").Value = fmp2_p
        Comando.Parameters.Add("@fmp_pp", MySql.Data.MySqlClient.MySqlDbType.Decimal)
        Comando.Parameters("@fmp_pp").Value = fmp_pp


        ' ExecuteReader runs the UPDATE or INSERT.
        reader = Comando.ExecuteReader()


    End Sub

End Class
