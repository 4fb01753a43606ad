' Maintains stock entry and exit documents in MySQL: a header row in controle_estoque and numbered
' lines in controle_estoque_itens, where each line prices a material as quantity times unit price
' plus tax. The single grid DGV_items switches between two modes. In list mode it is a read-only
' list of the latest 100 headers, bound by BuscarDocumentosTodos and colored by FormatRowsCE. In
' edit mode it is an editable line grid built by Ler_controle_estoque_itens. Choosing a document,
' by typing it in the combo or clicking it in the list, loads its header through Mostrar_estoque
' and then its lines; Btn_Confirmar_Click writes the header and then replaces every line.
' Form-level fields carry the current header (ce_), the current line (dce_), the running Sub_total
' and the flags alteracao, load_ and Pass from method to method, so the order of calls matters.
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Public Class Frm_Controle_Estoque

    Dim Conectar As Boolean = False

    ''' <summary>
    ''' Set to 1 while code rebinds or edits, so that CBO_ce_documento_Leave, which also handles
    ''' SelectedIndexChanged, does not load a document in the middle of that work; 0 lets it run.
    ''' </summary>
    Dim load_ As Integer = 0
    Dim Ce_documento_memoria As String = String.Empty '   Numero da documentação
    ''' <summary>
    ''' The ce_ fields mirror one controle_estoque header: a reader fills them in Ler_Documeto and
    ''' LerDocumetoSeleccionado, Mostrar_estoque shows them, and Btn_Confirmar_Click fills them from
    ''' the screen before the write.
    ''' </summary>
    Public ce_documento As String = String.Empty '   Numero da documentação
    ''' <summary>
    ''' 1 means entrada and 2 saída; any other value means neither, and Mostrar_estoque and
    ''' BuscarDocumentosTodos read it that way.
    ''' </summary>
    Public ce_E_S As Integer = 0          '    Tipo de movimentação
    Public ce_data As String = String.Empty          '    Data do documento
    ''' <summary>
    ''' Day, month and year of DTP_Data as "dd", "MM" and "yyyy" text; Btn_Confirmar_Click and
    ''' Incluir_controle_estoque_itens join them into a 'yyyy-MM-dd' literal for ce_data and
    ''' dce_data.
    ''' </summary>
    Public data_dia As String = String.Empty          '    Data em partes
    Public data_mes As String = String.Empty        '    Data em partes
    Public data_ano As String = String.Empty       '    Data em partes
    Public ce_valor_total As Decimal = Decimal.Zero '    Valor total do estoque
    ''' <summary>
    ''' The dce_ fields hold one line at a time. Ler_controle_estoque_itens fills them for each row
    ''' read, Dce_codmat_sub reads dce_codmat, and Incluir_controle_estoque_itens fills them for
    ''' each grid row before its insert. A NULL column leaves the value from the row before.
    ''' </summary>
    Public dce_documento As String = String.Empty
    Public dce_item As Integer = 0
    Public dce_codmat As Integer = 0      '    Codigo
    Public dce_quantidade As Integer = 0  '    Quantidades
    Public dce_valor_unit As Decimal = Decimal.Zero          '    Valor de entrada de controle de estoque
    Public dce_imposto As Decimal = Decimal.Zero          '    Impostos pagos
    Public dce_estoque As Integer = 0
    Public nome_cod As String = String.Empty
    ''' <summary>
    ''' Set by Dce_codmat_sub to "name-code" text for dce_codmat, or Nothing when no material with
    ''' status 'M' has that code; such lines are neither shown nor summed.
    ''' </summary>
    Public dce_nome_cod As String = String.Empty
    ''' <summary>
    ''' 1 once a stored document is on screen: Btn_Confirmar_Click then updates the header instead
    ''' of inserting it, and LerDocumetoSeleccionado ignores grid clicks. It is 0 for a new or
    ''' cleared document.
    ''' </summary>
    Dim alteracao As Integer = 0
    ''' <summary>
    ''' Unit price of the line just inserted, handed to Atualizar_valor_unit_compra_material.
    ''' </summary>
    Dim compra As Decimal = Decimal.Zero
    ''' <summary>
    ''' Sum of the line totals in grid column 5, rebuilt by DGV_items_CellEndEdit and
    ''' Ler_controle_estoque_itens. Txt_Valor_total is colored against it, and Btn_Confirmar_Click
    ''' asks for confirmation when the typed total is below it.
    ''' </summary>
    Dim Sub_total As Decimal = Decimal.Zero

    Dim cell As New DataGridViewComboBoxCell()

    ''' <summary>
    ''' Item number, from grid column 1, of the line last right-clicked;
    ''' DeletarToolStripMenuItem_Click reads it. It stays 0 when the click was not with the right
    ''' button.
    ''' </summary>
    Dim id_Item_deletar As Integer = 0

    ''' <summary>
    ''' Keys dropped by CBO_ce_documento_KeyPress, so a typed document number cannot contain these
    ''' signs, for example '-' or '.'.
    ''' </summary>
    Dim puntuacaoes As Char() = New Char() {"_", "-", "!", "~", "@", "#", "$", "%", "^", "&", "*", "(", ")", "{", "}", "[", "]", ",", ".", "\", "|", ";", "'", "+", "?", "<", ">", "'", "=", "`", Convert.ToChar(""""), ":"}

    ''' <summary>
    ''' Win32 user32 calls: SetWindowPos moves or shows a window by its handle using the SWP_ flags
    ''' below, and FindWindow finds a top-level window by class or title.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Const SWP_HIDEWINDOW As Integer = &H80
    Private Const SWP_SHOWWINDOW As Integer = &H40
    Dim TaskBarHwnd As Integer = 0

    ''' <summary>
    ''' While Pass is True, Ler_controle_estoque_itens only sums the lines of the document named in
    ''' PassDoc and leaves the grid alone; it hands the sum back in PassDoc as text. FormatRowsCE
    ''' sets Pass before its loop and clears it after.
    ''' </summary>
    Dim Pass As Boolean = False
    Dim PassDoc As String = Nothing

    ''' <summary>
    ''' Builds the starting screen. It connects if needed and binds the document list in the combo
    ''' with load_ at 1, so the combo's change events load no document. It then shows the grid in
    ''' list mode with its rows colored, and Frm_espera stays shown until the end.
    ''' </summary>
    Private Sub Frm_Controle_Estoque_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim toolTip1 As New ToolTip()

        toolTip1.AutoPopDelay = 5000
        toolTip1.InitialDelay = 1000
        toolTip1.ReshowDelay = 500
        toolTip1.ShowAlways = True

        ' Set up the ToolTip text for the Object.
        toolTip1.SetToolTip(Btn_Confirmar, "Confirmar")
        toolTip1.SetToolTip(Btn_deletar, "Deletar")
        toolTip1.SetToolTip(BtnNovo, "Adicionar estoque")
        toolTip1.SetToolTip(Btn_Cliente, "Clientes")
        toolTip1.SetToolTip(Btn_Produtos, "Produtos")
        toolTip1.SetToolTip(Btn_Bar, "Bar")
        toolTip1.SetToolTip(Btn_Vincular_cartao, "Vincular Cartões")
        toolTip1.SetToolTip(Btn_incluir_torneio, "Incluir torneios")
        toolTip1.SetToolTip(Btn_Fichas, "Fichas")
        toolTip1.SetToolTip(Btn_Cartaoes_abertos, "Cartões abertos")
        toolTip1.SetToolTip(Btn_torneios, "Torneios")
        toolTip1.SetToolTip(Btn_ranking, "Rankings")


        FrmMenuPrincipal.Permissao_usuario()

        Frm_espera.Show()

        Me.Text = FrmMenuPrincipal.Text & " <> TELA  : .:.CONTROLE DE ESTOQUE.:."
        Me.BackColor = FrmAccessoSist.BackColor
        Me.Lbl_Tititulo.BackColor = FrmAccessoSist.BackColor

        ' MysqlLocalConexao runs only when ConectarLocal is False.
        If Not ConectarLocal Then

            Call MysqlLocalConexao()

        End If

        ' Binding the combo's DataSource raises SelectedIndexChanged; with load_ at 1 the shared
        ' handler returns at once instead of reading the first listed document.
        load_ = 1

        ' An empty filter makes BuscarDocumentosTodos list the latest 100 headers with no date
        ' range.
        CriticarConsulta = Nothing

        Call Buscar_documentos_todos()

        load_ = 0

        Me.CBO_ce_documento.Text = Nothing

        DGV_items.Enabled = False

        RDb_entrada.Checked = False
        RDB_saida.Checked = False

        Btn_deletar.Enabled = False

        Me.DTP_Data.Value = Now

        lbl_Count_registros.Text = "0"

        ' Assigning "0" goes through Txt_Valor_total_TextChanged, which turns it into "0,00". The
        ' N2 format then applies the current culture's separators, and a failed conversion leaves
        ' the text as it is.
        Txt_Valor_total.Text = "0"

        Try
            Txt_Valor_total.Text = Format(CInt(Txt_Valor_total.Text), "N2")
        Catch ex As Exception

        End Try


        Btn_Confirmar.Enabled = True
        Btn_deletar.Enabled = False
        alteracao = 0
        Sub_total = Decimal.Zero
        Txt_Valor_total.BackColor = Color.White
        DGV_items.Enabled = True


        ' Enters list mode: the grid shows the latest headers read-only, then FormatRowsCE
        ' compares each header's total with the sum of its lines.
        BuscarDocumentosTodos()

        FormatRowsCE()

        Frm_espera.Close()
    End Sub

    'LER TODOS DOCUMENTOS DE CE USANDO MY SQL
    Public Sub Buscar_documentos_todos()
        ' Fills the CBO_ce_documento list with every ce_documento, unordered and unfiltered,
        ' through connection1. The editable drop-down style still allows typing a new number,
        ' while autocomplete offers the listed ones.
        Dim command As MySqlCommand
        Dim adapter As MySqlDataAdapter
        Dim dSet As DataSet

        ' Close then Open gives a freshly opened connection whatever state an earlier call left it
        ' in, since Open on an already open connection throws.
        command = connection1.CreateCommand
        connection1.Close()
        connection1.Open()
        Dim sql As String = Nothing
        sql = " SELECT ce_documento FROM controle_estoque"

        command.CommandType = CommandType.Text
        command.CommandText = sql
        Dim data_table As New DataTable

        data_table.Load(command.ExecuteReader())

        With CBO_ce_documento
            .DisplayMember = "ce_documento"
            .DataSource = data_table.DefaultView
            .DropDownStyle = ComboBoxStyle.DropDown
            .AutoCompleteSource = AutoCompleteSource.ListItems
        End With

        command.Dispose()
        command = Nothing
        connection1.Close()

    End Sub

    ''' <summary>
    ''' Resets the header fields, the line fields and the controls to a blank document and rebinds
    ''' the combo list. The combo text is saved in Ce_documento_memoria and put back after the
    ''' rebind, but the last line leaves the combo empty.
    ''' </summary>
    Public Sub Limpa_estoque()
        Ce_documento_memoria = Me.CBO_ce_documento.Text
        ce_documento = Nothing
        ce_E_S = 0
        ce_data = Nothing
        data_dia = Nothing
        data_mes = Nothing
        data_ano = Nothing
        ce_valor_total = Decimal.Zero

        dce_documento = Nothing
        dce_item = 0
        dce_codmat = 0
        dce_quantidade = 0
        dce_valor_unit = Decimal.Zero
        dce_imposto = Decimal.Zero

        Me.CBO_ce_documento.Text = Nothing

        DGV_items.Enabled = False

        RDb_entrada.Checked = False
        RDB_saida.Checked = False

        Me.DTP_Data.Text = Nothing

        Txt_Valor_total.Text = "0"

        Try
            Txt_Valor_total.Text = Format(CInt(Txt_Valor_total.Text), "N2")
        Catch ex As Exception

        End Try

        Btn_Confirmar.Enabled = False
        Btn_deletar.Enabled = False
        alteracao = 0

        ' Rows.Clear throws on a data-bound grid in list mode, and Rows(0) exists only while the
        ' blank new row is shown; the empty Catch covers both cases.
        Try
            DGV_items.Rows.Clear()
            DGV_items.Rows(0).Cells(5).Style.BackColor = Color.White
        Catch ex As Exception

        End Try

        Txt_Valor_total.BackColor = Color.White
        ' RowCount - 1 leaves out the blank new row that edit mode shows at the end.
        lbl_Count_registros.Text = DGV_items.RowCount - 1
        Call Buscar_documentos_todos()
        Me.CBO_ce_documento.Text = Ce_documento_memoria

        CBO_ce_documento.Focus()

        Sub_total = Decimal.Zero

        Me.CBO_ce_documento.Text = Nothing
    End Sub

    ''' <summary>
    ''' Loads the document typed in the combo. It first rebuilds the grid in edit mode through
    ''' Ler_controle_estoque_itens, then reads the header. When a header exists, the lines are read
    ''' a second time after Mostrar_estoque has put the stored total in Txt_Valor_total, so the
    ''' total's color is set against that saved value. When none exists the screen stays blank with
    ''' alteracao at 0, so Btn_Confirmar_Click will insert a new document under that number.
    ''' </summary>
    Public Sub Ler_Documeto()

        ce_documento = Nothing
        ce_E_S = 0
        ce_data = Nothing
        data_dia = Nothing
        data_mes = Nothing
        data_ano = Nothing
        ce_valor_total = Decimal.Zero

        RDb_entrada.Checked = False
        RDB_saida.Checked = False

        Call Ler_controle_estoque_itens()

        Try
            ' Drops the lines the first call loaded; the header lookup below decides whether they
            ' are read again.
            DGV_items.Rows.Clear()
            DGV_items.Rows(0).Cells(5).Style.BackColor = Color.White
        Catch ex As Exception

        End Try


        Dim command As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing


        connection.Close()


        connection.Open()

        command.CommandText = Nothing
        ' With an empty combo, the first row read is the most recent header by ce_data; the
        ' callers here only reach this point with a number typed.
        If Me.CBO_ce_documento.Text <> "" Then
            command.CommandText = " SELECT * FROM controle_estoque WHERE ce_documento=@ce_documento order by ce_data desc limit 100"
            command.Parameters.AddWithValue("@ce_documento", CBO_ce_documento.Text)
        Else
            command.CommandText = " SELECT * FROM controle_estoque order by ce_data desc limit 100"
        End If

        Try

            ' Execute query
            reader = command.ExecuteReader()

        Catch myerror As Exception
            MsgBox(myerror.Message)

        End Try


        ' Only the first row is used; the query matches ce_documento by equality.
        If reader.Read() Then

            If Not (IsDBNull(reader.Item("ce_documento"))) = True Then ce_documento = reader.Item("ce_documento")
            If Not (IsDBNull(reader.Item("ce_E_S"))) = True Then ce_E_S = reader.Item("ce_E_S")
            If Not (IsDBNull(reader.Item("ce_data"))) = True Then ce_data = reader.Item("ce_data")
            If Not (IsDBNull(reader.Item("ce_valor_total"))) = True Then ce_valor_total = reader.Item("ce_valor_total")


            alteracao = 1

            Call Mostrar_estoque()

            Call Ler_controle_estoque_itens()

            Btn_deletar.Enabled = True

        Else

            Call Mostrar_estoque()

            alteracao = 0

            Try
                DGV_items.Rows.Clear()
                DGV_items.Rows(0).Cells(5).Style.BackColor = Color.White
            Catch ex As Exception

            End Try


            Txt_Valor_total.BackColor = Color.White

            lbl_Count_registros.Text = DGV_items.RowCount - 1

            Btn_deletar.Enabled = False

            Sub_total = Decimal.Zero

        End If

        connection.Close()

    End Sub

    ''' <summary>
    ''' Copies the ce_ fields onto the controls: the number goes into the combo only for a stored
    ''' document, the type into the two radio buttons, then the date and the total.
    ''' </summary>
    Public Sub Mostrar_estoque()

        If alteracao <> 0 Then Me.CBO_ce_documento.Text = ce_documento

        If ce_E_S = 1 Then
            RDb_entrada.Checked = True
        ElseIf ce_E_S = 2 Then
            RDB_saida.Checked = True
        Else
            RDB_saida.Checked = False
            RDb_entrada.Checked = False
        End If

        ' A header without a date shows today; otherwise the stored value is converted with CDate.
        Me.DTP_Data.Value = If(ce_data = Nothing, Now, CDate(ce_data))

        ' The decimal becomes text by the current culture and passes through
        ' Txt_Valor_total_TextChanged, which colors it against Sub_total when Sub_total is not
        ' zero.
        Txt_Valor_total.Text = ce_valor_total

    End Sub

    ''' <summary>
    ''' Reads the lines of one document. With Pass False it rebuilds the grid in edit mode and adds
    ''' one row for each line whose material is still listed. It sums the row totals into Sub_total
    ''' and writes that sum in light green into column 5 of the row after the last line. With Pass
    ''' True it reads the lines of PassDoc, sums them the same way without touching the grid, and
    ''' returns the sum in PassDoc.
    ''' </summary>
    Private Sub Ler_controle_estoque_itens()

        If Pass = False Then
            ' Mono keeps a new row left current (Enter after a line) "being added" past Columns.Clear, and then
            ' never shows a new row again: the pending edit is cancelled first.
            DGV_items.CancelEdit()
            DGV_items.DataSource = Nothing
            DGV_items.Columns.Clear()
            DGV_items.Rows.Clear()
            ' An autosized grid takes no new columns while it shows the new row (Mono throws); the
            ' new row comes back below.
            DGV_items.AllowUserToAddRows = False

            DGV_items.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom

            DGV_items.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
            DGV_items.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
            DGV_items.BackgroundColor = System.Drawing.Color.White
            DGV_items.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
            DGV_items.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
            DGV_items.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            ' The columns are added in this order, and other methods reach them by index: 0
            ' material "name-code", 1 item number, 2 quantity, 3 unit price, 4 tax, 5 line total,
            ' 6 document, 7 stock.
            DGV_items.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {
            Me.DGV_CBO_Codigo,
            Me.Clm_ce_items,
            Me.Clm_dce_quantidade,
            Me.Clm_dce_valor_unit,
            Me.Clm_dce_imposto,
            Me.Clm_Total,
            Me.Clm_documento,
            Me.Clm_dgv_Valor_Estoque
        })

            DGV_items.ContextMenuStrip = Me.ContextMenuStrip1
            DGV_items.Location = New System.Drawing.Point(3, 46)
            DGV_items.MultiSelect = False
            DGV_items.Name = "DGV_items"
            DGV_items.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
            DGV_items.RowHeadersVisible = False
            DGV_items.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            DGV_items.Size = New System.Drawing.Size(847, 293)
            DGV_items.TabIndex = 8

            DGV_CBO_Codigo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
            DGV_CBO_Codigo.HeaderText = "Codigo"
            DGV_CBO_Codigo.Name = "DGV_CBO_Codigo"
            DGV_CBO_Codigo.Width = 72

            Clm_ce_items.HeaderText = "Items"
            Clm_ce_items.Name = "Clm_ce_items"
            Clm_ce_items.Visible = False
            Clm_ce_items.Width = 82

            Clm_dce_quantidade.HeaderText = "Quantidade"
            Clm_dce_quantidade.Name = "Clm_dce_quantidade"
            Clm_dce_quantidade.Width = 128

            Clm_dce_valor_unit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
            Clm_dce_valor_unit.HeaderText = "Valor/Unit R$"
            Clm_dce_valor_unit.Name = "Clm_dce_valor_unit"
            Clm_dce_valor_unit.Width = 145

            Clm_dce_imposto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
            Clm_dce_imposto.HeaderText = "Impostos R$"
            Clm_dce_imposto.Name = "Clm_dce_imposto"
            Clm_dce_imposto.Width = 139

            Clm_Total.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
            Clm_Total.HeaderText = "Total R$"
            Clm_Total.Name = "Clm_Total"
            Clm_Total.ReadOnly = True
            Clm_Total.Width = 103

            Clm_documento.HeaderText = "Documento"
            Clm_documento.Name = "Clm_documento"
            Clm_documento.ReadOnly = True
            Clm_documento.Visible = False
            Clm_documento.Width = 129

            Clm_dgv_Valor_Estoque.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
            Clm_dgv_Valor_Estoque.HeaderText = "Estoque"
            Clm_dgv_Valor_Estoque.Name = "Clm_dgv_Valor_Estoque"
            Clm_dgv_Valor_Estoque.ReadOnly = True
            Clm_dgv_Valor_Estoque.Visible = False

            ' Fill docking takes over from the Location and Size set above.
            DGV_items.Dock = DockStyle.Fill

            DGV_items.AllowUserToAddRows = True

            ' Refills the code column's drop-down. A combo cell's value has to be one of its
            ' items, and the lines added below carry values in the same "name-code" form.
            Call Ler_materials()
            DGV_items.ReadOnly = False

        End If


        Dim command As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        Dim sub_chek As Decimal = 0.0
        Dim Valor_Unit_chek As Decimal = 0.0
        Dim Quant_chek As Decimal = 0.0
        Dim imposto_chek As Decimal = 0.0
        Dim Total_chek As Decimal = 0.0

        connection.Close()
        connection.Open()


        command.CommandText = Nothing
        ' Trim turns an all-space entry into "", which equals Nothing, so it counts as no
        ' document; the unfiltered query then reads every line, ordered by document.
        If Trim(Me.CBO_ce_documento.Text) <> Nothing Then
            command.CommandText = "SELECT * FROM controle_estoque_itens WHERE dce_documento=@dce_documento "
        Else
            command.CommandText = "SELECT * FROM controle_estoque_itens ORDER BY dce_documento"
        End If
        ' In Pass mode the filter always applies, and the parameter carries PassDoc instead of the
        ' combo text.
        If Pass = True Then command.CommandText = "SELECT * FROM controle_estoque_itens WHERE dce_documento=@dce_documento "
        command.Parameters.AddWithValue("@dce_documento", If(Pass = True, PassDoc, CBO_ce_documento.Text))

        Try
            ' Execute query
            reader = command.ExecuteReader()

        Catch myerror As Exception
            MsgBox(myerror.Message)

        End Try

        ' SaiLoop never changes, so the loop ends only through Exit While, when Read returns False or
        ' after a database error is shown.
        Dim SaiLoop As Integer = 0

        Sub_total = Decimal.Zero

        Dim contador As Integer = 0
        Dim DocMostrado As Integer = 0

        While SaiLoop = 0

            Try

                ' contador also grows on the final pass, where Read returns False, so after the
                ' loop contador - 1 is the number of lines read. For 3 lines it ends at 4, and
                ' Rows(3) is the row after the third line.
                contador = contador + 1

                If reader.Read() Then
                    sub_chek = Decimal.Zero

                    If Not (IsDBNull(reader.Item("dce_codmat"))) = True Then dce_codmat = reader.Item("dce_codmat")
                    If Not (IsDBNull(reader.Item("dce_item"))) = True Then dce_item = reader.Item("dce_item")
                    If Not (IsDBNull(reader.Item("dce_quantidade"))) = True Then dce_quantidade = reader.Item("dce_quantidade")
                    If Not (IsDBNull(reader.Item("dce_valor_unit"))) = True Then dce_valor_unit = reader.Item("dce_valor_unit")
                    If Not (IsDBNull(reader.Item("dce_imposto"))) = True Then dce_imposto = reader.Item("dce_imposto")
                    ' Looks up the material's "name-code" text; when nothing is found,
                    ' dce_nome_cod stays Nothing and the line is skipped below.
                    Call Dce_codmat_sub()
                    ' Line total, for example quantity 3, unit price 2,50 and tax 0,60: 3 × 2,50 +
                    ' 0,60 = 8,10.
                    sub_chek = (dce_quantidade * dce_valor_unit) + dce_imposto

                    If Not (IsDBNull(reader.Item("dce_documento"))) = True Then dce_documento = reader.Item("dce_documento")

                    If dce_nome_cod <> "" Then

                        If Pass = False Then
                            With DGV_items.Rows
                                ' Values go to columns 0 to 6 in order; column 7 (stock) stays
                                ' empty.
                                .Add(dce_nome_cod,
                                     dce_item,
                                     dce_quantidade,
                                     dce_valor_unit,
                                     dce_imposto,
                                     sub_chek,
                                     dce_documento
                                     )
                                .ToString()
                            End With
                        End If

                        Sub_total = Sub_total + sub_chek

                    End If

                    DocMostrado = 1

                Else
                    Exit While
                End If


            Catch myerror As MySqlException
                MsgBox("Error: " & myerror.ToString)
                Exit While

            End Try


        End While

        If Pass = True Then

            ' The decimal sum is stored in PassDoc as text, and FormatRowsCE reads it back with
            ' CDec.
            PassDoc = Sub_total

        Else
            Try

                ' DocMostrado is 1 when at least one line was read, even if none was shown because
                ' its material is not listed.
                If DocMostrado = 1 Then

                    ' Index contador - 1 is the blank new row when every line read was shown. An
                    ' index that points past the rows throws, and the empty Catch leaves the
                    ' colors as they are.
                    Me.DGV_items.Rows(contador - 1).Cells.Item(5).Style.BackColor = Color.LightGreen

                    ' Compares the header total in Txt_Valor_total with the lines: equal gives
                    ' light green, below the lines red, above them green. A total of 10,00 against
                    ' lines summing 8,10 turns the box green.
                    If CDbl(Txt_Valor_total.Text) = Sub_total Then
                        Txt_Valor_total.BackColor = Color.LightGreen
                    ElseIf CDbl(Txt_Valor_total.Text) < Sub_total Then
                        Txt_Valor_total.BackColor = Color.Red
                    ElseIf CDbl(Txt_Valor_total.Text) > Sub_total Then
                        Txt_Valor_total.BackColor = Color.Green
                    End If


                    DGV_items.Rows(contador - 1).Cells(5).Value = Sub_total


                    lbl_Count_registros.Text = DGV_items.RowCount - 1

                Else

                    ' No lines read: the sum cell of the blank row shows 0 in white.
                    DGV_items.Rows(0).Cells.Item(5).Style.BackColor = Color.White

                    Txt_Valor_total.BackColor = Color.White

                    DGV_items.Rows(0).Cells(5).Value = Sub_total


                    lbl_Count_registros.Text = DGV_items.RowCount - 1


                End If

            Catch ex As Exception

            End Try

            command.Dispose()
            command = Nothing
            connection.Close()

        End If

    End Sub

    ''' <summary>
    ''' Sets dce_nome_cod to the first 20 characters of the material name, a hyphen and the code,
    ''' for the material whose code is dce_codmat and whose ma_status is 'M'. It runs on connection1
    ''' because Ler_controle_estoque_itens calls it while its own reader is still open on
    ''' connection, and a MySqlConnection serves one open reader at a time.
    ''' </summary>
    Public Sub Dce_codmat_sub()

        Dim command As MySqlCommand = connection1.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        dce_nome_cod = Nothing

        connection1.Close()
        connection1.Open()

        command.CommandText = Nothing


        ' Uses the same name-code form that Ler_materials builds, so the value added to the grid
        ' matches an item of the code column.
        command.CommandText = "select concat(substring(ma_nome,1,20),'-',ma_codmat) as dce_nome_cod from material where ma_status = 'M' and ma_codmat=" & dce_codmat & " order by ma_nome  "

        Try
            ' Execute query
            reader = command.ExecuteReader()

        Catch myerror As Exception
            MsgBox(myerror.Message)

        End Try

        If reader.Read() Then

            dce_nome_cod = reader.Item("dce_nome_cod")

        End If


        connection1.Close()

    End Sub

    ''' <summary>
    ''' Saves the document on screen. It checks the number and the type, asks before saving when the
    ''' typed total is below the lines' sum, and inserts or updates the header according to
    ''' alteracao. It then replaces every stored line with the grid rows and resets the screen to a
    ''' blank document.
    ''' </summary>
    Private Sub Btn_Confirmar_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Confirmar.Click
        Ce_documento_memoria = CBO_ce_documento.Text
        ce_documento = Nothing
        ce_E_S = 0
        ce_data = Nothing
        data_dia = Nothing
        data_mes = Nothing
        data_ano = Nothing
        ce_valor_total = Decimal.Zero

        Dim command As MySqlCommand = connection.CreateCommand

        ' An empty or all-space number ends the save with nothing written.
        If Trim(Me.CBO_ce_documento.Text) = Nothing Then
            Exit Sub

        End If

        If Trim(Me.CBO_ce_documento.Text) = Nothing Then Me.CBO_ce_documento.Text = 0

        ce_documento = CBO_ce_documento.Text

        If RDb_entrada.Checked Then
            ce_E_S = 1

        ElseIf RDB_saida.Checked Then
            ce_E_S = 2
        Else
            MessageBox.Show("Favor selecionar uma opção entre Entrada e Saída", "Sala Exemplo", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' ce_data takes the picker's display text; the SQL instead uses the day, month and year
        ' parts below, as 'yyyy-MM-dd'.
        ce_data = DTP_Data.Text

        data_dia = DTP_Data.Value.ToString("dd")
        data_mes = DTP_Data.Value.ToString("MM")
        data_ano = DTP_Data.Value.ToString("yyyy")

        ' Converted from the box text using the current culture.
        ce_valor_total = Txt_Valor_total.Text

        ' Only a total below the lines' sum asks first; a total above it saves without asking.
        ' With lines summing 120,00 and a typed 100,00, the question appears, and No puts the
        ' focus back on the total.
        If ce_valor_total < Sub_total Then
            Dim Msg, YesNo, MyString As String
            Dim MyVar As Short
            Msg = "Valores não fecham, continua?" ' Define message.
            YesNo = vbYesNo + vbCritical
            MyString = Msg
            MyVar = MsgBox(MyString, YesNo) ' Display message.
            If MyVar = vbNo Then        ' If user chooses No button, then
                Me.Txt_Valor_total.Focus()
                Exit Sub
            End If
        End If

        connection.Close()
        connection.Open()

        command.CommandText = Nothing

        ' alteracao 1, a document loaded from the database, updates the header in place; 0 inserts
        ' a new header under the typed number.
        If alteracao = 1 Then

            command.CommandText = "UPDATE controle_estoque SET ce_E_S=" & ce_E_S & ",ce_data='" & data_ano & "-" & data_mes & "-" & data_dia & "', ce_valor_total=@ce_valor_total" & " WHERE ce_documento=@ce_documento"

        Else

            command.CommandText = "INSERT INTO controle_estoque(ce_documento, ce_E_S, ce_data, ce_valor_total) VALUES(@ce_documento, " & ce_E_S & ",'" & data_ano & "-" & data_mes & "-" & data_dia & "', @ce_valor_total)"

        End If

        ' The total goes in as a typed MySQL decimal parameter rather than as text in the command.
        command.Parameters.Add("@ce_valor_total", MySqlDbType.Decimal)
        command.Parameters("@ce_valor_total").Value = ce_valor_total
        command.Parameters.AddWithValue("@ce_documento", ce_documento)

        ' A failed header write shows the message and ends the save: the document's lines are not
        ' rewritten, and the screen keeps what was typed.
        Try
            command.ExecuteNonQuery()

        Catch myerror As Exception
            MsgBox(myerror.Message)
            connection.Close()
            Exit Sub

        End Try

        connection.Close()


        ' Lines are written only after the header write succeeded. The combo list is then rebound
        ' so a newly inserted number appears, and BtnNovo_Click clears the screen.
        Call Incluir_controle_estoque_itens()

        Call Buscar_documentos_todos()

        Call BtnNovo_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Sets ma_compra of material dce_codmat to compra plus the line's tax; for example, unit price
    ''' 10,00 and tax 1,50 give 11,50. It runs on connection2, so it is not part of the transaction
    ''' that Incluir_controle_estoque_itens holds open on connection, and a rollback there does not
    ''' undo it.
    ''' </summary>
    Public Sub Atualizar_valor_unit_compra_material()

        Dim command As MySqlCommand = connection2.CreateCommand

        connection2.Close()
        connection2.Open()

        command.CommandText = Nothing
        command.CommandText = "update material set ma_compra = @compra where ma_codmat = " & dce_codmat

        command.Parameters.Add("@compra", MySqlDbType.Decimal)
        command.Parameters("@compra").Value = compra + dce_imposto

        Try
            command.ExecuteNonQuery()

        Catch myerror As Exception
            MsgBox(myerror.Message)

        End Try


        connection2.Close()

    End Sub

    ''' <summary>
    ''' Replaces the stored lines of ce_documento with the grid rows. It deletes them all first,
    ''' then inserts the rows in grid order inside one transaction, numbering dce_item from 1 and
    ''' copying the header's date and type into each line. After each insert it updates the
    ''' material's purchase price.
    ''' </summary>
    Public Sub Incluir_controle_estoque_itens()
        compra = Decimal.Zero

        Dim command As MySqlCommand = connection.CreateCommand

        connection.Close()
        connection.Open()

        ' This delete runs on its own, before the transaction below is opened.
        command.CommandText = "delete from controle_estoque_itens where dce_documento = @dce_documento"
        command.Parameters.AddWithValue("@dce_documento", ce_documento)
        command.ExecuteNonQuery()

        connection.Close()
        connection.Open()

        Dim DGV_row As Integer = 0
        Dim DGV_item_data As Integer = 1
        Dim command1 As MySqlCommand = connection.CreateCommand
        Dim transation As MySqlTransaction = Nothing
        Dim Itens_novos As Integer = 1
        Dim Sub_total_item As Integer = 0

        transation = connection.BeginTransaction(IsolationLevel.ReadCommitted)

        command1.Connection = connection
        command1.Transaction = transation
        ' The three parameters are created once and get new values for each row; the other values
        ' are written into the command text each time.
        command1.Parameters.Add("@dce_valor_unit", MySqlDbType.Decimal)
        command1.Parameters.Add("@dce_imposto", MySqlDbType.Decimal)
        command1.Parameters.Add("@dce_documento", MySqlDbType.VarChar)

        Try
            For Each row As DataGridViewRow In DGV_items.Rows
                dce_documento = ce_documento
                ' A DBNull code keeps dce_codmat from the row before. An empty code cell, such as
                ' the blank new row at the end, makes the split throw, and Exit Sub ends the loop
                ' there.
                If Not (IsDBNull(DGV_items.Rows.Item(DGV_row).Cells.Item(0).Value)) = True Then
                    Dim nome_codSplit As String()
                    Try
                        ' The combo value is "name-code", for example "AGUA MINERAL SEM GAS-17",
                        ' so the last part gives 17, also when the name holds a hyphen.
                        nome_codSplit = DGV_items.Rows.Item(DGV_row).Cells.Item(0).Value.Split("-")

                        dce_codmat = CInt(Trim(CStr(CInt(nome_codSplit(UBound(nome_codSplit))))))

                    Catch ex As Exception
                        Exit Sub
                    End Try

                End If
                ' Items are renumbered 1, 2, 3 in grid order on every save, so a line's dce_item
                ' can change after other lines are deleted.
                dce_item = DGV_item_data
                Try
                    ' A value that cannot be converted is saved as 0, and an empty cell also gives
                    ' 0.
                    If Not (IsDBNull(DGV_items.Rows.Item(DGV_row).Cells.Item(2).Value)) = True Then dce_quantidade = DGV_items.Rows.Item(DGV_row).Cells.Item(2).Value
                Catch ex As Exception : dce_quantidade = 0 : End Try

                Try
                    If Not (IsDBNull(DGV_items.Rows.Item(DGV_row).Cells.Item(3).Value)) = True Then dce_valor_unit = DGV_items.Rows.Item(DGV_row).Cells.Item(3).Value
                Catch ex As Exception : dce_valor_unit = Decimal.Zero : End Try

                Try
                    If Not (IsDBNull(DGV_items.Rows.Item(DGV_row).Cells.Item(4).Value)) = True Then dce_imposto = DGV_items.Rows.Item(DGV_row).Cells.Item(4).Value
                Catch ex As Exception : dce_imposto = Decimal.Zero : End Try
                command1.CommandText = ""
                command1.CommandText = "INSERT INTO controle_estoque_itens(dce_documento, dce_item, dce_codmat, dce_quantidade, dce_valor_unit, dce_imposto,dce_data, dce_E_S) " &
                     " VALUES(@dce_documento, " & dce_item & ", " & dce_codmat & ", " & dce_quantidade & ", @dce_valor_unit,@dce_imposto,'" & data_ano & "-" & data_mes & "-" & data_dia & "'," & ce_E_S & ")"
                command1.Parameters("@dce_valor_unit").Value = dce_valor_unit
                command1.Parameters("@dce_imposto").Value = dce_imposto
                command1.Parameters("@dce_documento").Value = dce_documento
                command1.ExecuteNonQuery()

                ' compra takes this row's unit price just before the material update reads it.
                compra = dce_valor_unit
                Call Atualizar_valor_unit_compra_material()
                DGV_item_data = DGV_item_data + 1
                DGV_row = DGV_row + 1
            Next
        Catch ex As Exception
            ' Any failure in the loop other than the code split rolls back every insert of this
            ' save; if the rollback itself fails, the item number reached is shown.
            Try
                transation.Rollback()
            Catch myerror As MySqlException
                MsgBox("Erro de gravação no item: " & CStr(dce_item))
            End Try
            transation = Nothing

        Finally

            ' Finally runs on every way out of the Try, including the Exit Sub inside the loop, so
            ' the lines inserted before that point are committed; a rolled-back save commits nothing.
            If transation IsNot Nothing Then transation.Commit()

        End Try
        connection.Close()


    End Sub

    ''' <summary>
    ''' Looks up the stock recorded for the current row's material on the latest date it appears in
    ''' a line, and puts it in hidden column 7. The latest date is first written into DTP_Data, so
    ''' the form's date changes to it, and is read back from the picker as day, month and year for
    ''' the second query. With no line for that material, the method returns before changing the
    ''' date or the grid.
    ''' </summary>
    Public Sub Ler_ultimo_estoque()
        Dim DGV_row As Integer = 0
        Dim DGV_coluna As Integer = 0

        DGV_row = Me.DGV_items.CurrentCell.RowIndex

        If Not (IsDBNull(DGV_items.Rows.Item(DGV_row).Cells.Item(0).Value)) = True Then
            Dim nome_codSplit As String()
            Try
                nome_codSplit = DGV_items.Rows.Item(DGV_row).Cells.Item(0).Value.Split("-")

                dce_codmat = CInt(nome_codSplit(UBound(nome_codSplit)))

            Catch ex As Exception
                Exit Sub
            End Try
        End If

        Dim estoque_ultimo As Integer = 0
        Dim estoque_atual As Integer = 0

        Dim command As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing

        connection.Close()
        connection.Open()

        command.CommandText = ""
        ' DATE_FORMAT gives day-month-year text for the picker. MAX returns NULL when the material
        ' has no lines, which leaves data_ultima as Nothing.
        command.CommandText = "Select DATE_FORMAT(max(dce_data),'%d-%m-%Y') as Data FROM controle_estoque_itens where dce_codmat = '" & dce_codmat & "'"

        Try
            ' Execute query
            reader = command.ExecuteReader()

        Catch myerror As Exception
            MsgBox(myerror.Message)

        End Try

        Dim data_ultima As String = Nothing

        If reader.Read() Then
            If Not (IsDBNull(reader.Item("Data"))) = True Then data_ultima = reader.Item("Data")
        End If

        connection.Close()

        If Trim(data_ultima) = Nothing Then Exit Sub

        Me.DTP_Data.Text = data_ultima

        Dim dia_ultimo As String = Nothing
        Dim mes_ultimo As String = Nothing
        Dim ano_ultimo As String = Nothing

        data_ultima = DTP_Data.Text
        dia_ultimo = DTP_Data.Value.ToString("dd")
        mes_ultimo = DTP_Data.Value.ToString("MM")
        ano_ultimo = DTP_Data.Value.ToString("yyyy")

        connection.Open()

        command.CommandText = Nothing
        command.CommandText = "Select dce_estoque from controle_estoque_itens  where dce_codmat = '" & dce_codmat & "' AND dce_data='" & ano_ultimo & "-" & mes_ultimo & "-" & dia_ultimo & "'"

        Try
            ' Execute query
            reader = command.ExecuteReader()

        Catch myerror As Exception
            MsgBox(myerror.Message)

        End Try

        ' When several lines of the material share that date, only the first row read is used.
        If reader.Read() Then
            If Not (IsDBNull(reader.Item("dce_estoque"))) = True Then estoque_ultimo = reader.Item("dce_estoque")
        End If

        connection.Close()

        DGV_items.Rows(DGV_row).Cells(7).Value = estoque_ultimo

    End Sub

    ''' <summary>
    ''' A number loads that document; an empty box clears the screen.
    ''' </summary>
    Private Sub Txt_ce_documento_Leave(sender As System.Object, e As System.EventArgs)
        If Trim(Me.CBO_ce_documento.Text) <> Nothing Then
            Btn_Confirmar.Enabled = True
            Call Ler_Documeto()
        Else
            Call Limpa_estoque()
        End If


    End Sub

    ''' <summary>
    ''' Shared by the header controls: Enter moves to the next control like Tab, and Escape to the
    ''' previous one like Shift+Tab. SuppressKeyPress keeps the key from reaching the control
    ''' itself.
    ''' </summary>
    Private Sub Txt_ce_documento_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Txt_Valor_total.KeyDown, DTP_Data.KeyDown, RDb_entrada.KeyDown, RDB_saida.KeyDown, Btn_Confirmar.KeyDown, CBO_ce_documento.KeyDown

        If e.KeyCode = Keys.Return Then
            e.SuppressKeyPress = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            SendKeys.Send("+{TAB}")
        End If

    End Sub

    ''' <summary>
    ''' Recomputes the edited row's total in column 5 and the sum of all lines, which goes in light
    ''' green into column 5 of the blank new row, and recolors Txt_Valor_total against it. A unit
    ''' price or tax typed on a row with no quantity sets the quantity to 1.
    ''' </summary>
    Private Sub DGV_items_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_items.CellEndEdit
        Dim sub_chek As Decimal = Decimal.Zero
        Dim inicio As Integer = 0
        Dim Valor_Unit_chek As Decimal = Decimal.Zero
        Dim quant_chek As Integer = Decimal.Zero
        Dim imposto_chek As Decimal = Decimal.Zero
        Dim Total_chek As Decimal = Decimal.Zero
        Dim DGV_row As Integer = 0
        Dim DGV_item_data As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim somar_qtd As Integer = 0
        Dim somar_valor_item As Integer = 0

        ' Under Mono the edit's end sends the focus to CBO_ce_documento and back to the grid; that Leave would read
        ' the document again and rebuild this grid while the edit is still ending. load_ holds it off until then.
        load_ = 1 : BeginInvoke(New Action(Sub() load_ = 0))
        DGV_row = Me.DGV_items.CurrentCell.RowIndex
        DGV_item_data = Me.DGV_items.CurrentCell.ColumnIndex
        Try
            ' A quantity that cannot be read as an Integer becomes 0, and the cell is set to 0
            ' too.
            If Not (IsDBNull(DGV_items.Rows.Item(DGV_row).Cells.Item(2).Value)) = True Then inicio = DGV_items.Rows.Item(DGV_row).Cells.Item(2).Value
        Catch ex As Exception
            inicio = 0
            DGV_items.Rows.Item(DGV_row).Cells(2).Value = 0
        End Try

        Try
            If Not (IsDBNull(DGV_items.Rows.Item(DGV_row).Cells.Item(3).Value)) = True Then
                Valor_Unit_chek = DGV_items.Rows.Item(DGV_row).Cells.Item(3).Value
                DGV_items.Rows.Item(DGV_row).Cells(3).Value = Valor_Unit_chek
                ' Example: a unit price of 4,00 typed on a row with an empty quantity sets the
                ' quantity to 1 and the row total to 4,00.
                If Valor_Unit_chek > Decimal.Zero And inicio = 0 Then
                    DGV_items.Rows.Item(DGV_row).Cells(2).Value = 1
                    inicio = 1
                End If
            End If
        Catch ex As Exception
            Valor_Unit_chek = Decimal.Zero
            DGV_items.Rows.Item(DGV_row).Cells(3).Value = 0
        End Try

        Try
            If Not (IsDBNull(DGV_items.Rows.Item(DGV_row).Cells.Item(4).Value)) = True Then
                imposto_chek = DGV_items.Rows.Item(DGV_row).Cells.Item(4).Value
                DGV_items.Rows.Item(DGV_row).Cells(4).Value = imposto_chek
                If imposto_chek > Decimal.Zero And inicio = 0 Then
                    DGV_items.Rows.Item(DGV_row).Cells(2).Value = 1
                    inicio = 1
                End If
            End If
        Catch ex As Exception
            imposto_chek = Decimal.Zero
            DGV_items.Rows.Item(DGV_row).Cells(4).Value = 0
        End Try

        ' Row total, for example quantity 2, unit price 3,50 and tax 0,30: 2 × 3,50 + 0,30 = 7,30.
        sub_chek = (inicio * Valor_Unit_chek) + imposto_chek

        DGV_items.Rows.Item(DGV_row).Cells(5).Value = sub_chek

        Sub_total = Decimal.Zero

        ' Rows 0 to RowCount - 2 are the lines, and the last row is the blank new row that
        ' receives the sum. Each line cell is reset to white, so only the sum cell stays green.
        ' Lines of 7,30 and 4,00 give 11,30.
        For i = 0 To DGV_items.RowCount - 2

            Sub_total += DGV_items.Rows.Item(i).Cells(5).Value
            DGV_items.Rows.Item(i).Cells(5).Style.BackColor = System.Drawing.Color.White
            j = i

        Next

        Try

            ' j ends at the last line's index, so j + 1 is the blank new row.
            DGV_items.Rows(j + 1).Cells.Item(5).Style.BackColor = Color.LightGreen
            If CDbl(Txt_Valor_total.Text) = Sub_total Then
                Txt_Valor_total.BackColor = Color.LightGreen
            ElseIf CDbl(Txt_Valor_total.Text) < Sub_total Then
                Txt_Valor_total.BackColor = Color.Red
            ElseIf CDbl(Txt_Valor_total.Text) > Sub_total Then
                Txt_Valor_total.BackColor = Color.Green
            End If
            DGV_items.Rows(j + 1).Cells(5).Value = Sub_total

            lbl_Count_registros.Text = DGV_items.RowCount - 1

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' On leaving, text that is empty, "," or not numeric becomes "0,00", and any number left is
    ''' reformatted with two decimals; for example, "12,5" becomes "12,50" under a culture with
    ''' comma decimals.
    ''' </summary>
    Private Sub Txt_Valor_total_Leave(sender As Object, e As System.EventArgs) Handles Txt_Valor_total.Leave

        If Txt_Valor_total.Text = "" Or Txt_Valor_total.Text = "," Or Not IsNumeric(Txt_Valor_total.Text) Then

            Txt_Valor_total.Text = "0,00"
            Txt_Valor_total.BackColor = Color.White

        End If

        Txt_Valor_total.Text = Format(CDec(Txt_Valor_total.Text), "N2")

    End Sub

    ''' <summary>
    ''' Empty text, "0" or "," is replaced by "0,00" and selected, so typing overwrites it. That
    ''' assignment raises TextChanged again, but "0,00" matches none of the three tests, so it goes
    ''' no further.
    ''' </summary>
    Private Sub Txt_Valor_total_TextChanged(sender As Object, e As EventArgs) Handles Txt_Valor_total.TextChanged

        If Trim(Txt_Valor_total.Text) = Nothing Or Txt_Valor_total.Text = "0" Or Txt_Valor_total.Text = "," Then
            Txt_Valor_total.Text = "0,00"
            Txt_Valor_total.SelectAll()
            Txt_Valor_total.BackColor = Color.White
        End If

        ' No coloring takes place while Sub_total is zero.
        If Sub_total <> Decimal.Zero AndAlso IsNumeric(Txt_Valor_total.Text) Then
            If CDbl(Txt_Valor_total.Text) = Sub_total Then
                Txt_Valor_total.BackColor = Color.LightGreen
            ElseIf CDbl(Txt_Valor_total.Text) < Sub_total Then
                Txt_Valor_total.BackColor = Color.Red
            ElseIf CDbl(Txt_Valor_total.Text) > Sub_total Then
                Txt_Valor_total.BackColor = Color.Green
            End If

        End If

    End Sub


    '   LER PRODUTOS NO COMBOBOX
    Public Sub Ler_materials()

        ' Fills the code column's drop-down with one item for each material with status 'M' and a
        ' code above 0, sorted by name. Each item is the first 20 characters of the name, Filler
        ' and the code. The code is read back later as the text after the last Filler, so Filler
        ' must stay the separator that Incluir_controle_estoque_itens and Ler_ultimo_estoque split
        ' on.
        Const Filler As String = "-"
        Dim command As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing
        nome_cod = Nothing

        Try

            connection.Close()
            connection.Open()

            Dim SQL As String = "Select concat(substring(ma_nome, 1, 20),'" & Filler & "',ma_codmat) as nome_cod from material where ma_status = 'M' and ma_codmat > 0 order by ma_nome  "
            command = New MySqlCommand(SQL, connection)

            Try
                ' Execute query
                reader = command.ExecuteReader()

            Catch myerror As Exception
                MsgBox(myerror.Message)

            End Try

            ' Items are cleared first, so repeated calls, such as the one from BtnNovo_Click, add
            ' no duplicates.
            DGV_CBO_Codigo.Items.Clear()

            While reader.Read()

                DGV_CBO_Codigo.Items.Add(reader.GetString("nome_cod"))

            End While


        Catch ex As Exception

            MessageBox.Show(ex.Message)

        Finally
            ' Finally closes the connection even when the read fails; the closes below then find
            ' it already closed.
            connection.Close()
        End Try

        connection.Close()

        connection.Close()

    End Sub

    ''' <summary>
    ''' Deletes the whole document after a Yes: its header and all its lines in one command with two
    ''' statements sharing the parameter. It then clears the screen through BtnNovo_Click; after a
    ''' database error the message is shown and the screen is cleared all the same.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Btn_deletar.Click

        Dim Msg, Style, MyString As String
        Dim Response As Short

        Msg = "Excluir o documento : Nº " & CBO_ce_documento.Text & " tem certeza?"                            ' Define message.
        Style = vbYesNo + vbQuestion    ' Define buttons.
        Response = MsgBox(Msg, Style)

        If Response = vbNo Then
            Exit Sub
        End If

        Dim command As MySqlCommand = connection.CreateCommand


        connection.Close()


        connection.Open()

        command.CommandText = Nothing
        command.CommandText = "DELETE FROM controle_estoque WHERE ce_documento=@ce_documento; DELETE FROM controle_estoque_itens WHERE dce_documento=@ce_documento"
        command.Parameters.AddWithValue("@ce_documento", CBO_ce_documento.Text)

        Try
            ' Execute query
            command.ExecuteNonQuery()

        Catch myerror As Exception
            MsgBox(myerror.Message)

        End Try

        connection.Close()

        Call BtnNovo_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Selects the whole text of the total box and of the combo when nothing is selected, so typing
    ''' replaces it; a selection already made is kept.
    ''' </summary>
    Public Sub CopyAllMyText()

        If Txt_Valor_total.SelectionLength = Nothing Then
            Txt_Valor_total.SelectAll()
        End If

        If CBO_ce_documento.SelectionLength = Nothing Then
            CBO_ce_documento.SelectAll()
        End If

    End Sub

    Private Sub Txt_Valor_total_GotFocus(sender As Object, e As System.EventArgs) Handles Txt_Valor_total.GotFocus
        CopyAllMyText()
    End Sub

    ''' <summary>
    ''' On a right click, records the item number from hidden column 1 of the clicked row for the
    ''' context menu's delete. It also moves the current cell to the click, so the menu acts on the
    ''' row under the mouse. A lookup that throws, such as one on a header, leaves the id at 0.
    ''' </summary>
    Private Sub DGV_items_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV_items.CellMouseUp

        id_Item_deletar = Nothing

        Try
            If e.Button = MouseButtons.Right Then

                id_Item_deletar = DGV_items.Rows(e.RowIndex).Cells.Item(1).Value

                If e.RowIndex < 0 Or e.ColumnIndex < 0 Then
                    Return
                End If
                Me.DGV_items.CurrentCell = DGV_items(e.ColumnIndex, e.RowIndex)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the right-clicked line from the database at once, matched by document and item
    ''' number, and leaves the header total alone; then it reloads the lines. A row typed but never
    ''' saved has no item number, and its id of 0 matches no line written by
    ''' Incluir_controle_estoque_itens, which numbers from 1.
    ''' </summary>
    Private Sub DeletarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeletarToolStripMenuItem.Click

        Dim command As MySqlCommand = connection.CreateCommand

        connection.Close()
        connection.Open()

        command.CommandText = Nothing
        command.CommandText = "DELETE FROM controle_estoque_itens WHERE dce_documento=@dce_documento AND dce_item=" & id_Item_deletar & ""
        command.Parameters.AddWithValue("@dce_documento", CBO_ce_documento.Text)

        Try
            ' Execute query
            command.ExecuteNonQuery()

        Catch myerror As Exception
            MsgBox(myerror.Message)

        End Try


        connection.Close()


        Call Ler_controle_estoque_itens()


    End Sub

    ''' <summary>
    ''' Puts the screen into edit mode for a new document. Ler_controle_estoque_itens, called with
    ''' an empty combo, rebuilds the edit columns and reads every stored line; the Clear below drops
    ''' those rows and leaves only the blank new row. alteracao 0 makes the next save an insert.
    ''' </summary>
    Private Sub BtnNovo_Click(sender As System.Object, e As System.EventArgs) Handles BtnNovo.Click

        Call Limpa_estoque()

        Me.CBO_ce_documento.Text = Nothing

        RDb_entrada.Checked = False
        RDB_saida.Checked = False

        Me.DTP_Data.Text = Nothing

        Txt_Valor_total.Text = "0"

        Try
            Txt_Valor_total.Text = Format(CInt(Txt_Valor_total.Text), "N2")
        Catch ex As Exception

        End Try

        Call Ler_controle_estoque_itens()

        Btn_Confirmar.Enabled = True
        Btn_deletar.Enabled = False
        alteracao = 0

        Try
            DGV_items.Rows.Clear()
        Catch ex As Exception

        End Try

        Call Ler_materials()

        ' Row 0 is the blank new row, the only row left after the Clear above.
        DGV_items.Rows(0).Cells(5).Style.BackColor = Color.White

        Txt_Valor_total.BackColor = Color.White

        lbl_Count_registros.Text = DGV_items.RowCount - 1

        CBO_ce_documento.Focus()

        Sub_total = Decimal.Zero
        Me.CBO_ce_documento.Text = Nothing
        DGV_items.Enabled = True

    End Sub

    ''' <summary>
    ''' Only digits, the comma and control keys such as Backspace reach the box; a period or a
    ''' letter is refused with a message.
    ''' </summary>
    Private Sub Txt_Valor_total_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Valor_total.KeyPress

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
    ''' Runs both when the combo loses focus and when a list item is picked, and does nothing while
    ''' FrmMenuPrincipal.Men is 1 or load_ is 1. A number loads that document and enables the grid;
    ''' an empty combo resets every field to a blank new document.
    ''' </summary>
    Private Sub CBO_ce_documento_Leave(sender As Object, e As System.EventArgs) Handles CBO_ce_documento.Leave, CBO_ce_documento.SelectedIndexChanged

        If FrmMenuPrincipal.Men = 1 Then
            Exit Sub
        End If

        If load_ = 1 Then
            Exit Sub
        End If
        If Trim(Me.CBO_ce_documento.Text) <> Nothing Then
            Btn_Confirmar.Enabled = True
            If load_ <> 1 Then

                Ler_Documeto()

            End If

            DGV_items.Enabled = True
        Else

            Me.CBO_ce_documento.Text = Nothing
            DGV_items.Enabled = False
            RDb_entrada.Checked = False
            RDB_saida.Checked = False
            Btn_deletar.Enabled = False
            Me.DTP_Data.Value = Now
            lbl_Count_registros.Text = "0"
            Txt_Valor_total.Text = "0"
            Try
                Txt_Valor_total.Text = Format(CInt(Txt_Valor_total.Text), "N2")
            Catch ex As Exception

            End Try
            Btn_Confirmar.Enabled = True
            Btn_deletar.Enabled = False
            alteracao = 0
            Sub_total = Decimal.Zero
            Txt_Valor_total.BackColor = Color.White
            Try
                DGV_items.Rows.Clear()
            Catch ex As Exception

            End Try

            DGV_items.Enabled = True

        End If

    End Sub

    Private Sub FechaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FechaToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub BloquearToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BloquearToolStripMenuItem.Click
        Frm_Bloqueo.ShowDialog()
    End Sub

    Private Sub CBO_ce_documento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CBO_ce_documento.KeyPress

        If puntuacaoes.Contains(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub Txt_ce_documento_GotFocus(sender As Object, e As System.EventArgs)
        Call CopyAllMyText()
    End Sub

    ''' <summary>
    ''' Switches to the clients screen. It stops the timers and local connections, closes this form,
    ''' and disposes the clients form's default instance so the next reference builds a new one.
    ''' ShowDialog is queued on FrmMenuPrincipal through BeginInvoke, so the dialog opens after this
    ''' handler has returned. The other screen buttons below follow the same steps.
    ''' </summary>
    Private Sub Btn_Cliente_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Cliente.Click

        Call Timers_desabilitados()

        Call FecharLocalConexoes()

        Me.Close()

        FrmClientes.Dispose()
        FrmClientes.Close()
        Frm_espera.Close()

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmClientes.ShowDialog()))
    End Sub

    Private Sub Btn_Produtos_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Produtos.Click
        Call Timers_desabilitados()

        Call FecharLocalConexoes()

        Me.Close()

        FrmProdutos.Dispose()
        FrmProdutos.Close()
        Frm_espera.Close()

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmProdutos.ShowDialog()))
    End Sub

    Private Sub Btn_ranking_Click(sender As System.Object, e As System.EventArgs) Handles Btn_ranking.Click
        Call Timers_desabilitados()

        Call FecharLocalConexoes()

        Me.Close()

        FrmRanking.Dispose()
        FrmRanking.Close()
        Frm_espera.Close()

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmRanking.ShowDialog()))
    End Sub

    ''' <summary>
    ''' Follows the same steps as Btn_Cliente_Click, and also sizes the new form to the primary
    ''' monitor and maximizes it at the top left corner. If any of that throws, the Catch still
    ''' maximizes it at 0, 0.
    ''' </summary>
    Private Sub Btn_Vincular_cartao_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Vincular_cartao.Click

        Call Timers_desabilitados()

        Call FecharLocalConexoes()

        Me.Close()

        FrmVincularCartao.Dispose()

        FrmVincularCartao.Close()

        Try
            FrmVincularCartao.Size = SystemInformation.PrimaryMonitorSize
            FrmVincularCartao.WindowState = FormWindowState.Normal
            FrmVincularCartao.Location = New Point(0, 0)
            FrmVincularCartao.FormBorderStyle = FormBorderStyle.Fixed3D
            ' SWP_SHOWWINDOW shows the window whose handle is in TaskBarHwnd; the call's return
            ' value only goes to the debug output.
            Debug.Write(SetWindowPos(TaskBarHwnd, 0, 0, 0, 0, 0, SWP_SHOWWINDOW))
            Dim primaryScreen As Screen = Screen.AllScreens(0)
            FrmVincularCartao.StartPosition = FormStartPosition.Manual
            FrmVincularCartao.Location = primaryScreen.Bounds.Location + New Point(0, 0)
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        Catch ex As Exception
            FrmVincularCartao.WindowState = FormWindowState.Maximized
            FrmVincularCartao.Location = New Point(0, 0)
        End Try
        Frm_espera.Close()

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVincularCartao.ShowDialog()))
    End Sub

    Private Sub Btn_Bar_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Bar.Click
        Call Timers_desabilitados()

        Call FecharLocalConexoes()

        Me.Close()

        FrmVendasBar.Dispose()
        FrmVendasBar.Close()
        Frm_espera.Close()

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmVendasBar.ShowDialog()))
    End Sub

    Private Sub Btn_incluir_torneio_Click(sender As System.Object, e As System.EventArgs) Handles Btn_incluir_torneio.Click
        Call Timers_desabilitados()

        Call FecharLocalConexoes()

        Me.Close()

        FrmIncluirTorneio.Dispose()
        FrmIncluirTorneio.Close()
        Frm_espera.Close()

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmIncluirTorneio.ShowDialog()))
    End Sub

    Private Sub Btn_torneios_Click(sender As System.Object, e As System.EventArgs) Handles Btn_torneios.Click
        Call Timers_desabilitados()

        Call FecharLocalConexoes()

        Me.Close()

        FrmTorneio.Dispose()
        FrmTorneio.Close()

        Frm_espera.Close()

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmTorneio.ShowDialog()))
    End Sub

    Private Sub Btn_Fichas_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Fichas.Click
        Call Timers_desabilitados()

        Call FecharLocalConexoes()

        Me.Close()

        FrmFicha.Dispose()
        FrmFicha.Close()

        Frm_espera.Close()

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFicha.ShowDialog()))
    End Sub

    Private Sub Btn_Cartaoes_abertos_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Cartaoes_abertos.Click
        Call Timers_desabilitados()

        Call FecharLocalConexoes()

        Me.Close()

        FrmFechamento.Dispose()
        FrmFechamento.Close()
        Frm_espera.Close()

        FrmMenuPrincipal.BeginInvoke(New MethodInvoker(Sub() FrmFechamento.ShowDialog()))
    End Sub

    Private Sub Txt_Valor_total_Click(sender As Object, e As EventArgs) Handles Txt_Valor_total.Click

        Txt_Valor_total.SelectAll()

    End Sub

    ''' <summary>
    ''' The grid reuses one TextBox to edit text cells, so the handler is removed before it is
    ''' added, which keeps a single Tb_KeyPress for each key press. The code column edits through a
    ''' combo box and gets no filter.
    ''' </summary>
    Private Sub DGV_items_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DGV_items.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox = TryCast(e.Control, TextBox)
            RemoveHandler tb.KeyPress, AddressOf Tb_KeyPress
            AddHandler tb.KeyPress, New KeyPressEventHandler(AddressOf Tb_KeyPress)
        End If
    End Sub

    ''' <summary>
    ''' Filters keys typed in text cells: columns 1 to 4 take only digits and control keys, and
    ''' columns other than 2 also take ',' and '-'. So the quantity takes digits only, while unit
    ''' price and tax can be typed as "-1,50".
    ''' </summary>
    Private Sub Tb_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If DGV_items.CurrentCell.ColumnIndex = 1 Or DGV_items.CurrentCell.ColumnIndex = 2 Or
               DGV_items.CurrentCell.ColumnIndex = 3 Or DGV_items.CurrentCell.ColumnIndex = 4 Then

            If Not (Char.IsControl(e.KeyChar) Or Char.IsDigit(e.KeyChar)) Then
                e.Handled = True
            End If
        Else

            e.Handled = False

        End If

        If DGV_items.CurrentCell.ColumnIndex <> 2 Then

            If e.KeyChar = "," Then e.Handled = False

            If e.KeyChar = "-" Then e.Handled = False

        End If
    End Sub

    ''' <summary>
    ''' Extra WHERE clause text that BuscarDocumentosTodos adds to the list query;
    ''' BtnConsultar_Click sets it to a date range and clears it again right after.
    ''' </summary>
    Dim CriticarConsulta As String = String.Empty

    ''' <summary>
    ''' Switches the grid to list mode. It removes the edit columns and rows, reads the 100 most
    ''' recent headers (filtered by CriticarConsulta when that is set), and binds them read-only as
    ''' the columns Documento, E/S, Data and Total. FormatRowsCE and LerDocumetoSeleccionado find
    ''' the cells by these names. On a database error it returns with the grid left empty.
    ''' </summary>
    Public Sub BuscarDocumentosTodos()

        Dim Parcelamento_estoque As MySqlDataAdapter = Nothing
        Dim Parcelamento_Engine_estoque As MySqlCommand = Nothing
        Dim SQL_parcelas_estoque As String

        Dim LerTodosDocumentos_estoque As DataSet

        ' As in Ler_controle_estoque_itens: a typed line's new row is left "being added" past Columns.Clear.
        DGV_items.CancelEdit()

        Try
            DGV_items.Columns.Clear()
        Catch ex As Exception

        End Try


        lbl_Count_registros.Text = 0


        Try
            DGV_items.Rows.Clear()
        Catch ex As Exception

        End Try

        Parcelamento_estoque = Nothing
        Parcelamento_Engine_estoque = Nothing

        LerTodosDocumentos_estoque = New DataSet
        LerTodosDocumentos_estoque.Clear()

        Try

            connection.Close()

            connection.Open()

            ' The query turns E/S into text: 1 gives 'Entrada', 2 gives 'Saída', and anything else
            ' 'Nenhum'.
            SQL_parcelas_estoque = "SELECT ce_documento as Documento,case when ce_E_S = 1 then " &
                   "'Entrada' when ce_E_S = 2 then 'Saída' else 'Nenhum' " &
                   "end as 'E/S'," & _
                   "ce_data as Data ,ce_valor_total as Total " &
                    "FROM controle_estoque " & CriticarConsulta & " " & _
                    "order by ce_data desc limit 100"

            Parcelamento_Engine_estoque = New MySqlCommand(SQL_parcelas_estoque, connection)

            Parcelamento_estoque = New MySqlDataAdapter(Parcelamento_Engine_estoque)
            Parcelamento_estoque.Fill(LerTodosDocumentos_estoque, "controle_estoque")

            ' In list mode there is no blank new row, so the count below is RowCount itself, not
            ' RowCount - 1. It goes before the binding: an autosized grid takes no new columns
            ' while it shows the new row (Mono throws).
            DGV_items.AllowUserToAddRows = False

            DGV_items.DataSource = LerTodosDocumentos_estoque

            DGV_items.DataMember = "controle_estoque"

            DGV_items.Refresh()

            DGV_items.ReadOnly = True

            connection.Close()

        Catch ex As Exception
            connection.Close()
            Exit Sub
        End Try

        ' Only reached when the binding succeeded.
        lbl_Count_registros.Text = DGV_items.RowCount

    End Sub

    ''' <summary>
    ''' Colors each listed header by comparing its Total with the sum of its lines, which
    ''' Ler_controle_estoque_itens computes in Pass mode. The row turns red when the header total is
    ''' below the lines and green when it is above, and keeps its color when they are equal. A Total
    ''' of 100,00 against lines summing 90,00 turns the row green. Pass is set only for this loop,
    ''' so later calls rebuild the grid as usual.
    ''' </summary>
    Private Sub FormatRowsCE()

        Dim cout As Integer = 0

        Pass = True

        ' The grid stays bound in list mode for the whole loop, since Pass mode never rebuilds the
        ' columns.
        For cout = 0 To DGV_items.RowCount - 1

            PassDoc = Trim(DGV_items.Rows(cout).Cells.Item("Documento").Value)
            Ler_controle_estoque_itens()

            If CDec(DGV_items.Rows(cout).Cells.Item("Total").Value) < CDec(PassDoc) Then

                DGV_items.Rows(cout).DefaultCellStyle.BackColor = Color.Red

            ElseIf CDec(DGV_items.Rows(cout).Cells.Item("Total").Value) > CDec(PassDoc) Then

                DGV_items.Rows(cout).DefaultCellStyle.BackColor = Color.Green

            ElseIf Trim(CStr(DGV_items.Rows(cout).Cells.Item("Total").Value)) = Nothing Then

                DGV_items.Rows(cout).DefaultCellStyle.BackColor = Color.WhiteSmoke

            End If

        Next

        Pass = False

    End Sub


    Private Sub DGV_items_Click(sender As Object, e As EventArgs) Handles DGV_items.Click

        Call LerDocumetoSeleccionado()

    End Sub

    ''' <summary>
    ''' Opens the document of the clicked list row. It reads the header by the Documento cell, shows
    ''' it, and rebuilds the grid in edit mode with its lines through Ler_controle_estoque_itens. It
    ''' does nothing while a stored document is open (alteracao 1).
    ''' </summary>
    Public Sub LerDocumetoSeleccionado()

        If alteracao = 1 Then Exit Sub

        ce_documento = Nothing
        ce_E_S = 0
        ce_data = Nothing
        data_dia = Nothing
        data_mes = Nothing
        data_ano = Nothing
        ce_valor_total = Decimal.Zero

        Dim command As MySqlCommand = connection.CreateCommand
        Dim reader As MySqlDataReader = Nothing


        connection.Close()


        connection.Open()

        Try
            ' A row with an empty Documento, or a grid without that column as in edit mode, ends
            ' the click here.
            If DGV_items.CurrentRow.Cells.Item("Documento").Value = Nothing Then Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try

        ce_documento = DGV_items.CurrentRow.Cells.Item("Documento").Value

        command.CommandText = Nothing

        command.CommandText = " SELECT * FROM controle_estoque WHERE ce_documento=@ce_documento"
        command.Parameters.AddWithValue("@ce_documento", ce_documento)

        Try

            ' Execute query
            reader = command.ExecuteReader()

        Catch myerror As Exception
            MsgBox(myerror.Message)

        End Try


        If reader.Read() Then

            If Not (IsDBNull(reader.Item("ce_documento"))) = True Then ce_documento = reader.Item("ce_documento")
            If Not (IsDBNull(reader.Item("ce_E_S"))) = True Then ce_E_S = reader.Item("ce_E_S")
            If Not (IsDBNull(reader.Item("ce_data"))) = True Then ce_data = reader.Item("ce_data")
            If Not (IsDBNull(reader.Item("ce_valor_total"))) = True Then ce_valor_total = reader.Item("ce_valor_total")

        End If


        connection.Close()

        ' alteracao must be 1 before Mostrar_estoque runs, because only then does it copy the
        ' number into the combo, where Ler_controle_estoque_itens reads it.
        alteracao = 1

        Call Mostrar_estoque()

        Call Ler_controle_estoque_itens()

        Btn_deletar.Enabled = True

    End Sub

    ''' <summary>
    ''' Clears the screen to a blank state and reloads the unfiltered list of headers with their
    ''' colors.
    ''' </summary>
    Private Sub Btn_atualizar_Click(sender As Object, e As EventArgs) Handles Btn_atualizar.Click

        '   LIMPA DOCUMENTO PARA ATUALIZAR
        alteracao = 0

        Me.CBO_ce_documento.Text = Nothing

        DGV_items.Enabled = False

        RDb_entrada.Checked = False
        RDB_saida.Checked = False

        Btn_deletar.Enabled = False

        Me.DTP_Data.Text = Nothing

        lbl_Count_registros.Text = "0"

        Txt_Valor_total.Text = "0"

        Try
            Txt_Valor_total.Text = Format(CInt(Txt_Valor_total.Text), "N2")
        Catch ex As Exception

        End Try


        Btn_Confirmar.Enabled = True
        Btn_deletar.Enabled = False
        alteracao = 0
        Sub_total = Decimal.Zero
        Txt_Valor_total.BackColor = Color.White
        DGV_items.Enabled = True


        BuscarDocumentosTodos()

        FormatRowsCE()

        Frm_espera.Close()

    End Sub

    ''' <summary>
    ''' Lists only the headers whose ce_data falls between the dates in dtDE and dtAte, both taken
    ''' at 00:00:00, then colors them.
    ''' </summary>
    Private Sub BtnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click

        ' CONSULTAR POR COMPETENCIA

        alteracao = 0

        Me.CBO_ce_documento.Text = Nothing

        DGV_items.Enabled = False

        RDb_entrada.Checked = False
        RDB_saida.Checked = False

        Btn_deletar.Enabled = False

        Me.DTP_Data.Value = Now

        lbl_Count_registros.Text = "0"

        Txt_Valor_total.Text = "0"

        Try
            Txt_Valor_total.Text = Format(CInt(Txt_Valor_total.Text), "N2")
        Catch ex As Exception

        End Try


        Btn_Confirmar.Enabled = True
        Btn_deletar.Enabled = False
        alteracao = 0
        Sub_total = Decimal.Zero
        Txt_Valor_total.BackColor = Color.White
        DGV_items.Enabled = True

        CriticarConsulta = Nothing

        Dim dia0, mes0 As String

        mes0 = Format(CDate(dtDE.Value), "yyyy-MM-dd")
        dia0 = mes0 & " 00:00:00"

        Dim mes1, dia1 As String

        mes1 = Format(CDate(dtAte.Value), "yyyy-MM-dd")
        dia1 = mes1 & " 00:00:00"

        ' The range text is joined into the list query, then cleared at once so later reloads list
        ' without it.
        CriticarConsulta = "WHERE ce_data BETWEEN'" & dia0 & "' AND '" & dia1 & "' "
        BuscarDocumentosTodos()
        CriticarConsulta = Nothing

        FormatRowsCE()

        Frm_espera.Close()

    End Sub

    Private Sub Btn_Tutorial_Click(sender As Object, e As EventArgs) Handles Btn_Tutorial.Click
        MODULO = "BAR"
        AJUDA()
    End Sub
End Class
