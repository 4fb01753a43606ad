' Maintains the impressora table in MySQL through a Windows form. A grid lists every row, and
' clicking a row or typing a code loads that row into the name box and the printer combo. The save
' button inserts or updates depending on the Altera_impressora flag. The fields imp_codigo,
' imp_nome and imp_endere_red carry data between the controls and the SQL commands, so
' Botar_dados_variaveis must run before a save and Mostrar_dados after a load. Deletion first
' looks for a referencing row in grupo_produtos. After each save or delete, BtnNovo_Click resets
' the controls and fields and reloads the grid.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Public Class Frm_impressoras
    Dim toolTip1 As New ToolTip
    ''' <summary>
    ''' Mode flag: 1 makes the next save an UPDATE of imp_codigo, and 0 makes it an INSERT. Grid
    ''' clicks and keys typed in the code box set it to 1. Limpa_variaveis and a failed code lookup
    ''' reset it to 0.
    ''' </summary>
    Dim Altera_impressora As Integer = 0
    Dim imp_codigo As Integer = 0
    Dim imp_nome As String = String.Empty
    Dim imp_endere_red As String = String.Empty
    ''' <summary>
    ''' Characters that Txt_nome_KeyPress blocks in the name box and the printer combo. The single
    ''' quote is listed twice, which does not change the Contains test.
    ''' </summary>
    Dim puntuacaoes() As Char = {"-"c, "_"c, "¨"c, "/"c, "!"c, "~"c, "@"c, "#"c, "$"c, "%"c, "^"c, "&"c, "*"c, "("c, ")"c, "{"c, "}"c, "["c, "]"c, ","c, "|"c, ";"c, "'"c, "+"c, "?"c, "<"c, ">"c, "'"c, "="c, "`"c, """"c, ":"c}
    Private Sub Frm_impressoras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        toolTip1.AutoPopDelay = 5000
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        toolTip1.ShowAlways = True
        toolTip1.SetToolTip(BtnNovo, "Adicionar impressora")
        toolTip1.SetToolTip(BtnEditar, "Salvar")
        toolTip1.SetToolTip(BtnDeletar, "Deletar")
        ' Frm_espera stays visible while the connection is made and the grid loads, and is closed
        ' right after.
        Timers_desabilitados()
        Frm_espera.Show()
        Me.BackColor = FrmAccessoSist.BackColor
        Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor
        Me.Text = FrmMenuPrincipal.Text + " <> TELA  : .:." + "IMPRESSORAS" + ".:."
        ' MysqlLocalConexao is called only when ConectarLocal is False, before
        ' Buscar_impressora_todo uses connection.
        If ConectarLocal = False Then MysqlLocalConexao()
        ' Reuses the new-record handler to clear fields and controls and fill the grid at startup.
        BtnNovo_Click(sender, e)
        Frm_espera.Close()
        Txt_Codigo.Text = Nothing
        ' Loaded last, so the combo items are not cleared by the Limpa_objetos call inside
        ' BtnNovo_Click.
        ListaDeImpressoraInstalada()
    End Sub
    ''' <summary>
    ''' Loads all rows into a new DataTable and binds it to the grid, with aliased column headers.
    ''' The first column (Código) is the key that the CellClick and CellMouseUp handlers read back.
    ''' On a query error the message is shown and the grid keeps its previous contents.
    ''' </summary>
    Public Sub Buscar_impressora_todo()
        Dim command As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing
        Dim dtImpressoras As New DataTable
        ' Close followed by Open gives an open connection whatever its earlier state. The same
        ' pair comes before every command in this form.
        connection.Close()
        connection.Open()
        dtImpressoras.Clear()
        Dim Sql As String = ""

        Sql = "SELECT imp_codigo as Código, imp_nome as Nome , imp_endere_red as 'Endereço de rede' FROM impressora"
        command.CommandType = CommandType.Text
        command.CommandText = Sql
        Try
            dtImpressoras.Load(command.ExecuteReader())
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        With Dgv_Impressoras
            .AutoGenerateColumns = True
            .DataSource = dtImpressoras
        End With
        Dgv_Impressoras.ReadOnly = True
        command.Dispose()
        command = Nothing
    End Sub
    ''' <summary>
    ''' Assigning Nothing to the Integer imp_codigo stores 0, which BtnDeletar_Click and
    ''' Txt_Codigo_Leave treat as "no record selected".
    ''' </summary>
    Private Sub Limpa_variaveis()
        Altera_impressora = 0
        imp_codigo = Nothing
        imp_nome = Nothing
        imp_endere_red = Nothing

    End Sub
    ''' <summary>
    ''' Puts the form in new-record state, with save enabled and delete disabled until a record is
    ''' loaded.
    ''' </summary>
    Private Sub Limpa_objetos()
        Txt_Codigo.Text = Nothing
        Txt_Codigo.Enabled = True
        Txt_nome.Text = Nothing

        CboImpresora.Text = Nothing

        BtnEditar.Enabled = True
        BtnDeletar.Enabled = False

        Txt_nome.Focus()
    End Sub
    Private Sub BtnNovo_Click(sender As Object, e As EventArgs) Handles BtnNovo.Click
        Limpa_objetos()
        Limpa_variaveis()
        Buscar_impressora_todo()
    End Sub
    ''' <summary>
    ''' Enter moves focus forward and Escape moves it backward through the tab order.
    ''' SuppressKeyPress keeps the key itself from reaching the control.
    ''' </summary>
    Private Sub Txt_Codigo_KeyDown(sender As Object, e As KeyEventArgs) Handles Txt_nome.KeyDown, Txt_Codigo.KeyDown, BtnEditar.KeyDown, BtnDeletar.KeyDown, BtnNovo.KeyDown, CboImpresora.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub
    Private Sub Txt_Codigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_Codigo.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
        ' Any key sets update mode, even a rejected one. After typing a code, the next save
        ' updates that code instead of inserting.
        Altera_impressora = 1
    End Sub

    Private Sub Txt_nome_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_nome.KeyPress, CboImpresora.KeyPress
        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' A blank code becomes "0" so the implicit String-to-Integer conversion below succeeds. For
    ''' example, an empty box gives imp_codigo = 0.
    ''' </summary>
    Private Sub Botar_dados_variaveis()
        If Trim(Txt_Codigo.Text) = Nothing Then
            Txt_Codigo.Text = "0"
        End If
        imp_codigo = Me.Txt_Codigo.Text
        imp_nome = Me.Txt_nome.Text
        imp_endere_red = Me.CboImpresora.Text
    End Sub
    ''' <summary>
    ''' The name and printer must be neither blank nor exactly "0". If they pass, the controls are
    ''' copied to the fields and the command text is chosen by Altera_impressora. The INSERT
    ''' supplies no imp_codigo value.
    ''' </summary>
    Private Sub BtnEditar_Click(sender As Object, e As EventArgs) Handles BtnEditar.Click
        If Trim(Txt_nome.Text) = Nothing Or Txt_nome.Text = "0" Then
            MsgBox("Nome da impressora não pode ser zero ou branco", MsgBoxStyle.Critical, "ERRO")
            Txt_nome.Focus()
            Exit Sub
        ElseIf Trim(CboImpresora.Text) = Nothing Or CboImpresora.Text = "0" Then
            MsgBox("Endereço rede da impressora não pode ser zero ou branco", MsgBoxStyle.Critical, "ERRO")
            CboImpresora.Focus()
            Exit Sub
        End If
        Botar_dados_variaveis()
        Dim command As MySqlCommand = connection.CreateCommand()
        connection.Close()
        connection.Open()

        ''''''''''-------gavadi mysql---------''''''''
        If Altera_impressora = 1 Then
            command.CommandText = ""
            command.CommandText = "UPDATE impressora SET imp_nome=@imp_nome, imp_endere_red=@imp_endere_red WHERE imp_codigo=@imp_codigo"
            command.Parameters.AddWithValue("@imp_codigo", imp_codigo)
        Else
            command.CommandText = ""
            command.CommandText = "INSERT INTO impressora (imp_nome, imp_endere_red) VALUES(@imp_nome, @imp_endere_red)"
        End If
        ' Both statements share these two parameters. Only the UPDATE also gets @imp_codigo.
        command.Parameters.AddWithValue("@imp_nome", imp_nome)
        command.Parameters.AddWithValue("@imp_endere_red", imp_endere_red)

        Try
            command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Runs only on success, resetting the form and reloading the grid. After a failure the
        ' typed values stay in place for correction.
        BtnNovo_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Reads the row whose key equals imp_codigo into the fields. A column is copied only when it
    ''' is not DBNull, so a null column leaves the field's previous value. With no matching row, the
    ''' fields are cleared and insert mode is set. Mostrar_dados then pushes the result to the
    ''' controls.
    ''' </summary>
    Private Sub Mostrar_dados_esprcifica()
        Dim reader As MySqlDataReader = Nothing
        Dim command As MySqlCommand = connection.CreateCommand()

        connection.Close()
        connection.Open()
        command.CommandText = "SELECT * from impressora where imp_codigo = " & imp_codigo & ""
        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        If reader.Read Then

            If Not IsDBNull(reader("imp_codigo")) Then
                imp_codigo = CType(reader.Item("imp_codigo"), Integer)
            End If

            If Not IsDBNull(reader("imp_nome")) Then
                imp_nome = CType(reader.Item("imp_nome"), String)
            End If

            If Not IsDBNull(reader("imp_endere_red")) Then
                imp_endere_red = CType(reader.Item("imp_endere_red"), String)
            End If
        Else
            Limpa_variaveis()
            Altera_impressora = 0
        End If
        Mostrar_dados()
    End Sub
    Private Sub Mostrar_dados()
        ' The code box is written only in update mode, so a failed lookup does not write a code
        ' back into it.
        If Altera_impressora = 1 Then
            Txt_Codigo.Text = CStr(imp_codigo)
        End If
        Txt_nome.Text = imp_nome
        CboImpresora.Text = imp_endere_red
    End Sub
    Private Sub Dgv_Impressoras_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_Impressoras.CellClick
        ' RowIndex -1 is the header row, which holds no record.
        If e.RowIndex = -1 Then
            Exit Sub
        Else
            imp_codigo = Nothing
            BtnEditar.Enabled = True
            BtnDeletar.Enabled = True
            ' The first cell becomes a String, which is then implicitly converted to the Integer
            ' field.
            imp_codigo = CStr(Dgv_Impressoras.Rows(e.RowIndex).Cells(0).Value)
            Altera_impressora = 1
            Mostrar_dados_esprcifica()
        End If
    End Sub
    ''' <summary>
    ''' Loads the typed code when the box loses focus. Non-numeric or empty text makes CType throw
    ''' and leaves imp_codigo at 0. A code with no row also ends at 0, through Limpa_variaveis. In
    ''' both cases the box is cleared and insert mode is set.
    ''' </summary>
    Private Sub Txt_Codigo_Leave(sender As Object, e As EventArgs) Handles Txt_Codigo.Leave
        If Txt_Codigo.Text = "0" Then
            Txt_Codigo.Text = "0"
        End If
        imp_codigo = Nothing
        BtnEditar.Enabled = True
        BtnDeletar.Enabled = True
        Try
            imp_codigo = CType(Txt_Codigo.Text, Integer)
            Mostrar_dados_esprcifica()
        Catch ex As MySqlException
            MsgBox(ex.Message)
            imp_codigo = Nothing
        Catch ex As Exception
            imp_codigo = Nothing
        End Try
        If imp_codigo = Nothing Then
            Txt_Codigo.Text = Nothing
            Altera_impressora = 0
        End If
    End Sub
    Private Sub BtnDeletar_Click(sender As Object, e As EventArgs) Handles BtnDeletar.Click

        ' imp_codigo is 0 when nothing is loaded, as set by Limpa_variaveis or a failed lookup.
        If imp_codigo = 0 Then
            MsgBox("Código não pode ser zero ou branco", MsgBoxStyle.Critical, "ERRO")
            Txt_Codigo.Focus()
            Exit Sub
        End If
        Dim msgg As String = "Excluir a impressora  : " + Txt_nome.Text + "-" + Txt_Codigo.Text + " Tem Certeza?"
        ' 36 = Yes/No buttons (4) + question icon (32).
        Dim st As String = "36"
        Dim result As Short
        result = MsgBox(msgg, st)
        If result = vbNo Then
            Exit Sub
        End If
        ' The key to delete is re-read from the code box. It matches the loaded record because
        ' Mostrar_dados writes the code back in update mode.
        imp_codigo = CType(Txt_Codigo.Text, Integer)
        ''validar antes de excluir se impressora esta associado algum produto ou grupo 
        ' e enviar uma mensagem de alerta antes de apagar

        Dim command As MySqlCommand = connection.CreateCommand()
        Dim reader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()
        ' Only the first matching group row is inspected. Rows are filtered by this positive code,
        ' so a non-null gr_imp_codigo in that row stops the delete.
        command.CommandText = "SELECT * from grupo_produtos where gr_imp_codigo = " & imp_codigo & ""
        Try
            reader = command.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.ToString)
            Exit Sub
        End Try
        Dim cod_grup As Integer = 0
        If reader.Read Then

            If Not IsDBNull(reader("gr_imp_codigo")) Then
                cod_grup = CType(reader.Item("gr_imp_codigo"), Integer)
            End If
            If cod_grup > 0 Then
                MsgBox("Impressora : " + Txt_nome.Text + "-" + Txt_Codigo.Text + " possui produtos/grupos associados. Edite-os antes de excluir esta impressora", MsgBoxStyle.Critical, "ERRO")
                Exit Sub
            End If
        End If

        connection.Close()
        connection.Open()
        ' excluir da tabela 
        connection.Close()
        connection.Open()
        ' The DELETE reuses the same command object and runs through ExecuteReader. No rows are
        ' read from the result.
        command.CommandText = "delete from impressora where imp_codigo = " & imp_codigo & ""
        Try
            reader = command.ExecuteReader()
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.ToString)
            Exit Sub
        End Try
        connection.Close()
        connection.Open()
        command.Dispose()
        command = Nothing
        ' Resets the form and reloads the grid so the removed printer disappears from the list.
        BtnNovo_Click(sender, e)
    End Sub
    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        BtnDeletar_Click(sender, e)
    End Sub
    ''' <summary>
    ''' A right-click copies the row's first cell into the code box and runs the leave handler to
    ''' load that record. It then selects the clicked cell so the context menu's Deletar acts on
    ''' that record. Any exception here is ignored.
    ''' </summary>
    Private Sub Dgv_Impressoras_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_Impressoras.CellMouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Txt_Codigo.Text = Dgv_Impressoras.Rows(e.RowIndex).Cells(0).Value
                Txt_Codigo_Leave(sender, e)
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                    Exit Sub
                End If
                Me.Dgv_Impressoras.CurrentCell = Me.Dgv_Impressoras(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        ' Closes any open Frm_Bloqueo and Frm_espera instances before showing Frm_Bloqueo modally.
        Frm_Bloqueo.Close()
        Frm_espera.Close()
        Frm_Bloqueo.ShowDialog()
    End Sub
    Private Sub Btn_Grupos_Click(sender As Object, e As EventArgs) Handles Btn_Grupos.Click
        ' Timers and local connections are stopped, and this form is closed, before the group
        ' screen opens modally.
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        ' Disposing the default instance first means Frm_Grupo refers to a fresh form when
        ' ShowDialog runs.
        Frm_Grupo.Dispose()
        Frm_Grupo.Close()
        Frm_espera.Close()
        ' BeginInvoke queues the dialog on the main menu's message loop. It therefore opens after
        ' this handler returns and this form has closed.
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() Frm_Grupo.ShowDialog()))
    End Sub
    ''' <summary>
    ''' Clears the combo, then adds each printer name from PrinterSettings.InstalledPrinters. A
    ''' failure while clearing is ignored, and a failure while listing is shown in a message box.
    ''' </summary>
    Private Sub ListaDeImpressoraInstalada()
        Try
            CboImpresora.Items.Clear()
        Catch ex As Exception

        End Try
        Try
            Dim nomeImpressora As String
            nomeImpressora = ""
            For Each nomeImpressora In PrinterSettings.InstalledPrinters
                CboImpresora.Items.Add(nomeImpressora)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
