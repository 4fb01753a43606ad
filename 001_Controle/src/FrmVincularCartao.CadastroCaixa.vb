' Manages cash registers ("caixa") and the cards linked to the open one, all through one shared
' MySQL connection and form-level fields such as cx_id, caixa_id, cx_data, cx_status and
' altera_caixa. A grid click loads a caixa into those fields and sets altera_caixa to 1, so the
' confirm button updates its status instead of inserting a new caixa. Before each command the
' connection is closed and reopened, which frees any reader still open from the previous query.
' Each delete first checks for dependent rows and refuses when one exists. After a change the
' handlers reload state from FrmMenuPrincipal, which holds the current caixa.
Imports MySql.Data.MySqlClient
Partial Public Class FrmVincularCartao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes a card from the current caixa (caixa_id). Only master users may do this, and the
    ''' card must have no movement rows in that caixa. The user must also confirm through a Yes/No
    ''' box.
    ''' </summary>
    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        If us_master = False Then
            MsgBox("Você não é autorizado")
            Exit Sub
        End If
        Dim PMG As String
        Dim RES As Short
        Dim COR As String
        ' A blank box and "0" are both treated as no card selected; the grids are still reloaded
        ' before returning.
        If Trim(TxtCartao.Text) = Nothing Or Trim(TxtCartao.Text) = "0" Then
            MsgBox("Por favor digite o numero do Cartão que quer eliminar ", MsgBoxStyle.Information, "ERRO")
            TxtCartao.Focus()
            LoadCaixaRecord()
            LoadCartaoRecord()
        Else
            PMG = "Excluir o Cartão : Nº " & TxtCartao.Text & " do Cliente: " & Txt_Cliente.Text & " Tem Certeza?"
            COR = 36 'vbYesNo + vbQuestion + vbDefaultButton2
            RES = MsgBox(PMG, COR)

            If (RES = vbNo) Then
                Exit Sub
            Else
                numero = TxtCartao.Text

                Dim command As MySqlCommand = connection.CreateCommand

                Dim reader As MySqlDataReader = Nothing

                ' Closing and reopening releases any reader left open by an earlier handler, since
                ' a connection cannot run a new command while a reader is still open on it.
                connection.Close()
                connection.Open()
                ' The join finds rows only when the card has at least one movimento row in this
                ' caixa that matches a material. A card with movements whose material code has no
                ' match would therefore pass this check.
                command.CommandText = "select * from cartao,movimento,material where ca_numero = mo_cartao and 
                                mo_codmat = ma_codmat and ca_numero = @numero and mo_cx_id = " & caixa_id & ";"
                command.Parameters.AddWithValue("@numero", numero)

                Try
                    reader = command.ExecuteReader()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Sala Exemplo",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                ' Any matching row blocks the delete. The numero reassignment just stores the same
                ' card number read back from the row.
                If (reader.Read()) Then
                    If Not IsDBNull(reader("ca_numero")) Then
                        numero = CStr(reader("ca_numero"))
                    End If
                    MsgBox("Cartão/Cliente possui despesas", MsgBoxStyle.Information, "ERRO")
                    LoadCaixaRecord()
                    LoadCartaoRecord()
                Else
                    ' Reopening closes the select's reader before the delete runs on the same
                    ' command object.
                    connection.Close()
                    connection.Open()
                    ' The same command is reused, so the @numero parameter added for the select
                    ' still binds here. Only the text changes.
                    command.CommandText = "delete FROM cartao where ca_numero = @numero and ca_cx_id = " & caixa_id & ";"

                    Try
                        ' If the delete fails, the error is shown but the refresh below still
                        ' runs.
                        reader = command.ExecuteReader()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Sala Exemplo",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    connection.Close()
                    busca_cartao_todos()
                    TxtCartao.Text = Nothing
                    Txt_Cliente.Text = Nothing
                    TxtCartao.Focus()
                    LoadCaixaRecord()
                    LoadCartaoRecord()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the caixa shown in the editor. When altera_caixa is 1, a grid row was loaded and only
    ''' its status is updated. Otherwise a new caixa is inserted for the picked date. In both paths
    ''' a new or reopened caixa is refused while any caixa has status 'A'. On success the form and
    ''' the main menu are refreshed.
    ''' </summary>
    Private Sub bt_confirmar_3_Click(sender As Object, e As EventArgs) Handles bt_confirmar_3.Click
        Dim command As MySqlCommand = connection.CreateCommand

        Dim reader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()

        ' cx_data keeps the dd-MM-yyyy text for display, and the separate parts are rejoined below
        ' as yyyy-MM-dd for the database.
        cx_data = fr_cx_data_3.Value.ToString("dd-MM-yyyy")
        cx_dia = fr_cx_data_3.Value.ToString("dd")
        cx_mes = fr_cx_data_3.Value.ToString("MM")
        cx_ano = fr_cx_data_3.Value.ToString("yyyy")
        ' A checked box means close, so status "F". Unchecked means open, "A". The buttons are
        ' switched for the new state before any database work, so a later failure leaves them in
        ' that state.
        If fr_cx_status_3.Checked = True Then
            cx_status = "F"
            fr_cx_status_3.Checked = False
            fr_cx_status_3.Text = Nothing
            fr_cx_status_3.ForeColor = Color.Black
            fr_cx_status_3.Enabled = False
            bt_excluir_3.Enabled = True
            bt_confirmar_3.Enabled = False
        Else
            cx_status = "A"
            fr_cx_status_3.Checked = False
            fr_cx_status_3.Text = "Fechar"
            fr_cx_status_3.ForeColor = Color.Green
            fr_cx_status_3.Enabled = True
            bt_excluir_3.Enabled = False
            bt_confirmar_3.Enabled = True
        End If
        ' Set by the grid click handlers only after the caixa row was actually read; BtnNovo_Click
        ' and successful saves reset it to 0.
        If altera_caixa = 1 Then
            If cx_status = "A" Then
                connection.Close()
                connection.Open()
                ' The count covers all caixas, not just this one. Any result above 0 stops the
                ' reopen and reloads the form.
                command.CommandText = "SELECT count(cx_id) as cx_aberto from caixa where cx_status = 'A';"
                Try
                    reader = command.ExecuteReader()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Sala Exemplo",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If (reader.Read()) Then
                    If Not IsDBNull(reader("cx_aberto")) Then
                        cx_caixas = CStr(reader("cx_aberto"))
                    End If
                    If cx_caixas > 0 Then
                        fr_cx_data_3.Enabled = True
                        fr_cx_status_3.Text = Nothing
                        fr_cx_status_3.Enabled = False
                        bt_excluir_3.Enabled = False
                        MsgBox("Já existe um caixa aberto. Favor fechá-lo para abrir um novo caixa.", MsgBoxStyle.Information)
                        FrmVincularCartao_Load(sender, e)
                        Exit Sub
                    End If

                End If
            End If
            connection.Close()
            connection.Open()
            Try
                ' The status is written for cx_id, the caixa last loaded from the grid.
                command.CommandText = "update caixa set cx_status = '" & cx_status & "' where cx_id = " & cx_id
                Try
                    reader = command.ExecuteReader()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Sala Exemplo",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                ' Reopening a caixa also makes it the current one for card operations, through
                ' caixa_id.
                If cx_status = "A" Then
                    caixa_id = cx_id
                    MsgBox("Caixa Aberto - Numero:" & caixa_id & " Dia: " & cx_data, MsgBoxStyle.Information)
                    Nome_tela = "Caixa Aberto - Numero:" & caixa_id & " Dia: " & cx_data
                    busca_caixa_todos()
                    altera_caixa = 0
                    LoadCaixaRecord()
                End If
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "Sala Exemplo",
                                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                LoadCaixaRecord()
                LoadCartaoRecord()
                Exit Sub
            Finally

            End Try
        Else
            ' New-caixa path: a new caixa is allowed only when no caixa has status 'A'.
            connection.Close()
            connection.Open()
            command.CommandText = "SELECT count(cx_id) as cx_aberto from caixa where cx_status = 'A';"
            Try
                reader = command.ExecuteReader()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Sala Exemplo",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            If (reader.Read()) Then
                If Not IsDBNull(reader("cx_aberto")) Then
                    cx_caixas = CStr(reader("cx_aberto"))
                End If
                If cx_caixas > 0 Then
                    fr_cx_data_3.Enabled = True
                    fr_cx_status_3.Text = Nothing
                    fr_cx_status_3.Enabled = False
                    bt_excluir_3.Enabled = False
                    MsgBox("Já existe um caixa aberto. Favor fechá-lo para abrir um novo caixa.", MsgBoxStyle.Information)
                    FrmVincularCartao_Load(sender, e)
                    Exit Sub
                End If

            End If
            connection.Close()
            connection.Open()
            ' Clients are copied into the new caixa only when that option is set to 1 on
            ' FrmAccessoSist, and only after the insert succeeds.
            command.CommandText = "INSERT INTO caixa (cx_data,cx_status) VALUES ('" & cx_ano & "-" & cx_mes & "-" & cx_dia & "','" & cx_status & "');"
            Try
                reader = command.ExecuteReader()
                If FrmAccessoSist.e_trazer_cliente_com_cartao = 1 Then
                    CadastrarTodosClienteNovoCaixa()
                End If
            Catch ex As MySqlException
                fr_cx_data_3.Enabled = True
                fr_cx_status_3.Text = Nothing
                fr_cx_status_3.Enabled = False
                bt_excluir_3.Enabled = False
                MsgBox("Já existe um caixa para a data informada.", MsgBoxStyle.Information)
                Exit Sub
            Finally
                FrmVincularCartao_Load(sender, e)
            End Try
        End If
        ' Reached only when the chosen path did not exit early. It refreshes the lists, resets
        ' altera_caixa and turns Timer1 on, so Timer1_Tick refreshes once more.
        connection.Close()
        busca_caixa_todos()
        altera_caixa = 0
        LoadCaixaRecord()
        LoadCartaoRecord()
        ' Timer2_Tick is called directly so the main menu updates its state now; the fields read
        ' back below come from it.
        FrmMenuPrincipal.Timer2_Tick(sender, e)
        FrmMenuPrincipal.Timer2.Enabled = True
        Timer1.Enabled = True

        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:.VINCULAR CARTÃO.:."

        ' The main menu's current caixa replaces what this form just edited. Its date is applied
        ' only when caixa_id is not 0, and a value the picker rejects is ignored.
        caixa_id = FrmMenuPrincipal.caixa_id
        cx_data = FrmMenuPrincipal.cx_data
        cx_status = FrmMenuPrincipal.cx_status
        If caixa_id <> 0 Then
            Fr_cx_id_3.Text = caixa_id
            Try
                fr_cx_data_3.Value = cx_data
            Catch ex As Exception

            End Try

        End If
        Format_Rows_Estado()
        ' With no caixa id shown, the confirm button stays usable for a new caixa.
        If Trim(Fr_cx_id_3.Text) = Nothing Then
            bt_confirmar_3.Enabled = True
        End If
        ProxNumCartao()
    End Sub


    ''' <summary>
    ''' Puts the editor in new-caixa mode. altera_caixa 0 sends the next confirm to the insert
    ''' branch, and the status box stays disabled because a new caixa is created open or closed only
    ''' through its checked state.
    ''' </summary>
    Private Sub BtnNovo_Click(sender As Object, e As EventArgs) Handles BtnNovo.Click
        altera_caixa = 0
        Fr_cx_id_3.Text = Nothing
        fr_cx_data_3.Value = Now
        fr_cx_data_3.Enabled = True
        fr_cx_status_3.Checked = False
        fr_cx_status_3.Text = Nothing
        fr_cx_status_3.Enabled = False
        bt_excluir_3.Enabled = False
        bt_confirmar_3.Enabled = True
    End Sub

    ''' <summary>
    ''' Deletes the caixa shown in the id box. It must have no movimento rows and no cartao rows,
    ''' and the user must confirm.
    ''' </summary>
    Private Sub bt_excluir_3_Click(sender As Object, e As EventArgs) Handles bt_excluir_3.Click
        If (Trim(Fr_cx_id_3.Text) = Nothing Or Trim(Fr_cx_id_3.Text) = "0") Then
            MsgBox("Por favor selecionado o caixa id que quer eliminar ", MsgBoxStyle.Information, "ERRO")
            FrmVincularCartao_Load(sender, e)
            TxtCartao.Focus()
        Else

            cx_id = CInt(Fr_cx_id_3.Text)
            Dim PMG As String
            Dim RES As Short
            Dim COR As String

            Dim command As MySqlCommand = connection.CreateCommand

            Dim reader As MySqlDataReader = Nothing
            connection.Close()
            connection.Open()
            ' One movimento row for this caixa is enough to block the delete. Columns are selected
            ' only to test whether a row exists.
            command.CommandText = "SELECT mo_cartao,mo_status,cx_id FROM movimento,caixa where mo_cx_id = cx_id  and cx_id = " & cx_id & ";"
            Try
                reader = command.ExecuteReader()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Sala Exemplo",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            If (reader.Read()) Then
                MsgBox("Caixa possui movimentos. " & vbLf & "Não pode ser deletado.", MsgBoxStyle.Information, "ERRO")
                LoadCaixaRecord()
                LoadCartaoRecord()
                Return
            Else
                connection.Close()
                connection.Open()
                ' Linked cards also block the delete, even when they have no movements.
                command.CommandText = "SELECT ca_cx_id FROM cartao WHERE ca_cx_id=" & cx_id & ";"
                Try
                    reader = command.ExecuteReader()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Sala Exemplo",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try

                If (reader.Read()) Then
                    MsgBox("Caixa possui cliente. " & vbLf & "Não pode ser deletado.", MsgBoxStyle.Information, "ERRO")
                    LoadCaixaRecord()
                    LoadCartaoRecord()
                    Return
                End If
                ' The connection is closed before the confirmation box, so it is not held open
                ' while the user decides.
                connection.Close()
                PMG = "Excluir o Caixa : Nº " & Fr_cx_id_3.Text & " do dia: " & fr_cx_data_3.Value & " Tem Certeza?"
                COR = 36 'vbYesNo + vbQuestion + vbDefaultButton2
                RES = MsgBox(PMG, COR)

                If (RES = vbNo) Then
                    Exit Sub
                Else
                    connection.Open()
                    command.CommandText = "delete FROM caixa where cx_id = " & cx_id & ";"
                    Try
                        reader = command.ExecuteReader()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "Sala Exemplo",
                                                      MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                    connection.Close()
                    FrmVincularCartao_Load(sender, e)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked caixa into the shared fields and the editor, and sets the buttons from its
    ''' status. It does not change the current caixa.
    ''' </summary>
    Private Sub DgvCaixa_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvCaixa.CellClick

        fr_cx_data_3.Enabled = False
        Fr_cx_id_3.Text = Nothing
        Try
            ' A header click gives RowIndex -1, and an empty cell fails the conversion. Either one
            ' leaves silently, with the date picker already disabled and the id box cleared.
            cx_id = CInt(CStr(DgvCaixa.Rows(e.RowIndex).Cells(0).Value))
        Catch ex As Exception

            Exit Sub
        End Try
        Dim command As MySqlCommand = connection.CreateCommand

        Dim reader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        altera_caixa = 0
        command.CommandText = Nothing
        command.CommandText = "SELECT * FROM caixa where cx_id = " & cx_id & ";"
        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sala Exemplo",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection.Close()
            Exit Sub
        End Try
        ' When no row is found, altera_caixa stays 0 and cx_data/cx_status keep their earlier
        ' values, so the editor shows the clicked id with the previous caixa's date and status.
        If (reader.Read()) Then
            If Not IsDBNull(reader("cx_id")) Then
                cx_id = CStr(reader("cx_id"))
            End If
            If Not IsDBNull(reader("cx_data")) Then
                cx_data = CStr(reader("cx_data"))
            End If
            If Not IsDBNull(reader("cx_status")) Then
                cx_status = CStr(reader("cx_status"))
            End If

            altera_caixa = 1
        End If
        Fr_cx_id_3.Text = cx_id
        Try
            fr_cx_data_3.Value = cx_data
        Catch ex As Exception

        End Try
        If cx_status = "A" Then
            fr_cx_status_3.Checked = False
            fr_cx_status_3.Checked = False
        Else
            fr_cx_status_3.Checked = True
            fr_cx_status_3.Checked = False
        End If
        connection.Close()
        ' "F": closed caixa, which may only be deleted. "A": open caixa, with a red "Fechar" box
        ' to close it through confirm. Any other value is treated as an unsaved caixa.
        If cx_status = "F" Then
            fr_cx_status_3.Checked = True
            fr_cx_status_3.Text = Nothing
            fr_cx_status_3.ForeColor = Color.Black
            fr_cx_status_3.Enabled = False
            bt_excluir_3.Enabled = True
            bt_confirmar_3.Enabled = False
        ElseIf cx_status = "A" Then
            fr_cx_status_3.Checked = False
            fr_cx_status_3.Text = "Fechar"
            fr_cx_status_3.ForeColor = Color.Red
            fr_cx_status_3.Enabled = True
            bt_excluir_3.Enabled = False
            bt_confirmar_3.Enabled = True
        Else
            fr_cx_status_3.Checked = False
            fr_cx_status_3.Text = Nothing
            fr_cx_status_3.ForeColor = Color.Black
            fr_cx_status_3.Enabled = False
            bt_excluir_3.Enabled = False
            bt_confirmar_3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs once per enable, because both branches turn Timer1 off. It syncs with the main menu's
    ''' current caixa and reloads the lists and grids.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        caixa_id = FrmMenuPrincipal.caixa_id
        ' The exact message text set by FrmMenuPrincipal marks the no-open-caixa state. In that
        ' state card entry is cleared and disabled, and the card grid is emptied.
        If FrmMenuPrincipal.Nome_tela = "ERRO 101: Não existe caixa aberto" Then
            DgvCartao.DataSource = Nothing
            TxtCartao.Enabled = False
            Txt_Cliente.Enabled = False
            TxtCartao.Text = Nothing
            Txt_Cliente.Text = Nothing
            altera_caixa = 0
            LoadCaixaRecord()
            LoadCartaoRecord()
            Timer1.Enabled = False
        Else
            busca_caixa_todos()
            busca_cartao_todos()
            TxtCartao.Enabled = True
            Txt_Cliente.Enabled = True
            altera_caixa = 0
            busca_cliente_todos()
            LoadCaixaRecord()
            LoadCartaoRecord()
            Format_Rows_Estado()
            Timer1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Makes the double-clicked caixa the current one. It writes the id to FrmMenuPrincipal, runs
    ''' the switch routines, and then shows whatever caixa the main menu reports.
    ''' </summary>
    Private Sub DgvCaixa_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvCaixa.CellDoubleClick

        fr_cx_data_3.Enabled = False
        Try
            cx_id = CInt(CStr(DgvCaixa.Rows(e.RowIndex).Cells(0).Value))
        Catch ex As Exception

            Exit Sub
        End Try
        Dim command As MySqlCommand = connection.CreateCommand

        Dim reader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        altera_caixa = 0
        command.CommandText = "SELECT * FROM caixa where cx_id = " & cx_id & ";"
        Try
            reader = command.ExecuteReader()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Sala Exemplo",
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection.Close()
            Exit Sub
        End Try
        If (reader.Read()) Then
            If Not IsDBNull(reader("cx_id")) Then
                cx_id = CStr(reader("cx_id"))
            End If
            If Not IsDBNull(reader("cx_data")) Then
                cx_data = CStr(reader("cx_data"))
            End If
            If Not IsDBNull(reader("cx_status")) Then
                cx_status = CStr(reader("cx_status"))
            End If

            altera_caixa = 1
            ' The main menu's current caixa changes only when the row was found; otherwise it
            ' keeps its previous id.
            FrmMenuPrincipal.caixa_id = cx_id
        End If
        caixa_id = cx_id
        connection.Close()
        ' troca_caixa_11 and Button4_Click run with caixa_id already set to the clicked id.
        troca_caixa_11()
        Button4_Click(sender, e)

        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:.VINCULAR CARTÃO.:."

        ' The values are read back from FrmMenuPrincipal after the switch, so the editor reflects
        ' the main menu's view rather than the row read above.
        caixa_id = FrmMenuPrincipal.caixa_id
        cx_data = FrmMenuPrincipal.cx_data
        cx_status = FrmMenuPrincipal.cx_status
        If caixa_id <> 0 Then
            Try
                Fr_cx_id_3.Text = caixa_id
            Catch ex As Exception

            End Try
        End If

        ' "0" is skipped, and any other value the picker rejects is ignored, leaving its previous
        ' date.
        If cx_data <> "0" Then
            Try
                fr_cx_data_3.Value = cx_data
            Catch ex As Exception

            End Try

        End If
        ' Same status-to-controls mapping as in DgvCaixa_CellClick, here applied to the status the
        ' main menu reports.
        If cx_status = "F" Then
            fr_cx_status_3.Checked = True
            fr_cx_status_3.Text = Nothing
            fr_cx_status_3.ForeColor = Color.Black
            fr_cx_status_3.Enabled = False
            bt_excluir_3.Enabled = True
            bt_confirmar_3.Enabled = False
        ElseIf cx_status = "A" Then
            fr_cx_status_3.Checked = False
            fr_cx_status_3.Text = "Fechar"
            fr_cx_status_3.ForeColor = Color.Red
            fr_cx_status_3.Enabled = True
            bt_excluir_3.Enabled = False
            bt_confirmar_3.Enabled = True
        Else
            fr_cx_status_3.Checked = False
            fr_cx_status_3.Text = Nothing
            fr_cx_status_3.ForeColor = Color.Black
            fr_cx_status_3.Enabled = False
            bt_excluir_3.Enabled = False
            bt_confirmar_3.Enabled = True
        End If

        Format_Rows_Estado()
    End Sub


End Class
