' Keeps four manual cash-report amounts (CX, JP, BAR, BÔNUS) in relatorio_caixa for the current
' caixa_id with status 'F', and handles several other form actions: customer entry and exit flags,
' per-row observations in the movimento grid, the payment-type combos, and opening other dialogs.
' Leaving any of the four amount boxes normalizes all four, copies them into ValCx, ValJp, ValBar
' and ValBonus, saves them in one transaction and recalculates fr_rake_6. LerValorCxJpBarBonus
' reads the stored rows back into the same four fields, undoing the sign used when saving. The
' shared Carreg flag blocks database writes from checkbox changes while it is True. The grid's
' begin-edit handler stores a row and column in RowsEdit and ColumEdit, and the end-edit handler
' uses that row to save.
Imports MySql.Data.MySqlClient
Imports System.Data
Partial Public Class FrmFicha
    Inherits System.Windows.Forms.Form

    'A - Relativo ao Movimento de Plyers

    Private Sub GravarValorCxJpBar()
        ' Four commands share connection5 and, further down, one transaction. Each deletes the
        ' earlier manual (rc_manual=1) row for its description and then inserts the new value, so
        ' saving again replaces that row rather than adding another.
        Dim cmd13 = connection5.CreateCommand
        Dim cmd14 = connection5.CreateCommand
        Dim cmd15 = connection5.CreateCommand
        Dim cmd16 = connection5.CreateCommand
        cmd13.CommandText = "DELETE FROM relatorio_caixa WHERE rc_cx_id=" & FrmMenuPrincipal.caixa_id & " AND rc_ma_status='F' AND rc_descricao = 'CX' AND rc_manual=1; INSERT INTO relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_usuario,rc_manual)  " &
            "VALUES(" & FrmMenuPrincipal.caixa_id & ",'F','CX',@valor,@usuario,1)"
        cmd13.Parameters.Add("@valor", MySqlDbType.Decimal)
        ' CX is stored negated: a typed 150 becomes -150 in rc_valor, and LerValorCxJpBarBonus
        ' negates it back to 150.
        cmd13.Parameters("@valor").Value = CDbl(TxtCaixa.Text) * -1
        cmd13.Parameters.AddWithValue("@usuario", USUARIO)

        cmd14.CommandText = "DELETE FROM relatorio_caixa WHERE rc_cx_id=" & FrmMenuPrincipal.caixa_id & " AND rc_ma_status='F' AND rc_descricao = 'JP' AND rc_manual=1; INSERT INTO relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_usuario,rc_manual)  " &
            "VALUES(" & FrmMenuPrincipal.caixa_id & ",'F','JP',@valor,@usuario,1)"
        cmd14.Parameters.Add("@valor", MySqlDbType.Decimal)
        ' JP is the only value passed as text with no sign change. The reader then takes its
        ' absolute value.
        cmd14.Parameters("@valor").Value = TxtJackPote.Text
        cmd14.Parameters.AddWithValue("@usuario", USUARIO)

        cmd15.CommandText = "DELETE FROM relatorio_caixa WHERE rc_cx_id=" & FrmMenuPrincipal.caixa_id & " AND rc_ma_status='F' AND rc_descricao = 'BAR' AND rc_manual=1; INSERT INTO relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_usuario,rc_manual)  " &
            "VALUES(" & FrmMenuPrincipal.caixa_id & ",'F','BAR',@valor,@usuario,1)"
        cmd15.Parameters.Add("@valor", MySqlDbType.Decimal)
        cmd15.Parameters("@valor").Value = CDbl(TxtBar.Text) * -1
        cmd15.Parameters.AddWithValue("@usuario", USUARIO)

        cmd16.CommandText = "DELETE FROM relatorio_caixa WHERE rc_cx_id=" & FrmMenuPrincipal.caixa_id & " AND rc_ma_status='F' AND rc_descricao = 'BÔNUS' AND rc_manual=1; INSERT INTO relatorio_caixa (rc_cx_id,rc_ma_status,rc_descricao,rc_valor,rc_usuario,rc_manual)  " &
            "VALUES(" & FrmMenuPrincipal.caixa_id & ",'F','BÔNUS',@valor,@usuario,1)"
        cmd16.Parameters.Add("@valor", MySqlDbType.Decimal)
        ' BAR and BÔNUS are negated the same way as CX.
        cmd16.Parameters("@valor").Value = CDbl(TxtBonus.Text) * -1
        cmd16.Parameters.AddWithValue("@usuario", USUARIO)

        ' Closing and reopening gives the transaction a freshly opened connection, whatever state
        ' connection5 was in.
        connection5.Close()
        connection5.Open()
        Dim Transaction13 As MySqlTransaction
        ' Start a local transaction
        Transaction13 = connection5.BeginTransaction()
        ' Must assign both transaction object and connection
        ' to Command object for a pending local transaction

        Try

            ' Binding every command to the same transaction lets Commit write all four
            ' delete/insert pairs together. If any command throws, Rollback discards all of them.
            cmd13.Transaction = Transaction13
            cmd14.Transaction = Transaction13
            cmd15.Transaction = Transaction13
            cmd16.Transaction = Transaction13

            cmd13.ExecuteNonQuery()
            cmd14.ExecuteNonQuery()
            cmd15.ExecuteNonQuery()
            cmd16.ExecuteNonQuery()

            Transaction13.Commit()

        Catch ex As Exception
            ' The error is shown and not rethrown, so the Leave handler still goes on to
            ' recalculate fr_rake_6 from the values in memory.
            MsgBox(ex.Message)

            Transaction13.Rollback()

        End Try

        connection5.Close()

    End Sub

    ''' <summary>
    ''' One handler serves the Leave event of all four boxes, and it reprocesses all four each time,
    ''' not only the box that raised it.
    ''' </summary>
    Private Sub TxtCaixa_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCaixa.Leave,
        TxtJackPote.Leave, TxtBar.Leave, TxtBonus.Leave
        ' Blank or whitespace-only text becomes "0", so that CDec below does not fail on empty
        ' input.
        If Trim(TxtCaixa.Text) = Nothing Then
            TxtCaixa.Text = "0"
        End If

        ' "N0" rounds to a whole number and adds the current culture's group separators, so 1234.6
        ' shows as 1,235 under a comma-grouping culture. CInt then parses that formatted text
        ' back. Text that is not numeric throws here, and this handler does not catch it.
        TxtCaixa.Text = Format(CDec(TxtCaixa.Text), "N0")
        ValCx = CInt(TxtCaixa.Text)
        If Trim(TxtJackPote.Text) = Nothing Then
            TxtJackPote.Text = "0"
        End If

        TxtJackPote.Text = Format(CDec(TxtJackPote.Text), "N0")
        ValJp = CInt(TxtJackPote.Text)
        If Trim(TxtBar.Text) = Nothing Then
            TxtBar.Text = "0"
        End If

        TxtBar.Text = Format(CDec(TxtBar.Text), "N0")
        ValBar = CInt(TxtBar.Text)
        If Trim(TxtBonus.Text) = Nothing Then
            TxtBonus.Text = "0"
        End If

        TxtBonus.Text = Format(CDec(TxtBonus.Text), "N0")
        ValBonus = CInt(TxtBonus.Text)

        ' Saving and recalculating happen only when CodigoEmp equals CodEmpSyvoVo or is positive.
        If CodigoEmp = CodEmpSyvoVo Or CodigoEmp > 0 Then
            GravarValorCxJpBar()
            ' Example: Rake5129 = 1000, ValCx = 200, ValJp = 50, ValBar = 30 and ValBonus = 20
            ' give fr_rake_6 = 700.
            fr_rake_6.Text = Rake5129 - ValCx - ValJp - ValBar - ValBonus 'Valor sem as retiradas
        End If

    End Sub

    ''' <summary>
    ''' All four values are reset to 0 first, so a missing row, a NULL rc_valor or an early exit
    ''' leaves the remaining values at 0.
    ''' </summary>
    Private Sub LerValorCxJpBarBonus()
        Dim cmd10 As MySqlCommand = connection5.CreateCommand()
        Dim cmd11 As MySqlCommand = connection5.CreateCommand()
        Dim cmd12 As MySqlCommand = connection5.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        Dim reader2 As MySqlDataReader = Nothing
        Dim reader3 As MySqlDataReader = Nothing
        ValCx = 0
        ValJp = 0
        ValBar = 0
        ValBonus = 0

        ' The connection is closed and reopened before each query, so every reader starts on a
        ' freshly opened connection.
        connection5.Close()
        connection5.Open()

        ' This filter does not test rc_manual, and only the first row returned is used. Without an
        ' ORDER BY, which row comes first is not fixed when several rows match.
        cmd10.CommandText = ("SELECT *  FROM relatorio_caixa WHERE rc_cx_id=" & FrmMenuPrincipal.caixa_id & " AND rc_ma_status='F' AND rc_descricao = 'CX'; ")

        Try
            reader = cmd10.ExecuteReader


        Catch ex As Exception
            MsgBox(ex.Message)
            cmd10.Dispose()
            If reader IsNot Nothing Then reader.Dispose()
            connection5.Close()
            ' Exiting here skips the JP, BAR and BÔNUS reads, so those keep the 0 set above.
            Exit Sub
        End Try
        ' A stored -150 becomes ValCx = 150.
        If reader.Read() = True Then
            If Not IsDBNull(reader("rc_valor")) Then
                ValCx = CDec(reader("rc_valor"))
                ValCx = ValCx * -1
            End If

        End If
        connection5.Close()
        connection5.Open()

        cmd11.CommandText = ("Select * FROM relatorio_caixa WHERE rc_cx_id=" & FrmMenuPrincipal.caixa_id & " And rc_ma_status='F' AND rc_descricao = 'JP'; ")

        Try
            reader2 = cmd11.ExecuteReader


        Catch ex As Exception
            MsgBox(ex.Message)
            cmd11.Dispose()
            If reader2 IsNot Nothing Then reader2.Dispose()
            connection5.Close()
            Exit Sub
        End Try
        If reader2.Read() = True Then
            If Not IsDBNull(reader2("rc_valor")) Then
                ValJp = CDec(reader2("rc_valor"))
                ' Only negative values are flipped, so both 50 and -50 end up as 50.
                If ValJp < 0 Then
                    ValJp = ValJp * -1
                End If
                ValJp = ValJp
            End If

        End If
        connection5.Close()
        connection5.Open()

        cmd12.CommandText = ("Select * FROM relatorio_caixa WHERE rc_cx_id=" & FrmMenuPrincipal.caixa_id & " AND rc_ma_status='F' AND rc_descricao = 'BAR'; ")
        Try
            reader3 = cmd12.ExecuteReader


        Catch ex As Exception
            MsgBox(ex.Message)
            cmd12.Dispose()
            If reader3 IsNot Nothing Then reader3.Dispose()
            connection5.Close()
            Exit Sub
        End Try
        If reader3.Read() = True Then
            If Not IsDBNull(reader3("rc_valor")) Then
                ValBar = CDec(reader3("rc_valor"))
                ValBar = ValBar * -1
            End If

        End If
        connection5.Close()
        connection5.Open()

        ' cmd12 and reader3 are reused for the BÔNUS query, with new command text.
        cmd12.CommandText = ("Select * FROM relatorio_caixa WHERE rc_cx_id=" & FrmMenuPrincipal.caixa_id & " AND rc_ma_status='F' AND rc_descricao = 'BÔNUS'; ")
        Try
            reader3 = cmd12.ExecuteReader


        Catch ex As Exception
            MsgBox(ex.Message)
            cmd12.Dispose()
            reader3.Dispose()
            connection5.Close()
            Exit Sub
        End Try
        If reader3.Read() = True Then
            If Not IsDBNull(reader3("rc_valor")) Then
                ValBonus = CDec(reader3("rc_valor"))
                ValBonus = ValBonus * -1
            End If

        End If
        connection5.Close()

    End Sub

    ''' <summary>
    ''' The same query is loaded into two separate DataTables. Each combo therefore binds to its own
    ''' view and keeps its own selection, instead of sharing one position through the form's binding
    ''' context.
    ''' </summary>
    Private Sub BuscarTipoPag()
        Dim dtbTipoPag As New DataTable()

        Try
            Dim CMD1 As MySqlCommand = connection1.CreateCommand
            connection1.Close()
            connection1.Open()
            CMD1.CommandType = CommandType.Text
            CMD1.CommandText = (SelectQueryTipoCbo)
            dtbTipoPag.Load(CMD1.ExecuteReader)

            ' The appended row sets only the first column to an empty string, which gives the list
            ' an extra blank entry.
            dtbTipoPag.Rows.Add(New Object() {""})
            With Me.CbxPagoFech
                .DisplayMember = "tp_descricao"
                .DataSource = dtbTipoPag.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                ' Clearing Text after binding leaves the combo with no value shown.
                .Text = Nothing
            End With

            CMD1.Dispose()
            CMD1 = Nothing

        Catch ex As Exception
            ' On failure the combos are left unbound and the error is shown.
            connection1.Close()
            MessageBox.Show(ex.Message, "Atlas Clube", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' If the first load fails, the method exits, so CbxPagoForma is not loaded either.
            Exit Sub
        End Try

        connection1.Close()

        Dim dtbTipoPag1 As New DataTable()

        Try
            Dim CMD1 As MySqlCommand = connection1.CreateCommand
            connection1.Close()
            connection1.Open()
            CMD1.CommandType = CommandType.Text
            CMD1.CommandText = (SelectQueryTipoCbo)
            dtbTipoPag1.Load(CMD1.ExecuteReader)

            dtbTipoPag1.Rows.Add(New Object() {""})
            With Me.CbxPagoForma
                .DisplayMember = "tp_descricao"
                .DataSource = dtbTipoPag1.DefaultView
                .DropDownStyle = ComboBoxStyle.DropDown
                .AutoCompleteSource = AutoCompleteSource.ListItems
                .Text = Nothing
            End With

            CMD1.Dispose()
            CMD1 = Nothing

        Catch ex As Exception
            connection1.Close()
            MessageBox.Show(ex.Message, "Atlas Clube", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        connection1.Close()

    End Sub

    ''' <summary>
    ''' Timer3 and the timers handled by the two helpers are turned off before FrmCaixaFichalho
    ''' opens modally. Nothing here turns them back on after the dialog closes.
    ''' </summary>
    Private Sub BTN_FICHALHO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_FICHALHO.Click
        Timer3.Enabled = False
        Call Timers_desabilitados()
        Call Timers_false()
        FrmCaixaFichalho.ShowDialog()
    End Sub
    Private Sub BtnObservacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnObservacao.Click
        Try
            ' The observation dialog opens only when cpf, caixa_id and numero are all set. Its
            ' CxId, Cartao and Cpf are assigned before ShowDialog. Any exception, such as CInt
            ' failing on numero, is silently ignored.
            If Trim(cpf) = Nothing Or FrmMenuPrincipal.caixa_id = 0 Or numero = Nothing Then
                Exit Sub
            Else
                FrmObservacoa.CxId = FrmMenuPrincipal.caixa_id
                FrmObservacoa.Cartao = CInt(numero)
                FrmObservacoa.Cpf = cpf
                FrmObservacoa.ShowDialog()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes 1 to cl_pode_sair if ChkNaoPodeSair is checked and 0 otherwise, for the customer with
    ''' the current cpf. A blank cpf writes nothing.
    ''' </summary>
    Private Sub UpdatePodeSair()
        Dim cmd4 As MySqlCommand = connection4.CreateCommand()

        Dim reader4 As MySqlDataReader = Nothing

        Dim cl_pode_exec As Integer = 0

        If Trim(cpf) = Nothing Then
        Else

            If ChkNaoPodeSair.Checked = True Then
                cl_pode_exec = 1
            End If

            connection4.Close()
            connection4.Open()
            ' The 0 or 1 is concatenated into the SQL text, while the cpf is passed as a
            ' parameter.
            cmd4.CommandText = "UPDATE cliente SET cl_pode_sair=" & cl_pode_exec & " WHERE cl_cpf = @cl_cpf ;"
            cmd4.Parameters.AddWithValue("@cl_cpf", cpf)
            Try
                cmd4.ExecuteNonQuery()
                connection4.Close()
            Catch ex As Exception
                connection4.Close()
                MessageBox.Show(ex.Message, "Atlas Clube", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            connection4.Close()
        End If

    End Sub
    Private Sub ChkNaoPodeSair_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkNaoPodeSair.CheckedChanged
        ' While Carreg is True, changes to the box are not written to the database.
        If Carreg = True Then
        Else
            Call UpdatePodeSair()
        End If

    End Sub

    ''' <summary>
    ''' The row and column of the cell being edited are recorded here so CellEndEdit can find that
    ''' row.
    ''' </summary>
    Private Sub DataGridView9_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView9.CellBeginEdit
        Try
            RowsEdit = e.RowIndex
        Catch ex As Exception
        End Try
        Try
            ColumEdit = e.ColumnIndex
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView9_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView9.CellEndEdit
        Dim Obser As String = Nothing
        Try
            ' If reading the cell fails, Obser stays Nothing and the save below still runs with
            ' it.
            Obser = DataGridView9.Rows(RowsEdit).Cells("Observação").Value
        Catch ex As Exception
        End Try

        Try
            ' The row's Id cell selects the movimento row to update. Any failure in reading it or
            ' saving is silently ignored.
            Dim moid As Integer = DataGridView9.Rows(RowsEdit).Cells("Id").Value
            GravarObservacao(moid, Obser)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Updates mo_observacao for one movimento row, opening and closing connection4 around the
    ''' command. Errors are shown in a message box.
    ''' </summary>
    Private Sub GravarObservacao(moid As Integer, Obser As String)
        Dim cmd5 As MySqlCommand = connection4.CreateCommand()

        Dim reader5 As MySqlDataReader = Nothing

        connection4.Close()
        connection4.Open()
        cmd5.CommandText = "UPDATE movimento SET mo_observacao=@obser WHERE mo_id = " & moid & " ;"
        cmd5.Parameters.AddWithValue("@obser", Obser)
        Try
            cmd5.ExecuteNonQuery()
            connection4.Close()
        Catch ex As Exception
            connection4.Close()
            MessageBox.Show(ex.Message, "Atlas Clube", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        connection4.Close()
    End Sub
    Private Sub BtnCaixaGeral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCaixaGeral.Click
        FrmCaixaGeral.ShowDialog()
    End Sub
    ''' <summary>
    ''' Works the same way as UpdatePodeSair, but writes ChkNaoPodeEntrar's state into
    ''' cl_pode_entrar.
    ''' </summary>
    Private Sub UpdatePodeEntrar()
        Dim cmd4 As MySqlCommand = connection4.CreateCommand()

        Dim reader4 As MySqlDataReader = Nothing

        Dim cl_pode_exec As Integer = 0

        If Trim(cpf) = Nothing Then
        Else

            If ChkNaoPodeEntrar.Checked = True Then
                cl_pode_exec = 1
            End If
            connection4.Close()
            connection4.Open()
            cmd4.CommandText = "UPDATE cliente SET cl_pode_entrar=" & cl_pode_exec & " WHERE cl_cpf = @cl_cpf ;"
            cmd4.Parameters.AddWithValue("@cl_cpf", cpf)
            Try
                cmd4.ExecuteNonQuery()
                connection4.Close()
            Catch ex As Exception
                connection4.Close()
                MessageBox.Show(ex.Message, "Atlas Clube", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            connection4.Close()
        End If
    End Sub
    Private Sub ChkNaoPodeEntrar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkNaoPodeEntrar.CheckedChanged
        ' While Carreg is True, changes to the box are not written to the database.
        If Carreg = True Then
        Else
            Call UpdatePodeEntrar()
        End If

    End Sub
    Private Sub Btn_RJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RJ.Click
        ' A txtCount of "0" means there is nothing to export. ImpFicha is True only while
        ' Frm_Excel is shown.
        If txtCount.Text = "0" Then
            Exit Sub
        Else
            ImpFicha = True
            Frm_Excel.ShowDialog()
            ImpFicha = False
            Frm_Excel.Close()
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Timers_false()
        ' FrmCaixaDia is set to "L" and "F" and shown, so its load runs, then hidden at once.
        ' Excel_Caixa_ori runs while the form stays open, and the form is closed afterwards.
        FrmCaixaDia.resumo_diario = "L"
        FrmCaixaDia.MODULO_CAIXA_DIA = "F"
        FrmCaixaDia.Show()
        FrmCaixaDia.Visible = False

        Call Timers_true()
        Excel_Caixa_ori()
        FrmCaixaDia.Close()
    End Sub

    Private Sub chk_divida_MouseClick(sender As Object, e As MouseEventArgs) Handles chk_divida.MouseClick

        ' The card number comes from fr_cartao_cliente_6. If it is blank, the user is warned and
        ' no dialog opens.
        numero = fr_cartao_cliente_6.Text

        If Trim(numero) = Nothing Then
            MsgBox("Você deve escolher um cliente")
            chk_divida.Checked = False
        Else
            Call Frm_divida.ShowDialog()
            ' The box is unchecked again in both branches, so clicking it always leaves it
            ' unchecked.
            chk_divida.Checked = False
        End If

    End Sub
End Class
