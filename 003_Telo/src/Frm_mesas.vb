' Shows a tournament's tables as DataGridViews, one per table, named "dgvMesa_" plus the table
' number and laid out five to a row. Each grid row is a seat whose first cell reads "seat-name" or
' "seat-Disponível", and whose hidden cells hold CPF, card and tournament. ConfiguraDataGridView
' deals the players of Frm_Configuracaoes.Dgv_Jogadores round-robin over the tables.
' ConfiguraDataGridView_com_jog_soteio_ja builds empty tables and hands off to Sorteios_ja, which
' places already drawn players and falls back to Sorteios_segundarios to fill free seats. Every
' fichas_torneio write goes through Gravar_mesa_e_posicao_jogadores, which takes its input from
' shared fields, so callers set them first; clicks record a grid name in DgvMesa_Name for the cut,
' paste and cancel items.
Imports MySql.Data.MySqlClient
Public Class Frm_mesas
    Public Shared caixa_id As Integer

    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' Window flags for SetWindowPos; the screen handlers pass SWP_SHOWWINDOW with zero position
    ''' and size.
    ''' </summary>
    Private Const SWP_HIDEWINDOW = &H80
    Private Const SWP_SHOWWINDOW = &H40

    ''' <summary>
    ''' The grid most recently built or edited, reassigned by almost every method here; Cancelar
    ''' relies on it still pointing at the grid of the last cut. Because of WithEvents, the Handles
    ''' clause on DgvMesa_Click follows only the grid currently assigned.
    ''' </summary>
    Public WithEvents DgvMesa As DataGridView
    Public Sorteio_ja As Integer = 0
    Public nome_dgv As String
    ''' <summary>
    ''' cartaog, fichas, colocacao, valor, posicao, torneiog and CPFg are the row for
    ''' Gravar_mesa_e_posicao_jogadores. Callers set cartaog, torneiog, CPFg, colocacao (table
    ''' number) and posicao (seat number) before the call, and the method fills fichas and valor
    ''' itself.
    ''' </summary>
    Private cartaog As Integer
    Private fichas As Integer
    Private colocacao As Integer
    Private valor As Integer
    Private posicao As Integer
    Private torneiog As String
    Private CPFg As String
    Dim TaskBarHwnd As Integer
    ''' <summary>
    ''' One shared Random for every draw, so draws in quick succession come from one sequence rather
    ''' than from new instances that could share a time-based seed.
    ''' </summary>
    Private Shared ReadOnly rndSorteio As New Random
    ''' <summary>
    ''' Load hides the form unless ManterVisivel is True.
    ''' </summary>
    Private Sub Frm_mesas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ManterVisivel = False Then
            Me.Visible = False
        End If
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        ' Wires SubMouseUp to the MouseClick of every child control present now, so clicking a
        ' grid stores its name in DgvMesa_Name.
        DoSet(Me)

        Sorteio_ja = 1
    End Sub

    ''' <summary>
    ''' Clears the form and builds one grid per table, Txt_qtd_Mesas of them, each with
    ''' Txt_qtd_jog_por_mesa seat rows filled from Dgv_Jogadores. Every seated player is written
    ''' through Gravar_mesa_e_posicao_jogadores as it is added.
    ''' </summary>
    Public Sub ConfiguraDataGridView()

        Me.Controls.Clear()

        Dim wd_dgv As Integer = 0
        Dim Dgv_cont As Integer = 0
        Dim w_tela As Integer = 0
        Dim Altura_seguinte As Integer = 0
        Dim Dgv_linha As Integer = 1
        Dim fim_da_linha As Integer = 0 ' controla a altura das dgv fim de linha +1 é uma nova linha
        Dim o As Integer = 0
        Dim Mesa_cont As Integer = 0
        Dim nome_controel As String = ""
        Dim Posicao_Jogador(100000) As String
        ' Holds the drawn "table,seat" pairs; unused slots are Nothing, and each new pair goes
        ' into the first of them.
        Dim Mesa_num(10000) As String
        Dim w_linha As Integer = 0
        Do
            wd_dgv = wd_dgv + 1
            Frm_espera.Show()
            Me.DgvMesa = New DataGridView

            With Me.DgvMesa
                .Top = 0
                .Left = w_linha + 3

                .BorderStyle = BorderStyle.Fixed3D
                .ColumnCount = 4
            End With

            Dim largu_Color_Header As DataGridViewCellStyle = DgvMesa.ColumnHeadersDefaultCellStyle
            largu_Color_Header.BackColor = Color.CornflowerBlue
            largu_Color_Header.ForeColor = Color.CornflowerBlue
            largu_Color_Header.Font = New Font("Times New Roman", 20, FontStyle.Bold)
            largu_Color_Header.Alignment = DataGridViewContentAlignment.BottomCenter
            ' Left was just set to w_linha + 3, so o is that x position: grid 1 sits at x 3, grid
            ' 2 at 388, grid 5 at 1543.
            o = Me.DgvMesa.Location.X
            Dgv_cont = Dgv_cont + DgvMesa.Width
            w_tela = Me.Width - Dgv_cont
            ' At the sixth grid of a row, x goes back to 3 and y moves down 270 per finished row.
            ' Grid 6 lands at (3, 270) and grid 7 at (388, 270).
            If fim_da_linha = 5 Then
                Dgv_cont = 0
                Altura_seguinte = 270 * Dgv_linha
                o = 3


                w_linha = 0
                Dgv_linha = (Dgv_linha + 1)
                fim_da_linha = 0
            End If

            fim_da_linha = fim_da_linha + 1
            ' indicador de fim de linha
            nome_dgv = ""
            ' The "dgvMesa_" prefix plus number is what the paste and draw methods split on "_" to
            ' recover the table number.
            nome_dgv = "dgvMesa_" & wd_dgv & ""
            With DgvMesa
                .Name = nome_dgv
                .Size = New Size(380, 265)
                .Location = New Point(o, Altura_seguinte)
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
                .CellBorderStyle = DataGridViewCellBorderStyle.Raised

                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
                .GridColor = Color.Black

                .RowHeadersVisible = False
                ' Only the name column and the card are visible. CPF and tournament stay in hidden
                ' cells, so the cut, paste and draw code can move them with the row.
                .Columns(0).Name = "MESA-" & wd_dgv & ""
                .Columns(0).Width = 360
                .Columns(1).Name = "CPF"
                .Columns(1).Visible = False
                .Columns(2).Name = "Cartao"
                .Columns(3).Name = "Torneio"
                .Columns(3).Visible = False
                .ReadOnly = True
                ' One full row at a time, because cut and paste act on CurrentCell and CurrentRow
                ' only.
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                .Font = New Font("Times New Roman", 16, FontStyle.Regular)
                .BackgroundColor = Color.WhiteSmoke
            End With
            Me.Controls.Add(DgvMesa)
            Dim porcent_mes As Integer = 0
            ' Row index into Dgv_Jogadores. It starts at the table index and steps by the table
            ' count, so with 3 tables table 1 takes rows 0, 3, 6 and table 2 takes rows 1, 4, 7.
            porcent_mes = wd_dgv - 1
            For i As Integer = 1 To CInt(Frm_Configuracaoes.Txt_qtd_jog_por_mesa.Text)
                If i > CInt(Frm_Configuracaoes.Txt_qtd_jog_por_mesa.Text) Then
                    Exit For
                Else
                    Try

                        ' A Nothing name still gives "i-", whose part after the hyphen is empty,
                        ' so the seat is shown free below.
                        Dim nome_jogador As String = CStr(i) & "-" & Frm_Configuracaoes.Dgv_Jogadores.Rows(porcent_mes).Cells(0).Value
                        Dim CPF As String = CStr(Frm_Configuracaoes.Dgv_Jogadores.Rows(porcent_mes).Cells(1).Value)
                        CPFg = CPF
                        Dim Cartao As String = CStr(Frm_Configuracaoes.Dgv_Jogadores.Rows(porcent_mes).Cells(2).Value)
                        ' An empty or non-numeric card makes CInt throw here, before the name is
                        ' checked, and the outer Catch shows the seat as free.
                        cartaog = CInt(Cartao)
                        Dim Torneio As String = CStr(Frm_Configuracaoes.Dgv_Jogadores.Rows(porcent_mes).Cells(3).Value)
                        torneiog = Torneio
                        ' Index 1 is the text between the first and second hyphen, so a name
                        ' containing "-" is cut at its own first hyphen here and in every later
                        ' split.
                        Dim conver_nome_jogador As String() = (nome_jogador.Split("-"))

                        Dim rnd2 = rndSorteio
                        Dim rnd As Object = Int(Frm_Configuracaoes.Txt_qtd_Mesas.Text) + 1
                        colocacao = rnd2.Next(1, rnd)
                        Dim rnd3 As Object = Int(Frm_Configuracaoes.Txt_qtd_jog_por_mesa.Text) + 1
                        posicao = rnd2.Next(1, rnd3)
                        Dim Posicao_Jog_str As String = CStr(colocacao) + "," + CStr(posicao)
                        Try
                            ' Each repeat sets the counter back to 0, so the loop keeps drawing
                            ' until it finds a pair not yet in Mesa_num.
                            For tenta_sorteio As Integer = 0 To 1000
                                If Mesa_num.Contains(Posicao_Jog_str) = True Then


                                    colocacao = rnd2.Next(1, rnd)

                                    posicao = rnd2.Next(1, rnd3)
                                    Posicao_Jog_str = CStr(colocacao) + "," + CStr(posicao)
                                    tenta_sorteio = 0
                                Else
                                    Exit For
                                End If
                            Next
                        Catch ex As Exception

                        End Try

                        ' An empty name shows a green free seat and leaves porcent_mes unchanged,
                        ' so later seats of this table read the same row.
                        If conver_nome_jogador(1) = "" Then
                            With DgvMesa.Rows
                                .Add(CStr(i) + "-Disponível", "", "", "")
                                .ToString()
                            End With
                            DgvMesa.Rows(i - 1).Cells(0).Style.BackColor = Color.Green
                        Else


                            With DgvMesa.Rows
                                .Add(nome_jogador, CPF, Cartao, Torneio)
                                .ToString()
                            End With
                            ' The index only advances on a filled seat, which keeps the
                            ' round-robin order of the remaining players.
                            porcent_mes = porcent_mes + Int(Frm_Configuracaoes.Txt_qtd_Mesas.Text)
                            ' The database row is saved under this grid's table number and this
                            ' row's seat number.
                            colocacao = wd_dgv
                            posicao = i
                            Gravar_mesa_e_posicao_jogadores()
                            ' Records the drawn pair in the first empty slot, which the draw loop
                            ' above checks for repeats.
                            Mesa_num(Array.IndexOf(Mesa_num, Nothing)) = Posicao_Jog_str

                        End If
                    Catch ex As Exception
                        ' Any failure in the seat block, such as an index past the last player row
                        ' once players run out, leaves the seat free.
                        With DgvMesa.Rows
                            .Add(CStr(i) + "-Disponível", "", "", "")
                            .ToString()
                        End With
                        DgvMesa.Rows(i - 1).Cells(0).Style.BackColor = Color.Green
                    End Try
                End If
            Next

            ' This is the only way out of the loop: w_linha goes back to 0 every five grids, so it
            ' never passes 9945.
            If Int(Frm_Configuracaoes.Txt_qtd_Mesas.Text) = wd_dgv Then Exit Sub
            w_linha = w_linha + 385

        Loop Until w_linha > 9945
    End Sub
    ''' <summary>
    ''' Moves a player's fichas_torneio row to a new table and seat. It reads the current row for
    ''' tournament and card to keep chips and value, then deletes and re-inserts it in one
    ''' transaction. Each statement is logged through LOG.
    ''' </summary>
    Public Sub Gravar_mesa_e_posicao_jogadores()
        Dim cmd As MySqlCommand

        Dim myReader As MySqlDataReader = Nothing
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If
        cmd = connection.CreateCommand
        ' Closing first lets Open succeed whether the shared connection was left open or closed.
        connection.Close()
        connection.Open()
        ' The card is concatenated as an integer; only the tournament goes in as a parameter.
        cmd.CommandText = "SELECT * FROM fichas_torneio where ft_torneio_id = @torneio And ft_cartao = " & cartaog & ""
        cmd.Parameters.AddWithValue("@torneio", torneiog)
        Try
            myReader = cmd.ExecuteReader
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

        Try

            ' fichas and valor are fields. They are cleared first, so when no row matches the new
            ' row gets zero chips and value.
            fichas = 0
            valor = 0
            ' When the SELECT failed, myReader is Nothing, Read throws, and the empty Catch keeps
            ' chips and value at 0. Only the first matching row is read.
            If myReader.Read Then

                If Not IsDBNull(myReader("ft_qtdfichas")) Then
                    fichas = myReader("ft_qtdfichas")

                End If


                If Not IsDBNull(myReader("ft_valor")) Then
                    valor = myReader("ft_valor")
                End If


            End If
        Catch ex As Exception

        End Try

        ' Closing also ends the open reader, so the same connection can run the transaction.
        connection.Close()

        connection.Open()
        Dim trans As MySqlTransaction = connection.BeginTransaction()
        cmd.Transaction = trans
        ' Reuses the command, so the @torneio parameter added for the SELECT is still bound.
        cmd.CommandText = "delete from fichas_torneio where ft_torneio_id = @torneio And ft_cartao = " & cartaog

        Try
            ' On a MySqlException the method returns before the insert, and nothing is committed.
            myReader = cmd.ExecuteReader
        Catch myerror As MySqlException
            MsgBox("Error: " + myerror.Message)
            Exit Sub
        End Try

        myReader.Close()
        'log de erros 


        Dim Consulta_replace = Replace(cmd.CommandText, "@torneio", torneiog)
        ' The logged text shows the tournament value in place of @torneio, with single quotes
        ' turned into double quotes. LOG runs on connection1, so this entry is written whether or
        ' not the transaction later commits.
        Consulta_replace = Replace(Consulta_replace, "'", Chr(34))
        Log_Informacaoe = ""
        Log_Informacaoe = Now & "  " & Consulta_replace & "  TELÃO-Frm_mesa_gravar_mesa_e_posicao_jogadores()"
        LOG()
        'log de erros 
        ' If this INSERT fails, the transaction is not committed and the DELETE above is undone.
        ' CInt requires torneiog to be numeric.
        cmd.CommandText = "INSERT INTO fichas_torneio (ft_torneio_id,ft_cartao,ft_qtdfichas,ft_colocacao,ft_valor,ft_cpf,ft_posicao) VALUES(" & CInt(torneiog) & "," & cartaog & "," & fichas & "," & colocacao & "," & valor & ",@cpf," & posicao & ");"
        cmd.Parameters.AddWithValue("@cpf", CPFg)

        Try
            myReader = cmd.ExecuteReader
            myReader.Close()
            ' The delete and insert become visible together only here.
            trans.Commit()
        Catch myerror As MySqlException
            trans.Rollback()
            MsgBox("Error: " + myerror.Message)
            Exit Sub
        Finally

        End Try
        connection.Close()

        'log de erros 

        Dim Consulta_replace1 = Replace(cmd.CommandText, "@cpf", "'" & CPFg & "'")
        Consulta_replace1 = Replace(Consulta_replace1, "'", Chr(34))
        Log_Informacaoe = ""
        Log_Informacaoe = Now & "  " & Consulta_replace1 & "  TELÃO-Frm_mesa_gravar_mesa_e_posicao_jogadores()"
        LOG()
        'log de erros 

    End Sub

    Private Sub FechaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FechaToolStripMenuItem.Click

        ' Closing is cancelled in FormClosing, so hiding is how this form leaves the screen while
        ' keeping its grids.
        Me.Hide()

        Frm_Configuracaoes.Show()
    End Sub

    Private Sub RecortarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RecortarToolStripMenuItem.Click

        ManterVisivel = True
        ' Running the Load handler again calls DoSet on the grids that exist now, so grids built
        ' after the first load also report their name on click. ManterVisivel set to True stops
        ' Load from hiding the form during this call.
        Frm_mesas_Load(sender, e)
        ManterVisivel = False
        ' The sender is a menu item, not a Control, so the cast in SubMouseUp throws and
        ' DgvMesa_Name keeps the name of the last clicked grid.
        SubMouseUp(sender, e)
        ' Nothing has been clicked yet, so there is no grid to cut from.
        If DgvMesa_Name = "" Then Exit Sub

        Buscar_active_Controls_e_Recortar_jogador_para_arrastar()
        ' Only one player can be held: cut stays disabled until paste or cancel.
        ColarToolStripMenuItem.Enabled = True
        CancelarToolStripMenuItem.Enabled = True
        RecortarToolStripMenuItem.Enabled = False
        ManterVisivel = False
    End Sub
    ''' <summary>
    ''' Removing the handler before adding it means repeated calls leave exactly one SubMouseUp per
    ''' control; it recurses into nested controls.
    ''' </summary>
    Private Sub DoSet(ByVal parentCtr As Control)
        For Each ctr As Control In parentCtr.Controls
            RemoveHandler ctr.MouseClick, AddressOf SubMouseUp
            AddHandler ctr.MouseClick, AddressOf SubMouseUp
            DoSet(ctr) ' recurse the function
        Next
    End Sub
    ''' <summary>
    ''' Stores the name of the clicked control. A sender that is not a Control leaves DgvMesa_Name
    ''' as it was.
    ''' </summary>
    Private Sub SubMouseUp(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DgvMesa_Name = CType(sender, Control).Name
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SorteioMesasToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SorteioMesasToolStripMenuItem.Click
        ' pri is 1 only while Frm_Configuracaoes is closed and shown again.
        pri = 1
        Frm_Configuracaoes.TopMost = True

        Frm_Configuracaoes.Close()
        Frm_Configuracaoes.Show()
        pri = 0

    End Sub
    Public pri As Integer = 0
    ''' <summary>
    ''' Row of the last cut, used with DgvMesa by Cancelar to put the player back.
    ''' </summary>
    Dim lin_Recortar As Integer
    ''' <summary>
    ''' Finds the grid named in DgvMesa_Name and copies its current row into the Jogador_arrastar
    ''' fields. It then marks that seat free. No database write happens here; the row only moves
    ''' when the player is pasted.
    ''' </summary>
    Private Sub Buscar_active_Controls_e_Recortar_jogador_para_arrastar()
        lin_Recortar = 0
        For Each c As Control In Me.Controls
            If TypeOf c Is DataGridView Then
                Dim searchCriteria As String = c.Name
                If searchCriteria = DgvMesa_Name Then
                    c.Focus()
                    Me.DgvMesa = DirectCast(c, DataGridView)
                    lin_Recortar = DgvMesa.CurrentCell.RowIndex()

                    ' The part after the first hyphen is the player name; cutting a free seat
                    ' holds "Disponível" with empty CPF, card and tournament.
                    Dim conver_nome_jogador As String() = (DgvMesa.Rows(lin_Recortar).Cells(0).Value.split("-"))
                    Jogador_arrastar = conver_nome_jogador(1)
                    Jogador_arrastar_CPF = DgvMesa.Rows(lin_Recortar).Cells(1).Value
                    Jogador_arrastar_cartao = DgvMesa.Rows(lin_Recortar).Cells(2).Value
                    Jogador_arrastar_Torneio = DgvMesa.Rows(lin_Recortar).Cells(3).Value

                    Dim conver_nome_jogador1 As String() = (DgvMesa.Rows(lin_Recortar).Cells(0).Value.split("-"))
                    DgvMesa.Rows(lin_Recortar).Cells(0).Value = conver_nome_jogador1(0) & "-Disponível"
                    DgvMesa.Rows(lin_Recortar).Cells(1).Value = ""
                    DgvMesa.Rows(lin_Recortar).Cells(2).Value = ""
                    DgvMesa.Rows(lin_Recortar).Cells(3).Value = ""
                    DgvMesa.Rows(lin_Recortar).Cells(0).Style.BackColor = Color.Green
                    ' Moves the selection to the first row of the grid.
                    DgvMesa.Rows(0).Cells(0).Selected = True
                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The held player from a cut. Sorteios_segundarios and Sorteios_ja also use these fields as
    ''' scratch for the player being placed.
    ''' </summary>
    Public Jogador_arrastar As String = ""
    Public Jogador_arrastar_CPF As String = ""
    Public Jogador_arrastar_cartao As String = ""
    Public Jogador_arrastar_Torneio As String = ""
    ''' <summary>
    ''' While True, Load does not hide the form; the cut handler sets it only around its own Load
    ''' call.
    ''' </summary>
    Private ManterVisivel As Boolean = False
    ''' <summary>
    ''' Name of the last clicked grid, or a name built by the draw methods; it selects the grid that
    ''' cut, paste and the draws act on.
    ''' </summary>
    Public DgvMesa_Name As String = ""

    '2 TELA 
    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        Try
            ' The form is sized to the primary monitor and set Normal, then moved to the chosen
            ' screen's top-left before maximizing, so it maximizes on that screen.
            Me.Size = SystemInformation.PrimaryMonitorSize
            Me.WindowState = FormWindowState.Normal
            Me.Location = New Point(0, 0)
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, &H0, &H0, &H0, &H0, SWP_SHOWWINDOW))
            ' If fewer screens exist, this index throws and the Catch just maximizes the form
            ' where it is.
            Dim scr As Screen = Screen.AllScreens(0)
            Me.StartPosition = FormStartPosition.Manual 'prevent the framework from setting the location again
            Me.Location = scr.Bounds.Location + New Point(0, 0)
            Me.Show()
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        Catch ex As Exception
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        End Try
    End Sub

    '3 TELA 
    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' Same steps as the handler above, using the second screen, index 1.
        Try
            Me.Size = SystemInformation.PrimaryMonitorSize
            Me.WindowState = FormWindowState.Normal
            Me.Location = New Point(0, 0)
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, &H0, &H0, &H0, &H0, SWP_SHOWWINDOW))
            Dim scr As Screen = Screen.AllScreens(1)
            Me.StartPosition = FormStartPosition.Manual 'prevent the framework from setting the location again
            Me.Location = scr.Bounds.Location + New Point(0, 0)
            Me.Show()
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        Catch ex As Exception
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)

        End Try
    End Sub
    '4 TELA 
    Private Sub ToolStripMenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click


        ' Same steps, using the third screen, index 2.
        Try
            Me.Size = SystemInformation.PrimaryMonitorSize
            Me.WindowState = FormWindowState.Normal
            Me.Location = New Point(0, 0)
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, &H0, &H0, &H0, &H0, SWP_SHOWWINDOW))
            Dim scr As Screen = Screen.AllScreens(2)
            Me.StartPosition = FormStartPosition.Manual 'prevent the framework from setting the location again
            Me.Location = scr.Bounds.Location + New Point(0, 0)
            Me.Show()
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        Catch ex As Exception
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        End Try
    End Sub
    '5 TELA 
    Private Sub ToolStripMenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click


        ' Same steps, using the fourth screen, index 3.
        Try
            Me.Size = SystemInformation.PrimaryMonitorSize
            Me.WindowState = FormWindowState.Normal
            Me.Location = New Point(0, 0)
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, &H0, &H0, &H0, &H0, SWP_SHOWWINDOW))
            Dim scr As Screen = Screen.AllScreens(3)
            Me.StartPosition = FormStartPosition.Manual 'prevent the framework from setting the location again
            Me.Location = scr.Bounds.Location + New Point(0, 0)
            Me.Show()
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        Catch ex As Exception
            Me.WindowState = FormWindowState.Maximized
            Me.Location = New Point(0, 0)
        End Try
    End Sub

    Private Sub ColarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColarToolStripMenuItem.Click
        ' The menu-item sender leaves DgvMesa_Name on the last clicked grid, which is the paste
        ' target.
        SubMouseUp(sender, e)

        ' The buttons are switched first; the paste method switches them back if the target seat
        ' is taken.
        ColarToolStripMenuItem.Enabled = False
        CancelarToolStripMenuItem.Enabled = False
        RecortarToolStripMenuItem.Enabled = True

        Buscar_active_Controls_e_colar_jogador_para_arrastar()
    End Sub
    Private Sub Frm_mesas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a user close is cancelled; closing for other reasons goes on.
        If e.CloseReason = CloseReason.UserClosing Then

            e.Cancel = True


        End If

    End Sub
    ''' <summary>
    ''' Text for LOG, set just before each call.
    ''' </summary>
    Dim Log_Informacaoe As String = ""
    ''' <summary>
    ''' Puts the held player into the current row of the clicked grid when that seat is free. It
    ''' takes the table from the grid name and the seat from the row text, then writes the move
    ''' through Gravar_mesa_e_posicao_jogadores.
    ''' </summary>
    Private Sub Buscar_active_Controls_e_colar_jogador_para_arrastar()
        For Each c As Control In Me.Controls
            If TypeOf c Is DataGridView Then
                Dim searchCriteria As String = c.Name
                If searchCriteria = DgvMesa_Name Then
                    c.Focus()
                    ' A taken seat refuses the paste and the cut player stays held.
                    If CStr(DirectCast(c, DataGridView).CurrentRow.Cells(0).Value).Split("-"c)(1) <> "Disponível" Then
                        ColarToolStripMenuItem.Enabled = True
                        CancelarToolStripMenuItem.Enabled = True
                        RecortarToolStripMenuItem.Enabled = False
                        Exit Sub
                    End If
                    ' Assigned only after the taken-seat check, so a refused paste leaves DgvMesa
                    ' on the cut grid for Cancelar.
                    Me.DgvMesa = DirectCast(c, DataGridView)

                    ' A paste goes only to a free seat. The seat number is kept
                    ' from the target cell, and the table number is the suffix of the grid name,
                    ' so "dgvMesa_3" gives colocacao 3.
                    Dim lin As Integer = DgvMesa.CurrentCell.RowIndex()
                    Dim conver_nome_jogador As String() = (DgvMesa.Rows(lin).Cells(0).Value.split("-"))
                    DgvMesa.Rows(lin).Cells(0).Value = conver_nome_jogador(0) & "-" & Jogador_arrastar
                    DgvMesa.Rows(lin).Cells(1).Value = Jogador_arrastar_CPF
                    DgvMesa.Rows(lin).Cells(2).Value = Jogador_arrastar_cartao
                    DgvMesa.Rows(lin).Cells(3).Value = Jogador_arrastar_Torneio
                    CPFg = Jogador_arrastar_CPF
                    ' A held free seat has an empty card, so cartaog keeps its previous value and
                    ' no write happens below.
                    If Jogador_arrastar_cartao <> "" Then cartaog = Jogador_arrastar_cartao

                    torneiog = Jogador_arrastar_Torneio
                    Dim conver_nome_jogador1 As String() = (DgvMesa_Name.Split("_"))

                    colocacao = conver_nome_jogador1(1)
                    ' The seat number is the text before the first hyphen, converted implicitly:
                    ' "4-Disponível" gives posicao 4.
                    posicao = conver_nome_jogador(0)


                    ' The player's row is deleted by tournament and card and inserted again at
                    ' this table and seat, keeping chips and value.
                    If Jogador_arrastar_cartao <> "" Then Gravar_mesa_e_posicao_jogadores()



                    ' Cutting a free seat holds "Disponível", so pasting it leaves the target
                    ' seat free.
                    If Jogador_arrastar = "Disponível" Then
                        DgvMesa.Rows(lin).Cells(0).Style.BackColor = Color.Green
                        DgvMesa.Rows(lin).Cells(1).Value = ""
                        DgvMesa.Rows(lin).Cells(2).Value = ""
                        DgvMesa.Rows(lin).Cells(3).Value = ""
                    Else
                        DgvMesa.Rows(lin).Cells(0).Style.BackColor = Color.WhiteSmoke
                    End If

                    Exit For
                End If
            End If

        Next

    End Sub
    ''' <summary>
    ''' Writes the held player back into the cut row of DgvMesa, green if the held value was a free
    ''' seat. The cut never changed the database, so nothing is written here.
    ''' </summary>
    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        Dim conver_nome_jogador1 As String() = (DgvMesa.Rows(lin_Recortar).Cells(0).Value.split("-"))
        DgvMesa.Rows(lin_Recortar).Cells(0).Value = conver_nome_jogador1(0) & "-" & Jogador_arrastar
        DgvMesa.Rows(lin_Recortar).Cells(1).Value = Jogador_arrastar_CPF
        DgvMesa.Rows(lin_Recortar).Cells(2).Value = Jogador_arrastar_cartao
        DgvMesa.Rows(lin_Recortar).Cells(3).Value = Jogador_arrastar_Torneio
        If Jogador_arrastar = "Disponível" Then
            DgvMesa.Rows(lin_Recortar).Cells(0).Style.BackColor = Color.Green
            DgvMesa.Rows(lin_Recortar).Cells(1).Value = ""
            DgvMesa.Rows(lin_Recortar).Cells(2).Value = ""
            DgvMesa.Rows(lin_Recortar).Cells(3).Value = ""
        Else
            DgvMesa.Rows(lin_Recortar).Cells(0).Style.BackColor = Color.WhiteSmoke
        End If
        ColarToolStripMenuItem.Enabled = False
        CancelarToolStripMenuItem.Enabled = False
        RecortarToolStripMenuItem.Enabled = True
    End Sub
    ''' <summary>
    ''' Table counter kept between calls, so each call of Sorteios_segundarios resumes after the
    ''' table it last used.
    ''' </summary>
    Dim mes_segundario As Integer = 0
    ''' <summary>
    ''' Allows one restart of the whole pass after the last table is full; set back to True once a
    ''' seat is filled.
    ''' </summary>
    Dim vaga_na_volta As Boolean = True
    Dim nome_ant As String = ""
    ''' <summary>
    ''' Seats remaining players, one per pass, into the first free seat of successive tables. It
    ''' skips tables listed in mesas_eliminadas and writes each seat through
    ''' Gravar_mesa_e_posicao_jogadores. It stops when txtCount reaches 0 or after 501 passes.
    ''' </summary>
    Public Sub Sorteios_segundarios()

        Dim txtCount As Integer
        txtCount = CInt(Frm_Configuracaoes.txtCount.Text)
        For w As Integer = 0 To 500

            mes_segundario = mes_segundario + 1
            ' Wraps past the last table: with 4 tables and a counter of 4, the next pass uses
            ' table 1.
            If CInt(Frm_Configuracaoes.Txt_qtd_Mesas.Text) < mes_segundario Then
                mes_segundario = 1
            End If

            ' txtCount is read again after Frm_Configuracaoes.Jogadores runs; a count of 0 ends
            ' the passes.
            Frm_Configuracaoes.Jogadores()
            txtCount = CInt(Frm_Configuracaoes.txtCount.Text)
            If txtCount = 0 Then
                If CInt(Frm_Configuracaoes.txtCount.Text) > 0 Then
                    Sorteios_segundarios()
                End If
                Exit For
            End If
            DgvMesa_Name = "dgvMesa_" & mes_segundario & ""


            Dim cmd As MySqlCommand
            cmd = connection.CreateCommand
            connection.Close()
            connection.Open()
            cmd.CommandText = ""
            ' A row for this tournament and table number marks the table as eliminated.
            cmd.CommandText = "SELECT * FROM mesas_eliminadas WHERE me_tr_id= @tr_id AND me_num=" & mes_segundario & ""
            cmd.Parameters.AddWithValue("@tr_id", Frm_Configuracaoes.tc_tr_id)

            Dim myReader As MySqlDataReader
            Try
                myReader = cmd.ExecuteReader
            Catch myerror As Exception
                MessageBox.Show(myerror.Message, "Contoso Club", MessageBoxButtons.OK, MessageBoxIcon.Error)
                connection.Close()
                Exit Sub
            End Try
            Dim mesa_eliminada As Integer = 0
            If myReader.Read Then


                If Not IsDBNull(myReader("me_num")) Then
                    mesa_eliminada = CInt(myReader("me_num"))


                End If

            End If

            connection.Close()
            For Each c As Control In Me.Controls

                ' An eliminated table leaves the control loop at once, so the pass moves on to the
                ' next table.
                If mesa_eliminada > 0 Then
                    If mes_segundario = mesa_eliminada Then
                        Exit For
                    End If
                End If

                If TypeOf c Is DataGridView Then
                    Dim searchCriteria As String = c.Name
                    If searchCriteria = DgvMesa_Name Then
                        c.Focus()
                        Me.DgvMesa = DirectCast(c, DataGridView)
                        Dim pocao_jogador As Integer = 0
                        ' Only row 0 of Dgv_Jogadores is read, so each pass seats whatever player
                        ' is at the top of that grid. An empty CPF ends this table's pass.
                        Jogador_arrastar_CPF = Frm_Configuracaoes.Dgv_Jogadores.Rows(0).Cells(1).Value
                        If Jogador_arrastar_CPF = Nothing Then Exit For

                        Jogador_arrastar_cartao = Frm_Configuracaoes.Dgv_Jogadores.Rows(0).Cells(2).Value
                        Jogador_arrastar_Torneio = Frm_Configuracaoes.Dgv_Jogadores.Rows(0).Cells(3).Value

                        Jogador_arrastar = Frm_Configuracaoes.Dgv_Jogadores.Rows(0).Cells(0).Value

                        nome_ant = Jogador_arrastar
                        Dim a As Integer = 0
                        Dim posicao_Libre As Integer = 0
                        ' Every seat row of the grid is searched, and the first row whose name
                        ' part is "Disponível" is used.
                        Dim ultima_linha As Integer = CInt(Frm_Configuracaoes.Txt_qtd_jog_por_mesa.Text) - 1
                        For sorteando As Integer = 0 To ultima_linha
                            Dim conver_nome_jogador As String() = (DgvMesa.Rows(sorteando).Cells(0).Value.split("-"))
                            If conver_nome_jogador(1) = "Disponível" Then
                                pocao_jogador = sorteando
                                posicao_Libre = conver_nome_jogador(0)
                                Exit For
                            Else
                                If sorteando = ultima_linha And conver_nome_jogador(1) <> "Disponível" Then
                                    a = 1
                                    Exit For
                                End If
                            End If

                        Next
                        ' A full last table restarts the whole pass while players remain and a seat
                        ' was filled since the last restart. A full earlier table moves on to the next one.
                        If a = 1 And mes_segundario >= CInt(Frm_Configuracaoes.Txt_qtd_Mesas.Text) Then
                            If CInt(Frm_Configuracaoes.txtCount.Text) > 0 And vaga_na_volta Then
                                vaga_na_volta = False
                                Sorteios_segundarios()
                            End If
                            vaga_na_volta = True
                            Exit Sub
                        ElseIf a = 1 Then
                            Exit For
                        End If
                        ' The free seat keeps its own number: seat 2 with player X becomes "2-X".
                        DgvMesa.Rows(pocao_jogador).Cells(0).Value = CStr(posicao_Libre) & "-" & Jogador_arrastar

                        CPFg = Jogador_arrastar_CPF
                        cartaog = Jogador_arrastar_cartao
                        torneiog = Jogador_arrastar_Torneio
                        Dim conver_nome_jogador1 As String() = (DgvMesa_Name.Split("_"))
                        colocacao = conver_nome_jogador1(1)
                        posicao = posicao_Libre
                        ' Table number comes from the grid name and seat number from the free row,
                        ' as in the paste.
                        Gravar_mesa_e_posicao_jogadores()
                        vaga_na_volta = True

                        DgvMesa.Rows(pocao_jogador).Cells(1).Value = Jogador_arrastar_CPF
                        DgvMesa.Rows(pocao_jogador).Cells(2).Value = Jogador_arrastar_cartao
                        DgvMesa.Rows(pocao_jogador).Cells(3).Value = Jogador_arrastar_Torneio

                        If Jogador_arrastar = "Disponível" Then
                            DgvMesa.Rows(pocao_jogador).Cells(0).Style.BackColor = Color.Green
                            DgvMesa.Rows(pocao_jogador).Cells(1).Value = ""
                            DgvMesa.Rows(pocao_jogador).Cells(2).Value = ""
                            DgvMesa.Rows(pocao_jogador).Cells(3).Value = ""
                        Else
                            DgvMesa.Rows(pocao_jogador).Cells(0).Style.BackColor = Color.WhiteSmoke
                        End If

                    End If
                End If

            Next


        Next

    End Sub
    ''' <summary>
    ''' Same layout and grid setup as ConfiguraDataGridView, but every seat starts free and nothing
    ''' is written. It then calls Sorteios_ja to place the players.
    ''' </summary>
    Public Sub ConfiguraDataGridView_com_jog_soteio_ja()
        Me.Controls.Clear()

        Dim wd_dgv As Integer = 0
        Dim Dgv_cont As Integer = 0
        Dim w_tela As Integer = 0
        Dim Altura_seguinte As Integer = 0
        Dim Dgv_linha As Integer = 1
        Dim fim_da_linha As Integer = 0 ' controla a altura das dgv fim de linha +1 é uma nova linha
        Dim o As Integer = 0
        Dim Mesa_cont As Integer = 0
        Dim nome_controel As String = ""
        Dim Posicao_Jogador(100000) As String
        Dim w_linha As Integer = 0


        Do
            wd_dgv = wd_dgv + 1
            Me.DgvMesa = New DataGridView
            With Me.DgvMesa

                .Top = 0
                .Left = w_linha + 3
                .BorderStyle = BorderStyle.Fixed3D
                .ColumnCount = 4
            End With

            Dim LAR_Color_Header As DataGridViewCellStyle

            LAR_Color_Header = DgvMesa.ColumnHeadersDefaultCellStyle
            LAR_Color_Header.BackColor = Color.CornflowerBlue
            LAR_Color_Header.ForeColor = Color.CornflowerBlue
            LAR_Color_Header.Font = New Font("Times New Roman", 20, FontStyle.Bold)
            LAR_Color_Header.Alignment = DataGridViewContentAlignment.BottomCenter

            o = Me.DgvMesa.Location.X
            Dgv_cont = Dgv_cont + DgvMesa.Width
            w_tela = Me.Width - Dgv_cont
            If fim_da_linha = 5 Then
                Dgv_cont = 0
                Altura_seguinte = 270 * Dgv_linha
                o = 3


                w_linha = 0
                Dgv_linha = (Dgv_linha + 1)
                fim_da_linha = 0
            End If

            fim_da_linha = fim_da_linha + 1
            ' indicador de fim de linha
            nome_dgv = ""
            nome_dgv = "dgvMesa_" & wd_dgv & ""

            With Me.DgvMesa
                .Name = nome_dgv
                .Size = New Size(380, 265)
                .Location = New Point(o, Altura_seguinte)
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
                .CellBorderStyle = DataGridViewCellBorderStyle.Raised

                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
                .GridColor = Color.Black

                .RowHeadersVisible = False

                .Columns(0).Name = "MESA-" & wd_dgv & ""

                .Columns(0).Width = 360

                .Columns(1).Name = "CPF"
                .Columns(1).Visible = False
                .Columns(2).Name = "Cartao"

                .Columns(3).Name = "Torneio"
                .Columns(3).Visible = False
                .ReadOnly = True
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
                .Font = New Font("Times New Roman", 16, FontStyle.Regular)
                .BackgroundColor = Color.WhiteSmoke
            End With
            Me.Controls.Add(DgvMesa)
            ' Handles on DgvMesa only follows the grid currently in the field, so this handler
            ' keeps earlier grids reporting their clicks.
            AddHandler Me.DgvMesa.Click, AddressOf DgvMesa_Click
            Dim porc_mes As Integer = 0
            porc_mes = wd_dgv - 1

            For I = 1 To CInt(Frm_Configuracaoes.Txt_qtd_jog_por_mesa.Text)

                If I > CInt(Frm_Configuracaoes.Txt_qtd_jog_por_mesa.Text) Then
                    Exit For
                Else
                    With DgvMesa.Rows
                        .Add(CStr(I) + "-Disponível", "", "", "")
                        .ToString()
                    End With
                    DgvMesa.Rows(I - 1).Cells(0).Style.BackColor = Color.Green
                End If

            Next
            Try
                ' A non-numeric table count throws and ends the loop after the first grid.
                If Int(Frm_Configuracaoes.Txt_qtd_Mesas.Text) = wd_dgv Then Exit Do

            Catch ex As Exception

                Exit Do
            End Try
            w_linha = w_linha + 385

        Loop Until w_linha > 9945

        Sorteios_ja()

    End Sub

    ''' <summary>
    ''' The sender is the grid itself, so its name goes into DgvMesa_Name.
    ''' </summary>
    Private Sub DgvMesa_Click(sender As Object, e As EventArgs) Handles DgvMesa.Click
        SubMouseUp(sender, e)
    End Sub
    ''' <summary>
    ''' Places players from Dgv_sorteio_jog_ja at the "Mesa" and "Posição" given in each row,
    ''' updating the grids only. When a row has no table or cannot be read, it hands the rest to
    ''' Sorteios_segundarios, except when VerNotelao is 1.
    ''' </summary>
    Public Sub Sorteios_ja()
        Frm_Configuracaoes.Hide()


        Dim cont_jogadores As Integer = 0
        Dim Contador As Integer = 0
        ' Rows to process are the drawn count plus any players still counted in txtCount.
        cont_jogadores = CInt(Frm_Configuracaoes.Btn_jog_sorteio.Text)
        If CInt(Frm_Configuracaoes.txtCount.Text) > 0 Then

            cont_jogadores = cont_jogadores + CInt(Frm_Configuracaoes.txtCount.Text)
        End If

        For j As Integer = 0 To cont_jogadores
            If j = cont_jogadores Then

                Exit Sub

            Else

                Try
                    ' If this cell cannot be read, mes_segundario keeps its value from the
                    ' previous row or call.
                    mes_segundario = Frm_Configuracaoes.Dgv_sorteio_jog_ja.Rows(j).Cells("Mesa").Value
                Catch ex As Exception

                End Try
                ' For an Integer, Nothing compares as 0, so this is the no-table case.
                If mes_segundario = Nothing Then

                    ' Resumes from the table in the last grid name: "dgvMesa_3" gives 3. An empty
                    ' name splits to one empty part and is skipped.
                    Dim conver_nome_jogador As String() = (DgvMesa_Name.Split("_"))

                    If conver_nome_jogador(0) <> "" Then

                        mes_segundario = conver_nome_jogador(1)

                    End If
                    ' One table with fewer than 10 drawn players starts the fallback from 0, so
                    ' its first increment gives table 1.
                    If CInt(Frm_Configuracaoes.Btn_jog_sorteio.Text) < 10 And CInt(Frm_Configuracaoes.Txt_qtd_Mesas.Text) = 1 Then

                        mes_segundario = Nothing
                    End If
                    If CInt(Frm_Configuracaoes.Btn_jog_sorteio.Text) = 9 And CInt(Frm_Configuracaoes.Txt_qtd_Mesas.Text) = 1 Then
                        Exit Sub
                    End If
                    If CInt(Frm_Configuracaoes.txtCount.Text) = 0 Then
                        Exit Sub
                    End If
                    ' Starting at the last table wraps as well: the increment passes the table
                    ' count and goes back to table 1.
                    If mes_segundario = CInt(Frm_Configuracaoes.Txt_qtd_Mesas.Text) Then
                        mes_segundario = Nothing

                    End If
                    If Frm_Configuracaoes.VerNotelao = 1 Then
                        Exit Sub
                    End If
                    Sorteios_segundarios()
                    Exit For
                End If

                DgvMesa_Name = "dgvMesa_" & mes_segundario & ""


                For Each c As Control In Me.Controls
                    If TypeOf c Is DataGridView Then

                        Dim searchCriteria As String = c.Name
                        If searchCriteria = DgvMesa_Name Then
                            c.Focus()
                            Me.DgvMesa = DirectCast(c, DataGridView)
                            Dim pocao_jogador As Integer = 0
                            ' A failed read, such as a DBNull seat or no row at j, stops placing
                            ' drawn players and switches to the fallback.
                            Try
                                Jogador_arrastar_CPF = Frm_Configuracaoes.Dgv_sorteio_jog_ja.Rows(j).Cells(1).Value

                                Jogador_arrastar_cartao = Frm_Configuracaoes.Dgv_sorteio_jog_ja.Rows(j).Cells(2).Value

                                Jogador_arrastar_Torneio = Frm_Configuracaoes.Dgv_sorteio_jog_ja.Rows(j).Cells(3).Value

                                Jogador_arrastar = Frm_Configuracaoes.Dgv_sorteio_jog_ja.Rows(j).Cells(0).Value
                                pocao_jogador = Frm_Configuracaoes.Dgv_sorteio_jog_ja.Rows(j).Cells("Posição").Value
                            Catch ex As Exception
                                If Frm_Configuracaoes.VerNotelao = 1 Then Exit Sub
                                Sorteios_segundarios()
                                Exit Sub
                            End Try
                            ' Seats are numbered from 1 and rows from 0: Posição 3 fills row 2
                            ' with "3-name".
                            Dim pocao_jog As Integer = (pocao_jogador - 1)
                            DgvMesa.Rows(pocao_jog).Cells(0).Value = CStr(pocao_jogador) & "-" & Jogador_arrastar

                            CPFg = Jogador_arrastar_CPF
                            cartaog = Jogador_arrastar_cartao
                            torneiog = Jogador_arrastar_Torneio
                            Dim conver_nome_jogador1 As String() = (DgvMesa_Name.Split("_"))
                            colocacao = conver_nome_jogador1(1)
                            ' The shared fields are set, but Gravar_mesa_e_posicao_jogadores is
                            ' not called for these seats.
                            posicao = pocao_jogador
                            DgvMesa.Rows(pocao_jog).Cells(1).Value = Jogador_arrastar_CPF
                            DgvMesa.Rows(pocao_jog).Cells(2).Value = Jogador_arrastar_cartao
                            DgvMesa.Rows(pocao_jog).Cells(3).Value = Jogador_arrastar_Torneio

                            If Jogador_arrastar = "Disponível" Then
                                DgvMesa.Rows(pocao_jog).Cells(0).Style.BackColor = Color.Green
                                DgvMesa.Rows(pocao_jog).Cells(1).Value = ""
                                DgvMesa.Rows(pocao_jog).Cells(2).Value = ""
                                DgvMesa.Rows(pocao_jog).Cells(3).Value = ""
                            Else
                                DgvMesa.Rows(pocao_jog).Cells(0).Style.BackColor = Color.WhiteSmoke
                            End If

                            Exit For
                        End If
                    End If

                Next

            End If
        Next

    End Sub
    ''' <summary>
    ''' Draws a random table and seat and looks them up in fichas_torneio on connection3. It draws
    ''' again recursively while the pair has a row with a nonzero CPF, leaving the result in
    ''' colocacao and posicao. A failed query returns with the last drawn pair.
    ''' </summary>
    Private Sub Buscar_repeticao()

        Dim rnd As Random = rndSorteio
        Dim rnd3 As Object = Int(Frm_Configuracaoes.Txt_qtd_Mesas.Text) + 1
        colocacao = rnd.Next(1, rnd3)
        Dim rnd2 As Object = Int(Frm_Configuracaoes.Txt_qtd_jog_por_mesa.Text) + 1
        posicao = rnd.Next(1, rnd2)
        Dim cmd As MySqlCommand
        cmd = connection3.CreateCommand
        connection3.Close()


        connection3.Open()

        cmd.CommandText = "SELECT * FROM fichas_torneio WHERE ft_torneio_id=@torneio And ft_colocacao=" & colocacao & " And ft_posicao=" & posicao & ""
        cmd.Parameters.AddWithValue("@torneio", torneiog)
        Dim myReader As MySqlDataReader
        Try
            myReader = cmd.ExecuteReader
        Catch myerror As Exception
            Exit Sub
        End Try
        ' A seat with no row or a null CPF keeps 0 and counts as free.
        Dim cpf_bus As Integer = 0

        If myReader.Read Then

            If Not IsDBNull(myReader("ft_cpf")) Then
                cpf_bus = CStr(myReader("ft_cpf"))


            End If


        End If
        If cpf_bus <> 0 Then
            Buscar_repeticao()
        End If
    End Sub
    ''' <summary>
    ''' Inserts Log_Informacaoe into log_erros on its own connection, connection1, with the text
    ''' passed as a parameter. A failure shows a fixed message and returns.
    ''' </summary>
    Public Sub LOG()
        Dim cmd As MySqlCommand
        Dim myReader As MySqlDataReader = Nothing
        cmd = connection1.CreateCommand
        connection1.Close()
        connection1.Open()
        cmd.CommandText = ""
        cmd.CommandText = "INSERT INTO log_erros (Log_Informacaoe) VALUES (@info)"
        cmd.Parameters.AddWithValue("@info", Log_Informacaoe)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERROR 147")
            Exit Sub
        End Try
        connection1.Close()
    End Sub
End Class
