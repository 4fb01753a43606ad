' Holds the top-menu shortcut buttons and the merging of one tournament's players into another.
' Each shortcut stops timers, closes this form and queues the target form's ShowDialog on
' FrmMenuPrincipal. A merge starts in DataGridView18_CellEndEdit and moves through
' Inclui_juntar_torneio and Buscar_jogadores_torneio_juntado to
' Vincular_cartoes_jogadores_torneio_juntado for each source chip row. These methods pass data
' through class fields (torneio_id, ju_torneio_id_id, ju_nome, the cpf, chip, card and caixa
' fields), so each one depends on the fields the previous one set.
Imports MySql.Data.MySqlClient
Partial Public Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

#Region "Menu superior"
    ''' <summary>
    ''' Every shortcut button follows the same steps: stop this form's timers, close its
    ''' connections, close this form, then dispose the target's default instance. Because that
    ''' instance was disposed, ShowDialog opens a fresh copy of the target form.
    ''' </summary>
    Private Sub Btn_Cliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cliente.Click

        ' Timers are stopped before the connections close, so no timer tick runs against a closed
        ' connection or a closing form.
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmClientes.Dispose()
        FrmClientes.Close()
        Frm_espera.Close()
        'inicia uma nova janela 
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmClientes.ShowDialog()))

    End Sub
    Private Sub Btn_Produtos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Produtos.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmProdutos.Dispose()
        FrmProdutos.Close()
        Frm_espera.Close()
        ' BeginInvoke posts ShowDialog to the main menu's message queue, so the new dialog opens
        ' only after this handler returns and this form has finished closing.
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmProdutos.ShowDialog()))

    End Sub

    Private Sub Btn_Vincular_cartao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Vincular_cartao.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmVincularCartao.Dispose()
        FrmVincularCartao.Close()
        Try
            ' The form is first sized to the primary monitor. It is then maximized at (0,0) on the
            ' first entry of Screen.AllScreens. Both the Try path and the Catch path end maximized
            ' at (0,0).
            FrmVincularCartao.Size = System.Windows.Forms.SystemInformation.PrimaryMonitorSize

            FrmVincularCartao.WindowState = FormWindowState.Normal

            FrmVincularCartao.Location = New Point(0, 0)

            FrmVincularCartao.FormBorderStyle = FormBorderStyle.Fixed3D

            ' Torna a barra visível
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))
            ' AllScreens(0) is the first screen in the array. Its Bounds.Location is set and then
            ' overwritten by (0,0) two lines later.
            Dim working As Screen = Screen.AllScreens(0)

            FrmVincularCartao.StartPosition = FormStartPosition.Manual

            FrmVincularCartao.Location = working.Bounds.Location + New Point(0, 0)

            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)

        Catch ex As Exception

            ' If any sizing step throws, this fallback still maximizes the form at the origin
            ' before it is shown.
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)

        End Try
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVincularCartao.ShowDialog()))

    End Sub
    Private Sub Btn_Bar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Bar.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmVendasBar.Dispose()
        FrmVendasBar.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVendasBar.ShowDialog()))

    End Sub

    Private Sub Btn_torneios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_torneios.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmTorneio.Dispose()
        FrmTorneio.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmTorneio.ShowDialog()))

    End Sub
    Private Sub Btn_Cartaoes_abertos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cartaoes_abertos.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmFechamento.Dispose()
        FrmFechamento.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFechamento.ShowDialog()))

    End Sub
    Private Sub Btn_ranking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ranking.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmRanking.Dispose()
        FrmRanking.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRanking.ShowDialog()))


    End Sub
    Private Sub Btn_Fichas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Fichas.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmFicha.Dispose()
        FrmFicha.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFicha.ShowDialog()))


    End Sub
    Private Sub Btn_Relatorios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Relatorios.Click

        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmRelatorios.Dispose()
        FrmRelatorios.Close()
        Frm_espera.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRelatorios.ShowDialog()))

    End Sub

#End Region
    ''' <summary>
    ''' Handles a tournament code typed into the merge grid. The cell is read as "name-id", split on
    ''' "-", and the id is the last piece. The merge goes ahead only after three things: the link
    ''' is new, the target is chosen in Fr_torneio_10, and the user confirms.
    ''' </summary>
    Private Sub DataGridView18_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView18.CellEndEdit

        Dim Verifica_ju_torneio_id_id As Integer
        Dim torneio_id As Integer

        Dim cmd2 As MySqlCommand = connection1.CreateCommand
        Dim reader2 As MySqlDataReader = Nothing
        Dim RowS, ColS As Integer
        Dim cmd_Torneio As MySqlCommand
        Dim reader_Torneio As MySqlDataReader


        ' The row comes from CurrentCell, which is assumed to still be the row whose edit just
        ' ended.
        RowS = DataGridView18.CurrentCell.RowIndex
        ColS = DataGridView18.CurrentCell.ColumnIndex

        ' In VB, a string compared with Nothing by = is treated as "". So an empty cell or one
        ' with only spaces ends the handler.
        If Trim(Me.DataGridView18.Rows(RowS).Cells("Código").Value) = Nothing Then
            Exit Sub
        End If
        'N8 permite alterar
        If Trim(Fr_torneio_10.Text) = Nothing Then
            ' No merge is possible until a target tournament is chosen in Fr_torneio_10.
            Exit Sub
        End If
        'N8 permite alterar
        torneio_id = Split(Fr_torneio_10.Text, "-").Last()

        ' Example: "Liga-12" splits into "Liga" and "12", giving id 12 and name "Liga".
        ' "Copa-Sul-7" gives id 7 and name "Copa". If the last piece is not numeric, the
        ' conversion to Integer throws.
        ju_torneio_id_id = Split(Me.DataGridView18.Rows(RowS).Cells("Código").Value, "-").Last()
        ju_nome = Split(Me.DataGridView18.Rows(RowS).Cells("Código").Value, "-")(0)

        ' Close then Open gives connection1 a fresh open state with no reader still attached from
        ' an earlier query.
        connection1.Close()
        connection1.Open()

        cmd2.CommandText = Nothing
        ' Finds an existing link between this target and this source tournament.
        cmd2.CommandText = "SELECT * FROM juntar_torneio WHERE ju_torneio_id=" & torneio_id & " and ju_torneio_id_id=" & ju_torneio_id_id & ""


        Try

            reader2 = cmd2.ExecuteReader()

        Catch myerror As Exception

            MsgBox(myerror.Message)
            Exit Sub

        End Try

        If reader2.Read Then

            If Not IsDBNull(reader2("ju_torneio_id_id")) Then
                Verifica_ju_torneio_id_id = reader2("ju_torneio_id_id")
            End If


            ' A found row already has the same source id, so this is a duplicate. If the column is
            ' NULL, Verifica_ju_torneio_id_id stays 0 and the duplicate is reported only for
            ' source id 0.
            If Verifica_ju_torneio_id_id = ju_torneio_id_id Then
                MsgBox("O torneio   " & ju_torneio_id_id & "  já está vínculado como torneio   " & torneio_id, MsgBoxStyle.Exclamation, "ERRO")
                connection.Close()
                connection1.Close()
                Try
                    ' The grid's new-row placeholder cannot be removed. The Try ignores any other
                    ' removal failure.
                    If Not Me.DataGridView18.CurrentRow.IsNewRow Then
                        Me.DataGridView18.Rows.Remove(Me.DataGridView18.CurrentRow)
                    End If
                Catch ex As Exception

                End Try

                Exit Sub
            End If
        End If



        connection1.Close()

        ' connection, not connection1, is used here. connection1 was closed just above while its
        ' reader was still open.
        cmd_Torneio = connection.CreateCommand
        reader_Torneio = Nothing
        connection.Close()
        connection.Open()
        cmd_Torneio.CommandText = "select tr_nome from torneio where tr_id = " & torneio_id

        Try
            reader_Torneio = cmd_Torneio.ExecuteReader()
        Catch myerror As Exception

            MsgBox(myerror.Message)
            Exit Sub

        End Try

        ' ju_nome takes the tr_nome of the tournament whose tr_id is torneio_id. It becomes
        ' Nothing when that tournament does not exist.
        If reader_Torneio.Read Then
            If Not IsDBNull(reader_Torneio("tr_nome")) Then
                ju_nome = reader_Torneio("tr_nome")
            End If
        Else


            ju_nome = Nothing

        End If

        ' The code cell is locked before the prompt. If the user cancels, the row is removed. If
        ' the user accepts, the row's code cannot be edited again.
        Me.DataGridView18.Rows(RowS).Cells("Código").ReadOnly = True
        connection.Close()
        Dim torneio_id1 As Integer
        Dim nome As String
        Dim msg_importar As String
        Dim Estilo As String
        Dim Resultado As Int16

        ' Example: "Final-3" gives torneio_id1 = 3 and nome = "Final" for the prompt text.
        torneio_id1 = Split(Fr_torneio_10.Text, "-").Last()
        nome = Split(Fr_torneio_10.Text, "-")(0)

        msg_importar = "Deseja importar todos jogadores classificados do Torneio: " & ju_torneio_id_id & "-" & ju_nome & " com suas respectivas quantidades de fichas para o torneio" & torneio_id1 & "-" & nome & " ?"
        Estilo = 36

        Resultado = MsgBox(msg_importar, Estilo)

        ' Only a vbNo answer cancels and removes the row. Any other answer goes on to the insert.
        If Resultado = vbNo Then

            Try
                If Not Me.DataGridView18.CurrentRow.IsNewRow Then
                    Me.DataGridView18.Rows.Remove(Me.DataGridView18.CurrentRow)
                End If
            Catch ex As Exception

            End Try
            Exit Sub
        End If


        ' Inclui_juntar_torneio takes no arguments. It re-reads the current row and Fr_torneio_10
        ' itself.
        Inclui_juntar_torneio()


    End Sub
    Private Sub Inclui_juntar_torneio()


        Dim cmd_Inserir As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim RowS As Integer
        RowS = DataGridView18.CurrentCell.RowIndex

        ' This sets the class field torneio_id. The torneio_id in CellEndEdit was a local
        ' variable, so the field gets its value here.
        torneio_id = Split(Fr_torneio_10.Text, "-").Last()
        ju_torneio_id_id = Split(Me.DataGridView18.Rows(RowS).Cells("Código").Value, "-").Last()

        ' A source id of 0 or less skips both the link insert and the player transfer.
        If ju_torneio_id_id > 0 Then

            ' The name saved with the link comes from the row's second column, replacing the name
            ' set in CellEndEdit.
            ju_nome = Me.DataGridView18.Rows(RowS).Cells(1).Value

            connection.Close()
            connection.Open()

            ' The ids are already Integers when concatenated. Only the name goes through a
            ' parameter.
            cmd_Inserir.CommandText = "insert into juntar_torneio (ju_torneio_id,ju_torneio_id_id,ju_nome) values(" & torneio_id & "," & ju_torneio_id_id & ",@ju_nome)"
            cmd_Inserir.Parameters.AddWithValue("@ju_nome", ju_nome)
            Try
                reader = cmd_Inserir.ExecuteReader()
            Catch myerror As Exception

                MsgBox(myerror.Message)
                Exit Sub

            End Try
            ' Players are copied only after the link row was inserted. An insert error exits
            ' before this call.
            Buscar_jogadores_torneio_juntado()

        End If

        connection.Close()


    End Sub
    Private Sub Buscar_jogadores_torneio_juntado()
        ' These fields are reset once, not per row. A NULL column in a later row keeps the
        ' previous row's value.
        CaixaTornioPara_juntar = 0
        Cartao_torneio = 0
        Cpfjogadores_torneio_juntado = Nothing
        Qtd_ft_qtdfichasjogadores_torneio_juntado = 0
        Dim cmd2 As MySqlCommand = connection1.CreateCommand
        Dim reader2 As MySqlDataReader = Nothing
        connection1.Close()
        connection1.Open()

        cmd2.CommandText = Nothing
        ' Only source players with more than zero chips are carried into the target.
        cmd2.CommandText = "SELECT * FROM fichas_torneio WHERE ft_torneio_id=" & ju_torneio_id_id & " AND ft_qtdfichas>0 "


        Try

            reader2 = cmd2.ExecuteReader()

        Catch myerror As Exception

            MsgBox(myerror.Message)
            Exit Sub

        End Try
        Dim SaidaWhile As Integer

        SaidaWhile = 0

        ' SaidaWhile never changes. The loop ends only through Exit Sub when Read returns False.
        While SaidaWhile = 0
            If reader2.Read Then

                If Not IsDBNull(reader2("ft_cartao")) Then
                    Cartao_torneio = reader2("ft_cartao")

                End If
                If Not IsDBNull(reader2("ft_cpf")) Then
                    Cpfjogadores_torneio_juntado = reader2("ft_cpf")


                End If
                If Not IsDBNull(reader2("ft_qtdfichas")) Then
                    Qtd_ft_qtdfichasjogadores_torneio_juntado = reader2("ft_qtdfichas")


                End If
                If Not IsDBNull(reader2("ft_cx_id")) Then
                    CaixaTornioPara_juntar = reader2("ft_cx_id")


                End If

                ' Order matters: both calls read the cpf, card, chip and caixa fields just filled
                ' from this row.
                Vincular_cartoes_jogadores_torneio_juntado()
                Gravar_a_entrada_do_Cpfjogadores_torneio_juntado()

            Else

                Exit Sub

            End If
        End While

    End Sub
    Private Sub Vincular_cartoes_jogadores_torneio_juntado()
        Dim cmd_Vincular_cartao As MySqlCommand = connection.CreateCommand
        ' The @cpf parameter is added once. Every later CommandText on this command reuses it.
        cmd_Vincular_cartao.Parameters.AddWithValue("@cpf", Cpfjogadores_torneio_juntado)


        torneio_id = Split(Fr_torneio_10.Text, "-").Last()
        connection.Close()
        connection.Open()

        ' Looks for a card with this cpf on the current caixa (FrmMenuPrincipal.caixa_id). A match
        ' means the player already has a card here.
        cmd_Vincular_cartao.CommandText = "Select ca_cpf from cartao where ca_cx_id = " & FrmMenuPrincipal.caixa_id & " AND ca_cpf=@cpf "
        Dim reader As MySqlDataReader
        Dim Jogadores_cartao, Jogadores_cartao_procurando As String
        Dim Qtd_fichas_torneio As Integer


        Jogadores_cartao_procurando = Nothing

        Try
            reader = cmd_Vincular_cartao.ExecuteReader()
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Exit Sub
        End Try

        If reader.Read Then

            If Not IsDBNull(reader("ca_cpf")) Then

                Jogadores_cartao_procurando = reader("ca_cpf")

            End If

        End If
        'dados agora e mesma quantidade de fichas e cartao do jogador
        connection.Close()
        ' A match leads to merging chips into the target. No match leads to creating a new card
        ' and a new chip row.
        If Jogadores_cartao_procurando = Cpfjogadores_torneio_juntado Then
            connection.Close()
            connection.Open()
            ' Builds a display name: "nickname-name" when cl_apelido is not empty, otherwise just
            ' cl_nome.
            cmd_Vincular_cartao.CommandText = "Select if((cl_apelido <> ''),concat (cl_apelido,'-',cl_nome) ,cl_nome) as Cliente from cliente Where cl_cpf=@cpf "
            Jogadores_cartao = Nothing
            Try
                reader = cmd_Vincular_cartao.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try
            If reader.Read Then

                If Not IsDBNull(reader("Cliente")) Then
                    Jogadores_cartao = reader("Cliente")

                End If

            End If
            connection.Close()
            connection.Open()
            ' Reads the chips this player already has in the target tournament. It stays 0 when
            ' there is no row.
            cmd_Vincular_cartao.CommandText = "Select ft_qtdfichas from fichas_torneio where ft_torneio_id = " & torneio_id & " AND ft_cpf=@cpf "
            Qtd_fichas_torneio = 0


            Try
                reader = cmd_Vincular_cartao.ExecuteReader()

            Catch myerror As Exception

                MsgBox(myerror.Message)
                Exit Sub
            End Try

            If reader.Read Then

                If Not IsDBNull(reader("ft_qtdfichas")) Then

                    Qtd_fichas_torneio = CInt(CStr(reader("ft_qtdfichas")))

                End If
            End If

            connection.Close()


            ' Example: source 500 chips, target already 300. "Adicionar" writes 800 and
            ' "Substituir" writes 500. "Não aceitar" or any other result exits with no update.
            If Qtd_fichas_torneio > 0 Then
                Frm_Message.Lbl_msg.Text = "O jogador " & Jogadores_cartao & " e suas fichas já foram inseridas em outro torneio já inserido neste torneio. Favor escolher uma das opções correspondentes as fichas deste jogador:"
                Frm_Message.ShowDialog()

                If Frm_Message.Result = "Não aceitar" Then
                    Frm_Message.Close()
                    Exit Sub

                ElseIf Frm_Message.Result = "Adicionar" Then
                    Qtd_ft_qtdfichasjogadores_torneio_juntado = Qtd_ft_qtdfichasjogadores_torneio_juntado + Qtd_fichas_torneio
                ElseIf Frm_Message.Result = "Substituir" Then
                    ' The merged chips replace the target's: the UPDATE below writes them as read.
                Else
                    Frm_Message.Close()
                    Exit Sub

                End If

                'Aqui atualiza 
                connection.Open()

                cmd_Vincular_cartao.CommandText = Nothing
                cmd_Vincular_cartao.CommandText = "UPDATE fichas_torneio SET ft_qtdfichas=" & Qtd_ft_qtdfichasjogadores_torneio_juntado & " WHERE ft_torneio_id=" & torneio_id & " and ft_cpf=@cpf"


            Else
                ' A player with a card but no chips in the target gets a chip row only when the
                ' source row's caixa equals the current caixa. That row reuses the source card
                ' number.
                If CaixaTornioPara_juntar = FrmMenuPrincipal.caixa_id Then
                    connection.Open()

                    cmd_Vincular_cartao.CommandText = Nothing
                    cmd_Vincular_cartao.CommandText = "INSERT INTO fichas_torneio (ft_torneio_id,ft_cartao,ft_qtdfichas,ft_cpf) VALUES (" & torneio_id & ", " & Cartao_torneio & "," & Qtd_ft_qtdfichasjogadores_torneio_juntado & ",@cpf);"
                    Cartaojogadores_torneio_juntado = Cartao_torneio
                End If


            End If
            Try
                ' Executes whichever UPDATE or INSERT text was set last on this command.
                cmd_Vincular_cartao.ExecuteNonQuery()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Frm_Message.Close()
                Exit Sub
            End Try
            connection.Close()
            Frm_Message.Close()

        Else

            connection.Open()
            ' A new card number is the highest ca_numero on this caixa plus one.
            cmd_Vincular_cartao.CommandText = "Select max(ca_numero) as cartao from cartao where ca_cx_id = " & FrmMenuPrincipal.caixa_id

            Cartaojogadores_torneio_juntado = 0

            Try
                reader = cmd_Vincular_cartao.ExecuteReader()
            Catch myerror As Exception
                MsgBox(myerror.Message)
                Exit Sub
            End Try

            If reader.Read Then

                If Not IsDBNull(reader("cartao")) Then
                    Cartaojogadores_torneio_juntado = reader("cartao")

                End If
            End If

            ' Example: no cards, or a NULL max, gives 100000. A max of 100041 gives 100042.
            If Cartaojogadores_torneio_juntado = 0 Then

                Cartaojogadores_torneio_juntado = 100000

            Else

                Cartaojogadores_torneio_juntado = Cartaojogadores_torneio_juntado + 1

            End If
            connection.Close()
            Dim cmd As MySqlCommand = connection2.CreateCommand
            ' This is a new command on connection2, so @cpf has to be added again.
            cmd.Parameters.AddWithValue("@cpf", Cpfjogadores_torneio_juntado)
            Dim reader1 As MySqlDataReader = Nothing
            connection2.Close()
            connection2.Open()

            cmd.CommandText = "INSERT INTO cartao (ca_numero,ca_cpf,ca_cx_id) VALUES (" & Cartaojogadores_torneio_juntado & ", @cpf," & FrmMenuPrincipal.caixa_id & ");"


            Try

                reader1 = cmd.ExecuteReader()
            Catch myerror As Exception

                MsgBox(myerror.Message)
                Exit Sub
            End Try

            connection2.Close()

            torneio_id = Split(Fr_torneio_10.Text, "-").Last()

            connection2.Open()

            ' The new chip row in the target uses the freshly created card number and the chip
            ' count from the source row.
            cmd.CommandText = "INSERT INTO fichas_torneio (ft_torneio_id,ft_cartao,ft_qtdfichas,ft_cpf) VALUES (" & torneio_id & ", " & Cartaojogadores_torneio_juntado & "," & Qtd_ft_qtdfichasjogadores_torneio_juntado & ",@cpf);"


            Try

                reader1 = cmd.ExecuteReader()
            Catch myerror As Exception

                MsgBox(myerror.Message)
                Exit Sub
            End Try

            connection2.Close()

        End If

    End Sub
End Class
