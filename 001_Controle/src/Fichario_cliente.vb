' Lets the user pick one of the fi_usuario values stored in fichalho for the current caixa
' (FrmMenuPrincipal.caixa_id). For the client name from FrmFicha.nome, it then keeps a header row
' in fichas_devol_por_dealer and one item row per value in itens_fichas_devol_por_dealer. Choosing
' a name first runs FICHARIO_CLIENTE, which fills the shared zero-terminated array
' FrmCaixaFichalho.TIPO_FICHAS, and then GravarDealerNome, which reads that array, so the two must
' run in that order. Editing a grid cell writes that row back and recomputes DEVOL_CLIENTES. The
' alter_cli and alter_fichas flags carry the insert-or-update state between these steps.
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Public Class Fichario_cliente
    ''' <summary>
    ''' Caixa id copied from FrmMenuPrincipal in inicio; the fichalho and fichas_devol_por_dealer
    ''' queries filter by it.
    ''' </summary>
    Dim CAIX_ID As Integer = 0
    Dim FICHARIO_NOME As String = Nothing
    Dim CLIENTE_NOME As String = Nothing
    ''' <summary>
    ''' Set to 1 after inicio binds the combo, and back to 0 when no fi_usuario values are found and
    ''' the form closes.
    ''' </summary>
    Public fichario As Integer = 0
    Public MODULO_CAIXA_DIA As String = Nothing
    Dim CAIX_ID_ANT As Integer = 0

    Dim fd_id As Integer = 0

    ''' <summary>
    ''' True once a fichas_devol_por_dealer header exists for the current name, user and caixa; it
    ''' picks UPDATE over INSERT in GravarDealerNome.
    ''' </summary>
    Public alter_cli As Boolean = False
    ''' <summary>
    ''' False only while a new header has no items yet. GravarDealerNome then inserts one item per
    ''' TIPO_FICHAS entry, and CellEndEdit inserts instead of updating while it stays False.
    ''' </summary>
    Public alter_fichas As Boolean = False
    Dim PRI As Integer = 0
    Dim ifd_id As Integer = 0
    Dim ifd_fd_id As Integer = 0
    Dim ifd_valor As Decimal = 0
    Dim ifd_qtd As Integer = 0
    Dim fd_devol As Decimal = 0

    ''' <summary>
    ''' Sum of FICHAS VALOR times DEVOL over all grid rows, rebuilt after each cell edit.
    ''' </summary>
    Public DEVOL_CLIENTES As Integer = 0
    Private Sub Fichario_cliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        inicio()
    End Sub
    ''' <summary>
    ''' Loads the fi_usuario values for the current caixa into the combo; with none, fichario is
    ''' reset to 0 and the form closes.
    ''' </summary>
    Private Sub inicio()
        Label13.Text = FrmFicha.nome
        CLIENTE_NOME = FrmFicha.nome
        Dim selec_bdcadastro As MySqlCommand = connection.CreateCommand
        Dim comerror As String

        Dim resumo_dia As New DataTable
        Dim dt As New DataTable

        CAIX_ID = FrmMenuPrincipal.caixa_id
        CAIX_ID_ANT = CAIX_ID - 1


        connection.Close()
        connection.Open()
        ' GROUP BY gives one sorted entry per user name, so each name appears once in the combo.
        comerror = "SELECT fi_usuario FROM fichalho WHERE fi_cx_id= " & CAIX_ID & " group by fi_usuario order by fi_usuario"
        selec_bdcadastro.CommandType = CommandType.Text
        selec_bdcadastro.CommandText = comerror
        resumo_dia.Load(selec_bdcadastro.ExecuteReader())

        PRI = 0
        Try
            dgv_filhasusuario.DataSource = Nothing
        Catch ex As Exception

        End Try
        ' Bound through DefaultView showing fi_usuario; DropDown style with Suggest lets the user
        ' type a name matched against the listed items.
        With cb_fichario_cliente
            .DisplayMember = "fi_usuario"
            .DataSource = resumo_dia.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteMode = AutoCompleteMode.Suggest
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With
        selec_bdcadastro.Dispose()
        connection.Close()
        fichario = 1
        If cb_fichario_cliente.Items.Count = 0 Then
            fichario = 0
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this runs on SelectedValueChanged, so each new choice reloads the values
    ''' and the header before the grid gets focus.
    ''' </summary>
    Private Sub cb_fichario_cliente_Leave(sender As Object, e As EventArgs) Handles cb_fichario_cliente.SelectedValueChanged

        Try
            dgv_filhasusuario.DataSource = Nothing
        Catch ex As Exception

        End Try
        ' The combo text, not a bound value, is the user key, so a typed name works the same as a
        ' chosen one.
        FICHARIO_NOME = cb_fichario_cliente.Text
        CLIENTE_NOME = FrmFicha.nome
        FICHARIO_CLIENTE()
        GravarDealerNome(CLIENTE_NOME, CAIX_ID, alter_cli)
        dgv_filhasusuario.Focus()
    End Sub
    ''' <summary>
    ''' Reads every fichalho row for the current caixa and chosen user into
    ''' FrmCaixaFichalho.TIPO_FICHAS, counting them in QTD_FICHAS. If the query fails it returns
    ''' before touching the array, which keeps its previous contents.
    ''' </summary>
    Private Sub FICHARIO_CLIENTE()
        connection3.Close()
        connection3.Open()

        Dim sqlconsult As String = Nothing

        sqlconsult = "SELECT * FROM fichalho WHERE fi_cx_id=" & CAIX_ID & " AND fi_usuario=@fi_usuario;"
        Dim cmd As MySqlCommand = connection3.CreateCommand
        cmd.Parameters.AddWithValue("@fi_usuario", If(FICHARIO_NOME, String.Empty))

        Dim MyReadercaixa As MySqlDataReader = Nothing
        connection3.Close()
        connection3.Open()
        Try
            cmd.CommandText = sqlconsult
            MyReadercaixa = cmd.ExecuteReader()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "JalnoTro - CAIXA FICHALHO", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmd.Dispose()
            connection3.Close()
            Exit Sub
        End Try
        FrmCaixaFichalho.QTD_FICHAS = 0
        Dim valor_fic As String = 0
        While MyReadercaixa.Read
            ' A null fi_valor keeps the previous row's value, or 0 on the first row; a 0 entry
            ' ends the list early for readers that stop at 0.
            If Not IsDBNull(MyReadercaixa("fi_valor")) Then
                valor_fic = MyReadercaixa("fi_valor")
            End If
            FrmCaixaFichalho.TIPO_FICHAS(FrmCaixaFichalho.QTD_FICHAS) = valor_fic
            FrmCaixaFichalho.QTD_FICHAS += 1
        End While
        ' Terminator entry: for values 5, 10 and 25 the array becomes 5, 10, 25, 0 with QTD_FICHAS
        ' = 3.
        FrmCaixaFichalho.TIPO_FICHAS(FrmCaixaFichalho.QTD_FICHAS) = 0
        MyReadercaixa.Close()
        cmd.Dispose()
        connection3.Close()
    End Sub
    ''' <summary>
    ''' Finds or creates the header for the fields CLIENTE_NOME and FICHARIO_NOME and the caixa. It
    ''' inserts the items only when the header is new, then binds them to the grid.
    ''' </summary>
    Private Sub GravarDealerNome(ByVal Nome As String, ByVal CxId As Integer, ByVal ALTER As Boolean)

        ' An empty list (first entry 0) stops here before any row is written.
        If FrmCaixaFichalho.TIPO_FICHAS(0) = 0 Then
            MsgBox("Você nao possui fichario")
            Exit Sub
        End If

        ifd_id = 0
        Dim command1 As MySqlCommand = connection.CreateCommand
        Dim MyReader1 As MySqlDataReader = Nothing
        command1.Parameters.AddWithValue("@fd_nome", If(CLIENTE_NOME, String.Empty))
        command1.Parameters.AddWithValue("@fd_usuario", If(FICHARIO_NOME, String.Empty))
        connection.Close()
        connection.Open()
        ' Closing the connection after the read also ends the open reader, so the connection can
        ' be reopened below.
        command1.CommandText = "select fd_id as fd_id  from fichas_devol_por_dealer where fd_nome =@fd_nome and fd_usuario =@fd_usuario  AND fd_cx_id=" & CxId
        Try
            MyReader1 = command1.ExecuteReader
            If MyReader1.Read Then
                If Not IsDBNull(MyReader1("fd_id")) Then
                    ifd_id = MyReader1("fd_id")
                End If
            End If
            connection.Close()
        Catch ex As Exception
            connection.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' No match leaves ifd_id at 0, which marks a new header.
        If ifd_id = 0 Then
            alter_cli = False
            alter_fichas = False
        Else
            alter_cli = True
            alter_fichas = True
        End If
        fd_id = ifd_id

        connection.Close()
        connection.Open()
        If alter_cli = False Then
            command1.CommandText = "INSERT INTO fichas_devol_por_dealer (fd_nome,fd_usuario ,fd_cx_id )VALUES ( @fd_nome ,@fd_usuario ," & CxId & " )"
        Else
            ' An existing header is kept; fd_nome is written with the same parameter it was
            ' matched by, so only its id matters afterwards.
            command1.CommandText = "UPDATE fichas_devol_por_dealer SET fd_nome =@fd_nome WHERE fd_usuario=@fd_usuario AND fd_id =" & fd_id & " AND fd_cx_id=" & CxId
        End If

        Try
            command1.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "JalnoTro - Gravar Dealer", MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection.Close()
            Exit Sub
        End Try
        ' New items start with quantity 0 and DEVOL 0; the user fills DEVOL in the grid.
        ifd_valor = 0
        ifd_qtd = 0
        fd_devol = 0

        ' MAX(fd_id) picks the newest header for this key, which after the INSERT is the row just
        ' added.
        command1.CommandText = "select max(fd_id) as fd_id  from fichas_devol_por_dealer where fd_nome =@fd_nome and fd_usuario =@fd_usuario  AND fd_cx_id=" & CxId
        Try
            MyReader1 = command1.ExecuteReader
            If MyReader1.Read Then
                If Not IsDBNull(MyReader1("fd_id")) Then
                    ifd_id = MyReader1("fd_id")
                End If
            End If
            connection.Close()
        Catch ex As Exception
            connection.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try
        alter_cli = True

        ifd_id = ifd_id
        If alter_fichas = False Then
            FrmCaixaFichalho.QTD_FICHAS = 0
            connection.Close()
            connection.Open()
            ' Walks TIPO_FICHAS up to the 0 terminator, reusing QTD_FICHAS as the index; for 5,
            ' 10, 25, 0 three item rows are inserted.
            While FrmCaixaFichalho.TIPO_FICHAS(FrmCaixaFichalho.QTD_FICHAS) <> 0
                ifd_valor = FrmCaixaFichalho.TIPO_FICHAS(FrmCaixaFichalho.QTD_FICHAS)
                ' Str writes the Decimal with a period as the decimal separator whatever the
                ' culture, so the SQL literal keeps its form; the timestamp uses a fixed
                ' yyyy-MM-dd HH:mm:ss layout.
                command1.CommandText = "INSERT INTO itens_fichas_devol_por_dealer (ifd_fd_id,ifd_valor ,ifd_qtd ,ifd_datahora ,fd_devol )VALUES ( " & ifd_id & "," & Str(ifd_valor) & " ," & ifd_qtd & " ,'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "' ," & Str(fd_devol) & " )"
                Try
                    command1.ExecuteNonQuery()
                Catch ex As Exception

                    MessageBox.Show(ex.Message, "JalnoTro - Gravar Dealer Fichas Devol", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    connection.Close()
                    Exit Sub

                End Try
                FrmCaixaFichalho.QTD_FICHAS += 1
            End While
        End If
        connection.Close()
        connection.Open()
        Dim dt As New DataTable
        Dim command As String
        dgv_filhasusuario.DataSource = Nothing
        dgv_filhasusuario.Columns.Clear()
        ' The grid sizes by its cells only once its columns are in (Mono throws while it sizes new
        ' columns against the new-row placeholder).
        dgv_filhasusuario.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        ' FICHAS is a constant text column; ifd_id and ifd_fd_id are selected so CellEndEdit can
        ' find the row to update.
        command = "select ifd_id,ifd_fd_id,'FICHAS',ifd_valor AS 'FICHAS VALOR', fd_devol as DEVOL from itens_fichas_devol_por_dealer where ifd_fd_id = " & ifd_id & " order by ifd_id;"
        command1.CommandType = CommandType.Text
        command1.CommandText = command
        dt.Load(command1.ExecuteReader())
        With dgv_filhasusuario
            .DataSource = dt.DefaultView
            .AutoResizeColumns()
        End With
        dgv_filhasusuario.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' Only DEVOL and the id columns stay editable; N0 below shows amounts as whole numbers
        ' with group separators.
        dgv_filhasusuario.Columns("FICHAS").ReadOnly = True
        dgv_filhasusuario.Columns("FICHAS VALOR").ReadOnly = True

        dgv_filhasusuario.Columns("FICHAS VALOR").DefaultCellStyle.Format = "N0" ' "N2" for double and single "N" for Integer
        dgv_filhasusuario.Columns("DEVOL").DefaultCellStyle.Format = "N0" ' "N2" for double and single "N" for Integer

        command1.Dispose()
        connection.Close()
        ' Items now exist, so later cell edits update instead of insert.
        alter_fichas = True

    End Sub
    ''' <summary>
    ''' Row and column of the last edited cell, captured at the start of CellEndEdit.
    ''' </summary>
    Private DgvDealerRowsEdit As Integer = 0
    Private DgvDealerColumEdit As Integer = 0
    ''' <summary>
    ''' Writes the edited row to itens_fichas_devol_por_dealer by its ifd_id and ifd_fd_id, then
    ''' rebuilds DEVOL_CLIENTES from every grid row and shows it beside the client name.
    ''' </summary>
    Private Sub dgv_filhasusuario_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_filhasusuario.CellEndEdit
        DgvDealerRowsEdit = dgv_filhasusuario.CurrentCell.RowIndex
        DgvDealerColumEdit = dgv_filhasusuario.CurrentCell.ColumnIndex
        ifd_id = dgv_filhasusuario.Rows(DgvDealerRowsEdit).Cells("ifd_id").Value
        ifd_fd_id = dgv_filhasusuario.Rows(DgvDealerRowsEdit).Cells("ifd_fd_id").Value
        ifd_valor = dgv_filhasusuario.Rows(DgvDealerRowsEdit).Cells("FICHAS VALOR").Value
        fd_devol = 0
        ' A null DEVOL counts as 0, both here and in the total below.
        If Not IsDBNull(dgv_filhasusuario.Rows(DgvDealerRowsEdit).Cells("DEVOL").Value) Then
            fd_devol = dgv_filhasusuario.Rows(DgvDealerRowsEdit).Cells("DEVOL").Value
        End If
        Dim command1 As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()

        ' Any positive FICHAS VALOR forces the UPDATE path, even while alter_fichas is still
        ' False.
        If ifd_valor > 0 Then
            alter_fichas = True
        End If
        If alter_fichas = False Then
            command1.CommandText = "INSERT INTO itens_fichas_devol_por_dealer (ifd_fd_id,ifd_valor ,ifd_qtd ,ifd_datahora ,fd_devol )VALUES ( " & ifd_fd_id & "," & Str(ifd_valor) & " ," & ifd_qtd & " ,'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "' ," & Str(fd_devol) & " )"
        Else

            ' ifd_qtd is the field GravarDealerNome reset to 0; ifd_datahoraalterar records the
            ' change time, leaving ifd_datahora as written on insert.
            command1.CommandText = "UPDATE itens_fichas_devol_por_dealer SET ifd_valor =" & Str(ifd_valor) & " ,ifd_qtd =" & ifd_qtd & " ,ifd_datahoraalterar ='" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "' ,fd_devol =" & Str(fd_devol) & " WHERE ifd_id=" & ifd_id & " AND ifd_fd_id=" & ifd_fd_id
        End If
        Try
            command1.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "JalnoTro - Gravar Dealer Fichas Devol", MessageBoxButtons.OK, MessageBoxIcon.Error)
            connection.Close()
            Exit Sub

        End Try
        connection.Close()
        DEVOL_CLIENTES = 0
        ' The total reads the grid, not the database, so it includes the value just edited; null
        ' cells count as 0.
        For I As Integer = 0 To dgv_filhasusuario.RowCount - 1
            ifd_valor = 0
            fd_devol = 0
            If Not IsDBNull(dgv_filhasusuario.Rows(I).Cells("FICHAS VALOR").Value) Then
                ifd_valor = dgv_filhasusuario.Rows(I).Cells("FICHAS VALOR").Value
            End If
            If Not IsDBNull(dgv_filhasusuario.Rows(I).Cells("DEVOL").Value) Then
                fd_devol = dgv_filhasusuario.Rows(I).Cells("DEVOL").Value
            End If
            ' Example: rows 5 with DEVOL 2 and 10 with DEVOL 1 give 5*2 + 10*1 = 20. The Decimal
            ' product is rounded to an Integer when added.
            DEVOL_CLIENTES += ifd_valor * fd_devol
        Next
        Label13.Text = FrmFicha.nome & " já devolveu: " & DEVOL_CLIENTES
    End Sub
End Class
