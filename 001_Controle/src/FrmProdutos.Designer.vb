<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProdutos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProdutos))
        Me.Txt_Saldo = New System.Windows.Forms.TextBox()
        Me.fr_saida = New System.Windows.Forms.TextBox()
        Me.fr_entrada = New System.Windows.Forms.TextBox()
        Me.fr_venda = New System.Windows.Forms.TextBox()
        Me.fr_compra = New System.Windows.Forms.TextBox()
        Me.BtnNovo = New System.Windows.Forms.Button()
        Me.Btn_Deletar = New System.Windows.Forms.Button()
        Me.Btn_Confirmar = New System.Windows.Forms.Button()
        Me.fr_statusmat = New System.Windows.Forms.ComboBox()
        Me.fr_nomemat = New System.Windows.Forms.TextBox()
        Me.fr_codmat = New System.Windows.Forms.MaskedTextBox()
        Me.DgvProductos = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GerarExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatórioEstoquePositivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatórioEstoqueComSaldoNegativoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatórioEstoqueComSaldoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.txtCount = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_codigo = New System.Windows.Forms.Panel()
        Me.Lbl_codigo = New System.Windows.Forms.Label()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel_endere_re = New System.Windows.Forms.Panel()
        Me.Btn_limpa_grupo = New System.Windows.Forms.Button()
        Me.Cbo_gr_codigo = New System.Windows.Forms.ComboBox()
        Me.Lbl_endere_redes = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Cbo_sgp_codigo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel_documento = New System.Windows.Forms.Panel()
        Me.Btn_Tutorial = New System.Windows.Forms.Button()
        Me.Btn_Grupos = New System.Windows.Forms.Button()
        Me.Btn_controle_estoque = New System.Windows.Forms.Button()
        Me.Btn_torneios = New System.Windows.Forms.Button()
        Me.Btn_ranking = New System.Windows.Forms.Button()
        Me.Btn_incluir_torneio = New System.Windows.Forms.Button()
        Me.Btn_Cliente = New System.Windows.Forms.Button()
        Me.Btn_Bar = New System.Windows.Forms.Button()
        Me.Btn_Vincular_cartao = New System.Windows.Forms.Button()
        Me.Btn_Fichas = New System.Windows.Forms.Button()
        Me.Btn_Cartaoes_abertos = New System.Windows.Forms.Button()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DgvProductos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.Panel_codigo.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel_endere_re.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel_documento.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.SuspendLayout()
        '
        'Txt_Saldo
        '
        Me.Txt_Saldo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_Saldo.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Saldo.Location = New System.Drawing.Point(72, 4)
        Me.Txt_Saldo.Name = "Txt_Saldo"
        Me.Txt_Saldo.ReadOnly = True
        Me.Txt_Saldo.Size = New System.Drawing.Size(88, 26)
        Me.Txt_Saldo.TabIndex = 10061
        Me.Txt_Saldo.Text = "0"
        Me.Txt_Saldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fr_saida
        '
        Me.fr_saida.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_saida.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_saida.Location = New System.Drawing.Point(82, 4)
        Me.fr_saida.Name = "fr_saida"
        Me.fr_saida.ReadOnly = True
        Me.fr_saida.Size = New System.Drawing.Size(76, 26)
        Me.fr_saida.TabIndex = 224
        Me.fr_saida.Text = "0"
        Me.fr_saida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fr_entrada
        '
        Me.fr_entrada.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_entrada.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_entrada.Location = New System.Drawing.Point(96, 4)
        Me.fr_entrada.Name = "fr_entrada"
        Me.fr_entrada.ReadOnly = True
        Me.fr_entrada.Size = New System.Drawing.Size(82, 26)
        Me.fr_entrada.TabIndex = 223
        Me.fr_entrada.Text = "0"
        Me.fr_entrada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fr_venda
        '
        Me.fr_venda.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_venda.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_venda.Location = New System.Drawing.Point(161, 5)
        Me.fr_venda.Name = "fr_venda"
        Me.fr_venda.Size = New System.Drawing.Size(171, 26)
        Me.fr_venda.TabIndex = 3
        Me.fr_venda.Text = "0,00"
        Me.fr_venda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fr_compra
        '
        Me.fr_compra.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_compra.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_compra.Location = New System.Drawing.Point(243, 4)
        Me.fr_compra.Name = "fr_compra"
        Me.fr_compra.Size = New System.Drawing.Size(91, 26)
        Me.fr_compra.TabIndex = 5
        Me.fr_compra.Text = "0,00"
        Me.fr_compra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnNovo
        '
        Me.BtnNovo.BackColor = System.Drawing.Color.White
        Me.BtnNovo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnNovo.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnNovo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnNovo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnNovo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNovo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNovo.Image = CType(resources.GetObject("BtnNovo.Image"), System.Drawing.Image)
        Me.BtnNovo.Location = New System.Drawing.Point(699, 142)
        Me.BtnNovo.Name = "BtnNovo"
        Me.BtnNovo.Size = New System.Drawing.Size(48, 43)
        Me.BtnNovo.TabIndex = 11
        Me.BtnNovo.UseVisualStyleBackColor = False
        '
        'Btn_Deletar
        '
        Me.Btn_Deletar.BackColor = System.Drawing.Color.White
        Me.Btn_Deletar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Deletar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Deletar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Deletar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Deletar.Image = CType(resources.GetObject("Btn_Deletar.Image"), System.Drawing.Image)
        Me.Btn_Deletar.Location = New System.Drawing.Point(801, 142)
        Me.Btn_Deletar.Name = "Btn_Deletar"
        Me.Btn_Deletar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Deletar.TabIndex = 12
        Me.Btn_Deletar.UseVisualStyleBackColor = False
        '
        'Btn_Confirmar
        '
        Me.Btn_Confirmar.BackColor = System.Drawing.Color.White
        Me.Btn_Confirmar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Confirmar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Confirmar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Confirmar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Confirmar.Image = CType(resources.GetObject("Btn_Confirmar.Image"), System.Drawing.Image)
        Me.Btn_Confirmar.Location = New System.Drawing.Point(750, 142)
        Me.Btn_Confirmar.Name = "Btn_Confirmar"
        Me.Btn_Confirmar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Confirmar.TabIndex = 10
        Me.Btn_Confirmar.UseVisualStyleBackColor = False
        '
        'fr_statusmat
        '
        Me.fr_statusmat.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_statusmat.Enabled = False
        Me.fr_statusmat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_statusmat.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_statusmat.FormattingEnabled = True
        Me.fr_statusmat.Items.AddRange(New Object() {"M", "T", "F"})
        Me.fr_statusmat.Location = New System.Drawing.Point(66, 3)
        Me.fr_statusmat.Name = "fr_statusmat"
        Me.fr_statusmat.Size = New System.Drawing.Size(44, 29)
        Me.fr_statusmat.TabIndex = 4
        Me.fr_statusmat.Text = "M"
        '
        'fr_nomemat
        '
        Me.fr_nomemat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.fr_nomemat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.RecentlyUsedList
        Me.fr_nomemat.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_nomemat.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.fr_nomemat.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_nomemat.Location = New System.Drawing.Point(83, 5)
        Me.fr_nomemat.Name = "fr_nomemat"
        Me.fr_nomemat.Size = New System.Drawing.Size(338, 26)
        Me.fr_nomemat.TabIndex = 0
        '
        'fr_codmat
        '
        Me.fr_codmat.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_codmat.Enabled = False
        Me.fr_codmat.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_codmat.Location = New System.Drawing.Point(85, 5)
        Me.fr_codmat.Name = "fr_codmat"
        Me.fr_codmat.Size = New System.Drawing.Size(123, 26)
        Me.fr_codmat.TabIndex = 1
        Me.fr_codmat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DgvProductos
        '
        Me.DgvProductos.AllowUserToAddRows = False
        Me.DgvProductos.AllowUserToDeleteRows = False
        Me.DgvProductos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvProductos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvProductos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvProductos.BackgroundColor = System.Drawing.Color.White
        Me.DgvProductos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DgvProductos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvProductos.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DgvProductos.GridColor = System.Drawing.Color.Black
        Me.DgvProductos.Location = New System.Drawing.Point(7, 54)
        Me.DgvProductos.Name = "DgvProductos"
        Me.DgvProductos.ReadOnly = True
        Me.DgvProductos.RowHeadersVisible = False
        Me.DgvProductos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvProductos.Size = New System.Drawing.Size(970, 217)
        Me.DgvProductos.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem, Me.GerarExcelToolStripMenuItem, Me.RelatórioEstoquePositivoToolStripMenuItem, Me.RelatórioEstoqueComSaldoNegativoToolStripMenuItem, Me.RelatórioEstoqueComSaldoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(216, 114)
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'GerarExcelToolStripMenuItem
        '
        Me.GerarExcelToolStripMenuItem.Image = CType(resources.GetObject("GerarExcelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GerarExcelToolStripMenuItem.Name = "GerarExcelToolStripMenuItem"
        Me.GerarExcelToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.GerarExcelToolStripMenuItem.Text = "Relatório estoque total"
        '
        'RelatórioEstoquePositivoToolStripMenuItem
        '
        Me.RelatórioEstoquePositivoToolStripMenuItem.Image = CType(resources.GetObject("RelatórioEstoquePositivoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RelatórioEstoquePositivoToolStripMenuItem.Name = "RelatórioEstoquePositivoToolStripMenuItem"
        Me.RelatórioEstoquePositivoToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.RelatórioEstoquePositivoToolStripMenuItem.Text = "Relatório estoque positivo"
        '
        'RelatórioEstoqueComSaldoNegativoToolStripMenuItem
        '
        Me.RelatórioEstoqueComSaldoNegativoToolStripMenuItem.Image = CType(resources.GetObject("RelatórioEstoqueComSaldoNegativoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RelatórioEstoqueComSaldoNegativoToolStripMenuItem.Name = "RelatórioEstoqueComSaldoNegativoToolStripMenuItem"
        Me.RelatórioEstoqueComSaldoNegativoToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.RelatórioEstoqueComSaldoNegativoToolStripMenuItem.Text = "Relatório estoque negativo"
        '
        'RelatórioEstoqueComSaldoToolStripMenuItem
        '
        Me.RelatórioEstoqueComSaldoToolStripMenuItem.Image = CType(resources.GetObject("RelatórioEstoqueComSaldoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RelatórioEstoqueComSaldoToolStripMenuItem.Name = "RelatórioEstoqueComSaldoToolStripMenuItem"
        Me.RelatórioEstoqueComSaldoToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.RelatórioEstoqueComSaldoToolStripMenuItem.Text = "Relatório estoque zerado"
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtSearch.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtSearch.Location = New System.Drawing.Point(90, 7)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(244, 29)
        Me.txtSearch.TabIndex = 10085
        '
        'Btn_atualizar
        '
        Me.Btn_atualizar.BackColor = System.Drawing.Color.Transparent
        Me.Btn_atualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_atualizar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_atualizar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_atualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_atualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_atualizar.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_atualizar.ForeColor = System.Drawing.Color.Black
        Me.Btn_atualizar.Image = CType(resources.GetObject("Btn_atualizar.Image"), System.Drawing.Image)
        Me.Btn_atualizar.Location = New System.Drawing.Point(410, 3)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_atualizar.TabIndex = 10176
        Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_atualizar.UseVisualStyleBackColor = False
        '
        'txtCount
        '
        Me.txtCount.AutoSize = True
        Me.txtCount.BackColor = System.Drawing.Color.Transparent
        Me.txtCount.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCount.ForeColor = System.Drawing.Color.Maroon
        Me.txtCount.Location = New System.Drawing.Point(132, 11)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(19, 21)
        Me.txtCount.TabIndex = 10082
        Me.txtCount.Text = "0"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(6, 10)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(104, 21)
        Me.Label104.TabIndex = 10081
        Me.Label104.Text = "Registrado(s):"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(159, 48)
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
        'Panel_codigo
        '
        Me.Panel_codigo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_codigo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_codigo.Controls.Add(Me.Lbl_codigo)
        Me.Panel_codigo.Controls.Add(Me.fr_codmat)
        Me.Panel_codigo.Location = New System.Drawing.Point(51, 57)
        Me.Panel_codigo.Name = "Panel_codigo"
        Me.Panel_codigo.Size = New System.Drawing.Size(215, 40)
        Me.Panel_codigo.TabIndex = 0
        '
        'Lbl_codigo
        '
        Me.Lbl_codigo.AutoSize = True
        Me.Lbl_codigo.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_codigo.Location = New System.Drawing.Point(3, 7)
        Me.Lbl_codigo.Name = "Lbl_codigo"
        Me.Lbl_codigo.Size = New System.Drawing.Size(68, 21)
        Me.Lbl_codigo.TabIndex = 1
        Me.Lbl_codigo.Text = "Código  :"
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.White
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(9, 55)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(39, 441)
        Me.Panel_titulo.TabIndex = 10179
        '
        'Lbl_Tititulo
        '
        Me.Lbl_Tititulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Tititulo.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Tititulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Tititulo.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.White
        Me.Lbl_Tititulo.Location = New System.Drawing.Point(7, 8)
        Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(24, 424)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "PRODUTOS"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(2, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10180
        Me.PictureBox2.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.fr_nomemat)
        Me.Panel2.Location = New System.Drawing.Point(268, 57)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(427, 40)
        Me.Panel2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Nome  :"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.fr_venda)
        Me.Panel3.Location = New System.Drawing.Point(696, 57)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(339, 40)
        Me.Panel3.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(151, 21)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Valor de venda  R$  :"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.fr_statusmat)
        Me.Panel4.Location = New System.Drawing.Point(393, 99)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(112, 40)
        Me.Panel4.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 21)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Tipo  :"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.fr_entrada)
        Me.Panel5.Location = New System.Drawing.Point(506, 99)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(189, 40)
        Me.Panel5.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 21)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Entradas  :"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.fr_saida)
        Me.Panel6.Location = New System.Drawing.Point(696, 99)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(167, 40)
        Me.Panel6.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 21)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Saída  :"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.Txt_Saldo)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Location = New System.Drawing.Point(864, 99)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(171, 40)
        Me.Panel7.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 21)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Saldo  :"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.fr_compra)
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Location = New System.Drawing.Point(51, 99)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(341, 40)
        Me.Panel8.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(-1, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(238, 21)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Valor unit. da última compra R$ :"
        '
        'Panel_endere_re
        '
        Me.Panel_endere_re.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_endere_re.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_endere_re.Controls.Add(Me.Btn_limpa_grupo)
        Me.Panel_endere_re.Controls.Add(Me.Cbo_gr_codigo)
        Me.Panel_endere_re.Controls.Add(Me.Lbl_endere_redes)
        Me.Panel_endere_re.Location = New System.Drawing.Point(51, 143)
        Me.Panel_endere_re.Name = "Panel_endere_re"
        Me.Panel_endere_re.Size = New System.Drawing.Size(341, 40)
        Me.Panel_endere_re.TabIndex = 8
        '
        'Btn_limpa_grupo
        '
        Me.Btn_limpa_grupo.BackColor = System.Drawing.Color.Transparent
        Me.Btn_limpa_grupo.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.Btn_limpa_grupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_limpa_grupo.Location = New System.Drawing.Point(303, 3)
        Me.Btn_limpa_grupo.Name = "Btn_limpa_grupo"
        Me.Btn_limpa_grupo.Size = New System.Drawing.Size(32, 32)
        Me.Btn_limpa_grupo.TabIndex = 5
        Me.Btn_limpa_grupo.UseVisualStyleBackColor = False
        '
        'Cbo_gr_codigo
        '
        Me.Cbo_gr_codigo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_gr_codigo.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbo_gr_codigo.FormattingEnabled = True
        Me.Cbo_gr_codigo.Location = New System.Drawing.Point(85, 3)
        Me.Cbo_gr_codigo.Name = "Cbo_gr_codigo"
        Me.Cbo_gr_codigo.Size = New System.Drawing.Size(216, 29)
        Me.Cbo_gr_codigo.TabIndex = 4
        '
        'Lbl_endere_redes
        '
        Me.Lbl_endere_redes.AutoSize = True
        Me.Lbl_endere_redes.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_endere_redes.Location = New System.Drawing.Point(2, 8)
        Me.Lbl_endere_redes.Name = "Lbl_endere_redes"
        Me.Lbl_endere_redes.Size = New System.Drawing.Size(67, 21)
        Me.Lbl_endere_redes.TabIndex = 3
        Me.Lbl_endere_redes.Text = "Grupo   :"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.Cbo_sgp_codigo)
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Location = New System.Drawing.Point(393, 143)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(302, 40)
        Me.Panel9.TabIndex = 9
        '
        'Cbo_sgp_codigo
        '
        Me.Cbo_sgp_codigo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_sgp_codigo.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbo_sgp_codigo.FormattingEnabled = True
        Me.Cbo_sgp_codigo.Location = New System.Drawing.Point(114, 3)
        Me.Cbo_sgp_codigo.Name = "Cbo_sgp_codigo"
        Me.Cbo_sgp_codigo.Size = New System.Drawing.Size(180, 29)
        Me.Cbo_sgp_codigo.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(1, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 21)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Sub-grupo   :"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Controls.Add(Me.txtSearch)
        Me.Panel10.Location = New System.Drawing.Point(6, 6)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(341, 43)
        Me.Panel10.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 21)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Buscar  :"
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.DgvProductos)
        Me.Panel11.Controls.Add(Me.Panel10)
        Me.Panel11.Controls.Add(Me.Panel12)
        Me.Panel11.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel11.Location = New System.Drawing.Point(51, 187)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(984, 278)
        Me.Panel11.TabIndex = 15
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel12.Controls.Add(Me.txtCount)
        Me.Panel12.Controls.Add(Me.Label104)
        Me.Panel12.Location = New System.Drawing.Point(352, 5)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(298, 44)
        Me.Panel12.TabIndex = 14
        '
        'Panel_documento
        '
        Me.Panel_documento.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_documento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_documento.Controls.Add(Me.Btn_Tutorial)
        Me.Panel_documento.Controls.Add(Me.Btn_Grupos)
        Me.Panel_documento.Controls.Add(Me.Btn_controle_estoque)
        Me.Panel_documento.Controls.Add(Me.Btn_torneios)
        Me.Panel_documento.Controls.Add(Me.Btn_ranking)
        Me.Panel_documento.Controls.Add(Me.Btn_incluir_torneio)
        Me.Panel_documento.Controls.Add(Me.Btn_Cliente)
        Me.Panel_documento.Controls.Add(Me.Btn_Bar)
        Me.Panel_documento.Controls.Add(Me.Btn_Vincular_cartao)
        Me.Panel_documento.Controls.Add(Me.Btn_Fichas)
        Me.Panel_documento.Controls.Add(Me.Btn_Cartaoes_abertos)
        Me.Panel_documento.Controls.Add(Me.Btn_atualizar)
        Me.Panel_documento.Location = New System.Drawing.Point(60, 3)
        Me.Panel_documento.Name = "Panel_documento"
        Me.Panel_documento.Size = New System.Drawing.Size(975, 51)
        Me.Panel_documento.TabIndex = 10183
        '
        'Btn_Tutorial
        '
        Me.Btn_Tutorial.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Tutorial.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Tutorial.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Tutorial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Tutorial.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Tutorial.Location = New System.Drawing.Point(305, 3)
        Me.Btn_Tutorial.Name = "Btn_Tutorial"
        Me.Btn_Tutorial.Size = New System.Drawing.Size(101, 43)
        Me.Btn_Tutorial.TabIndex = 101580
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
        Me.Btn_Grupos.Location = New System.Drawing.Point(563, 3)
        Me.Btn_Grupos.Name = "Btn_Grupos"
        Me.Btn_Grupos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Grupos.TabIndex = 10183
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
        Me.Btn_controle_estoque.Location = New System.Drawing.Point(614, 3)
        Me.Btn_controle_estoque.Name = "Btn_controle_estoque"
        Me.Btn_controle_estoque.Size = New System.Drawing.Size(48, 43)
        Me.Btn_controle_estoque.TabIndex = 10182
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
        Me.Btn_torneios.Location = New System.Drawing.Point(818, 3)
        Me.Btn_torneios.Name = "Btn_torneios"
        Me.Btn_torneios.Size = New System.Drawing.Size(48, 43)
        Me.Btn_torneios.TabIndex = 10181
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
        Me.Btn_ranking.Location = New System.Drawing.Point(512, 3)
        Me.Btn_ranking.Name = "Btn_ranking"
        Me.Btn_ranking.Size = New System.Drawing.Size(48, 43)
        Me.Btn_ranking.TabIndex = 10179
        Me.Btn_ranking.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_ranking.UseVisualStyleBackColor = False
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
        Me.Btn_incluir_torneio.Location = New System.Drawing.Point(767, 3)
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
        Me.Btn_Cliente.Location = New System.Drawing.Point(461, 3)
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
        Me.Btn_Bar.Location = New System.Drawing.Point(716, 3)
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
        Me.Btn_Vincular_cartao.Location = New System.Drawing.Point(665, 3)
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
        Me.Btn_Fichas.Location = New System.Drawing.Point(869, 3)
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
        Me.Btn_Cartaoes_abertos.Location = New System.Drawing.Point(920, 3)
        Me.Btn_Cartaoes_abertos.Name = "Btn_Cartaoes_abertos"
        Me.Btn_Cartaoes_abertos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cartaoes_abertos.TabIndex = 10136
        Me.Btn_Cartaoes_abertos.UseVisualStyleBackColor = True
        '
        'Panel16
        '
        Me.Panel16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel16.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Label15)
        Me.Panel16.Location = New System.Drawing.Point(51, 471)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(984, 25)
        Me.Panel16.TabIndex = 101587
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
        Me.Label15.Size = New System.Drawing.Size(972, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrmProdutos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1038, 499)
        Me.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Btn_Confirmar)
        Me.Controls.Add(Me.BtnNovo)
        Me.Controls.Add(Me.Btn_Deletar)
        Me.Controls.Add(Me.Panel_documento)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel_endere_re)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Panel_codigo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmProdutos"
        Me.Text = ".:PRODUCTOS:."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DgvProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.Panel_codigo.ResumeLayout(False)
        Me.Panel_codigo.PerformLayout()
        Me.Panel_titulo.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel_endere_re.ResumeLayout(False)
        Me.Panel_endere_re.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel_documento.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fr_nomemat As System.Windows.Forms.TextBox
    Friend WithEvents fr_codmat As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Btn_Deletar As System.Windows.Forms.Button
    Friend WithEvents Btn_Confirmar As System.Windows.Forms.Button
    Friend WithEvents DgvProductos As System.Windows.Forms.DataGridView
    Friend WithEvents BtnNovo As System.Windows.Forms.Button
    Friend WithEvents fr_statusmat As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Btn_atualizar As System.Windows.Forms.Button
    Friend WithEvents txtCount As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeletarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fr_compra As System.Windows.Forms.TextBox
    Friend WithEvents fr_venda As System.Windows.Forms.TextBox
    Friend WithEvents fr_entrada As System.Windows.Forms.TextBox
    Friend WithEvents fr_saida As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Saldo As System.Windows.Forms.TextBox
    Friend WithEvents GerarExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelatórioEstoqueComSaldoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelatórioEstoqueComSaldoNegativoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelatórioEstoquePositivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloquearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_codigo As System.Windows.Forms.Panel
    Friend WithEvents Lbl_codigo As System.Windows.Forms.Label
    Friend WithEvents Panel_titulo As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Tititulo As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel_endere_re As System.Windows.Forms.Panel
    Friend WithEvents Cbo_gr_codigo As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_endere_redes As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Cbo_sgp_codigo As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Btn_limpa_grupo As System.Windows.Forms.Button
    Friend WithEvents Panel_documento As System.Windows.Forms.Panel
    Friend WithEvents Btn_ranking As System.Windows.Forms.Button
    Friend WithEvents Btn_incluir_torneio As System.Windows.Forms.Button
    Friend WithEvents Btn_Cliente As System.Windows.Forms.Button
    Friend WithEvents Btn_Bar As System.Windows.Forms.Button
    Friend WithEvents Btn_Vincular_cartao As System.Windows.Forms.Button
    Friend WithEvents Btn_Fichas As System.Windows.Forms.Button
    Friend WithEvents Btn_Cartaoes_abertos As System.Windows.Forms.Button
    Friend WithEvents Btn_torneios As System.Windows.Forms.Button
    Friend WithEvents Btn_controle_estoque As System.Windows.Forms.Button
    Friend WithEvents Btn_Grupos As System.Windows.Forms.Button
    Friend WithEvents Btn_Tutorial As System.Windows.Forms.Button
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents ToolTip1 As ToolTip
End Class
