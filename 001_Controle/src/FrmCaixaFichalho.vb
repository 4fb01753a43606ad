' Manages a cashier's chip count for one session in two MySQL-backed grids. The left grid holds
' the fichalho rows. The right grid lists dealers, and switches to one dealer's returned items
' when that dealer's "+" button is pressed. Most queries filter on the session id and the shared
' MetodoConexao.USUARIO, which the combo box sets, so choosing another name reloads both grids for
' it. FICHALHO collects chip values into TIPO_FICHAS, and GravarDealerNome uses that list to seed
' a new dealer's items, so the left grid must be loaded first. Edits save at once: a left-grid
' edit rewrites all of that name's rows, while a right-grid edit inserts or updates one dealer or
' item.
Imports MySql.Data.MySqlClient

''' <summary>
''' Cashier chip screen for one session. The left grid holds the chosen cashier's fichalho rows. The
''' right grid holds that cashier's dealers and their returned items. Everything is keyed by CAIX_ID
''' and the shared MetodoConexao.USUARIO, which holds the chosen fichário's name while the form is
''' open; the signed-in cashier's name is put back when it closes.
''' </summary>
Public Class FrmCaixaFichalho

    ''' <summary>
    ''' Session id, read from FrmMenuPrincipal.caixa_id on load. It goes into the fichalho and
    ''' dealer queries as fi_cx_id or fd_cx_id.
    ''' </summary>
    Dim CAIX_ID As Integer = 0
    ''' <summary>
    ''' Name whose rows are shown. The combo's handler keeps it equal to MetodoConexao.USUARIO, and
    ''' LER_FICHALHO loads nothing while it is empty.
    ''' </summary>
    Dim USUA_NOME As String = Nothing
    Public MODULO_CAIXA_DIA As String = Nothing
    Dim CAIX_ID_ANT As Integer = 0

    ''' <summary>
    ''' Buffers for one fichalho row. FICHALHO fills them per database row and GRAVAR_FICHALHO per
    ''' grid row, and both reset them first, so a NULL column or an unreadable cell keeps the
    ''' default instead of the previous row's value.
    ''' </summary>
    Dim fi_id As Integer = 0
    Dim fi_cx_id As Integer = CAIX_ID
    Dim fi_nome As String = String.Empty
    Dim fi_valor As Decimal = 0.00
    Dim fi_qtd As Integer = 0
    Dim fi_sair As Decimal = 0.00
    Dim fi_devolver As Decimal = 0.00
    Dim fi_tipo As Integer = 0
    Dim fi_usuario As String = MetodoConexao.USUARIO
    ''' <summary>
    ''' Chip values read by FICHALHO in row order, at indexes 0 to 100, with QTD_FICHAS as the
    ''' count. The slots after the last value stay 0, and GravarDealerNome stops at the first 0, so
    ''' a chip worth 0 would cut the list short at that point.
    ''' </summary>
    Public TIPO_FICHAS(100) As Integer
    Public QTD_FICHAS As Integer = 0

    ''' <summary>
    ''' Shared by GRAVAR_FICHALHO for its delete and all its inserts. Each save begins a new
    ''' transaction and stores it here.
    ''' </summary>
    Dim transaction As MySqlTransaction = Nothing
    Dim strSQL As String = String.Empty

    ''' <summary>
    ''' Row and column of the left-grid cell being edited, taken in CellBeginEdit. The Delete key
    ''' also sets RowsEdit.
    ''' </summary>
    Dim RowsEdit As Integer = 0
    Dim ColumEdit As Integer = 0

    ''' <summary>
    ''' Dealer picked with a right-grid button. The rename UPDATE in GravarDealerNome, the item save
    ''' in DgvDevolucaoDealer_CellEndEdit and the reloads after a failed check all read fd_id. It
    ''' must therefore hold the dealer whose items are on screen.
    ''' </summary>
    Dim dealer As String = ""
    Dim fd_id As Integer = 0

    ''' <summary>
    ''' True while the right grid shows one dealer's items, which is set at the end of
    ''' LerDetalheFichasDevl. False while it shows the dealer list. The right grid's click and
    ''' end-edit handlers branch on it.
    ''' </summary>
    Dim LendoDetalhesFichas As Boolean = False
    ''' <summary>
    ''' Cell being edited in the right grid, recorded in its CellBeginEdit because CellEndEdit takes
    ''' the row and column from here.
    ''' </summary>
    Dim DgvDealerRowsEdit As Integer = 0
    Dim DgvDealerColumEdit As Integer = 0
    ''' <summary>
    ''' Signed-in name, saved on load and written back to MetodoConexao.USUARIO when the form
    ''' closes, since the combo overwrites that shared value.
    ''' </summary>
    Dim usuario_caixa As String = Nothing

    ''' <summary>
    ''' Loads the distinct names that have fichalho rows in this session into the combo, then fills
    ''' both grids for the starting name.
    ''' </summary>
    Private Sub FrmCaixaFichalho_Load(sender As Object, e As EventArgs) Handles Me.Load
        usuario_caixa = MetodoConexao.USUARIO
        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim sql As String
        Dim dtset As New DataTable
        Dim dtset1 As New DataTable
        CAIX_ID = FrmMenuPrincipal.caixa_id
        CAIX_ID_ANT = CAIX_ID - 1
        ' The shared connection may have been left open elsewhere, and Open throws on an open
        ' connection, so it is closed first. The same Close-then-Open pair comes before most
        ' queries below.
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        ' GROUP BY gives one sorted entry per name for the combo's list and its suggestions.
        sql = "SELECT fi_usuario FROM fichalho WHERE fi_cx_id= " & CAIX_ID & " group by fi_usuario order by fi_usuario"
        cmd.CommandType = CommandType.Text
        cmd.CommandText = sql
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        dtset.Load(dr)
        With cb_fichario
            .DisplayMember = "fi_usuario"
            .DataSource = dtset.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With
        cmd.Dispose()
        MetodoConexao.connection.Close()
        USUA_NOME = cb_fichario.Text
        ' With no names in this session the combo is empty, so the shared name is cleared and
        ' neither grid loads. Otherwise the first load uses MetodoConexao.USUARIO as it stands,
        ' because USUA_NOME is then taken from it and not from the combo text.
        If cb_fichario.Text.Count = 0 Then
            USUA_NOME = ""
            MetodoConexao.USUARIO = ""
        End If
        USUA_NOME = MetodoConexao.USUARIO
        LER_FICHALHO()
        CarregarFichasDevol(CAIX_ID)
        DgvListado.DataSource = Nothing
        cb_fichario.Focus()
    End Sub

    Private Sub FrmCaixaFichalho_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        MetodoConexao.USUARIO = usuario_caixa
        ' The next opening makes the dealer grid's window again, and Mono then binds its columns anew
        ' (after the button columns): it sizes by cells only once CarregarFichasDevol has its columns in.
        DgvDevolucaoDealer.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
    End Sub

    Private Sub cb_fichario_Leave(sender As Object, e As EventArgs) Handles cb_fichario.Leave, cb_fichario.SelectedValueChanged, cb_fichario.SelectedIndexChanged
        USUA_NOME = cb_fichario.Text
        MetodoConexao.USUARIO = USUA_NOME
        LER_FICHALHO()
        CarregarFichasDevol(CAIX_ID)
    End Sub

    ''' <summary>
    ''' Clears the dealer label and loads the left grid, unless no name is chosen.
    ''' </summary>
    Private Sub LER_FICHALHO()
        Label13.Text = ""
        If USUA_NOME = "" Then Exit Sub
        FICHALHO(CAIX_ID, USUA_NOME)
    End Sub

    ''' <summary>
    ''' Resets the row buffers. fi_usuario defaults to the shared name, so a NULL fi_usuario column
    ''' reads as the current cashier.
    ''' </summary>
    Private Sub LimparVariaveis()
        fi_id = 0
        fi_cx_id = CAIX_ID
        fi_nome = Nothing
        fi_valor = 0
        fi_qtd = 0
        fi_sair = 0
        fi_devolver = 0
        fi_tipo = 0
        fi_usuario = MetodoConexao.USUARIO
    End Sub

    ''' <summary>
    ''' Rebuilds the left grid for session CXID and name CXUSUA. It collects each row's chip value
    ''' into TIPO_FICHAS and adds that chip's dealer returns to the Devolver cell.
    ''' </summary>
    Private Sub FICHALHO(ByVal CXID As Integer, ByVal CXUSUA As String)
        Dim SQL As String = Nothing

        MetodoConexao.connection3.Close()
        MetodoConexao.connection3.Open()

        ' Both clears are wrapped because Rows.Clear throws on a bound grid. A failure is ignored
        ' and loading goes on.
        Try
            DgvListado.DataSource = Nothing
        Catch ex As Exception
        End Try

        Try
            DgvListado.Rows.Clear()
        Catch ex As Exception
        End Try

        SQL = "SELECT * " & _
              "FROM fichalho" & _
              " WHERE fi_cx_id=" & CXID & " AND fi_usuario=@usuario;"
        Dim objCmd As MySqlCommand = MetodoConexao.connection3.CreateCommand
        Dim RConfig As MySqlDataReader = Nothing

        MetodoConexao.connection3.Close()
        MetodoConexao.connection3.Open()
        Try
            objCmd.CommandText = SQL
            objCmd.Parameters.AddWithValue("@usuario", CXUSUA)
            RConfig = objCmd.ExecuteReader()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EconomiC Poker Clube - CAIXA FICHALHO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' If the query fails the grid stays empty and TOTAIS does not run.
            Exit Sub
        End Try
        ' The chip list restarts on every load. Clearing the whole array keeps values from an
        ' earlier, longer list from trailing the new ones.
        QTD_FICHAS = 0
        Array.Clear(TIPO_FICHAS, 0, TIPO_FICHAS.Length)
        While RConfig.Read
            Call LimparVariaveis()
            If IsDBNull(RConfig.Item("fi_id")) = False Then fi_id = RConfig.Item("fi_id")
            If IsDBNull(RConfig.Item("fi_cx_id")) = False Then fi_cx_id = RConfig.Item("fi_cx_id")
            If IsDBNull(RConfig.Item("fi_nome")) = False Then fi_nome = RConfig.Item("fi_nome")
            If IsDBNull(RConfig.Item("fi_valor")) = False Then fi_valor = RConfig.Item("fi_valor")
            If IsDBNull(RConfig.Item("fi_qtd")) = False Then fi_qtd = RConfig.Item("fi_qtd")
            If IsDBNull(RConfig.Item("fi_sair")) = False Then fi_sair = RConfig.Item("fi_sair")
            If IsDBNull(RConfig.Item("fi_devolver")) = False Then fi_devolver = RConfig.Item("fi_devolver")
            If IsDBNull(RConfig.Item("fi_tipo")) = False Then fi_tipo = RConfig.Item("fi_tipo")
            If IsDBNull(RConfig.Item("fi_usuario")) = False Then fi_usuario = RConfig.Item("fi_usuario")

            Dim testeFicha As Boolean = False
            If fi_sair = 1 Then
                testeFicha = True
            Else
                testeFicha = False
            End If

            ' Each row adds its value in row order, duplicates included.
            TIPO_FICHAS(QTD_FICHAS) = fi_valor
            QTD_FICHAS += 1
            ' A second connection is used because connection3 still holds this loop's open reader,
            ' and a MySQL connection serves one open reader at a time.
            Dim objCmd1 As MySqlCommand = MetodoConexao.connection5.CreateCommand
            Dim RConfig1 As MySqlDataReader = Nothing
            Dim fd_devol_dealer As Decimal = 0
            MetodoConexao.connection5.Close()
            MetodoConexao.connection5.Open()
            Try
                ' Sums what this name's dealers returned of this chip value in the session. Str
                ' writes the decimal with a period whatever the culture.
                objCmd1.CommandText = "SELECT sum(fd_devol) AS fd_devol
                                    FROM fichas_devol_por_dealer
                                    LEFT JOIN itens_fichas_devol_por_dealer ON ifd_fd_id=fd_id
                                    WHERE fd_cx_id=" & CXID & " AND ifd_valor=" & Str(fi_valor) & " AND fd_usuario=@usuario"
                objCmd1.Parameters.AddWithValue("@usuario", CXUSUA)
                RConfig1 = objCmd1.ExecuteReader()
                If RConfig1.Read Then
                    If IsDBNull(RConfig1.Item("fd_devol")) = False Then
                        fd_devol_dealer = RConfig1.Item("fd_devol")
                        ' The Devolver cell shows the stored fi_devolver plus the dealer returns.
                        ' The added part goes in the cell's Tag so GRAVAR_FICHALHO can take it off
                        ' before saving. Stored 10 with dealer returns of 30 shows 40 with Tag 30,
                        ' and a save writes 40 - 30 = 10 back.
                        fi_devolver += fd_devol_dealer
                    End If
                End If
                MetodoConexao.connection5.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "EconomiC Poker Clube - CAIXA FICHALHO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Total is derived, not read: value 25 with quantity 40 gives 1000.
            Dim fi_total As Decimal = fi_valor * fi_qtd
            ' Values must follow the designer column order ID, Nome, Valor, Qtd, Total, Sair,
            ' Devolver, ClmDgDelBtnDeletar. fi_tipo lands in the button column and is kept in its Tag.
            Dim fi_linha As Integer = DgvListado.Rows.Add(fi_id, fi_nome, fi_valor, fi_qtd, fi_total, fi_sair, fi_devolver, fi_tipo)
            DgvListado.Rows(fi_linha).Cells("Devolver").Tag = fd_devol_dealer
            DgvListado.Rows(fi_linha).Cells(7).Tag = fi_tipo
        End While
        MetodoConexao.connection3.Close()
        DgvListado.Columns("ID").Visible = False
        DgvListado.Columns("Valor").DefaultCellStyle.Format = "N0"
        DgvListado.Columns("Sair").DefaultCellStyle.Format = "N0"
        DgvListado.Columns("Devolver").DefaultCellStyle.Format = "N0"
        DgvListado.Columns("Total").DefaultCellStyle.Format = "N0"
        DgvListado.Enabled = True
        Call TOTAIS()
        ' Rows.Count includes the new-row placeholder, so more than 1 means at least one data row.
        If DgvListado.Rows.Count > 1 Then Call FormatQtdDevol()
    End Sub

    ''' <summary>
    ''' Saves the whole left grid for the current name. One transaction deletes all of that name's
    ''' rows in the session, then inserts one row per non-blank grid row. It runs after every cell
    ''' edit and after a Delete-key removal, so a row missing from the grid is gone from the table
    ''' after the next save.
    ''' </summary>
    Private Sub GRAVAR_FICHALHO()
        If MetodoConexao.USUARIO = "" Then
            MsgBox("Favor Digitar um nome para o fichário")
            DgvListado.DataSource = Nothing
            DgvListado.CurrentRow.Selected = False
            cb_fichario.Focus()
            Exit Sub
        End If
        ' If MetodoConexao reports no local connection, it tries once more to connect, and nothing
        ' is saved if that fails too.
        If MetodoConexao.ConectarLocal = False Then Call MetodoConexao.MysqlLocalConexao()
        If MetodoConexao.ConectarLocal = False Then Exit Sub

        strSQL = Nothing
        Dim cmd As MySqlCommand
        cmd = MetodoConexao.connection.CreateCommand()
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        ' The insert commands below are built with this transaction, so they join the delete in
        ' one unit.
        transaction = MetodoConexao.connection.BeginTransaction()
        cmd.Transaction = transaction

        ' Saving replaces every row of this session and cashier: delete here, then reinsert the
        ' grid. The delete runs in the same transaction as the inserts below, so a rollback there
        ' brings the deleted rows back.
        cmd.CommandText = "DELETE FROM fichalho WHERE fi_cx_id=" & CAIX_ID & " AND fi_usuario=@usuario"
        cmd.Parameters.AddWithValue("@usuario", MetodoConexao.USUARIO)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EconomiC Poker Clube - GRAVAR FICHALHO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            transaction.Rollback()
            Exit Sub
        End Try

        DgvListado.EndEdit()
        Try
            ' Count - 2 stops before the new-row placeholder.
            For f = 0 To DgvListado.Rows.Count - 2
                fi_cx_id = CAIX_ID
                fi_nome = Nothing
                fi_valor = 0
                fi_qtd = 0
                fi_sair = 0
                fi_devolver = 0
                fi_tipo = 0
                fi_usuario = MetodoConexao.USUARIO
                fi_nome = Trim(DgvListado.Rows(f).Cells("NOME").Value)
                ' Rows whose trimmed name is empty are skipped. Because the delete already removed
                ' them, they vanish from the table. DgvListado_CellBeginEdit fills in "FICHAS" for
                ' an empty name so that such rows are kept.
                If Trim(fi_nome) <> Nothing Then
                    fi_qtd = DgvListado.Rows(f).Cells("Qtd").Value
                    Try
                        fi_valor = DgvListado.Rows(f).Cells("Valor").Value
                        ' The N0-formatted value is written back so the grid shows what was saved.
                        ' A value that won't convert leaves fi_valor at 0 and the cell unchanged.
                        DgvListado.Rows(f).Cells("Valor").Value = Format(fi_valor, "N0")
                    Catch ex As Exception
                    End Try
                    Dim fi_total As Decimal = fi_valor * fi_qtd
                    Try
                        DgvListado.Rows(f).Cells("Total").Value = Format(fi_total, "N0")
                    Catch ex As Exception
                    End Try
                    fi_sair = DgvListado.Rows(f).Cells("Sair").Value
                    fi_devolver = DgvListado.Rows(f).Cells("Devolver").Value
                    ' Takes off the dealer returns FICHALHO added for display, so only the
                    ' cashier's own figure is stored.
                    If DgvListado.Rows(f).Cells("Devolver").Tag IsNot Nothing Then fi_devolver -= CDec(DgvListado.Rows(f).Cells("Devolver").Tag)
                    Try
                        ' fi_tipo comes from the Tag set in FICHALHO. A row typed in by hand has
                        ' no Tag and stores 0.
                        fi_tipo = DgvListado.Rows(f).Cells(7).Tag
                    Catch ex As Exception
                    End Try

                    ' fi_id is left out of the column list, so the inserted rows do not reuse the
                    ' IDs shown in the grid.
                    strSQL = "INSERT INTO fichalho " & _
                             "(" & _
                             " fi_cx_id " & ",fi_nome " & ",fi_valor " & ",fi_qtd " & ",fi_sair " & ",fi_devolver " & ",fi_tipo " & ",fi_usuario " & ")" & _
                             "VALUES " & _
                             "( " & _
                             " " & fi_cx_id & _
                    " ,@fi_nome" & _
                    " ," & Str(fi_valor) & _
                    " ," & fi_qtd & _
                    " ," & Str(fi_sair) & _
                    " ," & Str(fi_devolver) & _
                    " ," & fi_tipo & _
                    " ,@fi_usuario )"

                    Dim cmd1 As New MySqlCommand(strSQL, MetodoConexao.connection, transaction)
                    cmd1.Parameters.AddWithValue("@fi_nome", fi_nome)
                    cmd1.Parameters.AddWithValue("@fi_usuario", fi_usuario)
                    cmd1.ExecuteNonQuery()
                End If
            Next
            ' The commit comes only after every row is inserted. Any failed insert rolls back the
            ' delete too, leaving the table as it was before the save.
            transaction.Commit()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EconomiC Poker Clube - GRAVAR FICHALHO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Try
                transaction.Rollback()
            Catch ex1 As Exception
            End Try
        End Try
        ' Totals are recalculated from the grid whether or not the save succeeded.
        TOTAIS()
    End Sub

    ''' <summary>
    ''' Starting to edit the value column (index 2 in the designer order) on a row with no name
    ''' fills in "FICHAS". GRAVAR_FICHALHO skips blank names, so this keeps the row.
    ''' </summary>
    Private Sub DgvListado_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DgvListado.CellBeginEdit
        RowsEdit = DgvListado.CurrentCell.RowIndex
        ColumEdit = DgvListado.CurrentCell.ColumnIndex
        If ColumEdit = 2 Then
            If Trim(DgvListado.Rows(RowsEdit).Cells("Nome").Value) = Nothing Then
                DgvListado.Rows(RowsEdit).Cells("Nome").Value = "FICHAS"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sums the left grid into the labels and colors the two return panels. TOT_VALOR is the value
    ''' returned minus the total issued. For example, value 5 with quantity 100 gives Total 500, and
    ''' Devolver 80 then gives (500 - 400) * -1 = -100, shown in red. A positive result is pink and
    ''' zero is green.
    ''' </summary>
    Public Sub TOTAIS()
        DgvListado.Refresh()
        Dim Total_Qtd As Decimal = 0.00
        Dim Total_Valor As Decimal = 0.00
        Dim Total_Total As Decimal = 0.00
        Dim Total_Sair As Decimal = 0.00
        Dim Total_Devolver As Decimal = 0.00
        Dim Total_Devolver_Valor As Decimal = 0.00
        For I = 0 To DgvListado.RowCount - 1
            If IsDBNull(DgvListado.Rows(I).Cells("Qtd").Value) = False Then
                Total_Qtd += DgvListado.Rows(I).Cells("Qtd").Value
            End If
            If IsDBNull(DgvListado.Rows(I).Cells("Valor").Value) = False Then
                Total_Valor += DgvListado.Rows(I).Cells("Valor").Value
            End If
            If IsDBNull(DgvListado.Rows(I).Cells("Total").Value) = False Then
                Total_Total += DgvListado.Rows(I).Cells("Total").Value
            End If
            If IsDBNull(DgvListado.Rows(I).Cells("Sair").Value) = False Then
                Total_Sair += DgvListado.Rows(I).Cells("Sair").Value
            End If
            If IsDBNull(DgvListado.Rows(I).Cells("Devolver").Value) = False Then
                Total_Devolver += DgvListado.Rows(I).Cells("Devolver").Value
                ' Only rows with a positive Devolver add value × Devolver to Total_Devolver_Valor.
                If DgvListado.Rows(I).Cells("Devolver").Value > 0 Then
                    If IsDBNull(DgvListado.Rows(I).Cells("Valor").Value) = False Then
                        Try
                            Total_Devolver_Valor += DgvListado.Rows(I).Cells("Valor").Value * DgvListado.Rows(I).Cells("Devolver").Value
                        Catch ex As Exception
                        End Try
                    End If

                End If
            End If
        Next
        LBL_QTD.Text = Format(Total_Qtd, "N0")
        LblValTot.Text = Format(Total_Total, "N0")
        LBL_VALOR.Text = Format(Total_Valor, "N0")
        Dim TOT_VALOR As Decimal = (Total_Total - Total_Devolver_Valor) * -1
        LBL_VALOR.Text = Format(TOT_VALOR, "N0")
        LBL_DEVOLVER.Text = Format(Total_Devolver, "N0")
        ' PanelDEVOL compares returned chips with the quantity: 80 of 100 is red, 120 is pink and
        ' 100 is green. PnlValorDev takes the same color here, and the TOT_VALOR test below then
        ' replaces it.
        If Total_Devolver < Total_Qtd Then
            PanelDEVOL.BackColor = Color.Red
            PnlValorDev.BackColor = Color.Red
        ElseIf Total_Devolver > Total_Qtd Then
            PanelDEVOL.BackColor = Color.LightPink
            PnlValorDev.BackColor = Color.LightPink
        Else
            PanelDEVOL.BackColor = Color.LightGreen
            PnlValorDev.BackColor = Color.LightGreen
        End If
        If TOT_VALOR < 0 Then
            PnlValorDev.BackColor = Color.Red
        ElseIf TOT_VALOR > 0 Then
            PnlValorDev.BackColor = Color.LightPink
        Else
            PnlValorDev.BackColor = Color.LightGreen
        End If
        If DgvListado.Rows.Count > 1 Then Call FormatQtdDevol()
    End Sub

    ''' <summary>
    ''' The button in column 7 deletes one chip row after confirmation, but only when no dealer item
    ''' of this name and session has the same chip value. Otherwise the row stays.
    ''' </summary>
    Private Sub DgvListado_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvListado.CellContentClick
        If e.ColumnIndex = 7 Then
            Try
                If DgvListado.CurrentRow.Cells(e.ColumnIndex).Value = "Deletar" Then
                    Dim CX_ID As Integer = DgvListado.CurrentRow.Cells("ID").Value
                    Dim ValorFichas As Decimal = DgvListado.CurrentRow.Cells("Valor").Value
                    Dim Mens As String = "Excluir as Fichas " & vbLf & DgvListado.CurrentRow.Cells("Valor").Value & " Tem Certeza?"
                    Dim Msgstyle As String = MsgBoxStyle.YesNo + MsgBoxStyle.Question
                    Dim Resultado As Short
                    Resultado = MsgBox(Mens, Msgstyle)
                    If Resultado = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    Dim objCmd1 As MySqlCommand = MetodoConexao.connection.CreateCommand
                    Dim RConfig1 As MySqlDataReader = Nothing
                    MetodoConexao.connection.Close()
                    MetodoConexao.connection.Open()
                    objCmd1.CommandText = Nothing
                    Dim ifd_valor As Integer = 0
                    ' Sums ifd_valor over matching items. For value 5 with two dealer items the
                    ' sum is 10, so any match makes it positive and blocks the delete.
                    objCmd1.CommandText = "SELECT SUM(ifd_valor) as ifd_valor  FROM fichas_devol_por_dealer" & _
                                " LEFT JOIN itens_fichas_devol_por_dealer ON ifd_fd_id=fd_id" & _
                                " WHERE ifd_valor = " & Str(ValorFichas) & " and fd_cx_id = " & CAIX_ID & " and fd_usuario = @usuario;"
                    objCmd1.Parameters.AddWithValue("@usuario", MetodoConexao.USUARIO)
                    Try
                        RConfig1 = objCmd1.ExecuteReader()
                        If RConfig1.Read Then
                            If IsDBNull(RConfig1.Item("ifd_valor")) = False Then
                                ifd_valor = RConfig1.Item("ifd_valor")
                            End If
                        End If
                        MetodoConexao.connection.Close()
                    Catch ex As Exception
                        MetodoConexao.connection.Close()
                        Dim msgerr As String = ex.Message
                        MsgBox(msgerr)
                        Exit Sub
                    End Try
                    If ifd_valor > 0 Then
                        MessageBox.Show("Fichas possui movimento não pode ser deletado.",
                                     "EconomiC Poker Clube",
                                     MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' Deletes the row by its ID directly in the table, then reloads both grids
                    ' from the database.
                    Call DeletarFichalhos(CX_ID, CAIX_ID)
                    Btn_atualizar_Click(sender, e)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every finished edit in the left grid saves all of its rows at once.
    ''' </summary>
    Private Sub DgvListado_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvListado.CellEndEdit
        Call GRAVAR_FICHALHO()
    End Sub

    Private Sub Btn_atualizar_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click
        LER_FICHALHO()
        CarregarFichasDevol(CAIX_ID)
    End Sub

    ''' <summary>
    ''' Delete removes the current grid row and saves. Because the save replaces all rows, the
    ''' removed row leaves the table. On the new-row placeholder RemoveAt throws and nothing is
    ''' saved.
    ''' </summary>
    Private Sub DgvListado_KeyDown(sender As Object, e As KeyEventArgs) Handles DgvListado.KeyDown
        If e.KeyValue = Keys.Delete Then
            Try
                e.Handled = True
                RowsEdit = DgvListado.CurrentCell.RowIndex
                DgvListado.Rows.RemoveAt(RowsEdit)
                DgvListado.EndEdit()
                Call GRAVAR_FICHALHO()
                TOTAIS()
            Catch ex As Exception
                Exit Sub
            End Try
        Else

        End If
    End Sub

    ''' <summary>
    ''' DgvPremio_EditingControlShowing also handles this event, and the grid reuses its TextBox
    ''' editor. So each handler removes its own KeyPress handler before adding it again, keeping
    ''' one Tb_KeyPress and one Tb_KeyPress1 on the control.
    ''' </summary>
    Private Sub DgvListado_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvListado.EditingControlShowing
        Dim tb As TextBox = TryCast(e.Control, TextBox)
        If tb IsNot Nothing Then
            RemoveHandler tb.KeyPress, AddressOf Tb_KeyPress
            AddHandler tb.KeyPress, AddressOf Tb_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' While editing columns 1 to 4 (Nome, Valor, Qtd and Total in the designer order), only digits
    ''' and control keys get through. Tb_KeyPress1 also handles the same TextBox's KeyPress, so both
    ''' see each key and the last handler to set e.Handled decides.
    ''' </summary>
    Private Sub Tb_KeyPress(sender As Object, e As KeyPressEventArgs)
        If DgvListado.CurrentCell.ColumnIndex = 1 Or DgvListado.CurrentCell.ColumnIndex = 2 Or DgvListado.CurrentCell.ColumnIndex = 3 Or DgvListado.CurrentCell.ColumnIndex = 4 Then
            If Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar) Then
                e.Handled = True
            End If
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the right grid as the dealer list for session CxId and the current name, with one row
    ''' per dealer. The + and Deletar button columns are added after the data.
    ''' </summary>
    Private Sub CarregarFichasDevol(ByVal CxId As Integer)
        If MetodoConexao.USUARIO = "" Then Exit Sub

        LendoDetalhesFichas = False
        Dim dadapter As MySqlDataAdapter = Nothing
        Dim comando As MySqlCommand = Nothing
        Dim myDataSet As New DataSet

        Try
            DgvDevolucaoDealer.DataSource = Nothing
            DgvDevolucaoDealer.DataMember = Nothing
        Catch ex As Exception
        End Try

        Try
            DgvDevolucaoDealer.Rows.Clear()
        Catch ex As Exception
        End Try

        Try
            DgvDevolucaoDealer.Columns.Clear()
        Catch ex As Exception
        End Try

        Try
            myDataSet.Clear()
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            ' The LEFT JOIN keeps dealers that have no items. For them SUM(ifd_valor) is NULL and
            ' DEVOL shows 0.00; otherwise DEVOL is the summed fd_devol of the dealer's items. DIF
            ' is the constant '0'.
            comando = New MySqlCommand("SELECT fd_id,fd_nome AS 'DEALER'," & _
                                       " IF(cast(SUM(ifd_valor) As Decimal(15,0)) IS NULL,'0.00',cast(SUM(fd_devol) As Decimal(15,0))) AS 'DEVOL', '0' AS 'DIF'" & _
                                       " FROM fichas_devol_por_dealer" & _
                                       " LEFT JOIN itens_fichas_devol_por_dealer ON ifd_fd_id=fd_id" & _
                                       " WHERE fd_cx_id=" & CxId & " AND fd_usuario=@usuario GROUP BY fd_id ", MetodoConexao.connection)
            comando.Parameters.AddWithValue("@usuario", MetodoConexao.USUARIO)

            dadapter = New MySqlDataAdapter(comando)
            dadapter.Fill(myDataSet, "fichas_devol_por_dealer")
            ' The grid sizes by its cells only once its columns are in (Mono throws while it sizes
            ' new columns against the new-row placeholder).
            DgvDevolucaoDealer.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            DgvDevolucaoDealer.DataSource = myDataSet
            DgvDevolucaoDealer.DataMember = "fichas_devol_por_dealer"
            MetodoConexao.connection.Close()

            ' fd_id stays in the grid, hidden, because the click and end-edit handlers read it
            ' from the row.
            DgvDevolucaoDealer.Columns("fd_id").Visible = False
            DgvDevolucaoDealer.Columns("DEVOL").ReadOnly = True
            DgvDevolucaoDealer.Columns("DIF").ReadOnly = True
            DgvDevolucaoDealer.Columns("DIF").Visible = False
            ' The columns were cleared and rebuilt from the query, so the generated columns sit at
            ' indexes 0 to 3 (fd_id, DEALER, DEVOL, DIF). These two buttons therefore become 4 and
            ' 5. GgvDevolucaoDealer_CellContentClick tests those indexes, so the query's column
            ' list and this order must stay in step.
            ' Each button column is set up before it is added, so its cells take the column's text
            ' (Mono's cells keep the settings they were made with).
            Dim ClmBtnAdd As DataGridViewButtonColumn = New DataGridViewButtonColumn
            ClmBtnAdd.HeaderText = ""
            ClmBtnAdd.Text = "+"
            ' The click handler finds these buttons by column index, not by name.
            ClmBtnAdd.Name = "BtnAdd"
            ClmBtnAdd.UseColumnTextForButtonValue = True
            DgvDevolucaoDealer.Columns.Add(ClmBtnAdd)
            Dim ClmBtnDel As DataGridViewButtonColumn = New DataGridViewButtonColumn
            ClmBtnDel.HeaderText = ""
            ClmBtnDel.Text = "Deletar"
            ClmBtnDel.Name = "BtnDel"
            ClmBtnDel.UseColumnTextForButtonValue = True
            DgvDevolucaoDealer.Columns.Add(ClmBtnDel)
            DgvDevolucaoDealer.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            ' The totals label and the DIF coloring read the columns just set up, so they run
            ' last.
            TotQtdDealer()
            FormatQtdDevolItenDel1()
        Catch ex As Exception
            MetodoConexao.connection.Close()
            MessageBox.Show(ex.Message, "EconomiC Poker Clube", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a dealer (ALTER False) or renames one (ALTER True) for this session and cashier. A
    ''' new dealer then gets one item row per chip type in TIPO_FICHAS.
    ''' </summary>
    Private Sub GravarDealerNome(ByVal Nome As String, ByVal CxId As Integer, ByVal ALTER As Boolean)
        ' Name and user go in as parameters. The session id and, for a rename, the form's fd_id
        ' are joined into the text.
        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand()
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        Dim fd_ifd_id As Integer = 0
        Dim ifd_fd_id As Integer = 0
        Dim ifd_valor As Decimal = 0.00
        Dim ifd_qtd As Integer = 0
        Dim fd_devol As Decimal = 0.00
        If ALTER = False Then
            cmd.CommandText = "INSERT INTO fichas_devol_por_dealer" & _
                    " (fd_nome,fd_usuario ,fd_cx_id )" & _
                    "VALUES ( @nome ,@usuario ," & CxId & " )"
        Else
            ' fd_id here is the form field, set from the renamed row before this call, not a
            ' parameter.
            cmd.CommandText = "UPDATE fichas_devol_por_dealer SET fd_nome =@nome WHERE fd_usuario=@usuario AND fd_id =" & fd_id & " AND fd_cx_id=" & CxId
        End If
        cmd.Parameters.AddWithValue("@nome", Nome)
        cmd.Parameters.AddWithValue("@usuario", MetodoConexao.USUARIO)
        Try

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EconomiC Poker Clube - Gravar Dealer", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MetodoConexao.connection.Close()
            Exit Sub
        End Try

        Dim objCmd As MySqlCommand = MetodoConexao.connection.CreateCommand
        Dim RConfig As MySqlDataReader = Nothing
        ' Finds the dealer's ID again by name, user and session. With two dealers of the same
        ' name, MAX returns the higher fd_id.
        objCmd.CommandText = "select max(fd_id) as fd_id  from fichas_devol_por_dealer where fd_nome =@nome and fd_usuario =@usuario  AND fd_cx_id=" & CxId
        objCmd.Parameters.AddWithValue("@nome", Nome)
        objCmd.Parameters.AddWithValue("@usuario", MetodoConexao.USUARIO)
        Try
            RConfig = objCmd.ExecuteReader()
            If RConfig.Read Then
                If IsDBNull(RConfig.Item("fd_id")) = False Then
                    ifd_fd_id = RConfig.Item("fd_id")
                End If
            End If
            MetodoConexao.connection.Close()
        Catch ex As Exception
            MetodoConexao.connection.Close()
            Dim msgerr As String = ex.Message
            MsgBox(msgerr)
            Exit Sub
        End Try
        ' A rename ends here, so only a new dealer gets item rows.
        If ALTER = True Then Exit Sub
        ' QTD_FICHAS is reused as the loop index, so a full pass leaves it equal to the number of
        ' chip values again. This relies on FICHALHO having filled TIPO_FICHAS for this name; with
        ' an empty list the dealer gets no items.
        QTD_FICHAS = 0
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        While TIPO_FICHAS(QTD_FICHAS) <> 0

            'Gravar
            ifd_valor = TIPO_FICHAS(QTD_FICHAS)
            ifd_qtd = 0
            fd_devol = 0
            ' Each item starts at quantity 0 and fd_devol 0, stamped with the local time in the
            ' yyyy-MM-dd HH:mm:ss form MySQL DATETIME accepts.
            cmd.CommandText = "INSERT INTO itens_fichas_devol_por_dealer" & _
                    " (ifd_fd_id,ifd_valor ,ifd_qtd ,ifd_datahora ,fd_devol )" & _
                    "VALUES ( " & ifd_fd_id & "," & Str(ifd_valor) & " ," & ifd_qtd & " ,'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "' ," & Str(fd_devol) & " )"

            Try

                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "EconomiC Poker Clube - Gravar Dealer Fichas Devol", MessageBoxButtons.OK, MessageBoxIcon.Error)
                MetodoConexao.connection.Close()
                Exit Sub
            End Try
            QTD_FICHAS += 1
        End While
        MetodoConexao.connection.Close()
    End Sub

    ''' <summary>
    ''' Acts only in the dealer-list layout. The + button opens that dealer's items. Deletar asks
    ''' for confirmation, removes the dealer and its items, and reloads both grids. Indexes 0 and 1
    ''' are tested as well as the button columns 4 and 5, and the cell's value decides whether
    ''' anything happens.
    ''' </summary>
    Private Sub GgvDevolucaoDealer_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDevolucaoDealer.CellContentClick
        If LendoDetalhesFichas = False Then
            If e.ColumnIndex = 4 Or e.ColumnIndex = 0 Then
                Try
                    If DgvDevolucaoDealer.CurrentRow.Cells(e.ColumnIndex).Value = "+" Then
                        fd_id = DgvDevolucaoDealer.CurrentRow.Cells("fd_id").Value
                        dealer = DgvDevolucaoDealer.CurrentRow.Cells("dealer").Value
                        Call LerDetalheFichasDevl(fd_id, CAIX_ID)
                    End If
                Catch ex As Exception
                End Try
            End If
            If e.ColumnIndex = 5 Or e.ColumnIndex = 1 Then
                Try
                    If DgvDevolucaoDealer.CurrentRow.Cells(e.ColumnIndex).Value = "Deletar" Then
                        fd_id = DgvDevolucaoDealer.CurrentRow.Cells("fd_id").Value
                        dealer = DgvDevolucaoDealer.CurrentRow.Cells("dealer").Value
                        Dim Mens As String = "Excluir as Fichas do delear :  " & vbLf & DgvDevolucaoDealer.CurrentRow.Cells("DEALER").Value & " Tem Certeza?"
                        Dim Msgstyle As String = MsgBoxStyle.YesNo + MsgBoxStyle.Question
                        Dim Resultado As Short
                        Resultado = MsgBox(Mens, Msgstyle)
                        If Resultado = MsgBoxResult.No Then
                            Exit Sub
                        End If
                        Call DeletarDelearEDetalhes(fd_id, CAIX_ID)
                        Btn_atualizar_Click(sender, e)
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
        ' Names the dealer last picked. It is set after any click in the right grid, even one that
        ' did nothing.
        Label13.Text = "Alterando o Dealer: " & dealer
    End Sub

    ''' <summary>
    ''' Switches the right grid to one dealer's items, with read-only description and value columns
    ''' and an editable DEVOL. It sets LendoDetalhesFichas so that later edits save items instead of
    ''' dealer names.
    ''' </summary>
    Private Sub LerDetalheFichasDevl(ByVal fd_id As String, ByVal CxId As Integer)
        Dim dadapter As MySqlDataAdapter = Nothing
        Dim comando As MySqlCommand = Nothing
        Dim myDataSet As New DataSet
        LendoDetalhesFichas = False
        Try
            myDataSet.Clear()
            MetodoConexao.connection.Close()
            MetodoConexao.connection.Open()
            comando = New MySqlCommand("SELECT ifd_id,ifd_fd_id, 'FICHAS' AS 'DESCRIÇÃO', cast(ifd_valor As Decimal(15,0)) AS 'FICHAS VALOR', cast(fd_devol As Decimal(15,0)) AS DEVOL" & _
                                       " FROM itens_fichas_devol_por_dealer" & _
                                       " WHERE ifd_fd_id=@fd_id ", MetodoConexao.connection)
            comando.Parameters.AddWithValue("@fd_id", fd_id)

            dadapter = New MySqlDataAdapter(comando)
            dadapter.Fill(myDataSet, "itens_fichas_devol_por_dealer")

            Try
                DgvDevolucaoDealer.DataSource = Nothing
                DgvDevolucaoDealer.DataMember = Nothing
            Catch ex As Exception
            End Try

            Try
                DgvDevolucaoDealer.Rows.Clear()
            Catch ex As Exception
            End Try

            Try
                DgvDevolucaoDealer.Columns.Clear()
            Catch ex As Exception
            End Try

            DgvDevolucaoDealer.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            DgvDevolucaoDealer.DataSource = myDataSet
            DgvDevolucaoDealer.DataMember = "itens_fichas_devol_por_dealer"
            MetodoConexao.connection.Close()

            ' Both IDs stay in the grid, hidden, because CellEndEdit reads ifd_id to choose
            ' between insert and update.
            DgvDevolucaoDealer.Columns("ifd_id").Visible = False
            DgvDevolucaoDealer.Columns("ifd_fd_id").Visible = False
            DgvDevolucaoDealer.Columns("DESCRIÇÃO").ReadOnly = True
            DgvDevolucaoDealer.Columns("FICHAS VALOR").ReadOnly = True
            LendoDetalhesFichas = True
            DgvDevolucaoDealer.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            TotQtdDealer()
            FormatQtdDevolItenDel()
        Catch ex As Exception
            LendoDetalhesFichas = False
            MetodoConexao.connection.Close()
            ' Any error sets LendoDetalhesFichas back to False. Only messages without
            ' SetCurrentCellAddressCore. are shown.
            If ex.Message.Contains("SetCurrentCellAddressCore.") = False Then
                MessageBox.Show(ex.Message, "EconomiC Poker Clube", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Records the cell for CellEndEdit. In the item layout, editing column 1 or 3 refills
    ''' DESCRIÇÃO with "FICHAS". In the dealer layout that column is absent, so the write throws and
    ''' is skipped.
    ''' </summary>
    Private Sub DgvDevolucaoDealer_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DgvDevolucaoDealer.CellBeginEdit
        DgvDealerRowsEdit = DgvDevolucaoDealer.CurrentCell.RowIndex
        DgvDealerColumEdit = DgvDevolucaoDealer.CurrentCell.ColumnIndex
        If DgvDealerColumEdit = 1 Then
            Try
                DgvDevolucaoDealer.CurrentRow.Cells("DESCRIÇÃO").Value = "FICHAS"
            Catch ex As Exception
            End Try
        End If
        If DgvDealerColumEdit = 3 Then
            Try
                DgvDevolucaoDealer.CurrentRow.Cells("DESCRIÇÃO").Value = "FICHAS"
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' In the dealer layout only an edit of the name column (index 1) saves, while in the item
    ''' layout any edit runs the checks below. If something throws outside the inner handlers, both
    ''' grids reload.
    ''' </summary>
    Private Sub DgvDevolucaoDealer_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvDevolucaoDealer.CellEndEdit
        Try
            If LendoDetalhesFichas = False Then
                If DgvDealerColumEdit = 1 Then
                    Try
                        Dim aux As Integer = 0
                        Dim ALTER As Boolean
                        Try
                            ' On the new-row placeholder fd_id is empty, so the read fails, aux
                            ' stays 0 and the name is inserted as a new dealer. An existing row
                            ' gives its fd_id, which makes this a rename.
                            aux = DgvDevolucaoDealer.Rows(DgvDealerRowsEdit).Cells("fd_id").Value
                        Catch ex As Exception
                        End Try
                        ALTER = False
                        If aux > 0 Then
                            ALTER = True
                            fd_id = aux
                        End If
                        ' The dealer list reloads after the save, so a new dealer appears with its
                        ' ID and its seeded items.
                        Call GravarDealerNome(DgvDevolucaoDealer.Rows(DgvDealerRowsEdit).Cells("DEALER").Value, CAIX_ID, ALTER)
                        Call CarregarFichasDevol(CAIX_ID)
                    Catch ex As Exception
                    End Try
                End If
            ElseIf LendoDetalhesFichas = True Then
                Try
                    Dim aux As Integer = 0
                    Dim ALTER As Boolean
                    Dim ValorFichas As Decimal
                    Try
                        ' aux is the item's ID, or 0 on a new row, and that chooses between insert
                        ' and update.
                        aux = DgvDevolucaoDealer.Rows(DgvDealerRowsEdit).Cells("ifd_id").Value
                    Catch ex As Exception
                    End Try
                    ALTER = False
                    If aux > 0 Then ALTER = True
                    ValorFichas = 0
                    Try
                        ValorFichas = DgvDevolucaoDealer.Rows(DgvDealerRowsEdit).Cells("Fichas Valor").Value
                    Catch ex As Exception
                    End Try
                    ' A blank or zero chip value stops the save.
                    If ValorFichas = 0 Then
                        MessageBox.Show("Valor Obrigatório.",
                                 "EconomiC Poker Clube",
                                 MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    Dim objCmd1 As MySqlCommand = MetodoConexao.connection.CreateCommand
                    Dim RConfig1 As MySqlDataReader = Nothing
                    MetodoConexao.connection.Close()
                    MetodoConexao.connection.Open()
                    objCmd1.CommandText = Nothing
                    objCmd1.Parameters.AddWithValue("@usuario", MetodoConexao.USUARIO)
                    Dim fi_qtd As Integer = 0
                    ' fi_qtd is the cashier's quantity of this chip value and caps what the
                    ' dealers may hold. If there is no such chip, the items reload and nothing is
                    ' saved.
                    objCmd1.CommandText = "select fi_qtd from fichalho where fi_valor = " & ValorFichas & " and fi_cx_id = " & CAIX_ID & " and fi_usuario = @usuario;"
                    Try
                        RConfig1 = objCmd1.ExecuteReader()
                        If RConfig1.Read Then
                            If IsDBNull(RConfig1.Item("fi_qtd")) = False Then
                                fi_qtd = RConfig1.Item("fi_qtd")
                            End If
                        End If
                        MetodoConexao.connection.Close()
                    Catch ex As Exception
                        MetodoConexao.connection.Close()
                        Dim msgerr As String = ex.Message
                        MsgBox(msgerr)
                        Exit Sub
                    End Try
                    If fi_qtd = 0 Then
                        MessageBox.Show("Favor verificar se existe a ficha " & ValorFichas & " ",
                                 "EconomiC Poker Clube",
                                 MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Call LerDetalheFichasDevl(fd_id, CAIX_ID)
                        Exit Sub
                    End If
                    MetodoConexao.connection.Close()
                    MetodoConexao.connection.Open()
                    objCmd1.CommandText = Nothing
                    Dim ifd_qtd As Integer = 0
                    ' Sums the quantity of this chip value that all of this name's dealers hold in
                    ' the session.
                    objCmd1.CommandText = "SELECT SUM(ifd_qtd) as ifd_qtd  FROM fichas_devol_por_dealer" & _
                                " LEFT JOIN itens_fichas_devol_por_dealer ON ifd_fd_id=fd_id" & _
                                " WHERE ifd_valor = " & ValorFichas & " and fd_cx_id = " & CAIX_ID & " and fd_usuario = @usuario;"
                    Try
                        RConfig1 = objCmd1.ExecuteReader()
                        If RConfig1.Read Then
                            If IsDBNull(RConfig1.Item("ifd_qtd")) = False Then
                                ifd_qtd = RConfig1.Item("ifd_qtd")
                            End If
                        End If
                        MetodoConexao.connection.Close()
                    Catch ex As Exception
                        MetodoConexao.connection.Close()
                        Dim msgerr As String = ex.Message
                        MsgBox(msgerr)
                        Exit Sub
                    End Try
                    ' For an existing item, the quantity already stored on it is taken out of the
                    ' sum, so the check compares the new entry only with the other items.
                    If ALTER = True Then
                        MetodoConexao.connection.Close()
                        MetodoConexao.connection.Open()
                        objCmd1.CommandText = Nothing
                        Dim Ifd_qtd1 As Integer = 0
                        objCmd1.CommandText = "SELECT SUM(ifd_qtd) as ifd_qtd  FROM fichas_devol_por_dealer" & _
                                    " LEFT JOIN itens_fichas_devol_por_dealer ON ifd_fd_id=fd_id" & _
                                    " WHERE fd_id=" & aux & " AND ifd_valor = " & ValorFichas & " and fd_cx_id = " & CAIX_ID & " and fd_usuario = @usuario;"
                        Try
                            RConfig1 = objCmd1.ExecuteReader()
                            If RConfig1.Read Then
                                If IsDBNull(RConfig1.Item("ifd_qtd")) = False Then
                                    Ifd_qtd1 = RConfig1.Item("ifd_qtd")
                                    ifd_qtd = ifd_qtd - Ifd_qtd1
                                End If
                            End If
                            MetodoConexao.connection.Close()
                        Catch ex As Exception
                            MetodoConexao.connection.Close()
                            Dim msgerr As String = ex.Message
                            MsgBox(msgerr)
                            Exit Sub
                        End Try
                    End If
                    Dim ifd_qtd_ent As Decimal = 0
                    Try
                        ' If the QTD cell can't be read, the entry counts as 0.
                        ifd_qtd_ent = DgvDevolucaoDealer.Rows(DgvDealerRowsEdit).Cells("QTD").Value
                    Catch ex As Exception
                    End Try
                    If DgvDealerColumEdit <> 5 And DgvDealerColumEdit <> 4 Then
                        ' Example: the cashier has 100 chips of value 5 and the dealers hold 70,
                        ' 20 of them on this item, so the others hold 50. Entering 60 gives 60 +
                        ' 50 = 110 > 100 and is refused, while 50 passes. Edits that end in column
                        ' 4 or 5 skip this check.
                        If ifd_qtd_ent + ifd_qtd > fi_qtd Then
                            MessageBox.Show("Favor verificar se tem essa quantidade da ficha " & ValorFichas & " ",
                                     "EconomiC Poker Clube",
                                     MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Call LerDetalheFichasDevl(fd_id, CAIX_ID)
                            Exit Sub
                        End If
                    End If
                    Dim fd_devol As Decimal = 0
                    Try
                        fd_devol = DgvDevolucaoDealer.Rows(DgvDealerRowsEdit).Cells("DEVOL").Value
                    Catch ex As Exception
                    End Try
                    ' Nothing is written unless both the chip value and DEVOL are nonzero. aux is
                    ' passed as the item ID and the form's fd_id as the item's dealer.
                    If ValorFichas <> 0 And fd_devol <> 0 Then Call GravarDealerFichasDevol(aux, fd_id, ValorFichas, ifd_qtd_ent, ALTER, fd_devol)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            Btn_atualizar_Click(sender, e)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts an item when ALTER is False, or updates item ifd_id of dealer ifd_fd_id. An insert
    ''' stamps ifd_datahora and an update stamps ifd_datahoraalterar.
    ''' </summary>
    Private Sub GravarDealerFichasDevol(ByVal ifd_id As Integer, ByVal ifd_fd_id As Integer, ByVal ifd_valor As Decimal, ByVal ifd_qtd As Integer, ByVal ALTER As Boolean, ByVal fd_devol As Decimal)
        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand()
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        If ALTER = False Then
            cmd.CommandText = "INSERT INTO itens_fichas_devol_por_dealer" & _
                    " (ifd_fd_id,ifd_valor ,ifd_qtd ,ifd_datahora ,fd_devol )" & _
                    "VALUES ( " & ifd_fd_id & "," & Str(ifd_valor) & " ," & ifd_qtd & " ,'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "' ," & Str(fd_devol) & " )"
        Else
            cmd.CommandText = "UPDATE itens_fichas_devol_por_dealer SET ifd_valor =" & Str(ifd_valor) & " ,ifd_qtd =" & ifd_qtd & " ,ifd_datahoraalterar ='" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "' ,fd_devol =" & Str(fd_devol) & " WHERE ifd_id=" & ifd_id & " AND ifd_fd_id=" & ifd_fd_id
        End If
        Try

            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EconomiC Poker Clube - Gravar Dealer Fichas Devol", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MetodoConexao.connection.Close()
            Exit Sub
        End Try
        MetodoConexao.connection.Close()
    End Sub

    ''' <summary>
    ''' Deletes the dealer by ID, name and session, then its items by dealer ID. Each delete runs as
    ''' its own statement. A failure in the second shows a message and leaves those items in place.
    ''' </summary>
    Private Sub DeletarDelearEDetalhes(ByVal fd_id As String, ByVal CxId As Integer)
        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand()
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        cmd.CommandText = "DELETE FROM fichas_devol_por_dealer WHERE fd_usuario=@usuario AND fd_id =" & CInt(fd_id) & " AND fd_cx_id=" & CxId
        cmd.Parameters.AddWithValue("@usuario", MetodoConexao.USUARIO)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EconomiC Poker Clube - Deletar Delear E Detalhes", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MetodoConexao.connection.Close()
            Exit Sub
        End Try
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()
        cmd.CommandText = "DELETE FROM itens_fichas_devol_por_dealer WHERE ifd_fd_id=" & CInt(fd_id)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EconomiC Poker Clube - Deletar itens Delear E Detalhes", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MetodoConexao.connection.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Sums DEVOL over the right grid's rows except the new-row placeholder, skipping cells that
    ''' won't convert, and shows the sum unformatted.
    ''' </summary>
    Private Sub TotQtdDealer()
        LblTotDelear.Text = Nothing
        Dim TOTVAL As Decimal = 0
        Try
            For a = 0 To DgvDevolucaoDealer.Rows.Count - 2
                Try
                    TOTVAL += DgvDevolucaoDealer.Rows(a).Cells("DEVOL").Value
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        LblTotDelear.Text = TOTVAL
    End Sub

    ''' <summary>
    ''' Colors each left-grid Devolver cell against its Qtd: 90 returned of 100 is red, 110 is pink
    ''' and 100 is green. Both values convert to Integer, and a row that fails to convert keeps its
    ''' color.
    ''' </summary>
    Private Sub FormatQtdDevol()
        Try
            For f = 0 To DgvListado.Rows.Count - 2
                Try
                    Dim fi_qtd As Integer = DgvListado.Rows(f).Cells("Qtd").Value
                    Dim fi_devolver As Integer = DgvListado.Rows(f).Cells("Devolver").Value
                    If fi_devolver < fi_qtd Then
                        DgvListado.Rows(f).Cells("Devolver").Style.BackColor = Color.Red
                    ElseIf fi_devolver > fi_qtd Then
                        DgvListado.Rows(f).Cells("Devolver").Style.BackColor = Color.LightPink
                    Else
                        DgvListado.Rows(f).Cells("Devolver").Style.BackColor = Color.LightGreen
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one fichalho row. The fd_id parameter carries the row's fi_id here, and the name and
    ''' session must also match.
    ''' </summary>
    Private Sub DeletarFichalhos(ByVal fd_id As String, ByVal CxId As Integer)
        Dim cmd As MySqlCommand = MetodoConexao.connection.CreateCommand()
        MetodoConexao.connection.Close()
        MetodoConexao.connection.Open()

        cmd.CommandText = "DELETE FROM fichalho WHERE fi_usuario=@usuario AND fi_id =" & CInt(fd_id) & " AND fi_cx_id=" & CxId
        cmd.Parameters.AddWithValue("@usuario", MetodoConexao.USUARIO)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "EconomiC Poker Clube - Deletar Fichalhos ", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MetodoConexao.connection.Close()
            Exit Sub
        End Try
        MetodoConexao.connection.Close()

    End Sub

    ''' <summary>
    ''' Adds Tb_KeyPress1 to the same editing TextBox that DgvListado_EditingControlShowing sets up.
    ''' </summary>
    Private Sub DgvPremio_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvListado.EditingControlShowing
        Dim tb As TextBox = TryCast(e.Control, TextBox)
        If tb IsNot Nothing Then
            RemoveHandler tb.KeyPress, AddressOf Tb_KeyPress1
            AddHandler tb.KeyPress, AddressOf Tb_KeyPress1
        End If
    End Sub

    ''' <summary>
    ''' Lets through control keys, digits, comma and period, and blocks every other character.
    ''' </summary>
    Private Sub Tb_KeyPress1(sender As Object, e As KeyPressEventArgs)

        If Not Char.IsControl(e.KeyChar) And Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
        If e.KeyChar = "," Or e.KeyChar = "." Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Compares each right-grid row's Qtd and DEVOL cells and colors its DIF. cell: fewer returned
    ''' than held is red, more is pink and equal is green. A row whose cells can't be read is left
    ''' as it is.
    ''' </summary>
    Private Sub FormatQtdDevolItenDel()
        Try
            For f = 0 To DgvDevolucaoDealer.Rows.Count - 2
                Try
                    Dim fi_qtd As Integer = DgvDevolucaoDealer.Rows(f).Cells("Qtd").Value
                    Dim fi_devolver As Integer = DgvDevolucaoDealer.Rows(f).Cells("DEVOL").Value
                    If fi_devolver < fi_qtd Then
                        DgvDevolucaoDealer.Rows(f).Cells("DIF.").Style.BackColor = Color.Red
                    ElseIf fi_devolver > fi_qtd Then
                        DgvDevolucaoDealer.Rows(f).Cells("DIF.").Style.BackColor = Color.LightPink
                    Else
                        DgvDevolucaoDealer.Rows(f).Cells("DIF.").Style.BackColor = Color.LightGreen
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Colors each DIF cell by its sign: positive is red, negative is pink and zero is green. The
    ''' dealer query's DIF of '0' reads as 0, so each loaded row gets green.
    ''' </summary>
    Public Sub FormatQtdDevolItenDel1()
        Try
            For f = 0 To DgvDevolucaoDealer.Rows.Count - 2
                Try
                    Dim fi_qtd As Integer = DgvDevolucaoDealer.Rows(f).Cells("DIF").Value
                    If fi_qtd > 0 Then
                        DgvDevolucaoDealer.Rows(f).Cells("DIF").Style.BackColor = Color.Red
                    ElseIf fi_qtd < 0 Then
                        DgvDevolucaoDealer.Rows(f).Cells("DIF").Style.BackColor = Color.LightPink
                    Else
                        DgvDevolucaoDealer.Rows(f).Cells("DIF").Style.BackColor = Color.LightGreen
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
