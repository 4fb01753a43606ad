Partial Class FrmRelatorios
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRelatorios))
        Me.fr_resumo = New System.Windows.Forms.CheckBox()
        Me.fr_total_pag_9 = New System.Windows.Forms.TextBox()
        Me.fr_total_ger_9 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.DataGridView12 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RelatorioSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.fr_ficha_9 = New System.Windows.Forms.CheckBox()
        Me.fr_torneio_9 = New System.Windows.Forms.CheckBox()
        Me.fr_bar_9 = New System.Windows.Forms.CheckBox()
        Me.fr_datafim = New System.Windows.Forms.DateTimePicker()
        Me.fr_dataini = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Cbo_Produtos = New System.Windows.Forms.ComboBox()
        Me.Txt_Total_Desconto = New System.Windows.Forms.TextBox()
        Me.Txt_tot_compra = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblRanking = New System.Windows.Forms.Label()
        Me.Cbo_Id_ranking = New System.Windows.Forms.ComboBox()
        Me.LblJogador = New System.Windows.Forms.Label()
        Me.LblTorneio = New System.Windows.Forms.Label()
        Me.Cbo_jogadores = New System.Windows.Forms.ComboBox()
        Me.Cbo_torneios = New System.Windows.Forms.ComboBox()
        Me.Chk_movimentacao = New System.Windows.Forms.CheckBox()
        Me.chkRanking = New System.Windows.Forms.CheckBox()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel_documento = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btn_Cbo_torneios_limpa = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btn_Cbo_jogadores_limpa = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Lbl_datafinal = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Lbl_Data_inicial = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Btn_Limpa_produtos = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Lbl_Desconto = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Lbl_total = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Lbl_Total_pago = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.ChkHistoricoDeEntrada = New System.Windows.Forms.CheckBox()
        Me.ChkJackPot = New System.Windows.Forms.CheckBox()
        Me.Chk_NaoCompensados = New System.Windows.Forms.CheckBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.Chk_AcoaSocial = New System.Windows.Forms.CheckBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.chk_Vale = New System.Windows.Forms.CheckBox()
        Me.TipoPagamento = New System.Windows.Forms.Panel()
        Me.ChkTipoPag = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CbxPagoFech = New System.Windows.Forms.ComboBox()
        Me.ChkConsumoJog = New System.Windows.Forms.CheckBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.ChkAssociados = New System.Windows.Forms.CheckBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Chk_divida_jogadores = New System.Windows.Forms.CheckBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Chk_caixa = New System.Windows.Forms.CheckBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.Cbo_clientes = New System.Windows.Forms.ComboBox()
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Txt_count = New System.Windows.Forms.TextBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Btn_torneios = New System.Windows.Forms.Button()
        Me.Btn_ranking = New System.Windows.Forms.Button()
        Me.Btn_incluir_torneio = New System.Windows.Forms.Button()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Txt_Total_Cta = New System.Windows.Forms.TextBox()
        Me.Lbl_Total_Cta = New System.Windows.Forms.Label()
        Me.Panel_Ranking = New System.Windows.Forms.Panel()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.ChkCxCAnalitico = New System.Windows.Forms.CheckBox()
        Me.Bt_confirma_9 = New System.Windows.Forms.Button()
        Me.ChkCxTodos = New System.Windows.Forms.CheckBox()
        Me.ChkCxC = New System.Windows.Forms.CheckBox()
        Me.ChkCxT = New System.Windows.Forms.CheckBox()
        Me.ChkCxF = New System.Windows.Forms.CheckBox()
        Me.ChkCxM = New System.Windows.Forms.CheckBox()
        Me.Lbl_seleccionado = New System.Windows.Forms.Label()
        Me.Panel_Divida_jogadores = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Btn_limpa_cbo_clientes = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Rdb_Excel_Sintetico = New System.Windows.Forms.RadioButton()
        Me.Rdb_Excel_Analitico = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GbxRelatorioPresenca = New System.Windows.Forms.GroupBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Txt_Linhas = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_tot_jackpot = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel_documento.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel15.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TipoPagamento.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel_Ranking.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel_Divida_jogadores.SuspendLayout()
        Me.Panel17.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GbxRelatorioPresenca.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.SuspendLayout()
        '
        'fr_resumo
        '
        Me.fr_resumo.AutoSize = True
        Me.fr_resumo.BackColor = System.Drawing.Color.Transparent
        Me.fr_resumo.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_resumo.ForeColor = System.Drawing.Color.Black
        Me.fr_resumo.Location = New System.Drawing.Point(385, 10)
        Me.fr_resumo.Name = "fr_resumo"
        Me.fr_resumo.Size = New System.Drawing.Size(120, 25)
        Me.fr_resumo.TabIndex = 10089
        Me.fr_resumo.Text = "Resumo por Dia"
        Me.fr_resumo.UseVisualStyleBackColor = False
        '
        'fr_total_pag_9
        '
        Me.fr_total_pag_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_total_pag_9.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_total_pag_9.Location = New System.Drawing.Point(234, 42)
        Me.fr_total_pag_9.Name = "fr_total_pag_9"
        Me.fr_total_pag_9.ReadOnly = True
        Me.fr_total_pag_9.Size = New System.Drawing.Size(120, 29)
        Me.fr_total_pag_9.TabIndex = 10088
        Me.fr_total_pag_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fr_total_ger_9
        '
        Me.fr_total_ger_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_total_ger_9.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_total_ger_9.Location = New System.Drawing.Point(105, 41)
        Me.fr_total_ger_9.Name = "fr_total_ger_9"
        Me.fr_total_ger_9.ReadOnly = True
        Me.fr_total_ger_9.Size = New System.Drawing.Size(122, 29)
        Me.fr_total_ger_9.TabIndex = 10086
        Me.fr_total_ger_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label61.Location = New System.Drawing.Point(2, 40)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(95, 24)
        Me.Label61.TabIndex = 10085
        Me.Label61.Text = "&Venda      :"
        '
        'DataGridView12
        '
        Me.DataGridView12.AllowDrop = True
        Me.DataGridView12.AllowUserToAddRows = False
        Me.DataGridView12.AllowUserToDeleteRows = False
        Me.DataGridView12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView12.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView12.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView12.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView12.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView12.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView12.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView12.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView12.EnableHeadersVisualStyles = False
        Me.DataGridView12.GridColor = System.Drawing.Color.Black
        Me.DataGridView12.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView12.MultiSelect = False
        Me.DataGridView12.Name = "DataGridView12"
        Me.DataGridView12.ReadOnly = True
        Me.DataGridView12.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView12.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView12.RowHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView12.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView12.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView12.Size = New System.Drawing.Size(942, 40)
        Me.DataGridView12.TabIndex = 10084
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RelatorioSToolStripMenuItem, Me.ImprimirToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(177, 56)
        '
        'RelatorioSToolStripMenuItem
        '
        Me.RelatorioSToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelatorioSToolStripMenuItem.Image = CType(resources.GetObject("RelatorioSToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RelatorioSToolStripMenuItem.Name = "RelatorioSToolStripMenuItem"
        Me.RelatorioSToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.RelatorioSToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.RelatorioSToolStripMenuItem.Text = "Gerar Excel"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Image = CType(resources.GetObject("ImprimirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        Me.ImprimirToolStripMenuItem.Visible = False
        '
        'fr_ficha_9
        '
        Me.fr_ficha_9.AutoSize = True
        Me.fr_ficha_9.BackColor = System.Drawing.Color.Transparent
        Me.fr_ficha_9.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_ficha_9.ForeColor = System.Drawing.Color.Black
        Me.fr_ficha_9.Location = New System.Drawing.Point(166, 10)
        Me.fr_ficha_9.Name = "fr_ficha_9"
        Me.fr_ficha_9.Size = New System.Drawing.Size(61, 25)
        Me.fr_ficha_9.TabIndex = 10082
        Me.fr_ficha_9.Text = "Ficha"
        Me.fr_ficha_9.UseVisualStyleBackColor = False
        '
        'fr_torneio_9
        '
        Me.fr_torneio_9.AutoSize = True
        Me.fr_torneio_9.BackColor = System.Drawing.Color.Transparent
        Me.fr_torneio_9.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_torneio_9.ForeColor = System.Drawing.Color.Black
        Me.fr_torneio_9.Location = New System.Drawing.Point(293, 10)
        Me.fr_torneio_9.Name = "fr_torneio_9"
        Me.fr_torneio_9.Size = New System.Drawing.Size(71, 25)
        Me.fr_torneio_9.TabIndex = 10081
        Me.fr_torneio_9.Text = "Torneio"
        Me.fr_torneio_9.UseVisualStyleBackColor = False
        '
        'fr_bar_9
        '
        Me.fr_bar_9.AutoSize = True
        Me.fr_bar_9.BackColor = System.Drawing.Color.Transparent
        Me.fr_bar_9.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_bar_9.ForeColor = System.Drawing.Color.Black
        Me.fr_bar_9.Location = New System.Drawing.Point(52, 11)
        Me.fr_bar_9.Name = "fr_bar_9"
        Me.fr_bar_9.Size = New System.Drawing.Size(49, 25)
        Me.fr_bar_9.TabIndex = 10080
        Me.fr_bar_9.Text = "Bar"
        Me.fr_bar_9.UseVisualStyleBackColor = False
        '
        'fr_datafim
        '
        Me.fr_datafim.CustomFormat = "dd-MM-yyyy"
        Me.fr_datafim.Enabled = False
        Me.fr_datafim.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_datafim.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fr_datafim.Location = New System.Drawing.Point(3, 4)
        Me.fr_datafim.Name = "fr_datafim"
        Me.fr_datafim.Size = New System.Drawing.Size(142, 29)
        Me.fr_datafim.TabIndex = 10078
        '
        'fr_dataini
        '
        Me.fr_dataini.CustomFormat = "dd-MM-yyyy"
        Me.fr_dataini.Enabled = False
        Me.fr_dataini.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_dataini.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fr_dataini.Location = New System.Drawing.Point(5, 3)
        Me.fr_dataini.Name = "fr_dataini"
        Me.fr_dataini.Size = New System.Drawing.Size(139, 29)
        Me.fr_dataini.TabIndex = 10077
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label4.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Label4.Location = New System.Drawing.Point(0, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 10105
        Me.Label4.Text = "&Produto  :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cbo_Produtos
        '
        Me.Cbo_Produtos.Enabled = False
        Me.Cbo_Produtos.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Cbo_Produtos.FormattingEnabled = True
        Me.Cbo_Produtos.Items.AddRange(New Object() {""})
        Me.Cbo_Produtos.Location = New System.Drawing.Point(96, 3)
        Me.Cbo_Produtos.Name = "Cbo_Produtos"
        Me.Cbo_Produtos.Size = New System.Drawing.Size(658, 32)
        Me.Cbo_Produtos.TabIndex = 10104
        '
        'Txt_Total_Desconto
        '
        Me.Txt_Total_Desconto.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_Total_Desconto.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Total_Desconto.Location = New System.Drawing.Point(361, 42)
        Me.Txt_Total_Desconto.Name = "Txt_Total_Desconto"
        Me.Txt_Total_Desconto.ReadOnly = True
        Me.Txt_Total_Desconto.Size = New System.Drawing.Size(120, 29)
        Me.Txt_Total_Desconto.TabIndex = 10093
        Me.Txt_Total_Desconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txt_tot_compra
        '
        Me.Txt_tot_compra.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_tot_compra.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_tot_compra.Location = New System.Drawing.Point(105, 74)
        Me.Txt_tot_compra.Name = "Txt_tot_compra"
        Me.Txt_tot_compra.ReadOnly = True
        Me.Txt_tot_compra.Size = New System.Drawing.Size(122, 29)
        Me.Txt_tot_compra.TabIndex = 10091
        Me.Txt_tot_compra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label2.Location = New System.Drawing.Point(2, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 24)
        Me.Label2.TabIndex = 10090
        Me.Label2.Text = "&Compra   :"
        '
        'LblRanking
        '
        Me.LblRanking.BackColor = System.Drawing.Color.Transparent
        Me.LblRanking.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.LblRanking.ForeColor = System.Drawing.SystemColors.MenuText
        Me.LblRanking.Location = New System.Drawing.Point(11, 6)
        Me.LblRanking.Name = "LblRanking"
        Me.LblRanking.Size = New System.Drawing.Size(92, 29)
        Me.LblRanking.TabIndex = 10097
        Me.LblRanking.Text = "&Ranking  :"
        Me.LblRanking.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cbo_Id_ranking
        '
        Me.Cbo_Id_ranking.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Cbo_Id_ranking.FormattingEnabled = True
        Me.Cbo_Id_ranking.Items.AddRange(New Object() {""})
        Me.Cbo_Id_ranking.Location = New System.Drawing.Point(105, 3)
        Me.Cbo_Id_ranking.Name = "Cbo_Id_ranking"
        Me.Cbo_Id_ranking.Size = New System.Drawing.Size(488, 32)
        Me.Cbo_Id_ranking.TabIndex = 10096
        '
        'LblJogador
        '
        Me.LblJogador.BackColor = System.Drawing.Color.Transparent
        Me.LblJogador.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.LblJogador.ForeColor = System.Drawing.SystemColors.MenuText
        Me.LblJogador.Location = New System.Drawing.Point(8, 3)
        Me.LblJogador.Name = "LblJogador"
        Me.LblJogador.Size = New System.Drawing.Size(99, 32)
        Me.LblJogador.TabIndex = 10100
        Me.LblJogador.Text = "&Jogador   :"
        Me.LblJogador.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblTorneio
        '
        Me.LblTorneio.BackColor = System.Drawing.Color.Transparent
        Me.LblTorneio.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.LblTorneio.ForeColor = System.Drawing.SystemColors.MenuText
        Me.LblTorneio.Location = New System.Drawing.Point(11, 3)
        Me.LblTorneio.Name = "LblTorneio"
        Me.LblTorneio.Size = New System.Drawing.Size(96, 32)
        Me.LblTorneio.TabIndex = 10099
        Me.LblTorneio.Text = "&Torneio   :"
        Me.LblTorneio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cbo_jogadores
        '
        Me.Cbo_jogadores.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Cbo_jogadores.FormattingEnabled = True
        Me.Cbo_jogadores.Items.AddRange(New Object() {""})
        Me.Cbo_jogadores.Location = New System.Drawing.Point(103, 3)
        Me.Cbo_jogadores.Name = "Cbo_jogadores"
        Me.Cbo_jogadores.Size = New System.Drawing.Size(454, 32)
        Me.Cbo_jogadores.TabIndex = 10098
        '
        'Cbo_torneios
        '
        Me.Cbo_torneios.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Cbo_torneios.FormattingEnabled = True
        Me.Cbo_torneios.Items.AddRange(New Object() {""})
        Me.Cbo_torneios.Location = New System.Drawing.Point(103, 3)
        Me.Cbo_torneios.Name = "Cbo_torneios"
        Me.Cbo_torneios.Size = New System.Drawing.Size(454, 32)
        Me.Cbo_torneios.TabIndex = 10097
        '
        'Chk_movimentacao
        '
        Me.Chk_movimentacao.AutoSize = True
        Me.Chk_movimentacao.BackColor = System.Drawing.Color.Transparent
        Me.Chk_movimentacao.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.Chk_movimentacao.ForeColor = System.Drawing.Color.Black
        Me.Chk_movimentacao.Location = New System.Drawing.Point(48, 59)
        Me.Chk_movimentacao.Name = "Chk_movimentacao"
        Me.Chk_movimentacao.Size = New System.Drawing.Size(114, 25)
        Me.Chk_movimentacao.TabIndex = 10091
        Me.Chk_movimentacao.Text = "Movimentação"
        Me.Chk_movimentacao.UseVisualStyleBackColor = False
        '
        'chkRanking
        '
        Me.chkRanking.AutoSize = True
        Me.chkRanking.BackColor = System.Drawing.Color.Transparent
        Me.chkRanking.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.chkRanking.ForeColor = System.Drawing.Color.Black
        Me.chkRanking.Location = New System.Drawing.Point(48, 10)
        Me.chkRanking.Name = "chkRanking"
        Me.chkRanking.Size = New System.Drawing.Size(76, 25)
        Me.chkRanking.TabIndex = 10090
        Me.chkRanking.Text = "Ranking"
        Me.chkRanking.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(163, 56)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(162, 26)
        Me.ToolStripMenuItem1.Text = "&Fechar"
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
        Me.Panel_titulo.Size = New System.Drawing.Size(40, 507)
        Me.Panel_titulo.TabIndex = 10096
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
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(26, 490)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "RELATÓRIOS"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_documento
        '
        Me.Panel_documento.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_documento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_documento.Controls.Add(Me.Cbo_Id_ranking)
        Me.Panel_documento.Controls.Add(Me.LblRanking)
        Me.Panel_documento.Location = New System.Drawing.Point(5, 3)
        Me.Panel_documento.Name = "Panel_documento"
        Me.Panel_documento.Size = New System.Drawing.Size(598, 40)
        Me.Panel_documento.TabIndex = 10098
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Cbo_torneios)
        Me.Panel1.Controls.Add(Me.LblTorneio)
        Me.Panel1.Controls.Add(Me.Btn_Cbo_torneios_limpa)
        Me.Panel1.Location = New System.Drawing.Point(5, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(598, 40)
        Me.Panel1.TabIndex = 10099
        '
        'Btn_Cbo_torneios_limpa
        '
        Me.Btn_Cbo_torneios_limpa.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Cbo_torneios_limpa.BackgroundImage = CType(resources.GetObject("Btn_Cbo_torneios_limpa.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Cbo_torneios_limpa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Cbo_torneios_limpa.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Cbo_torneios_limpa.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Cbo_torneios_limpa.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Btn_Cbo_torneios_limpa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_Cbo_torneios_limpa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Cbo_torneios_limpa.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Cbo_torneios_limpa.Location = New System.Drawing.Point(562, 3)
        Me.Btn_Cbo_torneios_limpa.Name = "Btn_Cbo_torneios_limpa"
        Me.Btn_Cbo_torneios_limpa.Size = New System.Drawing.Size(31, 32)
        Me.Btn_Cbo_torneios_limpa.TabIndex = 10095
        Me.Btn_Cbo_torneios_limpa.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Cbo_jogadores)
        Me.Panel2.Controls.Add(Me.LblJogador)
        Me.Panel2.Controls.Add(Me.Btn_Cbo_jogadores_limpa)
        Me.Panel2.Location = New System.Drawing.Point(5, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(598, 40)
        Me.Panel2.TabIndex = 10100
        '
        'Btn_Cbo_jogadores_limpa
        '
        Me.Btn_Cbo_jogadores_limpa.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Cbo_jogadores_limpa.BackgroundImage = CType(resources.GetObject("Btn_Cbo_jogadores_limpa.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Cbo_jogadores_limpa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Cbo_jogadores_limpa.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Cbo_jogadores_limpa.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Cbo_jogadores_limpa.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Btn_Cbo_jogadores_limpa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_Cbo_jogadores_limpa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Cbo_jogadores_limpa.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Cbo_jogadores_limpa.Location = New System.Drawing.Point(562, 1)
        Me.Btn_Cbo_jogadores_limpa.Name = "Btn_Cbo_jogadores_limpa"
        Me.Btn_Cbo_jogadores_limpa.Size = New System.Drawing.Size(31, 32)
        Me.Btn_Cbo_jogadores_limpa.TabIndex = 10103
        Me.Btn_Cbo_jogadores_limpa.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.Panel8)
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(317, 87)
        Me.Panel3.TabIndex = 10101
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.PictureBox1)
        Me.Panel4.Controls.Add(Me.Lbl_datafinal)
        Me.Panel4.Location = New System.Drawing.Point(159, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(152, 38)
        Me.Panel4.TabIndex = 10112
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 29)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10093
        Me.PictureBox1.TabStop = False
        '
        'Lbl_datafinal
        '
        Me.Lbl_datafinal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_datafinal.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_datafinal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_datafinal.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_datafinal.ForeColor = System.Drawing.Color.White
        Me.Lbl_datafinal.Location = New System.Drawing.Point(32, 3)
        Me.Lbl_datafinal.Name = "Lbl_datafinal"
        Me.Lbl_datafinal.Size = New System.Drawing.Size(112, 31)
        Me.Lbl_datafinal.TabIndex = 0
        Me.Lbl_datafinal.Text = "Data final"
        Me.Lbl_datafinal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.PictureBox3)
        Me.Panel8.Controls.Add(Me.Lbl_Data_inicial)
        Me.Panel8.Location = New System.Drawing.Point(2, 4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(152, 38)
        Me.Panel8.TabIndex = 10111
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(25, 29)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 10093
        Me.PictureBox3.TabStop = False
        '
        'Lbl_Data_inicial
        '
        Me.Lbl_Data_inicial.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Data_inicial.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Data_inicial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Data_inicial.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Data_inicial.ForeColor = System.Drawing.Color.White
        Me.Lbl_Data_inicial.Location = New System.Drawing.Point(32, 3)
        Me.Lbl_Data_inicial.Name = "Lbl_Data_inicial"
        Me.Lbl_Data_inicial.Size = New System.Drawing.Size(112, 31)
        Me.Lbl_Data_inicial.TabIndex = 0
        Me.Lbl_Data_inicial.Text = "Data inicial"
        Me.Lbl_Data_inicial.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.fr_datafim)
        Me.Panel6.Location = New System.Drawing.Point(160, 43)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(152, 38)
        Me.Panel6.TabIndex = 10114
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.fr_dataini)
        Me.Panel5.Location = New System.Drawing.Point(3, 44)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(152, 38)
        Me.Panel5.TabIndex = 10113
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Btn_Limpa_produtos)
        Me.Panel7.Controls.Add(Me.Cbo_Produtos)
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Location = New System.Drawing.Point(3, 116)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(806, 40)
        Me.Panel7.TabIndex = 10113
        '
        'Btn_Limpa_produtos
        '
        Me.Btn_Limpa_produtos.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Limpa_produtos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Limpa_produtos.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_Limpa_produtos.FlatAppearance.BorderSize = 3
        Me.Btn_Limpa_produtos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Limpa_produtos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_Limpa_produtos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Limpa_produtos.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Limpa_produtos.Image = CType(resources.GetObject("Btn_Limpa_produtos.Image"), System.Drawing.Image)
        Me.Btn_Limpa_produtos.Location = New System.Drawing.Point(763, 3)
        Me.Btn_Limpa_produtos.Name = "Btn_Limpa_produtos"
        Me.Btn_Limpa_produtos.Size = New System.Drawing.Size(31, 32)
        Me.Btn_Limpa_produtos.TabIndex = 10106
        Me.Btn_Limpa_produtos.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Txt_tot_jackpot)
        Me.Panel9.Controls.Add(Me.Label7)
        Me.Panel9.Controls.Add(Me.Txt_Total_Desconto)
        Me.Panel9.Controls.Add(Me.Label61)
        Me.Panel9.Controls.Add(Me.Label2)
        Me.Panel9.Controls.Add(Me.Txt_tot_compra)
        Me.Panel9.Controls.Add(Me.fr_total_pag_9)
        Me.Panel9.Controls.Add(Me.fr_total_ger_9)
        Me.Panel9.Controls.Add(Me.Panel12)
        Me.Panel9.Controls.Add(Me.Panel10)
        Me.Panel9.Controls.Add(Me.Panel11)
        Me.Panel9.Location = New System.Drawing.Point(322, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(487, 109)
        Me.Panel9.TabIndex = 10114
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Lbl_Desconto)
        Me.Panel12.Location = New System.Drawing.Point(361, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(120, 38)
        Me.Panel12.TabIndex = 10116
        '
        'Lbl_Desconto
        '
        Me.Lbl_Desconto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Desconto.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Desconto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Desconto.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Desconto.ForeColor = System.Drawing.Color.White
        Me.Lbl_Desconto.Location = New System.Drawing.Point(3, 3)
        Me.Lbl_Desconto.Name = "Lbl_Desconto"
        Me.Lbl_Desconto.Size = New System.Drawing.Size(112, 31)
        Me.Lbl_Desconto.TabIndex = 0
        Me.Lbl_Desconto.Text = "Desconto"
        Me.Lbl_Desconto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Lbl_total)
        Me.Panel10.Location = New System.Drawing.Point(105, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(122, 38)
        Me.Panel10.TabIndex = 10112
        '
        'Lbl_total
        '
        Me.Lbl_total.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_total.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_total.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_total.ForeColor = System.Drawing.Color.White
        Me.Lbl_total.Location = New System.Drawing.Point(3, 3)
        Me.Lbl_total.Name = "Lbl_total"
        Me.Lbl_total.Size = New System.Drawing.Size(110, 31)
        Me.Lbl_total.TabIndex = 0
        Me.Lbl_total.Text = "Total"
        Me.Lbl_total.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Lbl_Total_pago)
        Me.Panel11.Location = New System.Drawing.Point(234, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(120, 38)
        Me.Panel11.TabIndex = 10115
        '
        'Lbl_Total_pago
        '
        Me.Lbl_Total_pago.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Total_pago.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Total_pago.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Total_pago.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Total_pago.ForeColor = System.Drawing.Color.White
        Me.Lbl_Total_pago.Location = New System.Drawing.Point(3, 3)
        Me.Lbl_Total_pago.Name = "Lbl_Total_pago"
        Me.Lbl_Total_pago.Size = New System.Drawing.Size(110, 31)
        Me.Lbl_Total_pago.TabIndex = 0
        Me.Lbl_Total_pago.Text = "Total pago"
        Me.Lbl_Total_pago.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Panel15)
        Me.Panel13.Location = New System.Drawing.Point(61, 4)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(885, 145)
        Me.Panel13.TabIndex = 10117
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.ChkHistoricoDeEntrada)
        Me.Panel15.Controls.Add(Me.ChkJackPot)
        Me.Panel15.Controls.Add(Me.Chk_NaoCompensados)
        Me.Panel15.Controls.Add(Me.PictureBox14)
        Me.Panel15.Controls.Add(Me.ChkCxT)
        Me.Panel15.Controls.Add(Me.Chk_AcoaSocial)
        Me.Panel15.Controls.Add(Me.PictureBox9)
        Me.Panel15.Controls.Add(Me.chk_Vale)
        Me.Panel15.Controls.Add(Me.TipoPagamento)
        Me.Panel15.Controls.Add(Me.ChkConsumoJog)
        Me.Panel15.Controls.Add(Me.PictureBox11)
        Me.Panel15.Controls.Add(Me.ChkAssociados)
        Me.Panel15.Controls.Add(Me.PictureBox7)
        Me.Panel15.Controls.Add(Me.Chk_divida_jogadores)
        Me.Panel15.Controls.Add(Me.PictureBox6)
        Me.Panel15.Controls.Add(Me.Chk_caixa)
        Me.Panel15.Controls.Add(Me.PictureBox4)
        Me.Panel15.Controls.Add(Me.Chk_movimentacao)
        Me.Panel15.Controls.Add(Me.PictureBox8)
        Me.Panel15.Controls.Add(Me.chkRanking)
        Me.Panel15.Controls.Add(Me.PictureBox5)
        Me.Panel15.Controls.Add(Me.Panel14)
        Me.Panel15.Location = New System.Drawing.Point(3, 3)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(877, 135)
        Me.Panel15.TabIndex = 10140
        '
        'ChkHistoricoDeEntrada
        '
        Me.ChkHistoricoDeEntrada.AutoSize = True
        Me.ChkHistoricoDeEntrada.BackColor = System.Drawing.Color.Transparent
        Me.ChkHistoricoDeEntrada.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHistoricoDeEntrada.ForeColor = System.Drawing.Color.Black
        Me.ChkHistoricoDeEntrada.Location = New System.Drawing.Point(713, 101)
        Me.ChkHistoricoDeEntrada.Name = "ChkHistoricoDeEntrada"
        Me.ChkHistoricoDeEntrada.Size = New System.Drawing.Size(146, 25)
        Me.ChkHistoricoDeEntrada.TabIndex = 101590
        Me.ChkHistoricoDeEntrada.Text = "Histórico de Entrada"
        Me.ChkHistoricoDeEntrada.UseVisualStyleBackColor = False
        '
        'ChkJackPot
        '
        Me.ChkJackPot.AutoSize = True
        Me.ChkJackPot.BackColor = System.Drawing.Color.Transparent
        Me.ChkJackPot.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkJackPot.ForeColor = System.Drawing.Color.Black
        Me.ChkJackPot.Location = New System.Drawing.Point(202, 61)
        Me.ChkJackPot.Name = "ChkJackPot"
        Me.ChkJackPot.Size = New System.Drawing.Size(77, 25)
        Me.ChkJackPot.TabIndex = 101589
        Me.ChkJackPot.Text = "Jack Pot"
        Me.ChkJackPot.UseVisualStyleBackColor = False
        Me.ChkJackPot.Visible = False
        '
        'Chk_NaoCompensados
        '
        Me.Chk_NaoCompensados.AutoSize = True
        Me.Chk_NaoCompensados.BackColor = System.Drawing.Color.Transparent
        Me.Chk_NaoCompensados.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_NaoCompensados.ForeColor = System.Drawing.Color.Black
        Me.Chk_NaoCompensados.Location = New System.Drawing.Point(713, 69)
        Me.Chk_NaoCompensados.Name = "Chk_NaoCompensados"
        Me.Chk_NaoCompensados.Size = New System.Drawing.Size(137, 25)
        Me.Chk_NaoCompensados.TabIndex = 101587
        Me.Chk_NaoCompensados.Text = "Não Compensados"
        Me.Chk_NaoCompensados.UseVisualStyleBackColor = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(666, 64)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 101588
        Me.PictureBox14.TabStop = False
        '
        'Chk_AcoaSocial
        '
        Me.Chk_AcoaSocial.AutoSize = True
        Me.Chk_AcoaSocial.BackColor = System.Drawing.Color.Transparent
        Me.Chk_AcoaSocial.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_AcoaSocial.ForeColor = System.Drawing.Color.Black
        Me.Chk_AcoaSocial.Location = New System.Drawing.Point(378, 60)
        Me.Chk_AcoaSocial.Name = "Chk_AcoaSocial"
        Me.Chk_AcoaSocial.Size = New System.Drawing.Size(98, 25)
        Me.Chk_AcoaSocial.TabIndex = 101586
        Me.Chk_AcoaSocial.Text = "Ação Social"
        Me.Chk_AcoaSocial.UseVisualStyleBackColor = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Gold
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(482, 55)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 10143
        Me.PictureBox9.TabStop = False
        '
        'chk_Vale
        '
        Me.chk_Vale.BackColor = System.Drawing.Color.Gold
        Me.chk_Vale.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Vale.ForeColor = System.Drawing.Color.Black
        Me.chk_Vale.Location = New System.Drawing.Point(530, 59)
        Me.chk_Vale.Name = "chk_Vale"
        Me.chk_Vale.Size = New System.Drawing.Size(61, 28)
        Me.chk_Vale.TabIndex = 10142
        Me.chk_Vale.Text = "Vale"
        Me.chk_Vale.UseVisualStyleBackColor = False
        '
        'TipoPagamento
        '
        Me.TipoPagamento.Controls.Add(Me.ChkTipoPag)
        Me.TipoPagamento.Controls.Add(Me.Label3)
        Me.TipoPagamento.Controls.Add(Me.CbxPagoFech)
        Me.TipoPagamento.Location = New System.Drawing.Point(665, 2)
        Me.TipoPagamento.Name = "TipoPagamento"
        Me.TipoPagamento.Size = New System.Drawing.Size(203, 58)
        Me.TipoPagamento.TabIndex = 101585
        '
        'ChkTipoPag
        '
        Me.ChkTipoPag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkTipoPag.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ChkTipoPag.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ChkTipoPag.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ChkTipoPag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkTipoPag.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkTipoPag.ForeColor = System.Drawing.Color.Black
        Me.ChkTipoPag.Location = New System.Drawing.Point(156, 1)
        Me.ChkTipoPag.Name = "ChkTipoPag"
        Me.ChkTipoPag.Size = New System.Drawing.Size(47, 25)
        Me.ChkTipoPag.TabIndex = 101584
        Me.ChkTipoPag.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 26)
        Me.Label3.TabIndex = 101582
        Me.Label3.Text = "Tipo de Pagamentos"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CbxPagoFech
        '
        Me.CbxPagoFech.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CbxPagoFech.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CbxPagoFech.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbxPagoFech.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CbxPagoFech.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxPagoFech.Enabled = False
        Me.CbxPagoFech.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbxPagoFech.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxPagoFech.FormattingEnabled = True
        Me.CbxPagoFech.Items.AddRange(New Object() {"", "Dinheiro", "Cartão Débito", "Cartão Crédito", "Satélite", "Vale", "Cheque", "Crédito online"})
        Me.CbxPagoFech.Location = New System.Drawing.Point(5, 26)
        Me.CbxPagoFech.Name = "CbxPagoFech"
        Me.CbxPagoFech.Size = New System.Drawing.Size(194, 29)
        Me.CbxPagoFech.TabIndex = 101587
        '
        'ChkConsumoJog
        '
        Me.ChkConsumoJog.AutoSize = True
        Me.ChkConsumoJog.BackColor = System.Drawing.Color.Transparent
        Me.ChkConsumoJog.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkConsumoJog.ForeColor = System.Drawing.Color.Black
        Me.ChkConsumoJog.Location = New System.Drawing.Point(530, 100)
        Me.ChkConsumoJog.Name = "ChkConsumoJog"
        Me.ChkConsumoJog.Size = New System.Drawing.Size(126, 25)
        Me.ChkConsumoJog.TabIndex = 101580
        Me.ChkConsumoJog.Text = "Consumo de Jog."
        Me.ChkConsumoJog.UseVisualStyleBackColor = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(483, 95)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 101581
        Me.PictureBox11.TabStop = False
        '
        'ChkAssociados
        '
        Me.ChkAssociados.AutoSize = True
        Me.ChkAssociados.BackColor = System.Drawing.Color.Transparent
        Me.ChkAssociados.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAssociados.ForeColor = System.Drawing.Color.Black
        Me.ChkAssociados.Location = New System.Drawing.Point(381, 99)
        Me.ChkAssociados.Name = "ChkAssociados"
        Me.ChkAssociados.Size = New System.Drawing.Size(95, 25)
        Me.ChkAssociados.TabIndex = 10140
        Me.ChkAssociados.Text = "Associados"
        Me.ChkAssociados.UseVisualStyleBackColor = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(334, 74)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 10141
        Me.PictureBox7.TabStop = False
        '
        'Chk_divida_jogadores
        '
        Me.Chk_divida_jogadores.AutoSize = True
        Me.Chk_divida_jogadores.BackColor = System.Drawing.Color.Transparent
        Me.Chk_divida_jogadores.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_divida_jogadores.ForeColor = System.Drawing.Color.Black
        Me.Chk_divida_jogadores.Location = New System.Drawing.Point(201, 99)
        Me.Chk_divida_jogadores.Name = "Chk_divida_jogadores"
        Me.Chk_divida_jogadores.Size = New System.Drawing.Size(130, 25)
        Me.Chk_divida_jogadores.TabIndex = 10101
        Me.Chk_divida_jogadores.Text = "Saldo de clientes"
        Me.Chk_divida_jogadores.UseVisualStyleBackColor = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(121, 74)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 10102
        Me.PictureBox6.TabStop = False
        '
        'Chk_caixa
        '
        Me.Chk_caixa.AutoSize = True
        Me.Chk_caixa.BackColor = System.Drawing.Color.Transparent
        Me.Chk_caixa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Chk_caixa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Chk_caixa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Chk_caixa.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_caixa.ForeColor = System.Drawing.Color.Black
        Me.Chk_caixa.Location = New System.Drawing.Point(48, 100)
        Me.Chk_caixa.Name = "Chk_caixa"
        Me.Chk_caixa.Size = New System.Drawing.Size(58, 25)
        Me.Chk_caixa.TabIndex = 10101
        Me.Chk_caixa.Text = "Caixa"
        Me.Chk_caixa.UseVisualStyleBackColor = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(5, 94)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 10102
        Me.PictureBox4.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(5, 54)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 10138
        Me.PictureBox8.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(5, 4)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 10097
        Me.PictureBox5.TabStop = False
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Controls.Add(Me.fr_torneio_9)
        Me.Panel14.Controls.Add(Me.fr_resumo)
        Me.Panel14.Controls.Add(Me.PictureBox13)
        Me.Panel14.Controls.Add(Me.PictureBox10)
        Me.Panel14.Controls.Add(Me.fr_ficha_9)
        Me.Panel14.Controls.Add(Me.PictureBox12)
        Me.Panel14.Controls.Add(Me.fr_bar_9)
        Me.Panel14.Location = New System.Drawing.Point(148, 2)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(511, 50)
        Me.Panel14.TabIndex = 10139
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(248, 4)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 10100
        Me.PictureBox13.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(9, 5)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 10098
        Me.PictureBox10.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(122, 5)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 10099
        Me.PictureBox12.TabStop = False
        '
        'Cbo_clientes
        '
        Me.Cbo_clientes.Enabled = False
        Me.Cbo_clientes.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbo_clientes.FormattingEnabled = True
        Me.Cbo_clientes.Items.AddRange(New Object() {""})
        Me.Cbo_clientes.Location = New System.Drawing.Point(101, 4)
        Me.Cbo_clientes.Name = "Cbo_clientes"
        Me.Cbo_clientes.Size = New System.Drawing.Size(466, 32)
        Me.Cbo_clientes.TabIndex = 10103
        '
        'Panel_Bar_Fichas_Torneio_movimentacao_caixa
        '
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.Controls.Add(Me.Panel3)
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.Controls.Add(Me.Panel7)
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.Controls.Add(Me.Panel9)
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.Location = New System.Drawing.Point(61, 347)
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.Name = "Panel_Bar_Fichas_Torneio_movimentacao_caixa"
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.Size = New System.Drawing.Size(816, 161)
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.TabIndex = 10118
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.Visible = False
        '
        'Panel18
        '
        Me.Panel18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel18.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.DataGridView12)
        Me.Panel18.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel18.Location = New System.Drawing.Point(61, 514)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(950, 48)
        Me.Panel18.TabIndex = 10119
        '
        'Txt_count
        '
        Me.Txt_count.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_count.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_count.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_count.Location = New System.Drawing.Point(883, 475)
        Me.Txt_count.Name = "Txt_count"
        Me.Txt_count.ReadOnly = True
        Me.Txt_count.Size = New System.Drawing.Size(122, 29)
        Me.Txt_count.TabIndex = 10120
        Me.Txt_count.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Txt_count.Visible = False
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.Btn_torneios)
        Me.Panel19.Controls.Add(Me.Btn_ranking)
        Me.Panel19.Controls.Add(Me.Btn_incluir_torneio)
        Me.Panel19.Location = New System.Drawing.Point(952, 4)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(59, 145)
        Me.Panel19.TabIndex = 101574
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
        Me.Btn_torneios.Location = New System.Drawing.Point(4, 49)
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
        Me.Btn_ranking.Location = New System.Drawing.Point(4, 95)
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
        Me.Btn_incluir_torneio.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_incluir_torneio.Image = CType(resources.GetObject("Btn_incluir_torneio.Image"), System.Drawing.Image)
        Me.Btn_incluir_torneio.Location = New System.Drawing.Point(4, 3)
        Me.Btn_incluir_torneio.Name = "Btn_incluir_torneio"
        Me.Btn_incluir_torneio.Size = New System.Drawing.Size(48, 43)
        Me.Btn_incluir_torneio.TabIndex = 10133
        Me.Btn_incluir_torneio.UseVisualStyleBackColor = True
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel22.Controls.Add(Me.Txt_Total_Cta)
        Me.Panel22.Controls.Add(Me.Lbl_Total_Cta)
        Me.Panel22.Location = New System.Drawing.Point(3, 2)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(261, 38)
        Me.Panel22.TabIndex = 10144
        '
        'Txt_Total_Cta
        '
        Me.Txt_Total_Cta.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_Total_Cta.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Total_Cta.Location = New System.Drawing.Point(119, 3)
        Me.Txt_Total_Cta.Name = "Txt_Total_Cta"
        Me.Txt_Total_Cta.ReadOnly = True
        Me.Txt_Total_Cta.Size = New System.Drawing.Size(135, 29)
        Me.Txt_Total_Cta.TabIndex = 10145
        Me.Txt_Total_Cta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Total_Cta
        '
        Me.Lbl_Total_Cta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Total_Cta.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Total_Cta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Total_Cta.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Total_Cta.ForeColor = System.Drawing.Color.White
        Me.Lbl_Total_Cta.Location = New System.Drawing.Point(3, 3)
        Me.Lbl_Total_Cta.Name = "Lbl_Total_Cta"
        Me.Lbl_Total_Cta.Size = New System.Drawing.Size(110, 29)
        Me.Lbl_Total_Cta.TabIndex = 0
        Me.Lbl_Total_Cta.Text = "Total:"
        Me.Lbl_Total_Cta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Ranking
        '
        Me.Panel_Ranking.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_Ranking.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Ranking.Controls.Add(Me.Panel_documento)
        Me.Panel_Ranking.Controls.Add(Me.Panel1)
        Me.Panel_Ranking.Controls.Add(Me.Panel2)
        Me.Panel_Ranking.Location = New System.Drawing.Point(61, 209)
        Me.Panel_Ranking.Name = "Panel_Ranking"
        Me.Panel_Ranking.Size = New System.Drawing.Size(610, 141)
        Me.Panel_Ranking.TabIndex = 101575
        Me.Panel_Ranking.Visible = False
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.ChkCxCAnalitico)
        Me.Panel23.Controls.Add(Me.Bt_confirma_9)
        Me.Panel23.Controls.Add(Me.ChkCxTodos)
        Me.Panel23.Controls.Add(Me.ChkCxC)
        Me.Panel23.Controls.Add(Me.ChkCxF)
        Me.Panel23.Controls.Add(Me.ChkCxM)
        Me.Panel23.Controls.Add(Me.Lbl_seleccionado)
        Me.Panel23.Location = New System.Drawing.Point(61, 152)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(610, 56)
        Me.Panel23.TabIndex = 101576
        '
        'ChkCxCAnalitico
        '
        Me.ChkCxCAnalitico.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkCxCAnalitico.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ChkCxCAnalitico.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ChkCxCAnalitico.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ChkCxCAnalitico.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkCxCAnalitico.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkCxCAnalitico.ForeColor = System.Drawing.Color.Black
        Me.ChkCxCAnalitico.Image = CType(resources.GetObject("ChkCxCAnalitico.Image"), System.Drawing.Image)
        Me.ChkCxCAnalitico.Location = New System.Drawing.Point(319, 10)
        Me.ChkCxCAnalitico.Name = "ChkCxCAnalitico"
        Me.ChkCxCAnalitico.Size = New System.Drawing.Size(53, 36)
        Me.ChkCxCAnalitico.TabIndex = 101583
        Me.ToolTip1.SetToolTip(Me.ChkCxCAnalitico, "Analítico")
        Me.ChkCxCAnalitico.UseVisualStyleBackColor = False
        '
        'Bt_confirma_9
        '
        Me.Bt_confirma_9.BackColor = System.Drawing.Color.Transparent
        Me.Bt_confirma_9.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Bt_confirma_9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Bt_confirma_9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Bt_confirma_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_confirma_9.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt_confirma_9.Image = CType(resources.GetObject("Bt_confirma_9.Image"), System.Drawing.Image)
        Me.Bt_confirma_9.Location = New System.Drawing.Point(552, 6)
        Me.Bt_confirma_9.Name = "Bt_confirma_9"
        Me.Bt_confirma_9.Size = New System.Drawing.Size(48, 43)
        Me.Bt_confirma_9.TabIndex = 10079
        Me.ToolTip1.SetToolTip(Me.Bt_confirma_9, "Confirmar")
        Me.Bt_confirma_9.UseVisualStyleBackColor = False
        '
        'ChkCxTodos
        '
        Me.ChkCxTodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkCxTodos.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ChkCxTodos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ChkCxTodos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ChkCxTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkCxTodos.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkCxTodos.ForeColor = System.Drawing.Color.Black
        Me.ChkCxTodos.Location = New System.Drawing.Point(239, 8)
        Me.ChkCxTodos.Name = "ChkCxTodos"
        Me.ChkCxTodos.Size = New System.Drawing.Size(76, 36)
        Me.ChkCxTodos.TabIndex = 101583
        Me.ChkCxTodos.Text = "Todos"
        Me.ChkCxTodos.UseVisualStyleBackColor = False
        Me.ChkCxTodos.Visible = False
        '
        'ChkCxC
        '
        Me.ChkCxC.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkCxC.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ChkCxC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ChkCxC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ChkCxC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkCxC.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkCxC.ForeColor = System.Drawing.Color.Black
        Me.ChkCxC.Image = CType(resources.GetObject("ChkCxC.Image"), System.Drawing.Image)
        Me.ChkCxC.Location = New System.Drawing.Point(321, 8)
        Me.ChkCxC.Name = "ChkCxC"
        Me.ChkCxC.Size = New System.Drawing.Size(53, 36)
        Me.ChkCxC.TabIndex = 101582
        Me.ChkCxC.UseVisualStyleBackColor = False
        Me.ChkCxC.Visible = False
        '
        'ChkCxT
        '
        Me.ChkCxT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkCxT.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ChkCxT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ChkCxT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ChkCxT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkCxT.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkCxT.ForeColor = System.Drawing.Color.Black
        Me.ChkCxT.Image = CType(resources.GetObject("ChkCxT.Image"), System.Drawing.Image)
        Me.ChkCxT.Location = New System.Drawing.Point(493, 69)
        Me.ChkCxT.Name = "ChkCxT"
        Me.ChkCxT.Size = New System.Drawing.Size(53, 36)
        Me.ChkCxT.TabIndex = 101581
        Me.ToolTip1.SetToolTip(Me.ChkCxT, "Torneio")
        Me.ChkCxT.UseVisualStyleBackColor = False
        Me.ChkCxT.Visible = False
        '
        'ChkCxF
        '
        Me.ChkCxF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkCxF.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ChkCxF.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ChkCxF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ChkCxF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkCxF.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkCxF.ForeColor = System.Drawing.Color.Black
        Me.ChkCxF.Image = CType(resources.GetObject("ChkCxF.Image"), System.Drawing.Image)
        Me.ChkCxF.Location = New System.Drawing.Point(433, 8)
        Me.ChkCxF.Name = "ChkCxF"
        Me.ChkCxF.Size = New System.Drawing.Size(53, 36)
        Me.ChkCxF.TabIndex = 101580
        Me.ToolTip1.SetToolTip(Me.ChkCxF, "Fichas")
        Me.ChkCxF.UseVisualStyleBackColor = False
        Me.ChkCxF.Visible = False
        '
        'ChkCxM
        '
        Me.ChkCxM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkCxM.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ChkCxM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ChkCxM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ChkCxM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkCxM.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkCxM.ForeColor = System.Drawing.Color.Black
        Me.ChkCxM.Image = CType(resources.GetObject("ChkCxM.Image"), System.Drawing.Image)
        Me.ChkCxM.Location = New System.Drawing.Point(378, 8)
        Me.ChkCxM.Name = "ChkCxM"
        Me.ChkCxM.Size = New System.Drawing.Size(53, 36)
        Me.ChkCxM.TabIndex = 101579
        Me.ToolTip1.SetToolTip(Me.ChkCxM, "Bar")
        Me.ChkCxM.UseVisualStyleBackColor = False
        Me.ChkCxM.Visible = False
        '
        'Lbl_seleccionado
        '
        Me.Lbl_seleccionado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_seleccionado.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_seleccionado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_seleccionado.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_seleccionado.ForeColor = System.Drawing.Color.White
        Me.Lbl_seleccionado.Location = New System.Drawing.Point(3, 3)
        Me.Lbl_seleccionado.Name = "Lbl_seleccionado"
        Me.Lbl_seleccionado.Size = New System.Drawing.Size(546, 49)
        Me.Lbl_seleccionado.TabIndex = 0
        Me.Lbl_seleccionado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Divida_jogadores
        '
        Me.Panel_Divida_jogadores.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_Divida_jogadores.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Divida_jogadores.Controls.Add(Me.Panel22)
        Me.Panel_Divida_jogadores.Location = New System.Drawing.Point(384, 258)
        Me.Panel_Divida_jogadores.Name = "Panel_Divida_jogadores"
        Me.Panel_Divida_jogadores.Size = New System.Drawing.Size(487, 109)
        Me.Panel_Divida_jogadores.TabIndex = 101577
        Me.Panel_Divida_jogadores.Visible = False
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.Btn_limpa_cbo_clientes)
        Me.Panel17.Controls.Add(Me.Cbo_clientes)
        Me.Panel17.Controls.Add(Me.Label1)
        Me.Panel17.Location = New System.Drawing.Point(62, 211)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(609, 40)
        Me.Panel17.TabIndex = 101578
        '
        'Btn_limpa_cbo_clientes
        '
        Me.Btn_limpa_cbo_clientes.BackColor = System.Drawing.Color.Transparent
        Me.Btn_limpa_cbo_clientes.BackgroundImage = CType(resources.GetObject("Btn_limpa_cbo_clientes.BackgroundImage"), System.Drawing.Image)
        Me.Btn_limpa_cbo_clientes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_limpa_cbo_clientes.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_limpa_cbo_clientes.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_limpa_cbo_clientes.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_limpa_cbo_clientes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_limpa_cbo_clientes.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_limpa_cbo_clientes.Location = New System.Drawing.Point(570, 4)
        Me.Btn_limpa_cbo_clientes.Name = "Btn_limpa_cbo_clientes"
        Me.Btn_limpa_cbo_clientes.Size = New System.Drawing.Size(31, 32)
        Me.Btn_limpa_cbo_clientes.TabIndex = 10107
        Me.ToolTip1.SetToolTip(Me.Btn_limpa_cbo_clientes, "Limpar")
        Me.Btn_limpa_cbo_clientes.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 32)
        Me.Label1.TabIndex = 10101
        Me.Label1.Text = "&Jogador   :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 51)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10097
        Me.PictureBox2.TabStop = False
        '
        'Rdb_Excel_Sintetico
        '
        Me.Rdb_Excel_Sintetico.AutoSize = True
        Me.Rdb_Excel_Sintetico.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.Rdb_Excel_Sintetico.Location = New System.Drawing.Point(128, 61)
        Me.Rdb_Excel_Sintetico.Name = "Rdb_Excel_Sintetico"
        Me.Rdb_Excel_Sintetico.Size = New System.Drawing.Size(80, 25)
        Me.Rdb_Excel_Sintetico.TabIndex = 10070
        Me.Rdb_Excel_Sintetico.Text = "Sintético"
        Me.ToolTip1.SetToolTip(Me.Rdb_Excel_Sintetico, "Gerar lista de presença no excel")
        Me.Rdb_Excel_Sintetico.UseVisualStyleBackColor = True
        '
        'Rdb_Excel_Analitico
        '
        Me.Rdb_Excel_Analitico.AutoSize = True
        Me.Rdb_Excel_Analitico.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.Rdb_Excel_Analitico.Location = New System.Drawing.Point(14, 62)
        Me.Rdb_Excel_Analitico.Name = "Rdb_Excel_Analitico"
        Me.Rdb_Excel_Analitico.Size = New System.Drawing.Size(80, 25)
        Me.Rdb_Excel_Analitico.TabIndex = 10069
        Me.Rdb_Excel_Analitico.Text = "Analítico"
        Me.ToolTip1.SetToolTip(Me.Rdb_Excel_Analitico, "Gerar lista de presença no excel")
        Me.Rdb_Excel_Analitico.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(833, 418)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 33)
        Me.Button1.TabIndex = 101580
        Me.ToolTip1.SetToolTip(Me.Button1, "Confirmar")
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'GbxRelatorioPresenca
        '
        Me.GbxRelatorioPresenca.BackColor = System.Drawing.Color.Transparent
        Me.GbxRelatorioPresenca.Controls.Add(Me.Panel16)
        Me.GbxRelatorioPresenca.Controls.Add(Me.Rdb_Excel_Sintetico)
        Me.GbxRelatorioPresenca.Controls.Add(Me.Rdb_Excel_Analitico)
        Me.GbxRelatorioPresenca.Controls.Add(Me.Panel20)
        Me.GbxRelatorioPresenca.Location = New System.Drawing.Point(674, 204)
        Me.GbxRelatorioPresenca.Name = "GbxRelatorioPresenca"
        Me.GbxRelatorioPresenca.Size = New System.Drawing.Size(216, 130)
        Me.GbxRelatorioPresenca.TabIndex = 101579
        Me.GbxRelatorioPresenca.TabStop = False
        Me.GbxRelatorioPresenca.Visible = False
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel16.Controls.Add(Me.Label5)
        Me.Panel16.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.Panel16.Location = New System.Drawing.Point(7, 10)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(204, 46)
        Me.Panel16.TabIndex = 10071
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.SeaGreen
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(5, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(194, 33)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "RELATÓRIO DE PRESENÇA"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel20.Controls.Add(Me.Txt_Linhas)
        Me.Panel20.Controls.Add(Me.Label6)
        Me.Panel20.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.Panel20.Location = New System.Drawing.Point(7, 89)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(203, 34)
        Me.Panel20.TabIndex = 10073
        '
        'Txt_Linhas
        '
        Me.Txt_Linhas.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.Txt_Linhas.Location = New System.Drawing.Point(66, 3)
        Me.Txt_Linhas.Name = "Txt_Linhas"
        Me.Txt_Linhas.ReadOnly = True
        Me.Txt_Linhas.Size = New System.Drawing.Size(130, 26)
        Me.Txt_Linhas.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.Label6.Location = New System.Drawing.Point(3, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 21)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "&Linhas  :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label7.Location = New System.Drawing.Point(234, 79)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 24)
        Me.Label7.TabIndex = 10117
        Me.Label7.Text = "&Jackpot  :"
        '
        'Txt_tot_jackpot
        '
        Me.Txt_tot_jackpot.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_tot_jackpot.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_tot_jackpot.Location = New System.Drawing.Point(320, 74)
        Me.Txt_tot_jackpot.Name = "Txt_tot_jackpot"
        Me.Txt_tot_jackpot.ReadOnly = True
        Me.Txt_tot_jackpot.Size = New System.Drawing.Size(122, 29)
        Me.Txt_tot_jackpot.TabIndex = 10118
        Me.Txt_tot_jackpot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrmRelatorios
        '
        Me.AcceptButton = Me.Bt_confirma_9
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1016, 566)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa)
        Me.Controls.Add(Me.GbxRelatorioPresenca)
        Me.Controls.Add(Me.Panel_Ranking)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel_Divida_jogadores)
        Me.Controls.Add(Me.Panel23)
        Me.Controls.Add(Me.Panel18)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Txt_count)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Panel13)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmRelatorios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ".:RELATÓRIOS:."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel_documento.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TipoPagamento.ResumeLayout(False)
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Bar_Fichas_Torneio_movimentacao_caixa.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel_Ranking.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel_Divida_jogadores.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GbxRelatorioPresenca.ResumeLayout(False)
        Me.GbxRelatorioPresenca.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
