' Runs the report screen: Load styles the form, opens the database connection and zeroes the
' totals, the check boxes pick one report type, and the confirm button runs the matching report
' routine into DataGridView12. Checking one option unchecks the others, and unchecking chkRanking
' or Chk_movimentacao fires its own CheckedChanged handler, so the order of assignments inside
' these handlers decides which controls end up enabled. The confirm handler zeroes the five total
' boxes, runs the report for the first checked option (ranking routines are further chosen by
' company code), then shows the grid's row count. The export menu opens an Excel form only when
' the grid has a first cell. Frm_espera is shown around the slow steps and closed at the end.
Imports System.Data.SqlClient
Imports System
Imports MySql.Data.MySqlClient
Imports MySql.Data


Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    Private Sub FrmRelatorios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Delays are in milliseconds: a tip appears after 1 s, stays 5 s, and takes 0.5 s when
        ' moving between buttons. ShowAlways lets tips appear even when the form is not active.
        Dim tooltip1 As New ToolTip()
        tooltip1.AutoPopDelay = 5000
        tooltip1.InitialDelay = 1000
        tooltip1.ReshowDelay = 500
        tooltip1.ShowAlways = True

        tooltip1.SetToolTip(Me.Bt_confirma_9, "Confirmar")
        tooltip1.SetToolTip(Me.Btn_incluir_torneio, "Incluir torneios")
        tooltip1.SetToolTip(Me.Btn_torneios, "Torneios")
        tooltip1.SetToolTip(Me.Btn_ranking, "Rankings")


        ModuloDesabilitar_timers.Timers_desabilitados()
        ' Refresh paints the wait form now, because the rest of Load runs on the UI thread and
        ' would otherwise block painting until Load returns.
        Frm_espera.Show()
        Frm_espera.Refresh()

        'TEXTO DO CABECALHO 
        codigo_empresa = codigo_empresa

        ' The title is built from the main menu's title, so it follows whatever text that form
        ' holds at load time.
        Me.Text = FrmMenuPrincipal.Text + " <> TELA  : .:.RELATÓRIO.:."
        ' Every label, panel and caixa check box copies FrmAccessoSist's background so the screen
        ' matches the access form.
        Me.BackColor = FrmAccessoSist.BackColor
        Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor
        Lbl_Data_inicial.BackColor = FrmAccessoSist.BackColor
        Lbl_datafinal.BackColor = FrmAccessoSist.BackColor
        Lbl_total.BackColor = FrmAccessoSist.BackColor
        Lbl_Total_pago.BackColor = FrmAccessoSist.BackColor
        Lbl_Desconto.BackColor = FrmAccessoSist.BackColor
        Lbl_Total_Cta.BackColor = FrmAccessoSist.BackColor
        Panel14.BackColor = FrmAccessoSist.BackColor
        Lbl_seleccionado.BackColor = FrmAccessoSist.BackColor
        ChkCxM.BackColor = FrmAccessoSist.BackColor
        ChkCxF.BackColor = FrmAccessoSist.BackColor
        ChkCxT.BackColor = FrmAccessoSist.BackColor
        ChkCxC.BackColor = FrmAccessoSist.BackColor
        ChkCxTodos.BackColor = FrmAccessoSist.BackColor
        ChkCxCAnalitico.BackColor = FrmAccessoSist.BackColor

        ' The connection step comes before BuscarTipoPag and the report routines, and is skipped
        ' when ConectarLocal is already True.
        If ConectarLocal = False Then
            MetodoConexao.MysqlLocalConexao()
        End If

        BuscarTipoPag()
        ' Each total is set to "0" and then passed through FormatCurrency, so it starts as zero in
        ' the current culture's currency format rather than as a bare digit.
        fr_total_ger_9.Text = "0"
        fr_total_pag_9.Text = "0"
        Txt_tot_compra.Text = "0"
        Txt_tot_jackpot.Text = "0"
        Txt_Total_Desconto.Text = "0"

        fr_total_ger_9.Text = FormatCurrency(fr_total_ger_9.Text)
        fr_total_pag_9.Text = FormatCurrency(fr_total_pag_9.Text)
        Txt_tot_compra.Text = FormatCurrency(Txt_tot_compra.Text)
        Txt_tot_jackpot.Text = FormatCurrency(Txt_tot_jackpot.Text)
        Txt_Total_Desconto.Text = FormatCurrency(Txt_Total_Desconto.Text)

        ' The ranking combo stays disabled until chkRanking is checked; its handler enables it.
        Cbo_Id_ranking.Enabled = False

        ' The jackpot report option is shown for any positive CodigoEmp as well as for
        ' CodEmpSyvoVo, and hidden only when the code is zero or negative.
        If CodigoEmp = CodEmpSyvoVo Or CodigoEmp > 0 Then
            ChkJackPot.Visible = True
        Else
            ChkJackPot.Visible = False
        End If

        If Cbo_Id_ranking.Enabled = False Then
            ' Cbo_Id_ranking was disabled just above, so this branch runs and the wait form shown
            ' at the start of Load is closed here.
            Frm_espera.Close()
        Else
            Cbo_jogadores.Text = Nothing
            Cbo_Id_ranking.Text = Nothing

            FrmMenuPrincipal.Timer2.Enabled = False
            FrmAccessoSist.Timer1.Enabled = False
            FrmMenuPrincipal.Timer1.Enabled = False
            Frm_espera.Close()
        End If

        ' Maximized needs a window manager; without one the form would keep its design size and the grid no height.
        Me.WindowState = FormWindowState.Normal
        ' WorkingArea excludes the taskbar, so the form fills the usable screen.
        Me.Bounds = Screen.PrimaryScreen.WorkingArea

    End Sub

    ''' <summary>
    ''' Clearing the text removes the tournament filter typed or picked in the combo.
    ''' </summary>
    Private Sub Btn_Cbo_torneios_limpa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cbo_torneios_limpa.Click
        Cbo_torneios.Text = Nothing
    End Sub

    Private Sub Btn_Cbo_jogadores_limpa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cbo_jogadores_limpa.Click
        Cbo_jogadores.Text = Nothing
    End Sub

    ''' <summary>
    ''' Wired to the Leave event, so it runs when focus leaves the ranking combo, not on each
    ''' selection. With ranking mode on, it re-enables the three combos. Blank or all-space text
    ''' stops there; otherwise it reloads the player and tournament lists for the chosen ranking.
    ''' </summary>
    Private Sub Cbo_Id_ranking_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_Id_ranking.Leave
        If chkRanking.Checked = True Then
            Cbo_torneios.Enabled = True
            Cbo_Id_ranking.Enabled = True
            Cbo_jogadores.Enabled = True
            If Trim(Cbo_Id_ranking.Text) = Nothing Then
                Exit Sub
            Else
                Cbo_Id_ranking.Enabled = True
                Cbo_jogadores.Enabled = True
                Ler_Jogadore_tr_rk()
                Ler_torneios_ranking()

            End If
        Else

        End If
    End Sub

    Private Sub RelatorioSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelatorioSToolStripMenuItem.Click

        Try
            ' Reading the first cell throws when the grid has no rows or no columns, and the Catch
            ' then leaves, so the export forms open only for a grid that holds data.
            If DataGridView12.Rows(0).Cells(0).Value = Nothing Then
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        If chkRanking.Checked = True Then
            ' Close before ShowDialog makes sure the default instance is not still visible, since
            ' ShowDialog fails on a form that is already shown.
            Frm_Excel_Ranking.Close()
            Frm_Excel_Ranking.ShowDialog()
        ElseIf Chk_movimentacao.Checked = True Then
            Frm_Excel.Close()
            Frm_Excel.ShowDialog()
        ElseIf Chk_caixa.Checked = True Then
            Frm_Excel.Close()
            Frm_Excel.ShowDialog()
        Else
            ' The four tipo fields are cleared only on this fallback path; the movement and caixa
            ' paths keep whatever values they hold.
            tipog = Nothing
            tipo1 = Nothing
            tipo2 = Nothing
            tipo3 = Nothing

            Frm_Excel.Close()
            Frm_Excel.ShowDialog()
            Frm_Excel.Close()
        End If

    End Sub

    Private Sub Btn_Limpa_produtos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Limpa_produtos.Click
        Cbo_Produtos.Text = Nothing
    End Sub

    ''' <summary>
    ''' Picking another product resets all five totals to a formatted zero, so totals from the
    ''' previous run are not shown beside the new filter.
    ''' </summary>
    Private Sub Cbo_Produtos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbo_Produtos.SelectedIndexChanged
        fr_total_ger_9.Text = "0"
        fr_total_pag_9.Text = "0"
        Txt_tot_compra.Text = "0"
        Txt_tot_jackpot.Text = "0"
        Txt_Total_Desconto.Text = "0"
        fr_total_ger_9.Text = FormatCurrency(fr_total_ger_9.Text)
        fr_total_pag_9.Text = FormatCurrency(fr_total_pag_9.Text)
        Txt_tot_compra.Text = FormatCurrency(Txt_tot_compra.Text)
        Txt_tot_jackpot.Text = FormatCurrency(Txt_tot_jackpot.Text)
        Txt_Total_Desconto.Text = FormatCurrency(Txt_Total_Desconto.Text)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Me.Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BloquearToolStripMenuItem.Click
        Frm_Bloqueo.ShowDialog()
    End Sub

    Private Sub Chk_movimentacao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_movimentacao.CheckedChanged
        ' Checking movement unchecks every other report option so only one is active. The date
        ' pickers are enabled last because unchecking chkRanking a few lines earlier runs its
        ' handler, which disables both pickers.
        If Chk_movimentacao.Checked = True Then
            ChkHistoricoDeEntrada.Checked = False
            ChkJackPot.Checked = False
            GbxRelatorioPresenca.Visible = False
            ChkCxCAnalitico.Visible = False
            Chk_NaoCompensados.Checked = False
            chk_Vale.Checked = False
            Chk_AcoaSocial.Checked = False
            Panel_Ranking.Visible = False
            CbxPagoFech.Text = Nothing
            ChkAssociados.Checked = False
            Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = True
            Panel_Divida_jogadores.Visible = False
            Lbl_seleccionado.Text = "MOVIMENTAÇÃO"
            Busca_material_cartao()
            Cbo_Id_ranking.Enabled = False
            Cbo_Produtos.Enabled = True
            ' Removing the columns clears the previous report before the movement report builds
            ' its own layout.
            DataGridView12.Columns.Clear()
            fr_bar_9.Checked = False
            chkRanking.Checked = False
            fr_ficha_9.Checked = False
            fr_torneio_9.Checked = False
            fr_resumo.Checked = False
            Cbo_torneios.Enabled = False
            Cbo_jogadores.Enabled = False
            Chk_divida_jogadores.Checked = False
            Chk_caixa.Checked = False
            Cbo_clientes.Text = Nothing
            Cbo_clientes.Enabled = False
            ChkCxM.Visible = False
            ChkCxF.Visible = False
            ChkCxT.Visible = False
            ChkCxC.Visible = False
            ChkCxTodos.Visible = False
            ChkConsumoJog.Checked = False
            RelatorioSToolStripMenuItem.Visible = True
            ImprimirToolStripMenuItem.Visible = False

            Txt_Total_Cta.Text = FormatCurrency("0,00")
            fr_dataini.Enabled = True
            fr_datafim.Enabled = True


        Else
            ' When movement is unchecked, its filters, date pickers and the ranking combos are
            ' disabled and cleared, and the ranking labels lose their highlight.
            Cbo_Produtos.Enabled = False
            Cbo_Id_ranking.Enabled = False
            Cbo_Id_ranking.Text = Nothing
            fr_dataini.Enabled = False
            fr_datafim.Enabled = False

            Cbo_torneios.Enabled = False
            Cbo_torneios.Text = Nothing
            Cbo_jogadores.Enabled = False
            Cbo_jogadores.Text = Nothing

            chkRanking.ForeColor = Color.Black
            LblRanking.BackColor = Color.Transparent
            LblTorneio.BackColor = Color.Transparent
            LblJogador.BackColor = Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Frozen keeps the band fixed while scrolling; for a column, the columns to its left are
    ''' frozen with it. A new style object replaces the band's whole DefaultCellStyle, here red text
    ''' centred on moccasin.
    ''' </summary>
    Public Shared Sub FreezeBand(ByVal band As DataGridViewBand)
        band.Frozen = True
        Dim style As New DataGridViewCellStyle()
        style.BackColor = Color.Moccasin
        style.ForeColor = Color.Red
        style.Alignment = DataGridViewContentAlignment.MiddleCenter
        band.DefaultCellStyle = style
    End Sub

    ''' <summary>
    ''' Same as FreezeBand but with black text and no alignment set, so alignment is inherited from
    ''' the grid.
    ''' </summary>
    Public Shared Sub FreezeBand1(ByVal band1 As DataGridViewBand)
        band1.Frozen = True
        Dim style As New DataGridViewCellStyle()
        style.BackColor = Color.Moccasin
        style.ForeColor = Color.Black
        band1.DefaultCellStyle = style
    End Sub

    ''' <summary>
    ''' Applies the same frozen band and moccasin and black style as FreezeBand1.
    ''' </summary>
    Public Shared Sub FreezeBand2(ByVal band2 As DataGridViewBand)
        band2.Frozen = True
        Dim style As New DataGridViewCellStyle()
        style.BackColor = Color.Moccasin
        style.ForeColor = Color.Black
        band2.DefaultCellStyle = style
    End Sub

    Private Sub Bt_confirma_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_confirma_9.Click

        ' The company code is read from the main menu on every click, so the ranking dispatch
        ' below uses its current value.
        codigo_empresa = FrmMenuPrincipal.codigo_empresa

        ' Totals are zeroed and formatted before any report runs, so a report that writes no total
        ' shows zero rather than the previous run's figure.
        fr_total_ger_9.Text = "0"
        fr_total_pag_9.Text = "0"
        Txt_tot_compra.Text = "0"
        Txt_tot_jackpot.Text = "0"
        Txt_Total_Desconto.Text = "0"

        fr_total_ger_9.Text = FormatCurrency(fr_total_ger_9.Text)
        fr_total_pag_9.Text = FormatCurrency(fr_total_pag_9.Text)
        Txt_tot_compra.Text = FormatCurrency(Txt_tot_compra.Text)
        Txt_tot_jackpot.Text = FormatCurrency(Txt_tot_jackpot.Text)
        Txt_Total_Desconto.Text = FormatCurrency(Txt_Total_Desconto.Text)

        ' The options are tested in a fixed order and only the first checked one runs; the check
        ' handlers normally leave just one checked.
        If chkRanking.Checked = True Then

            ' Specific company codes are tested before the "> 0" catch-all. CodEmpBelnoNex and
            ' CodEmpDratara share ModuloRANKING_5002, and ModuloRANKING_GERAL runs for CodEmpbelraDex
            ' and for codes of zero or less.
            If codigo_empresa = CodEmpVelveNex Then
                ModuloRANKING_388.Ranking()
            ElseIf codigo_empresa = CodEmpbelraDex Then
                ModuloRANKING_GERAL.Ranking()
            ElseIf codigo_empresa = CodEmpBelnoNex Then
                ModuloRANKING_5002.Ranking()
            ElseIf codigo_empresa = CodEmpCaltaNia Then
                ModuloRANKING_385.Ranking()
            ElseIf codigo_empresa = CodEmpDratara Then
                ModuloRANKING_5002.Ranking()

            ElseIf codigo_empresa = CodEmpSyvoVo Then
                ModuloRANKING_5129.VerifcarTipoRanking()
            ElseIf codigo_empresa > 0 Then
                ModuloRANKING_5129.VerifcarTipoRanking()
            Else
                ModuloRANKING_GERAL.Ranking()
            End If

            Try
                ' Columns("CPF") is Nothing when the ranking routine made no such column, and the
                ' empty Catch ignores the resulting exception.
                DataGridView12.Columns("CPF").Visible = False
            Catch ex As Exception
            End Try

            Frm_espera.Close()
        ElseIf Chk_movimentacao.Checked = True Then

            Frm_espera.Show()
            Frm_espera.Refresh()
            ' Each report branch sets both pickers to day-month-year before its routine runs; the
            ' format applies to the display only when the picker's Format is Custom.
            fr_dataini.CustomFormat = "dd-MM-yyyy"
            fr_datafim.CustomFormat = "dd-MM-yyyy"
            DataGridView12.Columns.Clear()
            Relatorio_Produtos_entrada_e_saida()

            ' The totals are formatted again after the movement routine, so values it leaves in
            ' these boxes show as currency.
            fr_total_ger_9.Text = FormatCurrency(fr_total_ger_9.Text)
            fr_total_pag_9.Text = FormatCurrency(fr_total_pag_9.Text)
            Txt_tot_compra.Text = FormatCurrency(Txt_tot_compra.Text)
            Txt_tot_jackpot.Text = FormatCurrency(Txt_tot_jackpot.Text)
            Txt_Total_Desconto.Text = FormatCurrency(Txt_Total_Desconto.Text)
            Frm_espera.Close()
        ElseIf Chk_caixa.Checked = True Then

            Frm_espera.Show()
            Frm_espera.Refresh()
            fr_dataini.CustomFormat = "dd-MM-yyyy"
            fr_datafim.CustomFormat = "dd-MM-yyyy"
            DataGridView12.Columns.Clear()
            Relatorio_Caixa()
            ColunEncabeCogelado()
            Frm_espera.Close()

        ElseIf Chk_divida_jogadores.Checked = True Then

            Frm_espera.Show()
            Frm_espera.Refresh()
            fr_dataini.CustomFormat = "dd-MM-yyyy"
            fr_datafim.CustomFormat = "dd-MM-yyyy"
            DataGridView12.Columns.Clear()
            'Relatorio dividas jogadores
            If CodigoEmp = CodEmpPelvatra Or CodigoEmp = CodEmpZenraRel Or (CodigoEmp > 0) Then
                RelatoriosDividasJogadores_5140()

            Else
                RelatoriosDividasJogadores()
            End If

            ColunEncabeCogelado()
            Frm_espera.Close()
        ElseIf chk_Vale.Checked = True Then
            Frm_espera.Show()
            Frm_espera.Refresh()
            fr_dataini.CustomFormat = "dd-MM-yyyy"
            fr_datafim.CustomFormat = "dd-MM-yyyy"
            DataGridView12.Columns.Clear()
            RelatoriosValeJogadores()
            Frm_espera.Close()
        ElseIf ChkAssociados.Checked = True Then
            Frm_espera.Show()
            Frm_espera.Refresh()
            fr_dataini.CustomFormat = "dd-MM-yyyy"
            fr_datafim.CustomFormat = "dd-MM-yyyy"
            DataGridView12.Columns.Clear()
            RelatorioAssociado()
            Frm_espera.Close()
        ElseIf ChkConsumoJog.Checked = True Then
            Frm_espera.Show()
            Frm_espera.Refresh()
            fr_dataini.CustomFormat = "dd-MM-yyyy"
            fr_datafim.CustomFormat = "dd-MM-yyyy"
            DataGridView12.Columns.Clear()

            ' Same company-code split as the dividas branch: the _5140 consumption routine for the
            ' two named codes or any positive code, the plain one otherwise.
            If CodigoEmp = CodEmpPelvatra Or CodigoEmp = CodEmpZenraRel Or (CodigoEmp > 0) Then
                RelatorioConsumoJogador_5140()

            Else
                RelatorioConsumoJogador()
            End If

            ColunEncabeCogelado()
            Frm_espera.Close()
        ElseIf ChkTipoPag.Checked = True Then
            Frm_espera.Show()
            Frm_espera.Refresh()
            fr_dataini.CustomFormat = "dd-MM-yyyy"
            fr_datafim.CustomFormat = "dd-MM-yyyy"
            DataGridView12.Columns.Clear()
            RelatoriosTipoPagamentos()
            Frm_espera.Close()
        ElseIf Chk_AcoaSocial.Checked = True Then
            Frm_espera.Show()
            Frm_espera.Refresh()
            fr_dataini.CustomFormat = "dd-MM-yyyy"
            fr_datafim.CustomFormat = "dd-MM-yyyy"
            DataGridView12.Columns.Clear()
            RelatorioAcaoSocial()
            Frm_espera.Close()
            ' Here and in the next branch the frozen-header call runs after the wait form is
            ' closed, unlike the caixa and dividas branches.
            ColunEncabeCogelado()

        ElseIf Chk_NaoCompensados.Checked = True Then
            Frm_espera.Show()
            Frm_espera.Refresh()
            fr_dataini.CustomFormat = "dd-MM-yyyy"
            fr_datafim.CustomFormat = "dd-MM-yyyy"
            DataGridView12.Columns.Clear()
            RelatorioNaoCompensado()
            Frm_espera.Close()
            ColunEncabeCogelado()

        ElseIf ChkJackPot.Checked = True Then
            Frm_espera.Show()
            Frm_espera.Refresh()
            fr_dataini.CustomFormat = "dd-MM-yyyy"
            fr_datafim.CustomFormat = "dd-MM-yyyy"
            DataGridView12.Columns.Clear()
            RelatorioJackPot()
            Frm_espera.Close()
        ElseIf ChkHistoricoDeEntrada.Checked = True Then
            Frm_espera.Show()
            Frm_espera.Refresh()
            fr_dataini.CustomFormat = "dd-MM-yyyy"
            fr_datafim.CustomFormat = "dd-MM-yyyy"
            DataGridView12.Columns.Clear()
            RelatorioHistoricoDeEntrada()
            Frm_espera.Close()
        Else

            ' Any exception from Laco1 or the formatting is shown to the user, so zeroed totals
            ' or a partial grid are not taken for an empty report.
            Try
                fr_dataini.CustomFormat = "dd-MM-yyyy"
                fr_datafim.CustomFormat = "dd-MM-yyyy"
                DataGridView12.Columns.Clear()

                ' Fallback report when no option is checked. The five totals are formatted after
                ' Laco1 returns, so values it writes there show as currency.
                Laco1()

                fr_total_ger_9.Text = FormatCurrency(fr_total_ger_9.Text)
                fr_total_pag_9.Text = FormatCurrency(fr_total_pag_9.Text)
                Txt_tot_compra.Text = FormatCurrency(Txt_tot_compra.Text)
                Txt_tot_jackpot.Text = FormatCurrency(Txt_tot_jackpot.Text)
                Txt_Total_Desconto.Text = FormatCurrency(Txt_Total_Desconto.Text)

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

        End If

        Try
            ' RowCount also counts the blank new-row line when the grid allows adding rows, and
            ' the Catch keeps a failed count from stopping the handler.
            Txt_count.Text = DataGridView12.RowCount
        Catch ex As Exception
        End Try

        ' This last close covers the ranking and fallback branches and runs again after branches
        ' that already closed the wait form.
        Frm_espera.Close()

    End Sub

    Private Sub ChkRanking_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRanking.CheckedChanged
        ' Checking ranking unchecks the other report options. Unchecking movement runs its
        ' handler, which disables the tournament and player combos enabled just above, and they
        ' stay disabled until the ranking combo's Leave handler enables them again.
        If chkRanking.Checked = True Then

            ChkHistoricoDeEntrada.Checked = False
            ChkJackPot.Checked = False
            ChkCxCAnalitico.Visible = False

            Panel_Ranking.Enabled = True
            Cbo_Id_ranking.Enabled = True
            Cbo_torneios.Enabled = True
            Cbo_jogadores.Enabled = True

            Chk_movimentacao.Checked = False

            Chk_NaoCompensados.Checked = False
            Panel_Ranking.Visible = True
            Chk_AcoaSocial.Checked = False
            ChkTipoPag.Checked = False
            chk_Vale.Checked = False
            Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = False
            Panel_Divida_jogadores.Visible = False
            Lbl_seleccionado.Text = "RANKING"

            ' Ranking mode disables both date pickers; checking movement enables them again.
            fr_dataini.Enabled = False
            fr_datafim.Enabled = False
            fr_bar_9.Checked = False
            fr_ficha_9.Checked = False
            fr_torneio_9.Checked = False
            fr_resumo.Checked = False
            Cbo_Id_ranking.Text = Nothing
            Cbo_Id_ranking.Enabled = True
            Chk_divida_jogadores.Checked = False
            Chk_caixa.Checked = False
            Cbo_clientes.Text = Nothing
            Cbo_clientes.Enabled = False
            ChkCxM.Visible = False
            ChkCxF.Visible = False
            ChkCxT.Visible = False
            ChkCxC.Visible = False
            ChkCxTodos.Visible = False
            ChkAssociados.Checked = False
            ChkConsumoJog.Checked = False
            RelatorioSToolStripMenuItem.Visible = True
            ImprimirToolStripMenuItem.Visible = False 'Se deseja imprimir no formato modelo recibo

            Txt_Total_Cta.Text = FormatCurrency("0,00")

            ' The ranking panel is brought to the front before Ler_id_ranking runs, and the combo
            ' is enabled again after the call.
            Panel_Ranking.BringToFront()
            Ler_id_ranking()
            Cbo_Id_ranking.Enabled = True
        Else
            ' Unchecking ranking disables and clears the ranking combos and the date pickers. This
            ' is why the movement handler enables the pickers only after unchecking ranking.
            Cbo_Id_ranking.Enabled = False
            Cbo_Id_ranking.Text = Nothing
            fr_dataini.Enabled = False
            fr_datafim.Enabled = False

            Cbo_torneios.Enabled = False
            Cbo_torneios.Text = Nothing
            Cbo_jogadores.Enabled = False
            Cbo_jogadores.Text = Nothing
        End If
    End Sub
End Class
