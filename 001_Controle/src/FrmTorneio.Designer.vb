Partial Class FrmTorneio
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTorneio))
        Me.fr_saldo = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.BtnChipCount = New System.Windows.Forms.Button()
        Me.BtnPreChipCount = New System.Windows.Forms.Button()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.fr_qtdfichas_5 = New System.Windows.Forms.TextBox()
        Me.fr_cliente_cartao_5 = New System.Windows.Forms.ComboBox()
        Me.tr_tot_premio = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.tot_pote = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.tr_tot_dealer = New System.Windows.Forms.TextBox()
        Me.LblTaxaAdmin = New System.Windows.Forms.Label()
        Me.fr_tr_garantidos = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.fr_tr_chip_time = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.fr_tr_raque = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.fr_tr_valor = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.fr_tr_fichas = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.fr_tr_addon = New System.Windows.Forms.TextBox()
        Me.LblAddon = New System.Windows.Forms.Label()
        Me.fr_tr_Rebuy = New System.Windows.Forms.TextBox()
        Me.LblRebuy = New System.Windows.Forms.Label()
        Me.fr_tr_entrada = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.fr_dinheiro_5 = New System.Windows.Forms.TextBox()
        Me.CbxPagoFech = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.fr_troco_5 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.fr_tot_pag_5 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.fr_tot_ger_5 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.fr_nome_mat_cartao_5 = New System.Windows.Forms.ComboBox()
        Me.Fr_cartao_cliente_5 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UltimaColocaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZeraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZeraTudoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Txt_Reentrada = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_tr_start_by = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Chk_cortesia = New System.Windows.Forms.CheckBox()
        Me.Chk_estado = New System.Windows.Forms.CheckBox()
        Me.Chk_taxa_dealer = New System.Windows.Forms.CheckBox()
        Me.CbxPagoForma = New System.Windows.Forms.ComboBox()
        Me.CbxTipoCompra = New System.Windows.Forms.ComboBox()
        Me.fr_data_10 = New System.Windows.Forms.DateTimePicker()
        Me.txtCount = New System.Windows.Forms.Label()
        Me.Txfechamcont = New System.Windows.Forms.TextBox()
        Me.TxtUltimaSelct = New System.Windows.Forms.TextBox()
        Me.TxtCount1 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Panel_documento = New System.Windows.Forms.Panel()
        Me.Btn_Tutorial = New System.Windows.Forms.Button()
        Me.Btn_Relatorios = New System.Windows.Forms.Button()
        Me.Btn_ranking = New System.Windows.Forms.Button()
        Me.Btn_incluir_torneio = New System.Windows.Forms.Button()
        Me.Btn_Cliente = New System.Windows.Forms.Button()
        Me.Btn_Bar = New System.Windows.Forms.Button()
        Me.Btn_Vincular_cartao = New System.Windows.Forms.Button()
        Me.Btn_Fichas = New System.Windows.Forms.Button()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.Btn_Cartaoes_abertos = New System.Windows.Forms.Button()
        Me.Btn_trocar_caixa = New System.Windows.Forms.Button()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btn_limpa_cartao = New System.Windows.Forms.Button()
        Me.Txt_ver_precio_tipovenda = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Txt_Qtd_fichas_da_venda = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Bt_confirma_5 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chk_imprimir = New System.Windows.Forms.CheckBox()
        Me.Chk_SuperAddon = New System.Windows.Forms.CheckBox()
        Me.ChkPagoAcoaSocial = New System.Windows.Forms.CheckBox()
        Me.Chk_Gratuito = New System.Windows.Forms.CheckBox()
        Me.GrbAcaoSocial = New System.Windows.Forms.GroupBox()
        Me.TxtAcSDin = New System.Windows.Forms.TextBox()
        Me.ChkTodasVendasAcaoSocial = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtAcSFich = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.PanelLimiteCredito = New System.Windows.Forms.Panel()
        Me.TxtLimiteCred = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Bt_exclui_5 = New System.Windows.Forms.Button()
        Me.fr_imprimir_5 = New System.Windows.Forms.Button()
        Me.Lbl_encabe_caixa = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TxtValorCartaoCobrado = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.Bt_fechar_5 = New System.Windows.Forms.Button()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.PicLogo_evento = New System.Windows.Forms.PictureBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.ck_ajuste = New System.Windows.Forms.CheckBox()
        Me.BtnCaixaGeral = New System.Windows.Forms.Button()
        Me.PnlPerDealer = New System.Windows.Forms.Panel()
        Me.TxtPerDealer = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.BtnRelatorio = New System.Windows.Forms.Button()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.PanelRebuy = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Btn_RJ = New System.Windows.Forms.Button()
        Me.DTP_Data_Assiado = New System.Windows.Forms.DateTimePicker()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.Dgvtorneios = New System.Windows.Forms.DataGridView()
        Me.BtnMapaMesas = New System.Windows.Forms.Button()
        Me.Chk_ComFichas = New System.Windows.Forms.CheckBox()
        Me.Panel_Buscar = New System.Windows.Forms.Panel()
        Me.Lbl_Buscar = New System.Windows.Forms.Label()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.PrintDocumentFichas = New System.Drawing.Printing.PrintDocument()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.DTPVencido = New System.Windows.Forms.DateTimePicker()
        Me.DTPCaixa = New System.Windows.Forms.DateTimePicker()
        Me.PrintDocumentPremio = New System.Drawing.Printing.PrintDocument()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PrintDocumentRJ = New System.Drawing.Printing.PrintDocument()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDocumentRelacaoJog = New System.Drawing.Printing.PrintDocument()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel_documento.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GrbAcaoSocial.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.PanelLimiteCredito.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel28.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel38.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel29.SuspendLayout()
        CType(Me.PicLogo_evento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.PnlPerDealer.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.PanelRebuy.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel33.SuspendLayout()
        CType(Me.Dgvtorneios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Buscar.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel35.SuspendLayout()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel36.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel32.SuspendLayout()
        Me.SuspendLayout()
        '
        'fr_saldo
        '
        Me.fr_saldo.AcceptsTab = True
        Me.fr_saldo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_saldo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_saldo.ForeColor = System.Drawing.Color.Black
        Me.fr_saldo.Location = New System.Drawing.Point(2, 22)
        Me.fr_saldo.Name = "fr_saldo"
        Me.fr_saldo.ReadOnly = True
        Me.fr_saldo.Size = New System.Drawing.Size(125, 29)
        Me.fr_saldo.TabIndex = 4
        Me.fr_saldo.Text = "0,00"
        Me.fr_saldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label103
        '
        Me.Label103.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label103.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.Black
        Me.Label103.Location = New System.Drawing.Point(0, 0)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(130, 23)
        Me.Label103.TabIndex = 10108
        Me.Label103.Text = "Saldo R$"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnChipCount
        '
        Me.BtnChipCount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BtnChipCount.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnChipCount.FlatAppearance.BorderSize = 3
        Me.BtnChipCount.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.BtnChipCount.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnChipCount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnChipCount.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnChipCount.Location = New System.Drawing.Point(128, 19)
        Me.BtnChipCount.Name = "BtnChipCount"
        Me.BtnChipCount.Size = New System.Drawing.Size(105, 36)
        Me.BtnChipCount.TabIndex = 10106
        Me.BtnChipCount.Text = "Chip-Count"
        Me.BtnChipCount.UseVisualStyleBackColor = True
        Me.BtnChipCount.Visible = False
        '
        'BtnPreChipCount
        '
        Me.BtnPreChipCount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BtnPreChipCount.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnPreChipCount.FlatAppearance.BorderSize = 3
        Me.BtnPreChipCount.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.BtnPreChipCount.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnPreChipCount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPreChipCount.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPreChipCount.Location = New System.Drawing.Point(4, 19)
        Me.BtnPreChipCount.Name = "BtnPreChipCount"
        Me.BtnPreChipCount.Size = New System.Drawing.Size(118, 36)
        Me.BtnPreChipCount.TabIndex = 10105
        Me.BtnPreChipCount.Text = "Pre-Chip-Count"
        Me.BtnPreChipCount.UseVisualStyleBackColor = True
        Me.BtnPreChipCount.Visible = False
        '
        'Label102
        '
        Me.Label102.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label102.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.Black
        Me.Label102.Location = New System.Drawing.Point(0, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(130, 22)
        Me.Label102.TabIndex = 10103
        Me.Label102.Text = "Chip.Count"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_qtdfichas_5
        '
        Me.fr_qtdfichas_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_qtdfichas_5.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_qtdfichas_5.ForeColor = System.Drawing.Color.Black
        Me.fr_qtdfichas_5.Location = New System.Drawing.Point(3, 32)
        Me.fr_qtdfichas_5.Name = "fr_qtdfichas_5"
        Me.fr_qtdfichas_5.ReadOnly = True
        Me.fr_qtdfichas_5.Size = New System.Drawing.Size(122, 29)
        Me.fr_qtdfichas_5.TabIndex = 12
        Me.fr_qtdfichas_5.Text = "0"
        Me.fr_qtdfichas_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fr_cliente_cartao_5
        '
        Me.fr_cliente_cartao_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_cliente_cartao_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.fr_cliente_cartao_5.Dock = System.Windows.Forms.DockStyle.Left
        Me.fr_cliente_cartao_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_cliente_cartao_5.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_cliente_cartao_5.ForeColor = System.Drawing.Color.Black
        Me.fr_cliente_cartao_5.Location = New System.Drawing.Point(80, 0)
        Me.fr_cliente_cartao_5.Name = "fr_cliente_cartao_5"
        Me.fr_cliente_cartao_5.Size = New System.Drawing.Size(310, 29)
        Me.fr_cliente_cartao_5.TabIndex = 0
        '
        'tr_tot_premio
        '
        Me.tr_tot_premio.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tr_tot_premio.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.tr_tot_premio.ForeColor = System.Drawing.Color.Black
        Me.tr_tot_premio.Location = New System.Drawing.Point(4, 21)
        Me.tr_tot_premio.Name = "tr_tot_premio"
        Me.tr_tot_premio.ReadOnly = True
        Me.tr_tot_premio.Size = New System.Drawing.Size(121, 29)
        Me.tr_tot_premio.TabIndex = 2
        Me.tr_tot_premio.Text = "0,00"
        Me.tr_tot_premio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label101
        '
        Me.Label101.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label101.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.Black
        Me.Label101.Location = New System.Drawing.Point(0, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(130, 21)
        Me.Label101.TabIndex = 10100
        Me.Label101.Text = "Prêmio R$"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tot_pote
        '
        Me.tot_pote.AcceptsReturn = True
        Me.tot_pote.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tot_pote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tot_pote.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.tot_pote.ForeColor = System.Drawing.Color.Black
        Me.tot_pote.Location = New System.Drawing.Point(0, 23)
        Me.tot_pote.Name = "tot_pote"
        Me.tot_pote.ReadOnly = True
        Me.tot_pote.Size = New System.Drawing.Size(97, 29)
        Me.tot_pote.TabIndex = 15
        Me.tot_pote.Text = "0,00"
        Me.tot_pote.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label100
        '
        Me.Label100.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label100.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.Black
        Me.Label100.Location = New System.Drawing.Point(0, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(97, 23)
        Me.Label100.TabIndex = 10098
        Me.Label100.Text = "J.Pote R$ "
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tr_tot_dealer
        '
        Me.tr_tot_dealer.AcceptsReturn = True
        Me.tr_tot_dealer.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tr_tot_dealer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tr_tot_dealer.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tr_tot_dealer.ForeColor = System.Drawing.Color.Black
        Me.tr_tot_dealer.Location = New System.Drawing.Point(0, 23)
        Me.tr_tot_dealer.Name = "tr_tot_dealer"
        Me.tr_tot_dealer.ReadOnly = True
        Me.tr_tot_dealer.Size = New System.Drawing.Size(97, 29)
        Me.tr_tot_dealer.TabIndex = 14
        Me.tr_tot_dealer.Text = "0,00"
        Me.tr_tot_dealer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblTaxaAdmin
        '
        Me.LblTaxaAdmin.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblTaxaAdmin.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTaxaAdmin.ForeColor = System.Drawing.Color.Black
        Me.LblTaxaAdmin.Location = New System.Drawing.Point(0, 0)
        Me.LblTaxaAdmin.Name = "LblTaxaAdmin"
        Me.LblTaxaAdmin.Size = New System.Drawing.Size(97, 23)
        Me.LblTaxaAdmin.TabIndex = 10096
        Me.LblTaxaAdmin.Text = "Dealer R$"
        Me.LblTaxaAdmin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tr_garantidos
        '
        Me.fr_tr_garantidos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tr_garantidos.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tr_garantidos.ForeColor = System.Drawing.Color.Black
        Me.fr_tr_garantidos.Location = New System.Drawing.Point(3, 21)
        Me.fr_tr_garantidos.Name = "fr_tr_garantidos"
        Me.fr_tr_garantidos.ReadOnly = True
        Me.fr_tr_garantidos.Size = New System.Drawing.Size(122, 29)
        Me.fr_tr_garantidos.TabIndex = 1
        Me.fr_tr_garantidos.Text = "0,00"
        Me.fr_tr_garantidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label94
        '
        Me.Label94.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label94.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.Black
        Me.Label94.Location = New System.Drawing.Point(0, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(130, 26)
        Me.Label94.TabIndex = 10093
        Me.Label94.Text = "Garant. R$"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tr_chip_time
        '
        Me.fr_tr_chip_time.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tr_chip_time.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tr_chip_time.ForeColor = System.Drawing.Color.Black
        Me.fr_tr_chip_time.Location = New System.Drawing.Point(3, 31)
        Me.fr_tr_chip_time.Name = "fr_tr_chip_time"
        Me.fr_tr_chip_time.ReadOnly = True
        Me.fr_tr_chip_time.Size = New System.Drawing.Size(122, 29)
        Me.fr_tr_chip_time.TabIndex = 10
        Me.fr_tr_chip_time.Text = "0"
        Me.fr_tr_chip_time.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label86
        '
        Me.Label86.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label86.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.Black
        Me.Label86.Location = New System.Drawing.Point(0, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(130, 24)
        Me.Label86.TabIndex = 10092
        Me.Label86.Text = "Nº.Bônus Hr."
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tr_raque
        '
        Me.fr_tr_raque.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tr_raque.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fr_tr_raque.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_tr_raque.ForeColor = System.Drawing.Color.Black
        Me.fr_tr_raque.Location = New System.Drawing.Point(0, 23)
        Me.fr_tr_raque.Name = "fr_tr_raque"
        Me.fr_tr_raque.ReadOnly = True
        Me.fr_tr_raque.Size = New System.Drawing.Size(97, 29)
        Me.fr_tr_raque.TabIndex = 13
        Me.fr_tr_raque.Text = "0,00"
        Me.fr_tr_raque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label80
        '
        Me.Label80.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label80.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(0, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(97, 23)
        Me.Label80.TabIndex = 10090
        Me.Label80.Text = "Rake R$ "
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tr_valor
        '
        Me.fr_tr_valor.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tr_valor.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tr_valor.ForeColor = System.Drawing.Color.Black
        Me.fr_tr_valor.Location = New System.Drawing.Point(3, 21)
        Me.fr_tr_valor.Name = "fr_tr_valor"
        Me.fr_tr_valor.ReadOnly = True
        Me.fr_tr_valor.Size = New System.Drawing.Size(123, 29)
        Me.fr_tr_valor.TabIndex = 3
        Me.fr_tr_valor.Text = "0,00"
        Me.fr_tr_valor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label79
        '
        Me.Label79.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label79.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(0, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(130, 21)
        Me.Label79.TabIndex = 10088
        Me.Label79.Text = "Total R$"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tr_fichas
        '
        Me.fr_tr_fichas.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tr_fichas.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tr_fichas.ForeColor = System.Drawing.Color.Black
        Me.fr_tr_fichas.Location = New System.Drawing.Point(3, 31)
        Me.fr_tr_fichas.Name = "fr_tr_fichas"
        Me.fr_tr_fichas.ReadOnly = True
        Me.fr_tr_fichas.Size = New System.Drawing.Size(123, 29)
        Me.fr_tr_fichas.TabIndex = 11
        Me.fr_tr_fichas.Text = "0"
        Me.fr_tr_fichas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label78
        '
        Me.Label78.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label78.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Black
        Me.Label78.Location = New System.Drawing.Point(0, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(130, 24)
        Me.Label78.TabIndex = 10086
        Me.Label78.Text = "Tot. Fichas"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tr_addon
        '
        Me.fr_tr_addon.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tr_addon.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tr_addon.ForeColor = System.Drawing.Color.Black
        Me.fr_tr_addon.Location = New System.Drawing.Point(3, 30)
        Me.fr_tr_addon.Name = "fr_tr_addon"
        Me.fr_tr_addon.ReadOnly = True
        Me.fr_tr_addon.Size = New System.Drawing.Size(122, 29)
        Me.fr_tr_addon.TabIndex = 9
        Me.fr_tr_addon.Text = "0"
        Me.fr_tr_addon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblAddon
        '
        Me.LblAddon.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblAddon.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAddon.ForeColor = System.Drawing.Color.Black
        Me.LblAddon.Location = New System.Drawing.Point(0, 0)
        Me.LblAddon.Name = "LblAddon"
        Me.LblAddon.Size = New System.Drawing.Size(130, 22)
        Me.LblAddon.TabIndex = 10084
        Me.LblAddon.Text = "Nº.AddOn"
        Me.LblAddon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tr_Rebuy
        '
        Me.fr_tr_Rebuy.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tr_Rebuy.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tr_Rebuy.ForeColor = System.Drawing.Color.Black
        Me.fr_tr_Rebuy.Location = New System.Drawing.Point(3, 32)
        Me.fr_tr_Rebuy.Name = "fr_tr_Rebuy"
        Me.fr_tr_Rebuy.ReadOnly = True
        Me.fr_tr_Rebuy.Size = New System.Drawing.Size(122, 29)
        Me.fr_tr_Rebuy.TabIndex = 8
        Me.fr_tr_Rebuy.Text = "0"
        Me.fr_tr_Rebuy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblRebuy
        '
        Me.LblRebuy.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblRebuy.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRebuy.ForeColor = System.Drawing.Color.Black
        Me.LblRebuy.Location = New System.Drawing.Point(0, 0)
        Me.LblRebuy.Name = "LblRebuy"
        Me.LblRebuy.Size = New System.Drawing.Size(130, 23)
        Me.LblRebuy.TabIndex = 10082
        Me.LblRebuy.Text = "Nº.Rebuy"
        Me.LblRebuy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tr_entrada
        '
        Me.fr_tr_entrada.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tr_entrada.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_tr_entrada.ForeColor = System.Drawing.Color.Black
        Me.fr_tr_entrada.Location = New System.Drawing.Point(3, 34)
        Me.fr_tr_entrada.Name = "fr_tr_entrada"
        Me.fr_tr_entrada.ReadOnly = True
        Me.fr_tr_entrada.Size = New System.Drawing.Size(122, 29)
        Me.fr_tr_entrada.TabIndex = 5
        Me.fr_tr_entrada.Text = "0"
        Me.fr_tr_entrada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label75
        '
        Me.Label75.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label75.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Black
        Me.Label75.Location = New System.Drawing.Point(0, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(130, 26)
        Me.Label75.TabIndex = 10080
        Me.Label75.Text = "Nº.Entradas"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_dinheiro_5
        '
        Me.fr_dinheiro_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_dinheiro_5.Enabled = False
        Me.fr_dinheiro_5.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_dinheiro_5.Location = New System.Drawing.Point(5, 20)
        Me.fr_dinheiro_5.Name = "fr_dinheiro_5"
        Me.fr_dinheiro_5.Size = New System.Drawing.Size(162, 26)
        Me.fr_dinheiro_5.TabIndex = 2
        Me.fr_dinheiro_5.Text = "0,00"
        '
        'CbxPagoFech
        '
        Me.CbxPagoFech.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CbxPagoFech.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CbxPagoFech.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbxPagoFech.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CbxPagoFech.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxPagoFech.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbxPagoFech.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxPagoFech.FormattingEnabled = True
        Me.CbxPagoFech.Items.AddRange(New Object() {"", "Dinheiro", "Cartão Débito", "Cartão Crédito", "Satélite", "Vale", "Cheque", "Crédito online"})
        Me.CbxPagoFech.Location = New System.Drawing.Point(4, 18)
        Me.CbxPagoFech.Name = "CbxPagoFech"
        Me.CbxPagoFech.Size = New System.Drawing.Size(165, 28)
        Me.CbxPagoFech.TabIndex = 1
        '
        'Label27
        '
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label27.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(0, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(171, 22)
        Me.Label27.TabIndex = 67
        Me.Label27.Text = "Valor a Pagar R$"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_troco_5
        '
        Me.fr_troco_5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.fr_troco_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_troco_5.Enabled = False
        Me.fr_troco_5.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_troco_5.Location = New System.Drawing.Point(5, 19)
        Me.fr_troco_5.Name = "fr_troco_5"
        Me.fr_troco_5.ReadOnly = True
        Me.fr_troco_5.Size = New System.Drawing.Size(104, 26)
        Me.fr_troco_5.TabIndex = 5006
        Me.fr_troco_5.Text = "0,00"
        '
        'Label24
        '
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(112, 18)
        Me.Label24.TabIndex = 68
        Me.Label24.Text = "Troco R$"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tot_pag_5
        '
        Me.fr_tot_pag_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tot_pag_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fr_tot_pag_5.Enabled = False
        Me.fr_tot_pag_5.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_tot_pag_5.Location = New System.Drawing.Point(88, 0)
        Me.fr_tot_pag_5.Name = "fr_tot_pag_5"
        Me.fr_tot_pag_5.ReadOnly = True
        Me.fr_tot_pag_5.Size = New System.Drawing.Size(109, 29)
        Me.fr_tot_pag_5.TabIndex = 10076
        Me.fr_tot_pag_5.Text = "0,00"
        '
        'Label40
        '
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label40.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(0, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(88, 28)
        Me.Label40.TabIndex = 10077
        Me.Label40.Text = "Pago R$:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_tot_ger_5
        '
        Me.fr_tot_ger_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_tot_ger_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fr_tot_ger_5.Enabled = False
        Me.fr_tot_ger_5.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_tot_ger_5.Location = New System.Drawing.Point(93, 0)
        Me.fr_tot_ger_5.Name = "fr_tot_ger_5"
        Me.fr_tot_ger_5.ReadOnly = True
        Me.fr_tot_ger_5.Size = New System.Drawing.Size(109, 29)
        Me.fr_tot_ger_5.TabIndex = 10066
        Me.fr_tot_ger_5.Text = "0,00"
        '
        'Label26
        '
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label26.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(93, 28)
        Me.Label26.TabIndex = 10065
        Me.Label26.Text = "Total R$ :"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!)
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(171, 30)
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(170, 26)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'fr_nome_mat_cartao_5
        '
        Me.fr_nome_mat_cartao_5.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.fr_nome_mat_cartao_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_nome_mat_cartao_5.Dock = System.Windows.Forms.DockStyle.Left
        Me.fr_nome_mat_cartao_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fr_nome_mat_cartao_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.fr_nome_mat_cartao_5.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_nome_mat_cartao_5.ForeColor = System.Drawing.Color.Black
        Me.fr_nome_mat_cartao_5.FormattingEnabled = True
        Me.fr_nome_mat_cartao_5.Location = New System.Drawing.Point(105, 0)
        Me.fr_nome_mat_cartao_5.Name = "fr_nome_mat_cartao_5"
        Me.fr_nome_mat_cartao_5.Size = New System.Drawing.Size(422, 32)
        Me.fr_nome_mat_cartao_5.TabIndex = 2
        '
        'Fr_cartao_cliente_5
        '
        Me.Fr_cartao_cliente_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Fr_cartao_cliente_5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Fr_cartao_cliente_5.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fr_cartao_cliente_5.Location = New System.Drawing.Point(80, 0)
        Me.Fr_cartao_cliente_5.Name = "Fr_cartao_cliente_5"
        Me.Fr_cartao_cliente_5.Size = New System.Drawing.Size(130, 26)
        Me.Fr_cartao_cliente_5.TabIndex = 0
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UltimaColocaçãoToolStripMenuItem, Me.ZeraToolStripMenuItem, Me.ZeraTudoToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.AddonToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(209, 134)
        '
        'UltimaColocaçãoToolStripMenuItem
        '
        Me.UltimaColocaçãoToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltimaColocaçãoToolStripMenuItem.Image = CType(resources.GetObject("UltimaColocaçãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UltimaColocaçãoToolStripMenuItem.Name = "UltimaColocaçãoToolStripMenuItem"
        Me.UltimaColocaçãoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.UltimaColocaçãoToolStripMenuItem.Size = New System.Drawing.Size(208, 26)
        Me.UltimaColocaçãoToolStripMenuItem.Text = "Eliminação"
        '
        'ZeraToolStripMenuItem
        '
        Me.ZeraToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeraToolStripMenuItem.Image = CType(resources.GetObject("ZeraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZeraToolStripMenuItem.Name = "ZeraToolStripMenuItem"
        Me.ZeraToolStripMenuItem.Size = New System.Drawing.Size(208, 26)
        Me.ZeraToolStripMenuItem.Text = "Zerar"
        '
        'ZeraTudoToolStripMenuItem
        '
        Me.ZeraTudoToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZeraTudoToolStripMenuItem.Image = CType(resources.GetObject("ZeraTudoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZeraTudoToolStripMenuItem.Name = "ZeraTudoToolStripMenuItem"
        Me.ZeraTudoToolStripMenuItem.Size = New System.Drawing.Size(208, 26)
        Me.ZeraTudoToolStripMenuItem.Text = "Zerar tudo"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImprimirToolStripMenuItem.Image = CType(resources.GetObject("ImprimirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(208, 26)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        Me.ImprimirToolStripMenuItem.Visible = False
        '
        'AddonToolStripMenuItem
        '
        Me.AddonToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!)
        Me.AddonToolStripMenuItem.Name = "AddonToolStripMenuItem"
        Me.AddonToolStripMenuItem.Size = New System.Drawing.Size(208, 26)
        Me.AddonToolStripMenuItem.Text = "Venda Addon"
        '
        'Txt_Reentrada
        '
        Me.Txt_Reentrada.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_Reentrada.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Reentrada.ForeColor = System.Drawing.Color.Black
        Me.Txt_Reentrada.Location = New System.Drawing.Point(3, 32)
        Me.Txt_Reentrada.Name = "Txt_Reentrada"
        Me.Txt_Reentrada.ReadOnly = True
        Me.Txt_Reentrada.Size = New System.Drawing.Size(123, 29)
        Me.Txt_Reentrada.TabIndex = 7
        Me.Txt_Reentrada.Text = "0"
        Me.Txt_Reentrada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 29)
        Me.Label8.TabIndex = 10120
        Me.Label8.Text = "Nº.Reentrada"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Txt_tr_start_by
        '
        Me.Txt_tr_start_by.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_tr_start_by.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_tr_start_by.ForeColor = System.Drawing.Color.Black
        Me.Txt_tr_start_by.Location = New System.Drawing.Point(3, 32)
        Me.Txt_tr_start_by.Name = "Txt_tr_start_by"
        Me.Txt_tr_start_by.ReadOnly = True
        Me.Txt_tr_start_by.Size = New System.Drawing.Size(122, 29)
        Me.Txt_tr_start_by.TabIndex = 6
        Me.Txt_tr_start_by.Text = "0"
        Me.Txt_tr_start_by.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 26)
        Me.Label6.TabIndex = 10117
        Me.Label6.Text = "Jackpot"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Chk_cortesia
        '
        Me.Chk_cortesia.AutoSize = True
        Me.Chk_cortesia.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_cortesia.Location = New System.Drawing.Point(3, 70)
        Me.Chk_cortesia.Name = "Chk_cortesia"
        Me.Chk_cortesia.Size = New System.Drawing.Size(74, 24)
        Me.Chk_cortesia.TabIndex = 2
        Me.Chk_cortesia.Text = "Cortesia"
        Me.Chk_cortesia.UseVisualStyleBackColor = True
        '
        'Chk_estado
        '
        Me.Chk_estado.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_estado.Location = New System.Drawing.Point(3, 41)
        Me.Chk_estado.Name = "Chk_estado"
        Me.Chk_estado.Size = New System.Drawing.Size(195, 28)
        Me.Chk_estado.TabIndex = 1
        Me.Chk_estado.Text = "Associado"
        Me.Chk_estado.UseVisualStyleBackColor = True
        '
        'Chk_taxa_dealer
        '
        Me.Chk_taxa_dealer.AutoSize = True
        Me.Chk_taxa_dealer.Checked = True
        Me.Chk_taxa_dealer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_taxa_dealer.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_taxa_dealer.Location = New System.Drawing.Point(3, 20)
        Me.Chk_taxa_dealer.Name = "Chk_taxa_dealer"
        Me.Chk_taxa_dealer.Size = New System.Drawing.Size(64, 24)
        Me.Chk_taxa_dealer.TabIndex = 0
        Me.Chk_taxa_dealer.Text = "Dealer"
        Me.Chk_taxa_dealer.UseVisualStyleBackColor = True
        '
        'CbxPagoForma
        '
        Me.CbxPagoForma.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CbxPagoForma.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CbxPagoForma.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbxPagoForma.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CbxPagoForma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxPagoForma.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbxPagoForma.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxPagoForma.FormattingEnabled = True
        Me.CbxPagoForma.Items.AddRange(New Object() {"", "Dinheiro", "Cartão Débito", "Cartão Crédito", "Satélite", "Vale", "Cheque", "Crédito online"})
        Me.CbxPagoForma.Location = New System.Drawing.Point(172, 5)
        Me.CbxPagoForma.Name = "CbxPagoForma"
        Me.CbxPagoForma.Size = New System.Drawing.Size(224, 28)
        Me.CbxPagoForma.TabIndex = 0
        '
        'CbxTipoCompra
        '
        Me.CbxTipoCompra.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CbxTipoCompra.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CbxTipoCompra.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbxTipoCompra.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CbxTipoCompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxTipoCompra.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CbxTipoCompra.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxTipoCompra.FormattingEnabled = True
        Me.CbxTipoCompra.Location = New System.Drawing.Point(174, 6)
        Me.CbxTipoCompra.Name = "CbxTipoCompra"
        Me.CbxTipoCompra.Size = New System.Drawing.Size(222, 29)
        Me.CbxTipoCompra.TabIndex = 0
        '
        'fr_data_10
        '
        Me.fr_data_10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fr_data_10.CustomFormat = "dd-MM-yyyy  - HH:mm:ss"
        Me.fr_data_10.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.fr_data_10.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fr_data_10.Location = New System.Drawing.Point(1374, 473)
        Me.fr_data_10.Name = "fr_data_10"
        Me.fr_data_10.Size = New System.Drawing.Size(199, 26)
        Me.fr_data_10.TabIndex = 10177
        '
        'txtCount
        '
        Me.txtCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCount.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCount.ForeColor = System.Drawing.Color.Maroon
        Me.txtCount.Location = New System.Drawing.Point(104, 0)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(72, 31)
        Me.txtCount.TabIndex = 10082
        Me.txtCount.Text = "0"
        '
        'Txfechamcont
        '
        Me.Txfechamcont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txfechamcont.Location = New System.Drawing.Point(1374, 545)
        Me.Txfechamcont.Name = "Txfechamcont"
        Me.Txfechamcont.Size = New System.Drawing.Size(100, 20)
        Me.Txfechamcont.TabIndex = 10120
        '
        'TxtUltimaSelct
        '
        Me.TxtUltimaSelct.AcceptsTab = True
        Me.TxtUltimaSelct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtUltimaSelct.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtUltimaSelct.ForeColor = System.Drawing.Color.Black
        Me.TxtUltimaSelct.Location = New System.Drawing.Point(670, 83)
        Me.TxtUltimaSelct.Name = "TxtUltimaSelct"
        Me.TxtUltimaSelct.ReadOnly = True
        Me.TxtUltimaSelct.Size = New System.Drawing.Size(116, 26)
        Me.TxtUltimaSelct.TabIndex = 10119
        Me.TxtUltimaSelct.Visible = False
        '
        'TxtCount1
        '
        Me.TxtCount1.AutoSize = True
        Me.TxtCount1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtCount1.ForeColor = System.Drawing.Color.Maroon
        Me.TxtCount1.Location = New System.Drawing.Point(128, 9)
        Me.TxtCount1.Name = "TxtCount1"
        Me.TxtCount1.Size = New System.Drawing.Size(21, 24)
        Me.TxtCount1.TabIndex = 10082
        Me.TxtCount1.Text = "0"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.BtnChipCount)
        Me.GroupBox9.Controls.Add(Me.BtnPreChipCount)
        Me.GroupBox9.Location = New System.Drawing.Point(394, 254)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(244, 67)
        Me.GroupBox9.TabIndex = 10108
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 30000
        '
        'PrintDocument2
        '
        Me.PrintDocument2.OriginAtMargins = My.MySettings.Default.impressao
        '
        'Timer3
        '
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 10
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!)
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(199, 56)
        '
        'FechaToolStripMenuItem
        '
        Me.FechaToolStripMenuItem.Image = CType(resources.GetObject("FechaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FechaToolStripMenuItem.Name = "FechaToolStripMenuItem"
        Me.FechaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FechaToolStripMenuItem.Size = New System.Drawing.Size(198, 26)
        Me.FechaToolStripMenuItem.Text = "&Fechar"
        '
        'BloquearToolStripMenuItem
        '
        Me.BloquearToolStripMenuItem.Name = "BloquearToolStripMenuItem"
        Me.BloquearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BloquearToolStripMenuItem.Size = New System.Drawing.Size(198, 26)
        Me.BloquearToolStripMenuItem.Text = "&Bloquear"
        '
        'txtSearch
        '
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtSearch.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(69, 0)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(84, 26)
        Me.txtSearch.TabIndex = 10086
        '
        'Panel_documento
        '
        Me.Panel_documento.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_documento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_documento.Controls.Add(Me.Btn_Tutorial)
        Me.Panel_documento.Controls.Add(Me.Btn_Relatorios)
        Me.Panel_documento.Controls.Add(Me.Btn_ranking)
        Me.Panel_documento.Controls.Add(Me.Btn_incluir_torneio)
        Me.Panel_documento.Controls.Add(Me.Btn_Cliente)
        Me.Panel_documento.Controls.Add(Me.Btn_Bar)
        Me.Panel_documento.Controls.Add(Me.Btn_Vincular_cartao)
        Me.Panel_documento.Controls.Add(Me.Btn_Fichas)
        Me.Panel_documento.Controls.Add(Me.Btn_atualizar)
        Me.Panel_documento.Controls.Add(Me.Btn_Cartaoes_abertos)
        Me.Panel_documento.Controls.Add(Me.Btn_trocar_caixa)
        Me.Panel_documento.Location = New System.Drawing.Point(651, 3)
        Me.Panel_documento.Name = "Panel_documento"
        Me.Panel_documento.Size = New System.Drawing.Size(545, 51)
        Me.Panel_documento.TabIndex = 10182
        '
        'Btn_Tutorial
        '
        Me.Btn_Tutorial.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Tutorial.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Tutorial.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Tutorial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Tutorial.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Tutorial.Location = New System.Drawing.Point(3, 3)
        Me.Btn_Tutorial.Name = "Btn_Tutorial"
        Me.Btn_Tutorial.Size = New System.Drawing.Size(77, 43)
        Me.Btn_Tutorial.TabIndex = 10184
        Me.Btn_Tutorial.Text = "AJUDA"
        Me.Btn_Tutorial.UseVisualStyleBackColor = True
        '
        'Btn_Relatorios
        '
        Me.Btn_Relatorios.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Relatorios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Relatorios.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Relatorios.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Relatorios.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Relatorios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Relatorios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Relatorios.ForeColor = System.Drawing.Color.Black
        Me.Btn_Relatorios.Image = CType(resources.GetObject("Btn_Relatorios.Image"), System.Drawing.Image)
        Me.Btn_Relatorios.Location = New System.Drawing.Point(491, 3)
        Me.Btn_Relatorios.Name = "Btn_Relatorios"
        Me.Btn_Relatorios.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Relatorios.TabIndex = 10183
        Me.Btn_Relatorios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_Relatorios.UseVisualStyleBackColor = False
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
        Me.Btn_ranking.Location = New System.Drawing.Point(186, 3)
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
        Me.Btn_incluir_torneio.Location = New System.Drawing.Point(339, 3)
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
        Me.Btn_Cliente.Location = New System.Drawing.Point(135, 3)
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
        Me.Btn_Bar.Location = New System.Drawing.Point(288, 3)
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
        Me.Btn_Vincular_cartao.Location = New System.Drawing.Point(237, 3)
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
        Me.Btn_Fichas.Location = New System.Drawing.Point(390, 3)
        Me.Btn_Fichas.Name = "Btn_Fichas"
        Me.Btn_Fichas.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Fichas.TabIndex = 10135
        Me.Btn_Fichas.UseVisualStyleBackColor = True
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
        Me.Btn_atualizar.Location = New System.Drawing.Point(84, 3)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_atualizar.TabIndex = 10177
        Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_atualizar.UseVisualStyleBackColor = False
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
        Me.Btn_Cartaoes_abertos.Location = New System.Drawing.Point(441, 3)
        Me.Btn_Cartaoes_abertos.Name = "Btn_Cartaoes_abertos"
        Me.Btn_Cartaoes_abertos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cartaoes_abertos.TabIndex = 10136
        Me.Btn_Cartaoes_abertos.UseVisualStyleBackColor = True
        '
        'Btn_trocar_caixa
        '
        Me.Btn_trocar_caixa.BackColor = System.Drawing.Color.Transparent
        Me.Btn_trocar_caixa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_trocar_caixa.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_trocar_caixa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_trocar_caixa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_trocar_caixa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_trocar_caixa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_trocar_caixa.ForeColor = System.Drawing.Color.Black
        Me.Btn_trocar_caixa.Image = CType(resources.GetObject("Btn_trocar_caixa.Image"), System.Drawing.Image)
        Me.Btn_trocar_caixa.Location = New System.Drawing.Point(-48, 3)
        Me.Btn_trocar_caixa.Name = "Btn_trocar_caixa"
        Me.Btn_trocar_caixa.Size = New System.Drawing.Size(48, 43)
        Me.Btn_trocar_caixa.TabIndex = 10178
        Me.Btn_trocar_caixa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_trocar_caixa.UseVisualStyleBackColor = False
        Me.Btn_trocar_caixa.Visible = False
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
        Me.Panel_titulo.Size = New System.Drawing.Size(33, 552)
        Me.Panel_titulo.TabIndex = 10185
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
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(19, 538)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "TORNEIOS"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Btn_limpa_cartao)
        Me.Panel1.Controls.Add(Me.Txt_ver_precio_tipovenda)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Txt_Qtd_fichas_da_venda)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Panel26)
        Me.Panel1.Controls.Add(Me.Panel25)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.GroupBox9)
        Me.Panel1.Location = New System.Drawing.Point(55, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(413, 333)
        Me.Panel1.TabIndex = 10187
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
        Me.Btn_limpa_cartao.Location = New System.Drawing.Point(375, 2)
        Me.Btn_limpa_cartao.Name = "Btn_limpa_cartao"
        Me.Btn_limpa_cartao.Size = New System.Drawing.Size(33, 31)
        Me.Btn_limpa_cartao.TabIndex = 10203
        Me.Btn_limpa_cartao.UseVisualStyleBackColor = False
        '
        'Txt_ver_precio_tipovenda
        '
        Me.Txt_ver_precio_tipovenda.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Txt_ver_precio_tipovenda.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_ver_precio_tipovenda.Enabled = False
        Me.Txt_ver_precio_tipovenda.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_ver_precio_tipovenda.Location = New System.Drawing.Point(323, 159)
        Me.Txt_ver_precio_tipovenda.Name = "Txt_ver_precio_tipovenda"
        Me.Txt_ver_precio_tipovenda.ReadOnly = True
        Me.Txt_ver_precio_tipovenda.Size = New System.Drawing.Size(85, 26)
        Me.Txt_ver_precio_tipovenda.TabIndex = 1
        Me.Txt_ver_precio_tipovenda.Text = "0,00"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(244, 157)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 26)
        Me.Label9.TabIndex = 10202
        Me.Label9.Text = "Valor R$   :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_Qtd_fichas_da_venda
        '
        Me.Txt_Qtd_fichas_da_venda.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Txt_Qtd_fichas_da_venda.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_Qtd_fichas_da_venda.Enabled = False
        Me.Txt_Qtd_fichas_da_venda.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Qtd_fichas_da_venda.Location = New System.Drawing.Point(90, 159)
        Me.Txt_Qtd_fichas_da_venda.Name = "Txt_Qtd_fichas_da_venda"
        Me.Txt_Qtd_fichas_da_venda.ReadOnly = True
        Me.Txt_Qtd_fichas_da_venda.Size = New System.Drawing.Size(150, 26)
        Me.Txt_Qtd_fichas_da_venda.TabIndex = 10200
        Me.Txt_Qtd_fichas_da_venda.Text = "0"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(3, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 26)
        Me.Label4.TabIndex = 10201
        Me.Label4.Text = "Fichas   :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Controls.Add(Me.fr_tot_pag_5)
        Me.Panel26.Controls.Add(Me.Label40)
        Me.Panel26.Location = New System.Drawing.Point(210, 293)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(199, 30)
        Me.Panel26.TabIndex = 10199
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.fr_tot_ger_5)
        Me.Panel25.Controls.Add(Me.Label26)
        Me.Panel25.Location = New System.Drawing.Point(3, 293)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(204, 30)
        Me.Panel25.TabIndex = 10198
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.fr_cliente_cartao_5)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Location = New System.Drawing.Point(2, 37)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(406, 29)
        Me.Panel6.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 27)
        Me.Label1.TabIndex = 10072
        Me.Label1.Text = "Cliente :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Bt_confirma_5)
        Me.Panel5.Location = New System.Drawing.Point(353, 230)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(55, 47)
        Me.Panel5.TabIndex = 5
        '
        'Bt_confirma_5
        '
        Me.Bt_confirma_5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Bt_confirma_5.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Bt_confirma_5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Bt_confirma_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Bt_confirma_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_confirma_5.Image = CType(resources.GetObject("Bt_confirma_5.Image"), System.Drawing.Image)
        Me.Bt_confirma_5.Location = New System.Drawing.Point(3, 3)
        Me.Bt_confirma_5.Name = "Bt_confirma_5"
        Me.Bt_confirma_5.Size = New System.Drawing.Size(48, 40)
        Me.Bt_confirma_5.TabIndex = 0
        Me.Bt_confirma_5.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.chk_imprimir)
        Me.Panel4.Controls.Add(Me.Chk_SuperAddon)
        Me.Panel4.Controls.Add(Me.ChkPagoAcoaSocial)
        Me.Panel4.Controls.Add(Me.Chk_Gratuito)
        Me.Panel4.Controls.Add(Me.GrbAcaoSocial)
        Me.Panel4.Controls.Add(Me.Chk_cortesia)
        Me.Panel4.Controls.Add(Me.Chk_taxa_dealer)
        Me.Panel4.Controls.Add(Me.Chk_estado)
        Me.Panel4.Location = New System.Drawing.Point(3, 190)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(344, 98)
        Me.Panel4.TabIndex = 4
        '
        'chk_imprimir
        '
        Me.chk_imprimir.AutoSize = True
        Me.chk_imprimir.Checked = True
        Me.chk_imprimir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_imprimir.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_imprimir.Location = New System.Drawing.Point(106, 44)
        Me.chk_imprimir.Name = "chk_imprimir"
        Me.chk_imprimir.Size = New System.Drawing.Size(73, 24)
        Me.chk_imprimir.TabIndex = 10208
        Me.chk_imprimir.Text = "Imprimir"
        Me.chk_imprimir.UseVisualStyleBackColor = True
        '
        'Chk_SuperAddon
        '
        Me.Chk_SuperAddon.AutoSize = True
        Me.Chk_SuperAddon.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_SuperAddon.Location = New System.Drawing.Point(106, 71)
        Me.Chk_SuperAddon.Name = "Chk_SuperAddon"
        Me.Chk_SuperAddon.Size = New System.Drawing.Size(100, 24)
        Me.Chk_SuperAddon.TabIndex = 10207
        Me.Chk_SuperAddon.Text = "Super AddOn"
        Me.Chk_SuperAddon.UseVisualStyleBackColor = True
        Me.Chk_SuperAddon.Visible = False
        '
        'ChkPagoAcoaSocial
        '
        Me.ChkPagoAcoaSocial.AutoSize = True
        Me.ChkPagoAcoaSocial.Font = New System.Drawing.Font("Franklin Gothic Demi", 8.25!)
        Me.ChkPagoAcoaSocial.ForeColor = System.Drawing.Color.Green
        Me.ChkPagoAcoaSocial.Location = New System.Drawing.Point(282, 4)
        Me.ChkPagoAcoaSocial.Name = "ChkPagoAcoaSocial"
        Me.ChkPagoAcoaSocial.Size = New System.Drawing.Size(15, 14)
        Me.ChkPagoAcoaSocial.TabIndex = 10206
        Me.ChkPagoAcoaSocial.UseVisualStyleBackColor = True
        '
        'Chk_Gratuito
        '
        Me.Chk_Gratuito.AutoSize = True
        Me.Chk_Gratuito.Enabled = False
        Me.Chk_Gratuito.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Gratuito.ForeColor = System.Drawing.Color.Green
        Me.Chk_Gratuito.Location = New System.Drawing.Point(2, -2)
        Me.Chk_Gratuito.Name = "Chk_Gratuito"
        Me.Chk_Gratuito.Size = New System.Drawing.Size(100, 24)
        Me.Chk_Gratuito.TabIndex = 3
        Me.Chk_Gratuito.Text = "Entr. gratuita"
        Me.Chk_Gratuito.UseVisualStyleBackColor = True
        '
        'GrbAcaoSocial
        '
        Me.GrbAcaoSocial.Controls.Add(Me.TxtAcSDin)
        Me.GrbAcaoSocial.Controls.Add(Me.ChkTodasVendasAcaoSocial)
        Me.GrbAcaoSocial.Controls.Add(Me.Label18)
        Me.GrbAcaoSocial.Controls.Add(Me.Label17)
        Me.GrbAcaoSocial.Controls.Add(Me.TxtAcSFich)
        Me.GrbAcaoSocial.Enabled = False
        Me.GrbAcaoSocial.Font = New System.Drawing.Font("Franklin Gothic Demi", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrbAcaoSocial.Location = New System.Drawing.Point(208, 3)
        Me.GrbAcaoSocial.Name = "GrbAcaoSocial"
        Me.GrbAcaoSocial.Size = New System.Drawing.Size(132, 90)
        Me.GrbAcaoSocial.TabIndex = 10204
        Me.GrbAcaoSocial.TabStop = False
        Me.GrbAcaoSocial.Text = "Ação Social"
        '
        'TxtAcSDin
        '
        Me.TxtAcSDin.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TxtAcSDin.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtAcSDin.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAcSDin.Location = New System.Drawing.Point(38, 19)
        Me.TxtAcSDin.Name = "TxtAcSDin"
        Me.TxtAcSDin.Size = New System.Drawing.Size(86, 22)
        Me.TxtAcSDin.TabIndex = 10201
        Me.TxtAcSDin.Text = "0.00"
        Me.TxtAcSDin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ChkTodasVendasAcaoSocial
        '
        Me.ChkTodasVendasAcaoSocial.AutoSize = True
        Me.ChkTodasVendasAcaoSocial.Font = New System.Drawing.Font("Franklin Gothic Demi", 8.25!)
        Me.ChkTodasVendasAcaoSocial.ForeColor = System.Drawing.Color.Green
        Me.ChkTodasVendasAcaoSocial.Location = New System.Drawing.Point(74, 69)
        Me.ChkTodasVendasAcaoSocial.Name = "ChkTodasVendasAcaoSocial"
        Me.ChkTodasVendasAcaoSocial.Size = New System.Drawing.Size(54, 19)
        Me.ChkTodasVendasAcaoSocial.TabIndex = 10205
        Me.ChkTodasVendasAcaoSocial.Text = "Todas"
        Me.ChkTodasVendasAcaoSocial.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label18.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 44)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(33, 22)
        Me.Label18.TabIndex = 10204
        Me.Label18.Text = "FIC."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(33, 22)
        Me.Label17.TabIndex = 10203
        Me.Label17.Text = "R$ "
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtAcSFich
        '
        Me.TxtAcSFich.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TxtAcSFich.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtAcSFich.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtAcSFich.Location = New System.Drawing.Point(38, 44)
        Me.TxtAcSFich.Name = "TxtAcSFich"
        Me.TxtAcSFich.Size = New System.Drawing.Size(86, 22)
        Me.TxtAcSFich.TabIndex = 10202
        Me.TxtAcSFich.Text = "0"
        Me.TxtAcSFich.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.CbxPagoForma)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Location = New System.Drawing.Point(2, 112)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(406, 40)
        Me.Panel3.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(-2, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(185, 26)
        Me.Label12.TabIndex = 10072
        Me.Label12.Text = "Tipo de pagamento :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.CbxTipoCompra)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Location = New System.Drawing.Point(2, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(406, 40)
        Me.Panel2.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(-1, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(185, 26)
        Me.Label11.TabIndex = 10072
        Me.Label11.Text = "Tipo de compra       : "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.PanelLimiteCredito)
        Me.Panel7.Controls.Add(Me.Fr_cartao_cliente_5)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Location = New System.Drawing.Point(2, 2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(367, 31)
        Me.Panel7.TabIndex = 0
        '
        'PanelLimiteCredito
        '
        Me.PanelLimiteCredito.Controls.Add(Me.TxtLimiteCred)
        Me.PanelLimiteCredito.Controls.Add(Me.Label15)
        Me.PanelLimiteCredito.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLimiteCredito.Location = New System.Drawing.Point(210, 0)
        Me.PanelLimiteCredito.Name = "PanelLimiteCredito"
        Me.PanelLimiteCredito.Size = New System.Drawing.Size(156, 29)
        Me.PanelLimiteCredito.TabIndex = 10073
        Me.PanelLimiteCredito.Visible = False
        '
        'TxtLimiteCred
        '
        Me.TxtLimiteCred.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtLimiteCred.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLimiteCred.Location = New System.Drawing.Point(52, 1)
        Me.TxtLimiteCred.Name = "TxtLimiteCred"
        Me.TxtLimiteCred.Size = New System.Drawing.Size(101, 26)
        Me.TxtLimiteCred.TabIndex = 10074
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 29)
        Me.Label15.TabIndex = 10073
        Me.Label15.Text = "L. Créd."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label10.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 29)
        Me.Label10.TabIndex = 10072
        Me.Label10.Text = "CARTÃO :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Bt_exclui_5
        '
        Me.Bt_exclui_5.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Bt_exclui_5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Bt_exclui_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Bt_exclui_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_exclui_5.Image = CType(resources.GetObject("Bt_exclui_5.Image"), System.Drawing.Image)
        Me.Bt_exclui_5.Location = New System.Drawing.Point(475, 3)
        Me.Bt_exclui_5.Name = "Bt_exclui_5"
        Me.Bt_exclui_5.Size = New System.Drawing.Size(48, 39)
        Me.Bt_exclui_5.TabIndex = 1
        Me.Bt_exclui_5.UseVisualStyleBackColor = True
        Me.Bt_exclui_5.Visible = False
        '
        'fr_imprimir_5
        '
        Me.fr_imprimir_5.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.fr_imprimir_5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.fr_imprimir_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.fr_imprimir_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_imprimir_5.Image = CType(resources.GetObject("fr_imprimir_5.Image"), System.Drawing.Image)
        Me.fr_imprimir_5.Location = New System.Drawing.Point(529, 3)
        Me.fr_imprimir_5.Name = "fr_imprimir_5"
        Me.fr_imprimir_5.Size = New System.Drawing.Size(48, 39)
        Me.fr_imprimir_5.TabIndex = 2
        Me.fr_imprimir_5.UseVisualStyleBackColor = True
        '
        'Lbl_encabe_caixa
        '
        Me.Lbl_encabe_caixa.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Lbl_encabe_caixa.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_encabe_caixa.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_encabe_caixa.ForeColor = System.Drawing.Color.White
        Me.Lbl_encabe_caixa.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_encabe_caixa.Name = "Lbl_encabe_caixa"
        Me.Lbl_encabe_caixa.Size = New System.Drawing.Size(177, 21)
        Me.Lbl_encabe_caixa.TabIndex = 0
        Me.Lbl_encabe_caixa.Text = "FECHAR CONTA"
        Me.Lbl_encabe_caixa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Controls.Add(Me.Panel28)
        Me.Panel27.Controls.Add(Me.Panel38)
        Me.Panel27.Controls.Add(Me.Lbl_encabe_caixa)
        Me.Panel27.Controls.Add(Me.Panel31)
        Me.Panel27.Controls.Add(Me.Panel30)
        Me.Panel27.Controls.Add(Me.Panel29)
        Me.Panel27.Location = New System.Drawing.Point(470, 119)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(179, 234)
        Me.Panel27.TabIndex = 10200
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.PictureBox1)
        Me.Panel28.Controls.Add(Me.TxtValorCartaoCobrado)
        Me.Panel28.Controls.Add(Me.Label14)
        Me.Panel28.Location = New System.Drawing.Point(2, 76)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(173, 46)
        Me.Panel28.TabIndex = 10198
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
        Me.TxtValorCartaoCobrado.Size = New System.Drawing.Size(119, 26)
        Me.TxtValorCartaoCobrado.TabIndex = 2
        Me.TxtValorCartaoCobrado.Text = "0,00"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(44, -3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(123, 16)
        Me.Label14.TabIndex = 67
        Me.Label14.Text = "Valor Cobrado"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel38
        '
        Me.Panel38.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel38.Controls.Add(Me.CbxPagoFech)
        Me.Panel38.Controls.Add(Me.Label3)
        Me.Panel38.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel38.Location = New System.Drawing.Point(0, 21)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(177, 53)
        Me.Panel38.TabIndex = 10197
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(175, 19)
        Me.Label3.TabIndex = 10072
        Me.Label3.Text = "Tipo de pagamento"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel31.Controls.Add(Me.fr_troco_5)
        Me.Panel31.Controls.Add(Me.Label24)
        Me.Panel31.Location = New System.Drawing.Point(2, 176)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(114, 49)
        Me.Panel31.TabIndex = 10196
        '
        'Panel30
        '
        Me.Panel30.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel30.Controls.Add(Me.Bt_fechar_5)
        Me.Panel30.Location = New System.Drawing.Point(118, 176)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(57, 49)
        Me.Panel30.TabIndex = 10195
        '
        'Bt_fechar_5
        '
        Me.Bt_fechar_5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Bt_fechar_5.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Bt_fechar_5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Bt_fechar_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Bt_fechar_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bt_fechar_5.Image = CType(resources.GetObject("Bt_fechar_5.Image"), System.Drawing.Image)
        Me.Bt_fechar_5.Location = New System.Drawing.Point(3, 2)
        Me.Bt_fechar_5.Name = "Bt_fechar_5"
        Me.Bt_fechar_5.Size = New System.Drawing.Size(48, 43)
        Me.Bt_fechar_5.TabIndex = 3
        Me.Bt_fechar_5.UseVisualStyleBackColor = True
        '
        'Panel29
        '
        Me.Panel29.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Controls.Add(Me.fr_dinheiro_5)
        Me.Panel29.Controls.Add(Me.Label27)
        Me.Panel29.Location = New System.Drawing.Point(2, 124)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(173, 50)
        Me.Panel29.TabIndex = 10194
        '
        'PicLogo_evento
        '
        Me.PicLogo_evento.BackColor = System.Drawing.Color.Transparent
        Me.PicLogo_evento.Location = New System.Drawing.Point(504, 3)
        Me.PicLogo_evento.Name = "PicLogo_evento"
        Me.PicLogo_evento.Size = New System.Drawing.Size(115, 115)
        Me.PicLogo_evento.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLogo_evento.TabIndex = 101572
        Me.PicLogo_evento.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.ck_ajuste)
        Me.Panel8.Controls.Add(Me.BtnCaixaGeral)
        Me.Panel8.Controls.Add(Me.PnlPerDealer)
        Me.Panel8.Controls.Add(Me.Panel24)
        Me.Panel8.Controls.Add(Me.Panel23)
        Me.Panel8.Controls.Add(Me.Panel22)
        Me.Panel8.Controls.Add(Me.BtnRelatorio)
        Me.Panel8.Controls.Add(Me.Panel21)
        Me.Panel8.Controls.Add(Me.Panel20)
        Me.Panel8.Controls.Add(Me.Panel19)
        Me.Panel8.Controls.Add(Me.Panel18)
        Me.Panel8.Controls.Add(Me.PanelRebuy)
        Me.Panel8.Controls.Add(Me.Panel16)
        Me.Panel8.Controls.Add(Me.Panel15)
        Me.Panel8.Controls.Add(Me.Panel14)
        Me.Panel8.Controls.Add(Me.Panel13)
        Me.Panel8.Controls.Add(Me.Panel12)
        Me.Panel8.Controls.Add(Me.Panel11)
        Me.Panel8.Controls.Add(Me.Panel10)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Location = New System.Drawing.Point(651, 55)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(545, 297)
        Me.Panel8.TabIndex = 10193
        '
        'ck_ajuste
        '
        Me.ck_ajuste.AutoSize = True
        Me.ck_ajuste.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ck_ajuste.Location = New System.Drawing.Point(420, 273)
        Me.ck_ajuste.Name = "ck_ajuste"
        Me.ck_ajuste.Size = New System.Drawing.Size(107, 24)
        Me.ck_ajuste.TabIndex = 10209
        Me.ck_ajuste.Text = "Ajuste Manual"
        Me.ck_ajuste.UseVisualStyleBackColor = True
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
        Me.BtnCaixaGeral.Location = New System.Drawing.Point(420, 232)
        Me.BtnCaixaGeral.Name = "BtnCaixaGeral"
        Me.BtnCaixaGeral.Size = New System.Drawing.Size(47, 40)
        Me.BtnCaixaGeral.TabIndex = 101583
        Me.ToolTip1.SetToolTip(Me.BtnCaixaGeral, "Caixa Geral")
        Me.BtnCaixaGeral.UseVisualStyleBackColor = False
        '
        'PnlPerDealer
        '
        Me.PnlPerDealer.BackColor = System.Drawing.Color.AliceBlue
        Me.PnlPerDealer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlPerDealer.Controls.Add(Me.TxtPerDealer)
        Me.PnlPerDealer.Controls.Add(Me.Label16)
        Me.PnlPerDealer.Location = New System.Drawing.Point(306, 233)
        Me.PnlPerDealer.Name = "PnlPerDealer"
        Me.PnlPerDealer.Size = New System.Drawing.Size(95, 53)
        Me.PnlPerDealer.TabIndex = 10209
        Me.PnlPerDealer.Visible = False
        '
        'TxtPerDealer
        '
        Me.TxtPerDealer.AcceptsReturn = True
        Me.TxtPerDealer.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtPerDealer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtPerDealer.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtPerDealer.ForeColor = System.Drawing.Color.Black
        Me.TxtPerDealer.Location = New System.Drawing.Point(0, 23)
        Me.TxtPerDealer.Name = "TxtPerDealer"
        Me.TxtPerDealer.ReadOnly = True
        Me.TxtPerDealer.Size = New System.Drawing.Size(93, 29)
        Me.TxtPerDealer.TabIndex = 15
        Me.TxtPerDealer.Text = "0,00"
        Me.TxtPerDealer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(93, 23)
        Me.Label16.TabIndex = 10098
        Me.Label16.Text = "% Dealer R$ "
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.tot_pote)
        Me.Panel24.Controls.Add(Me.Label100)
        Me.Panel24.Location = New System.Drawing.Point(205, 233)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(99, 53)
        Me.Panel24.TabIndex = 10208
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.tr_tot_dealer)
        Me.Panel23.Controls.Add(Me.LblTaxaAdmin)
        Me.Panel23.Location = New System.Drawing.Point(104, 233)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(99, 53)
        Me.Panel23.TabIndex = 10207
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.fr_tr_raque)
        Me.Panel22.Controls.Add(Me.Label80)
        Me.Panel22.Location = New System.Drawing.Point(3, 233)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(99, 53)
        Me.Panel22.TabIndex = 10206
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
        Me.BtnRelatorio.Location = New System.Drawing.Point(473, 232)
        Me.BtnRelatorio.Name = "BtnRelatorio"
        Me.BtnRelatorio.Size = New System.Drawing.Size(47, 40)
        Me.BtnRelatorio.TabIndex = 10104
        Me.BtnRelatorio.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.BtnRelatorio.UseVisualStyleBackColor = False
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.fr_qtdfichas_5)
        Me.Panel21.Controls.Add(Me.Label102)
        Me.Panel21.Location = New System.Drawing.Point(403, 164)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(132, 66)
        Me.Panel21.TabIndex = 10205
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.fr_tr_fichas)
        Me.Panel20.Controls.Add(Me.Label78)
        Me.Panel20.Location = New System.Drawing.Point(269, 164)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(132, 66)
        Me.Panel20.TabIndex = 10204
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.fr_tr_chip_time)
        Me.Panel19.Controls.Add(Me.Label86)
        Me.Panel19.Location = New System.Drawing.Point(136, 163)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(132, 66)
        Me.Panel19.TabIndex = 10203
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.fr_tr_addon)
        Me.Panel18.Controls.Add(Me.LblAddon)
        Me.Panel18.Location = New System.Drawing.Point(3, 163)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(132, 66)
        Me.Panel18.TabIndex = 10202
        '
        'PanelRebuy
        '
        Me.PanelRebuy.BackColor = System.Drawing.Color.AliceBlue
        Me.PanelRebuy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRebuy.Controls.Add(Me.fr_tr_Rebuy)
        Me.PanelRebuy.Controls.Add(Me.LblRebuy)
        Me.PanelRebuy.Location = New System.Drawing.Point(403, 96)
        Me.PanelRebuy.Name = "PanelRebuy"
        Me.PanelRebuy.Size = New System.Drawing.Size(132, 66)
        Me.PanelRebuy.TabIndex = 10201
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Txt_Reentrada)
        Me.Panel16.Controls.Add(Me.Label8)
        Me.Panel16.Location = New System.Drawing.Point(269, 96)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(132, 66)
        Me.Panel16.TabIndex = 10200
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel15.Controls.Add(Me.Label6)
        Me.Panel15.Controls.Add(Me.Txt_tr_start_by)
        Me.Panel15.Location = New System.Drawing.Point(136, 96)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(132, 66)
        Me.Panel15.TabIndex = 10199
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.fr_tr_entrada)
        Me.Panel14.Controls.Add(Me.Label75)
        Me.Panel14.Location = New System.Drawing.Point(3, 96)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(132, 66)
        Me.Panel14.TabIndex = 10198
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.fr_saldo)
        Me.Panel13.Controls.Add(Me.Label103)
        Me.Panel13.Location = New System.Drawing.Point(404, 38)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(132, 55)
        Me.Panel13.TabIndex = 10197
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.fr_tr_valor)
        Me.Panel12.Controls.Add(Me.Label79)
        Me.Panel12.Location = New System.Drawing.Point(269, 39)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(132, 54)
        Me.Panel12.TabIndex = 10196
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Label101)
        Me.Panel11.Controls.Add(Me.tr_tot_premio)
        Me.Panel11.Location = New System.Drawing.Point(136, 39)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(132, 54)
        Me.Panel11.TabIndex = 10195
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.fr_tr_garantidos)
        Me.Panel10.Controls.Add(Me.Label94)
        Me.Panel10.Location = New System.Drawing.Point(3, 39)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(132, 54)
        Me.Panel10.TabIndex = 10194
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.fr_nome_mat_cartao_5)
        Me.Panel9.Controls.Add(Me.Label2)
        Me.Panel9.Location = New System.Drawing.Point(3, 2)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(532, 35)
        Me.Panel9.TabIndex = 10193
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 33)
        Me.Label2.TabIndex = 10072
        Me.Label2.Text = "TORNEIO   :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_RJ
        '
        Me.Btn_RJ.BackColor = System.Drawing.Color.White
        Me.Btn_RJ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_RJ.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_RJ.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_RJ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_RJ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_RJ.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_RJ.Location = New System.Drawing.Point(334, 19)
        Me.Btn_RJ.Name = "Btn_RJ"
        Me.Btn_RJ.Size = New System.Drawing.Size(117, 27)
        Me.Btn_RJ.TabIndex = 10209
        Me.Btn_RJ.Text = "Relação Jogadores"
        Me.Btn_RJ.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_RJ.UseVisualStyleBackColor = False
        '
        'DTP_Data_Assiado
        '
        Me.DTP_Data_Assiado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DTP_Data_Assiado.CustomFormat = "dd-MM-yyyy  - HH:mm"
        Me.DTP_Data_Assiado.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.DTP_Data_Assiado.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Data_Assiado.Location = New System.Drawing.Point(1374, 511)
        Me.DTP_Data_Assiado.Name = "DTP_Data_Assiado"
        Me.DTP_Data_Assiado.Size = New System.Drawing.Size(188, 26)
        Me.DTP_Data_Assiado.TabIndex = 10122
        '
        'Panel33
        '
        Me.Panel33.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel33.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel33.Controls.Add(Me.Dgvtorneios)
        Me.Panel33.Controls.Add(Me.BtnMapaMesas)
        Me.Panel33.Controls.Add(Me.Chk_ComFichas)
        Me.Panel33.Controls.Add(Me.Btn_RJ)
        Me.Panel33.Controls.Add(Me.Panel_Buscar)
        Me.Panel33.Controls.Add(Me.Panel34)
        Me.Panel33.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel33.Location = New System.Drawing.Point(55, 354)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(538, 222)
        Me.Panel33.TabIndex = 10194
        '
        'Dgvtorneios
        '
        Me.Dgvtorneios.AllowUserToAddRows = False
        Me.Dgvtorneios.AllowUserToDeleteRows = False
        Me.Dgvtorneios.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgvtorneios.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Dgvtorneios.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Dgvtorneios.BackgroundColor = System.Drawing.Color.White
        Me.Dgvtorneios.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgvtorneios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgvtorneios.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Dgvtorneios.GridColor = System.Drawing.Color.Black
        Me.Dgvtorneios.Location = New System.Drawing.Point(3, 48)
        Me.Dgvtorneios.Name = "Dgvtorneios"
        Me.Dgvtorneios.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgvtorneios.RowHeadersVisible = False
        Me.Dgvtorneios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgvtorneios.Size = New System.Drawing.Size(530, 169)
        Me.Dgvtorneios.TabIndex = 10215
        '
        'BtnMapaMesas
        '
        Me.BtnMapaMesas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnMapaMesas.BackColor = System.Drawing.Color.White
        Me.BtnMapaMesas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnMapaMesas.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnMapaMesas.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnMapaMesas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnMapaMesas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnMapaMesas.Font = New System.Drawing.Font("Franklin Gothic Demi Cond", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMapaMesas.Image = CType(resources.GetObject("BtnMapaMesas.Image"), System.Drawing.Image)
        Me.BtnMapaMesas.Location = New System.Drawing.Point(473, 8)
        Me.BtnMapaMesas.Name = "BtnMapaMesas"
        Me.BtnMapaMesas.Size = New System.Drawing.Size(60, 39)
        Me.BtnMapaMesas.TabIndex = 10214
        Me.BtnMapaMesas.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolTip1.SetToolTip(Me.BtnMapaMesas, "Mapa de Mesas")
        Me.BtnMapaMesas.UseVisualStyleBackColor = False
        '
        'Chk_ComFichas
        '
        Me.Chk_ComFichas.AutoSize = True
        Me.Chk_ComFichas.Font = New System.Drawing.Font("Franklin Gothic Heavy", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_ComFichas.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chk_ComFichas.Location = New System.Drawing.Point(334, -3)
        Me.Chk_ComFichas.Name = "Chk_ComFichas"
        Me.Chk_ComFichas.Size = New System.Drawing.Size(84, 19)
        Me.Chk_ComFichas.TabIndex = 10213
        Me.Chk_ComFichas.Text = "Com fichas"
        Me.Chk_ComFichas.UseVisualStyleBackColor = True
        '
        'Panel_Buscar
        '
        Me.Panel_Buscar.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_Buscar.Controls.Add(Me.txtSearch)
        Me.Panel_Buscar.Controls.Add(Me.Lbl_Buscar)
        Me.Panel_Buscar.Location = New System.Drawing.Point(4, 6)
        Me.Panel_Buscar.Name = "Panel_Buscar"
        Me.Panel_Buscar.Size = New System.Drawing.Size(156, 30)
        Me.Panel_Buscar.TabIndex = 10090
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
        'Panel34
        '
        Me.Panel34.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel34.Controls.Add(Me.txtCount)
        Me.Panel34.Controls.Add(Me.Label7)
        Me.Panel34.Location = New System.Drawing.Point(164, 6)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(176, 31)
        Me.Panel34.TabIndex = 10089
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 21)
        Me.Label7.TabIndex = 10081
        Me.Label7.Text = "Registrado(s):"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.CustomFormat = "dd-MM-yyyy  - HH:mm"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(1374, 569)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 10124
        '
        'Panel35
        '
        Me.Panel35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel35.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel35.Controls.Add(Me.DataGridView7)
        Me.Panel35.Controls.Add(Me.Panel36)
        Me.Panel35.Controls.Add(Me.fr_imprimir_5)
        Me.Panel35.Controls.Add(Me.Bt_exclui_5)
        Me.Panel35.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel35.Location = New System.Drawing.Point(596, 354)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(600, 222)
        Me.Panel35.TabIndex = 10195
        '
        'DataGridView7
        '
        Me.DataGridView7.AllowUserToAddRows = False
        Me.DataGridView7.AllowUserToDeleteRows = False
        Me.DataGridView7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView7.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView7.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView7.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView7.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView7.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView7.GridColor = System.Drawing.Color.Black
        Me.DataGridView7.Location = New System.Drawing.Point(3, 48)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView7.RowHeadersVisible = False
        Me.DataGridView7.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView7.Size = New System.Drawing.Size(592, 169)
        Me.DataGridView7.TabIndex = 10216
        '
        'Panel36
        '
        Me.Panel36.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Controls.Add(Me.TxtCount1)
        Me.Panel36.Controls.Add(Me.Label5)
        Me.Panel36.Location = New System.Drawing.Point(3, 3)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(222, 39)
        Me.Panel36.TabIndex = 10090
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 21)
        Me.Label5.TabIndex = 10081
        Me.Label5.Text = "Registrado(s):"
        '
        'Panel37
        '
        Me.Panel37.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel37.Location = New System.Drawing.Point(55, 4)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(413, 14)
        Me.Panel37.TabIndex = 10202
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'DTPVencido
        '
        Me.DTPVencido.CustomFormat = "MM/dd/yyyy"
        Me.DTPVencido.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPVencido.Location = New System.Drawing.Point(74, 484)
        Me.DTPVencido.Name = "DTPVencido"
        Me.DTPVencido.Size = New System.Drawing.Size(85, 20)
        Me.DTPVencido.TabIndex = 10091
        '
        'DTPCaixa
        '
        Me.DTPCaixa.CustomFormat = "MM/dd/yyyy"
        Me.DTPCaixa.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPCaixa.Location = New System.Drawing.Point(74, 515)
        Me.DTPCaixa.Name = "DTPCaixa"
        Me.DTPCaixa.Size = New System.Drawing.Size(85, 20)
        Me.DTPCaixa.TabIndex = 10092
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(2, 3)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(52, 51)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 10186
        Me.PictureBox17.TabStop = False
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel32.Controls.Add(Me.Label13)
        Me.Panel32.Location = New System.Drawing.Point(56, 581)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(1140, 25)
        Me.Panel32.TabIndex = 101573
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(6, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(1128, 14)
        Me.Label13.TabIndex = 0
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrmTorneio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1199, 608)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.Panel32)
        Me.Controls.Add(Me.PicLogo_evento)
        Me.Controls.Add(Me.Panel37)
        Me.Controls.Add(Me.Panel27)
        Me.Controls.Add(Me.Panel35)
        Me.Controls.Add(Me.Panel33)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.Panel_documento)
        Me.Controls.Add(Me.TxtUltimaSelct)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.fr_data_10)
        Me.Controls.Add(Me.Txfechamcont)
        Me.Controls.Add(Me.DTP_Data_Assiado)
        Me.Controls.Add(Me.DTPCaixa)
        Me.Controls.Add(Me.DTPVencido)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTorneio"
        Me.Text = ".:TORNEIO:."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel_documento.ResumeLayout(False)
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GrbAcaoSocial.ResumeLayout(False)
        Me.GrbAcaoSocial.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.PanelLimiteCredito.ResumeLayout(False)
        Me.PanelLimiteCredito.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel38.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        CType(Me.PicLogo_evento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.PnlPerDealer.ResumeLayout(False)
        Me.PnlPerDealer.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.PanelRebuy.ResumeLayout(False)
        Me.PanelRebuy.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        CType(Me.Dgvtorneios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Buscar.ResumeLayout(False)
        Me.Panel_Buscar.PerformLayout()
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        Me.Panel35.ResumeLayout(False)
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel36.ResumeLayout(False)
        Me.Panel36.PerformLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel32.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
