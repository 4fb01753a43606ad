' Maintains the tipospagamentos table of payment types from a Windows form, with a grid listing
' every row and text boxes, radio buttons and a check box editing one row. Clicking a grid row or
' leaving the code box loads that row into the form-level tp_ fields and then onto the controls.
' Saving copies the controls back into those fields and runs an UPDATE or an INSERT, chosen by the
' Altera_TIPO_PAGAMENTO flag. Deleting first looks for rows in movimento that use the type. After
' a successful save or delete, the new-record handler clears fields and controls and reloads the
' grid.
Imports MySql.Data.MySqlClient

Public Class FrmTiposPagamentos
    ''' <summary>
    ''' 1 means the form holds an existing row and Save runs UPDATE; 0 means Save runs INSERT. A
    ''' grid click or any key typed in the code box sets it to 1, and Limpa_variaveis or an empty
    ''' code on leaving the code box sets it back to 0.
    ''' </summary>
    Dim Altera_TIPO_PAGAMENTO As Int32 = 0
    Dim tp_id As Int32 = 0
    Dim tp_descricao As String = String.Empty
    Dim tp_signo As String = Nothing
    ''' <summary>
    ''' 1 for Entrada and -1 for Saída; the grid shows SIM under "Diminuir no caixa do dia" only for
    ''' -1.
    ''' </summary>
    Dim tp_diminiur_no_cx As Int32 = 1
    Dim tp_ativo As Int32 = 0
    ''' <summary>
    ''' Characters that Txt_nome_KeyPress blocks from being typed into the name and abbreviation
    ''' boxes.
    ''' </summary>
    Dim puntuacaoes As Char() = {"¨"c, "\"c, "!"c, "~"c, "@"c, "#"c, "$"c, "%"c, "^"c, "&"c, "*"c, "("c, ")"c, "{"c, "}"c, "["c, "]"c, ","c, "-"c, "|"c, ";"c, "'"c, "+"c, "?"c, "<"c, ">"c, "'"c, "="c, "`"c, """"c, ":"c}
    Private Sub FrmTiposPagamentos_Load(sender As Object, e As EventArgs) Handles Me.Load
        '-------------------------- para o as ferramentas Tool Tip -----------------
        Dim MyToolTip As New ToolTip
        MyToolTip.AutoPopDelay = 5000  'tempo tela apresentação 
        MyToolTip.InitialDelay = 1000 'tempo de espera
        MyToolTip.ReshowDelay = 500
        MyToolTip.ShowAlways = True
        MyToolTip.SetToolTip(BtnNovo, "Adicionar TIPO_PAGAMENTO")
        MyToolTip.SetToolTip(BtnEditar, "Salvar TIPO_PAGAMENTO")
        MyToolTip.SetToolTip(BtnDeletar, "Deletar TIPO_PAGAMENTO")
        '------------------- fim infoção Tool tip -----------------------------
        Timers_desabilitados()
        Frm_espera.Show()
        BackColor = FrmAccessoSist.BackColor
        Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor
        Me.Text = FrmMenuPrincipal.Text + " <> TELA  : .:.TIPO PAGAMENTOS.:."
        ' The connection must be usable before the next call, because the new-record handler
        ' queries the table to fill the grid.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        ' Reuses the new-record handler to reset the controls and fields and load the grid on
        ' first display.
        BtnNovo_TIPO_PAGAMENTO_Click(sender, e)
        Txt_Codigo.Text = Nothing
        Frm_espera.Close()

    End Sub

    ''' <summary>
    ''' Loads every payment type into a fresh DataTable and binds it to the grid. Column 0 is the id
    ''' aliased as Código, which the cell-click handler reads. If the query fails, a message is
    ''' shown and the grid keeps its previous data source.
    ''' </summary>
    Sub Buscar_TIPO_PAGAMENTO_todo()
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim myReader As MySqlDataReader = Nothing
        Dim dt As DataTable = New DataTable
        ' Closing first means Open works whether or not the connection was left open by an earlier
        ' call.
        connection.Close()
        connection.Open()
        dt.Clear()
        Dim sql As String = ""

        ' The flag columns become text for display: tp_diminiur_no_cx of -1 shows SIM, while 1 or
        ' 0 shows NÃO; tp_ativo shows SIM only for 1.
        sql = "SELECT tp_id as Código, tp_descricao as Nome, tp_signo as 'Abreviação', " &
    "IF(tp_diminiur_no_cx=-1,'SIM','NÃO') as 'Diminuir no caixa do dia', " &
    "IF(tp_ativo=1,'SIM','NÃO') as 'Ativo' " &
    "FROM tipospagamentos "
