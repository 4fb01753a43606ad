' Builds a seat map of a tournament's tables as one DataGridView per table, filled from
' fichas_torneio, and lets the operator move players between seats and mark empty seats inactive
' or active again. MontarMesas creates the grids, and clicks on a grid store its name in
' MesasNome; the cut, paste, cancel and activate handlers then find that grid by name and work on
' its current row. Cut changes only the grid and holds the player in the public Jogador_arrastar
' fields. Paste writes the move to the database through Gravar_mesa_e_posicao_jogadores, and
' Cancel puts the held player back at the row saved in DgvCortada and lin_Cortada. Each seat row's
' first cell holds the seat number, a hyphen, then a player name, "Disponível" or "Inativa", and
' every handler splits that text on the hyphen to recover seat and state.
Imports MySql.Data.MySqlClient

Public Class Frm_MapaMesas

    ''' <summary>
    ''' Name of the grid last clicked, such as "dgvMesa_3". Handlers find the grid by this name and
    ''' take the table number from the part after the underscore. MontarMesas also sets it while
    ''' building, so after a build it names the last grid created.
    ''' </summary>
    Dim MesasNome As String = String.Empty
    ''' <summary>
    ''' These four fields hold the cut seat's player text, CPF, card and tournament id from the cut
    ''' until Paste or Cancel writes them back. Only the cut routine sets them.
    ''' </summary>
    Public Jogador_arrastar As String = ""
    Public Jogador_arrastar_CPF As String = ""
    Public Jogador_arrastar_cartao As String = ""
    Public Jogador_arrastar_Torneio As String = ""
    ''' <summary>
    ''' Set by the cut routine when the current row is free or marked inactive. The Cut handler
    ''' reads it to decide whether to enable Paste, and then resets it.
    ''' </summary>
    Dim NadaRecortado As Boolean = False
    ''' <summary>
    ''' Row index of the last cut or clicked row.
    ''' </summary>
    Dim lin_Recortar As Integer
    ''' <summary>
    ''' Row and grid of the last cut, used by Cancelar to restore.
    ''' </summary>
    Dim lin_Cortada As Integer
    Dim DgvCortada As DataGridView

#Region "Variaveis e sub procedimentos para enviar para lista de fichas_torneio"
    ''' <summary>
    ''' Filled by the paste routine just before it calls Gravar_mesa_e_posicao_jogadores, which
    ''' reads them. fichas and valor are set inside that routine from the player's existing record.
    ''' </summary>
    Private cartaog As Integer
    Private fichas As Integer
    Private colocacao As Integer
    Private valor As Integer
    Private posicao As Integer
    Private torneiog As String
    Private CPFg As String
#End Region


    'manter ultima linha visualizada no grid
    Dim AtualLinha As Integer = 0
    Dim AtualColuna As Integer = 0

    ''' <summary>
    ''' Flag values for the wFlags argument of the Win32 SetWindowPos call that the screen handlers
    ''' make.
    ''' </summary>
    Private Const SWP_HIDEWINDOW As Integer = &H80
    Private Const SWP_SHOWWINDOW As Integer = &H40

    Private TaskBarHwnd As Integer
    ''' <summary>
    ''' Win32 declarations from user32. SetWindowPos is called by the four screen handlers, with
    ''' TaskBarHwnd as its window handle.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" _
      (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, _
      ByVal x As Integer, ByVal y As Integer, _
      ByVal cx As Integer, ByVal cy As Integer, _
      ByVal wFlags As Integer) As Integer
    Private Declare Function FindWindow Lib "user32" Alias _
     "FindWindowA" (ByVal lpClassName As String, _
     ByVal lpWindowName As String) As Integer

    ''' <summary>
    ''' If ConectarLocal is false, this tries to connect, and it closes the form if the flag is
    ''' still false. It then copies the background colour from FrmAccessoSist, which is the same
    ''' colour used to mark occupied seats.
    ''' </summary>
    Private Sub Frm_mesas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ConectarLocal = False Then MysqlLocalConexao()
        If ConectarLocal = False Then Close()


        Me.BackColor = FrmAccessoSist.BackColor
    End Sub

    ''' <summary>
    ''' Because this field is WithEvents, each assignment to it, including those in the click
    ''' handlers, moves the Handles-clause subscriptions to the newly assigned grid.
    ''' </summary>
    Public WithEvents DgvMesa As DataGridView
    ''' <summary>
    ''' Creates grids for table numbers MesDe upward and stops after the grid whose number equals
    ''' QtdMesasConfigurado. For example, MesDe=3 and QtdMesasConfigurado=6 give tables 3, 4, 5 and
    ''' 6. Each grid gets QtdJogPorMesa seat rows, loaded from the tournament IdTorneio.
    ''' </summary>
    Sub MontarMesas(MesDe As Integer, QtdMesasConfigurado As Integer, QtdJogPorMesa As Integer, IdCaixa As Integer, IdTorneio As Integer, TorneioNome As String, TorneioData As String)

        ' Removes the grids of any earlier call, so a rebuild starts on an empty form.
        Me.Controls.Clear()

        Me.Text = "Mapa de Mesas Torneio : " & TorneioNome & " Data : " & TorneioData

        ' QtdMesas and QtdParaPosicao both start one below MesDe and rise together, so the first
        ' grid is table MesDe and both always hold the current table number.
        Dim QtdMesas As Integer = MesDe - 1 ''--------marco o numero inical da mesa
        Dim AlturaDgv As Integer = 0
        Dim deLin As Integer = 0
        Dim PronLin As Integer = 0
        Dim linhas As Integer = 1

        '----------aqui eu marsco das colunas para esconder do usuario
        '-------sera objeto para apresentar e verificar se campos sao vazios ou nao
        Dim VlrLinhaCl As Integer = 0
        Dim VlrColunaCl As Integer = 0
        Dim NumeroMesa As String = ""
        Dim VetorJ As String() = New String(100000) {}
        Dim QtdLinh As Integer = 0

        Dim QtdParaPosicao As Integer = MesDe - 1


        ' Each pass builds one table. vm advances 254 pixels per grid and is set back to 0 at each
        ' new row of grids, so it cycles. The loop therefore ends through the Exit For below, once
        ' QtdMesas reaches QtdMesasConfigurado.
        For vm As Integer = 0 To 9945 Step 254

            QtdMesas = QtdMesas + 1
            QtdParaPosicao = QtdParaPosicao + 1

            DgvMesa = New DataGridView With {
                .Top = 0,
            .Left = vm + 3,
            .BorderStyle = BorderStyle.Fixed3D,
            .ColumnCount = 4
        }
            With DgvMesa.ColumnHeadersDefaultCellStyle
                .BackColor = Color.Black
                .ForeColor = Color.White
                .Font = New Font("Times New Roman", 12,
                                 FontStyle.Bold)
                .Alignment = DataGridViewContentAlignment.BottomCenter
            End With
            ' deLin picks up the Left just given (vm+3), which becomes the grid's x unless a new
            ' row starts.
            deLin = DgvMesa.Location.X
            AlturaDgv = AlturaDgv + DgvMesa.Width
            VlrColunaCl = Me.Width - AlturaDgv
            ' After four grids in a row, the next grid starts a new row at x=3. Traced: grids 1–4
            ' sit at x=3, 257, 511, 765 with y=0. Grid 5 resets to x=3 with y=248*1=248. Grid 6
            ' gets vm=254, so it sits at x=257, y=248. Grid 9 starts the third row at y=496.
            If QtdLinh = 4 Then
                AlturaDgv = 0
                PronLin = 248 * linhas
                deLin = 3
                vm = 0
                linhas = linhas + 1
                QtdLinh = 0

            End If

            QtdLinh = QtdLinh + 1

            MesasNome = Nothing
            ' Handlers later split this name on "_" to get the table number, and paste saves that
            ' number as ft_colocacao.
            MesasNome = "dgvMesa_" & QtdMesas & ""

            With DgvMesa
                .Enabled = False
                .Name = MesasNome
                .Size = New Size(250, 243)
                .Location = New Point(deLin, PronLin)
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Sunken]
                .CellBorderStyle = DataGridViewCellBorderStyle.[Sunken]
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
                .GridColor = Color.Black
                .RowHeadersVisible = False
                ' Column 0 holds the seat text under a "MESA-N" header. CPF and Cartao are shown,
                ' Torneio keeps the tournament id hidden, and the checkbox column added below
                ' (index 4) holds ft_inativa hidden.
                .Columns(0).Name = "MESA-" & QtdMesas & ""
                .Columns(0).Width = 360
                .Columns(1).Name = "CPF"
                .Columns(1).Visible = True
                .Columns(2).Name = "Cartao"
                .Columns(2).Visible = True
                .Columns(3).Name = "Torneio"
                .Columns(3).Visible = False
                ' The checkbox column becomes index 4. Each row's cell 4 gets the seat's
                ' ft_inativa value (0 or 1) and is left editable only on free or inactive seats.
                Dim column As New System.Windows.Forms.DataGridViewCheckBoxColumn
                .Columns.Add(column)
                column.HeaderText = "Inativa"
                column.Name = "chk"
                .Columns(4).Visible = False
                .ReadOnly = False
                .Enabled = True

                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                .Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular)
                .BackgroundColor = Color.WhiteSmoke
                ' With Programmatic sort mode a header click does not reorder rows. This keeps row
                ' index equal to seat number minus one, which the filling loop below relies on.
                .Columns(0).SortMode = DataGridViewColumnSortMode.Programmatic
                .Columns(1).SortMode = DataGridViewColumnSortMode.Programmatic
                .Columns(2).SortMode = DataGridViewColumnSortMode.Programmatic
                .Columns(3).SortMode = DataGridViewColumnSortMode.Programmatic
                ' The four text columns are read-only, so among the columns only the checkbox can
                ' be edited, row by row.
                .Columns(0).ReadOnly = True
                .Columns(1).ReadOnly = True
                .Columns(2).ReadOnly = True
                .Columns(3).ReadOnly = True
            End With


            Me.Controls.Add(DgvMesa)
            ' Both handlers store the grid's name in MesasNome, so later menu actions apply to the
            ' grid last clicked.
            AddHandler DgvMesa.Click, AddressOf DgvMesa_Click
            AddHandler DgvMesa.CellMouseUp, AddressOf DgvMesa_CellMouseUp


            ''aqui devera repetir a primeira linha de acordo com o padrao pre estabelecido em com tabela de torneio
            '' aqui o procedimento para carregar novamente o jogador que estava nessa posicao caso ja esteja cadastrado 
            '' - na op 5 do submenu
            Dim colocacaoAux As Integer = 0
            colocacaoAux = QtdMesas - 1
            Dim add3 = MysqlconexaoLocal.CreateCommand
            Dim ReadMesa2 As MySqlDataReader = Nothing
            ' Closing and reopening the shared connection releases the reader left open by the
            ' previous table's query before a new one runs.
            MysqlconexaoLocal.Close()
            MysqlconexaoLocal.Open()
            add3.CommandText = vbNullString
            ' Loads this table's records for the tournament with ft_valor=0, ordered by seat. A
            ' player is shown as apelido*nome when an apelido exists. The tournament id and table
            ' number are integers built into the text.
            add3.CommandText = "SELECT ft_cpf As CPF,If((cl_apelido <> ''), CONCAT (cl_apelido,'*',cl_nome) ,cl_nome) as Jogador, ft_colocacao as Mesa, ft_posicao as 'Posição', ft_cartao as 'Cartão', ft_torneio_id,ft_inativa FROM fichas_torneio LEFT JOIN cliente ON cl_cpf=ft_cpf WHERE ft_torneio_id = " & IdTorneio & " AND ft_valor=0 AND ft_colocacao=" & QtdParaPosicao & " ORDER BY Mesa,ft_posicao,Jogador"
            Dim CPF As String = Nothing
            Dim Cartao As String = Nothing
            Dim Jogador As String = Nothing
            Dim Posicao As String = Nothing
            Dim Torneio As Integer = 0
            Dim Inativa As Integer = 0
            ' If the query fails, the error is shown and the whole form closes, abandoning the
            ' grids built so far.
            Try
                ReadMesa2 = add3.ExecuteReader
            Catch myerror As MySqlException
                MsgBox(myerror, MsgBoxStyle.Critical, "ERRO")
                MysqlconexaoLocal.Close()
                add3.Dispose()
                If ReadMesa2 IsNot Nothing Then ReadMesa2.Close()
                Me.Close()
                Exit Sub
            End Try

            ' Fills seats 1 to QtdJogPorMesa. Each record adds rows up to its own seat and then
            ' moves j to that seat, so seats without a record become "Disponível".
            For j = 1 To QtdJogPorMesa
                CPF = Nothing
                Cartao = Nothing
                Jogador = Nothing
                Posicao = Nothing
                Torneio = 0
                Inativa = 0

                ' A record whose seat is null gives Posicao Nothing, which converts to 0. The
                ' inner loop then does not run, and this pass adds no row.
                If ReadMesa2.Read() Then
                    'Se o ReadMesa2 tiver registro ele pega os dados do jogador

                    If Not IsDBNull(ReadMesa2("CPF")) Then
                        CPF = (ReadMesa2("CPF"))
                    End If
                    If Not IsDBNull(ReadMesa2("Jogador")) Then
                        Jogador = (ReadMesa2("Jogador"))
                    End If
                    If Not IsDBNull(ReadMesa2("Cartão")) Then
                        Cartao = (ReadMesa2("Cartão"))
                    End If
                    If Not IsDBNull(ReadMesa2("Posição")) Then
                        Posicao = (ReadMesa2("Posição"))
                    End If
                    If Not IsDBNull(ReadMesa2("ft_inativa")) Then
                        Inativa = ReadMesa2("ft_inativa")
                    End If

                    ' Trace: the first record is at seat 3. For X=1 and X=2 the rows are empty, so
                    ' "1-Disponível" and "2-Disponível" are added. For X=3 the player row is
                    ' added, and j becomes 3. If the next record is at seat 5, then seats 1–3
                    ' already have text, "4-Disponível" is added, and seat 5 gets the record.
                    For X As Integer = 1 To Posicao
                        If X = Posicao Then
                            If Inativa = 1 Then
                                ' Inactive seat: the row is orange and shows "N-Inativa", and cell
                                ' 4 receives ft_inativa=1, which the cut routine checks.
                                Me.DgvMesa.Rows.Add(Posicao & "-Inativa", CPF, Cartao, IdTorneio, Inativa).ToString()
                                DgvMesa.Rows(X - 1).Cells(0).Style.BackColor = Color.Orange
                                DgvMesa.Rows(X - 1).Cells(4).ReadOnly = False
                            Else
                                ' A record with no matching cliente row and not inactive, such as
                                ' a card-less seat marker, is shown as a free seat.
                                If Jogador = Nothing Then
                                    Me.DgvMesa.Rows.Add(X & "-" & "Disponível", "", "", IdTorneio, 0).ToString()
                                    DgvMesa.Rows(X - 1).Cells(0).Style.BackColor = Color.Green
                                    DgvMesa.Rows(X - 1).Cells(4).ReadOnly = False
                                Else
                                    Me.DgvMesa.Rows.Add(Posicao & "-" & Jogador, CPF, Cartao, IdTorneio, Inativa).ToString()
                                    DgvMesa.Rows(X - 1).Cells(0).Style.BackColor = FrmAccessoSist.BackColor
                                    DgvMesa.Rows(X - 1).Cells(4).ReadOnly = True
                                End If
                            End If
                        Else
                            'Se estiver vazio ele gera a linha com disponível
                            If Trim(DgvMesa.Rows(X - 1).Cells(0).Value) = Nothing Then
                                Me.DgvMesa.Rows.Add(X & "-" & "Disponível", "", "", IdTorneio, 0).ToString()
                                DgvMesa.Rows(X - 1).Cells(4).ReadOnly = False
                                DgvMesa.Rows(X - 1).Cells(0).Style.BackColor = Color.Green
                            End If

                        End If
                        ' Moving the outer counter to the seat just filled keeps the next pass
                        ' from adding rows for seats already shown.
                        j = X
                    Next
                Else
                    ' No more records remain, so seat j is shown as free.
                    Me.DgvMesa.Rows.Add(j & "-" & "Disponível", "", "", IdTorneio, 0).ToString()
                    DgvMesa.Rows(j - 1).Cells(4).ReadOnly = False
                    DgvMesa.Rows(j - 1).Cells(0).Style.BackColor = Color.Green
                End If
            Next


            ' Removing the placeholder row is done only after filling, because the loop above
            ' relies on it.
            DgvMesa.AllowUserToAddRows = False

            MysqlconexaoLocal.Close()
            add3.Dispose()
            ReadMesa2.Close()
            Try
                ' QtdMesas is compared for equality, so building stops right after the table
                ' numbered QtdMesasConfigurado.
                If QtdMesasConfigurado = QtdMesas Then
                    Exit For
                End If
            Catch ex As Exception
                Exit For
            End Try

        Next vm

        Me.Show()


    End Sub

    Private Sub FechaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub RecortarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RecortarToolStripMenuItem.Click

        ' Menu items are not Controls, so this call leaves MesasNome on the grid last clicked, and
        ' the cut acts on that grid.
        Call SubMouseUp(sender, e)

        If MesasNome = "" Then Exit Sub
        Buscar_active_Controls_e_Recortar_jogador_para_arrastar()
        ' NadaRecortado is set when the row is free or inactive. In that case nothing was cut, so
        ' Paste stays disabled.
        If NadaRecortado Then
            NadaRecortado = False
            Exit Sub
        Else
            ColarToolStripMenuItem.Enabled = True
            CancelarToolStripMenuItem.Enabled = True
            RecortarToolStripMenuItem.Enabled = False
            NadaRecortado = False
        End If


    End Sub

    ''' <summary>
    ''' Walks the control tree recursively and adds SubMouseUp to each nested control's MouseClick,
    ''' so a click on any of them would record its Name.
    ''' </summary>
    Private Sub DoSet(parentCtr As Control)
        For Each cont As Control In parentCtr.Controls
            AddHandler cont.MouseClick, AddressOf SubMouseUp
            DoSet(cont)
        Next
    End Sub

    Private Sub DgvMesa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DgvMesa.Click
        Call SubMouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' DirectCast fails for a sender that is not a Control, such as a ToolStripMenuItem. The empty
    ''' Catch then leaves MesasNome as it was.
    ''' </summary>
    Private Sub SubMouseUp(sender As Object, e As System.EventArgs)
        Try
            MesasNome = DirectCast(sender, Control).Name
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Takes the player out of the current row of the grid named MesasNome and holds it in the
    ''' Jogador_arrastar fields. The database is not touched here; Paste writes the move, and Cancel
    ''' restores the row.
    ''' </summary>
    Private Sub Buscar_active_Controls_e_Recortar_jogador_para_arrastar()
        lin_Recortar = 0
        Dim CpfDisponivel As Integer = 0
        For Each ctrl As Control In Controls
            Select Case True
                Case TypeOf ctrl Is DataGridView

                    Select Case ctrl.Name
                        Case MesasNome

                            ctrl.Focus()
                            DgvMesa = ctrl

                            lin_Recortar = DgvMesa.CurrentCell.RowIndex

                            ' The seat text "3-Ana" splits into "3" and "Ana". Index 1 is the
                            ' player, or "Disponível" or "Inativa".
                            Dim VlrCpfMesa As String() = DgvMesa.Rows(lin_Recortar).Cells(0).Value.split("-")

                            Jogador_arrastar = VlrCpfMesa(1)
                            Jogador_arrastar_CPF = DgvMesa.Rows(lin_Recortar).Cells(1).Value
                            Jogador_arrastar_cartao = DgvMesa.Rows(lin_Recortar).Cells(2).Value
                            Jogador_arrastar_Torneio = DgvMesa.Rows(lin_Recortar).Cells(3).Value
                            ' Cell 4 holds the ft_inativa value loaded with the seat, where 1
                            ' marks an inactive seat.
                            CpfDisponivel = DgvMesa.Rows(lin_Recortar).Cells(4).Value

                            If Jogador_arrastar = "Disponível" Then

                                NadaRecortado = True

                                Exit Sub
                            End If

                            If CpfDisponivel = 1 Then

                                NadaRecortado = True
                                Exit Sub
                            End If


                            ' The source row now shows as free. The seat number is kept, and the
                            ' tournament id stays so Cancel and later pastes can read it.
                            Dim PosicaoEJogador As String() = DgvMesa.Rows(lin_Recortar).Cells(0).Value.split("-")

                            DgvMesa.Rows(lin_Recortar).Cells(0).Value = PosicaoEJogador(0) & "-" & "Disponível"
                            DgvMesa.Rows(lin_Recortar).Cells(1).Value = ""
                            DgvMesa.Rows(lin_Recortar).Cells(2).Value = ""
                            DgvMesa.Rows(lin_Recortar).Cells(3).Value = Jogador_arrastar_Torneio
                            DgvMesa.Rows(lin_Recortar).Cells(0).Style.BackColor = Color.Green
                            DgvMesa.Rows(lin_Recortar).Cells(4).ReadOnly = False
                            DgvMesa.Rows(0).Cells(0).Selected = True
                            ' Saves the grid and row the player came from for Cancel.
                            DgvCortada = DgvMesa
                            lin_Cortada = lin_Recortar

                            Exit Sub
                        Case Else

                    End Select
            End Select
        Next
    End Sub

    Private Sub ColarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ColarToolStripMenuItem.Click

        Call SubMouseUp(sender, e)

        ' Paste uses the grid last clicked and its current row as the target seat. Paste and
        ' Cancel are then disabled and Cut is enabled again, ending the cut.
        Buscar_active_Controls_e_colar_jogador_para_arrastar()
        ColarToolStripMenuItem.Enabled = False
        CancelarToolStripMenuItem.Enabled = False
        RecortarToolStripMenuItem.Enabled = True

    End Sub

    ''' <summary>
    ''' Writes the held player into the current row of the grid named MesasNome and saves the new
    ''' table and seat to the database before restyling the row.
    ''' </summary>
    Private Sub Buscar_active_Controls_e_colar_jogador_para_arrastar()

        For Each ctrl As Control In Controls
            Select Case True
                Case TypeOf ctrl Is DataGridView

                    Select Case ctrl.Name
                        Case MesasNome

                            ctrl.Focus()
                            DgvMesa = ctrl
                            Dim LinhaP As Integer = DgvMesa.CurrentCell.RowIndex

                            Dim PosicaoEJogador As String() = DgvMesa.Rows(LinhaP).Cells(0).Value.split("-")

                            DgvMesa.Rows(LinhaP).Cells(0).Value = PosicaoEJogador(0) & "-" & Jogador_arrastar
                            DgvMesa.Rows(LinhaP).Cells(1).Value = Jogador_arrastar_CPF
                            DgvMesa.Rows(LinhaP).Cells(2).Value = Jogador_arrastar_cartao
                            DgvMesa.Rows(LinhaP).Cells(3).Value = Jogador_arrastar_Torneio


                            ' cartaog is an Integer, so the card text converts on assignment; for
                            ' example "17" becomes 17.
                            CPFg = Jogador_arrastar_CPF
                            cartaog = Jogador_arrastar_cartao
                            torneiog = Jogador_arrastar_Torneio
                            ' Example: "dgvMesa_3" with target row "4-Disponível" saves table 3 at
                            ' seat 4.
                            Dim Mesa As String() = MesasNome.Split("_")
                            Me.colocacao = Mesa(1)
                            Me.posicao = PosicaoEJogador(0)
                            Call Gravar_mesa_e_posicao_jogadores()


                            ' The cut routine refuses free rows, so a real cut always reaches the
                            ' Else branch, which styles the row as occupied and locks its
                            ' checkbox.
                            If Jogador_arrastar = "Disponível" Then
                                DgvMesa.Rows(LinhaP).Cells(0).Style.BackColor = Color.Green
                                DgvMesa.Rows(LinhaP).Cells(4).ReadOnly = False
                                DgvMesa.Rows(LinhaP).Cells(1).Value = ""
                                DgvMesa.Rows(LinhaP).Cells(2).Value = ""
                                DgvMesa.Rows(LinhaP).Cells(3).Value = Jogador_arrastar_Torneio
                            Else
                                DgvMesa.Rows(LinhaP).Cells(0).Style.BackColor = FrmAccessoSist.BackColor
                                DgvMesa.Rows(LinhaP).Cells(4).ReadOnly = True


                            End If


                            Exit Sub
                        Case Else

                    End Select
            End Select
        Next


    End Sub

    ''' <summary>
    ''' Moves the card's record to table colocacao and seat posicao. It keeps the record's chip
    ''' count and value, deletes it, deletes an inactive marker at the target seat, then inserts anew.
    ''' Example: card 17 at table 2 seat 4 pasted to table 3 seat 1 deletes the 2/4 row and a
    ''' card-less 3/1 row, then inserts 17 at 3/1.
    ''' </summary>
    Public Sub Gravar_mesa_e_posicao_jogadores()
        '-----------conectando ao banco de dados
        If ConectarLocal = False Then MysqlLocalConexao()
        ' This routine works on Mysqlconexao, while MontarMesas reads through MysqlconexaoLocal.
        Dim add1 = Mysqlconexao.CreateCommand
        Dim ReadMesa As MySqlDataReader = Nothing
        Mysqlconexao.Close()
        ' Each command runs with ExecuteReader and leaves its reader open. Closing and reopening
        ' the connection before the next command frees it, since a connection serves one open
        ' reader at a time.
        Mysqlconexao.Open()

        ''verifico se ja existe algum cadastro com o num da mesa e poscição
        add1.CommandText = "SELECT * FROM fichas_torneio where ft_torneio_id = @torneio And ft_cartao = @cartao"
        ' The parameters added here stay on add1 for the later commands. The INSERT reuses
        ' @cartao, and also @colocacao and @posicao added before the seat delete, so the order of
        ' these additions must be kept.
        add1.Parameters.AddWithValue("@torneio", Me.torneiog)
        add1.Parameters.AddWithValue("@cartao", Me.cartaog)
        ' If this lookup fails, the routine returns before any delete, and the record stays at its
        ' old seat.
        Try
            ReadMesa = add1.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message())
            Exit Sub
        End Try

        ' fichas and valor start at zero and take the record's values when one is found.
        Me.fichas = 0
        Me.valor = 0
        Try
            If ReadMesa.Read() Then

                If Not IsDBNull(ReadMesa("ft_qtdfichas")) Then
                    Me.fichas = ReadMesa("ft_qtdfichas")
                End If
                If Not IsDBNull(ReadMesa("ft_valor")) Then
                    Me.valor = ReadMesa("ft_valor")
                End If


            End If
        Catch ex As Exception

        End Try


        'primeira verificação excluir fichas com carta
        Mysqlconexao.Close()
        Mysqlconexao.Open()
        ' This removes the player's current record by tournament and card, wherever it sat, before
        ' it is inserted at the new seat.
        add1.CommandText = "delete from fichas_torneio where ft_torneio_id = @torneio And ft_cartao = @cartao"

        Try
            ReadMesa = add1.ExecuteReader
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.Message())
            Exit Sub
        End Try

        Mysqlconexao.Close()
        Mysqlconexao.Open()

        ' Clears the target seat's inactive marker (a row without card); a player sitting there
        ' keeps his record.
        add1.CommandText = "DELETE FROM fichas_torneio WHERE ft_torneio_id=@torneio AND ft_colocacao=@colocacao AND ft_posicao= @posicao AND ft_cartao=0"
        add1.Parameters.AddWithValue("@colocacao", colocacao)
        add1.Parameters.AddWithValue("@posicao", posicao)

        Try
            ReadMesa = add1.ExecuteReader
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.Message())
            Exit Sub
        End Try

        Mysqlconexao.Close()
        Mysqlconexao.Open()

        ' @torneio holds the id as text for the select and deletes, while @torneioId holds it as
        ' an Integer for the insert.
        add1.CommandText = "INSERT INTO fichas_torneio (ft_torneio_id,ft_cartao,ft_qtdfichas,ft_colocacao,ft_valor,ft_cpf,ft_posicao) VALUES(@torneioId,@cartao,@fichas,@colocacao,@valor,@cpf,@posicao);"
        add1.Parameters.AddWithValue("@torneioId", CInt(torneiog))
        add1.Parameters.AddWithValue("@fichas", fichas)
        add1.Parameters.AddWithValue("@valor", valor)
        ' Appending "" turns a Nothing CPF into an empty string.
        add1.Parameters.AddWithValue("@cpf", CPFg & "")

        Try
            ReadMesa = add1.ExecuteReader
        Catch myerror As MySqlException
            MsgBox("Error: " & myerror.Message())
            Exit Sub
        Finally
        End Try

        Mysqlconexao.Close()
    End Sub
    ''' <summary>
    ''' Restores the held player into the row and grid it was cut from, saved by the cut routine.
    ''' </summary>
    Private Sub CancelarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelarToolStripMenuItem.Click

        ' The cut did not change the database, so restoring the grid row is enough. Disabling
        ' Paste and Cancel afterwards ends the cut, as Paste does.
        DgvMesa = DgvCortada
        lin_Recortar = lin_Cortada
        Dim PosicaoEJogador As String() = DgvMesa.Rows(lin_Recortar).Cells(0).Value.split("-")

        DgvMesa.Rows(lin_Recortar).Cells(0).Value = PosicaoEJogador(0) & "-" & Jogador_arrastar
        DgvMesa.Rows(lin_Recortar).Cells(1).Value = Jogador_arrastar_CPF
        DgvMesa.Rows(lin_Recortar).Cells(2).Value = Jogador_arrastar_cartao
        DgvMesa.Rows(lin_Recortar).Cells(3).Value = Jogador_arrastar_Torneio


        If Jogador_arrastar = "Disponível" Then
            DgvMesa.Rows(lin_Recortar).Cells(0).Style.BackColor = Color.Green
            DgvMesa.Rows(lin_Recortar).Cells(4).ReadOnly = False
            DgvMesa.Rows(lin_Recortar).Cells(1).Value = ""
            DgvMesa.Rows(lin_Recortar).Cells(2).Value = ""
            DgvMesa.Rows(lin_Recortar).Cells(3).Value = Jogador_arrastar_Torneio
        Else
            DgvMesa.Rows(lin_Recortar).Cells(0).Style.BackColor = FrmAccessoSist.BackColor
            DgvMesa.Rows(lin_Recortar).Cells(4).ReadOnly = True


        End If
        ColarToolStripMenuItem.Enabled = False
        CancelarToolStripMenuItem.Enabled = False
        RecortarToolStripMenuItem.Enabled = True
    End Sub

    ''' <summary>
    ''' On each mouse-up, records the grid and shows the menu items that fit the seat's state.
    ''' </summary>
    Private Sub DgvMesa_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DgvMesa.CellMouseUp
        Call SubMouseUp(sender, e)
        For Each ctrl As Control In Controls
            Select Case True
                Case TypeOf ctrl Is DataGridView

                    Select Case ctrl.Name
                        Case MesasNome

                            ctrl.Focus()
                            DgvMesa = ctrl


                            'Miro a tecla de pressao do mouse e gravo na var exclusao
                            Try
                                ' A right-click makes the clicked cell current, so the menu then
                                ' acts on the row under the pointer.
                                If e.Button = Windows.Forms.MouseButtons.Right Then
                                    lin_Recortar = DgvMesa.CurrentCell.RowIndex

                                    ' Clicks on a header have index -1 and change nothing.
                                    If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                                        Exit Sub
                                    End If
                                    DgvMesa.CurrentCell = DgvMesa(e.ColumnIndex, e.RowIndex)
                                End If
                            Catch ex As Exception
                                Exit Sub
                            End Try


                            ' After a left-click, the grid's own current cell decides the row.
                            lin_Recortar = DgvMesa.CurrentCell.RowIndex

                            Dim Jogador As String = Split(DgvMesa.Rows(lin_Recortar).Cells(0).Value, "-")(1)

                            ' "Inativa" offers Ativar and "Disponível" offers Inativar, both
                            ' without Cut. A player row shows only Cut.
                            SorteioMesasToolStripMenuItem.Visible = True
                            If Jogador = "Inativa" Then
                                SorteioMesasToolStripMenuItem.Text = "Ativar"
                                RecortarToolStripMenuItem.Visible = False
                            Else
                                If Jogador = "Disponível" Then
                                    SorteioMesasToolStripMenuItem.Text = "Inativar"
                                    RecortarToolStripMenuItem.Visible = False
                                Else
                                    SorteioMesasToolStripMenuItem.Visible = False
                                    RecortarToolStripMenuItem.Visible = True
                                End If
                            End If

                        Case Else

                    End Select
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Switches the current seat between "Inativa" and "Disponível" in the grid and in
    ''' fichas_torneio. A row with a player ends the handler without changes.
    ''' </summary>
    Private Sub SorteioMesasToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SorteioMesasToolStripMenuItem.Click
        Call SubMouseUp(sender, e)
        For Each ctrl As Control In Controls
            Select Case True
                Case TypeOf ctrl Is DataGridView
                    Select Case ctrl.Name
                        Case MesasNome
                            ctrl.Focus()
                            DgvMesa = ctrl

                            lin_Recortar = DgvMesa.CurrentCell.RowIndex
                            Dim JogadorInativo As String = Split(DgvMesa.Rows(lin_Recortar).Cells(0).Value, "-")(1)
                            Dim Inativo As Integer = 0
                            ' Inativo is the new ft_inativa value: 0 when activating and 1 when
                            ' inactivating.
                            If JogadorInativo = "Inativa" Then
                                Inativo = 0
                                Dim PosicaoEJogador As String() = DgvMesa.Rows(lin_Recortar).Cells(0).Value.split("-")
                                DgvMesa.Rows(lin_Recortar).Cells(0).Value = PosicaoEJogador(0) & "-Disponível"
                                DgvMesa.Rows(lin_Recortar).Cells(0).Style.BackColor = Color.Green
                            ElseIf JogadorInativo = "Disponível" Then
                                Inativo = 1
                                Dim PosicaoEJogador As String() = DgvMesa.Rows(lin_Recortar).Cells(0).Value.split("-")
                                DgvMesa.Rows(lin_Recortar).Cells(0).Value = PosicaoEJogador(0) & "-Inativa"
                                DgvMesa.Rows(lin_Recortar).Cells(0).Style.BackColor = Color.Orange
                            Else
                                'caso nao for um jogador disponivel não executa nada
                                Exit Sub
                            End If
                            'gerar fichas sorteio

                            Dim MesaInativa As Integer = 0
                            Dim PosicaoInativa As Integer = 0

                            ' The tournament id comes from the hidden Torneio column, and the
                            ' table and seat come from the grid name and the seat text.
                            Dim TorneioId As Integer = Convert.ToInt32(DgvMesa.Rows(lin_Recortar).Cells("Torneio").Value)
                            ' Example: grid "dgvMesa_2" with row "5-Disponível" has no marker, so
                            ' it inserts tournament, 2, 5 and 1. Activating it later finds that
                            ' marker and deletes it.
                            MesaInativa = Split(MesasNome, "_")(1)
                            PosicaoInativa = Split(DgvMesa.Rows(lin_Recortar).Cells(0).Value, "-")(0)

                            '-----------conectando ao banco de dados
                            Dim addtorneio = Mysqlconexao.CreateCommand
                            Dim ReadTorneio As MySqlDataReader = Nothing

                            Mysqlconexao.Close()
                            Mysqlconexao.Open()
                            addtorneio.CommandText = vbNullString
                            ' Tournament id, table and seat are integers and are built into the
                            ' text. Only the seat's marker (a row without card) is looked up and
                            ' changed; an eliminated player who kept the seat keeps his record.
                            addtorneio.CommandText = "SELECT * FROM fichas_torneio WHERE ft_torneio_id=" & TorneioId & "  AND ft_colocacao=" & MesaInativa & "  AND ft_posicao= " & PosicaoInativa & " AND ft_cartao=0"

                            Try
                                ReadTorneio = addtorneio.ExecuteReader
                            Catch myerror As Exception
                                MsgBox("Error: " & myerror.Message())
                                Exit Sub
                            End Try

                            Dim Encontrado As Boolean = False
                            ' Whether the seat already has a marker decides between the delete,
                            ' update and insert below.
                            If ReadTorneio.Read() Then
                                Encontrado = True
                            Else
                                Encontrado = False
                            End If
                            Mysqlconexao.Close()
                            Mysqlconexao.Open()
                            ' Activating deletes the seat's marker and inactivating sets its
                            ' ft_inativa=1. With no marker, a bare row with tournament, table,
                            ' seat and ft_inativa is inserted.
                            If Encontrado Then
                                If Inativo = 0 Then
                                    addtorneio.CommandText = "DELETE FROM fichas_torneio WHERE ft_torneio_id=" & TorneioId & " AND ft_colocacao=" & MesaInativa & " AND ft_posicao= " & PosicaoInativa & " AND ft_cartao=0"
                                Else
                                    addtorneio.CommandText = "UPDATE fichas_torneio SET ft_inativa=" & Inativo & " WHERE ft_torneio_id=" & TorneioId & " AND ft_colocacao=" & MesaInativa & " AND ft_posicao= " & PosicaoInativa & " AND ft_cartao=0"
                                End If
                            Else
                                addtorneio.CommandText = "INSERT INTO fichas_torneio (ft_torneio_id, ft_colocacao, ft_posicao, ft_inativa) VALUES (" & TorneioId & ", " & MesaInativa & ", " & PosicaoInativa & ", " & Inativo & ")"
                            End If

                            Try
                                ReadTorneio = addtorneio.ExecuteReader
                            Catch myerror As MySqlException
                                MsgBox("Error: " & myerror.Message())
                                Exit Sub
                            Finally
                            End Try

                            Mysqlconexao.Close()
                    End Select
            End Select
        Next


    End Sub
    ''' <summary>
    ''' Moves the form to the first screen and maximizes it there. The form is first set back to
    ''' Normal and placed at the screen's origin, so maximizing fills that screen.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem2.Click
        Try
            Dim Scr As Screen
            Me.Size = SystemInformation.PrimaryMonitorSize

            Me.WindowState = FormWindowState.Normal
            Me.Location = New Point(0, 0)

            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D


            ' The return of SetWindowPos is only written to debug output.
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, _
            SWP_SHOWWINDOW))

            ' The first entry in Screen.AllScreens. If the move fails, the Catch still maximizes
            ' the form.
            Scr = Screen.AllScreens(0)

            '.Bounds.Location() Returns a Point object giving
            'the screens x and y coords inside a Point Object

            Me.StartPosition = FormStartPosition.Manual

            Me.Location = Scr.Bounds.Location + New Point(0, 0)

            Me.Show()
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)


        Catch ex As Exception
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the first screen handler, but for the second entry in Screen.AllScreens.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem3.Click
        Try
            Dim Scr As Screen
            Me.Size = SystemInformation.PrimaryMonitorSize


            Me.WindowState = FormWindowState.Normal
            Me.Location = New Point(0, 0)

            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D


            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, _
            SWP_SHOWWINDOW))
            ' With a single screen this index throws, and the Catch maximizes the form where it
            ' is.
            Scr = Screen.AllScreens(1)


            Me.StartPosition = FormStartPosition.Manual

            Me.Location = Scr.Bounds.Location + New Point(0, 0)

            Me.Show()
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        Catch ex As Exception
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Same steps, for the third entry in Screen.AllScreens.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem4.Click
        Try
            Dim Scr As Screen
            Me.Size = SystemInformation.PrimaryMonitorSize


            Me.WindowState = FormWindowState.Normal
            Me.Location = New Point(0, 0)

            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D


            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, _
            SWP_SHOWWINDOW))
            ' With fewer than three screens the Catch maximizes the form in place.
            Scr = Screen.AllScreens(2)


            Me.StartPosition = FormStartPosition.Manual

            Me.Location = Scr.Bounds.Location + New Point(0, 0)

            Me.Show()
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)

        Catch ex As Exception
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)

        End Try
    End Sub

    ''' <summary>
    ''' Same steps, for the fourth entry in Screen.AllScreens.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem5.Click
        Try
            Dim Scr As Screen
            Me.Size = SystemInformation.PrimaryMonitorSize

            Me.WindowState = FormWindowState.Normal
            Me.Location = New Point(0, 0)

            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D


            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, _
            SWP_SHOWWINDOW))

            ' With fewer than four screens the Catch maximizes the form in place.
            Scr = Screen.AllScreens(3)

            '.Bounds.Location() Returns a Point object giving
            'the screens x and y coords inside a Point Object

            Me.StartPosition = FormStartPosition.Manual

            Me.Location = Scr.Bounds.Location + New Point(0, 0)

            Me.Show()
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)

        Catch ex As Exception
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)

        End Try
    End Sub

End Class
