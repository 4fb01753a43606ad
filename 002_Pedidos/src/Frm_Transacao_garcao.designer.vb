Partial Class Frm_Transacao_garcao
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Transacao_garcao))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.DgvPedidosAnteriores = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip_deletar_Anterio_pedido = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel_Cliente = New System.Windows.Forms.Panel()
        Me.Txt_total_divida = New System.Windows.Forms.Label()
        Me.Lbl_total_pago = New System.Windows.Forms.Label()
        Me.Lbl_total_consumindo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Btn_limpa_cartao = New System.Windows.Forms.Button()
        Me.Panel_Nome_Cliente = New System.Windows.Forms.Panel()
        Me.Cbo_Nome_Cliente = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel_Cartão = New System.Windows.Forms.Panel()
        Me.Txt_Cartão = New System.Windows.Forms.TextBox()
        Me.Lbl_Cartão = New System.Windows.Forms.Label()
        Me.Lbl_encabe_pedido_anter = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Dgv_Novo_pedidos = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip_deletar_Novo_pedio_itens = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Materials = New System.Windows.Forms.Panel()
        Me.Panel_Subgrupos = New System.Windows.Forms.Panel()
        Me.Lbl_grupos = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Lbl_pedido_novo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Dgvmovimento = New System.Windows.Forms.DataGridView()
        Me.Btn_Salvar_novo_pedido = New System.Windows.Forms.Button()
        Me.Btn_deletar_no_pedido = New System.Windows.Forms.Button()
        Me.BtnDesconectar = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Txt_Qtd_material = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Txt_Venda_material = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Lbl_total_venda_material = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Btn_confirma_material = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Lbl_Total_Novo_pedido = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Btn_Close = New System.Windows.Forms.Button()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Lbl_Encabe = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.PrintVendasBar = New System.Drawing.Printing.PrintDocument()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblQtdRegistro = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LblQtdRegistroPedAnteriores = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.LblQtdPedidoAtual = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CboGarcom = New System.Windows.Forms.ComboBox()
        Me.Panel9.SuspendLayout()
        CType(Me.DgvPedidosAnteriores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_deletar_Anterio_pedido.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Cliente.SuspendLayout()
        Me.Panel_Nome_Cliente.SuspendLayout()
        Me.Panel_Cartão.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.Dgv_Novo_pedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_deletar_Novo_pedio_itens.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Dgvmovimento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel16.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Impact", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(38, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 29)
        Me.Label1.TabIndex = 10128
        Me.Label1.Text = "Garçom :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel9.BackgroundImage = CType(resources.GetObject("Panel9.BackgroundImage"), System.Drawing.Image)
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.DgvPedidosAnteriores)
        Me.Panel9.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel9.Location = New System.Drawing.Point(580, 243)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(350, 170)
        Me.Panel9.TabIndex = 7
        '
        'DgvPedidosAnteriores
        '
        Me.DgvPedidosAnteriores.AllowDrop = True
        Me.DgvPedidosAnteriores.AllowUserToAddRows = False
        Me.DgvPedidosAnteriores.AllowUserToDeleteRows = False
        Me.DgvPedidosAnteriores.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvPedidosAnteriores.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvPedidosAnteriores.BackgroundColor = System.Drawing.Color.White
        Me.DgvPedidosAnteriores.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DgvPedidosAnteriores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPedidosAnteriores.ContextMenuStrip = Me.ContextMenuStrip_deletar_Anterio_pedido
        Me.DgvPedidosAnteriores.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvPedidosAnteriores.GridColor = System.Drawing.Color.Black
        Me.DgvPedidosAnteriores.Location = New System.Drawing.Point(0, 0)
        Me.DgvPedidosAnteriores.MultiSelect = False
        Me.DgvPedidosAnteriores.Name = "DgvPedidosAnteriores"
        Me.DgvPedidosAnteriores.ReadOnly = True
        Me.DgvPedidosAnteriores.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DgvPedidosAnteriores.RowHeadersVisible = False
        Me.DgvPedidosAnteriores.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvPedidosAnteriores.Size = New System.Drawing.Size(348, 168)
        Me.DgvPedidosAnteriores.TabIndex = 10037
        '
        'ContextMenuStrip_deletar_Anterio_pedido
        '
        Me.ContextMenuStrip_deletar_Anterio_pedido.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip_deletar_Anterio_pedido.Name = "ContextMenuStrip_deletar_Novo_pedio_itens"
        Me.ContextMenuStrip_deletar_Anterio_pedido.Size = New System.Drawing.Size(127, 30)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(126, 26)
        Me.ToolStripMenuItem1.Text = "Deletar"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(3, 58)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(39, 50)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 10126
        Me.PictureBox4.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 5)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(39, 51)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10118
        Me.PictureBox2.TabStop = False
        '
        'Panel_Cliente
        '
        Me.Panel_Cliente.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Cliente.BackgroundImage = CType(resources.GetObject("Panel_Cliente.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Cliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Cliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Cliente.Controls.Add(Me.Txt_total_divida)
        Me.Panel_Cliente.Controls.Add(Me.Lbl_total_pago)
        Me.Panel_Cliente.Controls.Add(Me.Lbl_total_consumindo)
        Me.Panel_Cliente.Controls.Add(Me.Label9)
        Me.Panel_Cliente.Controls.Add(Me.Label10)
        Me.Panel_Cliente.Controls.Add(Me.Label11)
        Me.Panel_Cliente.Controls.Add(Me.Btn_limpa_cartao)
        Me.Panel_Cliente.Controls.Add(Me.Panel_Nome_Cliente)
        Me.Panel_Cliente.Controls.Add(Me.Panel_Cartão)
        Me.Panel_Cliente.Location = New System.Drawing.Point(48, 53)
        Me.Panel_Cliente.Name = "Panel_Cliente"
        Me.Panel_Cliente.Size = New System.Drawing.Size(527, 97)
        Me.Panel_Cliente.TabIndex = 3
        '
        'Txt_total_divida
        '
        Me.Txt_total_divida.BackColor = System.Drawing.Color.White
        Me.Txt_total_divida.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_total_divida.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Txt_total_divida.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_total_divida.ForeColor = System.Drawing.Color.Black
        Me.Txt_total_divida.Location = New System.Drawing.Point(387, 140)
        Me.Txt_total_divida.Name = "Txt_total_divida"
        Me.Txt_total_divida.Size = New System.Drawing.Size(116, 24)
        Me.Txt_total_divida.TabIndex = 10148
        Me.Txt_total_divida.Text = "0.00"
        Me.Txt_total_divida.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Txt_total_divida.Visible = False
        '
        'Lbl_total_pago
        '
        Me.Lbl_total_pago.BackColor = System.Drawing.Color.White
        Me.Lbl_total_pago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_total_pago.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_total_pago.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_total_pago.ForeColor = System.Drawing.Color.Black
        Me.Lbl_total_pago.Location = New System.Drawing.Point(252, 140)
        Me.Lbl_total_pago.Name = "Lbl_total_pago"
        Me.Lbl_total_pago.Size = New System.Drawing.Size(113, 24)
        Me.Lbl_total_pago.TabIndex = 10147
        Me.Lbl_total_pago.Text = "0.00"
        Me.Lbl_total_pago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_total_pago.Visible = False
        '
        'Lbl_total_consumindo
        '
        Me.Lbl_total_consumindo.BackColor = System.Drawing.Color.White
        Me.Lbl_total_consumindo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_total_consumindo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_total_consumindo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_total_consumindo.ForeColor = System.Drawing.Color.Black
        Me.Lbl_total_consumindo.Location = New System.Drawing.Point(74, 133)
        Me.Lbl_total_consumindo.Name = "Lbl_total_consumindo"
        Me.Lbl_total_consumindo.Size = New System.Drawing.Size(167, 24)
        Me.Lbl_total_consumindo.TabIndex = 10146
        Me.Lbl_total_consumindo.Text = "0.00"
        Me.Lbl_total_consumindo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(74, 113)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(167, 24)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Total consumindo"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(252, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 24)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Total pago"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(387, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(116, 24)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Total divida"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label11.Visible = False
        '
        'Btn_limpa_cartao
        '
        Me.Btn_limpa_cartao.BackColor = System.Drawing.Color.White
        Me.Btn_limpa_cartao.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_limpa_cartao.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Btn_limpa_cartao.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_limpa_cartao.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_limpa_cartao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_limpa_cartao.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_limpa_cartao.ForeColor = System.Drawing.Color.Red
        Me.Btn_limpa_cartao.Image = CType(resources.GetObject("Btn_limpa_cartao.Image"), System.Drawing.Image)
        Me.Btn_limpa_cartao.Location = New System.Drawing.Point(468, 3)
        Me.Btn_limpa_cartao.Name = "Btn_limpa_cartao"
        Me.Btn_limpa_cartao.Size = New System.Drawing.Size(52, 42)
        Me.Btn_limpa_cartao.TabIndex = 2
        Me.Btn_limpa_cartao.UseVisualStyleBackColor = False
        '
        'Panel_Nome_Cliente
        '
        Me.Panel_Nome_Cliente.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Nome_Cliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Nome_Cliente.Controls.Add(Me.Cbo_Nome_Cliente)
        Me.Panel_Nome_Cliente.Controls.Add(Me.Label12)
        Me.Panel_Nome_Cliente.Location = New System.Drawing.Point(4, 51)
        Me.Panel_Nome_Cliente.Name = "Panel_Nome_Cliente"
        Me.Panel_Nome_Cliente.Size = New System.Drawing.Size(518, 40)
        Me.Panel_Nome_Cliente.TabIndex = 1
        '
        'Cbo_Nome_Cliente
        '
        Me.Cbo_Nome_Cliente.BackColor = System.Drawing.Color.White
        Me.Cbo_Nome_Cliente.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbo_Nome_Cliente.FormattingEnabled = True
        Me.Cbo_Nome_Cliente.Location = New System.Drawing.Point(111, 5)
        Me.Cbo_Nome_Cliente.Name = "Cbo_Nome_Cliente"
        Me.Cbo_Nome_Cliente.Size = New System.Drawing.Size(402, 29)
        Me.Cbo_Nome_Cliente.TabIndex = 10064
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label12.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(119, 38)
        Me.Label12.TabIndex = 10065
        Me.Label12.Text = "Cliente      :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Cartão
        '
        Me.Panel_Cartão.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Cartão.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Cartão.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Cartão.Controls.Add(Me.Txt_Cartão)
        Me.Panel_Cartão.Controls.Add(Me.Lbl_Cartão)
        Me.Panel_Cartão.Location = New System.Drawing.Point(4, 5)
        Me.Panel_Cartão.Name = "Panel_Cartão"
        Me.Panel_Cartão.Size = New System.Drawing.Size(237, 40)
        Me.Panel_Cartão.TabIndex = 0
        '
        'Txt_Cartão
        '
        Me.Txt_Cartão.BackColor = System.Drawing.Color.White
        Me.Txt_Cartão.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Cartão.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Cartão.Location = New System.Drawing.Point(111, 5)
        Me.Txt_Cartão.Name = "Txt_Cartão"
        Me.Txt_Cartão.Size = New System.Drawing.Size(121, 29)
        Me.Txt_Cartão.TabIndex = 0
        Me.Txt_Cartão.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Cartão
        '
        Me.Lbl_Cartão.Dock = System.Windows.Forms.DockStyle.Left
        Me.Lbl_Cartão.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Cartão.ForeColor = System.Drawing.Color.White
        Me.Lbl_Cartão.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Cartão.Name = "Lbl_Cartão"
        Me.Lbl_Cartão.Size = New System.Drawing.Size(119, 38)
        Me.Lbl_Cartão.TabIndex = 1
        Me.Lbl_Cartão.Text = "Cartão       :"
        Me.Lbl_Cartão.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_encabe_pedido_anter
        '
        Me.Lbl_encabe_pedido_anter.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_encabe_pedido_anter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_encabe_pedido_anter.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!)
        Me.Lbl_encabe_pedido_anter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_encabe_pedido_anter.Location = New System.Drawing.Point(636, 177)
        Me.Lbl_encabe_pedido_anter.Name = "Lbl_encabe_pedido_anter"
        Me.Lbl_encabe_pedido_anter.Size = New System.Drawing.Size(237, 41)
        Me.Lbl_encabe_pedido_anter.TabIndex = 0
        Me.Lbl_encabe_pedido_anter.Text = "Pedidos anteriores"
        Me.Lbl_encabe_pedido_anter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.BackgroundImage = CType(resources.GetObject("Panel7.BackgroundImage"), System.Drawing.Image)
        Me.Panel7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Dgv_Novo_pedidos)
        Me.Panel7.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.Location = New System.Drawing.Point(580, 495)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(350, 160)
        Me.Panel7.TabIndex = 40
        '
        'Dgv_Novo_pedidos
        '
        Me.Dgv_Novo_pedidos.AllowDrop = True
        Me.Dgv_Novo_pedidos.AllowUserToAddRows = False
        Me.Dgv_Novo_pedidos.AllowUserToDeleteRows = False
        Me.Dgv_Novo_pedidos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Dgv_Novo_pedidos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Dgv_Novo_pedidos.BackgroundColor = System.Drawing.Color.White
        Me.Dgv_Novo_pedidos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_Novo_pedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Novo_pedidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.Dgv_Novo_pedidos.ContextMenuStrip = Me.ContextMenuStrip_deletar_Novo_pedio_itens
        Me.Dgv_Novo_pedidos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv_Novo_pedidos.GridColor = System.Drawing.Color.Black
        Me.Dgv_Novo_pedidos.Location = New System.Drawing.Point(0, 0)
        Me.Dgv_Novo_pedidos.MultiSelect = False
        Me.Dgv_Novo_pedidos.Name = "Dgv_Novo_pedidos"
        Me.Dgv_Novo_pedidos.ReadOnly = True
        Me.Dgv_Novo_pedidos.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_Novo_pedidos.RowHeadersVisible = False
        Me.Dgv_Novo_pedidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_Novo_pedidos.Size = New System.Drawing.Size(348, 158)
        Me.Dgv_Novo_pedidos.TabIndex = 10038
        '
        'Column1
        '
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "Codigo"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        Me.Column1.Width = 62
        '
        'Column2
        '
        Me.Column2.HeaderText = "Produto(s)"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 94
        '
        'Column3
        '
        Me.Column3.HeaderText = "Qtd."
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "Preço R$"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 87
        '
        'Column5
        '
        Me.Column5.HeaderText = "Total R$"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 82
        '
        'ContextMenuStrip_deletar_Novo_pedio_itens
        '
        Me.ContextMenuStrip_deletar_Novo_pedio_itens.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip_deletar_Novo_pedio_itens.Name = "ContextMenuStrip_deletar_Novo_pedio_itens"
        Me.ContextMenuStrip_deletar_Novo_pedio_itens.Size = New System.Drawing.Size(127, 30)
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(126, 26)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'Panel_Materials
        '
        Me.Panel_Materials.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Materials.AutoScroll = True
        Me.Panel_Materials.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Materials.BackgroundImage = CType(resources.GetObject("Panel_Materials.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Materials.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Materials.Location = New System.Drawing.Point(3, 42)
        Me.Panel_Materials.Name = "Panel_Materials"
        Me.Panel_Materials.Size = New System.Drawing.Size(329, 306)
        Me.Panel_Materials.TabIndex = 0
        '
        'Panel_Subgrupos
        '
        Me.Panel_Subgrupos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Subgrupos.AutoScroll = True
        Me.Panel_Subgrupos.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Subgrupos.BackgroundImage = CType(resources.GetObject("Panel_Subgrupos.BackgroundImage"), System.Drawing.Image)
        Me.Panel_Subgrupos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Subgrupos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Subgrupos.Location = New System.Drawing.Point(3, 42)
        Me.Panel_Subgrupos.Name = "Panel_Subgrupos"
        Me.Panel_Subgrupos.Size = New System.Drawing.Size(329, 119)
        Me.Panel_Subgrupos.TabIndex = 0
        '
        'Lbl_grupos
        '
        Me.Lbl_grupos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_grupos.AutoScroll = True
        Me.Lbl_grupos.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_grupos.BackgroundImage = CType(resources.GetObject("Lbl_grupos.BackgroundImage"), System.Drawing.Image)
        Me.Lbl_grupos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Lbl_grupos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_grupos.Location = New System.Drawing.Point(3, 45)
        Me.Lbl_grupos.Name = "Lbl_grupos"
        Me.Lbl_grupos.Size = New System.Drawing.Size(685, 119)
        Me.Lbl_grupos.TabIndex = 0
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(582, 455)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(55, 40)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 10093
        Me.PictureBox3.TabStop = False
        '
        'Lbl_pedido_novo
        '
        Me.Lbl_pedido_novo.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_pedido_novo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_pedido_novo.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_pedido_novo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lbl_pedido_novo.Location = New System.Drawing.Point(580, 452)
        Me.Lbl_pedido_novo.Name = "Lbl_pedido_novo"
        Me.Lbl_pedido_novo.Size = New System.Drawing.Size(293, 42)
        Me.Lbl_pedido_novo.TabIndex = 0
        Me.Lbl_pedido_novo.Text = "Novo pedido"
        Me.Lbl_pedido_novo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Dgvmovimento)
        Me.Panel1.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(48, 175)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(527, 525)
        Me.Panel1.TabIndex = 4
        '
        'Dgvmovimento
        '
        Me.Dgvmovimento.AllowDrop = True
        Me.Dgvmovimento.AllowUserToAddRows = False
        Me.Dgvmovimento.AllowUserToDeleteRows = False
        Me.Dgvmovimento.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.Dgvmovimento.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.Dgvmovimento.BackgroundColor = System.Drawing.Color.White
        Me.Dgvmovimento.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgvmovimento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgvmovimento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgvmovimento.GridColor = System.Drawing.Color.Black
        Me.Dgvmovimento.Location = New System.Drawing.Point(0, 0)
        Me.Dgvmovimento.MultiSelect = False
        Me.Dgvmovimento.Name = "Dgvmovimento"
        Me.Dgvmovimento.ReadOnly = True
        Me.Dgvmovimento.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgvmovimento.RowHeadersVisible = False
        Me.Dgvmovimento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgvmovimento.Size = New System.Drawing.Size(525, 523)
        Me.Dgvmovimento.TabIndex = 0
        '
        'Btn_Salvar_novo_pedido
        '
        Me.Btn_Salvar_novo_pedido.BackColor = System.Drawing.Color.White
        Me.Btn_Salvar_novo_pedido.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Salvar_novo_pedido.Enabled = False
        Me.Btn_Salvar_novo_pedido.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Salvar_novo_pedido.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Salvar_novo_pedido.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Salvar_novo_pedido.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Salvar_novo_pedido.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Salvar_novo_pedido.ForeColor = System.Drawing.Color.Red
        Me.Btn_Salvar_novo_pedido.Image = CType(resources.GetObject("Btn_Salvar_novo_pedido.Image"), System.Drawing.Image)
        Me.Btn_Salvar_novo_pedido.Location = New System.Drawing.Point(821, 452)
        Me.Btn_Salvar_novo_pedido.Name = "Btn_Salvar_novo_pedido"
        Me.Btn_Salvar_novo_pedido.Size = New System.Drawing.Size(52, 42)
        Me.Btn_Salvar_novo_pedido.TabIndex = 8
        Me.Btn_Salvar_novo_pedido.UseVisualStyleBackColor = False
        '
        'Btn_deletar_no_pedido
        '
        Me.Btn_deletar_no_pedido.BackColor = System.Drawing.Color.White
        Me.Btn_deletar_no_pedido.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_deletar_no_pedido.Enabled = False
        Me.Btn_deletar_no_pedido.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_deletar_no_pedido.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_deletar_no_pedido.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_deletar_no_pedido.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_deletar_no_pedido.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_deletar_no_pedido.ForeColor = System.Drawing.Color.Red
        Me.Btn_deletar_no_pedido.Image = CType(resources.GetObject("Btn_deletar_no_pedido.Image"), System.Drawing.Image)
        Me.Btn_deletar_no_pedido.Location = New System.Drawing.Point(877, 452)
        Me.Btn_deletar_no_pedido.Name = "Btn_deletar_no_pedido"
        Me.Btn_deletar_no_pedido.Size = New System.Drawing.Size(52, 43)
        Me.Btn_deletar_no_pedido.TabIndex = 9
        Me.Btn_deletar_no_pedido.UseVisualStyleBackColor = False
        '
        'BtnDesconectar
        '
        Me.BtnDesconectar.BackColor = System.Drawing.Color.White
        Me.BtnDesconectar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnDesconectar.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.BtnDesconectar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnDesconectar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnDesconectar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDesconectar.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDesconectar.ForeColor = System.Drawing.Color.Red
        Me.BtnDesconectar.Image = CType(resources.GetObject("BtnDesconectar.Image"), System.Drawing.Image)
        Me.BtnDesconectar.Location = New System.Drawing.Point(465, 4)
        Me.BtnDesconectar.Name = "BtnDesconectar"
        Me.BtnDesconectar.Size = New System.Drawing.Size(52, 42)
        Me.BtnDesconectar.TabIndex = 1
        Me.BtnDesconectar.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Lbl_grupos)
        Me.Panel4.Location = New System.Drawing.Point(580, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(691, 168)
        Me.Panel4.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Impact", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(685, 40)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "                                             GRUPO(S)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.AutoScroll = True
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.Panel_Subgrupos)
        Me.Panel5.Location = New System.Drawing.Point(936, 178)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(335, 165)
        Me.Panel5.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Impact", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(329, 37)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "SUBGRUPO(S)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Impact", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(3, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(327, 37)
        Me.Label4.TabIndex = 10133
        Me.Label4.Text = "MATERIAS"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.BackgroundImage = CType(resources.GetObject("Panel6.BackgroundImage"), System.Drawing.Image)
        Me.Panel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Txt_Qtd_material)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Location = New System.Drawing.Point(935, 618)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(154, 40)
        Me.Panel6.TabIndex = 10137
        Me.Panel6.Visible = False
        '
        'Txt_Qtd_material
        '
        Me.Txt_Qtd_material.BackColor = System.Drawing.Color.White
        Me.Txt_Qtd_material.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Qtd_material.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Qtd_material.Location = New System.Drawing.Point(56, 5)
        Me.Txt_Qtd_material.Name = "Txt_Qtd_material"
        Me.Txt_Qtd_material.Size = New System.Drawing.Size(92, 29)
        Me.Txt_Qtd_material.TabIndex = 1
        Me.Txt_Qtd_material.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 38)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Qtd.  :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.Transparent
        Me.Panel10.BackgroundImage = CType(resources.GetObject("Panel10.BackgroundImage"), System.Drawing.Image)
        Me.Panel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Txt_Venda_material)
        Me.Panel10.Controls.Add(Me.Label6)
        Me.Panel10.Location = New System.Drawing.Point(1094, 618)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(177, 40)
        Me.Panel10.TabIndex = 10138
        Me.Panel10.Visible = False
        '
        'Txt_Venda_material
        '
        Me.Txt_Venda_material.BackColor = System.Drawing.Color.White
        Me.Txt_Venda_material.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Venda_material.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Venda_material.Location = New System.Drawing.Point(92, 5)
        Me.Txt_Venda_material.Name = "Txt_Venda_material"
        Me.Txt_Venda_material.Size = New System.Drawing.Size(79, 29)
        Me.Txt_Venda_material.TabIndex = 1
        Me.Txt_Venda_material.Text = "0,00"
        Me.Txt_Venda_material.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 38)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Preço R$ :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Lbl_total_venda_material)
        Me.Panel11.Controls.Add(Me.Label7)
        Me.Panel11.Location = New System.Drawing.Point(935, 661)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(228, 38)
        Me.Panel11.TabIndex = 10139
        Me.Panel11.Visible = False
        '
        'Lbl_total_venda_material
        '
        Me.Lbl_total_venda_material.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Lbl_total_venda_material.BackColor = System.Drawing.Color.White
        Me.Lbl_total_venda_material.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_total_venda_material.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_total_venda_material.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_total_venda_material.ForeColor = System.Drawing.Color.Black
        Me.Lbl_total_venda_material.Location = New System.Drawing.Point(81, 6)
        Me.Lbl_total_venda_material.Name = "Lbl_total_venda_material"
        Me.Lbl_total_venda_material.Size = New System.Drawing.Size(141, 24)
        Me.Lbl_total_venda_material.TabIndex = 10148
        Me.Lbl_total_venda_material.Text = "0.00"
        Me.Lbl_total_venda_material.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 36)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Total R$:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_confirma_material
        '
        Me.Btn_confirma_material.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_confirma_material.BackColor = System.Drawing.Color.White
        Me.Btn_confirma_material.BackgroundImage = CType(resources.GetObject("Btn_confirma_material.BackgroundImage"), System.Drawing.Image)
        Me.Btn_confirma_material.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_confirma_material.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_confirma_material.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_confirma_material.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_confirma_material.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_confirma_material.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_confirma_material.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_confirma_material.ForeColor = System.Drawing.Color.Red
        Me.Btn_confirma_material.Image = CType(resources.GetObject("Btn_confirma_material.Image"), System.Drawing.Image)
        Me.Btn_confirma_material.Location = New System.Drawing.Point(1167, 658)
        Me.Btn_confirma_material.Name = "Btn_confirma_material"
        Me.Btn_confirma_material.Size = New System.Drawing.Size(52, 42)
        Me.Btn_confirma_material.TabIndex = 10140
        Me.Btn_confirma_material.UseVisualStyleBackColor = False
        Me.Btn_confirma_material.Visible = False
        '
        'Panel12
        '
        Me.Panel12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel12.BackColor = System.Drawing.Color.Transparent
        Me.Panel12.BackgroundImage = CType(resources.GetObject("Panel12.BackgroundImage"), System.Drawing.Image)
        Me.Panel12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Lbl_Total_Novo_pedido)
        Me.Panel12.Controls.Add(Me.Label8)
        Me.Panel12.Location = New System.Drawing.Point(580, 661)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(350, 38)
        Me.Panel12.TabIndex = 10141
        '
        'Lbl_Total_Novo_pedido
        '
        Me.Lbl_Total_Novo_pedido.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Lbl_Total_Novo_pedido.BackColor = System.Drawing.Color.White
        Me.Lbl_Total_Novo_pedido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Total_Novo_pedido.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Total_Novo_pedido.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Total_Novo_pedido.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Total_Novo_pedido.Location = New System.Drawing.Point(191, 7)
        Me.Lbl_Total_Novo_pedido.Name = "Lbl_Total_Novo_pedido"
        Me.Lbl_Total_Novo_pedido.Size = New System.Drawing.Size(154, 24)
        Me.Lbl_Total_Novo_pedido.TabIndex = 10147
        Me.Lbl_Total_Novo_pedido.Text = "0.00"
        Me.Lbl_Total_Novo_pedido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(4, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(197, 28)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Total novo pedido R$:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Close
        '
        Me.Btn_Close.BackColor = System.Drawing.Color.White
        Me.Btn_Close.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Close.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Btn_Close.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Close.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Close.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Close.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Close.ForeColor = System.Drawing.Color.Red
        Me.Btn_Close.Image = CType(resources.GetObject("Btn_Close.Image"), System.Drawing.Image)
        Me.Btn_Close.Location = New System.Drawing.Point(519, 4)
        Me.Btn_Close.Name = "Btn_Close"
        Me.Btn_Close.Size = New System.Drawing.Size(52, 42)
        Me.Btn_Close.TabIndex = 2
        Me.Btn_Close.UseVisualStyleBackColor = False
        '
        'Panel16
        '
        Me.Panel16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel16.AutoScroll = True
        Me.Panel16.BackColor = System.Drawing.Color.Transparent
        Me.Panel16.BackgroundImage = CType(resources.GetObject("Panel16.BackgroundImage"), System.Drawing.Image)
        Me.Panel16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Label4)
        Me.Panel16.Controls.Add(Me.Panel_Materials)
        Me.Panel16.Location = New System.Drawing.Point(935, 347)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(335, 353)
        Me.Panel16.TabIndex = 12
        '
        'Lbl_Encabe
        '
        Me.Lbl_Encabe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Encabe.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Encabe.Font = New System.Drawing.Font("Impact", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Encabe.ForeColor = System.Drawing.Color.White
        Me.Lbl_Encabe.Location = New System.Drawing.Point(3, 112)
        Me.Lbl_Encabe.Name = "Lbl_Encabe"
        Me.Lbl_Encabe.Size = New System.Drawing.Size(39, 593)
        Me.Lbl_Encabe.TabIndex = 0
        Me.Lbl_Encabe.Text = "PEDIDOS"
        Me.Lbl_Encabe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(582, 179)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(55, 39)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10092
        Me.PictureBox1.TabStop = False
        '
        'BtnImprimir
        '
        Me.BtnImprimir.BackColor = System.Drawing.Color.White
        Me.BtnImprimir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnImprimir.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.BtnImprimir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnImprimir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimir.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImprimir.ForeColor = System.Drawing.Color.Red
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.Location = New System.Drawing.Point(877, 177)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(52, 42)
        Me.BtnImprimir.TabIndex = 6
        Me.BtnImprimir.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.LblQtdRegistro)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Location = New System.Drawing.Point(48, 151)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(527, 22)
        Me.Panel2.TabIndex = 10151
        '
        'LblQtdRegistro
        '
        Me.LblQtdRegistro.AutoSize = True
        Me.LblQtdRegistro.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblQtdRegistro.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQtdRegistro.ForeColor = System.Drawing.Color.SeaGreen
        Me.LblQtdRegistro.Location = New System.Drawing.Point(424, 0)
        Me.LblQtdRegistro.Name = "LblQtdRegistro"
        Me.LblQtdRegistro.Size = New System.Drawing.Size(20, 24)
        Me.LblQtdRegistro.TabIndex = 10153
        Me.LblQtdRegistro.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(444, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 24)
        Me.Label13.TabIndex = 10152
        Me.Label13.Text = "Registro(s)"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Controls.Add(Me.LblQtdRegistroPedAnteriores)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Location = New System.Drawing.Point(581, 221)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(348, 23)
        Me.Panel3.TabIndex = 10152
        '
        'LblQtdRegistroPedAnteriores
        '
        Me.LblQtdRegistroPedAnteriores.AutoSize = True
        Me.LblQtdRegistroPedAnteriores.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblQtdRegistroPedAnteriores.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQtdRegistroPedAnteriores.ForeColor = System.Drawing.Color.SeaGreen
        Me.LblQtdRegistroPedAnteriores.Location = New System.Drawing.Point(245, 0)
        Me.LblQtdRegistroPedAnteriores.Name = "LblQtdRegistroPedAnteriores"
        Me.LblQtdRegistroPedAnteriores.Size = New System.Drawing.Size(20, 24)
        Me.LblQtdRegistroPedAnteriores.TabIndex = 10153
        Me.LblQtdRegistroPedAnteriores.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(265, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(83, 24)
        Me.Label15.TabIndex = 10152
        Me.Label15.Text = "Registro(s)"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.BackgroundImage = CType(resources.GetObject("Panel8.BackgroundImage"), System.Drawing.Image)
        Me.Panel8.Controls.Add(Me.LblQtdPedidoAtual)
        Me.Panel8.Controls.Add(Me.Label17)
        Me.Panel8.Location = New System.Drawing.Point(580, 419)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(350, 25)
        Me.Panel8.TabIndex = 10153
        '
        'LblQtdPedidoAtual
        '
        Me.LblQtdPedidoAtual.AutoSize = True
        Me.LblQtdPedidoAtual.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblQtdPedidoAtual.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQtdPedidoAtual.ForeColor = System.Drawing.Color.SeaGreen
        Me.LblQtdPedidoAtual.Location = New System.Drawing.Point(247, 0)
        Me.LblQtdPedidoAtual.Name = "LblQtdPedidoAtual"
        Me.LblQtdPedidoAtual.Size = New System.Drawing.Size(20, 24)
        Me.LblQtdPedidoAtual.TabIndex = 10153
        Me.LblQtdPedidoAtual.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label17.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(267, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(83, 24)
        Me.Label17.TabIndex = 10152
        Me.Label17.Text = "Registro(s)"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'CboGarcom
        '
        Me.CboGarcom.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboGarcom.FormattingEnabled = True
        Me.CboGarcom.Location = New System.Drawing.Point(165, 5)
        Me.CboGarcom.Name = "CboGarcom"
        Me.CboGarcom.Size = New System.Drawing.Size(294, 34)
        Me.CboGarcom.TabIndex = 10154
        '
        'Frm_Transacao_garcao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleGreen
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1274, 710)
        Me.ControlBox = False
        Me.Controls.Add(Me.CboGarcom)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BtnImprimir)
        Me.Controls.Add(Me.Btn_Salvar_novo_pedido)
        Me.Controls.Add(Me.Btn_deletar_no_pedido)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Lbl_encabe_pedido_anter)
        Me.Controls.Add(Me.Lbl_Encabe)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Btn_Close)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Btn_confirma_material)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.BtnDesconectar)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Panel_Cliente)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Lbl_pedido_novo)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_Transacao_garcao"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel9.ResumeLayout(False)
        CType(Me.DgvPedidosAnteriores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_deletar_Anterio_pedido.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Cliente.ResumeLayout(False)
        Me.Panel_Nome_Cliente.ResumeLayout(False)
        Me.Panel_Cartão.ResumeLayout(False)
        Me.Panel_Cartão.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        CType(Me.Dgv_Novo_pedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_deletar_Novo_pedio_itens.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.Dgvmovimento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