#If DEBUG Then
        Debug.Print(sql)
#End If
        cmd.CommandType = CommandType.Text

        cmd.CommandText = sql

        Try
            dt.Load(cmd.ExecuteReader())
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try

        With Dgv_listado
            .AutoGenerateColumns = True
            .DataSource = dt
        End With
        Dgv_listado.ReadOnly = True
        cmd.Dispose()
        cmd = Nothing
    End Sub

    ''' <summary>
    ''' Resets the values to insert mode. tp_diminiur_no_cx becomes 0 here, not 1, but
    ''' Botar_dados_variaveis always sets it to 1 or -1 before a save.
    ''' </summary>
    Private Sub Limpa_variaveis()
        Altera_TIPO_PAGAMENTO = 0
        tp_id = 0
        tp_descricao = Nothing
        tp_signo = Nothing
        tp_diminiur_no_cx = 0
        tp_ativo = 0
    End Sub

    ''' <summary>
    ''' Puts the controls in the state for a new record: code and name editable, Entrada selected,
    ''' Ativo checked, Delete disabled.
    ''' </summary>
    Private Sub Limpa_objetos()
        Txt_Codigo.Clear()
        Txt_Codigo.Enabled = True
        Txt_nome.Clear()
        TxtAbreviacao.Text = Nothing
        BtnEditar.Enabled = True
        BtnDeletar.Enabled = False
        Chk_Ativo.Checked = True
        Txt_nome.Enabled = True
        TxtAbreviacao.Enabled = True
        RdbEntrada.Checked = True
        RdbSaida.Checked = False
        Txt_nome.Focus()

    End Sub

    Private Sub BtnNovo_TIPO_PAGAMENTO_Click(sender As Object, e As EventArgs) Handles BtnNovo.Click
        Limpa_objetos()
        Limpa_variaveis()
        Buscar_TIPO_PAGAMENTO_todo()
    End Sub

    ''' <summary>
    ''' Shared by all input controls: Enter moves focus to the next control and Escape to the
    ''' previous one. SuppressKeyPress keeps the key itself from reaching the control.
    ''' </summary>
    Private Sub Txt_Codigo_KeyDown(sender As Object, e As KeyEventArgs) Handles Txt_Codigo.KeyDown, BtnNovo.KeyDown, BtnDeletar.KeyDown, BtnEditar.KeyDown, Txt_nome.KeyDown, TxtAbreviacao.KeyDown, Chk_Ativo.KeyDown, RdbEntrada.KeyDown, RdbSaida.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub




    ''' <summary>
    ''' Lets through only digits and control keys such as Backspace.
    ''' </summary>
    Private Sub Txt_Codigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_Codigo.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False    ''Aqui o teclado NUMÉRICO será liberado
        ElseIf Char.IsControl(e.KeyChar) Then
            'Teclas de controle (como BACKSPACE) poderão ser usadas
        Else
            e.Handled = True 'Aqui qualquer outra tecla pressionada será bloqueada
        End If
        ' Runs for every key, even a blocked one, so typing in the code box switches Save to
        ' UPDATE.
        Altera_TIPO_PAGAMENTO = 1
    End Sub

    Private Sub Txt_nome_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_nome.KeyPress, TxtAbreviacao.KeyPress
        If puntuacaoes.Contains(e.KeyChar) Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Copies the controls into the tp_ fields before a save. An empty code becomes "0", and the
    ''' text is converted implicitly to Int32. If both radio buttons were checked, Saída would win
    ''' and give -1.
    ''' </summary>
    Private Sub Botar_dados_variaveis()
        If Trim(Txt_Codigo.Text) = Nothing Then
            Txt_Codigo.Text = "0"
        End If
        tp_id = Txt_Codigo.Text

        tp_descricao = Txt_nome.Text
        tp_signo = TxtAbreviacao.Text
        tp_diminiur_no_cx = 1
        If RdbEntrada.Checked = True Then
            tp_diminiur_no_cx = 1
        End If
        If RdbSaida.Checked = True Then
            tp_diminiur_no_cx = -1
        End If
        If Chk_Ativo.Checked = True Then
            tp_ativo = 1
        Else
            tp_ativo = 0
        End If

    End Sub

    Private Sub BtnEditar_TIPO_PAGAMENTO_Click(sender As Object, e As EventArgs) Handles BtnEditar.Click
        ' Rejects a blank name or a name of exactly "0" before touching the database.
        If Trim(Txt_nome.Text) = Nothing Or Txt_nome.Text = "0" Then
            MsgBox("Nome do TIPO_PAGAMENTO não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            Txt_nome.Focus()
            Exit Sub
        End If
        Botar_dados_variaveis()
        Dim cmd As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()
        ' UPDATE targets the row in tp_id. INSERT does not supply tp_id, so the database assigns
        ' it.
        If Altera_TIPO_PAGAMENTO = 1 Then
            cmd.CommandText = ""

            cmd.CommandText = "UPDATE tipospagamentos SET tp_descricao=@tp_descricao, tp_signo=@tp_signo, tp_diminiur_no_cx=@tp_diminiur_no_cx, tp_ativo=@tp_ativo  WHERE tp_id=@tp_id"
            cmd.Parameters.AddWithValue("@tp_id", tp_id)
        Else
            cmd.CommandText = ""
            cmd.CommandText = "INSERT INTO tipospagamentos (tp_descricao, tp_signo,tp_diminiur_no_cx,tp_ativo) VALUES(@tp_descricao, @tp_signo, @tp_diminiur_no_cx, @tp_ativo)"
        End If
        ' The parameters are named, so adding them after either command text fits both statements.
        cmd.Parameters.AddWithValue("@tp_descricao", tp_descricao)
        cmd.Parameters.AddWithValue("@tp_signo", tp_signo)
        cmd.Parameters.AddWithValue("@tp_diminiur_no_cx", tp_diminiur_no_cx)
        cmd.Parameters.AddWithValue("@tp_ativo", tp_ativo)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Reached only on success. On an error the form keeps the entered data so the user can
        ' retry.
        BtnNovo_TIPO_PAGAMENTO_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Reads the row for tp_id. If it is found, the fields are filled and passed to Mostrar_dados.
    ''' If it is not found, fields and controls return to the new-record state, which also sets
    ''' tp_id to 0.
    ''' </summary>
    Private Sub Mostrar_dados_esprcifica()
        tp_descricao = Nothing
        tp_signo = Nothing
        tp_diminiur_no_cx = 1
        Txt_nome.Clear()
        TxtAbreviacao.Text = Nothing

        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim myReader As MySqlDataReader
        connection.Close()
        connection.Open()
        cmd.CommandText = "SELECT * from tipospagamentos where tp_id = @tp_id"
        cmd.Parameters.AddWithValue("@tp_id", tp_id)
        Try
            myReader = cmd.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If myReader.Read Then
            ' Each column is checked for NULL, so a NULL leaves the field at the value it held
            ' before.
            If Not IsDBNull(myReader("tp_id")) Then
                tp_id = myReader("tp_id")
            End If
            If Not IsDBNull(myReader("tp_descricao")) Then
                tp_descricao = myReader("tp_descricao")
            End If
            If Not IsDBNull(myReader("tp_signo")) Then
                tp_signo = myReader("tp_signo")
            End If
            If Not IsDBNull(myReader("tp_diminiur_no_cx")) Then
                tp_diminiur_no_cx = myReader("tp_diminiur_no_cx")
            End If
            If Not IsDBNull(myReader("tp_ativo")) Then
                ' Read as text and converted back to Int32 when assigned, so a stored 1 becomes
                ' tp_ativo = 1.
                tp_ativo = CStr(myReader("tp_ativo"))
            End If

        Else
            tp_descricao = Nothing
            tp_signo = Nothing
            tp_diminiur_no_cx = 1
            Txt_nome.Clear()
            TxtAbreviacao.Text = Nothing

            RdbEntrada.Checked = True
            RdbSaida.Checked = False
            Chk_Ativo.Checked = False
            Limpa_variaveis()
            Limpa_objetos()
            Exit Sub
        End If
        Mostrar_dados()
    End Sub


    ''' <summary>
    ''' Moves the tp_ fields onto the controls. The code box is overwritten only when
    ''' Altera_TIPO_PAGAMENTO is 1.
    ''' </summary>
    Private Sub Mostrar_dados()
        If Altera_TIPO_PAGAMENTO = 1 Then
            Txt_Codigo.Text = tp_id
        End If
        Txt_nome.Text = tp_descricao
        TxtAbreviacao.Text = tp_signo
        If tp_diminiur_no_cx = -1 Then
            RdbEntrada.Checked = False
            RdbSaida.Checked = True
        Else
            RdbEntrada.Checked = True
            RdbSaida.Checked = False
        End If

        If tp_ativo = 1 Then
            Chk_Ativo.Checked = True
        Else
            Chk_Ativo.Checked = False
        End If
        ' Ids below 10 cannot have their name or abbreviation changed or be deleted. For example,
        ' id 3 is locked and id 12 is editable. Save stays enabled, so direction and Ativo can
        ' still change.
        If tp_id < 10 Then
            Txt_nome.Enabled = False
            TxtAbreviacao.Enabled = False
            BtnDeletar.Enabled = False
        Else
            Txt_nome.Enabled = True
            TxtAbreviacao.Enabled = True
            BtnDeletar.Enabled = True
        End If

        If Trim(Txt_nome.Text) = Nothing Then
            Txt_nome.Focus()
        End If
    End Sub

    Private Sub Dgv_TIPO_PAGAMENTOs_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_listado.CellClick
        ' The header row reports -1 and carries no record.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        tp_id = 0
        BtnEditar.Enabled = True
        BtnDeletar.Enabled = True

        ' Takes the Código cell (column 0), which passes through String and is implicitly
        ' converted to the Int32 tp_id.
        tp_id = CType(Dgv_listado.Rows(e.RowIndex).Cells(0).Value, String)
        Altera_TIPO_PAGAMENTO = 1
        Mostrar_dados_esprcifica()
    End Sub


    ''' <summary>
    ''' Parses the typed code and loads that row. Empty or non-numeric text throws inside CType; the
    ''' catch ignores it, so tp_id stays 0. Example: "7" for an existing row loads it, while "" or
    ''' an unknown id leaves tp_id at 0, clears the box and returns to insert mode.
    ''' </summary>
    Private Sub Txt_Codigo_Leave(sender As Object, e As EventArgs) Handles Txt_Codigo.Leave
        If Txt_Codigo.Text = "0" Then
            Txt_Codigo.Text = "0"
        End If
        tp_id = 0
        BtnEditar.Enabled = True
        BtnDeletar.Enabled = True
        Try
            tp_id = CType(Txt_Codigo.Text, Int32)
            Mostrar_dados_esprcifica()
        Catch ex As Exception

        End Try
        If tp_id = 0 Then
            Txt_Codigo.Text = Nothing
            Altera_TIPO_PAGAMENTO = 0
            Exit Sub
        End If
    End Sub

    Private Sub BtnDeletar_Click(sender As Object, e As EventArgs) Handles BtnDeletar.Click
        '----------------------- para verificar se tem movimento ------------------------- 
        If tp_id = 0 Then
            MsgBox("Código não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            Txt_Codigo.Focus()
            Exit Sub
        End If

        Dim MSG, STYLE As String
        Dim RESPONSE As Short
        ' 36 is vbYesNo (4) plus vbQuestion (32), giving a Yes/No prompt.
        Const exc As Integer = 36

        MSG = "Excluir o TIPO PAGAMENTO : " & Txt_nome.Text & "-" & Txt_Codigo.Text & " Tem Certeza?"
        STYLE = exc  ' Define os botões.
        RESPONSE = MsgBox(MSG, STYLE)
        If RESPONSE = vbNo Then    ' Usuário escolheu NÂO
            Exit Sub
        End If
        ' Re-reads the id from the code box so the prompt and the delete refer to the same shown
        ' record.
        tp_id = Txt_Codigo.Text
        Dim cmd As MySqlCommand = connection.CreateCommand
        Dim myReader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        cmd.CommandText = "SELECT * from movimento where mo_tipo_pag = @tp_id"
        cmd.Parameters.AddWithValue("@tp_id", tp_id)
#If DEBUG Then
        Debug.Print(cmd.CommandText)
#End If
        Try
            myReader = cmd.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.ToString())
            Exit Sub
        End Try
        Dim nao_deleta As Int32 = 0
        ' Only the first matching movimento row is examined. A nonzero mo_tipo_pag there stops the
        ' delete.
        If myReader.Read Then
            If Not IsDBNull(myReader("mo_tipo_pag")) Then
                nao_deleta = myReader("mo_tipo_pag")
            End If
            If nao_deleta > 0 Then
                MsgBox("O TIPO PAGAMENTO : " & Txt_nome.Text & "-" & Txt_Codigo.Text & " tem Transações", MsgBoxStyle.Information, "ERRO")
                Exit Sub
            End If
        End If
        connection.Close()
        connection.Open()
        '---------------------- Caixa: deletar ------------------------
        connection.Close()
        connection.Open()
        ' The same command is reused, so the @tp_id parameter added for the movimento query also
        ' serves the delete.
        cmd.CommandText = "delete from tipospagamentos where tp_id = @tp_id"
#If DEBUG Then
        Debug.Print(cmd.CommandText)
#End If
        Try
            myReader = cmd.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.ToString())
            Exit Sub
        End Try
        connection.Close()
        cmd.Dispose()
        cmd = Nothing
        ' Returns the form to insert mode and refreshes the grid so the deleted row disappears.
        BtnNovo_TIPO_PAGAMENTO_Click(sender, e)
    End Sub

End Class
