' Builds a movement report from the check boxes fr_bar_9, fr_torneio_9, fr_ficha_9 and fr_resumo
' and two date fields. Fr_bar_9_CheckedChanged reacts to those boxes: it switches the form to this
' panel, clears the other report options and shows the chosen mix in a label. Laco1 turns the same
' boxes into a list of status letters, queries movimento joined with material and caixa, binds the
' rows to DataGridView12 and then calls Total_geral for the footer totals. Laco1 leaves tipog and
' the parsed date parts in form fields, and Total_geral reads them, so Total_geral depends on
' Laco1 running first. Borda_Excel and Letra_columna work through shared column fields on an Excel
' worksheet via COM interop, and ReleaseObject frees COM objects.
Imports MySql.Data.MySqlClient
Imports System.io
Imports System.Data.OleDb
Imports System.IO.Path
Imports System.Data
Imports System.Runtime.InteropServices
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class FrmRelatorios
    Inherits System.Windows.Forms.Form


    '*************************************************************************************
    'variaveris usadas na formação das data 
    Private Sub Laco1()
        ' Nome_relatorio is cleared first, so the tournament-only path and any error leave it
        ' Nothing here; it is set again only after the grid is filled.
        Me.Nome_relatorio = Nothing
        Try
            ' Closing and reopening the shared connection discards any reader still open on it,
            ' since a MySQL connection allows only one open reader at a time.
            connection.Close()
            connection.Open()
            Me.tipog = Nothing
            Me.tipo1 = Nothing
            Me.tipo2 = Nothing
            Me.tipo3 = Nothing
            Dim tp1 As String = Nothing
            Dim tp2 As String = Nothing

            ' Each checked box stores one quoted status letter, and an unchecked box leaves its
            ' field Nothing, which VB compares as equal to "". The seven lines below each match
            ' one distinct combination and build tipog, the comma list placed inside the SQL IN
            ' clauses. For example, M and F checked give "'M','F'". With no box checked no line
            ' matches and tipog stays Nothing.
            If Me.fr_bar_9.Checked Then Me.tipo1 = "'M'"
            If Me.fr_torneio_9.Checked Then Me.tipo2 = "'T'"
            If Me.fr_ficha_9.Checked Then Me.tipo3 = "'F'"
            If Me.tipo1 = "'M'" And Me.tipo2 = "'T'" And Me.tipo3 = "'F'" Then Me.tipog = Me.tipo1 + "," + Me.tipo2 + "," + Me.tipo3
            If Me.tipo1 = "" And Me.tipo2 = "'T'" And Me.tipo3 = "'F'" Then Me.tipog = Me.tipo2 + "," + Me.tipo3 : tp1 = "concat(mo_codmat,'-',ma_nome) as Produto,"
            If Me.tipo1 = "" And Me.tipo2 = "" And Me.tipo3 = "'F'" Then Me.tipog = Me.tipo3 : tp1 = "concat(mo_codmat,'-',ma_nome) as Produto,"
            If Me.tipo1 = "'M'" And Me.tipo2 = "" And Me.tipo3 = "" Then Me.tipog = Me.tipo1

            ' Only the tournament-only combination sets tp2, which later routes the detailed
            ' report to Relatorio_torneios.
            If Me.tipo1 = "" And Me.tipo2 = "'T'" And Me.tipo3 = "" Then Me.tipog = Me.tipo2 : tp1 = "concat(mo_codmat,'-',ma_nome) as NOME," : tp2 = "Torneio"
            If Me.tipo1 = "'M'" And Me.tipo2 = "'T'" And Me.tipo3 = "" Then Me.tipog = Me.tipo1 + "," + Me.tipo2
            If Me.tipo1 = "'M'" And Me.tipo2 = "" And Me.tipo3 = "'F'" Then Me.tipog = Me.tipo1 + "," + Me.tipo3
            ' Dates are read by fixed position as dd?mm?yyyy, with characters 0-1 as the day, 3-4
            ' as the month and 6-9 as the year, so the separators at positions 2 and 5 are
            ' ignored. A shorter text makes Substring throw, and the outer Catch handles it.
            Me.dataini = Me.fr_dataini.Text
            Me.datafim = Me.fr_datafim.Text
            Me.dia_ini = Me.dataini.Substring(0, 2)
            Me.mes_ini = Me.dataini.Substring(3, 2)
            Me.ano_ini = Me.dataini.Substring(6, 4)

            Me.dia_fim = Me.datafim.Substring(0, 2)
            Me.mes_fim = Me.datafim.Substring(3, 2)
            Me.ano_fim = Me.datafim.Substring(6, 4)

            'formar tubela
            Dim command9 As MySqlCommand
            command9 = connection.CreateCommand()
            Dim Selcmd7 As String = Nothing
            Dim Tabela10 As New DataTable()

            '*********************************************************************************************
            connection.Close()
            connection.Open()
            ' Summary mode returns one row per cash session (mo_cx_id), with its date, the sum of
            ' quantity times unit value and the sum paid. It does this for any mix of statuses,
            ' tournament-only included.
            If fr_resumo.Checked Then
                Selcmd7 = "select DATE_FORMAT(mo_data,'%d-%m-%Y') as Data," +
                                                "cast(sum(mo_quantidade* mo_valor) as DECIMAL(10,2)) as Total, " +
                                                " sum(mo_Pago) as Pago " +
                                                " from movimento,caixa,material" +
                                                " where mo_codmat = ma_codmat " +
                                                " and mo_ma_status in (" + Me.tipog + ")" +
                                                " and ma_status in (" + Me.tipog + ")" +
                                                " and ma_status=mo_ma_status " +
                                                " and cx_data >= @data_ini" +
                                                " and cx_data <= @data_fim" +
                                                " and mo_cx_id = cx_id " +
                                                 " group by mo_cx_id order by mo_cx_id"

            Else
                ' The tournament-only, non-summary case is built by Relatorio_torneios. Selcmd7
                ' stays Nothing here, so the rest of this method is skipped.
                If tp2 = "Torneio" Then
                    Relatorio_torneios() ' //////////////////////////////////////////////////////////////
                    Exit Sub
                Else
                    ' When F is in the list, cliente is joined on mo_cpf. Rows with mo_codmat 0
                    ' and status F are labelled 4-Fichas, and grouping by mo_cartao, mo_status and
                    ' mo_cx_id gives one row per card and status within each session.
                    If Me.tipog.Contains("F") Then
                        Selcmd7 = "SELECT IF(mo_codmat=0," + vbCrLf +
                                  "IF(mo_ma_status='" & "F" & "',concat(4,'-','Fichas'),concat(mo_codmat,'-',ma_nome))," + vbCrLf +
                                  "concat(mo_codmat,'-',ma_nome)) as Produto," +
                                  "DATE_FORMAT(mo_data,'%d-%m-%Y') as Data," +
                                  "cast(sum(mo_quantidade) as DECIMAL(10,0)) as Quantidade," +
                                  "mo_valor as 'Valor unit.'," +
                                  " cast(sum(mo_quantidade* mo_valor) as DECIMAL(10,2)) as Total," +
                                  " sum(mo_Pago) as Pago," +
                                  " sum(mo_devolvidas) as Devol" +
                                  " FROM(movimento, material, caixa,cliente)" +
                                  " where mo_codmat = ma_codmat " +
                                  " and mo_ma_status in (" + Me.tipog + ")" +
                                  " and ma_status in (" + Me.tipog + ")" +
                                  " and cx_data >= @data_ini" +
                                  " and cx_data <= @data_fim" +
                                  " and mo_cx_id = cx_id " +
                                  " and  mo_cpf = cl_cpf " +
                                  " group by mo_cartao,mo_status,mo_cx_id order by mo_cx_id,ma_nome "
                    Else
                        ' Without F, rows with mo_codmat 0 are excluded, and each row sums one
                        ' material within one cash session.
                        Selcmd7 = "SELECT concat(mo_codmat,'-',ma_nome) as Produto," +
                                "DATE_FORMAT(mo_data,'%d-%m-%Y') as Data," +
                                  "cast(sum(mo_quantidade) as DECIMAL(10,0)) as Quantidade," +
                                  "mo_valor as 'Valor unit.'," +
                                  " cast(sum(mo_quantidade* mo_valor) as DECIMAL(10,2)) as Total," +
                                  " sum(mo_Pago) as Pago," +
                                  " sum(mo_devolvidas) as Devol" +
                                  " FROM(movimento, material, caixa)" +
                                  " where mo_codmat = ma_codmat " +
                                  " and mo_ma_status in (" + Me.tipog + ")" +
                                  " and ma_status in (" + Me.tipog + ")" +
                                  " and cx_data >= @data_ini" +
                                  " and cx_data <= @data_fim" +
                                  " and mo_cx_id = cx_id " +
                                  " and mo_codmat > 0" +
                                  " group by mo_codmat,mo_cx_id order by mo_cx_id,ma_nome"
                    End If
                End If

            End If
            command9.CommandType = CommandType.Text
            command9.CommandText = Selcmd7
            ' Both parameters are yyyy-mm-dd strings rebuilt from the parsed parts and compared
            ' with >= and <= against cx_data, so both end dates are included.
            command9.Parameters.AddWithValue("@data_ini", Me.ano_ini & "-" & Me.mes_ini & "-" & Me.dia_ini)
            command9.Parameters.AddWithValue("@data_fim", Me.ano_fim & "-" & Me.mes_fim & "-" & Me.dia_fim)
            ' DataTable.Load reads the whole result set before the grid is bound to it.
            Tabela10.Load(command9.ExecuteReader())

            ' Columns are generated from the SQL aliases, so the names Pago and Devol used below
            ' must match those aliases.
            With Me.DataGridView12
                .AutoGenerateColumns = True
                .DataSource = Tabela10
                .AutoResizeColumns()
            End With

            ' The visibility blocks mirror the seven status combinations. In summary mode the
            ' query has no Devol column, so that lookup finds no column and the line throws; the
            ' empty Catch swallows it, and the Pago setting just before it has already taken
            ' effect.
            If Me.tipo1 = "'M'" And Me.tipo2 = "'T'" And Me.tipo3 = "'F'" Then
                Try
                    Me.DataGridView12.Columns("Pago").Visible = False
                    Me.DataGridView12.Columns("Devol").Visible = False
                Catch ex As Exception

                End Try
                Me.Nome_relatorio = "BAR, FICHAS, TORNEIOS"
            End If
            If Me.tipo1 = "" And Me.tipo2 = "'T'" And Me.tipo3 = "'F'" Then
                Try
                    Me.DataGridView12.Columns("Pago").Visible = True
                    Me.DataGridView12.Columns("Devol").Visible = True
                Catch ex As Exception

                End Try
                Me.Nome_relatorio = "FICHAS, TORNEIOS"
            End If
            If Me.tipo1 = "" And Me.tipo2 = "" And Me.tipo3 = "'F'" Then
                Try
                    Me.DataGridView12.Columns("Pago").Visible = True
                    Me.DataGridView12.Columns("Devol").Visible = True
                Catch ex As Exception

                End Try
                Me.Nome_relatorio = "FICHAS"
            End If
            If Me.tipo1 = "'M'" And Me.tipo2 = "" And Me.tipo3 = "" Then
                Try
                    Me.DataGridView12.Columns("Pago").Visible = False
                    Me.DataGridView12.Columns("Devol").Visible = False
                Catch ex As Exception

                End Try
                Me.Nome_relatorio = "BAR"
            End If
            If Me.tipo1 = "" And Me.tipo2 = "'T'" And Me.tipo3 = "" Then
                Try
                    Me.DataGridView12.Columns("Pago").Visible = True
                    Me.DataGridView12.Columns("Devol").Visible = False
                Catch ex As Exception

                End Try
                Me.Nome_relatorio = "TORNEIOS"
            End If
            If Me.tipo1 = "'M'" And Me.tipo2 = "'T'" And Me.tipo3 = "" Then
                Try
                    Me.DataGridView12.Columns("Pago").Visible = True
                    Me.DataGridView12.Columns("Devol").Visible = False
                Catch ex As Exception

                End Try
                Me.Nome_relatorio = "BAR, TORNEIOS"
            End If
            If Me.tipo1 = "'M'" And Me.tipo2 = "" And Me.tipo3 = "'F'" Then
                Try
                    Me.DataGridView12.Columns("Pago").Visible = False
                    Me.DataGridView12.Columns("Devol").Visible = False
                Catch ex As Exception

                End Try
                Me.Nome_relatorio = "BAR, FICHAS"
            End If
            ' Summary mode wraps the title: with only F checked it becomes RESUMO POR DIA
            ' (FICHAS).
            If fr_resumo.Checked Then
                Me.Nome_relatorio = "RESUMO POR DIA (" & Me.Nome_relatorio & ")"
            End If

            Me.DataGridView12.ReadOnly = True
            command9.Dispose()
            command9 = Nothing
            ' Total_geral reuses tipog and the date fields set above, so it only gives matching
            ' totals when called from here.
            Call Total_geral()
        Catch exx As Exception
            ' Any failure in parsing, SQL or binding ends the method at this point with a message
            ' box, and Total_geral is then not called.
            MessageBox.Show(exx.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all four boxes, fr_resumo included, so toggling summary mode alone also
    ''' resets the panel and the label.
    ''' </summary>
    Private Sub Fr_bar_9_CheckedChanged(sender As Object, e As EventArgs) Handles fr_resumo.CheckedChanged, fr_ficha_9.CheckedChanged, fr_torneio_9.CheckedChanged, fr_bar_9.CheckedChanged
        ' Any checked box switches the form to this report: other report options are unchecked or
        ' hidden, the dates are enabled and the total box is reset.
        If Me.fr_bar_9.Checked = True Or Me.fr_ficha_9.Checked = True Or Me.fr_torneio_9.Checked = True Or Me.fr_resumo.Checked Then

            ChkHistoricoDeEntrada.Checked = False
            ChkJackPot.Checked = False
            GbxRelatorioPresenca.Visible = False
            ChkCxCAnalitico.Visible = False
            Chk_NaoCompensados.Checked = False
            Panel_Ranking.Visible = False
            ChkAssociados.Checked = False
            Chk_AcoaSocial.Checked = False
            chk_Vale.Checked = False
            ChkTipoPag.Checked = False
            ChkConsumoJog.Checked = False

            '------------------------
            Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = True
            Panel_Divida_jogadores.Visible = False
            ChkCxM.Visible = False
            ChkCxF.Visible = False
            ChkCxT.Visible = False
            ChkCxC.Visible = False
            ChkCxTodos.Visible = False
            Cbo_Id_ranking.Enabled = False
            chkRanking.Checked = False

            ' Clearing all columns drops the previous report's layout, so the grid stays empty
            ' until Laco1 fills it again.
            DataGridView12.Columns.Clear()

            Chk_movimentacao.Checked = False
            Chk_divida_jogadores.Checked = False
            Chk_caixa.Checked = False
            Cbo_clientes.Text = Nothing
            Cbo_clientes.Enabled = False
            Txt_Total_Cta.Text = FormatCurrency("0,00")
            fr_dataini.Enabled = True
            fr_datafim.Enabled = True

            Me.RelatorioSToolStripMenuItem.Visible = True
            Me.ImprimirToolStripMenuItem.Visible = False ' ----------------------------------------------------------------
        Else
            ' With every box unchecked, the dates are disabled and the grid is emptied, but the
            ' other report options keep their state.
            Cbo_Id_ranking.Enabled = False
            fr_dataini.Enabled = False
            fr_datafim.Enabled = False
            chkRanking.Checked = False
            DataGridView12.Columns.Clear()


        End If
        Lbl_seleccionado.Text = Nothing


        ' Unlike Laco1, unchecked boxes set "" here; Laco1 overwrites tipo1 to tipo3 again each
        ' time it runs.
        If Me.fr_bar_9.Checked Then Me.tipo1 = "'M'" Else Me.tipo1 = ""
        If Me.fr_torneio_9.Checked Then Me.tipo2 = "'T'" Else Me.tipo2 = ""
        If Me.fr_ficha_9.Checked Then Me.tipo3 = "'F'" Else Me.tipo3 = ""
        If Me.tipo1 = "'M'" And Me.tipo2 = "'T'" And Me.tipo3 = "'F'" Then Me.Lbl_seleccionado.Text = "BAR, FICHAS, TORNEIOS"
        If Me.tipo1 = "" And Me.tipo2 = "'T'" And Me.tipo3 = "'F'" Then Me.Lbl_seleccionado.Text = "FICHAS, TORNEIOS"
        If Me.tipo1 = "" And Me.tipo2 = "" And Me.tipo3 = "'F'" Then Me.Lbl_seleccionado.Text = "FICHAS"
        If Me.tipo1 = "'M'" And Me.tipo2 = "" And Me.tipo3 = "" Then Me.Lbl_seleccionado.Text = "BAR"
        If Me.tipo1 = "" And Me.tipo2 = "'T'" And Me.tipo3 = "" Then Me.Lbl_seleccionado.Text = "TORNEIOS"
        If Me.tipo1 = "'M'" And Me.tipo2 = "'T'" And Me.tipo3 = "" Then Me.Lbl_seleccionado.Text = "BAR, TORNEIOS"
        If Me.tipo1 = "'M'" And Me.tipo2 = "" And Me.tipo3 = "'F'" Then Me.Lbl_seleccionado.Text = "BAR, FICHAS"
        ' With only fr_resumo checked no combination matches, so the label stays Nothing and
        ' becomes RESUMO POR DIA ().
        If fr_resumo.Checked Then
            Me.Lbl_seleccionado.Text = "RESUMO POR DIA (" & Me.Lbl_seleccionado.Text & ")"

        End If
        ''-------------------
    End Sub
    '*************************************************************************************

    '*************************************************************************************
    Private Sub Total_geral()

        '----------------------------------------------
        Dim mc As MySqlCommand
        ' Recomputes the footer totals with a second query on the same filters as Laco1, using
        ' tipog and the date parts that Laco1 left in form fields.
        mc = connection.CreateCommand()
        Dim dr6 As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()

        ' Grouping by mo_codmat and mo_cx_id does not change the grand totals, because only sums
        ' are read below. This query also adds mo_desc, which the grid does not show.
        If fr_resumo.Checked Then
            ' Total here sums each row's quantity times its unit price, as the grid does.
            mc.CommandText = "select DATE_FORMAT(mo_data,'%d-%m-%Y') as data,cast(sum(mo_quantidade* mo_valor) as DECIMAL(10,2)) as Total, " +
                                                " sum(mo_Pago) as Pago,sum(mo_desc) As total_desconto " +
                                                " from movimento,caixa,material " +
                                                " where mo_codmat = ma_codmat and mo_ma_status in (" + Me.tipog + ")" +
                                                " and ma_status in (" + Me.tipog + ")" +
                                                " and ma_status=mo_ma_status" +
                                                " and cx_data >= @data_ini" +
                                                " and cx_data <= @data_fim" +
                                                " and mo_cx_id = cx_id " +
                                                " group by mo_codmat,mo_cx_id order by mo_cx_id"
        Else
            ' Unlike the grid's queries, this one requires ma_status to equal mo_ma_status and
            ' keeps every material code. Only Total, Pago and total_desconto are read from it.
            mc.CommandText = "SELECT ma_nome as Nome,cast(sum(mo_quantidade* mo_valor) as DECIMAL(10,2)) as Total," +
                             "cast(sum(mo_quantidade) as DECIMAL(10,0)) as Quantidade," +
                                       " sum(mo_Pago) as Pago,sum(mo_desc) As total_desconto," +
                                       " sum(mo_devolvidas) as Devol," +
                                       " DATE_FORMAT(mo_data,'%d-%m-%Y') as data" +
                                       " FROM(movimento, material, caixa)" +
                                       " where mo_codmat = ma_codmat" +
                                       " and ma_status in (" + Me.tipog + ")" +
                                       " and mo_ma_status in (" + Me.tipog + ")" +
                                       " and ma_status=mo_ma_status" +
                                       " and cx_data >= @data_ini" +
                                       " and cx_data <= @data_fim" +
                                       " and mo_cx_id = cx_id " +
                                        " group by mo_codmat,mo_cx_id order by mo_cx_id"
        End If
        ' These are the same yyyy-mm-dd parameters as in Laco1, so both queries cover one date
        ' range.
        mc.Parameters.AddWithValue("@data_ini", Me.ano_ini & "-" & Me.mes_ini & "-" & Me.dia_ini)
        mc.Parameters.AddWithValue("@data_fim", Me.ano_fim & "-" & Me.mes_fim & "-" & Me.dia_fim)

        dr6 = mc.ExecuteReader()
        Dim contador9 As Integer = 0
        ' The accumulators are reset so that a repeated run starts over instead of adding onto the
        ' previous report's totals.
        Me.fr_tot_ger = Nothing
        Me.fr_tot_pag = Nothing
        Me.TotalDesconto = Nothing

        ' contador9 never changes, so the loop ends when Read returns False. A MySqlException
        ' is shown and the loop ends.
        While (contador9 = 0)
            Try
                If dr6.Read() Then
                    ' Groups whose sum is NULL are skipped, so they add nothing to the running
                    ' totals.
                    If Not IsDBNull(dr6("Total")) Then
                        Me.fr_tot_ger = Me.fr_tot_ger + CStr(dr6("Total"))
                    End If
                    If Not IsDBNull(dr6("Pago")) Then
                        Me.fr_tot_pag = Me.fr_tot_pag + CStr(dr6("Pago"))
                    End If
                    If Not IsDBNull(dr6("total_desconto")) Then
                        Me.TotalDesconto = Me.TotalDesconto + CDec(dr6("total_desconto"))
                    End If
                Else
                    Exit While
                End If
            Catch myerror As MySqlException
                MessageBox.Show(myerror.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit While
            Finally
            End Try
        End While
        ' The accumulated values go to the footer boxes, and focus moves to the grand total box.
        Me.Txt_Total_Desconto.Text = Me.TotalDesconto
        Me.fr_total_ger_9.Text = Me.fr_tot_ger
        Me.fr_total_pag_9.Text = Me.fr_tot_pag
        fr_total_ger_9.Focus()
        ' Closing ends the reader dr6, and reopening leaves the shared connection open for the
        ' next caller.
        connection.Close()
        connection.Open()
    End Sub
    '*************************************************************************************

    Public Sub Borda_Excel()
        Dim tcol_final As String = Nothing

        ' When sintetico is 1, the last column is ultima_columna minus Quant_torneio, plus one,
        ' turned into a letter by adding 64 to get its character code. For example, 10 and 3 give
        ' 8, code 72 and letter H. This single-letter form only reaches column 26, and the shared
        ' ultima_columna keeps the reduced value afterwards.
        If sintetico = 1 Then
            ultima_columna = ultima_columna - Quant_torneio
            Columna = (ultima_columna) + 1
            numero = Columna + 64

            tcol_final = Chr(numero)
        Else
            tcol_final = columna_final
        End If
        ' Columna is reset to "A"; the bordered range ends at column G only when the branch
        ' above produced no final column.
        Columna = "A"
        If String.IsNullOrEmpty(tcol_final) Then tcol_final = "G"

        With xlWorkSheet
            ' The row bound is dgv_rows + 1 because + binds tighter than &. With tcol_final G and
            ' 20 grid rows the range is A1:G21, which is row 1 plus one row per grid row.
            With .Range("A1:" & tcol_final & dgv_rows + 1).Borders(Excel.XlBordersIndex.xlEdgeLeft)

                ' The left edge gets a double line style, while the top, bottom, right and inside
                ' lines below are continuous; all six use a thin weight.
                .LineStyle = Excel.XlLineStyle.xlDouble
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With .Range("A1:" & tcol_final & dgv_rows + 1).Borders(Excel.XlBordersIndex.xlEdgeTop)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With

            With .Range("A1:" & tcol_final & dgv_rows + 1).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With .Range("A1:" & tcol_final & dgv_rows + 1).Borders(Excel.XlBordersIndex.xlEdgeRight)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With

            With .Range("A1:" & tcol_final & dgv_rows + 1).Borders(Excel.XlBordersIndex.xlInsideVertical)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
            With .Range("A1:" & tcol_final & dgv_rows + 1).Borders(Excel.XlBordersIndex.xlInsideHorizontal)
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .ColorIndex = 0
                .TintAndShade = 0
                .Weight = Excel.XlBorderWeight.xlThin
            End With
        End With
    End Sub
    ''' <summary>
    ''' Converts the number held in the shared Columna into Excel column letters in place, leaving
    ''' the last character code in numero. Values 1 to 26 give A to Z, and each further block of 26
    ''' adds a prefix from A to F. For example, 30 gives 30-26+64 = 68, which is AD. Values above
    ''' 182 match no branch, and Columna keeps its number.
    ''' </summary>
    Private Sub Letra_columna()
        If Columna < 27 Then
            numero = Columna + 64
            Columna = Chr(numero)
        Else
            If Columna > 26 And Columna <= 52 Then
                numero = Columna - 26 + 64
                Columna = "A" & Chr(numero)
            Else
                If Columna > 52 And Columna <= 78 Then
                    numero = Columna - 52 + 64
                    Columna = "B" & Chr(numero)
                Else
                    If Columna > 78 And Columna <= 104 Then
                        numero = Columna - 78 + 64
                        Columna = "C" & Chr(numero)
                    Else
                        If Columna > 104 And Columna <= 130 Then
                            numero = Columna - 104 + 64
                            Columna = "D" & Chr(numero)
                        Else
                            If Columna > 130 And Columna <= 156 Then
                                numero = Columna - 130 + 64
                                Columna = "E" & Chr(numero)
                            Else
                                If Columna > 156 And Columna <= 182 Then
                                    numero = Columna - 156 + 64
                                    Columna = "F" & Chr(numero)
                                Else
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Releases a COM wrapper with Marshal.ReleaseComObject. Because obj is passed ByVal, setting
    ''' it to Nothing clears only this method's copy and not the caller's variable. A failed release
    ''' shows the full exception text, and Finally forces GC.Collect on both paths.
    ''' </summary>
    Private Sub ReleaseObject(ByVal obj As Object)
        Try
            Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
            MessageBox.Show(ex.ToString())
        Finally
            GC.Collect()
        End Try
    End Sub
End Class
