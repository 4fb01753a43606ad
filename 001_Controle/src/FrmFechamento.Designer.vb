Partial Class FrmFechamento
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFechamento))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Txt_cliente_cartao = New System.Windows.Forms.TextBox()
        Me.Txt_cartao_cliente = New System.Windows.Forms.TextBox()
        Me.Dgv_fechamento = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtCount = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_documento = New System.Windows.Forms.Panel()
        Me.Lbb_Numero_Cartao = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PanelListado = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.LblCount = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel_Buscar = New System.Windows.Forms.Panel()
        Me.TxtSearch = New System.Windows.Forms.TextBox()
        Me.Lbl_Buscar = New System.Windows.Forms.Label()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.fr_devolvidas_6 = New System.Windows.Forms.TextBox()
        Me.fr_tot_ger_4 = New System.Windows.Forms.TextBox()
        Me.fr_troco = New System.Windows.Forms.TextBox()
        Me.btn_fechar = New System.Windows.Forms.Button()
        Me.lbl_troco = New System.Windows.Forms.Label()
        Me.Txt_desc = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CbxPagoFech = New System.Windows.Forms.ComboBox()
        Me.fr_dinheiro_4 = New System.Windows.Forms.MaskedTextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Btn_Imprimir = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TxtValorCartaoCobrado = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Lbl_tipo_despesa = New System.Windows.Forms.Label()
        Me.PrintVendasBar = New System.Drawing.Printing.PrintDocument()
        Me.PrintTorneio = New System.Drawing.Printing.PrintDocument()
        Me.PrintFichas = New System.Drawing.Printing.PrintDocument()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Chk_Todos_Caixa = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Btn_torneios = New System.Windows.Forms.Button()
        Me.Btn_incluir_torneio = New System.Windows.Forms.Button()
        Me.Btn_Cliente = New System.Windows.Forms.Button()
        Me.Btn_Bar = New System.Windows.Forms.Button()
        Me.Btn_Vincular_cartao = New System.Windows.Forms.Button()
        Me.Btn_Fichas = New System.Windows.Forms.Button()
        Me.Btn_ranking = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.DgvListadoVale = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Btn_limpa_cbo_clientes = New System.Windows.Forms.Button()
        Me.Cbo_clientes = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.txtTotalVale = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.btnFechamentoVale = New System.Windows.Forms.Button()
        Me.CbTipo_FechamentoVale = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btAtualizarClientesVale = New System.Windows.Forms.Button()
        Me.TxtValorFechamentoVale = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PrintDocumentValesBar = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocumentValesTorneio = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocumentValesFichas = New System.Drawing.Printing.PrintDocument()
        Me.PanelDividaAsss = New System.Windows.Forms.Panel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.CbTipo_FechamentoAssoAcSo = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtAssociadoCliente = New System.Windows.Forms.TextBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.txtValorAssociado = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnFecharAssociado = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAssociadoDocumento = New System.Windows.Forms.TextBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PanelVale = New System.Windows.Forms.Panel()
        Me.PanelFechamento = New System.Windows.Forms.Panel()
        Me.PanelFormato5140 = New System.Windows.Forms.Panel()
        CType(Me.Dgv_fechamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel_documento.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelListado.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel_Buscar.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.DgvListadoVale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelDividaAsss.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.PanelVale.SuspendLayout()
        Me.PanelFechamento.SuspendLayout()
        Me.SuspendLayout()
        '
        'Txt_cliente_cartao
        '
        Me.Txt_cliente_cartao.BackColor = System.Drawing.Color.IndianRed
        Me.Txt_cliente_cartao.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_cliente_cartao.ForeColor = System.Drawing.Color.White
        Me.Txt_cliente_cartao.Location = New System.Drawing.Point(4, 4)
        Me.Txt_cliente_cartao.Name = "Txt_cliente_cartao"
        Me.Txt_cliente_cartao.ReadOnly = True
        Me.Txt_cliente_cartao.Size = New System.Drawing.Size(376, 29)
        Me.Txt_cliente_cartao.TabIndex = 10070
        '
        'Txt_cartao_cliente
        '
        Me.Txt_cartao_cliente.BackColor = System.Drawing.Color.IndianRed
        Me.Txt_cartao_cliente.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_cartao_cliente.ForeColor = System.Drawing.Color.White
        Me.Txt_cartao_cliente.Location = New System.Drawing.Point(146, 5)
        Me.Txt_cartao_cliente.Name = "Txt_cartao_cliente"
        Me.Txt_cartao_cliente.Size = New System.Drawing.Size(119, 29)
        Me.Txt_cartao_cliente.TabIndex = 0
        '
        'Dgv_fechamento
        '
        Me.Dgv_fechamento.AllowDrop = True
        Me.Dgv_fechamento.AllowUserToAddRows = False
        Me.Dgv_fechamento.AllowUserToDeleteRows = False
        Me.Dgv_fechamento.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Dgv_fechamento.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Dgv_fechamento.BackgroundColor = System.Drawing.Color.White
        Me.Dgv_fechamento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_fechamento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv_fechamento.GridColor = System.Drawing.Color.Black
        Me.Dgv_fechamento.Location = New System.Drawing.Point(0, 0)
        Me.Dgv_fechamento.MultiSelect = False
        Me.Dgv_fechamento.Name = "Dgv_fechamento"
        Me.Dgv_fechamento.ReadOnly = True
        Me.Dgv_fechamento.RowHeadersVisible = False
        Me.Dgv_fechamento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Dgv_fechamento.Size = New System.Drawing.Size(677, 129)
        Me.Dgv_fechamento.TabIndex = 10069
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.txtCount)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Location = New System.Drawing.Point(1157, 543)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(210, 41)
        Me.GroupBox4.TabIndex = 10089
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Visible = False
        '
        'txtCount
        '
        Me.txtCount.AutoSize = True
        Me.txtCount.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtCount.ForeColor = System.Drawing.Color.Maroon
        Me.txtCount.Location = New System.Drawing.Point(130, 15)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(17, 19)
        Me.txtCount.TabIndex = 10082
        Me.txtCount.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(8, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 19)
        Me.Label2.TabIndex = 10081
        Me.Label2.Text = "Registrado(s):"
        '
        'Timer2
        '
        Me.Timer2.Interval = 60000
        '
        'Btn_atualizar
        '
        Me.Btn_atualizar.BackColor = System.Drawing.Color.Green
        Me.Btn_atualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_atualizar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_atualizar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_atualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_atualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_atualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_atualizar.ForeColor = System.Drawing.Color.Black
        Me.Btn_atualizar.Image = CType(resources.GetObject("Btn_atualizar.Image"), System.Drawing.Image)
        Me.Btn_atualizar.Location = New System.Drawing.Point(625, 3)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(48, 37)
        Me.Btn_atualizar.TabIndex = 10133
        Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_atualizar.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(159, 48)
        '
        'FechaToolStripMenuItem
        '
        Me.FechaToolStripMenuItem.Image = CType(resources.GetObject("FechaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FechaToolStripMenuItem.Name = "FechaToolStripMenuItem"
        Me.FechaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FechaToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.FechaToolStripMenuItem.Text = "&Fechar"
        '
        'BloquearToolStripMenuItem
        '
        Me.BloquearToolStripMenuItem.Name = "BloquearToolStripMenuItem"
        Me.BloquearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BloquearToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.BloquearToolStripMenuItem.Text = "&Bloquear"
        '
        'Panel_documento
        '
        Me.Panel_documento.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_documento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_documento.Controls.Add(Me.Lbb_Numero_Cartao)
        Me.Panel_documento.Controls.Add(Me.Txt_cartao_cliente)
        Me.Panel_documento.Location = New System.Drawing.Point(7, 7)
        Me.Panel_documento.Name = "Panel_documento"
        Me.Panel_documento.Size = New System.Drawing.Size(272, 40)
        Me.Panel_documento.TabIndex = 0
        '
        'Lbb_Numero_Cartao
        '
        Me.Lbb_Numero_Cartao.AutoSize = True
        Me.Lbb_Numero_Cartao.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbb_Numero_Cartao.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Lbb_Numero_Cartao.Location = New System.Drawing.Point(0, 8)
        Me.Lbb_Numero_Cartao.Name = "Lbb_Numero_Cartao"
        Me.Lbb_Numero_Cartao.Size = New System.Drawing.Size(128, 24)
        Me.Lbb_Numero_Cartao.TabIndex = 1
        Me.Lbb_Numero_Cartao.Text = "&Cartão cliente:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Txt_cliente_cartao)
        Me.Panel1.Location = New System.Drawing.Point(283, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(391, 40)
        Me.Panel1.TabIndex = 10135
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.Panel_documento)
        Me.Panel2.Location = New System.Drawing.Point(46, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(680, 57)
        Me.Panel2.TabIndex = 0
        '
        'PanelListado
        '
        Me.PanelListado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelListado.BackColor = System.Drawing.Color.AliceBlue
        Me.PanelListado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelListado.Controls.Add(Me.Panel21)
        Me.PanelListado.Controls.Add(Me.Panel20)
        Me.PanelListado.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.PanelListado.Location = New System.Drawing.Point(47, 326)
        Me.PanelListado.Name = "PanelListado"
        Me.PanelListado.Size = New System.Drawing.Size(681, 175)
        Me.PanelListado.TabIndex = 10137
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.Dgv_fechamento)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel21.Location = New System.Drawing.Point(0, 42)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(677, 129)
        Me.Panel21.TabIndex = 10071
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.Panel34)
        Me.Panel20.Controls.Add(Me.Panel_Buscar)
        Me.Panel20.Controls.Add(Me.Btn_atualizar)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel20.Location = New System.Drawing.Point(0, 0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(677, 42)
        Me.Panel20.TabIndex = 10070
        '
        'Panel34
        '
        Me.Panel34.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel34.Controls.Add(Me.LblCount)
        Me.Panel34.Controls.Add(Me.Label17)
        Me.Panel34.Location = New System.Drawing.Point(221, 3)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(176, 31)
        Me.Panel34.TabIndex = 10091
        '
        'LblCount
        '
        Me.LblCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCount.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCount.ForeColor = System.Drawing.Color.Maroon
        Me.LblCount.Location = New System.Drawing.Point(104, 0)
        Me.LblCount.Name = "LblCount"
        Me.LblCount.Size = New System.Drawing.Size(72, 31)
        Me.LblCount.TabIndex = 10082
        Me.LblCount.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label17.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(104, 21)
        Me.Label17.TabIndex = 10081
        Me.Label17.Text = "Registrado(s):"
        '
        'Panel_Buscar
        '
        Me.Panel_Buscar.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_Buscar.Controls.Add(Me.TxtSearch)
        Me.Panel_Buscar.Controls.Add(Me.Lbl_Buscar)
        Me.Panel_Buscar.Location = New System.Drawing.Point(2, 3)
        Me.Panel_Buscar.Name = "Panel_Buscar"
        Me.Panel_Buscar.Size = New System.Drawing.Size(212, 30)
        Me.Panel_Buscar.TabIndex = 10092
        '
        'TxtSearch
        '
        Me.TxtSearch.Dock = System.Windows.Forms.DockStyle.Left
        Me.TxtSearch.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSearch.Location = New System.Drawing.Point(69, 0)
        Me.TxtSearch.Name = "TxtSearch"
        Me.TxtSearch.Size = New System.Drawing.Size(138, 26)
        Me.TxtSearch.TabIndex = 10086
        '
        'Lbl_Buscar
        '
        Me.Lbl_Buscar.AutoSize = True
        Me.Lbl_Buscar.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_Buscar.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Buscar.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Buscar.Name = "Lbl_Buscar"
        Me.Lbl_Buscar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Buscar.Size = New System.Drawing.Size(69, 21)
        Me.Lbl_Buscar.TabIndex = 1
        Me.Lbl_Buscar.Text = "&Buscar  :"
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.White
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(3, 82)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(40, 447)
        Me.Panel_titulo.TabIndex = 10138
        '
        'Lbl_Tititulo
        '
        Me.Lbl_Tititulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Tititulo.BackColor = System.Drawing.Color.IndianRed
        Me.Lbl_Tititulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Tititulo.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.White
        Me.Lbl_Tititulo.Location = New System.Drawing.Point(7, 5)
        Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(26, 436)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "CARTÕES   ABERTOS"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.White
        Me.PictureBox14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox14.Location = New System.Drawing.Point(3, 5)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 10139
        Me.PictureBox14.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(2, 43)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10140
        Me.PictureBox1.TabStop = False
        '
        'fr_devolvidas_6
        '
        Me.fr_devolvidas_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_devolvidas_6.Enabled = False
        Me.fr_devolvidas_6.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_devolvidas_6.ForeColor = System.Drawing.Color.Black
        Me.fr_devolvidas_6.Location = New System.Drawing.Point(577, 20)
        Me.fr_devolvidas_6.Name = "fr_devolvidas_6"
        Me.fr_devolvidas_6.Size = New System.Drawing.Size(82, 26)
        Me.fr_devolvidas_6.TabIndex = 2
        Me.fr_devolvidas_6.Text = "0"
        Me.fr_devolvidas_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fr_tot_ger_4
        '
        Me.fr_tot_ger_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tot_ger_4.Enabled = False
        Me.fr_tot_ger_4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tot_ger_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fr_tot_ger_4.Location = New System.Drawing.Point(124, 4)
        Me.fr_tot_ger_4.Name = "fr_tot_ger_4"
        Me.fr_tot_ger_4.ReadOnly = True
        Me.fr_tot_ger_4.Size = New System.Drawing.Size(93, 29)
        Me.fr_tot_ger_4.TabIndex = 10126
        Me.fr_tot_ger_4.Text = "0,00"
        Me.fr_tot_ger_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fr_troco
        '
        Me.fr_troco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fr_troco.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_troco.Enabled = False
        Me.fr_troco.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_troco.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fr_troco.Location = New System.Drawing.Point(199, 5)
        Me.fr_troco.Name = "fr_troco"
        Me.fr_troco.ReadOnly = True
        Me.fr_troco.Size = New System.Drawing.Size(246, 29)
        Me.fr_troco.TabIndex = 3
        Me.fr_troco.Text = "0,00"
        Me.fr_troco.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn_fechar
        '
        Me.btn_fechar.BackColor = System.Drawing.Color.White
        Me.btn_fechar.Enabled = False
        Me.btn_fechar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btn_fechar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btn_fechar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_fechar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_fechar.Image = CType(resources.GetObject("btn_fechar.Image"), System.Drawing.Image)
        Me.btn_fechar.Location = New System.Drawing.Point(561, 145)
        Me.btn_fechar.Name = "btn_fechar"
        Me.btn_fechar.Size = New System.Drawing.Size(52, 40)
        Me.btn_fechar.TabIndex = 1
        Me.btn_fechar.UseVisualStyleBackColor = False
        '
        'lbl_troco
        '
        Me.lbl_troco.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.lbl_troco.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_troco.Location = New System.Drawing.Point(2, 6)
        Me.lbl_troco.Name = "lbl_troco"
        Me.lbl_troco.Size = New System.Drawing.Size(200, 26)
        Me.lbl_troco.TabIndex = 68
        Me.lbl_troco.Text = "Troco                     R$ :"
        Me.lbl_troco.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_desc
        '
        Me.Txt_desc.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_desc.Enabled = False
        Me.Txt_desc.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_desc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Txt_desc.Location = New System.Drawing.Point(432, 22)
        Me.Txt_desc.Name = "Txt_desc"
        Me.Txt_desc.Size = New System.Drawing.Size(85, 26)
        Me.Txt_desc.TabIndex = 1
        Me.Txt_desc.Text = "0,00"
        Me.Txt_desc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(432, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 18)
        Me.Label6.TabIndex = 10127
        Me.Label6.Text = "Desconto"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CbxPagoFech
        '
        Me.CbxPagoFech.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbxPagoFech.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbxPagoFech.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CbxPagoFech.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxPagoFech.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbxPagoFech.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.CbxPagoFech.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CbxPagoFech.FormattingEnabled = True
        Me.CbxPagoFech.Location = New System.Drawing.Point(193, 3)
        Me.CbxPagoFech.Name = "CbxPagoFech"
        Me.CbxPagoFech.Size = New System.Drawing.Size(240, 32)
        Me.CbxPagoFech.TabIndex = 1
        '
        'fr_dinheiro_4
        '
        Me.fr_dinheiro_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fr_dinheiro_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_dinheiro_4.Enabled = False
        Me.fr_dinheiro_4.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_dinheiro_4.ForeColor = System.Drawing.Color.Goldenrod
        Me.fr_dinheiro_4.Location = New System.Drawing.Point(283, 22)
        Me.fr_dinheiro_4.Name = "fr_dinheiro_4"
        Me.fr_dinheiro_4.Size = New System.Drawing.Size(134, 26)
        Me.fr_dinheiro_4.TabIndex = 0
        Me.fr_dinheiro_4.Text = "0,00"
        Me.fr_dinheiro_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(283, 1)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(134, 18)
        Me.Label73.TabIndex = 67
        Me.Label73.Text = "Valor a Pagar R$"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(0, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(201, 30)
        Me.Label5.TabIndex = 10124
        Me.Label5.Text = "Tipo de pagamento     :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Btn_Imprimir)
        Me.Panel4.Controls.Add(Me.Panel11)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.btn_fechar)
        Me.Panel4.Location = New System.Drawing.Point(3, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(679, 198)
        Me.Panel4.TabIndex = 10142
        '
        'Btn_Imprimir
        '
        Me.Btn_Imprimir.BackColor = System.Drawing.Color.White
        Me.Btn_Imprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Imprimir.Enabled = False
        Me.Btn_Imprimir.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Imprimir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Imprimir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_Imprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Imprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Imprimir.ForeColor = System.Drawing.Color.Black
        Me.Btn_Imprimir.Image = CType(resources.GetObject("Btn_Imprimir.Image"), System.Drawing.Image)
        Me.Btn_Imprimir.Location = New System.Drawing.Point(620, 145)
        Me.Btn_Imprimir.Name = "Btn_Imprimir"
        Me.Btn_Imprimir.Size = New System.Drawing.Size(52, 40)
        Me.Btn_Imprimir.TabIndex = 10143
        Me.Btn_Imprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_Imprimir.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.fr_tot_ger_4)
        Me.Panel11.Controls.Add(Me.Label34)
        Me.Panel11.Location = New System.Drawing.Point(5, 47)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(223, 40)
        Me.Panel11.TabIndex = 10141
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(1, 5)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(128, 26)
        Me.Label34.TabIndex = 10074
        Me.Label34.Text = "Dívida     R$ :"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.fr_troco)
        Me.Panel9.Controls.Add(Me.lbl_troco)
        Me.Panel9.Location = New System.Drawing.Point(5, 147)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(452, 40)
        Me.Panel9.TabIndex = 10139
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.PictureBox2)
        Me.Panel7.Controls.Add(Me.PictureBox3)
        Me.Panel7.Controls.Add(Me.TxtValorCartaoCobrado)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.Txt_desc)
        Me.Panel7.Controls.Add(Me.Label6)
        Me.Panel7.Controls.Add(Me.fr_devolvidas_6)
        Me.Panel7.Controls.Add(Me.PictureBox12)
        Me.Panel7.Controls.Add(Me.fr_dinheiro_4)
        Me.Panel7.Controls.Add(Me.Label73)
        Me.Panel7.Location = New System.Drawing.Point(4, 91)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(668, 53)
        Me.Panel7.TabIndex = 1
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(236, 11)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10198
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(69, 12)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 10197
        Me.PictureBox3.TabStop = False
        '
        'TxtValorCartaoCobrado
        '
        Me.TxtValorCartaoCobrado.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtValorCartaoCobrado.Enabled = False
        Me.TxtValorCartaoCobrado.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorCartaoCobrado.Location = New System.Drawing.Point(113, 21)
        Me.TxtValorCartaoCobrado.Name = "TxtValorCartaoCobrado"
        Me.TxtValorCartaoCobrado.Size = New System.Drawing.Size(109, 25)
        Me.TxtValorCartaoCobrado.TabIndex = 2
        Me.TxtValorCartaoCobrado.Text = "0,00"
        Me.TxtValorCartaoCobrado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(108, -1)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(113, 16)
        Me.Label14.TabIndex = 67
        Me.Label14.Text = "Valor Cobrado"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(531, 7)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(41, 37)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 10096
        Me.PictureBox12.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.CbxPagoFech)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Location = New System.Drawing.Point(232, 47)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(440, 40)
        Me.Panel6.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Lbl_tipo_despesa)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(675, 45)
        Me.Panel5.TabIndex = 10135
        '
        'Lbl_tipo_despesa
        '
        Me.Lbl_tipo_despesa.BackColor = System.Drawing.Color.IndianRed
        Me.Lbl_tipo_despesa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_tipo_despesa.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_tipo_despesa.ForeColor = System.Drawing.Color.White
        Me.Lbl_tipo_despesa.Location = New System.Drawing.Point(5, 5)
        Me.Lbl_tipo_despesa.Name = "Lbl_tipo_despesa"
        Me.Lbl_tipo_despesa.Size = New System.Drawing.Size(660, 32)
        Me.Lbl_tipo_despesa.TabIndex = 2
        Me.Lbl_tipo_despesa.Text = "FECHAMENTO"
        Me.Lbl_tipo_despesa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.Chk_Todos_Caixa)
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.Btn_torneios)
        Me.Panel8.Controls.Add(Me.Btn_incluir_torneio)
        Me.Panel8.Controls.Add(Me.Btn_Cliente)
        Me.Panel8.Controls.Add(Me.Btn_Bar)
        Me.Panel8.Controls.Add(Me.Btn_Vincular_cartao)
        Me.Panel8.Controls.Add(Me.Btn_Fichas)
        Me.Panel8.Controls.Add(Me.Btn_ranking)
        Me.Panel8.Location = New System.Drawing.Point(47, 2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(680, 51)
        Me.Panel8.TabIndex = 10183
        '
        'Chk_Todos_Caixa
        '
        Me.Chk_Todos_Caixa.AutoSize = True
        Me.Chk_Todos_Caixa.Font = New System.Drawing.Font("Franklin Gothic Heavy", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Todos_Caixa.ForeColor = System.Drawing.Color.Black
        Me.Chk_Todos_Caixa.Location = New System.Drawing.Point(110, 8)
        Me.Chk_Todos_Caixa.Name = "Chk_Todos_Caixa"
        Me.Chk_Todos_Caixa.Size = New System.Drawing.Size(211, 34)
        Me.Chk_Todos_Caixa.TabIndex = 10181
        Me.Chk_Todos_Caixa.Text = "Todos os caixas"
        Me.Chk_Todos_Caixa.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Impact", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(0, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(129, 41)
        Me.Label8.TabIndex = 10180
        Me.Label8.Text = "DÍVIDA"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Btn_torneios.Location = New System.Drawing.Point(625, 3)
        Me.Btn_torneios.Name = "Btn_torneios"
        Me.Btn_torneios.Size = New System.Drawing.Size(48, 43)
        Me.Btn_torneios.TabIndex = 10179
        Me.Btn_torneios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_torneios.UseVisualStyleBackColor = False
        '
        'Btn_incluir_torneio
        '
        Me.Btn_incluir_torneio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_incluir_torneio.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_incluir_torneio.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_incluir_torneio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_incluir_torneio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_incluir_torneio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_incluir_torneio.Image = CType(resources.GetObject("Btn_incluir_torneio.Image"), System.Drawing.Image)
        Me.Btn_incluir_torneio.Location = New System.Drawing.Point(575, 3)
        Me.Btn_incluir_torneio.Name = "Btn_incluir_torneio"
        Me.Btn_incluir_torneio.Size = New System.Drawing.Size(48, 43)
        Me.Btn_incluir_torneio.TabIndex = 10178
        Me.Btn_incluir_torneio.UseVisualStyleBackColor = True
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
        Me.Btn_Cliente.Location = New System.Drawing.Point(325, 3)
        Me.Btn_Cliente.Name = "Btn_Cliente"
        Me.Btn_Cliente.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cliente.TabIndex = 10137
        Me.Btn_Cliente.UseVisualStyleBackColor = True
        '
        'Btn_Bar
        '
        Me.Btn_Bar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Bar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Bar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Bar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Bar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Bar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Bar.Image = CType(resources.GetObject("Btn_Bar.Image"), System.Drawing.Image)
        Me.Btn_Bar.Location = New System.Drawing.Point(475, 3)
        Me.Btn_Bar.Name = "Btn_Bar"
        Me.Btn_Bar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Bar.TabIndex = 10133
        Me.Btn_Bar.UseVisualStyleBackColor = True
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
        Me.Btn_Vincular_cartao.Location = New System.Drawing.Point(425, 3)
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
        Me.Btn_Fichas.Location = New System.Drawing.Point(525, 3)
        Me.Btn_Fichas.Name = "Btn_Fichas"
        Me.Btn_Fichas.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Fichas.TabIndex = 10135
        Me.Btn_Fichas.UseVisualStyleBackColor = True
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
        Me.Btn_ranking.Location = New System.Drawing.Point(375, 3)
        Me.Btn_ranking.Name = "Btn_ranking"
        Me.Btn_ranking.Size = New System.Drawing.Size(48, 43)
        Me.Btn_ranking.TabIndex = 10177
        Me.Btn_ranking.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_ranking.UseVisualStyleBackColor = False
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.DgvListadoVale)
        Me.Panel10.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel10.Location = New System.Drawing.Point(48, 311)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(361, 187)
        Me.Panel10.TabIndex = 10184
        '
        'DgvListadoVale
        '
        Me.DgvListadoVale.AllowDrop = True
        Me.DgvListadoVale.AllowUserToAddRows = False
        Me.DgvListadoVale.AllowUserToDeleteRows = False
        Me.DgvListadoVale.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvListadoVale.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvListadoVale.BackgroundColor = System.Drawing.Color.White
        Me.DgvListadoVale.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvListadoVale.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.Moccasin
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.Desktop
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgvListadoVale.DefaultCellStyle = DataGridViewCellStyle11
        Me.DgvListadoVale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvListadoVale.GridColor = System.Drawing.Color.Black
        Me.DgvListadoVale.Location = New System.Drawing.Point(0, 0)
        Me.DgvListadoVale.Name = "DgvListadoVale"
        Me.DgvListadoVale.ReadOnly = True
        Me.DgvListadoVale.RowHeadersVisible = False
        Me.DgvListadoVale.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvListadoVale.Size = New System.Drawing.Size(357, 183)
        Me.DgvListadoVale.TabIndex = 10069
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(136, 32)
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImprimirToolStripMenuItem.Image = CType(resources.GetObject("ImprimirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(135, 28)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        '
        'Panel12
        '
        Me.Panel12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel12.BackColor = System.Drawing.Color.Moccasin
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label1)
        Me.Panel12.Location = New System.Drawing.Point(4, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(40, 495)
        Me.Panel12.TabIndex = 10185
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 484)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "VALES"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel17.BackColor = System.Drawing.Color.Moccasin
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel17.Controls.Add(Me.Btn_limpa_cbo_clientes)
        Me.Panel17.Controls.Add(Me.Cbo_clientes)
        Me.Panel17.Location = New System.Drawing.Point(46, 96)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(366, 41)
        Me.Panel17.TabIndex = 101579
        '
        'Btn_limpa_cbo_clientes
        '
        Me.Btn_limpa_cbo_clientes.BackColor = System.Drawing.Color.Transparent
        Me.Btn_limpa_cbo_clientes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_limpa_cbo_clientes.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_limpa_cbo_clientes.FlatAppearance.BorderSize = 3
        Me.Btn_limpa_cbo_clientes.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_limpa_cbo_clientes.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_limpa_cbo_clientes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_limpa_cbo_clientes.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_limpa_cbo_clientes.Location = New System.Drawing.Point(572, 4)
        Me.Btn_limpa_cbo_clientes.Name = "Btn_limpa_cbo_clientes"
        Me.Btn_limpa_cbo_clientes.Size = New System.Drawing.Size(31, 32)
        Me.Btn_limpa_cbo_clientes.TabIndex = 10107
        Me.Btn_limpa_cbo_clientes.UseVisualStyleBackColor = False
        '
        'Cbo_clientes
        '
        Me.Cbo_clientes.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbo_clientes.FormattingEnabled = True
        Me.Cbo_clientes.Items.AddRange(New Object() {""})
        Me.Cbo_clientes.Location = New System.Drawing.Point(3, 5)
        Me.Cbo_clientes.Name = "Cbo_clientes"
        Me.Cbo_clientes.Size = New System.Drawing.Size(356, 29)
        Me.Cbo_clientes.TabIndex = 10103
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Impact", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Moccasin
        Me.Label3.Location = New System.Drawing.Point(41, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 32)
        Me.Label3.TabIndex = 10101
        Me.Label3.Text = "Cliente"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel13
        '
        Me.Panel13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel13.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel13.Controls.Add(Me.txtTotalVale)
        Me.Panel13.Controls.Add(Me.Label4)
        Me.Panel13.Location = New System.Drawing.Point(46, 142)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(363, 40)
        Me.Panel13.TabIndex = 101581
        '
        'txtTotalVale
        '
        Me.txtTotalVale.BackColor = System.Drawing.Color.Moccasin
        Me.txtTotalVale.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtTotalVale.ForeColor = System.Drawing.Color.Black
        Me.txtTotalVale.Location = New System.Drawing.Point(227, 4)
        Me.txtTotalVale.Name = "txtTotalVale"
        Me.txtTotalVale.ReadOnly = True
        Me.txtTotalVale.Size = New System.Drawing.Size(129, 29)
        Me.txtTotalVale.TabIndex = 10126
        Me.txtTotalVale.Text = "0,00"
        Me.txtTotalVale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Moccasin
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(218, 29)
        Me.Label4.TabIndex = 10074
        Me.Label4.Text = "Dívida  :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Controls.Add(Me.btnFechamentoVale)
        Me.Panel14.Controls.Add(Me.CbTipo_FechamentoVale)
        Me.Panel14.Controls.Add(Me.Label7)
        Me.Panel14.Location = New System.Drawing.Point(6, 29)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(347, 75)
        Me.Panel14.TabIndex = 101580
        '
        'btnFechamentoVale
        '
        Me.btnFechamentoVale.BackColor = System.Drawing.Color.LightCoral
        Me.btnFechamentoVale.Enabled = False
        Me.btnFechamentoVale.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnFechamentoVale.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnFechamentoVale.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnFechamentoVale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFechamentoVale.Image = CType(resources.GetObject("btnFechamentoVale.Image"), System.Drawing.Image)
        Me.btnFechamentoVale.Location = New System.Drawing.Point(297, 28)
        Me.btnFechamentoVale.Name = "btnFechamentoVale"
        Me.btnFechamentoVale.Size = New System.Drawing.Size(43, 40)
        Me.btnFechamentoVale.TabIndex = 101581
        Me.btnFechamentoVale.UseVisualStyleBackColor = False
        '
        'CbTipo_FechamentoVale
        '
        Me.CbTipo_FechamentoVale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbTipo_FechamentoVale.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbTipo_FechamentoVale.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CbTipo_FechamentoVale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipo_FechamentoVale.Enabled = False
        Me.CbTipo_FechamentoVale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbTipo_FechamentoVale.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.CbTipo_FechamentoVale.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CbTipo_FechamentoVale.FormattingEnabled = True
        Me.CbTipo_FechamentoVale.Items.AddRange(New Object() {"", "Dinheiro", "Cartão"})
        Me.CbTipo_FechamentoVale.Location = New System.Drawing.Point(3, 36)
        Me.CbTipo_FechamentoVale.Name = "CbTipo_FechamentoVale"
        Me.CbTipo_FechamentoVale.Size = New System.Drawing.Size(288, 32)
        Me.CbTipo_FechamentoVale.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Moccasin
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(288, 30)
        Me.Label7.TabIndex = 10124
        Me.Label7.Text = "Tipo de pagamento"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel15
        '
        Me.Panel15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel15.BackColor = System.Drawing.Color.Moccasin
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel15.Controls.Add(Me.Label10)
        Me.Panel15.Location = New System.Drawing.Point(45, 3)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(369, 51)
        Me.Panel15.TabIndex = 101583
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Impact", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(129, 41)
        Me.Label10.TabIndex = 10180
        Me.Label10.Text = "VALE (S)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btAtualizarClientesVale
        '
        Me.btAtualizarClientesVale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btAtualizarClientesVale.BackColor = System.Drawing.Color.Moccasin
        Me.btAtualizarClientesVale.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btAtualizarClientesVale.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btAtualizarClientesVale.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btAtualizarClientesVale.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btAtualizarClientesVale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAtualizarClientesVale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAtualizarClientesVale.ForeColor = System.Drawing.Color.Black
        Me.btAtualizarClientesVale.Image = CType(resources.GetObject("btAtualizarClientesVale.Image"), System.Drawing.Image)
        Me.btAtualizarClientesVale.Location = New System.Drawing.Point(376, 58)
        Me.btAtualizarClientesVale.Name = "btAtualizarClientesVale"
        Me.btAtualizarClientesVale.Size = New System.Drawing.Size(37, 36)
        Me.btAtualizarClientesVale.TabIndex = 101584
        Me.btAtualizarClientesVale.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btAtualizarClientesVale.UseVisualStyleBackColor = False
        '
        'TxtValorFechamentoVale
        '
        Me.TxtValorFechamentoVale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtValorFechamentoVale.BackColor = System.Drawing.Color.LightCoral
        Me.TxtValorFechamentoVale.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtValorFechamentoVale.ForeColor = System.Drawing.Color.Black
        Me.TxtValorFechamentoVale.Location = New System.Drawing.Point(274, 191)
        Me.TxtValorFechamentoVale.Name = "TxtValorFechamentoVale"
        Me.TxtValorFechamentoVale.ReadOnly = True
        Me.TxtValorFechamentoVale.Size = New System.Drawing.Size(129, 29)
        Me.TxtValorFechamentoVale.TabIndex = 10127
        Me.TxtValorFechamentoVale.Text = "0,00"
        Me.TxtValorFechamentoVale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Panel14)
        Me.GroupBox1.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Location = New System.Drawing.Point(50, 196)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(363, 110)
        Me.GroupBox1.TabIndex = 101585
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Valor de fechamento     :"
        '
        'PanelDividaAsss
        '
        Me.PanelDividaAsss.BackColor = System.Drawing.Color.AliceBlue
        Me.PanelDividaAsss.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelDividaAsss.Controls.Add(Me.Panel22)
        Me.PanelDividaAsss.Controls.Add(Me.Label13)
        Me.PanelDividaAsss.Controls.Add(Me.txtAssociadoCliente)
        Me.PanelDividaAsss.Controls.Add(Me.Panel19)
        Me.PanelDividaAsss.Controls.Add(Me.btnFecharAssociado)
        Me.PanelDividaAsss.Controls.Add(Me.Label11)
        Me.PanelDividaAsss.Controls.Add(Me.Panel18)
        Me.PanelDividaAsss.Controls.Add(Me.txtAssociadoDocumento)
        Me.PanelDividaAsss.Location = New System.Drawing.Point(2, 5)
        Me.PanelDividaAsss.Name = "PanelDividaAsss"
        Me.PanelDividaAsss.Size = New System.Drawing.Size(680, 197)
        Me.PanelDividaAsss.TabIndex = 10136
        Me.PanelDividaAsss.Visible = False
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel22.Controls.Add(Me.CbTipo_FechamentoAssoAcSo)
        Me.Panel22.Controls.Add(Me.Label16)
        Me.Panel22.Location = New System.Drawing.Point(11, 143)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(359, 40)
        Me.Panel22.TabIndex = 101581
        '
        'CbTipo_FechamentoAssoAcSo
        '
        Me.CbTipo_FechamentoAssoAcSo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CbTipo_FechamentoAssoAcSo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbTipo_FechamentoAssoAcSo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CbTipo_FechamentoAssoAcSo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbTipo_FechamentoAssoAcSo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbTipo_FechamentoAssoAcSo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.CbTipo_FechamentoAssoAcSo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CbTipo_FechamentoAssoAcSo.FormattingEnabled = True
        Me.CbTipo_FechamentoAssoAcSo.Items.AddRange(New Object() {"", "Dinheiro", "Cartão"})
        Me.CbTipo_FechamentoAssoAcSo.Location = New System.Drawing.Point(185, 3)
        Me.CbTipo_FechamentoAssoAcSo.Name = "CbTipo_FechamentoAssoAcSo"
        Me.CbTipo_FechamentoAssoAcSo.Size = New System.Drawing.Size(167, 32)
        Me.CbTipo_FechamentoAssoAcSo.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Green
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(3, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(179, 30)
        Me.Label16.TabIndex = 10124
        Me.Label16.Text = "Tipo de pagamento :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label13.ForeColor = System.Drawing.Color.Green
        Me.Label13.Location = New System.Drawing.Point(10, 97)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(209, 24)
        Me.Label13.TabIndex = 10145
        Me.Label13.Text = "&Nome do cliente            :"
        '
        'txtAssociadoCliente
        '
        Me.txtAssociadoCliente.BackColor = System.Drawing.Color.Green
        Me.txtAssociadoCliente.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtAssociadoCliente.ForeColor = System.Drawing.Color.White
        Me.txtAssociadoCliente.Location = New System.Drawing.Point(219, 95)
        Me.txtAssociadoCliente.Name = "txtAssociadoCliente"
        Me.txtAssociadoCliente.ReadOnly = True
        Me.txtAssociadoCliente.Size = New System.Drawing.Size(451, 29)
        Me.txtAssociadoCliente.TabIndex = 10144
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel19.Controls.Add(Me.txtValorAssociado)
        Me.Panel19.Controls.Add(Me.Label12)
        Me.Panel19.Location = New System.Drawing.Point(376, 143)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(242, 40)
        Me.Panel19.TabIndex = 10143
        '
        'txtValorAssociado
        '
        Me.txtValorAssociado.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtValorAssociado.Enabled = False
        Me.txtValorAssociado.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtValorAssociado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtValorAssociado.Location = New System.Drawing.Point(124, 4)
        Me.txtValorAssociado.Name = "txtValorAssociado"
        Me.txtValorAssociado.ReadOnly = True
        Me.txtValorAssociado.Size = New System.Drawing.Size(108, 29)
        Me.txtValorAssociado.TabIndex = 10126
        Me.txtValorAssociado.Text = "0,00"
        Me.txtValorAssociado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label12.ForeColor = System.Drawing.Color.Green
        Me.Label12.Location = New System.Drawing.Point(1, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(128, 26)
        Me.Label12.TabIndex = 10074
        Me.Label12.Text = "Divida     R$ :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFecharAssociado
        '
        Me.btnFecharAssociado.BackColor = System.Drawing.Color.White
        Me.btnFecharAssociado.Enabled = False
        Me.btnFecharAssociado.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnFecharAssociado.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnFecharAssociado.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnFecharAssociado.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFecharAssociado.Image = CType(resources.GetObject("btnFecharAssociado.Image"), System.Drawing.Image)
        Me.btnFecharAssociado.Location = New System.Drawing.Point(619, 143)
        Me.btnFecharAssociado.Name = "btnFecharAssociado"
        Me.btnFecharAssociado.Size = New System.Drawing.Size(49, 40)
        Me.btnFecharAssociado.TabIndex = 10142
        Me.btnFecharAssociado.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label11.ForeColor = System.Drawing.Color.Green
        Me.Label11.Location = New System.Drawing.Point(8, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(209, 24)
        Me.Label11.TabIndex = 10137
        Me.Label11.Text = "&DOCUMENTO do cliente :"
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel18.Controls.Add(Me.Label9)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(676, 45)
        Me.Panel18.TabIndex = 10136
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Green
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(5, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(663, 32)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "FECHAMENTO ASSOCIADO"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAssociadoDocumento
        '
        Me.txtAssociadoDocumento.BackColor = System.Drawing.Color.Green
        Me.txtAssociadoDocumento.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtAssociadoDocumento.ForeColor = System.Drawing.Color.White
        Me.txtAssociadoDocumento.Location = New System.Drawing.Point(219, 50)
        Me.txtAssociadoDocumento.Name = "txtAssociadoDocumento"
        Me.txtAssociadoDocumento.ReadOnly = True
        Me.txtAssociadoDocumento.Size = New System.Drawing.Size(451, 29)
        Me.txtAssociadoDocumento.TabIndex = 10070
        '
        'Panel16
        '
        Me.Panel16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel16.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Label15)
        Me.Panel16.Location = New System.Drawing.Point(47, 504)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(1096, 25)
        Me.Panel16.TabIndex = 101586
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
        Me.Label15.Size = New System.Drawing.Size(1084, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelVale
        '
        Me.PanelVale.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelVale.Controls.Add(Me.TxtValorFechamentoVale)
        Me.PanelVale.Controls.Add(Me.GroupBox1)
        Me.PanelVale.Controls.Add(Me.btAtualizarClientesVale)
        Me.PanelVale.Controls.Add(Me.Panel15)
        Me.PanelVale.Controls.Add(Me.Panel13)
        Me.PanelVale.Controls.Add(Me.Panel10)
        Me.PanelVale.Controls.Add(Me.Panel17)
        Me.PanelVale.Controls.Add(Me.Panel12)
        Me.PanelVale.Controls.Add(Me.Label3)
        Me.PanelVale.Location = New System.Drawing.Point(729, 0)
        Me.PanelVale.Name = "PanelVale"
        Me.PanelVale.Size = New System.Drawing.Size(414, 501)
        Me.PanelVale.TabIndex = 101587
        '
        'PanelFechamento
        '
        Me.PanelFechamento.BackColor = System.Drawing.Color.Transparent
        Me.PanelFechamento.Controls.Add(Me.Panel4)
        Me.PanelFechamento.Controls.Add(Me.PanelDividaAsss)
        Me.PanelFechamento.Location = New System.Drawing.Point(44, 118)
        Me.PanelFechamento.Name = "PanelFechamento"
        Me.PanelFechamento.Size = New System.Drawing.Size(681, 207)
        Me.PanelFechamento.TabIndex = 101588
        '
        'PanelFormato5140
        '
        Me.PanelFormato5140.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelFormato5140.Location = New System.Drawing.Point(47, 118)
        Me.PanelFormato5140.Name = "PanelFormato5140"
        Me.PanelFormato5140.Size = New System.Drawing.Size(1096, 383)
        Me.PanelFormato5140.TabIndex = 101589
        Me.PanelFormato5140.Visible = False
        '
        'FrmFechamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1146, 532)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PanelFechamento)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox14)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.PanelListado)
        Me.Controls.Add(Me.PanelVale)
        Me.Controls.Add(Me.PanelFormato5140)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmFechamento"
        Me.Text = ".:Cartões abertos:."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Dgv_fechamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel_documento.ResumeLayout(False)
        Me.Panel_documento.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.PanelListado.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        Me.Panel_Buscar.ResumeLayout(False)
        Me.Panel_Buscar.PerformLayout()
        Me.Panel_titulo.ResumeLayout(False)
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        CType(Me.DgvListadoVale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.PanelDividaAsss.ResumeLayout(False)
        Me.PanelDividaAsss.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.PanelVale.ResumeLayout(False)
        Me.PanelVale.PerformLayout()
        Me.PanelFechamento.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
