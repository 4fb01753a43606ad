' Maintains product groups and their subgroups in MySQL through a shared `connection`, using two
' grids, code and name boxes, and a printer combo. Clicking a group row, right-clicking it or
' leaving the group code box loads that group into the form-level fields and then into the
' controls, which also refills the subgroup grid for the code in `Txt_Codigo`; subgroups are
' picked the same way. The save buttons run UPDATE when `Altera_grupo` or `Altera_subgrupo` is 1
' and INSERT otherwise, then reset the editor. Each database routine closes and reopens the shared
' connection first. All subgroup work reads the group code from `Txt_Codigo`, so a group must be
' loaded or typed there first.
Imports MySql.Data.MySqlClient

Public Class Frm_Grupo
    ''' <summary>
    ''' 1 makes the next group save an UPDATE of `gr_codigo`, 0 an INSERT. It is set by a grid click
    ''' and by any key typed in either code box, and reset by `Limpa_variaveis` and by
    ''' `Txt_Codigo_Leave` when the code resolves to 0.
    ''' </summary>
    Dim Altera_grupo As Integer = 0
    Dim gr_codigo As Integer = 0
    Dim gr_nome As String = String.Empty
    Dim gr_imp_codigo As Integer = 0
    ''' <summary>
    ''' Characters that `Txt_nome_KeyPress` drops from the name boxes and the printer combo. The
    ''' hyphen is among them, so a hyphen in the combo text comes from a chosen list entry, not from
    ''' typing.
    ''' </summary>
    Dim puntuacaoes() As Char = New Char() {"¨"c, "\"c, "!"c, "~"c, "@"c, "#"c, "$"c, "%"c, "^"c, "&"c, "*"c,
                                       "("c, ")"c, "{"c, "}"c, "["c, "]"c, ","c, "-"c, "|"c, ";"c, "'"c,
                                       "+"c, "?"c, "<"c, ">"c, "'"c, "="c, "`"c, """"c, ":"c}

    ''' <summary>
    ''' Startup order matters: the printer list is bound before `BtnNovo_grupo_Click` resets the
    ''' editor and fills the group grid. `Frm_espera` stays open only while this runs.
    ''' </summary>
    Private Sub Frm_Grupo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim time As New ToolTip    'adicionar tooltip nos buttons
        time.AutoPopDelay = 5000
        time.InitialDelay = 1000
        time.ReshowDelay = 500
        time.ShowAlways = True
        time.SetToolTip(BtnNovo_grupo, "Adicionar grupo")
        time.SetToolTip(BtnEditar_grupo, "Salvar grupo")
        time.SetToolTip(BtnDeletar_grupo, "Deletar grupo")
        time.SetToolTip(BtnNovo_subgrupo, "Adicionar sub-grupo")
        time.SetToolTip(BtnEditar_subgrupo, "Salvar sub-grupo")
        time.SetToolTip(BtnDeletar_subgrupo, "Deletar sub-grupo")
        time.SetToolTip(Btn_Bar, "Bar")
        time.SetToolTip(Btn_Produtos, "Produtos")
        time.SetToolTip(Btn_controle_estoque, "Estoque")
        Timers_desabilitados()
        Frm_espera.Show()
        Me.BackColor = FrmAccessoSist.BackColor
        Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor
        Lbl_Tititulo_Subgrupos.BackColor = FrmAccessoSist.BackColor
        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:.GRUPOS.:."
        If ConectarLocal = False Then MysqlLocalConexao()

        Call Buscar_impressora_todo()
        Call BtnNovo_grupo_Click(sender, e)
        Txt_Codigo.Text = Nothing    'codigo do grupo principal
        Frm_espera.Close()

    End Sub

    ''' <summary>
    ''' Fills the printer combo with one "name - code" string per printer, sorted by name. The group
    ''' save and the combo's Leave handler later split that string to get the code. If the query
    ''' fails, the message is shown and the method returns before binding, so the combo keeps its
    ''' earlier list.
    ''' </summary>
    Sub Buscar_impressora_todo()

        Dim sql As String = Nothing
        Dim comm As MySqlCommand
        '--------------------------------------------------
        comm = connection.CreateCommand()
        ' Closing first also closes any data reader another routine left open on the shared
        ' connection; MySqlConnection refuses a new command while a reader is still open on it.
        connection.Close()
        connection.Open()
        sql = "select concat(imp_nome,' - ',imp_codigo) as impressora from impressora order by imp_nome "
        comm.CommandType = CommandType.Text
        comm.CommandText = sql
        Dim datatable As New DataTable
        Try
            datatable.Load(comm.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        With Cbo_gr_imp_codigo
            .DisplayMember = "impressora"
            .DataSource = datatable.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteSource = AutoCompleteSource.ListItems
            ' Binding selects the first row, so the text is cleared to leave a new group with no
            ' printer chosen.
            .Text = Nothing
        End With
        comm.Dispose()
        comm = Nothing
        '----------------------------------------------------------- FIM, fecha conexão 
        connection.Close()

    End Sub

    ''' <summary>
    ''' Loads every group into `Dgv_Grupos`. Column 0 (Código) is the value the click and
    ''' right-click handlers read as the group code. The connection is left open.
    ''' </summary>
    Sub Buscar_grupos_todo()

        Dim comm As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        Dim datatable As New DataTable
        connection.Close()
        connection.Open()
        datatable.Clear()

        Dim sql As String = ""
        ' LEFT JOIN keeps groups whose printer code matches no printer; for example, a group with
        ' `gr_imp_codigo` 0 and no printer 0 is still listed, with an empty Impressora cell.
        sql = "SELECT gr_codigo as Código, gr_nome as Nome, imp_nome as Impressora FROM grupo_produtos LEFT JOIN impressora ON impressora.imp_codigo=grupo_produtos.gr_imp_codigo"
        comm.CommandType = CommandType.Text
        comm.CommandText = sql
        Try
            datatable.Load(comm.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        With Dgv_Grupos
            .AutoGenerateColumns = True
            .DataSource = datatable
        End With
        Dgv_Grupos.ReadOnly = True
        '-------------------------
        comm.Dispose()
        comm = Nothing

    End Sub

    ''' <summary>
    ''' Puts the group state back to new-record mode, so the next save inserts.
    ''' </summary>
    Private Sub Limpa_variaveis()
        Altera_grupo = 0
        gr_codigo = 0
        gr_nome = Nothing
        gr_imp_codigo = 0
    End Sub

    ''' <summary>
    ''' Delete stays disabled until a group is actually selected by a click or a code lookup.
    ''' </summary>
    Private Sub Limpa_objetos()
        Txt_Codigo.Clear()
        Txt_Codigo.Enabled = True
        Txt_nome.Clear()
        Cbo_gr_imp_codigo.Text = Nothing
        BtnEditar_grupo.Enabled = True
        BtnDeletar_grupo.Enabled = False
        Txt_nome.Focus()
    End Sub

    ''' <summary>
    ''' Used as the general reset after load, save and delete, not only by the button. It also
    ''' reloads the group grid.
    ''' </summary>
    Private Sub BtnNovo_grupo_Click(sender As Object, e As EventArgs) Handles BtnNovo_grupo.Click
        Call Limpa_objetos()
        Call Limpa_variaveis()
        Call Buscar_grupos_todo()
        Try
            ' Clearing rows of a data-bound DataGridView throws, which is swallowed here. The grid
            ' is then unbound and cleared again, so it ends empty either way.
            Dgv_subgrupo.Rows.Clear()
        Catch ex As Exception
        End Try
        Dgv_subgrupo.DataSource = Nothing
        Dgv_subgrupo.Rows.Clear()

    End Sub

    ''' <summary>
    ''' Shared by most inputs and buttons. Enter moves focus forward and Escape moves it back by
    ''' sending Tab or Shift+Tab. SuppressKeyPress stops the key from also reaching the control as a
    ''' character.
    ''' </summary>
    Private Sub Txt_Codigo_KeyDown(ByVal sender As Object, _
     ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt_Codigo.KeyDown, BtnDeletar_subgrupo.KeyDown, BtnEditar_subgrupo.KeyDown, BtnNovo_subgrupo.KeyDown, _
     Txt_nome_subgrupo.KeyDown, Txt_nome.KeyDown, BtnNovo_grupo.KeyDown, BtnEditar_grupo.KeyDown, BtnDeletar_grupo.KeyDown, Txt_Nome_grupo.KeyDown, _
     Cbo_gr_imp_codigo.KeyDown, Txt_Codigo_subgrupo.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        ElseIf e.KeyCode = Keys.Enter Then  'key press Return
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    ''' <summary>
    ''' Only digits and control characters such as Backspace get through to the code boxes.
    ''' </summary>
    Private Sub Txt_Codigo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Codigo.KeyPress, Txt_Codigo_subgrupo.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False ' se for numero o enter vai ter funcionamento normal do enter

        ElseIf Char.IsControl(e.KeyChar) Then 'ESTOU PERMITINDO USO DO MOUSE PARA SELECIONAR
            e.Handled = False
        Else 'SE FOR LETRA
            e.Handled = True  '' senao for numero o enter não vai ter funcionamento nomal do enter e tem que apertar outra vez o enter
        End If
        ' Runs for every key, even a rejected one, and for the subgroup code box too. After
        ' typing, a group save updates the row with the current `gr_codigo` unless a failed lookup
        ' resets the flag.
        Altera_grupo = 1

    End Sub

    ''' <summary>
    ''' Letters, digits, spaces, accented letters and characters outside the list such as `.`, `/`
    ''' and `_` still pass.
    ''' </summary>
    Private Sub Txt_nome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_nome.KeyPress _
        , Txt_nome_subgrupo.KeyPress, Cbo_gr_imp_codigo.KeyPress
        '------------------ NÃO ACEITARA PONTUAÇÃO-------------------------------------------------
        If puntuacaoes.Contains(e.KeyChar) Then ' com caracteres : Puntuacaoes as espressoes
            e.Handled = True
        End If
        '---------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Copies the group controls into the fields just before a save. A blank code is written back
    ''' as "0" so the implicit String-to-Integer conversion succeeds.
    ''' </summary>
    Private Sub Botar_dados_variaveis()
        If Trim(Txt_Codigo.Text) = Nothing Then Txt_Codigo.Text = "0"
        gr_codigo = Txt_Codigo.Text
        gr_nome = Txt_nome.Text
        ' Reset so that a blank combo saves printer code 0.
        gr_imp_codigo = 0
        If Trim(Cbo_gr_imp_codigo.Text) <> Nothing Then
            ' The combo text has the form "name - code" built by Buscar_impressora_todo, so the
            ' code is the part after the last hyphen. Example: "Bar - 3" splits into "Bar " and "
            ' 3", and " 3" converts to 3.
            Dim Array_imp() As String = Cbo_gr_imp_codigo.Text.Split("-")
            ' Taking the last piece keeps printer names that contain hyphens working: "Bar -
            ' Cozinha - 3" splits into three parts and index 2 gives " 3". Text without a hyphen
            ' yields one part, so index Math.Max(1, 0) = 1 is outside the array and throws;
            ' `Cbo_gr_imp_codigo_Leave` normally clears such text first.
            gr_imp_codigo = Array_imp(Math.Max(1, Array_imp.Length - 1))
        End If
    End Sub

    ''' <summary>
    ''' Validates the name, fills the fields, runs INSERT or UPDATE according to `Altera_grupo`,
    ''' then resets the screen through `BtnNovo_grupo_Click`. If the statement fails, only the
    ''' message is shown and the typed values remain for another try.
    ''' </summary>
    Private Sub BtnEditar_grupo_Click(sender As Object, e As EventArgs) Handles BtnEditar_grupo.Click
        If Trim(Txt_nome.Text) = Nothing Or Txt_nome.Text = "0" Then
            MsgBox("Nome do grupo não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            Txt_nome.Focus()
            Exit Sub
        End If
        Botar_dados_variaveis()
        '------------------------------------------------------------- começanco conexão
        Dim comm As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()
        If Altera_grupo = 1 Then
            comm.CommandText = ""
            comm.CommandText = "UPDATE grupo_produtos SET gr_nome=@gr_nome, gr_imp_codigo=" & gr_imp_codigo & " WHERE gr_codigo=" & gr_codigo & "" & ""
        Else
            comm.CommandText = ""
            comm.CommandText = "INSERT INTO grupo_produtos (gr_nome, gr_imp_codigo) VALUES(@gr_nome, " & gr_imp_codigo & ")"
        End If
        ' Both statements use `@gr_nome`, so the parameter is added after the text is chosen. The
        ' name goes in as a parameter, while the codes are Integers put directly into the text.
        comm.Parameters.AddWithValue("@gr_nome", gr_nome)
        Try
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        '-----------------------------------------
        Try
            Dgv_subgrupo.Rows.Clear()
        Catch ex As Exception
        End Try
        Call BtnNovo_grupo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Reads the row for `gr_codigo` into the fields and then always hands over to `Mostrar_dados`.
    ''' When no row exists, both group and subgroup state and controls are cleared, which sets
    ''' `gr_codigo` and `Altera_grupo` back to 0.
    ''' </summary>
    Private Sub Mostrar_dados_esprcifica()
        gr_nome = Nothing
        gr_imp_codigo = 0
        Txt_nome.Clear()
        Cbo_gr_imp_codigo.Text = Nothing
        '------------------------------------------------------------- começanco conexão
        Dim dr As MySqlDataReader
        Dim comm As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()
        comm.CommandText = "SELECT * from grupo_produtos where gr_codigo = " & gr_codigo & ""
        Try
            dr = comm.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' The reader stays open; the Close/Open at the start of `Mostrar_dados` releases it.
        If dr.Read() Then    'Se informação existir ira mostar dados
            If Not IsDBNull(dr("gr_codigo")) Then gr_codigo = dr("gr_codigo")
            If Not IsDBNull(dr("gr_nome")) Then gr_nome = dr("gr_nome")
            ' The value is turned into text and converted back to Integer on assignment.
            If Not IsDBNull(dr("gr_imp_codigo")) Then gr_imp_codigo = CStr(dr("gr_imp_codigo"))
        Else ' na posição do numeros dos registro 0 não tem informação ou errado  ' tem contadores dena tabela inicia em 1
            Call Limpa_variaveis_SUB_GRUPOS() ' por estar aproveitando os DATAREADER’S de cima e com isto os dados sobrepõem da posição 0
            Txt_Codigo_subgrupo.Clear()
            gr_nome = Nothing
            gr_imp_codigo = 0
            Txt_nome.Clear()
            Cbo_gr_imp_codigo.Text = Nothing
            Txt_nome_subgrupo.Clear()
            BtnEditar_subgrupo.Enabled = False
            BtnDeletar_subgrupo.Enabled = False
            Call Limpa_variaveis()
            Call Limpa_objetos()
        End If
        '--------------------------------------------------------------------------- fim da conexão
        Call Mostrar_dados()
    End Sub

    ''' <summary>
    ''' Pushes the loaded fields into the controls, finds the printer's "name - code" text, then
    ''' refreshes the subgroup grid and resets the subgroup editor.
    ''' </summary>
    Private Sub Mostrar_dados()
        ' The code box is written only in edit mode. After a failed lookup it stays as
        ' `Limpa_objetos` left it.
        If Altera_grupo = 1 Then Txt_Codigo.Text = gr_codigo
        Txt_nome.Text = gr_nome
        '-------------------------------- começanco conexão
        Dim comm As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        comm.CommandText = "select concat(imp_nome,' - ',imp_codigo) as impressora from impressora WHERE imp_codigo=" & gr_imp_codigo & ""
        Try
            dr = comm.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' If no printer has that code (for example 0), the combo stays empty because it was
        ' cleared before the lookup.
        If dr.Read() Then
            If Not IsDBNull(dr("impressora")) Then Cbo_gr_imp_codigo.Text = dr("impressora")
        End If
        '---------------------------------------------------------- Mostra dados dos grupos
        Call Buscar_grupos_todo_SUB_GRUPOS()
        Txt_Nome_grupo.Text = Txt_nome.Text
        Call Limpa_objetos_SUB_GRUPOS()
        Call Limpa_variaveis_SUB_GRUPOS()
        If Trim(Txt_nome.Text) = Nothing Then Txt_nome.Focus()
    End Sub

    ''' <summary>
    ''' A click on the header row (index -1) is ignored. Setting `Altera_grupo` before the lookup
    ''' makes `Mostrar_dados` write the code box and makes the next save an UPDATE.
    ''' </summary>
    Private Sub Dgv_Grupos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_Grupos.CellClick
        If e.RowIndex = -1 Then Exit Sub
        gr_codigo = 0
        BtnEditar_grupo.Enabled = True
        BtnDeletar_grupo.Enabled = True
        gr_codigo = CInt(CStr(Dgv_Grupos.Rows(e.RowIndex).Cells(0).Value))
        Altera_grupo = 1
        Call Mostrar_dados_esprcifica()
    End Sub

    ''' <summary>
    ''' Looks up the typed code when the box loses focus. It is also called directly after subgroup
    ''' saves and deletes and after a right-click, to reload the group and its subgroup grid.
    ''' </summary>
    Private Sub Txt_Codigo_Leave(sender As Object, e As EventArgs) Handles Txt_Codigo.Leave
        If Txt_Codigo.Text = "0" Then
            Txt_Codigo.Text = "0"
        End If
        gr_codigo = 0
        BtnEditar_grupo.Enabled = True
        BtnDeletar_grupo.Enabled = True
        Try
            ' An empty box makes CInt throw. The error is swallowed and `gr_codigo` stays 0, which
            ' the check below turns into new-record mode.
            gr_codigo = CInt(Txt_Codigo.Text)
            Call Mostrar_dados_esprcifica()
        Catch ex As Exception
        End Try

        ' Example: typing 999 with no such group makes the lookup clear the fields, so `gr_codigo`
        ' is 0 here, the box is blanked and the next save inserts.
        If gr_codigo = 0 Then
            Txt_Codigo.Text = Nothing
            Altera_grupo = 0

        End If

    End Sub

    ''' <summary>
    ''' Works on the `gr_codigo` field from the last lookup, not on the text in the box. It asks for
    ''' confirmation, refuses if any subgroup points to the group, and otherwise deletes the group
    ''' row and then the subgroup rows with that group code.
    ''' </summary>
    Private Sub BtnDeletar_Click(sender As Object, e As EventArgs) Handles BtnDeletar_grupo.Click
        If gr_codigo = 0 Then
            MsgBox("Código não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            Txt_Codigo.Focus()
            Exit Sub
        Else
            Dim msgcaixa As String = "Excluir o grupo : " & Txt_nome.Text & "-" & Txt_Codigo.Text & " Tem Certeza?"
            ' vbQuestion (32) plus vbYesNo (4) is 36. It is stored as the text "36" and turned
            ' back into 36 by CInt on the next line.
            Dim tipo As String = vbQuestion + vbYesNo
            Dim result As Short = MsgBox(msgcaixa, CInt(tipo))
            Select Case result
                Case vbNo
                    Exit Sub
            End Select
            '------------------------------- Verificar se grupo tem transações
            '------------------------------------------------------------- começanco conexão
            Dim comm As MySqlCommand = connection.CreateCommand
            Dim dr As MySqlDataReader = Nothing
            connection.Close()
            connection.Open()
            comm.CommandText = "SELECT * from subgrupo_produtos where spg_gp_codigo = " & gr_codigo & ""
            Try
                dr = comm.ExecuteReader
            Catch ex As MySqlException
                MsgBox("Error: " & ex.ToString)
                Exit Sub
            End Try
            Dim indgrupo As Integer = 0
            ' Only the first matching subgroup is read. Its group code is the one searched for, so
            ' any positive group code blocks the delete.
            If dr.Read() Then    'Se informação existir 
                If Not IsDBNull(dr("spg_gp_codigo")) Then indgrupo = dr("spg_gp_codigo")
                If indgrupo > 0 Then
                    MsgBox("O Grupo : " & Txt_nome.Text & "-" & Txt_Codigo.Text & " tem Transações", MsgBoxStyle.Information, "ERRO")
                    Exit Sub
                End If
            End If
            ' Closes the check reader before the connection is reused for the deletes.
            connection.Close()
            connection.Open()
            '-----------------------
            connection.Close()
            connection.Open()
            comm.CommandText = "delete from grupo_produtos where gr_codigo = " & gr_codigo & ""
            Try
                dr = comm.ExecuteReader
            Catch ex As MySqlException
                MsgBox("Error: " & ex.ToString)
                Exit Sub
            End Try
            connection.Close()
            connection.Open()
            comm.CommandText = "delete from subgrupo_produtos where spg_gp_codigo = " & gr_codigo & ""
            Try
                dr = comm.ExecuteReader
            Catch ex As MySqlException
                MsgBox("Error: " & ex.ToString)
                Exit Sub
            End Try
            connection.Close()
            connection.Open()
            comm.Dispose()
            comm = Nothing
            '--------------------------------------------------------------------------- fim da conexão 
            Try
                Dgv_subgrupo.Rows.Clear()
            Catch ex As Exception
            End Try
            Call BtnNovo_grupo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Lists the subgroups of the group in `Txt_Codigo`. A blank box is first set to "0" so CInt
    ''' succeeds, and this change fires `Txt_Codigo_TextChanged`, which enables the subgroup panels.
    ''' </summary>
    Sub Buscar_grupos_todo_SUB_GRUPOS()
        If Trim(Txt_Codigo.Text) = Nothing Then Txt_Codigo.Text = "0"
        Dim comm As MySqlCommand = connection.CreateCommand
        Dim dr As MySqlDataReader = Nothing
        Dim datatable As New DataTable
        connection.Close()
        connection.Open()
        datatable.Clear()
        Dim sql As String = ""
        '------------------------------------------------------ 
        sql = "SELECT sgp_codigo as Código, spg_gp_codigo as Grupo, spg_nome as Nome FROM subgrupo_produtos WHERE  spg_gp_codigo=" & CInt(Txt_Codigo.Text) & " "
        comm.CommandType = CommandType.Text
        comm.CommandText = sql
        Try
            datatable.Load(comm.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        With Dgv_subgrupo
            .AutoGenerateColumns = True
            .DataSource = datatable
        End With
        ' Column 1 is the parent group code, the same on every row, so it is hidden. Column 0
        ' (Código) is what the subgroup click handlers read.
        Dgv_subgrupo.Columns(1).Visible = False
        Dgv_Grupos.ReadOnly = True
        '-------------------------
        comm.Dispose()
        comm = Nothing
    End Sub

    ''' <summary>
    ''' Sets subgroup state back to new-record mode, so the next subgroup save inserts.
    ''' </summary>
    Private Sub Limpa_variaveis_SUB_GRUPOS()
        Altera_subgrupo = 0
        sgp_codigo = 0
        spg_gp_codigo = 0
        spg_nome = Nothing
    End Sub

    Private Sub Limpa_objetos_SUB_GRUPOS()
        Txt_Codigo_subgrupo.Text = Nothing
        Txt_Codigo_subgrupo.Enabled = True

        Txt_nome_subgrupo.Text = Nothing
        BtnEditar_subgrupo.Enabled = True
        BtnDeletar_subgrupo.Enabled = False
        Txt_nome_subgrupo.Focus()
    End Sub

    ''' <summary>
    ''' A blank or non-numeric subgroup code is ignored and the earlier `sgp_codigo` is kept. The
    ''' group code must be numeric; `Txt_Codigo_TextChanged` disables the subgroup save button while
    ''' that box is blank.
    ''' </summary>
    Private Sub Botar_dados_variaveis_SUB_GRUPOS()
        Try
            sgp_codigo = CInt(Txt_Codigo_subgrupo.Text) 'sgp_codigo 
        Catch ex As Exception
        End Try
        spg_gp_codigo = CInt(Txt_Codigo.Text)
        spg_nome = Txt_nome_subgrupo.Text
    End Sub

    ''' <summary>
    ''' Saves the subgroup with INSERT or UPDATE according to `Altera_subgrupo`. The UPDATE matches
    ''' both the subgroup code and the group code, so it can only change a subgroup of the loaded
    ''' group. On success the editor is reset and `Txt_Codigo_Leave` reloads the group and its
    ''' subgroup grid.
    ''' </summary>
    Private Sub BtnEditar_subgrupo_Click(sender As Object, e As EventArgs) Handles BtnEditar_subgrupo.Click
        If Txt_nome_subgrupo.Text = "" Or Txt_nome_subgrupo.Text = "0" Then
            MsgBox("Nome do Sub-grupo não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            Txt_nome_subgrupo.Focus()
            Exit Sub
        End If
        Call Botar_dados_variaveis_SUB_GRUPOS()
        '------------------------------------------------------------- começanco conexão
        Dim comm As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()
        If Altera_subgrupo = 1 Then
            comm.CommandText = ""
            comm.CommandText = "UPDATE subgrupo_produtos SET spg_gp_codigo=" & spg_gp_codigo & ", spg_nome=@spg_nome WHERE sgp_codigo=" & sgp_codigo & " AND spg_gp_codigo=" & spg_gp_codigo & "" & ""
        Else
            comm.CommandText = ""
            comm.CommandText = "INSERT INTO subgrupo_produtos (spg_gp_codigo, spg_nome) VALUES(" & spg_gp_codigo & ", @spg_nome)"
        End If
        comm.Parameters.AddWithValue("@spg_nome", spg_nome)
        Try
            comm.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ''------------------------------------------------------------- fim da conexão 
        Call BtnNovo_subgrupo_Click(sender, e)
        Call Txt_Codigo_Leave(sender, e)
    End Sub

    ''' <summary>
    ''' Does nothing until a group code is present.
    ''' </summary>
    Private Sub BtnNovo_subgrupo_Click(sender As Object, e As EventArgs) Handles BtnNovo_subgrupo.Click
        If Trim(Txt_Codigo.Text) = Nothing Then Exit Sub
        Call Limpa_objetos_SUB_GRUPOS()
        Call Limpa_variaveis_SUB_GRUPOS()
    End Sub

    ''' <summary>
    ''' Looks up the subgroup by both its own code and the loaded group's code, so a subgroup code
    ''' that belongs to another group counts as not found. That clears the subgroup fields and
    ''' returns to insert mode.
    ''' </summary>
    Private Sub Mostrar_dados_esprcifica_sub_grupo()
        spg_gp_codigo = CInt(Txt_Codigo.Text)
        '------------------------------------------------------------- começanco conexão
        Dim dr As MySqlDataReader = Nothing
        Dim comm As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()
        comm.CommandText = "SELECT * from subgrupo_produtos where sgp_codigo=" & sgp_codigo & " AND spg_gp_codigo=" & spg_gp_codigo & ""
        Try
            dr = comm.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If dr.Read() Then    'Se informação existir ira mostar dados
            If Not IsDBNull(dr("sgp_codigo")) Then sgp_codigo = dr("sgp_codigo")
            If Not IsDBNull(dr("spg_gp_codigo")) Then spg_gp_codigo = dr("spg_gp_codigo")
            If Not IsDBNull(dr("spg_nome")) Then spg_nome = dr("spg_nome")
        Else ' na posição do numeros dos registro 0 não tem informação ou errado  ' tem contadores dena tabela inicia em 1
            Call Limpa_variaveis_SUB_GRUPOS()
            Altera_subgrupo = 0
        End If
        '--------------------------------------------------------------------------- fim da conexão
        Call Mostrar_dados_sub_grupo()
    End Sub

    Private Sub Mostrar_dados_sub_grupo()
        ' This tests the group flag `Altera_grupo`, not `Altera_subgrupo`, so the subgroup code
        ' box is refilled only while a group is in edit mode.
        If Altera_grupo = 1 Then Txt_Codigo_subgrupo.Text = sgp_codigo
        Txt_nome_subgrupo.Text = spg_nome
        Txt_Nome_grupo.Text = Txt_nome.Text
    End Sub

    ''' <summary>
    ''' Uses the same scheme as `Txt_Codigo_Leave`. After the lookup, `spg_gp_codigo` is nonzero
    ''' only if a row was found, and that decides between edit and insert mode.
    ''' </summary>
    Private Sub Txt_Codigo_subgrupo_Leave(sender As Object, e As EventArgs) Handles Txt_Codigo_subgrupo.Leave
        If Txt_Codigo_subgrupo.Text = "0" Then
            Txt_Codigo_subgrupo.Text = "0"
        End If
        sgp_codigo = 0
        spg_gp_codigo = 0
        BtnEditar_subgrupo.Enabled = True
        BtnDeletar_subgrupo.Enabled = True
        Try
            sgp_codigo = CInt(Txt_Codigo_subgrupo.Text)
            Call Mostrar_dados_esprcifica_sub_grupo()
        Catch ex As Exception
        End Try

        ' Example: typing 5 when subgroup 5 belongs to another group makes the lookup reset
        ' `spg_gp_codigo` to 0, so the box is cleared and the next save inserts a new subgroup.
        If spg_gp_codigo = 0 Then
            Txt_Codigo_subgrupo.Text = Nothing
            Altera_subgrupo = 0
        Else
            Altera_subgrupo = 1

        End If
    End Sub

    ''' <summary>
    ''' A header click (row -1) is ignored. Column 0 holds the subgroup code.
    ''' </summary>
    Private Sub Dgv_subgrupo_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv_subgrupo.CellClick
        If e.RowIndex = -1 Then Exit Sub
        sgp_codigo = 0
        BtnEditar_subgrupo.Enabled = True
        BtnDeletar_subgrupo.Enabled = True
        sgp_codigo = CInt(CStr(Dgv_subgrupo.Rows(e.RowIndex).Cells(0).Value))
        Altera_subgrupo = 1
        Call Mostrar_dados_esprcifica_sub_grupo()
    End Sub

    ''' <summary>
    ''' The DELETE uses `sgp_codigo` and `spg_gp_codigo` from the last subgroup lookup, not the text
    ''' boxes. After it, the group is reloaded through `Txt_Codigo_Leave` and the subgroup editor is
    ''' reset.
    ''' </summary>
    Private Sub BtnDeletar_subgrupo_Click(sender As Object, e As EventArgs) Handles BtnDeletar_subgrupo.Click
        If Trim(Txt_Codigo_subgrupo.Text) = Nothing Or Txt_Codigo_subgrupo.Text = "0" Then
            MsgBox("Código não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            Txt_Codigo_subgrupo.Focus()
            Exit Sub
        Else
            Dim msgcaixa As String = "Excluir o sub-grupo : " & Txt_nome_subgrupo.Text & "-" & Txt_Codigo_subgrupo.Text & " do grupo  " & Txt_nome.Text & "-" & Txt_Codigo.Text & " Tem Certeza?"
            ' Same 32 + 4 = 36 Yes/No question style as the group delete.
            Dim tipo As String = vbQuestion + vbYesNo
            Dim result As Short = MsgBox(msgcaixa, CInt(tipo))
            Select Case result
                Case vbNo
                    Exit Sub
            End Select
            ''------------------------------------------------------------------------------
            gr_codigo = Txt_Codigo.Text
            '------------------------------------------------------------- começanco conexão
            Dim comm As MySqlCommand = connection.CreateCommand
            Dim dr As MySqlDataReader = Nothing
            connection.Close()
            connection.Open()
            comm.CommandText = "delete from subgrupo_produtos where sgp_codigo=" & sgp_codigo & " AND spg_gp_codigo=" & spg_gp_codigo & ""
            Try
                dr = comm.ExecuteReader
            Catch ex As MySqlException
                MsgBox("Error: " & ex.ToString)
                Exit Sub
            End Try
            connection.Close()
            connection.Open()
            comm.Dispose()
            comm = Nothing
            '--------------------------------------------------------------------------- fim da conexão 
            Try
                Dgv_subgrupo.Rows.Clear()
            Catch ex As Exception
            End Try
            Call Txt_Codigo_Leave(sender, e)
            Call BtnNovo_subgrupo_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Context-menu entry that runs the group delete.
    ''' </summary>
    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        Call BtnDeletar_Click(sender, e)

    End Sub

    ''' <summary>
    ''' A right-click loads the clicked group, then moves the current cell there so the context menu
    ''' acts on that row. On the column header, Rows(-1) throws and the empty Catch ends the
    ''' handler. On the row header the group is loaded, but the current cell is left as it was.
    ''' </summary>
    Private Sub Dgv_Grupos_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_Grupos.CellMouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Txt_Codigo.Text = Dgv_Grupos.Rows(e.RowIndex).Cells(0).Value
                'codigo do grupo principal
                Call Txt_Codigo_Leave(sender, e)
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                Dgv_Grupos.CurrentCell = Dgv_Grupos(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Any open instance is closed before the form is shown modally.
    ''' </summary>
    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        Frm_Bloqueo.Close()
        Frm_Bloqueo.ShowDialog()
    End Sub

    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same right-click scheme as the group grid, applied to the subgroup code box and lookup.
    ''' </summary>
    Private Sub Dgv_subgrupo_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_subgrupo.CellMouseUp
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Txt_Codigo_subgrupo.Text = Dgv_subgrupo.Rows(e.RowIndex).Cells(0).Value
                Call Txt_Codigo_subgrupo_Leave(sender, e)
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
                Dgv_subgrupo.CurrentCell = Dgv_subgrupo(e.ColumnIndex, e.RowIndex)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Context-menu entry that runs the subgroup delete.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Call BtnDeletar_subgrupo_Click(sender, e)
    End Sub

    Private Sub Btn_Bar_Click(sender As Object, e As EventArgs) Handles Btn_Bar.Click
        Call Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmVendasBar.Dispose()
        FrmVendasBar.Close()
        Frm_espera.Close()
        ' Disposing the default instance before ShowDialog makes the next reference create a new
        ' one, so the target screen opens fresh; this screen and its local connections are closed
        ' first.
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVendasBar.ShowDialog()))
    End Sub

    Private Sub Btn_Produtos_Click(sender As Object, e As EventArgs) Handles Btn_Produtos.Click
        Call Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        FrmProdutos.Dispose()
        FrmProdutos.Close()
        Frm_espera.Close()
        ' BeginInvoke queues the ShowDialog on the menu form, so it runs after this handler
        ' returns and this form has closed, not nested inside it.
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmProdutos.ShowDialog()))
    End Sub

    Private Sub Btn_controle_estoque_Click(sender As Object, e As EventArgs) Handles Btn_controle_estoque.Click
        Call Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        Frm_Controle_Estoque.Dispose()
        Frm_Controle_Estoque.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() Frm_Controle_Estoque.ShowDialog()))
    End Sub

    ''' <summary>
    ''' The subgroup controls are usable only while a group code is present. Blanking the code also
    ''' unbinds and empties the subgroup grid, so subgroups from an earlier group are not left on
    ''' screen.
    ''' </summary>
    Private Sub Txt_Codigo_TextChanged(sender As Object, e As EventArgs) Handles Txt_Codigo.TextChanged
        If Trim(Txt_Codigo.Text) = Nothing Then
            Txt_nome.Text = Nothing
            Txt_Nome_grupo.Text = Nothing
            BtnEditar_subgrupo.Enabled = False
            Panel_subgrupo.Enabled = False
            Panel_nome_subgrupo.Enabled = False
            Panel_nome_grupo.Enabled = False
            Panel_subgrupos.Enabled = False
            BtnNovo_subgrupo.Enabled = False
            Dgv_subgrupo.DataSource = Nothing
            Dgv_subgrupo.Rows.Clear()
        Else
            BtnEditar_subgrupo.Enabled = True
            Panel_subgrupo.Enabled = True
            Panel_nome_subgrupo.Enabled = True
            Panel_nome_grupo.Enabled = True
            Panel_subgrupos.Enabled = True
            BtnNovo_subgrupo.Enabled = True
        End If
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        Call Timers_desabilitados()
        Call FecharLocalConexoes()
        Me.Close()
        Frm_impressoras.Dispose()
        Frm_impressoras.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() Frm_impressoras.ShowDialog()))
    End Sub

    ''' <summary>
    ''' Checks the printer text as soon as the combo loses focus. Typed text like "Bar" splits into
    ''' one part and makes index 1 throw. Text like "Bar - x" fails the Integer conversion. Either
    ''' way the combo is cleared, so the save stores printer code 0.
    ''' </summary>
    Private Sub Cbo_gr_imp_codigo_Leave(sender As Object, e As EventArgs) Handles Cbo_gr_imp_codigo.Leave
        Try
            If Trim(Cbo_gr_imp_codigo.Text) <> Nothing Then
                Dim Array_imp() As String = Cbo_gr_imp_codigo.Text.Split("-")
                gr_imp_codigo = Array_imp(Math.Max(1, Array_imp.Length - 1))
            End If
        Catch ex As Exception
            MsgBox("Impressora inválida.", MsgBoxStyle.Information, "ERRO")
            Cbo_gr_imp_codigo.Text = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 1 makes the next subgroup save an UPDATE, 0 an INSERT. It is set by a subgroup grid click
    ''' and by a successful subgroup code lookup.
    ''' </summary>
    Dim Altera_subgrupo As Integer = 0
    ''' <summary>
    ''' Going by the queries, this holds the subgroup's own code (column `sgp_codigo`), while
    ''' `spg_gp_codigo` holds its parent group's code.
    ''' </summary>
    Dim sgp_codigo As Integer = 0     ' nota sgp_codigo e = a  spg_gp_codigo
    Dim spg_gp_codigo As Integer = 0
    Dim spg_nome As String = String.Empty

End Class
