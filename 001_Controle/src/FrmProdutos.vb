' Maintains the product table material (rows with ma_status 'M') and shows each product's stock
' balance. The balance is built from controle_estoque_itens entries (dce_E_S=1) and exits
' (dce_E_S=2) plus movimento quantities. Relatorio_estoque_fisica rebuilds the grid from one SQL
' query; it runs after load, after every save or delete, on each search keystroke and for each
' report menu choice, and the excel_com_saldo_* flags narrow which rows it adds. Picking a product
' by grid click or by typing its code sets codmat and calls Ler_material, which fills the edit
' boxes, sets altera_mat to 1 when the row exists and recomputes the sums. BtnEditar_Click reads
' the boxes back through Bota_dados_mat, then updates when altera_mat is 1 and inserts otherwise.
' Group and subgroup combos hold "name - code" text, and the code after the dash is what gets
' stored.
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient

Public Class FrmProdutos
    ''' <summary>
    ''' Code of the product being edited, set from the code box, a grid click or a read row.
    ''' Ler_material sets it to 0 when no row matches, and BtnEditar_Click only updates when it is
    ''' non-zero.
    ''' </summary>
    Dim codmat As Long = 0
    Dim nomemat As String = Nothing
    Dim statusmat As String = "M"
    Dim entrada As Integer = 0
    Dim compra As Decimal = 0
    Dim venda As Decimal = 0

    ''' <summary>
    ''' Adaptor and Comando are used only by RefrescarDatos, which fills Ds from the SQL text in
    ''' Filtro.
    ''' </summary>
    Dim Adaptor As MySqlDataAdapter = Nothing
    Dim Comando As MySqlCommand = Nothing

    Dim Ds = New DataSet()
    Dim Filtro As String = String.Empty
    Dim ProyectosPantalla As String = String.Empty

    ''' <summary>
    ''' Set to 1 at the end of RefrescarDatos, even when its fill failed and the error was
    ''' swallowed.
    ''' </summary>
    Public produtos As Integer = 0

    ''' <summary>
    ''' Shared flag that decides update versus insert in BtnEditar_Click: 1 after Ler_material found
    ''' the row, 0 after any clear or new-product step. Being Shared, every instance of this form
    ''' sees the same value.
    ''' </summary>
    Public Shared altera_mat As Integer = 0
    Public Shared caixa_id As Integer = 0
    ''' <summary>
    ''' Group and subgroup codes written to ma_grupo and ma_subgrupo; 0 means none. They keep their
    ''' last value when the combos are blank, so Btn_limpa_grupo_Click and Ler_material reset them
    ''' explicitly.
    ''' </summary>
    Dim ma_grupo As Integer
    Dim ma_subgrupo As Integer
    ''' <summary>
    ''' Characters that Fr_nomemat_KeyPress rejects in the name and search boxes. The list includes
    ''' "-", "," and "." as well as quotes and brackets.
    ''' </summary>
    Dim puntuacaoes() As Char = {"_", "-", "!", "~", "@", "#", "$", "%", "^", "&", "*", "(", ")", "{", "}", "[", "]", ",", ".", "/", "¨", "´", ";", "\", "|", ";", "'", "+", "?", "<", ">", Chr(39), "=", "`", Chr(34), ":"}

    Dim r_excel As Integer = 0
    ''' <summary>
    ''' Row filters for Relatorio_estoque_fisica: when one is 1, only rows whose SALDO is zero,
    ''' negative or positive are added. When all three are 0, every row is added. The report menu
    ''' handlers set one flag, build the grid, export it, then clear the flag.
    ''' </summary>
    Dim excel_com_saldo_zero As Integer = 0
    Dim excel_com_saldo_negativo As Integer = 0
    Dim excel_com_saldo_positivo As Integer = 0


    ''' <summary>
    ''' Per-row buffer that Relatorio_estoque_fisica fills from each reader row before adding it to
    ''' the grid. SAIDA is also shared with Ler_material and Bota_dados_mat as the edited exit
    ''' quantity.
    ''' </summary>
    Dim CODIGO As Integer = 0
    Dim NOME As String = Nothing
    Dim ENTRADAS As String = Nothing
    Dim SAIDA As Integer = 0
    Dim SALDO As Integer = 0
    Dim UNITCOMPRA As Decimal = 0
    Dim UNITVENDA As Decimal = 0
    Dim TOTALESTOQUE As Decimal = 0
    Dim TOTALPARAVENDA As Decimal = 0
    Dim GRUPO As String = Nothing
    Dim SUBGRUPO As String = Nothing
    Dim Saida_total As Integer = 0
    ''' <summary>
    ''' gr_codigo receives the group code parsed in Buscar_todos_subgrupos. Both fields are reset to
    ''' 0 by Limpa_dados_mat.
    ''' </summary>
    Dim gr_codigo As Integer = 0
    Dim sgp_codigo As Integer = 0
    ''' <summary>
    ''' Filled by Ler_grupo and Ler_subgrupo. The _mostrar variants hold the "name - code" text, the
    ''' same shape as the combo items, so assigning them to a combo's Text can select the matching
    ''' item.
    ''' </summary>
    Dim ma_grupo_string As String = String.Empty
    Dim ma_grupo_string_mostrar As String = String.Empty
    Dim ma_subgrupo_string As String = String.Empty
    Dim ma_subgrupo_string_mostrar As String = String.Empty

    'Para que funcione não esta con este codigo pero si se necessita sacar barra de tareas
    Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' SetWindowPos is called from Btn_Vincular_cartao_Click with TaskBarHwnd and SWP_SHOWWINDOW.
    ''' </summary>
    Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, _
    ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Const SWP_HIDEWINDOW As Integer = &H80
    Const SWP_SHOWWINDOW As Integer = &H40

    Dim TaskBarHwnd As Integer = 0

    ''' <summary>
    ''' Clears the highlight on the main menu's Produtos item when this screen closes.
    ''' </summary>
    Private Sub FrmProdutos_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        FrmMenuPrincipal.ProdutosToolStripMenuItem.BackColor = Color.Transparent
    End Sub
    ''' <summary>
    ''' Builds the whole screen. It sets tooltips, applies permissions and stops timers, copies the
    ''' title and colours, ensures the local connection, fills the group combo, then builds the
    ''' unfiltered grid. Btn_atualizar_Click reruns all of this as a refresh.
    ''' </summary>
    Private Sub FrmProdutos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Frm_espera is shown and repainted before the slow queries. Relatorio_estoque_fisica
        ' closes it when the grid is done.
        Frm_espera.Show()
        Frm_espera.Refresh()
        Dim toolTip1 As New ToolTip()

        ' Set up the delays for the ToolTip.
        toolTip1.AutoPopDelay = 5000
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        ' Force the ToolTip text to be displayed whether Or Not the form Is active.
        toolTip1.ShowAlways = True

        ' Set up the ToolTip text for the Object.
        toolTip1.SetToolTip(Me.Btn_Confirmar, "Confirmar")
        toolTip1.SetToolTip(Me.Btn_Deletar, "Deletar")
        toolTip1.SetToolTip(Me.BtnNovo, "Adicionar produtos")
        toolTip1.SetToolTip(Me.Btn_atualizar, "Atualizar")

        toolTip1.SetToolTip(Me.Btn_Cliente, "Clientes")
        toolTip1.SetToolTip(Me.Btn_Bar, "Bar")
        toolTip1.SetToolTip(Me.Btn_controle_estoque, "Estoque")
        toolTip1.SetToolTip(Me.Btn_Vincular_cartao, "Vincular Cartões")
        toolTip1.SetToolTip(Me.Btn_incluir_torneio, "Incluir torneios")
        toolTip1.SetToolTip(Me.Btn_Fichas, "Fichas")
        toolTip1.SetToolTip(Me.Btn_Cartaoes_abertos, "Cartões abertos")
        toolTip1.SetToolTip(Me.Btn_torneios, "Torneios")
        toolTip1.SetToolTip(Me.Btn_ranking, "Rankings")
        toolTip1.SetToolTip(Me.Btn_Grupos, "Grupos")

        FrmMenuPrincipal.Permissao_usuario()
        Timers_desabilitados()

        Me.Text = FrmMenuPrincipal.Text + " <> TELA  : .:.PRODUTOS.:."
        Me.BackColor = FrmAccessoSist.BackColor
        Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor
        ' Opens the local MySQL connection only when the ConectarLocal flag says it is not
        ' connected.
        If ConectarLocal = False Then
            MysqlLocalConexao()
        End If

        ' Fills Cbo_gr_codigo before any product is shown, so Mostra_dados_mat can later match a
        ' group's "name - code" text against its items.
        Buscar_todos_grupos()
        ' Clearing all three filters and the search text makes the first build list every product.
        excel_com_saldo_zero = 0
        excel_com_saldo_negativo = 0
        excel_com_saldo_positivo = 0
        r_excel = 1
        txtSearch.Text = Nothing
        Relatorio_estoque_fisica()
        Frm_espera.Close()
    End Sub

    ''' <summary>
    ''' Shows the grid's current row count in txtCount; it is called after every rebuild.
    ''' </summary>
    Sub LoadProdutosRecord()
        Try
            txtCount.Text = DgvProductos.RowCount
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Alternate loader that binds Ds to whatever SQL is in Filtro. Errors are swallowed, leaving
    ''' the grid as the partial fill left it.
    ''' </summary>
    Private Sub RefrescarDatos()
        Try
            Ds.clear()
            connection.Close()
            connection.Open()

            Comando = New MySqlCommand(Filtro, connection)
            Adaptor = New MySqlDataAdapter(Comando)
            Adaptor.Fill(Ds, "material")
            DgvProductos.DataSource = Ds
            DgvProductos.DataMember = "material"
            connection.Close()
        Catch ex As Exception
        End Try
        produtos = 1
    End Sub
    ''' <summary>
    ''' Loads a plain product list, without computed balances, straight into a DataTable bound to
    ''' the grid. It then clears the edit fields and resets altera_mat, so the next save inserts.
    ''' </summary>
    Private Sub Busca_Material()
        Dim comando As MySqlCommand = connection.CreateCommand
        Dim strsql As String = Nothing
        connection.Close()
        connection.Open()

        strsql = "SELECT ma_codmat as Codigo, ma_nome as Nome, ma_entrada as Entrada, ma_saida as Saida, ma_compra as Compra, ma_venda as Venda, ma_status as Status from material  where ma_status = 'M' AND ma_codmat>0 order by ma_nome"
        comando.CommandType = CommandType.Text
        comando.CommandText = strsql

        Dim dt As New DataTable
        dt.Load(comando.ExecuteReader)
        With DgvProductos
            .AutoGenerateColumns = True
            .DataSource = dt
        End With
        DgvProductos.ReadOnly = True
        comando.Dispose()
        comando = Nothing

        altera_mat = 0

        Limpa_dados_mat()
    End Sub
    ''' <summary>
    ''' Resets the edit area to a new-product state. The "0,00" defaults use a comma decimal
    ''' separator, the same separator Fr_compra_KeyPress accepts. Setting altera_mat to 0 makes the
    ''' next confirm insert.
    ''' </summary>
    Private Sub Limpa_dados_mat()
        fr_codmat.Text = Nothing
        fr_nomemat.Text = Nothing
        fr_entrada.Text = "0,00"
        fr_saida.Text = "0,00"
        fr_compra.Text = "0,00"
        fr_venda.Text = "0,00"
        fr_statusmat.Text = "M"
        altera_mat = 0

        txtSearch.Text = Nothing

        r_excel = 0
        gr_codigo = 0
        sgp_codigo = 0
        Txt_Saldo.Text = Nothing
    End Sub
    ''' <summary>
    ''' Accepts only digits and control keys such as Backspace in the code box. Any other key is
    ''' dropped and reported.
    ''' </summary>
    Private Sub Fr_codmat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fr_codmat.KeyPress
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Critical, "ERRO")
        End If
    End Sub
    ''' <summary>
    ''' Looks up the typed code when focus leaves the code box. The codes "0" and "4" are cleared
    ''' and not looked up. The buttons are re-enabled first because Fr_codmat_Click disabled them.
    ''' </summary>
    Private Sub Fr_codmat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_codmat.Leave

        If fr_codmat.Text = "0" Or fr_codmat.Text = "4" Then
            fr_codmat.Text = Nothing
            Exit Sub
        End If
        Try
            Btn_Confirmar.Enabled = True
            Btn_Deletar.Enabled = True


            ' A blank box ends here with the buttons enabled but nothing loaded. Text that cannot
            ' convert to Long throws into the Catch, which clears the box.
            If Trim(fr_codmat.Text) = Nothing Then Exit Sub
            codmat = fr_codmat.Text
            Ler_material()

        Catch excpt As Exception
            fr_codmat.Text = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Loads product codmat into the edit area. Group and subgroup state is reset first so a
    ''' previous product's selection cannot carry over. A found row sets altera_mat to 1; a missing
    ''' row zeroes every field and leaves altera_mat at 0. Mostra_dados_mat then shows the values
    ''' and Soma_Entradas_e_Saidas overwrites the entry, exit and balance boxes with computed sums.
    ''' </summary>
    Private Sub Ler_material()
        Dim drmat As MySqlDataReader = Nothing
        Dim comando As MySqlCommand = connection.CreateCommand
        ' The box takes codmat before the query. On a miss codmat becomes "0" but the box keeps
        ' the typed code, which Bota_dados_mat later reads back.
        fr_codmat.Text = codmat
        altera_mat = 0
        ma_subgrupo = 0
        ma_grupo = 0
        Cbo_gr_codigo.Text = Nothing
        Cbo_sgp_codigo.Text = Nothing
        Cbo_sgp_codigo.DisplayMember = Nothing
        Cbo_sgp_codigo.Items.Remove(Cbo_sgp_codigo.DisplayMember)
        Cbo_sgp_codigo.DataSource = Nothing

        connection.Close()
        connection.Open()

        comando.CommandText = "select * from material where ma_codmat = " & "'" & codmat & "'" & " and ma_status='M'"
        ' This reader is still open on connection when Mostra_dados_mat runs, which is why
        ' Ler_grupo and Ler_subgrupo use connection3. Soma_Entradas_e_Saidas closes connection
        ' afterwards.
        drmat = comando.ExecuteReader
        If drmat.Read Then
            If Not IsDBNull(drmat.Item("ma_codmat")) Then codmat = CStr(drmat.Item("ma_codmat"))
            If Not IsDBNull(drmat.Item("ma_nome")) Then nomemat = drmat.Item("ma_nome")
            If Not IsDBNull(drmat.Item("ma_entrada")) Then entrada = CStr(drmat.Item("ma_entrada"))
            If Not IsDBNull(drmat.Item("ma_saida")) Then SAIDA = CStr(drmat.Item("ma_saida"))
            If Not IsDBNull(drmat.Item("ma_compra")) Then compra = CStr(drmat.Item("ma_compra"))
            If Not IsDBNull(drmat.Item("ma_venda")) Then venda = CStr(drmat.Item("ma_venda"))
            If Not IsDBNull(drmat.Item("ma_status")) Then statusmat = drmat.Item("ma_status")
            ' Group codes go through CDec before CInt so a decimal-typed column value still
            ' converts, for example 3.00 becomes 3.
            If Not IsDBNull(drmat.Item("ma_grupo")) Then ma_grupo = CInt(CDec(drmat.Item("ma_grupo")))
            If Not IsDBNull(drmat.Item("ma_subgrupo")) Then ma_subgrupo = CInt(CDec(drmat.Item("ma_subgrupo")))

            altera_mat = 1
        Else
            codmat = "0"
            nomemat = ""
            entrada = "0"
            SAIDA = "0"
            compra = "0"
            venda = "0"
            statusmat = Nothing
            ma_subgrupo = 0
            ma_grupo = 0
            Cbo_gr_codigo.Text = Nothing
            Cbo_sgp_codigo.Text = Nothing
            Cbo_sgp_codigo.DisplayMember = Nothing
            Cbo_sgp_codigo.Items.Remove(Cbo_sgp_codigo.DisplayMember)
            Cbo_sgp_codigo.DataSource = Nothing
            altera_mat = 0
        End If
        Mostra_dados_mat()
        Soma_Entradas_e_Saidas()
    End Sub
    ''' <summary>
    ''' Copies the loaded fields into the boxes. With a group, Ler_grupo fetches its "name - code"
    ''' text and assigning it to Cbo_gr_codigo selects that item. In a DropDownList combo this can
    ''' raise SelectedIndexChanged, which reloads the subgroup list before the subgroup text is set.
    ''' A subgroup is looked up only when ma_subgrupo is non-zero.
    ''' </summary>
    Private Sub Mostra_dados_mat()
        fr_nomemat.Text = nomemat
        fr_entrada.Text = entrada
        fr_saida.Text = SAIDA
        fr_compra.Text = compra
        fr_venda.Text = venda
        fr_statusmat.Text = statusmat
        If ma_grupo = 0 Then
            Cbo_gr_codigo.Text = Nothing
            Cbo_sgp_codigo.Text = Nothing
            Cbo_sgp_codigo.DisplayMember = Nothing
            Cbo_sgp_codigo.Items.Remove(Cbo_sgp_codigo.DisplayMember)
            Cbo_sgp_codigo.DataSource = Nothing
        Else

            Ler_grupo()

            Cbo_gr_codigo.Text = ma_grupo_string_mostrar
            If ma_subgrupo <> 0 Then
                Ler_subgrupo()
                Cbo_sgp_codigo.Text = ma_subgrupo_string_mostrar
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the edit area. Name validation comes first, then Bota_dados_mat copies the boxes into
    ''' fields. The statement is an UPDATE when altera_mat is 1 and codmat is non-zero, otherwise an
    ''' INSERT. After saving, the grid is rebuilt with the user's scroll position and row kept, and
    ''' the boxes are cleared.
    ''' </summary>
    Private Sub BtnEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Confirmar.Click
        If Trim(fr_nomemat.Text) = Nothing Or Trim(fr_nomemat.Text) = "0" Then
            MsgBox("Nome não pode ser zero ou branco", MsgBoxStyle.Information, "ERRO")
            fr_nomemat.Focus()
            Exit Sub
        End If
        Dim comando As MySqlCommand = connection.CreateCommand
        Dim drmat As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()

        Bota_dados_mat()
        ' On the update path, ma_grupo and ma_subgrupo are written as well, so a blank group combo
        ' stores whatever those fields last held, normally 0 after Ler_material or
        ' Btn_limpa_grupo_Click.
        If altera_mat = 1 And codmat <> 0 Then
            comando.CommandText = Nothing
            comando.CommandText = "update material set ma_nome = @nome,ma_entrada = @entrada" _
            & ",ma_saida = @saida" _
            & ",ma_compra = @compra" _
            & ",ma_venda = @venda" _
            & ",ma_grupo = " & ma_grupo & ",ma_subgrupo = " & ma_subgrupo & " where ma_codmat = " & codmat & " AND ma_status='M'"

        Else
            comando.CommandText = Nothing
            comando.CommandText = "INSERT INTO material (ma_nome,ma_entrada,ma_saida,ma_compra,ma_venda,ma_status,ma_grupo,ma_subgrupo) VALUES (@nome,@entrada,@saida,@compra,@venda,'" & statusmat & "'," & ma_grupo & "," & ma_subgrupo & ");"
        End If

        ' Name and the four quantities or prices go in as typed parameters. The values are the
        ' fields Bota_dados_mat filled from the text boxes.
        comando.Parameters.Add("@nome", MySqlDbType.VarChar)
        comando.Parameters("@nome").Value = nomemat
        comando.Parameters.Add("@entrada", MySqlDbType.Decimal)
        comando.Parameters("@entrada").Value = entrada
        comando.Parameters.Add("@saida", MySqlDbType.Decimal)
        comando.Parameters("@saida").Value = SAIDA
        comando.Parameters.Add("@compra", MySqlDbType.Decimal)
        comando.Parameters("@compra").Value = compra
        comando.Parameters.Add("@venda", MySqlDbType.Decimal)
        comando.Parameters("@venda").Value = venda


        ' A database error shows its message and leaves the sub before the grid rebuild and field
        ' clearing, so the user's input stays in the boxes.
        Try
            drmat = comando.ExecuteReader
        Catch excpt As MySqlException
            MsgBox(excpt.Message, MsgBoxStyle.Information, "ERRO")
            Exit Sub
        Finally
        End Try
        connection.Close()

        ' row_dgv_index keeps the first visible row and ColumnDgv keeps the current cell's row
        ' index. They let the selection be restored after the rebuild; the grid is disabled
        ' meanwhile. Any failure, such as no current cell, is ignored.
        Dim row_dgv_index As Integer = 0
        Dim ColumnDgv As Integer = 0
        Try
            row_dgv_index = DgvProductos.FirstDisplayedScrollingRowIndex
            ColumnDgv = DgvProductos.CurrentCell.RowIndex
            DgvProductos.Enabled = False
        Catch ex As Exception
        End Try


        Relatorio_estoque_fisica()
        ' After an insert, BtnNovo_Click resets the area for the next new product; it also
        ' rebuilds the grid a second time.
        If altera_mat <> 1 Then
            BtnNovo_Click(sender, e)
        End If

        ' Reselects the remembered row and scroll position. If the rebuilt grid is shorter, the
        ' exception is ignored and the grid may stay disabled.
        Try
            DgvProductos.Rows(ColumnDgv).Cells(0).Selected = True
            DgvProductos.FirstDisplayedScrollingRowIndex = row_dgv_index
            DgvProductos.Select()
            DgvProductos.Enabled = True
        Catch ex As Exception
        End Try
        altera_mat = 0
        fr_codmat.Text = Nothing
        fr_nomemat.Text = Nothing
        fr_entrada.Text = Nothing
        fr_saida.Text = Nothing
        fr_compra.Text = Nothing
        fr_venda.Text = Nothing
        fr_entrada.Text = Nothing
        fr_saida.Text = Nothing
        Txt_Saldo.Text = Nothing
        Cbo_gr_codigo.Text = Nothing
        Cbo_sgp_codigo.Text = Nothing
    End Sub
    ''' <summary>
    ''' Copies the edit boxes into the fields used by BtnEditar_Click. Blank numeric boxes are set
    ''' to 0 first so the implicit conversions succeed. Group codes come from the text after the
    ''' first "-": "BEBIDAS - 3" splits into "BEBIDAS " and " 3", and " 3" converts to 3. Text
    ''' without a "-", or with a non-numeric second piece, throws and the sub returns early,
    ''' skipping the subgroup step.
    ''' </summary>
    Private Sub Bota_dados_mat()
        If Trim(fr_codmat.Text) <> Nothing Then codmat = fr_codmat.Text
        nomemat = fr_nomemat.Text
        If Trim(fr_entrada.Text) = Nothing Then fr_entrada.Text = 0

        entrada = fr_entrada.Text
        If Trim(fr_saida.Text) = Nothing Then fr_saida.Text = 0

        SAIDA = fr_saida.Text
        If Trim(fr_compra.Text) = Nothing Then fr_compra.Text = 0

        compra = fr_compra.Text
        If Trim(fr_venda.Text) = Nothing Then fr_venda.Text = 0

        venda = fr_venda.Text
        statusmat = fr_statusmat.Text
        ' Any status outside M, F, T and I, including blank, becomes "M".
        If statusmat <> "M" And statusmat <> "F" And statusmat <> "T" And statusmat <> "I" Then
            statusmat = "M"
        End If

        If Trim(Cbo_gr_codigo.Text) <> Nothing Then
            Dim tokens As String() = Me.Cbo_gr_codigo.Text.Split("-"c)
            Try
                ma_grupo = tokens(1)
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        If Trim(Cbo_sgp_codigo.Text) <> Nothing Then
            Dim tokens As String() = Me.Cbo_sgp_codigo.Text.Split("-"c)
            Try
                ma_subgrupo = tokens(1)
            Catch ex As Exception
                Exit Sub
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Deletes the product in the code box after confirmation. The movement check compares text: a
    ''' box blocks deletion when its text sorts after "0", such as "5" or "12".
    ''' </summary>
    Private Sub BtnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Deletar.Click
        If Trim(fr_codmat.Text) = Nothing Or Trim(fr_codmat.Text) = "0" Then Exit Sub
        If fr_entrada.Text > "0" Or fr_saida.Text > "0" Then
            MsgBox("Produtos com movimento, não pode ser deletado", MsgBoxStyle.Critical, Nothing)
            Exit Sub
        End If

        Dim msg As String
        Dim style As String
        Dim response As Short
        msg = "Excluir o Producto " & fr_codmat.Text & "-" & fr_nomemat.Text & " Tem Certeza?"
        ' vbYesNo + vbQuestion shows Yes and No buttons with a question icon. Only a No answer
        ' stops the delete.
        style = vbYesNo + vbQuestion
        response = MsgBox(msg, style)
        If response = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim comando As MySqlCommand = connection.CreateCommand
        Dim drmat As MySqlDataReader = Nothing
        connection.Close()
        connection.Open()
        connection.Close()
        connection.Open()

        If Trim(fr_codmat.Text) <> Nothing Then codmat = fr_codmat.Text
        ' Only the row with ma_status 'M' is removed. The Finally rebuilds the grid whether or not
        ' the delete failed.
        comando.CommandText = "delete from material where ma_codmat = " & codmat & " AND ma_status='M';"
        Try
            drmat = comando.ExecuteReader
        Catch excpt As MySqlException
            MsgBox(excpt.Message, MsgBoxStyle.Critical, Nothing)
        Finally
            Relatorio_estoque_fisica()
        End Try
        connection.Close()
        comando.Dispose()
        comando = Nothing
        LoadProdutosRecord()
        ' With no search text, BtnNovo_Click clears the edit area and rebuilds again. With a
        ' search active, the filtered grid from the Finally stays as it is.
        If Trim(txtSearch.Text) = Nothing Then
            BtnNovo_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Puts the screen into new-product mode. Clearing sets altera_mat to 0, so the next confirm
    ''' inserts, and disabling the code box keeps a typed code from switching it back to an update.
    ''' Delete is disabled because nothing is loaded.
    ''' </summary>
    Sub BtnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNovo.Click
        Limpa_dados_mat()
        Relatorio_estoque_fisica()
        fr_codmat.Enabled = False
        Btn_Confirmar.Enabled = True
        Btn_Deletar.Enabled = False
        LoadProdutosRecord()
        Btn_limpa_grupo_Click(sender, e)
        fr_nomemat.Focus()
    End Sub
    ''' <summary>
    ''' Loads the clicked row's product into the edit area. Rows whose first cell is empty or null
    ''' are ignored, since ToString on a null value throws into the first Catch.
    ''' </summary>
    Private Sub DgvProductos_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DgvProductos.CellClick
        Btn_Confirmar.Enabled = True
        Btn_Deletar.Enabled = True

        fr_statusmat.Enabled = False

        Try
            If Trim(DgvProductos.CurrentRow.Cells(0).Value.ToString) = Nothing Then Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try

        ProyectosPantalla = DgvProductos.CurrentRow.Cells(0).Value
        Try


            ' After Ler_material, the freshly computed balance and exits are written back into the
            ' row's SALDO (column 4) and SAÍDAS (column 3). Blank or non-numeric box text throws,
            ' and the Catch leaves the row unchanged.
            codmat = CStr(DgvProductos.Rows(e.RowIndex).Cells(0).Value)
            Ler_material()

            DgvProductos.Rows(e.RowIndex).Cells(4).Value = CInt(Txt_Saldo.Text)
            DgvProductos.Rows(e.RowIndex).Cells(3).Value = CInt(fr_saida.Text)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clicking into the code box disables save and delete until Fr_codmat_Leave re-enables them
    ''' after a lookup.
    ''' </summary>
    Private Sub Fr_codmat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_codmat.Click

        Btn_Confirmar.Enabled = False
        Btn_Deletar.Enabled = False

    End Sub
    ''' <summary>
    ''' Shared key handler for the edit controls. Enter moves to the next control by sending Tab,
    ''' and Escape moves back by sending Shift+Tab. SuppressKeyPress keeps the original key from
    ''' reaching the control.
    ''' </summary>
    Private Sub Fr_codmat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fr_nomemat.KeyDown, fr_codmat.KeyDown, Btn_Confirmar.KeyDown, fr_statusmat.KeyDown, fr_compra.KeyDown, fr_venda.KeyDown, fr_entrada.KeyDown, fr_saida.KeyDown, Txt_Saldo.KeyDown, Cbo_gr_codigo.KeyDown, Cbo_sgp_codigo.KeyDown, Btn_limpa_grupo.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If
    End Sub
    Private Sub DeletarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeletarToolStripMenuItem.Click
        BtnEliminar_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Drops any key found in puntuacaoes for both the name box and the search box, so neither can
    ''' contain those characters when typed.
    ''' </summary>
    Private Sub Fr_nomemat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fr_nomemat.KeyPress, txtSearch.KeyPress
        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' A right click loads the row's product into the edit area and makes the clicked cell current,
    ''' so the Deletar menu item, which reads fr_codmat, targets that row. On a header cell,
    ''' Rows(-1) throws before the index check and the Catch ends the handler.
    ''' </summary>
    Private Sub DgvProductos_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles DgvProductos.CellMouseUp
        Try
            If e.Button = MouseButtons.Right Then
                codmat = CStr(DgvProductos.Rows(e.RowIndex).Cells(0).Value)
                Ler_material()
                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                    Exit Sub
                Else
                    DgvProductos.CurrentCell = DgvProductos(e.ColumnIndex, e.RowIndex)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Btn_atualizar_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click
        FrmProdutos_Load(sender, e)
    End Sub
    ''' <summary>
    ''' Numeric boxes accept digits, the comma used as decimal separator and control keys. A period
    ''' or minus sign is rejected with a message.
    ''' </summary>
    Private Sub Fr_compra_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fr_compra.KeyPress, fr_venda.KeyPress, fr_entrada.KeyPress, fr_saida.KeyPress, fr_compra.KeyPress, fr_venda.KeyPress, fr_entrada.KeyPress
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Then
            e.Handled = False
        ElseIf Char.IsControl(e.KeyChar) Then
            e.Handled = False
        Else
            e.Handled = True
            MsgBox("Permite so numeros", MsgBoxStyle.Information, "ERRO")
        End If
    End Sub
    ''' <summary>
    ''' Every change to the search text rebuilds the grid with a name filter.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Relatorio_estoque_fisica()
    End Sub
    Private Sub Fr_nomemat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fr_nomemat.DoubleClick
        fr_nomemat.SelectAll()
    End Sub
    ''' <summary>
    ''' Recomputes one product's entries, exits and balance from the detail tables. Entries are
    ''' dce_quantidade summed where dce_E_S=1. Exits are movimento quantities with mo_ma_status 'M'
    ''' plus dce_quantidade where dce_E_S=2. For example, entries 50, movimento 12 and stock exits 3
    ''' give exits 15 and balance 35. The boxes start at "0", so a product with no detail rows shows
    ''' zeros.
    ''' </summary>
    Sub Soma_Entradas_e_Saidas()
        Dim drmat As MySqlDataReader = Nothing
        Dim comando As MySqlCommand = connection.CreateCommand
        Dim Entr As Integer = 0
        Dim Saida As Integer = 0
        Dim imposto As Decimal = 0
        Dim Saida_estoque As Integer = 0
        fr_saida.Text = "0"
        fr_entrada.Text = "0"
        Txt_Saldo.Text = "0"
        Entr = 0
        Saida = 0
        connection.Close()
        connection.Open()
        ' SUM over no rows returns NULL, which the IsDBNull checks turn into the initial 0.
        comando.CommandText = "select SUM(dce_quantidade) as estoque,dce_imposto from controle_estoque_itens where dce_codmat = " & codmat & " AND dce_E_S=1"
        Try
            drmat = comando.ExecuteReader
        Catch excpt As Exception
            MsgBox(excpt.Message)
        End Try
        If drmat.Read Then
            If Not IsDBNull(drmat.Item("estoque")) Then Entr = drmat.Item("estoque")
            If Not IsDBNull(drmat.Item("dce_imposto")) Then imposto = drmat.Item("dce_imposto")
        End If
        connection.Close()
        ' Puts the purchase price loaded by Ler_material back in its box.
        fr_compra.Text = compra

        connection.Open()
        comando.CommandText = "select SUM(mo_quantidade) as Saida from movimento where mo_codmat = " & codmat & " and mo_ma_status='M' "
        Try
            drmat = comando.ExecuteReader
        Catch excpt As Exception
            MsgBox(excpt.Message)
        End Try
        If drmat.Read Then
            If Not IsDBNull(drmat.Item("Saida")) Then Saida = drmat.Item("Saida")
        End If
        connection.Close()

        connection.Close()
        connection.Open()
        comando.CommandText = "select SUM(dce_quantidade) as Saida_estoque from controle_estoque_itens where dce_codmat = " & codmat & " AND dce_E_S=2"
        Try
            drmat = comando.ExecuteReader
        Catch excpt As Exception
            MsgBox(excpt.Message)
        End Try
        If drmat.Read Then
            If Not IsDBNull(drmat.Item("Saida_estoque")) Then Saida_estoque = drmat.Item("Saida_estoque")
        End If
        connection.Close()

        ' Total exits combine sales movements and stock-control exits; the balance is entries
        ' minus that total.
        Dim TOTAL As Integer = 0
        TOTAL = Saida + Saida_estoque

        fr_saida.Text = TOTAL
        fr_entrada.Text = Entr
        Txt_Saldo.Text = Entr - TOTAL
    End Sub


    ''' <summary>
    ''' Full export: all filters are cleared so the grid holds every product when
    ''' Excel_de_estoque_fizica runs.
    ''' </summary>
    Private Sub GerarExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GerarExcelToolStripMenuItem.Click
        Frm_espera.Show()
        excel_com_saldo_zero = 0
        excel_com_saldo_negativo = 0
        excel_com_saldo_positivo = 0
        r_excel = 1
        Relatorio_estoque_fisica()
        Excel_de_estoque_fizica()
        Frm_espera.Close()
    End Sub

    ''' <summary>
    ''' Zero-balance export. The grid is built with only SALDO = 0 rows while
    ''' Excel_de_estoque_fizica runs, then the flag is cleared and the full grid rebuilt.
    ''' </summary>
    Private Sub RelatórioEstoqueComSaldoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RelatórioEstoqueComSaldoToolStripMenuItem.Click
        Frm_espera.Show()
        excel_com_saldo_zero = 1
        r_excel = 1
        Relatorio_estoque_fisica()
        Excel_de_estoque_fizica()
        excel_com_saldo_zero = 0
        Relatorio_estoque_fisica()
        Frm_espera.Close()
    End Sub

    ''' <summary>
    ''' Negative-balance export, following the same set, build, export, clear and rebuild order as
    ''' the zero-balance one.
    ''' </summary>
    Private Sub RelatórioEstoqueComSaldoNegativoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RelatórioEstoqueComSaldoNegativoToolStripMenuItem.Click
        Frm_espera.Show()
        excel_com_saldo_negativo = 1
        r_excel = 1
        Relatorio_estoque_fisica()
        Excel_de_estoque_fizica()
        excel_com_saldo_negativo = 0
        Relatorio_estoque_fisica()
        Frm_espera.Close()
    End Sub

    ''' <summary>
    ''' Positive-balance export, following the same steps as the other filtered reports.
    ''' </summary>
    Private Sub RelatórioEstoquePositivoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RelatórioEstoquePositivoToolStripMenuItem.Click
        Frm_espera.Show()
        Frm_espera.Refresh()
        excel_com_saldo_positivo = 1
        r_excel = 1
        Relatorio_estoque_fisica()
        Excel_de_estoque_fizica()
        excel_com_saldo_positivo = 0
        Relatorio_estoque_fisica()
        Frm_espera.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. It defines eleven fixed columns, runs one query with
    ''' computed balances, and adds each row that passes the excel_com_saldo_* filters. It then
    ''' applies number formats, updates the row count and closes Frm_espera. Other handlers rely on
    ''' the column order here: CellClick writes to columns 3 and 4 by index.
    ''' </summary>
    Sub Relatorio_estoque_fisica()
        Dim strsql As String = Nothing

        ' Unbinding DataSource first lets Rows.Clear and Columns.Clear work after Busca_Material
        ' or RefrescarDatos bound a table. Clear errors are ignored.
        DgvProductos.DataSource = Nothing
        DgvProductos.Enabled = True

        Try
            DgvProductos.Rows.Clear()
            DgvProductos.Columns.Clear()
        Catch ex As Exception
        End Try

        DgvProductos.ReadOnly = True
        ' Eleven columns, matching the eleven values passed to each Rows.Add below.
        DgvProductos.ColumnCount = 11

        DgvProductos.Columns(0).Name = "CÓDIGO"
        DgvProductos.Columns(0).Width = 250
        DgvProductos.Columns(0).ReadOnly = True

        DgvProductos.Columns(1).Name = "NOME"
        DgvProductos.Columns(1).Width = 250
        DgvProductos.Columns(1).ReadOnly = True

        DgvProductos.Columns(2).Name = "ENTRADAS"
        DgvProductos.Columns(2).Width = 250
        DgvProductos.Columns(2).ReadOnly = True

        DgvProductos.Columns(3).Name = "SAÍDAS"
        DgvProductos.Columns(3).Width = 250
        DgvProductos.Columns(3).ReadOnly = True

        DgvProductos.Columns(4).Name = "SALDO"
        DgvProductos.Columns(4).Width = 250
        DgvProductos.Columns(4).ReadOnly = True

        DgvProductos.Columns(5).Name = "R$ UNIT. COMPRA"
        DgvProductos.Columns(5).Width = 250
        DgvProductos.Columns(5).ReadOnly = True

        DgvProductos.Columns(6).Name = "R$ UNIT. VENDA"
        DgvProductos.Columns(6).Width = 250
        DgvProductos.Columns(6).ReadOnly = True

        DgvProductos.Columns(7).Name = "TOTAL R$ ESTOQUE"
        DgvProductos.Columns(7).Width = 250
        DgvProductos.Columns(7).ReadOnly = True

        DgvProductos.Columns(8).Name = "TOTAL R$ PARA VENDA"
        DgvProductos.Columns(8).Width = 250
        DgvProductos.Columns(8).ReadOnly = True

        DgvProductos.Columns(9).Name = "GRUPO"
        DgvProductos.Columns(9).Width = 250
        DgvProductos.Columns(9).ReadOnly = True

        DgvProductos.Columns(10).Name = "SUB-GRUPO"
        DgvProductos.Columns(10).Width = 250
        DgvProductos.Columns(10).ReadOnly = True

        Dim comando As MySqlCommand = connection.CreateCommand
        Dim drmat As MySqlDataReader = Nothing
        Dim quantidade As Decimal = 0
        Dim Couunter As Integer
        Dim c As Integer = 0
        Dim Buscador As String = Nothing
        ' With search text, a LIKE parameter wrapped in "%" matches names containing it anywhere,
        ' for example "coca" matches "Coca Cola 2L". Without it, Buscador stays Nothing and adds
        ' nothing to the query.
        If Trim(txtSearch.Text) <> Nothing Then
            Buscador = "and ma_nome like @busca"
            comando.Parameters.AddWithValue("@busca", "%" & txtSearch.Text & "%")
        End If
        ' Scrollbars are hidden while rows are added and restored at the end or on a query error.
        DgvProductos.ScrollBars = ScrollBars.None

        connection.Close()
        connection.Open()

        comando.CommandText = Nothing
        ' Each row's balance is built in SQL. ENTRADAS is the sum of controle_estoque_itens
        ' quantities with dce_E_S=1, or 0 when there are none. SAÍDAS is the movimento sum plus
        ' the dce_E_S=2 quantities, each 0 when there are none. SALDO is ENTRADAS minus SAÍDAS, and the
        ' two totals are SALDO times ma_compra and ma_venda. For example, SALDO 10 with ma_compra
        ' 2,50 gives TOTAL R$ ESTOQUE 25,00. The aliases must match the names read from drmat
        ' below.
        comando.CommandText = "Select ma_codmat As CÓDIGO, ma_nome As NOME" _
        & ", if ((select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=1) is null,0, (select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=1)) as ENTRADAS" _
        & ", (IFNULL((select sum(mo_quantidade) from movimento where mo_codmat=ma_codmat),0)+IFNULL((select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=2),0)) as SAÍDAS" _
        & ", (if ((select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=1) is null,0, (select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=1))- (IFNULL((select sum(mo_quantidade) from movimento where mo_codmat=ma_codmat),0)+IFNULL((select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=2),0))) AS SALDO" _
        & ", ma_compra As 'R$ UNIT. COMPRA'" _
        & ", ma_venda As 'R$ UNIT. VENDA'" _
        & ", ((if ((select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=1) is null,0, (select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=1))- (IFNULL((select sum(mo_quantidade) from movimento where mo_codmat=ma_codmat),0)+IFNULL((select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=2),0)))* ma_compra) AS 'TOTAL R$ ESTOQUE'" _
        & ", ((if ((select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=1) is null,0, (select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=1))- (IFNULL((select sum(mo_quantidade) from movimento where mo_codmat=ma_codmat),0)+IFNULL((select SUM(dce_quantidade) from controle_estoque_itens where dce_codmat=ma_codmat AND dce_E_S=2),0)))* ma_venda) AS 'TOTAL R$ PARA VENDA'" _
        & ", (select gr_nome from grupo_produtos WHERE gr_codigo=ma_grupo order by gr_nome)AS GRUPO" _
        & ", (select spg_nome from subgrupo_produtos where sgp_codigo=ma_subgrupo and spg_gp_codigo=ma_grupo order by spg_nome)AS 'SUB-GRUPO'" _
        & " from material where ma_status = 'M'  " & Buscador & " AND ma_codmat>0 GROUP by ma_codmat order by ma_nome;"

        ' On a query error, the waiting form is closed and scrollbars restored here, because the
        ' normal end of the method that does both is skipped.
        Try
            drmat = comando.ExecuteReader
        Catch excpt As Exception
            MsgBox(excpt.Message)
            Frm_espera.Close()
            DgvProductos.ScrollBars = ScrollBars.Both
            Exit Sub
        End Try
        c = 0
        Couunter = 0
        Saida_total = 0
        ' The loop ends only through Exit Do when Read returns False. A MySqlException inside an
        ' iteration is shown and the loop moves on to the next Read.
        Do While c = 0

            Try
                Couunter = Couunter + 1
                If drmat.Read Then


                    ' Resetting the buffer per row keeps a NULL column from showing the previous
                    ' row's value.
                    CODIGO = 0
                    NOME = Nothing
                    ENTRADAS = Nothing
                    SAIDA = 0
                    SALDO = 0
                    UNITCOMPRA = 0
                    UNITVENDA = 0
                    TOTALESTOQUE = 0
                    TOTALPARAVENDA = 0
                    GRUPO = Nothing
                    SUBGRUPO = Nothing



                    If Not IsDBNull(drmat.Item("CÓDIGO")) Then CODIGO = drmat.Item("CÓDIGO")
                    If Not IsDBNull(drmat.Item("Nome")) Then NOME = drmat.Item("Nome")
                    If Not IsDBNull(drmat.Item("ENTRADAS")) Then ENTRADAS = drmat.Item("ENTRADAS")
                    ' SAIDA and SALDO are Integer fields, so fractional sums are rounded when
                    ' stored. ENTRADAS is a String and keeps the value as text.
                    If Not IsDBNull(drmat.Item("SAÍDAS")) Then SAIDA = CStr(drmat.Item("SAÍDAS"))
                    If Not IsDBNull(drmat.Item("SALDO")) Then SALDO = CStr(drmat.Item("SALDO"))
                    If Not IsDBNull(drmat.Item("R$ UNIT. COMPRA")) Then UNITCOMPRA = CStr(drmat.Item("R$ UNIT. COMPRA"))
                    If Not IsDBNull(drmat.Item("R$ UNIT. VENDA")) Then UNITVENDA = CStr(drmat.Item("R$ UNIT. VENDA"))
                    If Not IsDBNull(drmat.Item("TOTAL R$ ESTOQUE")) Then TOTALESTOQUE = CStr(drmat.Item("TOTAL R$ ESTOQUE"))
                    If Not IsDBNull(drmat.Item("TOTAL R$ PARA VENDA")) Then TOTALPARAVENDA = CStr(drmat.Item("TOTAL R$ PARA VENDA"))
                    If Not IsDBNull(drmat.Item("GRUPO")) Then GRUPO = drmat.Item("GRUPO")
                    If Not IsDBNull(drmat.Item("SUB-GRUPO")) Then SUBGRUPO = drmat.Item("SUB-GRUPO")

                    ' Only the first matching branch adds the row. The callers set one flag at a
                    ' time, and with all flags 0 the last branch adds every row.
                    If excel_com_saldo_zero = 1 And SALDO = 0 Then
                        With DgvProductos.Rows
                            .Add(CODIGO, NOME, ENTRADAS, SAIDA, SALDO, UNITCOMPRA, UNITVENDA, TOTALESTOQUE, TOTALPARAVENDA, GRUPO, SUBGRUPO)
                            .ToString()
                        End With
                    ElseIf excel_com_saldo_negativo = 1 And SALDO < 0 Then
                        With DgvProductos.Rows
                            .Add(CODIGO, NOME, ENTRADAS, SAIDA, SALDO, UNITCOMPRA, UNITVENDA, TOTALESTOQUE, TOTALPARAVENDA, GRUPO, SUBGRUPO)
                            .ToString()
                        End With
                    ElseIf excel_com_saldo_positivo = 1 And SALDO > 0 Then
                        With DgvProductos.Rows
                            .Add(CODIGO, NOME, ENTRADAS, SAIDA, SALDO, UNITCOMPRA, UNITVENDA, TOTALESTOQUE, TOTALPARAVENDA, GRUPO, SUBGRUPO)
                            .ToString()
                        End With
                    ElseIf excel_com_saldo_negativo = 0 And excel_com_saldo_zero = 0 And excel_com_saldo_positivo = 0 Then
                        With DgvProductos.Rows
                            .Add(CODIGO, NOME, ENTRADAS, SAIDA, SALDO, UNITCOMPRA, UNITVENDA, TOTALESTOQUE, TOTALPARAVENDA, GRUPO, SUBGRUPO)
                            .ToString()
                        End With
                    End If

                Else
                    Exit Do

                End If

            Catch ex As MySqlException
                MsgBox("Error: " + ex.ToString)
            Finally

            End Try


        Loop
        DgvProductos.ReadOnly = True
        ' Quantity columns show whole numbers, and price columns use "c2", currency with two
        ' decimals in the current culture.
        DgvProductos.Columns("ENTRADAS").DefaultCellStyle.Format = "0"
        DgvProductos.Columns("SAÍDAS").DefaultCellStyle.Format = "0"
        DgvProductos.Columns("SALDO").DefaultCellStyle.Format = "0"
        DgvProductos.Columns("R$ UNIT. COMPRA").DefaultCellStyle.Format = "c2"
        DgvProductos.Columns("R$ UNIT. VENDA").DefaultCellStyle.Format = "c2"
        DgvProductos.Columns("TOTAL R$ ESTOQUE").DefaultCellStyle.Format = "c2"
        DgvProductos.Columns("TOTAL R$ PARA VENDA").DefaultCellStyle.Format = "c2"

        comando.Dispose()
        comando = Nothing
        DgvProductos.ScrollBars = ScrollBars.Both
        connection.Close()
        LoadProdutosRecord()
        Frm_espera.Close()


    End Sub

    ''' <summary>
    ''' Leaving the sale-price box fills a blank with "0,00", then reformats with two decimals and
    ''' group separators; in a comma-decimal culture "1234,5" becomes "1.234,50".
    ''' </summary>
    Private Sub Fr_venda_Leave(sender As Object, e As EventArgs) Handles fr_venda.Leave
        If Trim(fr_venda.Text) = Nothing Then fr_venda.Text = "0,00"
        fr_venda.Text = Format(CDec(fr_venda.Text), "N2")
    End Sub

    ''' <summary>
    ''' Same blank default and two-decimal formatting as the sale-price box.
    ''' </summary>
    Private Sub Fr_compra_Leave(sender As Object, e As EventArgs) Handles fr_compra.Leave
        If Trim(fr_compra.Text) = Nothing Then fr_compra.Text = "0,00"
        fr_compra.Text = Format(CDec(fr_compra.Text), "N2")
    End Sub
    Private Sub FechaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub BloquearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloquearToolStripMenuItem.Click
        ' Opens Frm_Bloqueo modally; this screen waits until it closes.
        Frm_Bloqueo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills the group combo with "name - code" items ordered by name. DropDownList allows only
    ''' listed items, and clearing Text leaves nothing selected. Frm_espera is shown here and left
    ''' open for the caller's later close.
    ''' </summary>
    Private Sub Buscar_todos_grupos()
        Frm_espera.Show()
        Frm_espera.Refresh()
        Dim strsql As String = Nothing
        Dim comando As MySqlCommand = connection.CreateCommand
        connection.Close()
        connection.Open()

        strsql = "select concat(gr_nome,' - ',gr_codigo) as grupos from grupo_produtos order by gr_nome "
        comando.CommandType = CommandType.Text
        comando.CommandText = strsql
        Dim dt As New DataTable
        Try
            dt.Load(comando.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        With Cbo_gr_codigo
            .DisplayMember = "grupos" 'campo mostrar
            .DataSource = dt.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDownList
            .AutoCompleteSource = AutoCompleteSource.ListItems
            .Text = Nothing
        End With

        comando.Dispose()
        comando = Nothing
        connection.Close()

    End Sub
    ''' <summary>
    ''' Fills the subgroup combo for the group chosen in Cbo_gr_codigo. The group code is the text
    ''' after the first "-", so a blank or dash-less group text returns without loading anything.
    ''' Items use the same "name - code" shape.
    ''' </summary>
    Private Sub Buscar_todos_subgrupos()
        If Trim(Cbo_gr_codigo.Text) = Nothing Then Exit Sub
        Dim strsql_sub As String = Nothing
        Dim comando As MySqlCommand = connection.CreateCommand
        Dim tokens As String() = Me.Cbo_gr_codigo.Text.Split("-"c)
        Try
            gr_codigo = tokens(1)
        Catch ex As Exception
            Exit Sub
        End Try
        connection.Close()
        connection.Open()


        strsql_sub = "select concat(spg_nome,' - ',sgp_codigo) as grupos from subgrupo_produtos where spg_gp_codigo=" & gr_codigo & " order by spg_nome "
        comando.CommandType = CommandType.Text
        comando.CommandText = strsql_sub
        Dim dt_sub As New DataTable
        Try
            dt_sub.Load(comando.ExecuteReader)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        With Cbo_sgp_codigo
            .DisplayMember = "grupos" 'campo mostrar
            .DataSource = dt_sub.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDownList
            .AutoCompleteSource = AutoCompleteSource.ListItems
            .Text = Nothing
        End With

        comando.Dispose()
        comando = Nothing
        connection.Close()

    End Sub

    ''' <summary>
    ''' When the group changes, the old subgroup list is dropped before loading the new group's
    ''' subgroups, so subgroups of another group cannot stay selectable.
    ''' </summary>
    Private Sub Cbo_gr_codigo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbo_gr_codigo.SelectedIndexChanged
        Try
            Cbo_sgp_codigo.DataSource = Nothing
            Cbo_sgp_codigo.Items.Clear()
            Cbo_sgp_codigo.Items.Remove(Cbo_sgp_codigo.DisplayMember)
        Catch ex As Exception
        End Try
        Buscar_todos_subgrupos()
    End Sub

    ''' <summary>
    ''' Zeroing both codes matters because Bota_dados_mat keeps the current values when the combos
    ''' are blank, so a save after this stores no group.
    ''' </summary>
    Private Sub Btn_limpa_grupo_Click(sender As Object, e As EventArgs) Handles Btn_limpa_grupo.Click
        ma_subgrupo = 0
        ma_grupo = 0
        Cbo_gr_codigo.Text = Nothing

        Cbo_sgp_codigo.DisplayMember = Nothing
        Cbo_sgp_codigo.Items.Remove(Cbo_sgp_codigo.DisplayMember)
        Cbo_sgp_codigo.DataSource = Nothing
        Cbo_sgp_codigo.Text = Nothing
    End Sub
    ''' <summary>
    ''' Moves focus straight to the subgroup combo after a group is chosen.
    ''' </summary>
    Private Sub Cbo_gr_codigo_Leave(sender As Object, e As EventArgs) Handles Cbo_gr_codigo.Leave
        Cbo_sgp_codigo.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the name and "name - code" text for ma_grupo. It uses connection3, not connection,
    ''' because it runs from Mostra_dados_mat while Ler_material's reader is still open on
    ''' connection. Both strings are cleared first, so an unknown code leaves them empty.
    ''' </summary>
    Private Sub Ler_grupo()
        Dim comando As MySqlCommand = connection3.CreateCommand
        Dim drmat_grupo As MySqlDataReader = Nothing

        connection3.Close()
        connection3.Open()
        ma_grupo_string = Nothing
        ma_grupo_string_mostrar = Nothing

        comando.CommandText = Nothing
        comando.CommandText = "select gr_nome, concat(gr_nome,' - ',gr_codigo) as grupos from grupo_produtos WHERE gr_codigo=" & ma_grupo & " order by gr_nome "
        Try
            drmat_grupo = comando.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If drmat_grupo.Read Then
            If Not IsDBNull(drmat_grupo.Item("gr_nome")) Then ma_grupo_string = drmat_grupo.Item("gr_nome")
            If Not IsDBNull(drmat_grupo.Item("grupos")) Then ma_grupo_string_mostrar = drmat_grupo.Item("grupos")
        End If
        connection3.Close()

    End Sub

    ''' <summary>
    ''' Looks up the subgroup on connection3 for the same reason as Ler_grupo. The row must match
    ''' both ma_subgrupo and its parent ma_grupo.
    ''' </summary>
    Private Sub Ler_subgrupo()
        Dim comando As MySqlCommand = connection3.CreateCommand
        Dim drmat_subgrupo As MySqlDataReader = Nothing

        connection3.Close()
        connection3.Open()
        ma_subgrupo_string = Nothing

        comando.CommandText = Nothing
        comando.CommandText = "select spg_nome, concat(spg_nome,' - ',sgp_codigo) as subgrupos from subgrupo_produtos where sgp_codigo=" & ma_subgrupo & " and spg_gp_codigo=" & ma_grupo & " order by spg_nome "
        Try
            drmat_subgrupo = comando.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        If drmat_subgrupo.Read Then
            If Not IsDBNull(drmat_subgrupo.Item("spg_nome")) Then ma_subgrupo_string = drmat_subgrupo.Item("spg_nome")
            If Not IsDBNull(drmat_subgrupo.Item("subgrupos")) Then ma_subgrupo_string_mostrar = drmat_subgrupo.Item("subgrupos")
        End If
        connection3.Close()
    End Sub
    ''' <summary>
    ''' Closes this screen's connections and the screen itself; the menu opens the target once this
    ''' screen's modal loop has ended, since under Mono a modal loop whose form is disposed while it
    ''' runs (this screen, or one a later jump comes back to) never ends. Disposing the target's
    ''' default instance first makes ShowDialog create a fresh instance. The other navigation
    ''' buttons follow the same steps.
    ''' </summary>
    Private Sub Btn_Cliente_Click(sender As Object, e As EventArgs) Handles Btn_Cliente.Click
        ' Timers are stopped and local connections closed before this screen closes.
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmClientes.Dispose()
        FrmClientes.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmClientes.ShowDialog()))
    End Sub
    Private Sub Btn_Bar_Click(sender As Object, e As EventArgs) Handles Btn_Bar.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmVendasBar.Dispose()
        FrmVendasBar.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVendasBar.ShowDialog()))
    End Sub
    Private Sub Btn_Vincular_cartao_Click(sender As Object, e As EventArgs) Handles Btn_Vincular_cartao.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmVincularCartao.Dispose()
        FrmVincularCartao.Close()
        ' Sizes the target to the primary monitor at the origin with a fixed 3D border, and calls
        ' SetWindowPos with SWP_SHOWWINDOW. It then places the form at the first screen's origin
        ' and maximizes it. Any exception falls back to maximizing at 0,0.
        Try
            FrmVincularCartao.Size = SystemInformation.PrimaryMonitorSize
            FrmVincularCartao.WindowState = FormWindowState.Normal
            FrmVincularCartao.Location = New Point(0, 0)
            FrmVincularCartao.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
            ' Debug.Write outputs SetWindowPos's return value to the debug listeners.
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW)) 'show the taskbar
            Dim tela As Screen = Screen.AllScreens(0)

            FrmVincularCartao.StartPosition = FormStartPosition.Manual
            FrmVincularCartao.Location = tela.Bounds.Location + New Point(0, 0)
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        Catch ex As Exception
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        End Try
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVincularCartao.ShowDialog()))
    End Sub
    Private Sub Btn_incluir_torneio_Click(sender As Object, e As EventArgs) Handles Btn_incluir_torneio.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmIncluirTorneio.Dispose()
        FrmIncluirTorneio.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmIncluirTorneio.ShowDialog()))
    End Sub

    Private Sub Btn_controle_estoque_Click(sender As Object, e As EventArgs) Handles Btn_controle_estoque.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        Frm_Controle_Estoque.Dispose()
        Frm_Controle_Estoque.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() Frm_Controle_Estoque.ShowDialog()))
    End Sub

    Private Sub Btn_Grupos_Click(sender As Object, e As EventArgs) Handles Btn_Grupos.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        Frm_Grupo.Dispose()
        Frm_Grupo.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() Frm_Grupo.ShowDialog()))
    End Sub
    Private Sub Btn_torneios_Click(sender As Object, e As EventArgs) Handles Btn_torneios.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmTorneio.Dispose()
        FrmTorneio.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmTorneio.ShowDialog()))
    End Sub
    ''' <summary>
    ''' Unlike the navigation buttons, this keeps the screen open: it sets MODULO to "BAR" and calls
    ''' AJUDA.
    ''' </summary>
    Private Sub Btn_Tutorial_Click(sender As Object, e As EventArgs) Handles Btn_Tutorial.Click
        MODULO = "BAR"
        AJUDA()
    End Sub
    Private Sub Btn_Fichas_Click(sender As Object, e As EventArgs) Handles Btn_Fichas.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmFicha.Dispose()
        FrmFicha.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFicha.ShowDialog()))
    End Sub
    Private Sub Btn_Cartaoes_abertos_Click(sender As Object, e As EventArgs) Handles Btn_Cartaoes_abertos.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmFechamento.Dispose()
        FrmFechamento.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFechamento.ShowDialog()))
    End Sub

    Private Sub Btn_ranking_Click(sender As Object, e As EventArgs) Handles Btn_ranking.Click
        Timers_desabilitados()
        FecharLocalConexoes()
        Me.Close()
        FrmRanking.Dispose()
        FrmRanking.Close()
        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRanking.ShowDialog()))
    End Sub

End Class
