' Links a card number to a customer for the current cash session (caixa_id) and keeps the cartao
' table, the two input boxes and the grids in step. Leaving the card box first looks the number up
' in the Cliente table's own card column. If that fails, it falls back to the session's cartao
' rows to fill the customer box, and pressing Right in the customer box searches customers by
' name. Registering takes the cpf from the "name  - cpf" text, reports earlier open balances,
' rejects a customer or card already paired in this session, inserts the pair and suggests the
' next number. Form-level fields such as numero, cpf, nome and caixa_id are set by one step and
' read by the next.
Imports Controle.MetodoConexao
Imports MySql.Data.MySqlClient
Partial Public Class FrmVincularCartao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resolves the typed card through Cliente.cl_cartao and reports the outcome in ClCartao: for a
    ''' typed 25 that matches a Cliente row, ClCartao stays 25 and the Leave handler stops, while
    ''' with no match ClCartao becomes 0 and the handler goes on to search the session's cartao
    ''' rows.
    ''' </summary>
    Public Sub VerificarCartaoCliente()
        Dim comando As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        ' Closing and reopening the shared connection discards any reader still open on it,
        ' because a MySQL connection can run only one reader at a time.
        connection.Close()
        connection.Open()

        If Trim(TxtCartao.Text) = vbNullString Then
            Exit Sub
        End If
        ' Set before the query so that every early exit below leaves ClCartao nonzero, which the
        ' Leave handler reads as "already handled".
        ClCartao = TxtCartao.Text()

        comando.CommandText = vbNullString
        ' The "  - " separator before cl_cpf must match the one BtnRegistrar_Click splits on to
        ' recover the cpf from the customer box.
        comando.CommandText = "Select cl_cpf,cl_nome,concat(cl_nome,' ',cl_apelido,'  - ',cl_cpf) as nome_cpf FROM Cliente WHERE cl_cartao=@cartao "
        comando.Parameters.AddWithValue("@cartao", ClCartao)

        Try
            reader = comando.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Vincular Cartão", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        If (reader.Read) Then

            If Not IsDBNull(reader.Item("cl_cpf")) Then
                cpf = reader.Item("cl_cpf")
            End If
            If Not IsDBNull(reader.Item("cl_nome")) Then
                nome = reader.Item("cl_nome")
            End If
            If Not IsDBNull(reader.Item("nome_cpf")) Then
                ' An empty ClCpf, or one equal to the found cpf, accepts the customer straight
                ' away. Any other ClCpf first checks whether this cpf already holds a card in the
                ' session.
                If ClCpf = "" Then
                    'pass nothing
                Else
                    If ClCpf = cpf Then
                        ' pass nothing
                    Else
                        ' A second connection is used because reader is still open on connection.
                        connection1.Close()
                        connection1.Open()
                        numero = TxtCartao.Text()
                        Dim comando1 As MySqlCommand = connection1.CreateCommand
                        comando1.CommandText = "SELECT * FROM cartao where ca_cpf = @cpf and ca_cx_id = @cx_id;"
                        comando1.Parameters.AddWithValue("@cpf", cpf)
                        comando1.Parameters.AddWithValue("@cx_id", caixa_id)
                        Dim reader1 As MySqlDataReader = comando1.ExecuteReader
                        If (reader1.Read) Then
                            If Not IsDBNull(reader1.Item("ca_numero")) Then
                                numero = reader1.Item("ca_numero")
                            End If
                            ' When MouseUpPas is True, the conflict is left unreported and the
                            ' method returns without touching the boxes.
                            If MouseUpPas = True Then
                                Exit Sub
                            End If
                            MessageBox.Show("Cliente esta com cartao : " & numero, "Mesa Real", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            TxtCartao.Clear()
                            TxtCartao.Focus()
                            LoadCaixaRecord()
                            LoadCartaoRecord()
                            connection1.Close()
                            Exit Sub
                        Else
                            connection1.Close()
                        End If
                    End If
                End If
                Txt_Cliente.Text = reader.Item("nome_cpf")
            Else
                ' Zero tells Fr_cartao_Leave to continue with the cartao-table lookup.
                ClCartao = 0
            End If
        Else
            ClCartao = 0
        End If

        connection.Close()

    End Sub

    Private Sub Fr_cartao_Leave(sender As Object, e As EventArgs) Handles TxtCartao.Leave


        ' A blank or "0" card number is ignored, so leaving an empty box never triggers a query.
        If Trim(TxtCartao.Text) = vbNullString Or Trim(TxtCartao.Text) = "0" Then
            Exit Sub
        End If
        VerificarCartaoCliente()
        ' A nonzero ClCartao means VerificarCartaoCliente already filled the customer box or
        ' reported a conflict.
        If ClCartao > 0 Then
            Exit Sub
        End If

        Dim comando As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim nome_copia As String
        ' Saved so the customer box can be put back when the card is not bound in this session.
        nome_copia = Txt_Cliente.Text
        connection.Close()
        connection.Open()
        numero = TxtCartao.Text()

        ' Only the first 20 characters of cl_nome are shown, but the "  - " plus cpf suffix keeps
        ' the text splittable at registration.
        comando.CommandText = "Select ca_cpf, cl_nome, concat(substring(cl_nome, 1, 20),'  - ',cl_cpf) as nome_cpf  FROM cartao,
                            cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = @cx_id;"
        comando.Parameters.AddWithValue("@numero", numero)
        comando.Parameters.AddWithValue("@cx_id", caixa_id)
        reader = comando.ExecuteReader
        If (reader.Read) Then
            If Not IsDBNull(reader.Item("ca_cpf")) Then
                cpf = reader.Item("ca_cpf")
            End If
            If Not IsDBNull(reader.Item("cl_nome")) Then
                nome = reader.Item("cl_nome")
            End If
            If Not IsDBNull(reader.Item("nome_cpf")) Then
                Txt_Cliente.Text = reader.Item("nome_cpf")
            End If
        Else
            Txt_Cliente.Text = nome_copia
        End If

        connection.Close()
        connection.Open()

    End Sub


    ''' <summary>
    ''' Right arrow starts a name search. SuppressKeyPress keeps the key from also moving the caret
    ''' or changing the selection.
    ''' </summary>
    Private Sub fr_nome_cli_KeyDown(sender As Object, e As KeyEventArgs) Handles Txt_Cliente.KeyDown
        If e.KeyCode = Keys.Right Then
            e.SuppressKeyPress = True
            ler_clientes()
        End If
    End Sub

    Private Sub ler_clientes()

        Dim comando As MySqlCommand = connection.CreateCommand
        Dim sql As String = Nothing
        Dim dt As New DataTable

        nome = Txt_Cliente.Text
        ' cl_nome matches the text anywhere, while cl_apelido matches only when it ends with the
        ' text, because its pattern has no trailing %.
        sql = "select concat(cl_nome,' ',cl_apelido,'  - ',cl_cpf) as nome_cpf,cl_cpf from cliente where cl_nome like concat('%',@nome,'%') or cl_apelido like concat('%',@nome) order by cl_nome"
        comando.CommandType = CommandType.Text
        comando.CommandText = sql
        comando.Parameters.AddWithValue("@nome", nome)

        Try
            ' On a query error the box keeps its current list and text, and nothing is reported.
            dt.Load(comando.ExecuteReader)
        Catch ex As Exception
            Exit Sub
        End Try

        With Txt_Cliente
            ' Binding the result turns the combo box into a pick list of "name apelido  - cpf"
            ' entries, so a chosen entry already has the format registration expects.
            .DataSource = dt.DefaultView
            .DisplayMember = "nome_cpf"
            .ValueMember = "Nome_cpf"
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteSource = AutoCompleteSource.ListItems
            ' Cleared after binding so that the first list item does not stay selected as if the
            ' user had chosen it.
            .Text = vbNullString
        End With
        comando.Dispose()
        comando = Nothing
        Txt_Cliente.AutoCompleteMode = AutoCompleteMode.None
    End Sub

    Private Sub BtnRegistrar_Click(sender As Object, e As EventArgs) Handles BtnRegistrar.Click
        ' cl_pode_entrar equal to 1 blocks the whole registration before any field is checked.
        If cl_pode_entrar = 1 Then
            MsgBox("Infelizmente não pode vincular no clube o jogador : " & vbLf & vbLf & Txt_Cliente.Text & vbLf & vbLf & " Para mais informações por favor contactar responsável. ", MsgBoxStyle.Critical, "Ação negada!")
            Exit Sub
        Else
            cl_pode_entrar = 0

            If Trim(TxtCartao.Text) = vbNullString Or Trim(TxtCartao.Text) = "0" Then
                MsgBox("Numero Cartão não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
                TxtCartao.Focus()
                Exit Sub
            End If
            If Trim(Txt_Cliente.Text) = vbNullString Or Trim(Txt_Cliente.Text) = "0" Then
                MsgBox("Nome não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
                Txt_Cliente.Focus()
                Exit Sub
            End If
            Dim comando As MySqlCommand = connection.CreateCommand
            Dim reader As MySqlDataReader = Nothing
            Dim nome_copia As String
            nome_copia = Txt_Cliente.Text

            cpf = Nothing
            Try
                ' The cpf is the text after the first "  - ", so "NAME SURNAME  - 111" gives
                ' "111". Text without the separator makes index 1 fail, and that is reported as an
                ' invalid name.
                cpf = Trim(Split(Txt_Cliente.Text, "  - ")(1))
            Catch ex As Exception
                MessageBox.Show("Nome não é valido", "Mesa Real", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Txt_Cliente.Text = vbNullString
                Txt_Cliente.Focus()
                Exit Sub
            End Try
            ' Mode 1 makes ver_caixa_aberto_cliente pop up the first earlier-session balance it
            ' finds for this cpf instead of collecting texts.
            verifica = 1
            connection.Close()
            connection.Open()
            ver_caixa_aberto_cliente()

            connection.Close()
            connection.Open()
            numero = TxtCartao.Text()

            ' First rule: a customer may hold only one card per session, so an existing cartao row
            ' for this cpf and caixa_id stops registration.
            comando.CommandText = "SELECT * FROM cartao where ca_cpf = @cpf and ca_cx_id = @cx_id;"
            comando.Parameters.AddWithValue("@cpf", cpf)
            comando.Parameters.AddWithValue("@cx_id", caixa_id)

            reader = comando.ExecuteReader
            If (reader.Read) Then
                If Not IsDBNull(reader.Item("ca_numero")) Then
                    numero = reader.Item("ca_numero")
                End If

                MessageBox.Show("Cliente esta com cartao : " & numero, "Mesa Real", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TxtCartao.Focus()
                LoadCaixaRecord()
                LoadCartaoRecord()
            Else
                connection.Close()
                connection.Open()
                numero = TxtCartao.Text()

                comando.Parameters.Clear()
                ' Second rule: a card number may belong to only one customer per session. The
                ' parameters were cleared first because the same command object is reused.
                comando.CommandText = "SELECT * FROM cartao where ca_numero = @numero and ca_cx_id = @cx_id;"
                comando.Parameters.AddWithValue("@numero", numero)
                comando.Parameters.AddWithValue("@cx_id", caixa_id)
                reader = comando.ExecuteReader

                If (reader.Read) Then
                    If Not IsDBNull(reader.Item("ca_numero")) Then
                        numero = reader.Item("ca_numero")
                    End If
                    If Not IsDBNull(reader.Item("ca_cpf")) Then
                        cpf = reader.Item("ca_cpf")
                    End If
                    MessageBox.Show("Cartao ja com Cliente : " & cpf, "Mesa Real", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Txt_Cliente.Text = vbNullString
                    LoadCaixaRecord()
                    LoadCartaoRecord()
                Else
                    connection.Close()
                    connection.Open()
                    ' A cpf of "0" is refused even when both uniqueness checks pass.
                    If cpf = "0" Then
                        MessageBox.Show("Documento 0 nâo pode ser Vinculado:" & cpf, "Mesa Real", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Txt_Cliente.Text = vbNullString
                        TxtCartao.SelectAll()
                        LoadCaixaRecord()
                        LoadCartaoRecord()
                    Else
                        comando.Parameters.Clear()
                        comando.CommandText = "INSERT INTO cartao (ca_numero,ca_cpf,ca_cx_id) VALUES (@numero,@cpf,@cx_id);"
                        comando.Parameters.AddWithValue("@numero", numero)
                        comando.Parameters.AddWithValue("@cpf", cpf)
                        comando.Parameters.AddWithValue("@cx_id", caixa_id)
                        Try
                            Try
                                ' Any MySqlException from the insert is shown as "card already
                                ' bound", and the grids are reloaded before returning.
                                reader = comando.ExecuteReader
                            Catch ex As MySqlException
                                MessageBox.Show("Cartão ja vinculado" & cpf, "Mesa Real", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                LoadCaixaRecord()
                                LoadCartaoRecord()
                                Exit Sub
                            End Try
                        Finally
                        End Try
                        ' The extra movement row is written only when
                        ' FrmAccessoSist.codigo_empresa equals 5140, and it reads numero and cpf
                        ' before they are reset below.
                        If FrmAccessoSist.codigo_empresa = 5140 Then
                            inclui_no_fichas()
                        End If
                        busca_cartao_todos()
                        connection.Close()
                        connection.Open()
                        ' Reset only after inclui_no_fichas and busca_cartao_todos have run,
                        ' because those read the current numero and cpf.
                        id = 0
                        numero = 0
                        TxtCartao.Text = vbNullString
                        Txt_Cliente.Text = vbNullString

                        TxtCartao.Focus()

                        LoadCaixaRecord()
                        LoadCartaoRecord()
                        ' Refills the card box with a suggested number so the next registration
                        ' can start immediately.
                        ProxNumCartao()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes one movimento row for the card and cpf just registered: material code 4, quantity and
    ''' value 0, status 'A', type 'F', one hour of permanence and the current time. It relies on the
    ''' caller having set numero, cpf and caixa_id.
    ''' </summary>
    Private Sub inclui_no_fichas()
        Dim comando As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        comando.CommandText = "INSERT INTO MOVIMENTO (mo_cartao,mo_cpf,mo_codmat,mo_quantidade,mo_valor,mo_cx_id,mo_status,mo_ma_status,mo_permanencia,mo_data) VALUES (@numero,@cpf,4,0,0,@cx_id,'A','F','01:00:00',@data);"
        comando.Parameters.AddWithValue("@numero", numero)
        comando.Parameters.AddWithValue("@cpf", cpf)
        comando.Parameters.AddWithValue("@cx_id", caixa_id)
        comando.Parameters.AddWithValue("@data", Now)
        Try
            Try
                reader = comando.ExecuteReader
            Catch ex As MySqlException
                MessageBox.Show("Cartão ja vinculado" & cpf, "Mesa Real", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Suggests one more than the highest card number used in the current session, puts it in the
    ''' card box and also shows it as a tooltip.
    ''' </summary>
    Private Sub ProxNumCartao()

        toolTip1.AutoPopDelay = 5000
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        toolTip1.ShowAlways = True

        Dim comando2 As MySqlCommand = connection.CreateCommand
        Dim reader2 As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        comando2.CommandText = Nothing

        comando2.CommandText = "SELECT MAX(ca_numero) as MaxNumero FROM cartao where ca_cx_id=" & CStr(caixa_id) & ""

        Try
            reader2 = comando2.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            Exit Sub
        End Try
        Dim tickets_dia As String = "1"
        ' A session with no cards returns NULL for MAX, so the default "1" is kept.
        If reader2.Read Then
            If Not IsDBNull(reader2.Item("MaxNumero")) Then
                tickets_dia = reader2.Item("MaxNumero")
                ' With a maximum of 41, the string "41" plus 1 is computed as the number 42 and
                ' stored back as "42".
                tickets_dia = tickets_dia + 1
            End If
        End If

        connection.Close()


        TxtCartao.Text = tickets_dia
        toolTip1.SetToolTip(TxtCartao, "O Próximo numero do Cartão pode ser: " & tickets_dia)
    End Sub

    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        Frm_Bloqueo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes the date and time shown in DTP_Data_Assiado into cl_associa_data_hora and sets
    ''' cl_estado to 0 for the customer in cpf_associado. ver_caixa_aberto_cliente fills
    ''' cpf_associado from the last row it read.
    ''' </summary>
    Public Sub De_associado()
        Dim comando As MySqlCommand = connection1.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim hora As String = Nothing
        Dim min As String = Nothing
        Dim dia As String = Nothing
        Dim mes As String = Nothing
        Dim ano As String = Nothing
        Dim data_completa As String = Nothing
        estado = 0

        data_completa = DTP_Data_Assiado.Text

        ' Convert.ToDateTime parses the control text using the current culture, and each part is
        ' then re-formatted separately.
        dia = Format(Convert.ToDateTime(data_completa), "dd")
        mes = Format(Convert.ToDateTime(data_completa), "MM")
        ano = Format(Convert.ToDateTime(data_completa), "yyyy")
        hora = Format(Convert.ToDateTime(data_completa), "HH")
        min = Format(Convert.ToDateTime(data_completa), "mm")

        connection1.Close()
        connection1.Open()
        comando.CommandText = "update cliente set cl_associa_data_hora =  @data_hora,cl_estado = @estado where cl_cpf = @cpf"
        ' Builds "yyyy-MM-dd HH:mm:00", so any seconds in the control are always stored as 00.
        comando.Parameters.AddWithValue("@data_hora", ano & "-" & mes & "-" & dia & " " & hora & ":" & min & ":00")
        comando.Parameters.AddWithValue("@estado", CStr(estado))
        comando.Parameters.AddWithValue("@cpf", cpf_associado)
        Try
            Try
                reader = comando.ExecuteReader
            Catch ex As MySqlException
                MessageBox.Show(ex.Message, "Mesa Real", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Totals each earlier session's movements for the cpf by type and reports those still owing,
    ''' with the behaviour chosen by verifica: mode 1 shows the first pending one and stops, mode 2
    ''' builds texto_bar, mode 3 builds texto_torneio and mode 4 builds texto_ficha.
    ''' </summary>
    Private Sub ver_caixa_aberto_cliente()

        Dim comando1 As MySqlCommand = connection1.CreateCommand
        Dim reader1 As MySqlDataReader = Nothing
        Dim tipo_mo As String = Nothing

        If verifica = 1 Then
            tipo_mo = "'M','T','F'"
        End If

        ' Cleared first so that texts and associate values from a previous cpf never survive a run
        ' that finds no rows.
        texto_bar = Nothing
        texto_torneio = Nothing
        texto_ficha = Nothing

        caixa_id_pg = 0
        cartao_id_pg = 0
        cpf_associado = 0
        estado_cliente_associado = 0
        connection1.Close()
        connection1.Open()
        data_associado = Nothing
        data_vencido = Nothing

        ' Rows are grouped per cpf, type and session, limited to sessions with ids below the
        ' current caixa_id and to rows where mo_gratuito is not 1.
        comando1.CommandText = "SELECT mo_cartao as Cartao, cx_data as Data, mo_ma_status as Tipo, cast(sum(mo_quantidade*mo_valor) as decimal(10,2)) as Total, " & _
                                "cast(sum(mo_pago) as decimal(10,2)) as Pago, cast(sum(mo_devolvidas) as decimal(10,2)) as devol, sum((mo_quantidade*mo_valor) - mo_pago - mo_devolvidas) as Saldo, cl_nome as Cliente, cl_estado,cl_associa_data_hora,cl_cpf, mo_ma_status as Tipo " & _
                                "FROM(movimento, caixa, cliente) where mo_cpf = @cpf" & _
                                " and mo_cx_id = cx_id and mo_cpf = cl_cpf and mo_gratuito<>1 and " & _
                                "mo_cx_id < @cx_id and mo_ma_status in (" & tipo_mo & ")" & _
                                " group by mo_cpf,mo_ma_status,mo_cx_id order by mo_cpf,mo_cx_id,mo_ma_status,mo_id"
        comando1.Parameters.AddWithValue("@cpf", cpf)
        comando1.Parameters.AddWithValue("@cx_id", caixa_id)

        Dim passadas As Integer = 0

        Try
            reader1 = comando1.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Mesa Real", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Dim soma_geral As Decimal
        soma_geral = 0
        ' passadas is never changed, so the loop ends only when Read returns False, a read fails
        ' or a verifica 1 pending row is shown.
        While passadas = 0
            Try
                If (reader1.Read()) Then
                    If Not IsDBNull(reader1.Item("Total")) Then
                        Pendencia = CStr(reader1.Item("Total"))
                    End If
                    If Not IsDBNull(reader1.Item("Pago")) Then
                        Pago = CStr(reader1.Item("Pago"))
                    End If
                    If Not IsDBNull(reader1.Item("devol")) Then
                        devolvidas = CStr(reader1.Item("devol"))
                    End If
                    If Not IsDBNull(reader1.Item("Tipo")) Then
                        tipo1 = CStr(reader1.Item("Tipo"))
                    End If
                    If Not IsDBNull(reader1.Item("Data")) Then
                        data = CStr(reader1.Item("Data"))
                    End If
                    If Not IsDBNull(reader1.Item("Cliente")) Then
                        nome = CStr(reader1.Item("Cliente"))
                    End If
                    If Not IsDBNull(reader1.Item("cl_estado")) Then
                        estado_cliente_associado = CInt(reader1.Item("cl_estado"))
                    End If
                    If Not IsDBNull(reader1.Item("cl_cpf")) Then
                        cpf_associado = CStr(reader1.Item("cl_cpf"))
                    End If
                    Try

                        ' The balance is total minus paid minus returned. For example, Total
                        ' 50.00, Pago 30.00 and devol 5.00 leave 15 pending, so that row is
                        ' reported.
                        Pendencia = Pendencia - (Pago + devolvidas)
                        If Pendencia > 0 Then
                            ' The stored one-letter types are renamed before the comparisons
                            ' below, so those comparisons use "BAR", "Torneio" and "Fichas" rather
                            ' than "M", "T" and "F".
                            If tipo1 = "M" Then
                                tipo1 = "BAR"
                            End If
                            If tipo1 = "T" Then
                                tipo1 = "Torneio"
                            End If
                            If tipo1 = "F" Then
                                tipo1 = "Fichas"
                            End If
                            If verifica = 1 Then
                                MessageBox.Show("Cliente: " & nome & " Possui Pendencia no: " & tipo1 & " Dia: " & data, "Mesa Real", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit While
                            ElseIf verifica = 2 And tipo1 = "BAR" Then
                                texto_bar = nome & " Cta.de : " & Pendencia & " Dt: " & data
                                ' In mode 2 each pending bar balance is added up while texto_bar
                                ' is overwritten row by row.
                                soma_geral = soma_geral + Pendencia
                            ElseIf verifica = 3 And tipo1 = "Torneio" Then
                                texto_torneio = nome & " Cta.de : " & Pendencia & " Dt: " & data
                            ElseIf verifica = 4 And tipo1 = "Fichas" Then
                                texto_ficha = nome & " Cta.de : " & Pendencia & " Dt: " & data
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Else
                    Exit While
                End If
            Catch ex As MySql.Data.MySqlClient.MySqlException
                MessageBox.Show(ex.Message, "Mesa Real", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit While
            Finally
            End Try
        End While
        ' With at least one pending bar balance in mode 2, the per-row text is replaced by the
        ' grand total.
        If soma_geral > 0 And verifica = 2 Then
            texto_bar = nome & " Total geral: " & soma_geral
        End If
        connection1.Close()
        connection1.Open()
    End Sub

    ''' <summary>
    ''' Runs on both click and cell enter, so moving through the grid with the keyboard also loads
    ''' the selected card into the boxes.
    ''' </summary>
    Private Sub DataGridView3_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvCartao.CellClick, DgvCartao.CellEnter

        Try
            ' The card number is taken from the first column. A header click has row index -1, so
            ' the lookup fails and the handler returns.
            numero = DgvCartao.Rows(e.RowIndex).Cells(0).Value
        Catch ex As Exception
            Exit Sub
        End Try
        Dim comando As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        comando.CommandText = "SELECT * FROM cartao,cliente where ca_cpf = cl_cpf and ca_numero = @numero and ca_cx_id = @cx_id;"
        comando.Parameters.AddWithValue("@numero", numero)
        comando.Parameters.AddWithValue("@cx_id", caixa_id)
        reader = comando.ExecuteReader
        If (reader.Read) Then
            If Not IsDBNull(reader.Item("ca_numero")) Then
                numero = reader.Item("ca_numero")
            End If
            If Not IsDBNull(reader.Item("cl_cpf")) Then
                cpf = reader.Item("cl_cpf")
            End If
            If Not IsDBNull(reader.Item("cl_nome")) Then
                nome = reader.Item("cl_nome")
            End If
        End If

        ' The customer box is rebuilt as nome, "  - " and cpf so that registration can split it in
        ' the same way as a search result.
        TxtCartao.Text = numero
        Txt_Cliente.Text = nome & "  - " & cpf
        connection.Close()
        connection.Open()
        LoadCaixaRecord()
        LoadCartaoRecord()

    End Sub
End Class
