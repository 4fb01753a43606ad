' Maintains the VPB factor grid and its fatores_vpb_385 rows, the percentage text boxes, the
' navigation buttons, and the import and linking of one ranking into another.
' Factores_Mutiplicoes_VPB_385 replaces the stored factors for id_ranking with the grid rows, and
' Ler_Fatores_VBP loads them back. A right-click on dgv_ranking stores the clicked ranking in
' Ranking_geral_id and Ranking_geral_nome, then rebuilds the import submenu. Ranking_Click reads
' those fields when an item is picked. Each navigation button stops timers and closes connections,
' closes this form, and queues the next dialog on FrmMenuPrincipal.
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class FrmRanking
    Inherits System.Windows.Forms.Form

#Region "Process para exibir barra de tarefas"
    '
#End Region

    ''' <summary>
    ''' One handler serves all nine percentage boxes, so leaving any of them fills every blank box
    ''' with 0 before Calpercentagem runs.
    ''' </summary>
    Private Sub Txt_perc_col1_Validated(sender As Object, e As EventArgs) Handles txt_perc_col1.Validated, txt_perc_col9.Validated, txt_perc_col8.Validated, txt_perc_col7.Validated, txt_perc_col6.Validated, txt_perc_col5.Validated, txt_perc_col4.Validated, txt_perc_col3.Validated, txt_perc_col2.Validated
        ' Nothing is filled or recalculated for the CodEmpPeltelinPokerClube company code.
        If FrmMenuPrincipal.codigo_empresa = CodEmpPeltelinPokerClube Then
            Exit Sub
        End If

        ' Trim of an empty or all-space box gives "", and VB treats "" = Nothing as True, so such
        ' a box gets "0". The integer 0 is converted to text on assignment.
        If Trim(txt_perc_col1.Text) = Nothing Then
            txt_perc_col1.Text = 0
        End If
        If Trim(txt_perc_col2.Text) = Nothing Then
            txt_perc_col2.Text = 0
        End If
        If Trim(txt_perc_col3.Text) = Nothing Then
            txt_perc_col3.Text = 0
        End If
        If Trim(txt_perc_col4.Text) = Nothing Then
            txt_perc_col4.Text = 0
        End If
        If Trim(txt_perc_col5.Text) = Nothing Then
            txt_perc_col5.Text = 0
        End If
        If Trim(txt_perc_col6.Text) = Nothing Then
            txt_perc_col6.Text = 0
        End If
        If Trim(txt_perc_col7.Text) = Nothing Then
            txt_perc_col7.Text = 0
        End If
        If Trim(txt_perc_col8.Text) = Nothing Then
            txt_perc_col8.Text = 0
        End If
        If Trim(txt_perc_col9.Text) = Nothing Then
            txt_perc_col9.Text = 0
        End If

        ' calcula percentagem
        Calpercentagem()
        ' The text is converted to a number for this comparison, so the box must hold numeric
        ' text. Only a total of zero resets the background colour.
        If Trim(txt_perc_max.Text) = 0 Then
            txt_perc_max.BackColor = Color.WhiteSmoke
        End If
        ' Focus moves to the form itself, away from the box just validated.
        Me.Focus()

    End Sub

    ''' <summary>
    ''' The current form is closed, then the target form's default instance disposed; using a disposed
    ''' default instance creates a new one, so ShowDialog opens a freshly initialised form. The
    ''' other navigation buttons follow the same order.
    ''' </summary>
    Private Sub Btn_Cliente_Click(sender As Object, e As EventArgs) Handles Btn_Cliente.Click
        Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmClientes.Dispose()
        FrmClientes.Close()
        ' BeginInvoke queues ShowDialog on the main menu's message loop, so the new dialog opens
        ' after this handler returns and the current form has finished closing.
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmClientes.ShowDialog()))
    End Sub

    ''' <summary>
    ''' This follows the same close-dispose-queue order as the client button.
    ''' </summary>
    Private Sub Btn_Bar_Click(sender As Object, e As EventArgs) Handles Btn_Bar.Click
        Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmVendasBar.Dispose()
        FrmVendasBar.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVendasBar.ShowDialog()))
    End Sub

    Private Sub Btn_Vincular_cartao_Click(sender As Object, e As EventArgs) Handles Btn_Vincular_cartao.Click
        Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmVincularCartao.Dispose()
        FrmVincularCartao.Close()

        Try
            ' The card form is first sized to the primary monitor at the origin. It is then placed
            ' on the first screen and maximised.
            FrmVincularCartao.Size = SystemInformation.PrimaryMonitorSize
            FrmVincularCartao.WindowState = FormWindowState.Normal
            FrmVincularCartao.Location = New Point(0, 0)
            FrmVincularCartao.FormBorderStyle = FormBorderStyle.Fixed3D

            '***********************************************************************
            '
            'Print the value for debug purposes
            '
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))
            '
            ' Set the location of the current form so that the top-left corner lines
            ' up with the top-left corner of the monitor
            '

            Dim s As Screen = Screen.AllScreens(0)
            ' Set the location of the form on the screen to the top left.
            FrmVincularCartao.StartPosition = FormStartPosition.Manual
            ' Adding (0,0) leaves the first screen's bounds origin unchanged. After maximising,
            ' Location is set to (0,0) again.
            FrmVincularCartao.Location = s.Bounds.Location + New Point(0, 0)
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        Catch ex As Exception
            ' If any sizing step throws, the form is still maximised at the origin before it is
            ' shown.
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        End Try

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVincularCartao.ShowDialog()))


    End Sub

    Private Sub Btn_incluir_torneio_Click(sender As Object, e As EventArgs) Handles Btn_incluir_torneio.Click
        Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmIncluirTorneio.Dispose()
        FrmIncluirTorneio.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmIncluirTorneio.ShowDialog()))
    End Sub

    Private Sub Btn_Fichas_Click(sender As Object, e As EventArgs) Handles Btn_Fichas.Click
        Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmFicha.Dispose()
        FrmFicha.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFicha.ShowDialog()))
    End Sub

    ''' <summary>
    ''' After Rankingsmodelos runs, the new-record handler is invoked with the same sender and
    ''' arguments, as if its button had been clicked.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Call Rankingsmodelos()
        BtnNovo_Click(sender, e)
    End Sub

    Private Sub Btn_torneios_Click(sender As Object, e As EventArgs) Handles Btn_torneios.Click
        Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmTorneio.Dispose()
        FrmTorneio.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmTorneio.ShowDialog()))
    End Sub

    Private Sub Btn_Cartaoes_abertos_Click(sender As Object, e As EventArgs) Handles Btn_Cartaoes_abertos.Click
        Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmFechamento.Dispose()
        FrmFechamento.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFechamento.ShowDialog()))
    End Sub


    ''' <summary>
    ''' The stored factor set for id_ranking is replaced by the grid contents: first a delete, then
    ''' one insert per grid row. fvpb_id is numbered 1, 2, 3… per save.
    ''' </summary>
    Private Sub Factores_Mutiplicoes_VPB_385()
        Dim dr_guardar(3) As Decimal
        Dim cmd As MySqlCommand
        cmd = connection.CreateCommand
        Dim registro As MySqlDataReader = Nothing
        Dim orden_marcacoes As Integer
        'apagar todos os ficheiros de factores do torneio

        connection.Close()
        connection.Open()
        Dim r As Integer
        r = 1

        connection.Close()
        connection.Open()
        Dim x As Integer = 0
        ' The delete runs first, so saving again replaces the previous set instead of adding to
        ' it.
        cmd.CommandText = "delete from fatores_vpb_385 where fvpb_tr_id= '" & id_ranking & "'"
        registro = cmd.ExecuteReader
        x = 0
        ' The three parameters are declared once on the shared command. Each insert only changes
        ' their values and the CommandText.
        cmd.Parameters.Add("@fvpb_de", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fvpb_ate", MySqlDbType.Decimal)
        cmd.Parameters.Add("@fvpb_fator", MySqlDbType.Decimal)
        For Each row As DataGridViewRow In DGV_VPB.Rows

            ' Cell values are converted to Decimal when stored in the array, so the grid cells
            ' must hold numeric values.
            dr_guardar(1) = DGV_VPB.Rows(x).Cells(0).Value
            dr_guardar(2) = DGV_VPB.Rows(x).Cells(1).Value
            dr_guardar(3) = DGV_VPB.Rows(x).Cells(2).Value

            ' Closing the connection also ends the reader left by the previous ExecuteReader. The
            ' next command can then run on the same connection.
            connection.Close()
            connection.Open()

            ' r becomes fvpb_id and id_ranking becomes fvpb_tr_id. The From, To and factor values
            ' go through the parameters.
            cmd.CommandText = "INSERT INTO fatores_vpb_385 (fvpb_id, fvpb_tr_id, fvpb_de, fvpb_ate, fvpb_fator) VALUES (" & r & "," & id_ranking & ",@fvpb_de,@fvpb_ate,@fvpb_fator)"

            cmd.Parameters("@fvpb_de").Value = dr_guardar(1)
            cmd.Parameters("@fvpb_ate").Value = dr_guardar(2)
            cmd.Parameters("@fvpb_fator").Value = dr_guardar(3)

            Try

                registro = cmd.ExecuteReader

            Catch myerror As Exception
                ' On a failed insert the message is shown and the method returns. Rows inserted
                ' before it remain in the table.
                MsgBox(myerror.Message)
                Exit Sub
            End Try

            x = x + 1
            ' The loop stops one row short of RowCount, so the grid's last row is never inserted.
            ' For example, with RowCount 4, rows 0, 1 and 2 are saved and the method returns when
            ' x reaches 3.
            If x = DGV_VPB.RowCount - 1 Then
                connection.Close()
                Exit Sub
            End If

            r = r + 1
        Next

        Try
            DGV_VPB.Rows.Clear()
        Catch ex As Exception

        End Try

        connection.Close()
    End Sub


    ''' <summary>
    ''' When altera_ranking is 0, edits are accepted without checks and without Load_factoresRecord.
    ''' </summary>
    Private Sub DGV_VPB_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_VPB.CellEndEdit
        If altera_ranking = 0 Then
            Exit Sub
        End If
        Dim dr_guardar_de(500) As Object
        Dim dr_guardar_ate(500) As Object
        Dim dr_guardar_fator(500) As Object
        Dim dr_guardar_de1(500) As Object
        Dim dr_guardar_ate1(500) As Object
        Dim dr_guardar_fator1(500) As Object
        Dim p_id_vpb As Integer = 0
        ' The edited row and the row above it are copied into arrays indexed by row number. For
        ' row 0, reading row -1 throws, and the catch leaves the earlier values copied.
        linha = DGV_VPB.CurrentCell.RowIndex
        Try
            dr_guardar_de(linha) = DGV_VPB.Rows(linha).Cells(0).Value
            dr_guardar_ate(linha) = DGV_VPB.Rows(linha).Cells(1).Value
            dr_guardar_fator(linha) = DGV_VPB.Rows(linha).Cells(2).Value
            dr_guardar_de1(linha - 1) = DGV_VPB.Rows(linha - 1).Cells(0).Value
            dr_guardar_ate1(linha - 1) = DGV_VPB.Rows(linha - 1).Cells(1).Value
            dr_guardar_fator1(linha - 1) = DGV_VPB.Rows(linha - 1).Cells(2).Value
        Catch ex As Exception

        End Try
        ' The first two rows are never compared with their predecessor.
        If linha = 0 Then
            'pass
        ElseIf linha = 1 Then
            'pass
        Else
            'Ficha de  - Validar campo do simbolo
            If dr_guardar_de(linha) = 0 Then
                'pass
            ElseIf dr_guardar_de(linha) <= dr_guardar_de1(linha - 1) Then
                ' From must be strictly greater than the previous row's From, unless it is 0,
                ' which is checked first and always accepted. Previous 10 and new 10 is rejected.
                MsgBox("Você deve digitar um número maior do que o anterior")
                Exit Sub
            End If
            'Ficha ate - Validar campo do simbolo
            If dr_guardar_ate(linha) = 0 Then
                'pass
            ElseIf dr_guardar_ate(linha) <> Nothing And dr_guardar_ate(linha) < dr_guardar_ate1(linha - 1) Then
                ' To may equal the previous To: 20 after 20 passes, while 19 after 20 shows this
                ' message and skips Load_factoresRecord.
                MsgBox("Você deve digitar um número maior do que o anterior")
                Exit Sub
            End If
            'fator - Validar campo do simbolo
            If dr_guardar_fator(linha) = 0 Then
                'pass
            ElseIf dr_guardar_fator(linha) <> Nothing And dr_guardar_fator(linha) < dr_guardar_fator1(linha - 1) Then
                ' The factor follows the same rule as To: it may equal or exceed the row above, or
                ' be 0.
                MsgBox("Você deve digitar um número maior do que o anterior")
                Exit Sub
            End If
        End If

        ' This is reached only when the edit passed every applicable check.
        Call Load_factoresRecord()

    End Sub

    ''' <summary>
    ''' The grid is rebuilt from fatores_vpb_385 for id_ranking, with fvpb_id kept in the fourth
    ''' column.
    ''' </summary>
    Private Sub Ler_Fatores_VBP()

        Dim cmd As MySqlCommand
        Dim registro As MySqlDataReader
        Dim i As Integer
        Dim dr_guardar() As Decimal


        Try
            DGV_VPB.Rows.Clear()
            DGV_VPB.Rows.Clear()
        Catch ex As Exception

        End Try

        cmd = connection.CreateCommand
        registro = Nothing
        connection.Close()
        connection.Open()

        i = 0
        ReDim dr_guardar(3)

        connection.Close()
        connection.Open()
        cmd.CommandText = Nothing
        ' The row count is read into i on its own connection cycle, before the data query runs.
        cmd.CommandText = "Select COUNT(fvpb_id) As quant from fatores_vpb_385 where fvpb_tr_id = '" & id_ranking & "'"
        registro = cmd.ExecuteReader
        If registro.Read Then
            i = CStr(registro("quant"))
        End If
        connection.Close()

        ' The connection is reopened, because the count reader was ended by the close just before.
        connection.Open()
        cmd.CommandText = "SELECT * from fatores_vpb_385 WHERE fvpb_tr_id = '" & id_ranking & "'"
        registro = cmd.ExecuteReader
        Dim jj As Integer = 0
        Dim ii As Integer = 0
        Dim dr_guardar_de As Decimal
        Dim dr_guardar_ate As Decimal
        Dim dr_guardar_fator As Decimal

        Dim dr_guardar_de_proximo As Decimal
        Dim dr_guardar_ate_proximo As Decimal
        Dim dr_guardar_fator_proximo As Decimal
        Dim indice As Integer = 0
        Dim dr_guardar_fator_liqbuyin As Boolean
        Dim dr_guardar_bonus As Boolean
        ' The loop runs only while the field fim is 0. It exits through Exit Do when Read returns
        ' False or a MySqlException is caught.
        Do While fim = 0
            Try
                If registro.Read Then
                    indice = registro("fvpb_id")
                    dr_guardar_de = registro("fvpb_de")
                    dr_guardar_ate = registro("fvpb_ate")
                    dr_guardar_fator = registro("fvpb_fator")


                    ' A stored row whose From, To and factor are all 0 is not shown in the grid.
                    If dr_guardar_de = 0 And dr_guardar_ate = 0 And dr_guardar_fator = 0 Then
                        'pass
                    Else


                        DGV_VPB.Rows.Add(dr_guardar_de, dr_guardar_ate, dr_guardar_fator, indice)
                        DGV_VPB.Rows.ToString()

                    End If
                Else
                    Exit Do
                End If
            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.ToString)
                Exit Do
            Finally
            End Try
        Loop

        connection.Close()
        DGV_VPB.Refresh()

    End Sub
    ''' <summary>
    ''' This follows the same close-dispose-queue order as the other navigation buttons.
    ''' </summary>
    Private Sub Btn_Relatorios_Click(sender As Object, e As EventArgs) Handles Btn_Relatorios.Click
        Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmRelatorios.Dispose()
        FrmRelatorios.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRelatorios.ShowDialog()))
    End Sub
  
    ''' <summary>
    ''' The row is removed only from the grid. The table changes when Factores_Mutiplicoes_VPB_385
    ''' rewrites it from the grid.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Dim resposta As Short
        Dim Msg As String = "Deseja excluir a linha selecionada?"
        Dim Style As String = MsgBoxStyle.YesNo Or MsgBoxStyle.Question

        resposta = MsgBox(Msg, Style)
        If resposta = vbNo Then
            Exit Sub
        End If
        ' The grid's new-row placeholder is never removed.
        If DGV_VPB.CurrentRow.IsNewRow = False Then
            DGV_VPB.Rows.Remove(DGV_VPB.CurrentRow)
        End If
    End Sub
 
    ''' <summary>
    ''' A right-click makes the clicked cell current, so context-menu actions that use CurrentRow
    ''' act on that row. Header clicks, with index -1, are ignored.
    ''' </summary>
    Private Sub DGV_VPB_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DGV_VPB.CellMouseUp
        Try
            If e.Button = MouseButtons.Right Then
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

                ' Atribui a cell onde foi clicado o botão direito para a currentcell.
                DGV_VPB.CurrentCell = DGV_VPB.Item(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception

        End Try

    End Sub
 
    ''' <summary>
    ''' Adds one submenu item under the import entry for each ranking with rk_geral 0, except the
    ''' ranking currently chosen in dgv_ranking. Each item is labelled "id-name" and wired to
    ''' Ranking_Click.
    ''' </summary>
    Public Sub Ver_rankings_para_importar()

        Me.ContextMenuStrip = ContextMenuStrip1

        Dim cmd As MySqlCommand
        cmd = connection.CreateCommand

        connection.Close()
        connection.Open()

        cmd.CommandText = Nothing
        ' Results are ordered by name, so the submenu lists rankings alphabetically.
        cmd.CommandText = "Select rk_id,rk_nome from ranking where rk_geral=0 order by rk_nome"
        Dim registro As MySqlDataReader
        Try
            registro = cmd.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        Dim fim As Integer = 0
        Dim id_clu As Integer = 0
        Dim Nome As String = Nothing

        ' This local fim stays 0. The loop ends only through the Exit Sub when Read returns False.
        Do While fim = 0

            If registro.Read Then
                If Not (IsDBNull(registro("rk_id"))) Then id_clu = registro("rk_id")
                If Not (IsDBNull(registro("rk_nome"))) Then Nome = registro("rk_nome")

                ' A ranking is skipped when either its id or its name matches the selected
                ' ranking.
                If id_clu = Ranking_geral_id Then
                Else
                    If Nome = Ranking_geral_nome Then
                    Else
                        ' Text and Name are both "id-name", for example "7-Liga". Ranking_Click
                        ' splits Name on "-" and takes 7.
                        Dim miitem As New ToolStripMenuItem() With {.Text = id_clu & "-" & Nome, .Name = id_clu & "-" & Nome}

                        For Each itm As ToolStripMenuItem In Me.ContextMenuStrip1.Items
                            If itm.Name = "ImportarRankingToolStripMenuItem" Then
                                itm.DropDownItems.Add(miitem)
                                AddHandler miitem.Click, AddressOf Ranking_Click
                            End If
                        Next

                    End If
                End If
            Else
                registro.Close()
                connection.Close()
                Exit Sub
            End If
        Loop

    End Sub

    ''' <summary>
    ''' On any button release over a cell, the clicked row's id and name are stored for
    ''' Ranking_Click. A right-click also makes that cell current first.
    ''' </summary>
    Private Sub Dgv_ranking_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgv_ranking.CellMouseUp
        Try
            If e.Button = MouseButtons.Right Then

                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

                ' Atribui a cell onde foi clicado o botão direito para a currentcell.
                dgv_ranking.CurrentCell = dgv_ranking.Item(e.ColumnIndex, e.RowIndex)


            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            'Read datagridview current cell 
            Ranking_geral_id = dgv_ranking.Rows(e.RowIndex).Cells(0).Value
            Ranking_geral_nome = dgv_ranking.Rows(e.RowIndex).Cells(1).Value
        Catch ex As Exception
            Exit Sub
        End Try

        If Trim(Ranking_geral_nome) = Nothing Then

        Else

            ' The old submenu items are cleared first, so rebuilding does not duplicate entries.
            ImportarRankingToolStripMenuItem.DropDownItems.Clear()
            Ver_rankings_para_importar()

        End If
    End Sub
    ''' <summary>
    ''' The chosen item's id becomes ranking_importacao_id, and the ranking selected in dgv_ranking
    ''' becomes id_ranking. Ler_datos then loads it.
    ''' </summary>
    Private Sub Ranking_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ranking.Click
        ranking_importacao_id = Split(sender.name, "-")(0)

        id_ranking = Ranking_geral_id
        Ler_datos(id_ranking)

        ' When ChkRankingGeral is checked, the chosen ranking is linked through ranking_ranking.
        ' Otherwise Importacao_do_ranking runs.
        If ChkRankingGeral.Checked = True Then
            Dim cmd3 As MySqlCommand
            cmd3 = connection3.CreateCommand
            Dim registro3 As MySqlDataReader = Nothing

            Try
                ' The method stops before any query when id_ranking is unset.
                If id_ranking = Nothing Then
                    Exit Sub
                End If

                connection3.Close()
                connection3.Open()

                cmd3.CommandText = Nothing
                cmd3.CommandText = "SELECT rk_id FROM ranking_ranking WHERE trk_rk_id=" & id_ranking & " and rk_id=" & ranking_importacao_id & ""
                registro3 = cmd3.ExecuteReader()
                ' The query already filters on both ids, so any returned row means the link
                ' exists. The message is shown and no insert follows.
                If registro3.Read Then
                    Dim rk_importado1 As Integer = 0
                    rk_importado1 = registro3("rk_id")
                    If rk_importado1 = ranking_importacao_id Then

                        MsgBox("O Ranking    " & ranking_importacao_id & "   já está vínculado con o ranking   " & id_ranking, MsgBoxStyle.Exclamation, "ERRO")
                        connection3.Close()
                        Exit Sub

                    End If
                End If

                connection3.Close()
                connection3.Open()
                cmd3.CommandText = Nothing
                ' The INSERT is only prepared here. It runs in the next Try, so a failure there
                ' shows the message and returns without refreshing.
                cmd3.CommandText = "INSERT INTO ranking_ranking (trk_rk_id,rk_id) " & "VALUES(" & id_ranking & "," & ranking_importacao_id & ");"


            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try


            Try
                Try
                    registro3 = cmd3.ExecuteReader()
                Catch myerror As Exception
                    MsgBox(myerror.Message)
                    connection3.Close()
                    Return
                End Try
            Catch myerror As MySqlException
                MsgBox(myerror.Message)
                Return
            Finally

            End Try
            connection3.Close()
            ' The linked rankings are reloaded only after a successful insert.
            Buscar_ranking_ranking()
        Else
            Importacao_do_ranking()
        End If


    End Sub
End Class
