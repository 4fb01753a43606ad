' Builds, shows and saves a cash-closing report for the current caixa in a grid. tipo_rel picks
' one of four layouts, stored in relatorio_caixa under status T, F, M or C. Busca_relaorio fills
' the shared totals from movimento, relatorio_associados and relatorio_caixa.
' Fe_torneio_nao_existe places those totals into fixed grid rows by position and appends the
' stored extra rows. Grava_caixa replaces the stored rows with the grid and writes prize values
' back to fichas_torneio. Load, the refresh button and every cell edit rerun this whole cycle,
' closing the form saves once more, and Format_coluna colours the rows and computes the net total.
Imports MySql.Data.MySqlClient

Public Class FrmCaixa

    ''' <summary>
    ''' Selects the layout and the relatorio_caixa status it reads and writes: 1 is T, 2 is F, 3 is
    ''' M and 4 is C. Any other value builds no rows.
    ''' </summary>
    Public tipo_rel As Integer = 0
    ''' <summary>
    ''' Each desc string is the column-0 label of one fixed row. Format_coluna matches labels as
    ''' exact text for colouring and for the net total, so changing a label can change both.
    ''' </summary>
    Public fe_desc_dinheiro_gaveta As String = "Dinheiro no Caixa"

    Public fe_dinheiro_gaveta As Decimal = 0
    Public fe_desc_vagas_premiacao As String = "Premiação"
    Public fe_vagas_premiacao As Decimal = 0
    ''' <summary>
    ''' fec_fichas_bar is the M-status type-4 sum found through mo_cx_id_fichas, kept as a whole
    ''' number and shown negated in layout 2. fec_pagamentofichas_bar is the M type-4 sum found
    ''' through mo_cx_id and is shown positive in layout 3.
    ''' </summary>
    Public fec_desc_fichas_bar As String = "Fichas do Bar"
    Public fec_fichas_bar As Integer = 0
    Public fec_desc_pagamentofichas_bar As String = "Pagamento em fichas"
    Public fec_pagamentofichas_bar As Integer = 0

    Public fec_desc_dinheiro As String = "Dinheiro na Caixa"

    ''' <summary>
    ''' Layout 3 (status M) values: bar cash, the product cost from Buscar_Despesas_bar (shown
    ''' negated) and the bar vales in fe_dinheiro_Vale.
    ''' </summary>
    Public fe_desc_dinheiro_gaveta_bar As String = "Dinheiro no Caixa"
    Public fe_dinheiro_gaveta_Bar As Decimal = 0
    Public fe_desc_Despesas_bar As String = "Custo de Produtos"
    Public fe_Despesas_Bar As Decimal = 0
    Public fe_desc_dinheiro_Vale As String = "Vale"
    Public fe_dinheiro_Vale As Decimal = 0
    ''' <summary>
    ''' The Tr suffix marks the status T total of a payment kind and the F suffix the status F
    ''' total. The unsuffixed fe_dinheiro_Vale and fe_dinheiro_Cartao hold the status M totals.
    ''' </summary>
    Public fe_dinheiro_TrVale As Decimal = 0
    Public fe_dinheiro_FVale As Decimal = 0


    ''' <summary>
    ''' Status F totals for layout 2. fec_vales and fec_pagamentos pass through Integer when read,
    ''' so they carry no cents.
    ''' </summary>
    Public fec_dinheiro As Decimal = 0
    Public fec_qtd_vales As Integer = 0
    Public fec_vales As Decimal = 0
    Public fec_pagamentos As Decimal = 0
    Public fec_desc_pagamentos As String = "Pago clientes"
    ''' <summary>
    ''' Reader shared by Busca_relaorio, Fe_torneio_nao_existe and Grava_caixa. Each query assigns
    ''' it afresh on connection5, one after another.
    ''' </summary>
    Public DR5 As MySqlDataReader = Nothing
    ''' <summary>
    ''' Copy of FrmMenuPrincipal.caixa_id, taken in Busca_relaorio and Grava_caixa; every
    ''' relatorio_caixa and movimento query here filters by it.
    ''' </summary>
    Public caixa3 As Integer = 0
    Public fe_desc_dinheiro_gaveta_Cliente As String = "Associados"

    Public fe_dinheiro_gaveta_Cliente As Decimal = 0
    ''' <summary>
    ''' Set to 1 only while the Frm_Excel dialog opened by BtnImprimir_Click is showing.
    ''' </summary>
    Public caixa_relatorio As Integer = 0

    Public fe_desc_dinheiro_Cartao As String = "Cãrtão"
    Public fe_dinheiro_Cartao As Decimal = 0
    Public fe_dinheiro_TrCartao As Decimal = 0
    Public fe_dinheiro_FCartao As Decimal = 0
    ''' <summary>
    ''' One previous-caixa balance per status (M, T, F). Each comes from the 'SALDO DO CAIXA' row
    ''' that Grava_caixa stores as row 0, and becomes row 0 of layouts 3, 1 and 2.
    ''' </summary>
    Public DescSaldo_Caixa_Anterior As String = "Saldo caixa anterior"
    Public ValorSaldo_Caixa_AnteriorBar As Decimal = 0
    Public ValorSaldo_Caixa_AnteriorTorneio As Decimal = 0
    Public ValorSaldo_Caixa_AnteriorFichas As Decimal = 0
    Public fe_desc_dinheiro_Cartao_credito As String = "Cartão Crédito"
    Public fe_dinheiro_Cartao_credito As Decimal = 0
    Public fe_dinheiro_TrCartao_credito As Decimal = 0
    Public fe_dinheiro_FCartao_credito As Decimal = 0

    Public fe_desc_dinheiro_Satelite As String = "Satélite"
    Public fe_dinheiro_Satelite As Decimal = 0
    Public fe_dinheiro_Tr_Satelite As Decimal = 0
    Public fe_dinheiro_F_Satelite As Decimal = 0

    Public fe_desc_dinheiro_Cheque As String = "Cheque"
    Public fe_dinheiro_Cheque As Decimal = 0
    Public fe_dinheiro_Tr_Cheque As Decimal = 0
    Public fe_dinheiro_F_Cheque As Decimal = 0

    Public fe_desc_dinheiro_Credito_online As String = "Crédito online"
    Public fe_dinheiro_Credito_online As Decimal = 0
    Public fe_dinheiro_Tr_Credito_online As Decimal = 0
    Public fe_dinheiro_F_Credito_online As Decimal = 0

    Public fe_desc_dinheiro_Dividas As String = "Total dos devedores"
    Public fe_dinheiro_Dividas As Decimal = 0
    Public fe_dinheiro_Tr_Dividas As Decimal = 0
    Public fe_dinheiro_F_Dividas As Decimal = 0


    ''' <summary>
    ''' Scratch values for the duplicate checks, which compare a candidate row's label and value
    ''' against every grid row.
    ''' </summary>
    Private rcid_dup As Integer = 0
    Private rcdesc_dup As String = String.Empty
    Private rcvalor_dup As Decimal = 0

    ''' <summary>
    ''' Scratch copy of the relatorio_caixa row being read or written. Columns are assigned only
    ''' when not NULL, so a NULL column keeps the value from the previous row read in the same call.
    ''' </summary>
    Private rc_ma_status As String = String.Empty
    Private rc_descricao As String = String.Empty
    Private rc_valor As Decimal = 0
    Private rc_id As Integer = 0
    Private passa As String = Nothing
    Private rc_cpf As String = String.Empty
    Private rc_tr_id As Integer = 0
    Private rc_cartao As Integer = 0

    ''' <summary>
    ''' Filled by Buscar_Premiacao_jogadores for each prize row it reads.
    ''' </summary>
    Public JogadorDescripcaoPremiacao As String = Nothing
    Public JogadorValorPremiacao As Decimal = 0
    Public ft_torneio_id As Integer = 0
    ''' <summary>
    ''' CellValue is the label Format_coluna is looking at, and ValorLiquido is the net sum it
    ''' builds. ValorTotal is the full sum from Grava_caixa; ChkLiquido switches TxtSomme between
    ''' these two.
    ''' </summary>
    Dim CellValue As String = Nothing
    Dim ValorLiquido As Decimal = 0
    Dim ValorTotal As Decimal = 0

    Private Sub FrmCaixa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The waiting form is closed, timers are stopped and local connections are closed before
        ' any database work starts.
        Frm_espera.Close()

        Timers_desabilitados

        FecharLocalConexoes()
        Dim ToolTip As New ToolTip() With {
            .AutoPopDelay = 5000,
            .InitialDelay = 1000,
            .ReshowDelay = 500,
            .ShowAlways = True
        }
        ' Set up the ToolTip text.
        ToolTip.SetToolTip(Btn_atualizar, "Atualizar")
        ToolTip.SetToolTip(Btn_Fechar, "Fechar")
        ToolTip.SetToolTip(BtnExcel, "Exportar para Excel")

        BackColor = DefaultBackColor
        Lbl_Tititulo.BackColor = DefaultBackColor

        ' One reconnect attempt is made when ConectarLocal is false. If it is still false, the
        ' form closes before any query runs.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        If ConectarLocal = False Then
            Me.Close()
            Exit Sub
        End If

        ' Rebuilds the grid; Busca_relaorio ends by saving it through Grava_caixa.
        Busca_relaorio()

        DataGridView100.Refresh()

        ' The form closes again when FrmFicha or FrmTorneio has set its Fechar flag, and the
        ' FormClosed handler then saves the grid once more.
        If FrmFicha.Fechar Then
            Me.Close()
        End If

        If FrmTorneio.Fechar Then
            Me.Close()
        End If

        ' CheckedChanged fires only if the box was checked. In that case TxtSomme switches back to
        ' ValorTotal.
        ChkLiquido.Checked = False

    End Sub

    ''' <summary>
    ''' Lays out the grid for the chosen layout. Stored rows are read in order from relatorio_caixa
    ''' for this caixa, status and user. At the fixed positions the stored value is ignored and the
    ''' current total is shown, keeping only the stored rc_id; later positions show their stored
    ''' label and value. When the reader runs out, missing fixed rows are appended where the
    ''' branches below allow. rcposicao never changes, so the loop ends only when Read returns
    ''' False.
    ''' </summary>
    Private Sub Fe_torneio_nao_existe()

        ' Clearing these first means that when no rows are read, the fixed rows get an ID of 0.
        rc_ma_status = Nothing
        rc_descricao = Nothing
        rc_valor = 0
        rc_id = 0
        rcid_dup = 0
        rcdesc_dup = Nothing
        rcvalor_dup = 0
        rc_cpf = Nothing
        If tipo_rel = 1 Then

            Dim TrCmd3 As MySqlCommand = connection5.CreateCommand
            connection5.Close()
            connection5.Open()

            ' Layout 1 reads status T rows.
            TrCmd3.CommandText = "select * from relatorio_caixa where rc_cx_id = " & caixa3 & "  AND rc_ma_status='T'   and rc_usuario =@usuario "
            TrCmd3.Parameters.AddWithValue("@usuario", USUARIO)
            Try
                DR5 = TrCmd3.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                TrCmd3.Dispose()
                DR5.Dispose()
                connection5.Close()
                Exit Sub
            End Try
            Dim rcposicao As Integer = 0
            Dim linha As Integer = 0
            ' linha counts rows read. In layout 1, positions 0 to 8 are previous balance, cash,
            ' vales, debit card, credit card, satellite, cheque, online credit and debtors.
            While rcposicao = 0
                If DR5.Read Then
                    If IsDBNull(DR5.Item("rc_descricao")) = False Then rc_descricao = DR5.Item("rc_descricao")
                    If IsDBNull(DR5.Item("rc_valor")) = False Then rc_valor = DR5.Item("rc_valor")
                    If IsDBNull(DR5.Item("rc_id")) = False Then rc_id = Convert.ToInt32(CDec(DR5.Item("rc_id")))
                    If IsDBNull(DR5.Item("rc_cpf")) = False Then rc_cpf = DR5.Item("rc_cpf")
                    If IsDBNull(DR5.Item("rc_tr_id")) = False Then rc_tr_id = Convert.ToInt32(CDec(DR5.Item("rc_tr_id")))
                    If IsDBNull(DR5.Item("rc_cartao")) = False Then rc_cartao = Convert.ToInt32(CDec(DR5.Item("rc_cartao")))
                    ' Example: with 12 stored rows, positions 0 to 8 show current totals, and
                    ' positions 9 to 11 show their stored label and value subject to the duplicate
                    ' check.
                    If linha = 0 Then
                        DataGridView100.Rows.Add(DescSaldo_Caixa_Anterior, ValorSaldo_Caixa_AnteriorTorneio, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                    ElseIf linha = 1 Then
                        DataGridView100.Rows.Add(fe_desc_dinheiro_gaveta, fe_dinheiro_gaveta, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                    ElseIf linha = 2 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Vale, fe_dinheiro_TrVale, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()

                    ElseIf linha = 3 Then
                        ' The debit label is set only while these rows are built. It is reset to
                        ' 'Cartão' after this block, so layout 3 shows the plain label.
                        fe_desc_dinheiro_Cartao = "Cartão Débito"
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao, fe_dinheiro_TrCartao, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()

                    ElseIf linha = 4 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao_credito, fe_dinheiro_TrCartao_credito, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()

                    ElseIf linha = 5 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Satelite, fe_dinheiro_Tr_Satelite, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()

                    ElseIf linha = 6 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Credito_online, fe_dinheiro_Tr_Credito_online, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()

                    ElseIf linha = 7 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cheque, fe_dinheiro_Tr_Cheque, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()

                    ElseIf linha = 8 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Dividas, fe_dinheiro_Tr_Dividas, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()

                    Else
                        ' An extra stored row, such as a prize row, is skipped when a grid row
                        ' already has the same label and value. Example: a second 'Prêmiação 1º'
                        ' at -200 is dropped, while one at -150 is kept.
                        Dim dup As Integer = 0
                        For i As Integer = 0 To DataGridView100.RowCount - 1
                            rcdesc_dup = CStr(DataGridView100.Rows(i).Cells(0).Value)
                            rcvalor_dup = CDec(DataGridView100.Rows(i).Cells(1).Value)
                            If rcdesc_dup = rc_descricao And rcvalor_dup = rc_valor Then
                                dup = 1
                            End If
                        Next
                        If dup = 0 Then
                            ' Extra rows keep all six columns, so Grava_caixa can write CPF,
                            ' tournament and card back when it saves.
                            DataGridView100.Rows.Add(rc_descricao, rc_valor, rc_id, rc_cpf, rc_tr_id, rc_cartao).ToString()
                        End If
                    End If

                ElseIf linha = 4 Then

                    ' The reader ran out after exactly four rows, so positions 4 to 8 are appended
                    ' to complete the nine fixed rows.
                    DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao_credito, fe_dinheiro_TrCartao_credito, rc_id).ToString()
                    DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                    DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    DataGridView100.Refresh()
                    DataGridView100.Rows.Add(fe_desc_dinheiro_Satelite, fe_dinheiro_Tr_Satelite, rc_id).ToString()
                    DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                    DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    DataGridView100.Refresh()

                    DataGridView100.Rows.Add(fe_desc_dinheiro_Cheque, fe_dinheiro_Tr_Cheque, rc_id).ToString()
                    DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                    DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    DataGridView100.Refresh()

                    DataGridView100.Rows.Add(fe_desc_dinheiro_Credito_online, fe_dinheiro_Tr_Credito_online, rc_id).ToString()
                    DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                    DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    DataGridView100.Refresh()

                    DataGridView100.Rows.Add(fe_desc_dinheiro_Dividas, fe_dinheiro_Tr_Dividas, rc_id).ToString()
                    DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                    DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    DataGridView100.Refresh()

                Else
                    ' No stored rows: all nine fixed rows are added with ID 0 from the reset
                    ' above. If the reader stops at positions 2, 3 or 5 to 8, nothing is appended.
                    If linha = 0 Then
                        DataGridView100.Rows.Add(DescSaldo_Caixa_Anterior, ValorSaldo_Caixa_AnteriorTorneio, rc_id).ToString()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_gaveta, fe_dinheiro_gaveta).ToString()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Vale, fe_dinheiro_TrVale).ToString()
                        fe_desc_dinheiro_Cartao = "Cartão Débito"
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao, fe_dinheiro_TrCartao).ToString()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao_credito, fe_dinheiro_TrCartao_credito, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Satelite, fe_dinheiro_Tr_Satelite, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cheque, fe_dinheiro_Tr_Cheque, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Credito_online, fe_dinheiro_Tr_Credito_online, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Dividas, fe_dinheiro_Tr_Dividas, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Refresh()

                    ElseIf linha = 1 Then

                        ' The reader ran out after one row, so positions 1 to 8 are appended.
                        DataGridView100.Rows.Add(fe_desc_dinheiro_gaveta, fe_dinheiro_gaveta).ToString()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Vale, fe_dinheiro_TrVale).ToString()
                        fe_desc_dinheiro_Cartao = "Cartão Débito"
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao, fe_dinheiro_TrCartao).ToString()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao_credito, fe_dinheiro_TrCartao_credito, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                        DataGridView100.Refresh()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Satelite, fe_dinheiro_Tr_Satelite, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                        DataGridView100.Refresh()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cheque, fe_dinheiro_Tr_Cheque, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                        DataGridView100.Refresh()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Credito_online, fe_dinheiro_Tr_Credito_online, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                        DataGridView100.Refresh()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Dividas, fe_dinheiro_Tr_Dividas, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                        DataGridView100.Refresh()
                    End If
                    ' This is the loop's only exit, taken once the reader is exhausted.
                    Exit While
                End If
                linha = linha + 1
            End While

            connection5.Close()


        End If

        ' Restores the plain card label, which layout 3 uses for its card row.
        fe_desc_dinheiro_Cartao = "Cartão"
        If tipo_rel = 2 Then

            Dim TrCmd3 As MySqlCommand = connection5.CreateCommand
            connection5.Close()
            connection5.Open()
            ' Layout 2 reads status F rows. Positions 0 to 10 are previous balance, cash, vales,
            ' debit card, payments (negated), bar fichas (negated), credit card, satellite,
            ' cheque, online credit and debtors.
            TrCmd3.CommandText = "select * from relatorio_caixa where rc_cx_id = " & caixa3 & "  AND rc_ma_status='F'   and rc_usuario =@usuario "
            TrCmd3.Parameters.AddWithValue("@usuario", USUARIO)
            Try
                DR5 = TrCmd3.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                TrCmd3.Dispose()
                DR5.Dispose()
                connection5.Close()
                Exit Sub
            End Try
            Dim rcposicao As Integer = 0
            Dim linha As Integer = 0
            While rcposicao = 0
                If DR5.Read Then
                    If IsDBNull(DR5.Item("rc_descricao")) = False Then rc_descricao = DR5.Item("rc_descricao")
                    If IsDBNull(DR5.Item("rc_valor")) = False Then rc_valor = DR5.Item("rc_valor")
                    If IsDBNull(DR5.Item("rc_id")) = False Then rc_id = Convert.ToInt32(CDec(DR5.Item("rc_id")))
                    If linha = 0 Then
                        DataGridView100.Rows.Add(DescSaldo_Caixa_Anterior, ValorSaldo_Caixa_AnteriorFichas, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                    ElseIf linha = 1 Then
                        DataGridView100.Rows.Add(fec_desc_dinheiro, fec_dinheiro, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                    ElseIf linha = 2 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Vale, fec_vales, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                    ElseIf linha = 3 Then
                        fe_desc_dinheiro_Cartao = "Cartão Débito"
                        ' This row is added without an ID value, so its hidden ID cell stays
                        ' empty.
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao, fe_dinheiro_FCartao).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                    ElseIf linha = 4 Then

                        ' Shown negative: fec_pagamentos of 300 appears as -300 and lowers both
                        ' the total and the net figure.
                        DataGridView100.Rows.Add(fec_desc_pagamentos, CDec(-fec_pagamentos), rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True


                    ElseIf linha = 5 Then


                        DataGridView100.Rows.Add(fec_desc_fichas_bar, -fec_fichas_bar, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    ElseIf linha = 6 Then


                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao_credito, fe_dinheiro_FCartao_credito, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    ElseIf linha = 7 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Satelite, fe_dinheiro_F_Satelite, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    ElseIf linha = 8 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cheque, fe_dinheiro_F_Cheque, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    ElseIf linha = 9 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Credito_online, fe_dinheiro_F_Credito_online, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    ElseIf linha = 10 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Dividas, fe_dinheiro_F_Dividas, rc_id).ToString()

                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    Else

                        ' Positions past 10 show stored rows with no duplicate check and without
                        ' CPF, tournament or card values.
                        DataGridView100.Rows.Add(rc_descricao, rc_valor, rc_id).ToString()
                    End If
                Else
                    ' No stored F rows: all eleven fixed rows are added, with the fichas row
                    ' placed before the payments row. Fixed positions are refilled from current
                    ' totals by position on the next load, so after a save that order follows the
                    ' positional layout above. A stop at any later position adds nothing.
                    If linha = 0 Then
                        DataGridView100.Rows.Add(DescSaldo_Caixa_Anterior, ValorSaldo_Caixa_AnteriorFichas, rc_id).ToString()

                        DataGridView100.Rows.Add(fec_desc_dinheiro, fec_dinheiro, rc_id).ToString()

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Vale, fec_vales, rc_id).ToString()

                        fe_desc_dinheiro_Cartao = "Cartão Débito"
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao, fe_dinheiro_FCartao, rc_id).ToString()

                        DataGridView100.Rows.Add(fec_desc_fichas_bar, -fec_fichas_bar, rc_id).ToString()
                        DataGridView100.Rows.Add(fec_desc_pagamentos, CDec(-fec_pagamentos), rc_id).ToString()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao_credito, fe_dinheiro_FCartao_credito, rc_id).ToString()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Satelite, fe_dinheiro_F_Satelite, rc_id).ToString()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cheque, fe_dinheiro_F_Cheque, rc_id).ToString()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Credito_online, fe_dinheiro_F_Credito_online, rc_id).ToString()
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Dividas, fe_dinheiro_F_Dividas, rc_id).ToString()

                    End If

                    Exit While
                End If
                linha = linha + 1
            End While

            connection5.Close()
        End If

        If tipo_rel = 3 Then
            Dim TrCmd3 As MySqlCommand = connection5.CreateCommand
            connection5.Close()
            connection5.Open()

            ' Layout 3 reads status M rows. Positions 0 to 5 are previous bar balance, bar cash,
            ' vales, card, product cost (negated) and fichas payments.
            TrCmd3.CommandText = "select * from relatorio_caixa where rc_cx_id = " & caixa3 & "  AND rc_ma_status='M'   and rc_usuario =@usuario "
            TrCmd3.Parameters.AddWithValue("@usuario", USUARIO)
            Try
                DR5 = TrCmd3.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                TrCmd3.Dispose()
                DR5.Dispose()
                connection5.Close()
                Exit Sub
            End Try
            Dim rcposicao As Integer = 0
            Dim linha As Integer = 0
            While rcposicao = 0
                If DR5.Read Then
                    If IsDBNull(DR5.Item("rc_descricao")) = False Then rc_descricao = DR5.Item("rc_descricao")
                    If IsDBNull(DR5.Item("rc_valor")) = False Then rc_valor = DR5.Item("rc_valor")
                    If IsDBNull(DR5.Item("rc_id")) = False Then rc_id = Convert.ToInt32(CDec(DR5.Item("rc_id")))
                    If linha = 0 Then
                        DataGridView100.Rows.Add(DescSaldo_Caixa_Anterior, ValorSaldo_Caixa_AnteriorBar, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                    ElseIf linha = 1 Then
                        DataGridView100.Rows.Add(fe_desc_dinheiro_gaveta_bar, fe_dinheiro_gaveta_Bar, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                    ElseIf linha = 2 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Vale, fe_dinheiro_Vale, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                    ElseIf linha = 3 Then

                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao, fe_dinheiro_Cartao, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    ElseIf linha = 4 Then

                        ' Example: products bought for 80 show as -80.
                        DataGridView100.Rows.Add(fe_desc_Despesas_bar, CDec(-fe_Despesas_Bar), rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True

                    ElseIf linha = 5 Then

                        DataGridView100.Rows.Add(fec_desc_pagamentofichas_bar, fec_pagamentofichas_bar, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    Else

                        DataGridView100.Rows.Add(rc_descricao, rc_valor, rc_id).ToString()
                    End If
                Else
                    ' No stored rows: all six fixed rows are added. Each separate check below adds
                    ' exactly one row when the reader stopped sooner: after 1 row the Vale row,
                    ' after 2 the card, after 3 the product cost, after 4 the fichas payments.
                    If linha = 0 Then
                        DataGridView100.Rows.Add(DescSaldo_Caixa_Anterior, ValorSaldo_Caixa_AnteriorBar, rc_id).ToString()
                        DataGridView100.Rows(0).Cells(0).ReadOnly = True
                        DataGridView100.Rows(0).Cells(1).ReadOnly = True
                        DataGridView100.Rows.Add(fe_desc_dinheiro_gaveta_bar, fe_dinheiro_gaveta_Bar).ToString()
                        DataGridView100.Rows(1).Cells(0).ReadOnly = True
                        DataGridView100.Rows(1).Cells(1).ReadOnly = True
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Vale, fe_dinheiro_Vale, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao, fe_dinheiro_Cartao, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                        DataGridView100.Rows.Add(fe_desc_Despesas_bar, CDec(-fe_Despesas_Bar), rc_id).ToString()

                        DataGridView100.Rows.Add(fec_desc_pagamentofichas_bar, fec_pagamentofichas_bar, rc_id).ToString()
                        DataGridView100.Rows(2).Cells(0).ReadOnly = True
                        DataGridView100.Rows(2).Cells(1).ReadOnly = True
                    End If

                    If linha = 1 Then
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Vale, fe_dinheiro_Vale, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    End If
                    If linha = 2 Then
                        DataGridView100.Rows.Add(fe_desc_dinheiro_Cartao, fe_dinheiro_Cartao, rc_id).ToString()
                        DataGridView100.Rows(1).Cells(0).ReadOnly = True
                        DataGridView100.Rows(1).Cells(1).ReadOnly = True
                    End If
                    If linha = 3 Then
                        DataGridView100.Rows.Add(fe_desc_Despesas_bar, CDec(-fe_Despesas_Bar), rc_id).ToString()
                        DataGridView100.Rows(1).Cells(0).ReadOnly = True
                        DataGridView100.Rows(1).Cells(1).ReadOnly = True

                    End If
                    If linha = 4 Then
                        DataGridView100.Rows.Add(fec_desc_pagamentofichas_bar, fec_pagamentofichas_bar, rc_id).ToString()
                        DataGridView100.Rows(2).Cells(0).ReadOnly = True
                        DataGridView100.Rows(2).Cells(1).ReadOnly = True
                    End If
                    Exit While
                End If
                linha = linha + 1
            End While

            connection5.Close()
        End If
        If tipo_rel = 4 Then

            Dim TrCmd3 As MySqlCommand = connection5.CreateCommand
            connection5.Close()
            connection5.Open()

            ' Layout 4 reads status C rows. Position 0 is the associates total, and every later
            ' stored row is shown as stored.
            TrCmd3.CommandText = "select * from relatorio_caixa where rc_cx_id = " & caixa3 & "  AND rc_ma_status='C'  and rc_usuario =@usuario  "
            TrCmd3.Parameters.AddWithValue("@usuario", USUARIO)
            Try
                DR5 = TrCmd3.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                TrCmd3.Dispose()
                DR5.Dispose()
                connection5.Close()
                Exit Sub
            End Try
            Dim rcposicao As Integer = 0
            Dim linha As Integer = 0
            While rcposicao = 0
                If DR5.Read Then
                    If IsDBNull(DR5.Item("rc_descricao")) = False Then rc_descricao = DR5.Item("rc_descricao")
                    If IsDBNull(DR5.Item("rc_valor")) = False Then rc_valor = DR5.Item("rc_valor")
                    If IsDBNull(DR5.Item("rc_id")) = False Then rc_id = Convert.ToInt32(CDec(DR5.Item("rc_id")))

                    If linha = 0 Then
                        DataGridView100.Rows.Add(fe_desc_dinheiro_gaveta_Cliente, fe_dinheiro_gaveta_Cliente, rc_id).ToString()
                        DataGridView100.Rows(linha).Cells(0).ReadOnly = True
                        DataGridView100.Rows(linha).Cells(1).ReadOnly = True
                    Else
                        DataGridView100.Rows.Add(rc_descricao, rc_valor, rc_id).ToString()
                    End If
                Else
                    ' With no stored rows, only the associates row is shown.
                    If linha = 0 Then
                        DataGridView100.Rows.Add(fe_desc_dinheiro_gaveta_Cliente, fe_dinheiro_gaveta_Cliente, rc_id).ToString()
                    End If
                    Exit While
                End If
                linha = linha + 1
            End While
            TrCmd3.Dispose()
            DR5.Dispose()
            connection5.Close()

        End If
        ' Colours the rows and recomputes ValorLiquido for whichever layout was built.
        Format_coluna()
    End Sub

    ''' <summary>
    ''' Saves the grid whenever the form closes, whatever closed it, then returns focus to
    ''' FrmVincularCartao.
    ''' </summary>
    Private Sub Caixa_closed(sender As Object, e As EventArgs) Handles Me.FormClosed

        Grava_caixa()
        FrmVincularCartao.Focus()
        DataGridView100.Columns("Valor").DefaultCellStyle.Format = "c2"

    End Sub

    ''' <summary>
    ''' Replaces this user's stored rows for the caixa and layout status with the grid's rows, in
    ''' grid order, then recomputes ValorTotal and TxtSomme. A row whose description parses as a
    ''' prize also updates ft_premio. Errors are shown, logged through LOG and end the method. A
    ''' failure after the delete leaves stored only the rows inserted so far.
    ''' </summary>
    Private Sub Grava_caixa()
        Dim mostrar As String = Nothing
        Try
            Dim TrCmd5 As MySqlCommand = connection5.CreateCommand

            Dim VValor As Decimal = 0

            ValorTotal = 0
            Dim linha As Integer = 0
            rc_ma_status = Nothing
            rc_descricao = Nothing
            rc_valor = 0
            ' Re-reads the caixa id, so a save from the close handler uses the current caixa.
            caixa3 = FrmMenuPrincipal.caixa_id
            If tipo_rel = 1 Then
                rc_ma_status = "T"
            ElseIf tipo_rel = 2 Then
                rc_ma_status = "F"
            ElseIf tipo_rel = 3 Then
                rc_ma_status = "M"
            ElseIf tipo_rel = 4 Then
                rc_ma_status = "C"

            End If

            connection5.Close()
            connection5.Open()

            TrCmd5.CommandText = Nothing
            ' Deleting first makes the save a full replace: rows no longer in the grid disappear
            ' from the table too.
            TrCmd5.CommandText = "DELETE FROM relatorio_caixa WHERE rc_cx_id=" & caixa3 & " AND rc_ma_status='" & rc_ma_status & "'  and rc_usuario =@rc_usuario "
            TrCmd5.Parameters.AddWithValue("@rc_usuario", USUARIO)

            Try

                TrCmd5.ExecuteNonQuery()
            Catch ex As Exception
                TrCmd5.Dispose()
                DR5.Dispose()
                connection5.Close()
                MsgBox(ex.Message)
                mostrar = ex.Message & " " & TrCmd5.CommandText
                mostrar = Replace(mostrar, "'", Chr(34))
                Log_Informacaoe = Nothing
                Log_Informacaoe = FrmMenuPrincipal.usuario & "  " & Now & "  " & mostrar & "  " & "Grava_caixa ERRO "
                LOG()
                Exit Sub
            End Try
            ' Drops the user parameter, so each insert below can bind its own set.
            TrCmd5.Parameters.Clear()
            connection5.Close()
            connection5.Open()
            ' linha is advanced for every grid row, blank ones included, so it always indexes the
            ' row being enumerated.
            For Each row As DataGridViewRow In DataGridView100.Rows
                rc_descricao = CStr(DataGridView100.Rows(linha).Cells(0).Value)

                ' Rows with an empty label are neither saved nor added to the total.
                If rc_descricao = "" Or rc_descricao = Nothing Then
                Else
                    ' Row 0 is stored under the fixed label 'SALDO DO CAIXA'. Its value is what
                    ' TxtSomme shows now, that is, the total or net figure from the previous save,
                    ' not row 0's own cell. A blank TxtSomme stores 0; text that cannot be
                    ' converted stops the method after the delete.
                    If linha = 0 Then
                        rc_valor = 0
                        rc_descricao = "SALDO DO CAIXA"
                        If Trim(TxtSomme.Text) <> Nothing Then
                            Try
                                rc_valor = CDec(TxtSomme.Text)
                            Catch ex As Exception
                                Exit Sub
                            End Try
                        End If
                    Else
                        ' A non-numeric cell, such as an empty one, is stored as 0.
                        Dim VR_valor_teste1 As String = Nothing
                        VR_valor_teste1 = DataGridView100.Rows(linha).Cells(1).Value
                        If Not IsNumeric(VR_valor_teste1) Then
                            rc_valor = 0
                        Else
                            rc_valor = DataGridView100.Rows(linha).Cells(1).Value
                        End If
                        ' Hidden columns carry CPF, tournament and card. Fixed rows leave them
                        ' empty, which becomes an empty CPF and ids of 0 in the insert.
                        rc_cpf = DataGridView100.Rows(linha).Cells("CPF").Value
                        rc_tr_id = DataGridView100.Rows(linha).Cells("Torneio").Value
                        rc_cartao = DataGridView100.Rows(linha).Cells("Cartao").Value
                    End If

                    TrCmd5.CommandText = Nothing
                    ' Description, value, CPF and user are bound as parameters; caixa id, status,
                    ' tournament and card are written into the SQL text.
                    TrCmd5.CommandText = "INSERT INTO relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_cpf,rc_tr_id,rc_cartao,rc_usuario) " & "VALUES(" & caixa3 & ",'" & rc_ma_status & "',@rc_descricao,@rc_valor,@rc_cpf," & rc_tr_id & "," & rc_cartao & ",@rc_usuario)"
                    TrCmd5.Parameters.Add("@rc_valor", MySqlDbType.Decimal)
                    TrCmd5.Parameters("@rc_valor").Value = rc_valor
                    TrCmd5.Parameters.AddWithValue("@rc_descricao", rc_descricao)
                    TrCmd5.Parameters.AddWithValue("@rc_cpf", If(rc_cpf, ""))
                    TrCmd5.Parameters.AddWithValue("@rc_usuario", USUARIO)
                    Try

                        TrCmd5.ExecuteNonQuery()
                    Catch ex As Exception
                        TrCmd5.Parameters.Clear()
                        TrCmd5.Dispose()
                        connection5.Close()
                        MsgBox(ex.Message)
                        mostrar = ex.Message & " " & TrCmd5.CommandText
                        mostrar = Replace(mostrar, "'", Chr(34))
                        Log_Informacaoe = Nothing
                        Log_Informacaoe = FrmMenuPrincipal.usuario & "  " & Now & "  " & mostrar & "  " & "Grava_caixa ERRO "
                        LOG()
                        Exit Sub
                    End Try
                    TrCmd5.Parameters.Clear()

                    'Grava prêmio dos jogadores
                    Try
                        ' Running total of every saved row, row 0's displayed value included. If a
                        ' cell cannot be added, the total restarts from 0 and later rows add onto
                        ' that.
                        VValor = VValor + DataGridView100.Rows(linha).Cells(1).Value
                    Catch ex As Exception
                        VValor = 0
                    End Try

                    Dim TrCmd12 As MySqlCommand = connection6.CreateCommand
                    Dim DR12 As MySqlDataReader = Nothing
                    Try
                        Dim vr_qtd_item As String = Nothing
                        Dim vr_priz As String
                        Try
                            ' Prize rows are recognised from the description: the second word,
                            ' with its 'º' suffix removed, must be numeric. Example: 'Prêmiação
                            ' 3º' at -150 gives item '3' and prize '150'. A one-word description
                            ' fails here, and only 'Prêmio' carries on, with item 0.
                            vr_qtd_item = Split(rc_descricao, " ")(1)
                        Catch ex As Exception
                            If rc_descricao = "Prêmio" Then
                                vr_qtd_item = 0
                            End If
                            Exit Try
                        End Try

                        vr_qtd_item = Split(vr_qtd_item, "º")(0)
                        vr_priz = rc_valor
                        ' A negative value loses its sign by splitting on '-'; a positive value
                        ' such as 150 stays 150.
                        If CDbl(vr_priz) < 0 Then
                            vr_priz = Split(vr_priz, "-")(1)
                        End If
                        If IsNumeric(vr_qtd_item) = True Or rc_descricao = "Prêmio" Then
                            connection6.Close()
                            connection6.Open()
                            ' Sets the prize for the fichas_torneio row matching this caixa,
                            ' tournament, card and CPF. It runs on connection6, so connection5
                            ' stays open for the remaining inserts.
                            TrCmd12.CommandText = "UPDATE fichas_torneio SET ft_premio=@ft_premio  where ft_cx_id = " & FrmMenuPrincipal.caixa_id & " And ft_torneio_id=" & rc_tr_id & " And  ft_cartao=" & rc_cartao & " AND  ft_cpf=@ft_cpf"
                            TrCmd12.Parameters.Add("@ft_premio", MySqlDbType.Decimal)
                            TrCmd12.Parameters("@ft_premio").Value = CDec(vr_priz)
                            TrCmd12.Parameters.AddWithValue("@ft_cpf", If(rc_cpf, ""))
                            TrCmd12.Parameters.AddWithValue("@rc_usuario", USUARIO)
                            Try
                                DR12 = TrCmd12.ExecuteReader
                            Catch ex As Exception
                                TrCmd12.Parameters.Clear()
                                TrCmd12.Dispose()
                                If DR12 IsNot Nothing Then DR12.Dispose()
                                connection6.Close()
                                MsgBox(ex.Message)
                                mostrar = ex.Message & " " & TrCmd12.CommandText
                                mostrar = Replace(mostrar, "'", Chr(34))
                                Log_Informacaoe = Nothing
                                Log_Informacaoe = FrmMenuPrincipal.usuario & "  " & Now & "  " & mostrar & "  " & "Grava_caixa ERRO "
                                LOG()
                                Exit Sub
                            End Try
                            TrCmd12.Parameters.Clear()
                            TrCmd12.Dispose()
                            DR12.Dispose()
                            connection6.Close()
                        End If
                    Catch ex As Exception

                        ' Any other failure while parsing or updating a prize skips the prize
                        ' update for that row only; saving continues.
                        Exit Try
                    End Try
                End If
                linha = linha + 1
            Next

            TrCmd5.Dispose()
            DR5.Dispose()
            connection5.Close()

            mostrar = "SUCCES"
            mostrar = Replace(mostrar, "'", Chr(34))
            Log_Informacaoe = Nothing
            Log_Informacaoe = FrmMenuPrincipal.usuario & "  " & Now & "  " & mostrar & "  " & "Grava_caixa SUCCES"
            LOG()
            ' TxtSomme now shows the new total, which the next save stores as row 0's balance.
            TxtSomme.Text = VValor

            TxtSomme.Text = FormatCurrency(TxtSomme.Text)

            ValorTotal = VValor
            Format_coluna()
        Catch ex As Exception
            mostrar = ex.Message
            mostrar = Replace(mostrar, "'", Chr(34))
            Log_Informacaoe = Nothing
            Log_Informacaoe = FrmMenuPrincipal.usuario & "  " & Now & "  " & mostrar & "   " & "Grava_caixa ERRO"
            LOG()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Refresh reruns the whole load, including the connection checks and a save.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click

        FrmCaixa_Load(sender, e)

    End Sub

    Private Sub Btn_Fechar_Click(sender As Object, e As EventArgs) Handles Btn_Fechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Recomputes every total from the database, then builds the grid through Buscar_Despesas_bar
    ''' and Fe_torneio_nao_existe and saves it with Grava_caixa. Queries run in a fixed sequence on
    ''' connection5, each reading one aggregate into a field. A caught query failure shows the error
    ''' and ends the method, leaving the grid with columns but no rows and skipping the save. Other
    ''' exceptions are swallowed by the outer catch.
    ''' </summary>
    Private Sub Busca_relaorio()
        Try
            DataGridView100.Rows.Clear()
            DataGridView100.Enabled = True
            DataGridView100.ReadOnly = False
            ' Six columns: label and value are visible, while ID, CPF, Torneio and Cartao are
            ' hidden and carry the data Grava_caixa saves.
            DataGridView100.ColumnCount = 6
            DataGridView100.Columns(0).Name = "Descrição"
            DataGridView100.Columns(0).Width = 250
            DataGridView100.Columns(1).Name = "Valor"
            DataGridView100.Columns(1).Width = 120
            DataGridView100.Columns("Valor").DefaultCellStyle.Format = "c2"
            DataGridView100.Columns(2).Name = "ID"
            DataGridView100.Columns(2).Width = 250
            DataGridView100.Columns(2).Visible = False
            DataGridView100.Columns(3).Name = "CPF"
            DataGridView100.Columns(3).Width = 250
            DataGridView100.Columns(3).Visible = False
            DataGridView100.Columns(4).Name = "Torneio"
            DataGridView100.Columns(4).Width = 250
            DataGridView100.Columns(4).Visible = False
            DataGridView100.Columns(5).Name = "Cartao"
            DataGridView100.Columns(5).Width = 250
            DataGridView100.Columns(5).Visible = False
            Dim TrCmd4 As MySqlCommand = connection5.CreateCommand
            ' The same command and its @usuario binding serve every query below. Only the queries
            ' that mention @usuario filter by user.
            TrCmd4.Parameters.AddWithValue("@usuario", USUARIO)

            caixa3 = FrmMenuPrincipal.caixa_id
            ' Totals are reset so that a query returning no value leaves 0, not the figure from
            ' the previous load.
            fec_pagamentofichas_bar = 0
            fe_dinheiro_gaveta = 0
            fec_dinheiro = 0
            fec_fichas_bar = 0
            fec_vales = 0
            fec_qtd_vales = 0
            fec_pagamentos = 0
            fe_dinheiro_gaveta_Bar = 0
            fec_pagamentofichas_bar = 0
            fe_dinheiro_FCartao = 0

            '' Dinheiro na Caixa do torneio
            connection5.Close()
            connection5.Open()
            TrCmd4.CommandText = Nothing
            ' SUM gives NULL when no row matches, in which case the field stays 0.
            TrCmd4.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = 'T' and mo_tipo_pag = 1 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"

            Try
                DR5 = TrCmd4.ExecuteReader
            Catch ex As Exception
                MsgBox(ex)
                Exit Sub
            End Try

            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_gaveta = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Cãrtão do torneio
            connection5.Open()
            TrCmd4.CommandText = Nothing
            ' Card totals add mo_valor_cartao_cobrado to mo_pago. Example: 100 paid plus 5 charged
            ' counts as 105.
            TrCmd4.CommandText = "select sum(mo_pago+mo_valor_cartao_cobrado) as valor from movimento where mo_ma_status = 'T' and mo_tipo_pag = 2 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"

            Try
                DR5 = TrCmd4.ExecuteReader
            Catch ex As Exception
                MsgBox(ex)
                Exit Sub
            End Try
            fe_dinheiro_TrCartao = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_TrCartao = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Vales do torneio
            connection5.Open()
            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_vale) as valor from movimento where mo_ma_status = 'T' and mo_tipo_pag = 3 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"
            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_TrVale = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_TrVale = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()


            '' Cartões credito do torneio
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_pago+mo_valor_cartao_cobrado) as valor from movimento where mo_ma_status = 'T' and mo_tipo_pag = 5 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"

            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_TrCartao_credito = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_TrCartao_credito = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Satelie do torneio
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = 'T' and mo_tipo_pag = 6 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"

            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_Tr_Satelite = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_Tr_Satelite = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Cheque do torneio
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = 'T' and mo_tipo_pag = 7 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"

            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_Tr_Cheque = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_Tr_Cheque = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Credito online  do torneio
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = 'T' and mo_tipo_pag = 8 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"

            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_Tr_Credito_online = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_Tr_Credito_online = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Total dos devedores  do torneio
            connection5.Open()

            TrCmd4.CommandText = Nothing
            ' Debtors for status T: for each card and status group, the subquery takes the CPF's
            ' sum of quantity times price, minus the sum paid, minus mo_valor_gratuito. The group
            ' balances are added up. Example: 3 items at 20 with 40 paid and nothing free gives 20
            ' owed.
            TrCmd4.CommandText = "Select (Select cast(sum(mo_quantidade * mo_valor)-sum(mo_pago)-mo_valor_gratuito As Decimal(10,2)) from movimento where mo_cx_id =" & caixa3 & " and mo_cpf = cl_cpf and mo_ma_status = 'T' ) As Saldo " _
            & "FROM(movimento, material, cliente) where mo_cx_id = " & caixa3 & " and mo_usuario =@usuario " _
            & " And ma_status = 'T' and mo_ma_status = 'T' and mo_cpf = cl_cpf group by mo_cartao,mo_status order by mo_status,mo_cartao,mo_status"

            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_Tr_Dividas = 0
            While DR5.Read()
                If IsDBNull(DR5.Item("Saldo")) = False Then

                    fe_dinheiro_Tr_Dividas += CDbl(CStr(DR5.Item("Saldo")))

                End If

            End While
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Dinheiro na caixa
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = 'F' and mo_tipo_pag = 1 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"
            Try
                DR5 = TrCmd4.ExecuteReader
            Catch ex As Exception
                MsgBox(ex)
                Exit Sub
            End Try

            fec_dinheiro = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fec_dinheiro = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Cãrtão debito da caixa
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_pago+mo_valor_cartao_cobrado) as valor from movimento where mo_ma_status = 'F' and mo_tipo_pag = 2 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"

            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_FCartao = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_FCartao = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Fichas da caixa
            connection5.Open()

            ' Fichas for this caixa are found through mo_cx_id_fichas with status M and payment
            ' type 4, not filtered by user, and kept as a whole number.
            TrCmd4.CommandText = "SELECT sum(mo_pago) as pago FROM movimento where mo_tipo_pag = 4 and mo_ma_status = 'M' and mo_cx_id_fichas = " & caixa3 & ";"
            Try
                DR5 = TrCmd4.ExecuteReader
            Catch ex As Exception

                MsgBox(ex)

                Exit Sub
            End Try
            fec_fichas_bar = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("pago")) = False Then fec_fichas_bar = CInt(DR5.Item("pago"))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            'Vales da caixa
            connection5.Open()

            ' Vales are summed and counted. The sum passes through Integer, so 12.50 becomes 12.
            TrCmd4.CommandText = "SELECT sum(mo_vale) as pago,count(mo_cartao) as qtd_vales FROM movimento where mo_tipo_pag = 3 and mo_ma_status = 'F' and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"

            DR5 = TrCmd4.ExecuteReader
            fec_qtd_vales = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("pago")) = False Then fec_vales = CDec(CInt(DR5.Item("pago")))
                If IsDBNull(DR5.Item("qtd_vales")) = False Then fec_qtd_vales = CInt(DR5.Item("qtd_vales"))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Cartões credito da caixa
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_pago+mo_valor_cartao_cobrado) as valor from movimento where mo_ma_status = 'F' and mo_tipo_pag = 5 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"

            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_FCartao_credito = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_FCartao_credito = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Satelie da caixa
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = 'F' and mo_tipo_pag = 6 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"

            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_F_Satelite = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_F_Satelite = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Pagamento clientes
            connection5.Open()

            ' Payments received are the mo_recebido sum over all of this user's F rows, of any
            ' payment type, converted through Integer.
            TrCmd4.CommandText = "SELECT sum(mo_recebido) as pago FROM movimento where mo_ma_status = 'F' and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"
            Try
                DR5 = TrCmd4.ExecuteReader
            Catch ex As Exception
                MsgBox(ex)

                Exit Sub
            End Try

            If DR5.Read Then
                If IsDBNull(DR5.Item("pago")) = False Then fec_pagamentos = CInt(DR5.Item("pago"))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Cheque da caixa
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = 'F' and mo_tipo_pag = 7 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"

            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_F_Cheque = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_F_Cheque = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Credito online da caixa
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = 'F' and mo_tipo_pag = 8 and mo_cx_id = " & caixa3 & " and mo_usuario =@usuario;"
            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_F_Credito_online = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_F_Credito_online = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Total dos devedores da caixa
            connection5.Open()

            TrCmd4.CommandText = Nothing
            ' Debtors for status F: each card and status group counts 0 when more items were
            ' returned than taken. Otherwise its balance is returned minus taken minus received
            ' plus paid, in whole units. Each balance is negated before adding, so a group at -30
            ' adds 30.
            TrCmd4.CommandText = "SELECT  IF(sum(mo_devolvidas-mo_quantidade)>0,0,cast(sum((mo_devolvidas-mo_quantidade-mo_recebido+mo_pago)) as DECIMAL(10,0))) as Saldo " _
            & " FROM(movimento, material, cliente) where mo_cx_id =" & caixa3 & " and mo_usuario =@usuario " _
            & " and mo_codmat = ma_codmat and ma_status = 'F' and mo_ma_status = 'F' and mo_cpf = cl_cpf group by mo_cartao,mo_status order by mo_status,mo_cartao,mo_status,mo_id"

            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_F_Dividas = 0
            While DR5.Read()
                If IsDBNull(DR5.Item("Saldo")) = False Then

                    fe_dinheiro_F_Dividas += CInt(DR5.Item("Saldo") * -1)

                End If

            End While
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            connection5.Open()

            ''''''Relatorio do MiniBar"""""""""
            '' Dinheiro na Caixa do bar
            TrCmd4.CommandText = " "
            ' The bar totals (status M) from here on are not filtered by user.
            TrCmd4.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = 'M' and mo_tipo_pag = 1 and mo_cx_id = " & caixa3 & ";"
            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_gaveta_Bar = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_gaveta_Bar = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Vales do bar
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_vale) as valor from movimento where mo_ma_status = 'M' and mo_tipo_pag = 3 and mo_cx_id = " & caixa3 & ";"
            Try
                DR5 = TrCmd4.ExecuteReader
            Catch ex As Exception
                MsgBox(ex)
                Exit Sub
            End Try
            fe_dinheiro_Vale = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_Vale = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            ' Cartões debito do bar
            connection5.Open()

            TrCmd4.CommandText = Nothing
            ' The bar card total uses mo_pago only, unlike the T and F card totals.
            TrCmd4.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = 'M' and mo_tipo_pag = 2 and mo_cx_id = " & caixa3 & ";"
            DR5 = TrCmd4.ExecuteReader
            fe_dinheiro_Cartao = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_Cartao = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            ' Pagamentos em fichas do bar
            connection5.Open()

            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "select sum(mo_pago) as valor from movimento where mo_ma_status = 'M' and mo_tipo_pag = 4 and mo_cx_id = " & caixa3 & ";"

            Try
                DR5 = TrCmd4.ExecuteReader
            Catch ex As Exception
                MsgBox(ex)
                Exit Sub
            End Try
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fec_pagamentofichas_bar = Convert.ToInt32(CDec(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Associados 
            connection5.Open()

            TrCmd4.CommandText = Nothing
            fe_dinheiro_gaveta_Cliente = 0
            ' The associates total comes from this caixa's relatorio_associados rows with
            ' ra_fechamento=1.
            TrCmd4.CommandText = "select sum(ra_valor_assoc) as valor from relatorio_associados where  ra_cx_id = " & caixa3 & " and ra_fechamento=1;"
            Try
                DR5 = TrCmd4.ExecuteReader
            Catch ex As Exception
                MsgBox(ex)
                Exit Sub
            End Try
            fe_dinheiro_gaveta_Cliente = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then fe_dinheiro_gaveta_Cliente = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            Dim var_caixaanterior = caixa3 - 1

            '' Identificar o caixa anterior

            connection5.Close()
            connection5.Open()

            var_caixaanterior = 0
            TrCmd4.CommandText = Nothing
            ' The previous caixa is the largest cx_id below this one. If none is found it stays 0,
            ' and the balance queries below look under caixa 0.
            TrCmd4.CommandText = "SELECT cx_id as CaixaAnterior FROM caixa WHERE cx_id<" & caixa3 & " order by cx_id desc;"
            Try
                DR5 = TrCmd4.ExecuteReader
            Catch ex As Exception
                MsgBox(ex)
                Exit Sub
            End Try
            var_caixaanterior = 0

            If DR5.Read Then
                If IsDBNull(DR5.Item("CaixaAnterior")) = False Then var_caixaanterior = CInt(CStr(DR5.Item("CaixaAnterior")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Valor do Saldo do Caixa Anterior Bar
            connection5.Close()
            connection5.Open()
            ValorSaldo_Caixa_AnteriorBar = 0

            TrCmd4.CommandText = Nothing
            ' Previous balances are the 'SALDO DO CAIXA' values Grava_caixa stored for the
            ' previous caixa, one per status; a missing row leaves 0.
            TrCmd4.CommandText = "SELECT rc_valor as valor FROM relatorio_caixa WHERE rc_cx_id=" & var_caixaanterior & " AND rc_ma_status='M'   and rc_usuario =@usuario   AND rc_descricao='SALDO DO CAIXA' order by rc_cx_id;"
            Try
                DR5 = TrCmd4.ExecuteReader
            Catch ex As Exception
                MsgBox(ex)
                Exit Sub
            End Try
            ValorSaldo_Caixa_AnteriorBar = 0
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then ValorSaldo_Caixa_AnteriorBar = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Valor do Saldo Caixa Anterior torneio
            ValorSaldo_Caixa_AnteriorTorneio = 0
            connection5.Open()
            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "SELECT rc_valor as valor FROM relatorio_caixa WHERE rc_cx_id=" & var_caixaanterior & " AND rc_ma_status='T' and rc_usuario =@usuario  AND rc_descricao='SALDO DO CAIXA' order by rc_cx_id;"
            Try
                DR5 = TrCmd4.ExecuteReader
            Catch ex As Exception
                MsgBox(ex)
                Exit Sub
            End Try
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then ValorSaldo_Caixa_AnteriorTorneio = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()

            '' Valor do Saldo Caixa Anterior fichas
            ValorSaldo_Caixa_AnteriorFichas = 0
            connection5.Open()
            TrCmd4.CommandText = Nothing
            TrCmd4.CommandText = "SELECT rc_valor as valor FROM relatorio_caixa WHERE rc_cx_id=" & var_caixaanterior & " AND rc_ma_status='F'  and rc_usuario =@usuario   AND rc_descricao='SALDO DO CAIXA' order by rc_cx_id;"

            DR5 = TrCmd4.ExecuteReader
            If DR5.Read Then
                If IsDBNull(DR5.Item("valor")) = False Then ValorSaldo_Caixa_AnteriorFichas = CDec(CStr(DR5.Item("valor")))
            End If
            TrCmd4.Dispose()
            DR5.Dispose()
            connection5.Close()


            ' Order matters: the product cost must be known before the grid is built, and the grid
            ' must exist before it is saved.
            Buscar_Despesas_bar()
            Fe_torneio_nao_existe()
            connection5.Close()
            DataGridView100.Focus()
            fr_caixa3.Text = FrmMenuPrincipal.caixa_id
            ' Saving here writes the freshly built grid back, so every load also rewrites the
            ' stored rows.
            Grava_caixa()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' After any edit the grid is saved. Layout 1 also asks FrmTorneio to refresh through its
    ''' button handler, and then the whole form reloads and saves again with recomputed totals. Only
    ''' edits to rows past the fixed positions keep their values after the reload.
    ''' </summary>
    Private Sub DataGridView100_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView100.CellEndEdit
        Grava_caixa()

        If tipo_rel = 1 Then
            FrmTorneio.Button4_Click(sender, e)
        End If
        FrmCaixa_Load(sender, e)
    End Sub

    ''' <summary>
    ''' The export dialog opens only when the grid has a row 0. With no rows at all, that read
    ''' throws and the handler returns.
    ''' </summary>
    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnExcel.Click
        Try

            If DataGridView100.Rows(0).Cells(0).Value = Nothing Then
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        caixa_relatorio = 1
        Frm_Excel.Close()
        Frm_Excel.ShowDialog()
        Frm_Excel.Close()
        caixa_relatorio = 0
    End Sub

    ''' <summary>
    ''' Bar product cost: the sum of quantity times mo_compra over this caixa's status M rows with a
    ''' material code above 0. Example: 4 units bought at 2.50 add 10. Layout 3 shows the result
    ''' negated.
    ''' </summary>
    Private Sub Buscar_Despesas_bar()
        Dim sql As String = Nothing
        Dim TrCmd As MySqlCommand = connection5.CreateCommand
        Dim DR As MySqlDataReader = Nothing

        connection5.Close()
        connection5.Open()

        TrCmd.CommandText = ""
        sql = "SELECT sum(mo_quantidade*mo_compra) as Despesas " & vbCrLf _
            & "                                   FROM movimento" & vbCrLf _
            & "                                   WHERE mo_cx_id=" & caixa3 _
            & vbCrLf & "                                   AND mo_codmat>0" _
            & vbCrLf & "                                   AND mo_ma_status='M' "
        TrCmd.CommandText = If(sql, "")
        Try
            DR = TrCmd.ExecuteReader
        Catch ex As Exception

            MsgBox(ex.Message)

            TrCmd.Dispose()
            DR.Dispose()
            connection5.Close()
            Exit Sub
        End Try
        fe_Despesas_Bar = 0
        While DR.Read

            If IsDBNull(DR.Item("Despesas")) = False Then fe_Despesas_Bar += CDec(DR.Item("Despesas"))

        End While
        TrCmd.Dispose()
        DR.Dispose()
        connection5.Close()
    End Sub

    ''' <summary>
    ''' Adds one negative row for each prize recorded in fichas_torneio for this caixa, labelled by
    ''' ft_valor. Example: ft_valor 2 with prize 100 becomes 'Prêmiação 2º' at -100, and Grava_caixa
    ''' later parses that label and writes 100 back to ft_premio. A row with the same label and
    ''' value already in the grid is not added again.
    ''' </summary>
    Private Sub Buscar_Premiacao_jogadores()
        Dim TrCmd As MySqlCommand = connection6.CreateCommand
        Dim DR As MySqlDataReader = Nothing
        connection6.Close()
        connection6.Open()
        ' The tournament id is the text after the last '-' in FrmTorneio's field; a non-numeric
        ' tail makes this conversion throw.
        ft_torneio_id = Split(FrmTorneio.fr_nome_mat_cartao_5.Text, "-").Last()
        TrCmd.CommandText = ""
        ' Only rows with a positive prize are read, ordered by ft_valor.
        TrCmd.CommandText = "SELECT " _
                                    & "ft_premio " _
                                     & ",ft_valor" _
                                     & " FROM fichas_torneio " _
                                     & " WHERE ft_cx_id=" & caixa3 _
                                     & " AND ft_premio>0 order by ft_valor"
        Try
            DR = TrCmd.ExecuteReader

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        JogadorDescripcaoPremiacao = Nothing
        JogadorValorPremiacao = 0
        While DR.Read
            If IsDBNull(DR.Item("ft_premio")) = False Then
                JogadorValorPremiacao = DR.Item("ft_premio")
            End If
            ' Without an ft_valor, the label is 'Prêmiação 0º'.
            JogadorDescripcaoPremiacao = "Prêmiação 0º"
            Dim pz As Integer = 0
            If IsDBNull(DR.Item("ft_valor")) = False Then
                pz = 0
                pz = DR.Item("ft_valor")
                JogadorDescripcaoPremiacao = "Prêmiação " & pz & "º"
            End If
            Dim dup As Integer = 0
            For i As Integer = 0 To DataGridView100.RowCount - 1
                rcdesc_dup = CStr(DataGridView100.Rows(i).Cells(0).Value)
                rcvalor_dup = CDec(DataGridView100.Rows(i).Cells(1).Value)
                If rcdesc_dup = JogadorDescripcaoPremiacao And rcvalor_dup = JogadorValorPremiacao Then
                    dup = 1
                End If
            Next
            If dup = 0 Then
                DataGridView100.Rows.Add(JogadorDescripcaoPremiacao, -JogadorValorPremiacao).ToString()
            End If
        End While

        connection6.Close()
        Format_coluna()

    End Sub
    ''' <summary>
    ''' Colours each row and, for layouts 1 and 2, builds the net total. Colours apply in order:
    ''' negative rose, positive blue, zero white, then 'Vale' turns gold and the debtors label red.
    ''' The net total skips Vale, both card rows and debtors. Example: cash 500, Vale 100, debit 200
    ''' and payments -50 give 450.
    ''' </summary>
    Public Sub Format_coluna()
        ValorLiquido = 0
        ' colorir o grid quando o valor for negativo ou positivo
        For i As Integer = 0 To DataGridView100.RowCount - 1
            Try
                ' Values that cannot be converted count as 0 for colouring.
                rcvalor_dup = CDec(DataGridView100.Rows(i).Cells(1).Value)
            Catch ex As Exception
                rcvalor_dup = 0
            End Try

            CellValue = CStr(DataGridView100.Rows(i).Cells(0).Value)
            If rcvalor_dup < 0 Then
                DataGridView100.Rows(i).DefaultCellStyle.BackColor = Color.PaleVioletRed

            ElseIf rcvalor_dup > 0 Then
                DataGridView100.Rows(i).DefaultCellStyle.BackColor = Color.LightSkyBlue

            Else
                DataGridView100.Rows(i).DefaultCellStyle.BackColor = Color.White

            End If

            If CellValue = "Vale" Then
                DataGridView100.Rows(i).DefaultCellStyle.BackColor = Color.Gold

            End If

            If CellValue = fe_desc_dinheiro_Dividas Then
                DataGridView100.Rows(i).DefaultCellStyle.BackColor = Color.Red

            End If
            ' Layouts 3 and 4 leave ValorLiquido at 0, so their net view shows zero.
            If tipo_rel = 1 Then
                If Not CellValue = "Vale" And Not CellValue = "Cartão Débito" And Not CellValue = "Cartão Crédito" And Not CellValue = "Total dos devedores" Then
                    Try
                        ValorLiquido += DataGridView100.Rows(i).Cells(1).Value
                    Catch ex As Exception

                        ' A value that cannot be added is left out of the net total.

                    End Try
                End If

            End If
            If tipo_rel = 2 Then
                If Not CellValue = "Vale" And Not CellValue = "Cartão Débito" And Not CellValue = "Cartão Crédito" And Not CellValue = "Total dos devedores" Then
                    Try
                        ValorLiquido += DataGridView100.Rows(i).Cells(1).Value
                    Catch ex As Exception

                        ' A value that cannot be added is left out of the net total.

                    End Try
                End If

            End If


        Next
    End Sub
    ''' <summary>
    ''' The grid reuses its editing TextBox, so the handler is removed before it is added again,
    ''' keeping a single KeyPress subscription.
    ''' </summary>
    Private Sub DataGridView100_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView100.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox = TryCast(e.Control, TextBox)
            RemoveHandler tb.KeyPress, AddressOf Tb_KeyPress
            AddHandler tb.KeyPress, AddressOf Tb_KeyPress
        End If
    End Sub
    ''' <summary>
    ''' In the value column, only digits, control keys, comma and minus get through. Example: '7',
    ''' ',' and '-' are accepted, while 'a' and '.' are blocked. Other columns accept any key.
    ''' </summary>
    Private Sub Tb_KeyPress(sender As Object, e As KeyPressEventArgs)
        'If it is in second column then only validate
        If DataGridView100.CurrentCell.ColumnIndex = 1 Then
            If Not (Char.IsControl(e.KeyChar) Or (Char.IsDigit(e.KeyChar))) Then
                e.Handled = True
            End If
        Else
            e.Handled = False
        End If
        ' These checks run after the column test, so comma and minus are allowed in every column.
        If e.KeyChar = "," Then
            e.Handled = False
        End If
        If e.KeyChar = "-" Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Switches TxtSomme between the net total and the full total from the last save. Whichever
    ''' figure is displayed is what the next save stores as the balance.
    ''' </summary>
    Private Sub ChkLiquido_CheckedChanged(sender As Object, e As EventArgs) Handles ChkLiquido.CheckedChanged
        If ChkLiquido.Checked Then
            TxtSomme.Text = FormatCurrency(ValorLiquido)
        Else
            TxtSomme.Text = FormatCurrency(ValorTotal)
        End If
    End Sub
End Class
