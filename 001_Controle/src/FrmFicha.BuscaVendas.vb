' Fills the card-sales screen from MySQL. It shows a grid of every card in the current cash
' session, grouped by card and status, and a grid of one card's items. It also keeps the running
' totals and the change for the selected card. Each method that queries closes and reopens the
' shared connection first, which also drops any reader left open by an earlier query.
' Busca_vendas_abertas_cliente_6 calls Ver_fichas_pagas, which reads the card's sums and calls
' Troco_6; the troco left behind then decides the status written back to the card's rows. Timer3
' repeatedly fires a refresh handler: clicks on the entry controls switch it off and Timer4
' switches it back on.
Imports MySql.Data.MySqlClient
Partial Public Class FrmFicha
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the grid of all cards for session caixa_id, one row per card and status, and clears
    ''' the per-card grid and totals so nothing from the previous card remains. Any exception,
    ''' including a missing column name when hiding columns, is swallowed, leaving the screen partly
    ''' filled.
    ''' </summary>
    Private Sub Busca_vendas_abertas_6()

        Try
            Dim command As MySqlCommand = connection.CreateCommand
            Dim myReader3 As MySqlDataReader = Nothing
            Dim caixa_identificacao As Integer = 0


            connection.Close()
            Try
                DataGridView8.DataSource = Nothing
                DataGridView8.Rows.Clear()
            Catch ex As Exception

            End Try


            connection.Open()

            command.CommandText = "SELECT mo_id FROM movimento limit 1;"
            myReader3 = command.ExecuteReader

            ' Only checks that movimento has at least one row. When it is empty the method returns
            ' before loading anything, with the grid already cleared and the connection still
            ' open.
            If myReader3.Read Then

                caixa_identificacao = CStr(myReader3("mo_id"))
            Else
                Exit Sub
            End If

            dt.Clear()

            ' Closing the connection releases the reader from the probe query; a MySQL connection
            ' allows one open reader at a time, so the next command would fail otherwise.
            connection.Close()
            Call connection.Open()

            command.CommandType = CommandType.Text
            ' Groups by card and status, so a card with rows of two statuses appears twice. Saldo
            ' is paid plus returned minus quantity, summed, minus received: paid 30, returned 10,
            ' quantity 100, received 0 gives -60.
            command.CommandText = "SELECT mo_cartao as Cartao, " _
               & "if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, " _
               & "cast(sum(mo_quantidade) as DECIMAL(10,0)) as Total, " _
               & "cast((sum(mo_pago+mo_devolvidas-mo_quantidade)-sum(mo_recebido)) as DECIMAL(10,0)) as Saldo, " _
               & "mo_permanencia_vendicido as Permanencia, " _
               & "cast(sum(mo_pago) as DECIMAL(10,0)) as Pago, " _
               & "cast(sum(mo_recebido) as DECIMAL(10,0)) as Receb, " _
               & "cast(sum(mo_devolvidas) as DECIMAL(10,0)) as Devol, " _
               & "cast(sum(mo_vale) as DECIMAL(10,0)) as Vale, " _
               & "mo_status as 'Situação', " _
               & " min(mo_data) as Entrou, mo_permanencia as Permanen,cl_pode_sair,cl_pode_entrar "

            'Verifica a empresa para listar a divida ativa do cliente
            If FrmAccessoSist.codigo_empresa = 5140 Then
                ' The Divida_Ativa column is added only for that company code; the subquery takes
                ' the client's balance by matching CPF.
                command.CommandText += ",cast((SELECT saldo from divida_ativa where ca_cpf = cl_cpf) as DECIMAL(10,2)) AS Divida_Ativa "
            End If

            ' Restricts to the current session and to rows whose movement and material both carry
            ' status F.
            command.CommandText += " FROM movimento " _
               & " Join material On mo_codmat = ma_codmat and ma_status = 'F' " _
               & "Join cliente on mo_cpf = cl_cpf " _
               & " where mo_cx_id = " + CStr(caixa_id) + " and" _
               & " mo_ma_status = 'F' and mo_cpf = cl_cpf group by mo_cartao,mo_status order by mo_status,mo_cartao,mo_status,mo_id"
            ' dt is a form-level table; the Clear above removes its old rows but keeps its
            ' columns, so this load replaces rather than appends rows.
            dt.Load(command.ExecuteReader)


            With DataGridView8
                .AutoGenerateColumns = True
                .DataSource = dt
            End With

            ' Resets the amount, total and change boxes to zero, since no card is selected after a
            ' reload.
            fr_tot_ger_6.Text = "0"
            fr_valor_6.Text = "0"
            fr_troco_6.Text = "0"

            caixa_identificacao = 0
            altera_ficha = 0

            DataGridView9.DataSource = Nothing

            fr_tot_pag_6.Text = "0"

            DataGridView8.ReadOnly = True

            command.Dispose()
            command = Nothing

            DataGridView8.Show()

            ' These columns stay in the data source but are hidden; a missing name throws and
            ' lands in the silent catch.
            DataGridView8.Columns("Permanen").Visible = False
            DataGridView8.Columns("cl_pode_sair").Visible = False
            DataGridView8.Columns("cl_pode_entrar").Visible = False

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Fills the material combo with entries in the form 'name - code', ordered by name;
    ''' Fr_nome_mat_cartao_6_Enter later reads the code back from after the last hyphen. On a load
    ''' error the message is shown and the combo keeps its previous list.
    ''' </summary>
    Private Sub Busca_material_cartao_6()

        Dim command As MySqlCommand = connection.CreateCommand
        Dim sql As String = Nothing


        connection.Close()
        Call connection.Open()


        sql = "select concat(ma_nome,' - ',ma_codmat) as nome_cod from material where ma_status = 'F' and ma_codmat > 0 order by ma_nome "
        command.CommandType = CommandType.Text
        command.CommandText = sql

        Dim materiais As New DataTable

        Try
            materiais.Load(command.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Return
        End Try

        With fr_nome_mat_cartao_6
            .DisplayMember = "nome_cod"
            ' Binding to the DefaultView with ListItems autocompletion offers suggestions from the
            ' same list as the user types a name.
            .DataSource = materiais.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With

        command.Dispose()
        command = Nothing

        fr_cartao_cliente_6.Focus()

    End Sub
    ''' <summary>
    ''' Handles picking a client entry. The text after 'Dt: ' must hold a dd/mm/yyyy date; if it
    ''' starts with a digit, the user is asked whether to pay that earlier balance.
    ''' </summary>
    Private Sub Fr_cliente_cartao_6_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles fr_cliente_cartao_6.SelectionChangeCommitted

        Call Timers_false()

        Timer3.Enabled = False
        Dim cliente As String = Nothing

        Try
            cliente = fr_cliente_cartao_6.SelectedItem.ToString
        Catch ex As Exception
            Exit Sub
        End Try


        ' InStr gives the position of the D, so Mid starts two characters later at the colon, and
        ' Substring(2, 10) then skips ': ' and takes ten characters. An item ending in 'Dt:
        ' dd/mm/yyyy' gives data_caixa 'dd/mm/yyyy'. Without 'Dt: ', InStr returns 0 and the text
        ' is cut from its second character, which must then pass the digit test.
        cliente = Mid(cliente, InStr(1, cliente, "Dt: ") + 2, Len(cliente))

        Try
            data_caixa = cliente.Substring(2, 10)
        Catch ex As Exception
            Exit Sub
        End Try


        ' Only the first character is tested; Acha_caixa still reads fixed day, month and year
        ' positions from data_caixa.
        If IsNumeric(data_caixa.Substring(0, 1)) Then

            Dim Mensagem As String = "Deseja fazer o pagamento do cliente S/N"
            Dim Estilo = MsgBoxStyle.Critical + MsgBoxStyle.YesNo
            Dim Titulo = "Pagamentos Atrasados"

            Dim Resposta = MsgBox(Mensagem, Estilo, Titulo)

            If Resposta = vbYes Then

                ' Sets caixa_id_pg and cartao_id_pg from data_caixa and cpf before the owed amount
                ' is loaded.
                Call Acha_caixa()

                fr_tot_ger_6.Text = "0"
                fr_tot_pag_6.Text = "0"

                ' The owed amount is the first space-separated word after the first colon of the
                ' item. It must be a number CDec can read, since this conversion has no handler.
                Dim dev() As String = Split(fr_cliente_cartao_6.SelectedItem.ToString, ":")
                Dim f_devolvido As String = Trim(dev(1))
                Dim junta As String() = Split(f_devolvido, " ")

                f_devolvido = junta(0)

                valor_devendo_caixa_ant = Nothing


                lbl_troco.Text = "Troco"
                fr_troco_6.Text = f_devolvido
                ' The same amount is stored in valor_devendo_caixa_ant and in fr_tot_pag, the paid
                ' total that Troco_6 adds.
                valor_devendo_caixa_ant = CDec(f_devolvido)

                fr_tot_pag = CDec(f_devolvido)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Finds the cash session whose cx_data equals data_caixa, then the card the client cpf used in
    ''' that session. If a query returns no row, caixa_id_pg or cartao_id_pg keeps its previous
    ''' value. A query error closes the connection and returns.
    ''' </summary>
    Private Sub Acha_caixa()

        Dim command As MySqlCommand = connection.CreateCommand
        Dim myReader3 As MySqlDataReader = Nothing

        dia_fim = data_caixa.Substring(0, 2)
        mes_fim = data_caixa.Substring(3, 2)
        ano_fim = data_caixa.Substring(6, 4)

        connection.Close()
        Call connection.Open()

        command.CommandText = "SELECT * FROM caixa where cx_data = @cx_data"
        ' Characters 0-1 are the day, 3-4 the month and 6-9 the year, so 'dd/mm/yyyy' is sent as
        ' 'yyyy-mm-dd'.
        command.Parameters.AddWithValue("@cx_data", ano_fim + "-" + mes_fim + "-" + dia_fim)

        Try
            myReader3 = command.ExecuteReader
        Catch myerror As Exception
            connection.Close()
            Exit Sub
        End Try
        If myReader3.Read Then
            caixa_id_pg = CStr(myReader3("cx_id"))
        End If

        ' Reopening drops the first reader so the second query can run on the same connection.
        connection.Close()
        Call connection.Open()

        'Encontrou o caixa agora achar o numero do cartão
        command.CommandText = "SELECT * FROM movimento where mo_cx_id = " + CStr(caixa_id_pg) + " and mo_cpf = @cpf"
        ' Removes the earlier @cx_data parameter before the command is reused.
        command.Parameters.Clear()
        command.Parameters.AddWithValue("@cpf", cpf)

        Try
            myReader3 = command.ExecuteReader
        Catch myerror As Exception
            connection.Close()
            Exit Sub
        End Try
        ' Takes the first matching movement only; the query has no ordering.
        If myReader3.Read Then
            cartao_id_pg = CStr(myReader3("mo_cartao"))
        End If

        ' The connection is left open for whatever runs next.
        connection.Close()
        Call connection.Open()

    End Sub

    ''' <summary>
    ''' Reads the chosen material's sale price into venda and resets the quantity box to zero.
    ''' </summary>
    Private Sub Fr_nome_mat_cartao_6_Enter(sender As Object, e As EventArgs) Handles fr_nome_mat_cartao_6.Enter, fr_nome_mat_cartao_6.Leave

        Dim command As MySqlCommand = connection.CreateCommand
        Dim myReader3 As MySqlDataReader = Nothing

        Try
            ' Runs on both Enter and Leave. If no number follows the last hyphen, CLng fails and
            ' the handler exits without reading prices.
            codmat = CLng(Mid(fr_nome_mat_cartao_6.Text, InStrRev(fr_nome_mat_cartao_6.Text, "-") + 1))
        Catch ex As Exception
            Exit Sub

        End Try


        connection.Close()
        Call connection.Open()

        ' For the text 'Name - 42', codmat is 42 and only a material with status F matches.
        command.CommandText = "SELECT * FROM material where ma_codmat = " + CStr(codmat) + " and ma_status='F';"

        Try
            myReader3 = command.ExecuteReader
        Catch myerror As Exception
            connection.Close()
            Exit Sub
        End Try
        ' If no such material exists, venda and the quantity box keep their current values.
        If myReader3.Read Then
            venda = CStr(myReader3("ma_venda"))
            fr_quantidade_cartao_6.Text = "0"

        End If

        connection.Close()
        Call connection.Open()


    End Sub
    ''' <summary>
    ''' Each tick runs Button4_Click. Clicks on the card field, payment form, grid and quantity stop
    ''' the timer, and Timer4 turns it back on.
    ''' </summary>
    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick

        Call Button4_Click(sender, e)

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the daily report closes, so the timers stay stopped for the whole
    ''' time the dialog is open and restart afterwards.
    ''' </summary>
    Private Sub Btnrelatorio_Click(sender As Object, e As EventArgs) Handles Btnrelatorio.Click

        Call Timers_false()
        FrmCaixaDia.resumo_diario = ""
        FrmCaixaDia.MODULO_CAIXA_DIA = "F"
        FrmCaixaDia.ShowDialog()
        Call Timers_true()

    End Sub
    ''' <summary>
    ''' Loads the items of card numero in session caixa_id into the lower grid and refreshes totals
    ''' and change through Ver_fichas_pagas. It then writes the card's status from the resulting
    ''' troco and Vale.
    ''' </summary>
    Private Sub Busca_vendas_abertas_cliente_6()


        'Verifica se tem cartao cadastrado
        If Trim(numero) = Nothing Then Exit Sub

        Dim command As MySqlCommand = connection.CreateCommand
        Dim sql As String = Nothing
        Dim myReader4 As MySqlDataReader = Nothing


        connection.Close()
        Call connection.Open()


        sql = "select mo_codmat as Codigo ,ma_nome as Nome ,cast(mo_quantidade as DECIMAL(10,0)) as Qtdade, mo_valor_cartao_cobrado as 'Vl.Financeiro',(mo_pago+mo_valor_cartao_cobrado) as Pago,mo_tipo_pagamento as Tipo_Pg , cast(mo_recebido as DECIMAL(10,0)) as Receb,cast(mo_vale as DECIMAL(10,0)) as Vale,cast(mo_devolvidas as DECIMAL(10,0)) as Devol,mo_tipo_pag as Pagm, mo_id as Id,mo_status as A_B,mo_usuario as Caixa,mo_tipo_pag,IF(mo_observacao IS NULL,'',mo_observacao) AS 'Observação'  from movimento,material where mo_codmat = ma_codmat and ma_status = 'F'  and mo_ma_status = 'F' and mo_cartao = @numero and mo_cx_id = " + CStr(caixa_id) + " group by mo_id order by mo_id"

        command.CommandType = CommandType.Text
        command.CommandText = sql
        command.Parameters.AddWithValue("@numero", numero)


        Dim dt As New DataTable

        Try
            dt.Load(command.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Return
        End Try


        With DataGridView9
            .AutoGenerateColumns = True
            .DataSource = dt
        End With

        Try
            DataGridView9.Columns("Id").Visible = False
            DataGridView9.Columns("A_B").Visible = False
            DataGridView9.Columns("mo_tipo_pag").Visible = False
            DataGridView9.Columns("Pagm").Visible = False
        Catch ex As Exception

        End Try

        ' The grid is made editable and then every listed column except Observação is locked, so
        ' only the note can be typed in.
        DataGridView9.ReadOnly = False

        ' Any missing column name stops the rest of this block without a message.
        Try
            DataGridView9.Columns("Codigo").ReadOnly = True
            DataGridView9.Columns("Nome").ReadOnly = True
            DataGridView9.Columns("Qtdade").ReadOnly = True
            DataGridView9.Columns("Vl.Financeiro").ReadOnly = True
            DataGridView9.Columns("Pago").ReadOnly = True
            DataGridView9.Columns("Tipo_Pg").ReadOnly = True
            DataGridView9.Columns("Receb").ReadOnly = True
            DataGridView9.Columns("Vale").ReadOnly = True
            DataGridView9.Columns("Devol").ReadOnly = True
            DataGridView9.Columns("Pagm").ReadOnly = True
            DataGridView9.Columns("Caixa").ReadOnly = True
            DataGridView9.Columns("Observação").ReadOnly = False
        Catch ex As Exception

        End Try

        command.Dispose()
        command = Nothing

        fr_quantidade_cartao_6.Text = "0"
        fr_nome_mat_cartao_6.Focus()
        id = 0

        ' Must run before the status update: through Troco_6 it sets troco, and it sets Vale,
        ' which the branches below test.
        Call Ver_fichas_pagas()

        connection.Close()
        Call connection.Open()


        Dim cp_vendas As MySqlCommand

        Dim cp_alterar_status_movimento As MySqlCommand
        cp_alterar_status_movimento = connection.CreateCommand

        'Atualiza campo mo_status

        If Trim(numero) = Nothing Then
            Exit Sub
        End If
        cp_alterar_status_movimento.Parameters.AddWithValue("@numero", numero)

        'Trocou a forma de pagamento para A
        If troco < 0 Then
            ' The update runs through ExecuteReader, which leaves a reader open until the
            ' connection is closed below.
            cp_alterar_status_movimento.CommandText = "update movimento,material set mo_status = 'A' where mo_codmat = ma_codmat and ma_status = 'F' and mo_ma_status = 'F' and mo_cartao = @numero and mo_cx_id =  " + CStr(caixa_id)
            Try
                myReader4 = cp_alterar_status_movimento.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

        'Trocou a forma de pagamento para F
        ElseIf troco >= 0 And Vale <= 0 Then
            connection.Close()
            connection.Open()
            cp_alterar_status_movimento.CommandText = "update movimento,material set mo_status = 'F' where mo_codmat = ma_codmat and ma_status = 'F' and mo_ma_status = 'F' and mo_cartao = @numero and mo_cx_id =  " + CStr(caixa_id)
            Try
                myReader4 = cp_alterar_status_movimento.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try

        'trocou a forma de pagamento para vale ok)
        ElseIf Vale > 0 Then
            cp_alterar_status_movimento.CommandText = "update movimento,material set mo_status = 'V' where mo_codmat = ma_codmat and ma_status = 'F' and mo_ma_status = 'F' and mo_cartao = @numero and mo_cx_id =  " + CStr(caixa_id)
            Try
                myReader4 = cp_alterar_status_movimento.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If

        ' Closing here releases the reader left by the update before the next command is created.
        connection.Close()
        Call connection.Open()

        cp_vendas = connection.CreateCommand
        Dim dt1 As New DataTable

        cp_vendas.CommandText = "SELECT mo_cartao as Cartao, " _
            & "if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente, " _
            & "cast(sum(mo_quantidade * mo_valor) as DECIMAL(10,0)) as Total, " _
            & "mo_permanencia_vendicido as Permanencia, " _
            & "cast(sum(mo_pago) as DECIMAL(10,0)) as Pago, " _
            & "cast(sum(mo_recebido) as DECIMAL(10,0)) as Receb, " _
            & "cast(sum(mo_devolvidas) as DECIMAL(10,0)) as Devol, " _
            & "cast(sum(mo_vale) as DECIMAL(10,2)) as Vale, " _
            & "cast(sum((mo_devolvidas-mo_quantidade-mo_recebido+mo_pago)) as DECIMAL(10,0)) as Saldo, " _
            & "mo_status as 'Situação', " _
            & "min(mo_data) as Entrou, mo_permanencia as Permanen " _
            & "FROM(movimento, material, cliente) where mo_cx_id = " + CStr(caixa_id) + " and mo_codmat = ma_codmat and ma_status = 'F' and mo_ma_status = 'F' and mo_cpf = cl_cpf group by mo_cartao,mo_status order by mo_cartao,mo_status,mo_id"

        Try
            dt1.Load(cp_vendas.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            connection.Close()
            Return
        End Try

        DataGridView8.ReadOnly = True

        cp_vendas.Dispose()
        cp_vendas = Nothing


    End Sub
    ''' <summary>
    ''' Totals paid, returned, received and vale for card numero in session caixa_id, then its sale
    ''' total, shows them and recalculates change. Fields are zeroed first because SUM over no rows
    ''' returns NULL, and the DBNull checks then leave them at zero.
    ''' </summary>
    Private Sub Ver_fichas_pagas()

        'Verifica se tem cartao cadastrado
        If Trim(numero) = Nothing Then Exit Sub

        fr_tot_ger = 0
        fr_tot_pag = 0
        fr_tot_dev = 0
        fr_tot_rec = 0
        Vale = 0

        Dim command As MySqlCommand = connection.CreateCommand
        Dim myReader4 As MySqlDataReader = Nothing

        connection.Close()
        Call connection.Open()

        ' All four sums come back in a single aggregate row.
        command.CommandText = "select cast(sum(mo_pago) as DECIMAL(10,2)) as Pago,cast(sum(mo_devolvidas) as DECIMAL(10,2)) as Devol,cast(sum(mo_recebido) as DECIMAL(10,2)) as Receb,cast(sum(mo_vale) as DECIMAL(10,2)) as Vale from(movimento, material) " _
        & " where mo_codmat = ma_codmat " _
        & " and ma_status = 'F' and mo_ma_status = 'F' and mo_cartao = @numero and mo_cx_id =  " + CStr(caixa_id) _
        & " order by mo_cartao,mo_id"
        command.Parameters.AddWithValue("@numero", numero)
        Try
            myReader4 = command.ExecuteReader
        Catch myerror As Exception
            connection.Close()
            Exit Sub
        End Try
        If myReader4.Read Then
            If Not IsDBNull(myReader4("Pago")) Then
                fr_tot_pag = CStr(myReader4("Pago"))
            End If
            If Not IsDBNull(myReader4("Devol")) Then
                fr_tot_dev = CStr(myReader4("Devol"))
            End If
            If Not IsDBNull(myReader4("Receb")) Then
                fr_tot_rec = CStr(myReader4("Receb"))
            End If
            If Not IsDBNull(myReader4("Vale")) Then
                Vale = CStr(myReader4("Vale"))
            End If
        End If
        fr_tot_pag_6.Text = fr_tot_pag


        ' Reconnecting closes the first reader; the @numero parameter stays on the command and
        ' serves the second query too.
        connection.Close()
        Call connection.Open()
        'Pega o valor da ficha para descontar no total
        command.CommandText = "select cast(sum(mo_quantidade * mo_valor) as DECIMAL(10,2)) as Total from(movimento, material) " _
        & " where mo_codmat = ma_codmat " _
        & " and ma_status = 'F' and mo_ma_status = 'F' and mo_cartao = @numero and mo_cx_id =  " + CStr(caixa_id) _
        & " order by mo_cartao,mo_id"

        Try
            myReader4 = command.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)

            connection.Close()
            Return
        End Try
        If myReader4.Read Then
            If Not IsDBNull(myReader4("Total")) Then
                ' Total is quantity times unit value summed over the card, for example 2 × 50 plus
                ' 1 × 30 = 130.
                fr_tot_ger = CStr(myReader4("Total"))
            End If
        End If

        ' The total keeps its cents because Troco_6 reads it back from the text.
        fr_tot_ger_6.Text = fr_tot_ger
        ' The paid, returned and received boxes are filled through Convert.ToInt32, while the
        ' total box above keeps the decimal value.
        fr_tot_pag_6.Text = Convert.ToInt32(fr_tot_pag)
        fr_tot_dev_6.Text = Convert.ToInt32(fr_tot_dev)
        fr_tot_rec_6.Text = Convert.ToInt32(fr_tot_rec)

        connection.Close()
        Call connection.Open()

        ' Troco_6 reads the total back from its text box and uses the fields set above, so it has
        ' to run last.
        Troco_6()


    End Sub
    Private Sub Fr_cartao_cliente_6_MouseClick(sender As Object, e As MouseEventArgs) Handles fr_cartao_cliente_6.MouseClick
        Timer3.Enabled = False
    End Sub
    ''' <summary>
    ''' Timer4 only re-enables Timer3; the mouse-click handlers around it disable it.
    ''' </summary>
    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        Timer3.Enabled = True
    End Sub
    Private Sub CbxPagoForma_MouseClick(sender As Object, e As MouseEventArgs) Handles CbxPagoForma.MouseClick
        Timer3.Enabled = False
    End Sub
    Private Sub DataGridView8_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridView8.MouseUp
        Timer3.Enabled = False
    End Sub

    ''' <summary>
    ''' Computes troco from the totals fields plus the three entry boxes, shows it under a Pagar or
    ''' Receber label, and sets the amount charged on card. Busca_vendas_abertas_cliente_6 also uses
    ''' troco to choose the status it writes.
    ''' </summary>
    Private Sub Troco_6()

        'Verifica se não existe caixa aberto
        If FrmMenuPrincipal.caixa_id = Nothing Then

            Exit Sub
        End If

        Dim valor_devendo, valor_devolvidas, valor_pago As Decimal
        valor_devendo = 0
        valor_devolvidas = 0
        valor_pago = 0

        If Trim(fr_tot_ger_6.Text) = Nothing Then fr_tot_ger_6.Text = "0"
        fr_tot_ger = CDec(fr_tot_ger_6.Text)

        ' TryParse leaves valor_devendo at zero when the amount box holds text that is not a
        ' number, while the returned and paid boxes go through CDec.
        If Trim(fr_valor_6.Text) <> Nothing Then
            Decimal.TryParse(fr_valor_6.Text, valor_devendo)
        End If

        If Trim(fr_devolvidas_6.Text) <> Nothing Then
            valor_devolvidas = CDec(fr_devolvidas_6.Text)
        End If

        If Trim(fr_pago_6.Text) <> Nothing Then
            valor_pago = CDec(fr_pago_6.Text)
        End If

        ' Positive means change to give, negative means an amount still due. With a tab total of
        ' 100, 30 paid, 10 returned, nothing received and the three entry fields empty: (30 - 100)
        ' + 10 + 0 = -60, so the label reads "Pagar"; the money typed in the closing pays it off.
        troco = ((fr_tot_pag - fr_tot_ger) + fr_tot_dev + fr_tot_rec) + valor_devendo - valor_pago + valor_devolvidas
        fr_troco_6.Text = Convert.ToInt32(troco)

        ' Zero counts as Receber.
        If troco < 0 Then
            lbl_troco.Text = "Pagar"
        Else
            lbl_troco.Text = "Receber"
        End If

        ' Fills an empty amount with zero.
        If fr_valor_6.Text = Nothing Then fr_valor_6.Text = Decimal.Zero

        'Seta o valor cobrado do cartao
        If tipo_pag = 2 Or tipo_pag = 5 Then
            ' For tipo_pag 2 or 5 the PercenCartao percentage is added: amount 100 with
            ' PercenCartao 3 shows 103.00. Any other type shows the amount itself.
            TxtValorCartaoCobrado.Text = Format(CDbl(valor_devendo + valor_devendo * (PercenCartao / 100)), "N2")
        Else
            TxtValorCartaoCobrado.Text = Format(valor_devendo, "N2")
        End If

    End Sub

    ''' <summary>
    ''' Pauses the refresh timer while the quantity is being entered.
    ''' </summary>
    Private Sub Fr_quantidade_cartao_6_MouseClick(sender As Object, e As MouseEventArgs) Handles fr_quantidade_cartao_6.MouseClick

        Timer3.Enabled = False

    End Sub

    ''' <summary>
    ''' Recomputes change on every edit of the paid box, so the change and its label follow the
    ''' typing.
    ''' </summary>
    Private Sub Fr_pago_6_TextChanged(sender As Object, e As EventArgs) Handles fr_pago_6.TextChanged

        Troco_6()

    End Sub

End Class
