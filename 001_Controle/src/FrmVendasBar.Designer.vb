Partial Class FrmVendasBar
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVendasBar))
        Me.fr_cliente_cartao = New System.Windows.Forms.ComboBox()
        Me.Txt_desc = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fr_tot_ger_4 = New System.Windows.Forms.TextBox()
        Me.CbxPagoFech = New System.Windows.Forms.ComboBox()
        Me.fr_dinheiro_4 = New System.Windows.Forms.MaskedTextBox()
        Me.fr_troco_4 = New System.Windows.Forms.TextBox()
        Me.fr_tot_pag_4 = New System.Windows.Forms.TextBox()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.fr_nome_mat_cartao = New System.Windows.Forms.ComboBox()
        Me.fr_quantidade_cartao = New System.Windows.Forms.MaskedTextBox()
        Me.fr_cartao_cliente = New System.Windows.Forms.TextBox()
        Me.Dgvmovimento = New System.Windows.Forms.DataGridView()
        Me.fr_venda_cartao = New System.Windows.Forms.TextBox()
        Me.Txt_Total_producto = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PrintVendasBar = New System.Drawing.Printing.PrintDocument()
        Me.txtCount = New System.Windows.Forms.Label()
        Me.DTP_Data = New System.Windows.Forms.DateTimePicker()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.txtCount1 = New System.Windows.Forms.Label()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Btn_limpa_cartao = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.BtnConfirmar = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.fr_imprimir = New System.Windows.Forms.Button()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Lbl_encabe_caixa = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.BtnCaixaGeral = New System.Windows.Forms.Button()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TxtValorCartaoCobrado = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.br_fechar_4 = New System.Windows.Forms.Button()
        Me.BtnRelatorio = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.tx_desc = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ChkDeposito = New System.Windows.Forms.CheckBox()
        Me.chk_Pagataxa = New System.Windows.Forms.CheckBox()
        Me.MskTxtMoValorTaxa = New System.Windows.Forms.MaskedTextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fr_codmat = New System.Windows.Forms.MaskedTextBox()
        Me.Panel_documento = New System.Windows.Forms.Panel()
        Me.Btn_Tutorial = New System.Windows.Forms.Button()
        Me.Btn_Grupos = New System.Windows.Forms.Button()
        Me.Btn_controle_estoque = New System.Windows.Forms.Button()
        Me.Btn_torneios = New System.Windows.Forms.Button()
        Me.Btn_ranking = New System.Windows.Forms.Button()
        Me.Btn_Produtos = New System.Windows.Forms.Button()
        Me.Btn_Cliente = New System.Windows.Forms.Button()
        Me.Btn_incluir_torneio = New System.Windows.Forms.Button()
        Me.Btn_Vincular_cartao = New System.Windows.Forms.Button()
        Me.Btn_Fichas = New System.Windows.Forms.Button()
        Me.Btn_Cartaoes_abertos = New System.Windows.Forms.Button()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.Btn_trocar_caixa = New System.Windows.Forms.Button()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintQuandoConfirmar = New System.Drawing.Printing.PrintDocument()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.Dgvmovimento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel18.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel29.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel28.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel_documento.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.SuspendLayout()
        '
        'fr_cliente_cartao
        '
        Me.fr_cliente_cartao.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_cliente_cartao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_cliente_cartao.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_cliente_cartao.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fr_cliente_cartao.FormattingEnabled = True
        Me.fr_cliente_cartao.Items.AddRange(New Object() {""})
        Me.fr_cliente_cartao.Location = New System.Drawing.Point(95, 5)
        Me.fr_cliente_cartao.Name = "fr_cliente_cartao"
        Me.fr_cliente_cartao.Size = New System.Drawing.Size(487, 29)
        Me.fr_cliente_cartao.TabIndex = 0
        '
        'Txt_desc
        '
        Me.Txt_desc.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_desc.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_desc.Location = New System.Drawing.Point(3, 25)
        Me.Txt_desc.Name = "Txt_desc"
        Me.Txt_desc.Size = New System.Drawing.Size(125, 29)
        Me.Txt_desc.TabIndex = 3
        Me.Txt_desc.Text = "0,00"
        Me.Txt_desc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(131, 26)
        Me.Label6.TabIndex = 10127
        Me.Label6.Text = "Desc.  R$"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fr_tot_ger_4
        '
        Me.fr_tot_ger_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tot_ger_4.Enabled = False
        Me.fr_tot_ger_4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tot_ger_4.Location = New System.Drawing.Point(3, 24)
        Me.fr_tot_ger_4.Name = "fr_tot_ger_4"
        Me.fr_tot_ger_4.ReadOnly = True
        Me.fr_tot_ger_4.Size = New System.Drawing.Size(101, 29)
        Me.fr_tot_ger_4.TabIndex = 10126
        Me.fr_tot_ger_4.Text = "0,00"
        Me.fr_tot_ger_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CbxPagoFech
        '
        Me.CbxPagoFech.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbxPagoFech.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbxPagoFech.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CbxPagoFech.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxPagoFech.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbxPagoFech.Font = New System.Drawing.Font("Arial Narrow", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxPagoFech.FormattingEnabled = True
        Me.CbxPagoFech.Items.AddRange(New Object() {"", "Dinheiro", "Cartão", "Fichas", "Vale"})
        Me.CbxPagoFech.Location = New System.Drawing.Point(5, 27)
        Me.CbxPagoFech.Name = "CbxPagoFech"
        Me.CbxPagoFech.Size = New System.Drawing.Size(261, 30)
        Me.CbxPagoFech.TabIndex = 1
        '
        'fr_dinheiro_4
        '
        Me.fr_dinheiro_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fr_dinheiro_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_dinheiro_4.Enabled = False
        Me.fr_dinheiro_4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_dinheiro_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fr_dinheiro_4.Location = New System.Drawing.Point(37, 27)
        Me.fr_dinheiro_4.Name = "fr_dinheiro_4"
        Me.fr_dinheiro_4.Size = New System.Drawing.Size(92, 29)
        Me.fr_dinheiro_4.TabIndex = 2
        Me.fr_dinheiro_4.Text = "0,00"
        Me.fr_dinheiro_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fr_troco_4
        '
        Me.fr_troco_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fr_troco_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_troco_4.Enabled = False
        Me.fr_troco_4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_troco_4.Location = New System.Drawing.Point(3, 25)
        Me.fr_troco_4.Name = "fr_troco_4"
        Me.fr_troco_4.ReadOnly = True
        Me.fr_troco_4.Size = New System.Drawing.Size(123, 29)
        Me.fr_troco_4.TabIndex = 3
        Me.fr_troco_4.Text = "0,00"
        Me.fr_troco_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fr_tot_pag_4
        '
        Me.fr_tot_pag_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tot_pag_4.Enabled = False
        Me.fr_tot_pag_4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tot_pag_4.Location = New System.Drawing.Point(3, 27)
        Me.fr_tot_pag_4.Name = "fr_tot_pag_4"
        Me.fr_tot_pag_4.ReadOnly = True
        Me.fr_tot_pag_4.Size = New System.Drawing.Size(102, 29)
        Me.fr_tot_pag_4.TabIndex = 10075
        Me.fr_tot_pag_4.Text = "0,00"
        Me.fr_tot_pag_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowDrop = True
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.AllowUserToDeleteRows = False
        Me.DataGridView5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView5.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView5.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView5.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView5.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView5.GridColor = System.Drawing.Color.Black
        Me.DataGridView5.Location = New System.Drawing.Point(3, 45)
        Me.DataGridView5.MultiSelect = False
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.ReadOnly = True
        Me.DataGridView5.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView5.RowHeadersVisible = False
        Me.DataGridView5.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView5.Size = New System.Drawing.Size(379, 192)
        Me.DataGridView5.TabIndex = 10036
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(140, 30)
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(139, 26)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'fr_nome_mat_cartao
        '
        Me.fr_nome_mat_cartao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.fr_nome_mat_cartao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.fr_nome_mat_cartao.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_nome_mat_cartao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fr_nome_mat_cartao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_nome_mat_cartao.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_nome_mat_cartao.FormattingEnabled = True
        Me.fr_nome_mat_cartao.Items.AddRange(New Object() {""})
        Me.fr_nome_mat_cartao.Location = New System.Drawing.Point(94, 3)
        Me.fr_nome_mat_cartao.Name = "fr_nome_mat_cartao"
        Me.fr_nome_mat_cartao.Size = New System.Drawing.Size(487, 32)
        Me.fr_nome_mat_cartao.TabIndex = 0
        '
        'fr_quantidade_cartao
        '
        Me.fr_quantidade_cartao.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_quantidade_cartao.Enabled = False
        Me.fr_quantidade_cartao.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_quantidade_cartao.Location = New System.Drawing.Point(124, 5)
        Me.fr_quantidade_cartao.Name = "fr_quantidade_cartao"
        Me.fr_quantidade_cartao.Size = New System.Drawing.Size(77, 29)
        Me.fr_quantidade_cartao.TabIndex = 0
        Me.fr_quantidade_cartao.Text = "0"
        Me.fr_quantidade_cartao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fr_cartao_cliente
        '
        Me.fr_cartao_cliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_cartao_cliente.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_cartao_cliente.Location = New System.Drawing.Point(95, 4)
        Me.fr_cartao_cliente.Name = "fr_cartao_cliente"
        Me.fr_cartao_cliente.Size = New System.Drawing.Size(107, 29)
        Me.fr_cartao_cliente.TabIndex = 0
        '
        'Dgvmovimento
        '
        Me.Dgvmovimento.AllowDrop = True
        Me.Dgvmovimento.AllowUserToAddRows = False
        Me.Dgvmovimento.AllowUserToDeleteRows = False
        Me.Dgvmovimento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgvmovimento.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Dgvmovimento.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Dgvmovimento.BackgroundColor = System.Drawing.Color.White
        Me.Dgvmovimento.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgvmovimento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgvmovimento.GridColor = System.Drawing.Color.Black
        Me.Dgvmovimento.Location = New System.Drawing.Point(2, 45)
        Me.Dgvmovimento.MultiSelect = False
        Me.Dgvmovimento.Name = "Dgvmovimento"
        Me.Dgvmovimento.ReadOnly = True
        Me.Dgvmovimento.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgvmovimento.RowHeadersVisible = False
        Me.Dgvmovimento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Dgvmovimento.Size = New System.Drawing.Size(596, 239)
        Me.Dgvmovimento.TabIndex = 10030
        '
        'fr_venda_cartao
        '
        Me.fr_venda_cartao.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_venda_cartao.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_venda_cartao.Location = New System.Drawing.Point(94, 4)
        Me.fr_venda_cartao.Name = "fr_venda_cartao"
        Me.fr_venda_cartao.Size = New System.Drawing.Size(82, 29)
        Me.fr_venda_cartao.TabIndex = 0
        Me.fr_venda_cartao.Text = "0,00"
        Me.fr_venda_cartao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_Total_producto
        '
        Me.Txt_Total_producto.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_Total_producto.Enabled = False
        Me.Txt_Total_producto.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Total_producto.Location = New System.Drawing.Point(90, 4)
        Me.Txt_Total_producto.Name = "Txt_Total_producto"
        Me.Txt_Total_producto.ReadOnly = True
        Me.Txt_Total_producto.Size = New System.Drawing.Size(93, 29)
        Me.Txt_Total_producto.TabIndex = 100039
        Me.Txt_Total_producto.Text = "0,00"
        Me.Txt_Total_producto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label8.Location = New System.Drawing.Point(1, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 20)
        Me.Label8.TabIndex = 100038
        Me.Label8.Text = "Total R$:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCount
        '
        Me.txtCount.AutoSize = True
        Me.txtCount.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtCount.ForeColor = System.Drawing.Color.Maroon
        Me.txtCount.Location = New System.Drawing.Point(133, 7)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(21, 24)
        Me.txtCount.TabIndex = 10082
        Me.txtCount.Text = "0"
        '
        'DTP_Data
        '
        Me.DTP_Data.CustomFormat = "dd-MM-yyyy"
        Me.DTP_Data.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.DTP_Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Data.Location = New System.Drawing.Point(1240, 478)
        Me.DTP_Data.Name = "DTP_Data"
        Me.DTP_Data.Size = New System.Drawing.Size(125, 26)
        Me.DTP_Data.TabIndex = 100040
        '
        'Timer1
        '
        Me.Timer1.Interval = 180000
        '
        'txtCount1
        '
        Me.txtCount1.AutoSize = True
        Me.txtCount1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtCount1.ForeColor = System.Drawing.Color.Maroon
        Me.txtCount1.Location = New System.Drawing.Point(133, 8)
        Me.txtCount1.Name = "txtCount1"
        Me.txtCount1.Size = New System.Drawing.Size(21, 24)
        Me.txtCount1.TabIndex = 10082
        Me.txtCount1.Text = "0"
        '
        'Timer3
        '
        Me.Timer3.Interval = 5000
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(163, 56)
        '
        'FechaToolStripMenuItem
        '
        Me.FechaToolStripMenuItem.Image = CType(resources.GetObject("FechaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FechaToolStripMenuItem.Name = "FechaToolStripMenuItem"
        Me.FechaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FechaToolStripMenuItem.Size = New System.Drawing.Size(162, 26)
        Me.FechaToolStripMenuItem.Text = "&Fechar"
        '
        'BloquearToolStripMenuItem
        '
        Me.BloquearToolStripMenuItem.Name = "BloquearToolStripMenuItem"
        Me.BloquearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BloquearToolStripMenuItem.Size = New System.Drawing.Size(162, 26)
        Me.BloquearToolStripMenuItem.Text = "&Bloquear"
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(11, 55)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(33, 565)
        Me.Panel_titulo.TabIndex = 101566
        '
        'Lbl_Tititulo
        '
        Me.Lbl_Tititulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Tititulo.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Tititulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Tititulo.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.White
        Me.Lbl_Tititulo.Location = New System.Drawing.Point(7, 7)
        Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(19, 551)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "BAR"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Btn_limpa_cartao)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Location = New System.Drawing.Point(56, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(601, 241)
        Me.Panel1.TabIndex = 101568
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(269, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 13)
        Me.Label3.TabIndex = 10205
        '
        'Btn_limpa_cartao
        '
        Me.Btn_limpa_cartao.BackColor = System.Drawing.Color.Transparent
        Me.Btn_limpa_cartao.BackgroundImage = CType(resources.GetObject("Btn_limpa_cartao.BackgroundImage"), System.Drawing.Image)
        Me.Btn_limpa_cartao.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_limpa_cartao.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Btn_limpa_cartao.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_limpa_cartao.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_limpa_cartao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_limpa_cartao.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_limpa_cartao.Location = New System.Drawing.Point(215, 6)
        Me.Btn_limpa_cartao.Name = "Btn_limpa_cartao"
        Me.Btn_limpa_cartao.Size = New System.Drawing.Size(38, 40)
        Me.Btn_limpa_cartao.TabIndex = 10204
        Me.Btn_limpa_cartao.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.fr_cliente_cartao)
        Me.Panel8.Controls.Add(Me.Label12)
        Me.Panel8.Location = New System.Drawing.Point(5, 50)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(588, 40)
        Me.Panel8.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(0, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 26)
        Me.Label12.TabIndex = 10072
        Me.Label12.Text = "Cliente  :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Txt_Total_producto)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Location = New System.Drawing.Point(404, 140)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(190, 40)
        Me.Panel6.TabIndex = 10197
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.BtnConfirmar)
        Me.Panel5.Location = New System.Drawing.Point(537, 185)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(57, 51)
        Me.Panel5.TabIndex = 5
        '
        'BtnConfirmar
        '
        Me.BtnConfirmar.Enabled = False
        Me.BtnConfirmar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnConfirmar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnConfirmar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnConfirmar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnConfirmar.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnConfirmar.Image = CType(resources.GetObject("BtnConfirmar.Image"), System.Drawing.Image)
        Me.BtnConfirmar.Location = New System.Drawing.Point(4, 3)
        Me.BtnConfirmar.Name = "BtnConfirmar"
        Me.BtnConfirmar.Size = New System.Drawing.Size(48, 43)
        Me.BtnConfirmar.TabIndex = 0
        Me.BtnConfirmar.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.fr_venda_cartao)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Location = New System.Drawing.Point(218, 140)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(183, 40)
        Me.Panel4.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 26)
        Me.Label2.TabIndex = 10072
        Me.Label2.Text = "Preço R$ :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.fr_quantidade_cartao)
        Me.Panel3.Location = New System.Drawing.Point(6, 140)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(208, 40)
        Me.Panel3.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(-1, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 26)
        Me.Label11.TabIndex = 10072
        Me.Label11.Text = "Quantidade  :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.fr_nome_mat_cartao)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Location = New System.Drawing.Point(6, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(588, 40)
        Me.Panel2.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(0, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 26)
        Me.Label10.TabIndex = 10072
        Me.Label10.Text = "Produtos :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.fr_cartao_cliente)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Location = New System.Drawing.Point(5, 6)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(209, 40)
        Me.Panel7.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(2, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 26)
        Me.Label14.TabIndex = 10072
        Me.Label14.Text = "Cartão   :"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fr_imprimir
        '
        Me.fr_imprimir.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.fr_imprimir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.fr_imprimir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.fr_imprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_imprimir.Image = CType(resources.GetObject("fr_imprimir.Image"), System.Drawing.Image)
        Me.fr_imprimir.Location = New System.Drawing.Point(193, 3)
        Me.fr_imprimir.Name = "fr_imprimir"
        Me.fr_imprimir.Size = New System.Drawing.Size(48, 39)
        Me.fr_imprimir.TabIndex = 100035
        Me.fr_imprimir.UseVisualStyleBackColor = True
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Enabled = False
        Me.BtnEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnEliminar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnEliminar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEliminar.Image = CType(resources.GetObject("BtnEliminar.Image"), System.Drawing.Image)
        Me.BtnEliminar.Location = New System.Drawing.Point(296, 3)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Size = New System.Drawing.Size(48, 39)
        Me.BtnEliminar.TabIndex = 10076
        Me.BtnEliminar.UseVisualStyleBackColor = True
        Me.BtnEliminar.Visible = False
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Panel34)
        Me.Panel9.Controls.Add(Me.Dgvmovimento)
        Me.Panel9.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel9.Location = New System.Drawing.Point(56, 301)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(601, 288)
        Me.Panel9.TabIndex = 101569
        '
        'Panel34
        '
        Me.Panel34.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel34.Controls.Add(Me.txtCount)
        Me.Panel34.Controls.Add(Me.Label13)
        Me.Panel34.Location = New System.Drawing.Point(2, 1)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(187, 39)
        Me.Panel34.TabIndex = 10090
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label13.Location = New System.Drawing.Point(3, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(124, 24)
        Me.Label13.TabIndex = 10081
        Me.Label13.Text = "Registrado(s):"
        '
        'Panel32
        '
        Me.Panel32.BackColor = System.Drawing.Color.White
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel32.Controls.Add(Me.Lbl_encabe_caixa)
        Me.Panel32.Location = New System.Drawing.Point(661, 56)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(388, 45)
        Me.Panel32.TabIndex = 101571
        '
        'Lbl_encabe_caixa
        '
        Me.Lbl_encabe_caixa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_encabe_caixa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Lbl_encabe_caixa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_encabe_caixa.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_encabe_caixa.ForeColor = System.Drawing.Color.White
        Me.Lbl_encabe_caixa.Location = New System.Drawing.Point(3, 3)
        Me.Lbl_encabe_caixa.Name = "Lbl_encabe_caixa"
        Me.Lbl_encabe_caixa.Size = New System.Drawing.Size(379, 38)
        Me.Lbl_encabe_caixa.TabIndex = 0
        Me.Lbl_encabe_caixa.Text = "FECHAR CONTA"
        Me.Lbl_encabe_caixa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Controls.Add(Me.BtnCaixaGeral)
        Me.Panel27.Controls.Add(Me.Panel18)
        Me.Panel27.Controls.Add(Me.Panel16)
        Me.Panel27.Controls.Add(Me.Panel15)
        Me.Panel27.Controls.Add(Me.Panel12)
        Me.Panel27.Controls.Add(Me.Panel11)
        Me.Panel27.Controls.Add(Me.Panel10)
        Me.Panel27.Controls.Add(Me.Panel29)
        Me.Panel27.Controls.Add(Me.Panel28)
        Me.Panel27.Location = New System.Drawing.Point(661, 102)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(388, 243)
        Me.Panel27.TabIndex = 101570
        '
        'BtnCaixaGeral
        '
        Me.BtnCaixaGeral.BackColor = System.Drawing.Color.White
        Me.BtnCaixaGeral.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnCaixaGeral.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnCaixaGeral.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnCaixaGeral.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCaixaGeral.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCaixaGeral.Image = CType(resources.GetObject("BtnCaixaGeral.Image"), System.Drawing.Image)
        Me.BtnCaixaGeral.Location = New System.Drawing.Point(334, 133)
        Me.BtnCaixaGeral.Name = "BtnCaixaGeral"
        Me.BtnCaixaGeral.Size = New System.Drawing.Size(47, 40)
        Me.BtnCaixaGeral.TabIndex = 101584
        Me.ToolTip1.SetToolTip(Me.BtnCaixaGeral, "Caixa Geral")
        Me.BtnCaixaGeral.UseVisualStyleBackColor = False
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.PictureBox1)
        Me.Panel18.Controls.Add(Me.TxtValorCartaoCobrado)
        Me.Panel18.Controls.Add(Me.Label16)
        Me.Panel18.Location = New System.Drawing.Point(1, 67)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(271, 46)
        Me.Panel18.TabIndex = 10200
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(41, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10197
        Me.PictureBox1.TabStop = False
        '
        'TxtValorCartaoCobrado
        '
        Me.TxtValorCartaoCobrado.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtValorCartaoCobrado.Enabled = False
        Me.TxtValorCartaoCobrado.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorCartaoCobrado.Location = New System.Drawing.Point(49, 16)
        Me.TxtValorCartaoCobrado.Name = "TxtValorCartaoCobrado"
        Me.TxtValorCartaoCobrado.Size = New System.Drawing.Size(215, 26)
        Me.TxtValorCartaoCobrado.TabIndex = 2
        Me.TxtValorCartaoCobrado.Text = "0,00"
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label16.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(44, -3)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(123, 16)
        Me.Label16.TabIndex = 67
        Me.Label16.Text = "Valor Cobrado"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.fr_tot_pag_4)
        Me.Panel16.Controls.Add(Me.Label9)
        Me.Panel16.Location = New System.Drawing.Point(274, 65)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(109, 62)
        Me.Panel16.TabIndex = 10199
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 23)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "Pago R$"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.fr_tot_ger_4)
        Me.Panel15.Controls.Add(Me.Label5)
        Me.Panel15.Location = New System.Drawing.Point(274, 2)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(109, 57)
        Me.Panel15.TabIndex = 10198
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 23)
        Me.Label5.TabIndex = 68
        Me.Label5.Text = "Total R$"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label24)
        Me.Panel12.Controls.Add(Me.fr_troco_4)
        Me.Panel12.Location = New System.Drawing.Point(141, 178)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(130, 57)
        Me.Panel12.TabIndex = 10197
        '
        'Label24
        '
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(128, 23)
        Me.Label24.TabIndex = 68
        Me.Label24.Text = "Troco R$"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.br_fechar_4)
        Me.Panel11.Controls.Add(Me.BtnRelatorio)
        Me.Panel11.Location = New System.Drawing.Point(274, 177)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(108, 57)
        Me.Panel11.TabIndex = 10196
        '
        'br_fechar_4
        '
        Me.br_fechar_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.br_fechar_4.BackColor = System.Drawing.Color.White
        Me.br_fechar_4.Enabled = False
        Me.br_fechar_4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.br_fechar_4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.br_fechar_4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.br_fechar_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.br_fechar_4.Image = CType(resources.GetObject("br_fechar_4.Image"), System.Drawing.Image)
        Me.br_fechar_4.Location = New System.Drawing.Point(5, 5)
        Me.br_fechar_4.Name = "br_fechar_4"
        Me.br_fechar_4.Size = New System.Drawing.Size(46, 46)
        Me.br_fechar_4.TabIndex = 4
        Me.br_fechar_4.UseVisualStyleBackColor = False
        '
        'BtnRelatorio
        '
        Me.BtnRelatorio.BackColor = System.Drawing.Color.White
        Me.BtnRelatorio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnRelatorio.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnRelatorio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnRelatorio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnRelatorio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRelatorio.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRelatorio.Image = CType(resources.GetObject("BtnRelatorio.Image"), System.Drawing.Image)
        Me.BtnRelatorio.Location = New System.Drawing.Point(55, 5)
        Me.BtnRelatorio.Name = "BtnRelatorio"
        Me.BtnRelatorio.Size = New System.Drawing.Size(46, 46)
        Me.BtnRelatorio.TabIndex = 101574
        Me.BtnRelatorio.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.BtnRelatorio.UseVisualStyleBackColor = False
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.Txt_desc)
        Me.Panel10.Controls.Add(Me.Label6)
        Me.Panel10.Location = New System.Drawing.Point(1, 178)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(135, 57)
        Me.Panel10.TabIndex = 10195
        '
        'Panel29
        '
        Me.Panel29.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Controls.Add(Me.tx_desc)
        Me.Panel29.Controls.Add(Me.Label17)
        Me.Panel29.Controls.Add(Me.ChkDeposito)
        Me.Panel29.Controls.Add(Me.chk_Pagataxa)
        Me.Panel29.Controls.Add(Me.MskTxtMoValorTaxa)
        Me.Panel29.Controls.Add(Me.PictureBox2)
        Me.Panel29.Controls.Add(Me.Label27)
        Me.Panel29.Controls.Add(Me.fr_dinheiro_4)
        Me.Panel29.Location = New System.Drawing.Point(1, 114)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(270, 62)
        Me.Panel29.TabIndex = 10194
        '
        'tx_desc
        '
        Me.tx_desc.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tx_desc.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx_desc.Location = New System.Drawing.Point(217, 33)
        Me.tx_desc.Name = "tx_desc"
        Me.tx_desc.Size = New System.Drawing.Size(49, 22)
        Me.tx_desc.TabIndex = 10128
        Me.tx_desc.Text = "0,00"
        Me.tx_desc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.Font = New System.Drawing.Font("Franklin Gothic Medium", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(214, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 16)
        Me.Label17.TabIndex = 10198
        Me.Label17.Text = "% Desc."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ChkDeposito
        '
        Me.ChkDeposito.Enabled = False
        Me.ChkDeposito.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDeposito.Location = New System.Drawing.Point(136, 3)
        Me.ChkDeposito.Name = "ChkDeposito"
        Me.ChkDeposito.Size = New System.Drawing.Size(128, 24)
        Me.ChkDeposito.TabIndex = 10200
        Me.ChkDeposito.Text = "Deposito"
        Me.ChkDeposito.UseVisualStyleBackColor = True
        Me.ChkDeposito.Visible = False
        '
        'chk_Pagataxa
        '
        Me.chk_Pagataxa.Enabled = False
        Me.chk_Pagataxa.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Pagataxa.Location = New System.Drawing.Point(137, 27)
        Me.chk_Pagataxa.Name = "chk_Pagataxa"
        Me.chk_Pagataxa.Size = New System.Drawing.Size(71, 30)
        Me.chk_Pagataxa.TabIndex = 10198
        Me.chk_Pagataxa.Text = "Taxa"
        Me.chk_Pagataxa.UseVisualStyleBackColor = True
        '
        'MskTxtMoValorTaxa
        '
        Me.MskTxtMoValorTaxa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MskTxtMoValorTaxa.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MskTxtMoValorTaxa.Enabled = False
        Me.MskTxtMoValorTaxa.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.MskTxtMoValorTaxa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MskTxtMoValorTaxa.Location = New System.Drawing.Point(140, 27)
        Me.MskTxtMoValorTaxa.Name = "MskTxtMoValorTaxa"
        Me.MskTxtMoValorTaxa.Size = New System.Drawing.Size(56, 29)
        Me.MskTxtMoValorTaxa.TabIndex = 10199
        Me.MskTxtMoValorTaxa.Text = "0,00"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(4, 27)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10197
        Me.PictureBox2.TabStop = False
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label27.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(11, 2)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(123, 25)
        Me.Label27.TabIndex = 67
        Me.Label27.Text = "Valor a Pagar R$"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.Label4)
        Me.Panel28.Controls.Add(Me.CbxPagoFech)
        Me.Panel28.Location = New System.Drawing.Point(1, 1)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(271, 65)
        Me.Panel28.TabIndex = 10193
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(269, 22)
        Me.Label4.TabIndex = 10072
        Me.Label4.Text = "Tipo de pagamento"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel13
        '
        Me.Panel13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel13.BackColor = System.Drawing.Color.White
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Panel14)
        Me.Panel13.Controls.Add(Me.fr_imprimir)
        Me.Panel13.Controls.Add(Me.BtnEliminar)
        Me.Panel13.Controls.Add(Me.DataGridView5)
        Me.Panel13.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel13.Location = New System.Drawing.Point(661, 347)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(387, 242)
        Me.Panel13.TabIndex = 101572
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.txtCount1)
        Me.Panel14.Controls.Add(Me.Label7)
        Me.Panel14.Location = New System.Drawing.Point(3, 3)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(187, 39)
        Me.Panel14.TabIndex = 10091
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label7.Location = New System.Drawing.Point(3, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(124, 24)
        Me.Label7.TabIndex = 10081
        Me.Label7.Text = "Registrado(s):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1237, 510)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 10067
        Me.Label1.Text = "Codigo:"
        Me.Label1.Visible = False
        '
        'fr_codmat
        '
        Me.fr_codmat.Location = New System.Drawing.Point(1286, 507)
        Me.fr_codmat.Name = "fr_codmat"
        Me.fr_codmat.Size = New System.Drawing.Size(79, 20)
        Me.fr_codmat.TabIndex = 10068
        Me.fr_codmat.Visible = False
        '
        'Panel_documento
        '
        Me.Panel_documento.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_documento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_documento.Controls.Add(Me.Btn_Tutorial)
        Me.Panel_documento.Controls.Add(Me.Btn_Grupos)
        Me.Panel_documento.Controls.Add(Me.Btn_controle_estoque)
        Me.Panel_documento.Controls.Add(Me.Btn_torneios)
        Me.Panel_documento.Controls.Add(Me.Btn_ranking)
        Me.Panel_documento.Controls.Add(Me.Btn_Produtos)
        Me.Panel_documento.Controls.Add(Me.Btn_Cliente)
        Me.Panel_documento.Controls.Add(Me.Btn_incluir_torneio)
        Me.Panel_documento.Controls.Add(Me.Btn_Vincular_cartao)
        Me.Panel_documento.Controls.Add(Me.Btn_Fichas)
        Me.Panel_documento.Controls.Add(Me.Btn_Cartaoes_abertos)
        Me.Panel_documento.Controls.Add(Me.Btn_atualizar)
        Me.Panel_documento.Controls.Add(Me.Btn_trocar_caixa)
        Me.Panel_documento.Location = New System.Drawing.Point(56, 2)
        Me.Panel_documento.Name = "Panel_documento"
        Me.Panel_documento.Size = New System.Drawing.Size(993, 51)
        Me.Panel_documento.TabIndex = 101573
        '
        'Btn_Tutorial
        '
        Me.Btn_Tutorial.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Tutorial.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Tutorial.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Tutorial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Tutorial.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Tutorial.Location = New System.Drawing.Point(333, 3)
        Me.Btn_Tutorial.Name = "Btn_Tutorial"
        Me.Btn_Tutorial.Size = New System.Drawing.Size(101, 43)
        Me.Btn_Tutorial.TabIndex = 101579
        Me.Btn_Tutorial.Text = "AJUDA"
        Me.Btn_Tutorial.UseVisualStyleBackColor = True
        '
        'Btn_Grupos
        '
        Me.Btn_Grupos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Grupos.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Grupos.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Grupos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Grupos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Grupos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Grupos.Font = New System.Drawing.Font("Franklin Gothic Demi", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Grupos.Location = New System.Drawing.Point(537, 3)
        Me.Btn_Grupos.Name = "Btn_Grupos"
        Me.Btn_Grupos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Grupos.TabIndex = 101567
        Me.Btn_Grupos.Text = "Grup."
        Me.Btn_Grupos.UseVisualStyleBackColor = True
        '
        'Btn_controle_estoque
        '
        Me.Btn_controle_estoque.BackColor = System.Drawing.Color.Transparent
        Me.Btn_controle_estoque.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_controle_estoque.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_controle_estoque.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_controle_estoque.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_controle_estoque.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_controle_estoque.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_controle_estoque.ForeColor = System.Drawing.Color.Black
        Me.Btn_controle_estoque.Image = CType(resources.GetObject("Btn_controle_estoque.Image"), System.Drawing.Image)
        Me.Btn_controle_estoque.Location = New System.Drawing.Point(639, 3)
        Me.Btn_controle_estoque.Name = "Btn_controle_estoque"
        Me.Btn_controle_estoque.Size = New System.Drawing.Size(48, 43)
        Me.Btn_controle_estoque.TabIndex = 101566
        Me.Btn_controle_estoque.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_controle_estoque.UseVisualStyleBackColor = False
        '
        'Btn_torneios
        '
        Me.Btn_torneios.BackColor = System.Drawing.Color.Transparent
        Me.Btn_torneios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_torneios.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_torneios.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_torneios.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_torneios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_torneios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_torneios.ForeColor = System.Drawing.Color.Black
        Me.Btn_torneios.Image = CType(resources.GetObject("Btn_torneios.Image"), System.Drawing.Image)
        Me.Btn_torneios.Location = New System.Drawing.Point(840, 3)
        Me.Btn_torneios.Name = "Btn_torneios"
        Me.Btn_torneios.Size = New System.Drawing.Size(48, 43)
        Me.Btn_torneios.TabIndex = 10180
        Me.Btn_torneios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_torneios.UseVisualStyleBackColor = False
        '
        'Btn_ranking
        '
        Me.Btn_ranking.BackColor = System.Drawing.Color.Transparent
        Me.Btn_ranking.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_ranking.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_ranking.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_ranking.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_ranking.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ranking.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ranking.ForeColor = System.Drawing.Color.Black
        Me.Btn_ranking.Image = CType(resources.GetObject("Btn_ranking.Image"), System.Drawing.Image)
        Me.Btn_ranking.Location = New System.Drawing.Point(690, 3)
        Me.Btn_ranking.Name = "Btn_ranking"
        Me.Btn_ranking.Size = New System.Drawing.Size(48, 43)
        Me.Btn_ranking.TabIndex = 10179
        Me.Btn_ranking.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_ranking.UseVisualStyleBackColor = False
        '
        'Btn_Produtos
        '
        Me.Btn_Produtos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Produtos.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Produtos.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Produtos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Produtos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Produtos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Produtos.Image = CType(resources.GetObject("Btn_Produtos.Image"), System.Drawing.Image)
        Me.Btn_Produtos.Location = New System.Drawing.Point(588, 3)
        Me.Btn_Produtos.Name = "Btn_Produtos"
        Me.Btn_Produtos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Produtos.TabIndex = 10178
        Me.Btn_Produtos.UseVisualStyleBackColor = True
        '
        'Btn_Cliente
        '
        Me.Btn_Cliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Cliente.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Cliente.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Cliente.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Cliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Cliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Cliente.Image = CType(resources.GetObject("Btn_Cliente.Image"), System.Drawing.Image)
        Me.Btn_Cliente.Location = New System.Drawing.Point(487, 3)
        Me.Btn_Cliente.Name = "Btn_Cliente"
        Me.Btn_Cliente.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cliente.TabIndex = 10137
        Me.Btn_Cliente.UseVisualStyleBackColor = True
        '
        'Btn_incluir_torneio
        '
        Me.Btn_incluir_torneio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_incluir_torneio.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_incluir_torneio.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_incluir_torneio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_incluir_torneio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_incluir_torneio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_incluir_torneio.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_incluir_torneio.Image = CType(resources.GetObject("Btn_incluir_torneio.Image"), System.Drawing.Image)
        Me.Btn_incluir_torneio.Location = New System.Drawing.Point(790, 3)
        Me.Btn_incluir_torneio.Name = "Btn_incluir_torneio"
        Me.Btn_incluir_torneio.Size = New System.Drawing.Size(48, 43)
        Me.Btn_incluir_torneio.TabIndex = 10133
        Me.Btn_incluir_torneio.UseVisualStyleBackColor = True
        '
        'Btn_Vincular_cartao
        '
        Me.Btn_Vincular_cartao.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Vincular_cartao.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Vincular_cartao.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Vincular_cartao.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Vincular_cartao.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Vincular_cartao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Vincular_cartao.Image = CType(resources.GetObject("Btn_Vincular_cartao.Image"), System.Drawing.Image)
        Me.Btn_Vincular_cartao.Location = New System.Drawing.Point(740, 3)
        Me.Btn_Vincular_cartao.Name = "Btn_Vincular_cartao"
        Me.Btn_Vincular_cartao.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Vincular_cartao.TabIndex = 10134
        Me.Btn_Vincular_cartao.UseVisualStyleBackColor = True
        '
        'Btn_Fichas
        '
        Me.Btn_Fichas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Fichas.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Fichas.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Fichas.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Fichas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Fichas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Fichas.Image = CType(resources.GetObject("Btn_Fichas.Image"), System.Drawing.Image)
        Me.Btn_Fichas.Location = New System.Drawing.Point(890, 3)
        Me.Btn_Fichas.Name = "Btn_Fichas"
        Me.Btn_Fichas.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Fichas.TabIndex = 10135
        Me.Btn_Fichas.UseVisualStyleBackColor = True
        '
        'Btn_Cartaoes_abertos
        '
        Me.Btn_Cartaoes_abertos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Cartaoes_abertos.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Cartaoes_abertos.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Cartaoes_abertos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Cartaoes_abertos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Cartaoes_abertos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Cartaoes_abertos.Image = CType(resources.GetObject("Btn_Cartaoes_abertos.Image"), System.Drawing.Image)
        Me.Btn_Cartaoes_abertos.Location = New System.Drawing.Point(940, 3)
        Me.Btn_Cartaoes_abertos.Name = "Btn_Cartaoes_abertos"
        Me.Btn_Cartaoes_abertos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cartaoes_abertos.TabIndex = 10136
        Me.Btn_Cartaoes_abertos.UseVisualStyleBackColor = True
        '
        'Btn_atualizar
        '
        Me.Btn_atualizar.BackColor = System.Drawing.Color.Transparent
        Me.Btn_atualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_atualizar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_atualizar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_atualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_atualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_atualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_atualizar.ForeColor = System.Drawing.Color.Black
        Me.Btn_atualizar.Image = CType(resources.GetObject("Btn_atualizar.Image"), System.Drawing.Image)
        Me.Btn_atualizar.Location = New System.Drawing.Point(437, 3)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_atualizar.TabIndex = 10133
        Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_atualizar.UseVisualStyleBackColor = False
        '
        'Btn_trocar_caixa
        '
        Me.Btn_trocar_caixa.BackColor = System.Drawing.Color.Transparent
        Me.Btn_trocar_caixa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_trocar_caixa.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_trocar_caixa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_trocar_caixa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_trocar_caixa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_trocar_caixa.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Btn_trocar_caixa.ForeColor = System.Drawing.Color.Black
        Me.Btn_trocar_caixa.Image = CType(resources.GetObject("Btn_trocar_caixa.Image"), System.Drawing.Image)
        Me.Btn_trocar_caixa.Location = New System.Drawing.Point(282, 3)
        Me.Btn_trocar_caixa.Name = "Btn_trocar_caixa"
        Me.Btn_trocar_caixa.Size = New System.Drawing.Size(48, 43)
        Me.Btn_trocar_caixa.TabIndex = 101565
        Me.Btn_trocar_caixa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_trocar_caixa.UseVisualStyleBackColor = False
        Me.Btn_trocar_caixa.Visible = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(52, 51)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 101567
        Me.PictureBox17.TabStop = False
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel17.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.Label15)
        Me.Panel17.Location = New System.Drawing.Point(56, 595)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(992, 25)
        Me.Panel17.TabIndex = 101575
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(6, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(980, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrmVendasBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1052, 626)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel_documento)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel32)
        Me.Controls.Add(Me.Panel27)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.DTP_Data)
        Me.Controls.Add(Me.fr_codmat)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmVendasBar"
        Me.Text = ".:VENDAS BAR:."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.Dgvmovimento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel28.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel_documento.ResumeLayout(False)
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
