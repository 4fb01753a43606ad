''' <summary>
''' Exports one of many reports to Excel, chosen from flags and checkboxes held on other open forms
''' (FrmRelatorios, FrmFicha, FrmTorneio, FrmClientes and the cash forms). The export button tests
''' those sources in a fixed order and runs only the first that matches, then closes this form. If
''' nothing earlier matches, FrmRelatorios' tipo fields are rebuilt from three category checkboxes
''' to choose among the movement reports. The Load handler only clears the line-count text box.
''' </summary>
Public Class Frm_Excel
    ''' <summary>
    ''' The order of the checks sets priority: with several options active, only the earliest in
    ''' this list is exported, so adding or reordering a check changes which report wins.
    ''' </summary>
    Private Sub Btn_gerar_excel_Click(sender As Object, e As EventArgs) Handles Btn_gerar_excel.Click
        If FrmRelatorios.ChkHistoricoDeEntrada.Checked = True Then
            ExcelHistoricoDeEntrada()
            Me.Close()
            Return
        End If
        If FrmFicha.ImpFicha = True Then
            Excel_Relacao_de_Jogadores_CashGame()
            Me.Close()
            Return
        End If
        If FrmRelatorios.ChkJackPot.Checked = True Then
            ExcelJackPot()
            Me.Close()
            Return
        End If
        If FrmRelatorios.Chk_NaoCompensados.Checked = True Then
            Excel_NaoCompensados()
            Me.Close()
            Return
        End If
        If FrmTorneio.TipoImpresa = 1 Then
            ' With "com fichas" checked the export includes chips; otherwise the list is ordered
            ' by table and seat.
            If FrmTorneio.Chk_ComFichas.Checked = True Then Excel_Relacao_de_Jogadores_ComFichas() Else Excel_Relacao_de_Jogadores_OrdemMesaPosicao()
            Me.Close()
            Return
        End If
        If FrmClientes.CLientRE = 1 Then
            Excel_Clientes()
            Me.Close()
            Return
        End If
        If FrmCaixaDia.caixa_relatorio = 1 Then
            Excel_Realtorio_CAIXADIA()
            Me.Close()
            Return
        End If

        If FrmCaixaGeral.caixa_relatorio = 1 Then
            Excel_Realtorio_CAIXAGERAL()
            Me.Close()
            Return
        End If
        If FrmCaixa.caixa_relatorio = 1 Then
            Excel_Realtorio_CAIXA()
            Me.Close()
            Return
        End If
        If FrmRelatorios.Chk_caixa.Checked = True Then
            Excel_Realtorio_CAIXA_Geral()
            Me.Close()
            Return
        End If
        If FrmRelatorios.chk_Vale.Checked = True Then
            Excel_Vale_jogadores()
            Me.Close()
            Return
        End If
        If FrmRelatorios.Chk_divida_jogadores.Checked = True Then
            Excel_Dividas_jogadores()
            Me.Close()
            Return
        End If
        If FrmRelatorios.ChkConsumoJog.Checked = True Then
            ' The 5140 variant is chosen for any positive company code as well as the two named
            ' codes; only other values reach the generic export.
            If CodigoEmp = CodEmpZenraRel Or CodigoEmp > 0 Or CodigoEmp = CodEmpPelvatra Then
                Excel_ConsumoJog_5140()
            Else
                Excel_ConsumoJog()
            End If
            Me.Close()
            Return
        End If
        If FrmRelatorios.ChkTipoPag.Checked = True Then
            Excel_TiposPagamentos()
            Me.Close()
            Return
        End If
        If FrmRelatorios.ChkAssociados.Checked = True Then
            Excel_Cliente_Associado()
            Me.Close()
            Return
        End If
        If FrmRelatorios.Chk_AcoaSocial.Checked = True Then
            Excel_Cliente_AcaoSocial()
            Me.Close()
            Return
        End If
        ' Ranking exports nothing and leaves this form open.
        If FrmRelatorios.chkRanking.Checked = True Then
            Return
        End If
        If FrmRelatorios.Chk_movimentacao.Checked = True Then
            Excel_entrada_saida()
            Me.Close()
            Return
        End If
        ' The tipo fields are cleared so values from an earlier run can't leak in. In Visual
        ' Basic, Nothing compares equal to "", so the tests below treat an unchecked category as
        ' empty.
        FrmRelatorios.tipog = Nothing
        FrmRelatorios.tipo1 = Nothing
        FrmRelatorios.tipo2 = Nothing
        FrmRelatorios.tipo3 = Nothing

        ' The daily summary also closes the wait form, which the other paths leave alone.
        If FrmRelatorios.fr_resumo.Checked = True Then
            Excel_Realtorio_resumo_por_dia()
            Frm_espera.Close()
            Me.Close()
        Else
            If FrmRelatorios.fr_bar_9.Checked = True Then
                FrmRelatorios.tipo1 = "'M'"
            End If
            If FrmRelatorios.fr_torneio_9.Checked = True Then
                FrmRelatorios.tipo2 = "'T'"
            End If
            If FrmRelatorios.fr_ficha_9.Checked = True Then
                FrmRelatorios.tipo3 = "'F'"
            End If

            ' Any combination that includes chips produces the chips report. Bar alone gives the
            ' bar report, and tournaments, alone or with bar, give the tournament report. Example:
            ' bar and tournament checked makes tipo1 "'M'" and tipo2 "'T'", which matches only the
            ' tournaments test. With no category checked, no test matches and the form just
            ' closes.
            If FrmRelatorios.tipo1 = "" And FrmRelatorios.tipo2 = "" And FrmRelatorios.tipo3 = "'F'" Then
                Excel_Realtorio_Fichas()
            End If
            If FrmRelatorios.tipo1 = "'M'" And FrmRelatorios.tipo2 = "" And FrmRelatorios.tipo3 = "" Then
                Excel_Realtorio_bar()
            End If
            If FrmRelatorios.tipo1 = "" And FrmRelatorios.tipo2 = "'T'" And FrmRelatorios.tipo3 = "" Then
                Excel_Realtorio_Torneios()
            End If
            If FrmRelatorios.tipo1 = "'M'" And FrmRelatorios.tipo2 = "'T'" And FrmRelatorios.tipo3 = "" Then
                Excel_Realtorio_Torneios()
            End If
            If FrmRelatorios.tipo1 = "'M'" And FrmRelatorios.tipo2 = "" And FrmRelatorios.tipo3 = "'F'" Then
                Excel_Realtorio_Fichas()
            End If
            If FrmRelatorios.tipo1 = "" And FrmRelatorios.tipo2 = "'T'" And FrmRelatorios.tipo3 = "'F'" Then
                Excel_Realtorio_Fichas()
            End If
            If FrmRelatorios.tipo1 = "'M'" And FrmRelatorios.tipo2 = "'T'" And FrmRelatorios.tipo3 = "'F'" Then
                Excel_Realtorio_Fichas()
            End If
            Me.Close()
        End If
    End Sub
    Private Sub Btn_Close_Click(sender As Object, e As EventArgs) Handles Btn_Close.Click
        Me.Close()
    End Sub
    Private Sub Frm_Excel_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Clears the line-count box each time the form opens.
        Txt_Linhas.Text = Nothing


    End Sub
End Class
