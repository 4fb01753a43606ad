Partial Class FrmIncluirTorneio
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIncluirTorneio))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView18 = New System.Windows.Forms.DataGridView()
        Me.Codigo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Deletar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView17 = New System.Windows.Forms.DataGridView()
        Me.dgv_txt_Rebuy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_txt_Fichas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_txt_fichas_bonus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dgv_txt_Valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView13 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dgv_Txt_Small_Bling = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dgv_Txt_Big_Bling = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dgv_Estado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dgv_Btn_deletar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Fr_torneio_10 = New System.Windows.Forms.ComboBox()
        Me.Txt_rebuy_duplo_Factor_Soma = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Txt_Rebuy_duplo_prog = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txt_bonus_fichas_cortesia_addon = New System.Windows.Forms.TextBox()
        Me.Txt_bonus_fichas_cortesia_Rebuy = New System.Windows.Forms.TextBox()
        Me.Txt_bonus_fichas_cortesia_reentrada = New System.Windows.Forms.TextBox()
        Me.Txt_bonus_fichas_cortesia_start_by = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Txt_bonus_fichas_cortesia_entrada = New System.Windows.Forms.TextBox()
        Me.fr_time_chip_10_Reentrada = New System.Windows.Forms.TextBox()
        Me.Txt_bonus_fichas_dealer_Reentrada = New System.Windows.Forms.TextBox()
        Me.Txt_bonus_associado_Reentrada = New System.Windows.Forms.TextBox()
        Me.Txt_valor_Reentrada = New System.Windows.Forms.TextBox()
        Me.Txt_Qtd_fichas_Reentrada = New System.Windows.Forms.TextBox()
        Me.Chk_Reentrada = New System.Windows.Forms.CheckBox()
        Me.fr_time_chip_10_Start_by = New System.Windows.Forms.TextBox()
        Me.Txt_bonus_fichas_dealer_Start_by = New System.Windows.Forms.TextBox()
        Me.Txt_bonus_associado_Start_by = New System.Windows.Forms.TextBox()
        Me.Txt_valor_Start_by = New System.Windows.Forms.TextBox()
        Me.Txt_Qtd_fichas_Start_by = New System.Windows.Forms.TextBox()
        Me.Chk_Start_By = New System.Windows.Forms.CheckBox()
        Me.fr_time_chip_10_Addon = New System.Windows.Forms.TextBox()
        Me.fr_time_chip_10_Rebuy = New System.Windows.Forms.TextBox()
        Me.Txt_bonus_fichas_dealer_AddOn = New System.Windows.Forms.TextBox()
        Me.Txt_bonus_fichas_dealer_Rebuy = New System.Windows.Forms.TextBox()
        Me.Txt_bonus_fichas_dealer_entrada = New System.Windows.Forms.TextBox()
        Me.LblFichasBonusDealer = New System.Windows.Forms.Label()
        Me.Txt_bonus_associado_AddOn = New System.Windows.Forms.TextBox()
        Me.Txt_bonus_associado_Rebuy = New System.Windows.Forms.TextBox()
        Me.NUP_qtd_rebuy = New System.Windows.Forms.NumericUpDown()
        Me.fr_taxa_dealer_10 = New System.Windows.Forms.TextBox()
        Me.Txt_Rake = New System.Windows.Forms.TextBox()
        Me.Txt_per_acres_rank = New System.Windows.Forms.TextBox()
        Me.LBL_Valor_Dealer = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt_bonus_associado_entrada = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fr_valdesc = New System.Windows.Forms.TextBox()
        Me.fr_datadesc = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.fr_time_chip_10_entrada = New System.Windows.Forms.TextBox()
        Me.fr_valor_addon_10 = New System.Windows.Forms.TextBox()
        Me.fr_valor_rebuy_10 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.fr_valor_entrada_10 = New System.Windows.Forms.TextBox()
        Me.fr_fichas_entrada_10 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Fr_entrada_10 = New System.Windows.Forms.CheckBox()
        Me.fr_fichas_rebuy_10 = New System.Windows.Forms.TextBox()
        Me.fr_fichas_addon_10 = New System.Windows.Forms.TextBox()
        Me.fr_rebuy_10 = New System.Windows.Forms.CheckBox()
        Me.fr_addon_10 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_Jack_pote_dinhero = New System.Windows.Forms.TextBox()
        Me.Cbo_id_ranking = New System.Windows.Forms.ComboBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.fr_pote_10 = New System.Windows.Forms.TextBox()
        Me.fr_garantidos_10 = New System.Windows.Forms.TextBox()
        Me.fr_data_10 = New System.Windows.Forms.DateTimePicker()
        Me.fr_nome_10 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.RdbRandomica = New System.Windows.Forms.RadioButton()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.RdbSequencia = New System.Windows.Forms.RadioButton()
        Me.TxtMesaATE = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtMesaDE = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ChkSorteioReentrada = New System.Windows.Forms.CheckBox()
        Me.ChkSorteioAutomatico = New System.Windows.Forms.CheckBox()
        Me.Txt_quantidade_mesas = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Txt_qtd_jog_por_mesa = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.BtnProcurar_Logo_evento = New System.Windows.Forms.Button()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.PicLogo_evento = New System.Windows.Forms.PictureBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.dgv_torneio_ranking = New System.Windows.Forms.DataGridView()
        Me.Ranking = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DgvBtn_Deletar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Btn_novo = New System.Windows.Forms.Button()
        Me.Btn_confimar = New System.Windows.Forms.Button()
        Me.Btn_duplicate = New System.Windows.Forms.Button()
        Me.Btn_Deletar = New System.Windows.Forms.Button()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtRebuyDuploProgresFichas = New System.Windows.Forms.TextBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.chkRebyProgresSemDealer = New System.Windows.Forms.CheckBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.MskFinalBonusHora = New System.Windows.Forms.DateTimePicker()
        Me.MskFinalBonusAtenivel = New System.Windows.Forms.TextBox()
        Me.LblFinalBonusAtenivel = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.TxtRakeAddon = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TxtSuperAddOnPerValor = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtSuperAddOnPerFichas = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TxtRakeRebuy = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.DtpReEntradaAteHora = New System.Windows.Forms.DateTimePicker()
        Me.TxtRakeReentrada = New System.Windows.Forms.TextBox()
        Me.Msk_qtd_reentrada = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.TxtRakeStartBy = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.DtpEntradaAteHora = New System.Windows.Forms.DateTimePicker()
        Me.TxtRakeEntrada = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Txt_Valor_da_entarad_ranking = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PnlPerDealer = New System.Windows.Forms.Panel()
        Me.Txt_perceDealer = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.PnlJackPoDinheiro = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Ck_fechado = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ChkRakeDinheiro = New System.Windows.Forms.CheckBox()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Btn_deletar_todos = New System.Windows.Forms.Button()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Panel_documento = New System.Windows.Forms.Panel()
        Me.Btn_Tutorial = New System.Windows.Forms.Button()
        Me.Btn_Relatorios = New System.Windows.Forms.Button()
        Me.Btn_Fichas = New System.Windows.Forms.Button()
        Me.Btn_torneios = New System.Windows.Forms.Button()
        Me.Btn_ranking = New System.Windows.Forms.Button()
        Me.Btn_Produtos = New System.Windows.Forms.Button()
        Me.Btn_Cliente = New System.Windows.Forms.Button()
        Me.Btn_Vincular_cartao = New System.Windows.Forms.Button()
        Me.Btn_Bar = New System.Windows.Forms.Button()
        Me.Btn_Cartaoes_abertos = New System.Windows.Forms.Button()
        Me.Btn_trocar_caixa = New System.Windows.Forms.Button()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        CType(Me.DataGridView18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.DataGridView17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUP_qtd_rebuy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel27.SuspendLayout()
        CType(Me.PicLogo_evento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel21.SuspendLayout()
        CType(Me.dgv_torneio_ranking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PnlPerDealer.SuspendLayout()
        Me.PnlJackPoDinheiro.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel_documento.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel32.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView18
        '
        Me.DataGridView18.AllowDrop = True
        Me.DataGridView18.AllowUserToDeleteRows = False
        Me.DataGridView18.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView18.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView18.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView18.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView18.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Codigo, Me.Deletar})
        Me.DataGridView18.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DataGridView18.ContextMenuStrip = Me.ContextMenuStrip2
        resources.ApplyResources(Me.DataGridView18, "DataGridView18")
        Me.DataGridView18.GridColor = System.Drawing.Color.Black
        Me.DataGridView18.MultiSelect = False
        Me.DataGridView18.Name = "DataGridView18"
        Me.DataGridView18.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView18.RowHeadersVisible = False
        Me.DataGridView18.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Codigo
        '
        resources.ApplyResources(Me.Codigo, "Codigo")
        Me.Codigo.Name = "Codigo"
        '
        'Deletar
        '
        resources.ApplyResources(Me.Deletar, "Deletar")
        Me.Deletar.Name = "Deletar"
        Me.Deletar.Text = "Deletar"
        Me.Deletar.UseColumnTextForButtonValue = True
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip2, "ContextMenuStrip2")
        '
        'ToolStripMenuItem1
        '
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'DataGridView17
        '
        Me.DataGridView17.AllowDrop = True
        Me.DataGridView17.AllowUserToDeleteRows = False
        Me.DataGridView17.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView17.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView17.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView17.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView17.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgv_txt_Rebuy, Me.dgv_txt_Fichas, Me.dgv_txt_fichas_bonus, Me.Dgv_txt_Valor})
        Me.DataGridView17.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView17.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.DataGridView17, "DataGridView17")
        Me.DataGridView17.GridColor = System.Drawing.Color.Black
        Me.DataGridView17.MultiSelect = False
        Me.DataGridView17.Name = "DataGridView17"
        Me.DataGridView17.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView17.RowHeadersVisible = False
        Me.DataGridView17.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'dgv_txt_Rebuy
        '
        resources.ApplyResources(Me.dgv_txt_Rebuy, "dgv_txt_Rebuy")
        Me.dgv_txt_Rebuy.Name = "dgv_txt_Rebuy"
        '
        'dgv_txt_Fichas
        '
        resources.ApplyResources(Me.dgv_txt_Fichas, "dgv_txt_Fichas")
        Me.dgv_txt_Fichas.Name = "dgv_txt_Fichas"
        '
        'dgv_txt_fichas_bonus
        '
        resources.ApplyResources(Me.dgv_txt_fichas_bonus, "dgv_txt_fichas_bonus")
        Me.dgv_txt_fichas_bonus.Name = "dgv_txt_fichas_bonus"
        '
        'Dgv_txt_Valor
        '
        Me.Dgv_txt_Valor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Format = "C2"
        Me.Dgv_txt_Valor.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Dgv_txt_Valor, "Dgv_txt_Valor")
        Me.Dgv_txt_Valor.Name = "Dgv_txt_Valor"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'DeletarToolStripMenuItem
        '
        resources.ApplyResources(Me.DeletarToolStripMenuItem, "DeletarToolStripMenuItem")
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        '
        'DataGridView13
        '
        Me.DataGridView13.AllowDrop = True
        Me.DataGridView13.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.DataGridView13, "DataGridView13")
        Me.DataGridView13.BackgroundColor = System.Drawing.Color.Silver
        Me.DataGridView13.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView13.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column4, Me.Column3, Me.Dgv_Txt_Small_Bling, Me.Dgv_Txt_Big_Bling, Me.Dgv_Estado, Me.Dgv_Btn_deletar})
        Me.DataGridView13.GridColor = System.Drawing.Color.Black
        Me.DataGridView13.MultiSelect = False
        Me.DataGridView13.Name = "DataGridView13"
        Me.DataGridView13.RowHeadersVisible = False
        Me.DataGridView13.TabStop = False
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.Frozen = True
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Column2.Frozen = True
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.Items.AddRange(New Object() {"Nivel", "Pausa", "Fim do Dia"})
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column4.Frozen = True
        resources.ApplyResources(Me.Column4, "Column4")
        Me.Column4.Name = "Column4"
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Column3.Frozen = True
        resources.ApplyResources(Me.Column3, "Column3")
        Me.Column3.Name = "Column3"
        '
        'Dgv_Txt_Small_Bling
        '
        Me.Dgv_Txt_Small_Bling.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.Dgv_Txt_Small_Bling, "Dgv_Txt_Small_Bling")
        Me.Dgv_Txt_Small_Bling.Name = "Dgv_Txt_Small_Bling"
        '
        'Dgv_Txt_Big_Bling
        '
        Me.Dgv_Txt_Big_Bling.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.Dgv_Txt_Big_Bling, "Dgv_Txt_Big_Bling")
        Me.Dgv_Txt_Big_Bling.Name = "Dgv_Txt_Big_Bling"
        '
        'Dgv_Estado
        '
        Me.Dgv_Estado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.Dgv_Estado, "Dgv_Estado")
        Me.Dgv_Estado.Name = "Dgv_Estado"
        Me.Dgv_Estado.ReadOnly = True
        Me.Dgv_Estado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Dgv_Btn_deletar
        '
        Me.Dgv_Btn_deletar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        resources.ApplyResources(Me.Dgv_Btn_deletar, "Dgv_Btn_deletar")
        Me.Dgv_Btn_deletar.Name = "Dgv_Btn_deletar"
        Me.Dgv_Btn_deletar.Text = "Deletar"
        Me.Dgv_Btn_deletar.UseColumnTextForButtonValue = True
        '
        'Fr_torneio_10
        '
        Me.Fr_torneio_10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Fr_torneio_10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Fr_torneio_10.BackColor = System.Drawing.Color.Silver
        Me.Fr_torneio_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.Fr_torneio_10, "Fr_torneio_10")
        Me.Fr_torneio_10.FormattingEnabled = True
        Me.Fr_torneio_10.Name = "Fr_torneio_10"
        '
        'Txt_rebuy_duplo_Factor_Soma
        '
        Me.Txt_rebuy_duplo_Factor_Soma.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_rebuy_duplo_Factor_Soma, "Txt_rebuy_duplo_Factor_Soma")
        Me.Txt_rebuy_duplo_Factor_Soma.Name = "Txt_rebuy_duplo_Factor_Soma"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Txt_Rebuy_duplo_prog
        '
        Me.Txt_Rebuy_duplo_prog.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_Rebuy_duplo_prog, "Txt_Rebuy_duplo_prog")
        Me.Txt_Rebuy_duplo_prog.Name = "Txt_Rebuy_duplo_prog"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Txt_bonus_fichas_cortesia_addon
        '
        Me.Txt_bonus_fichas_cortesia_addon.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_fichas_cortesia_addon, "Txt_bonus_fichas_cortesia_addon")
        Me.Txt_bonus_fichas_cortesia_addon.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_fichas_cortesia_addon.Name = "Txt_bonus_fichas_cortesia_addon"
        Me.Txt_bonus_fichas_cortesia_addon.ReadOnly = True
        '
        'Txt_bonus_fichas_cortesia_Rebuy
        '
        Me.Txt_bonus_fichas_cortesia_Rebuy.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_fichas_cortesia_Rebuy, "Txt_bonus_fichas_cortesia_Rebuy")
        Me.Txt_bonus_fichas_cortesia_Rebuy.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_fichas_cortesia_Rebuy.Name = "Txt_bonus_fichas_cortesia_Rebuy"
        Me.Txt_bonus_fichas_cortesia_Rebuy.ReadOnly = True
        '
        'Txt_bonus_fichas_cortesia_reentrada
        '
        Me.Txt_bonus_fichas_cortesia_reentrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_fichas_cortesia_reentrada, "Txt_bonus_fichas_cortesia_reentrada")
        Me.Txt_bonus_fichas_cortesia_reentrada.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_fichas_cortesia_reentrada.Name = "Txt_bonus_fichas_cortesia_reentrada"
        Me.Txt_bonus_fichas_cortesia_reentrada.ReadOnly = True
        '
        'Txt_bonus_fichas_cortesia_start_by
        '
        Me.Txt_bonus_fichas_cortesia_start_by.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_fichas_cortesia_start_by, "Txt_bonus_fichas_cortesia_start_by")
        Me.Txt_bonus_fichas_cortesia_start_by.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_fichas_cortesia_start_by.Name = "Txt_bonus_fichas_cortesia_start_by"
        Me.Txt_bonus_fichas_cortesia_start_by.ReadOnly = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Silver
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Txt_bonus_fichas_cortesia_entrada
        '
        Me.Txt_bonus_fichas_cortesia_entrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_fichas_cortesia_entrada, "Txt_bonus_fichas_cortesia_entrada")
        Me.Txt_bonus_fichas_cortesia_entrada.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_fichas_cortesia_entrada.Name = "Txt_bonus_fichas_cortesia_entrada"
        Me.Txt_bonus_fichas_cortesia_entrada.ReadOnly = True
        '
        'fr_time_chip_10_Reentrada
        '
        Me.fr_time_chip_10_Reentrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_time_chip_10_Reentrada, "fr_time_chip_10_Reentrada")
        Me.fr_time_chip_10_Reentrada.ForeColor = System.Drawing.Color.Black
        Me.fr_time_chip_10_Reentrada.Name = "fr_time_chip_10_Reentrada"
        Me.fr_time_chip_10_Reentrada.ReadOnly = True
        '
        'Txt_bonus_fichas_dealer_Reentrada
        '
        Me.Txt_bonus_fichas_dealer_Reentrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_fichas_dealer_Reentrada, "Txt_bonus_fichas_dealer_Reentrada")
        Me.Txt_bonus_fichas_dealer_Reentrada.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_fichas_dealer_Reentrada.Name = "Txt_bonus_fichas_dealer_Reentrada"
        Me.Txt_bonus_fichas_dealer_Reentrada.ReadOnly = True
        '
        'Txt_bonus_associado_Reentrada
        '
        Me.Txt_bonus_associado_Reentrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_associado_Reentrada, "Txt_bonus_associado_Reentrada")
        Me.Txt_bonus_associado_Reentrada.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_associado_Reentrada.Name = "Txt_bonus_associado_Reentrada"
        Me.Txt_bonus_associado_Reentrada.ReadOnly = True
        '
        'Txt_valor_Reentrada
        '
        Me.Txt_valor_Reentrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_valor_Reentrada, "Txt_valor_Reentrada")
        Me.Txt_valor_Reentrada.ForeColor = System.Drawing.Color.Black
        Me.Txt_valor_Reentrada.Name = "Txt_valor_Reentrada"
        Me.Txt_valor_Reentrada.ReadOnly = True
        '
        'Txt_Qtd_fichas_Reentrada
        '
        Me.Txt_Qtd_fichas_Reentrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_Qtd_fichas_Reentrada, "Txt_Qtd_fichas_Reentrada")
        Me.Txt_Qtd_fichas_Reentrada.ForeColor = System.Drawing.Color.Black
        Me.Txt_Qtd_fichas_Reentrada.Name = "Txt_Qtd_fichas_Reentrada"
        Me.Txt_Qtd_fichas_Reentrada.ReadOnly = True
        '
        'Chk_Reentrada
        '
        resources.ApplyResources(Me.Chk_Reentrada, "Chk_Reentrada")
        Me.Chk_Reentrada.ForeColor = System.Drawing.Color.Black
        Me.Chk_Reentrada.Name = "Chk_Reentrada"
        Me.Chk_Reentrada.UseVisualStyleBackColor = True
        '
        'fr_time_chip_10_Start_by
        '
        Me.fr_time_chip_10_Start_by.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_time_chip_10_Start_by, "fr_time_chip_10_Start_by")
        Me.fr_time_chip_10_Start_by.ForeColor = System.Drawing.Color.Black
        Me.fr_time_chip_10_Start_by.Name = "fr_time_chip_10_Start_by"
        Me.fr_time_chip_10_Start_by.ReadOnly = True
        '
        'Txt_bonus_fichas_dealer_Start_by
        '
        Me.Txt_bonus_fichas_dealer_Start_by.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_fichas_dealer_Start_by, "Txt_bonus_fichas_dealer_Start_by")
        Me.Txt_bonus_fichas_dealer_Start_by.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_fichas_dealer_Start_by.Name = "Txt_bonus_fichas_dealer_Start_by"
        Me.Txt_bonus_fichas_dealer_Start_by.ReadOnly = True
        '
        'Txt_bonus_associado_Start_by
        '
        Me.Txt_bonus_associado_Start_by.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_associado_Start_by, "Txt_bonus_associado_Start_by")
        Me.Txt_bonus_associado_Start_by.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_associado_Start_by.Name = "Txt_bonus_associado_Start_by"
        Me.Txt_bonus_associado_Start_by.ReadOnly = True
        '
        'Txt_valor_Start_by
        '
        Me.Txt_valor_Start_by.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_valor_Start_by, "Txt_valor_Start_by")
        Me.Txt_valor_Start_by.ForeColor = System.Drawing.Color.Black
        Me.Txt_valor_Start_by.Name = "Txt_valor_Start_by"
        Me.Txt_valor_Start_by.ReadOnly = True
        '
        'Txt_Qtd_fichas_Start_by
        '
        Me.Txt_Qtd_fichas_Start_by.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_Qtd_fichas_Start_by, "Txt_Qtd_fichas_Start_by")
        Me.Txt_Qtd_fichas_Start_by.ForeColor = System.Drawing.Color.Black
        Me.Txt_Qtd_fichas_Start_by.Name = "Txt_Qtd_fichas_Start_by"
        Me.Txt_Qtd_fichas_Start_by.ReadOnly = True
        '
        'Chk_Start_By
        '
        resources.ApplyResources(Me.Chk_Start_By, "Chk_Start_By")
        Me.Chk_Start_By.ForeColor = System.Drawing.Color.Black
        Me.Chk_Start_By.Name = "Chk_Start_By"
        Me.Chk_Start_By.Tag = "Jackpot"
        Me.Chk_Start_By.UseVisualStyleBackColor = True
        '
        'fr_time_chip_10_Addon
        '
        Me.fr_time_chip_10_Addon.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_time_chip_10_Addon, "fr_time_chip_10_Addon")
        Me.fr_time_chip_10_Addon.ForeColor = System.Drawing.Color.Black
        Me.fr_time_chip_10_Addon.Name = "fr_time_chip_10_Addon"
        Me.fr_time_chip_10_Addon.ReadOnly = True
        '
        'fr_time_chip_10_Rebuy
        '
        Me.fr_time_chip_10_Rebuy.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_time_chip_10_Rebuy, "fr_time_chip_10_Rebuy")
        Me.fr_time_chip_10_Rebuy.ForeColor = System.Drawing.Color.Black
        Me.fr_time_chip_10_Rebuy.Name = "fr_time_chip_10_Rebuy"
        Me.fr_time_chip_10_Rebuy.ReadOnly = True
        '
        'Txt_bonus_fichas_dealer_AddOn
        '
        Me.Txt_bonus_fichas_dealer_AddOn.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_fichas_dealer_AddOn, "Txt_bonus_fichas_dealer_AddOn")
        Me.Txt_bonus_fichas_dealer_AddOn.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_fichas_dealer_AddOn.Name = "Txt_bonus_fichas_dealer_AddOn"
        Me.Txt_bonus_fichas_dealer_AddOn.ReadOnly = True
        '
        'Txt_bonus_fichas_dealer_Rebuy
        '
        Me.Txt_bonus_fichas_dealer_Rebuy.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_fichas_dealer_Rebuy, "Txt_bonus_fichas_dealer_Rebuy")
        Me.Txt_bonus_fichas_dealer_Rebuy.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_fichas_dealer_Rebuy.Name = "Txt_bonus_fichas_dealer_Rebuy"
        Me.Txt_bonus_fichas_dealer_Rebuy.ReadOnly = True
        '
        'Txt_bonus_fichas_dealer_entrada
        '
        Me.Txt_bonus_fichas_dealer_entrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_fichas_dealer_entrada, "Txt_bonus_fichas_dealer_entrada")
        Me.Txt_bonus_fichas_dealer_entrada.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_fichas_dealer_entrada.Name = "Txt_bonus_fichas_dealer_entrada"
        Me.Txt_bonus_fichas_dealer_entrada.ReadOnly = True
        '
        'LblFichasBonusDealer
        '
        Me.LblFichasBonusDealer.BackColor = System.Drawing.Color.Silver
        Me.LblFichasBonusDealer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblFichasBonusDealer, "LblFichasBonusDealer")
        Me.LblFichasBonusDealer.Name = "LblFichasBonusDealer"
        '
        'Txt_bonus_associado_AddOn
        '
        Me.Txt_bonus_associado_AddOn.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_associado_AddOn, "Txt_bonus_associado_AddOn")
        Me.Txt_bonus_associado_AddOn.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_associado_AddOn.Name = "Txt_bonus_associado_AddOn"
        Me.Txt_bonus_associado_AddOn.ReadOnly = True
        '
        'Txt_bonus_associado_Rebuy
        '
        Me.Txt_bonus_associado_Rebuy.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_associado_Rebuy, "Txt_bonus_associado_Rebuy")
        Me.Txt_bonus_associado_Rebuy.ForeColor = System.Drawing.Color.Black
        Me.Txt_bonus_associado_Rebuy.Name = "Txt_bonus_associado_Rebuy"
        Me.Txt_bonus_associado_Rebuy.ReadOnly = True
        '
        'NUP_qtd_rebuy
        '
        Me.NUP_qtd_rebuy.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.NUP_qtd_rebuy, "NUP_qtd_rebuy")
        Me.NUP_qtd_rebuy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUP_qtd_rebuy.Name = "NUP_qtd_rebuy"
        Me.NUP_qtd_rebuy.ReadOnly = True
        Me.NUP_qtd_rebuy.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'fr_taxa_dealer_10
        '
        Me.fr_taxa_dealer_10.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_taxa_dealer_10, "fr_taxa_dealer_10")
        Me.fr_taxa_dealer_10.Name = "fr_taxa_dealer_10"
        '
        'Txt_Rake
        '
        Me.Txt_Rake.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_Rake, "Txt_Rake")
        Me.Txt_Rake.Name = "Txt_Rake"
        '
        'Txt_per_acres_rank
        '
        Me.Txt_per_acres_rank.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_per_acres_rank, "Txt_per_acres_rank")
        Me.Txt_per_acres_rank.Name = "Txt_per_acres_rank"
        '
        'LBL_Valor_Dealer
        '
        resources.ApplyResources(Me.LBL_Valor_Dealer, "LBL_Valor_Dealer")
        Me.LBL_Valor_Dealer.Name = "LBL_Valor_Dealer"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Txt_bonus_associado_entrada
        '
        Me.Txt_bonus_associado_entrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_bonus_associado_entrada, "Txt_bonus_associado_entrada")
        Me.Txt_bonus_associado_entrada.Name = "Txt_bonus_associado_entrada"
        Me.Txt_bonus_associado_entrada.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'fr_valdesc
        '
        Me.fr_valdesc.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_valdesc, "fr_valdesc")
        Me.fr_valdesc.Name = "fr_valdesc"
        '
        'fr_datadesc
        '
        resources.ApplyResources(Me.fr_datadesc, "fr_datadesc")
        Me.fr_datadesc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fr_datadesc.Name = "fr_datadesc"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.Silver
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.Name = "Label81"
        '
        'fr_time_chip_10_entrada
        '
        Me.fr_time_chip_10_entrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_time_chip_10_entrada, "fr_time_chip_10_entrada")
        Me.fr_time_chip_10_entrada.Name = "fr_time_chip_10_entrada"
        Me.fr_time_chip_10_entrada.ReadOnly = True
        '
        'fr_valor_addon_10
        '
        Me.fr_valor_addon_10.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_valor_addon_10, "fr_valor_addon_10")
        Me.fr_valor_addon_10.Name = "fr_valor_addon_10"
        Me.fr_valor_addon_10.ReadOnly = True
        '
        'fr_valor_rebuy_10
        '
        Me.fr_valor_rebuy_10.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_valor_rebuy_10, "fr_valor_rebuy_10")
        Me.fr_valor_rebuy_10.Name = "fr_valor_rebuy_10"
        Me.fr_valor_rebuy_10.ReadOnly = True
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Silver
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'fr_valor_entrada_10
        '
        Me.fr_valor_entrada_10.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_valor_entrada_10, "fr_valor_entrada_10")
        Me.fr_valor_entrada_10.Name = "fr_valor_entrada_10"
        Me.fr_valor_entrada_10.ReadOnly = True
        '
        'fr_fichas_entrada_10
        '
        Me.fr_fichas_entrada_10.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_fichas_entrada_10, "fr_fichas_entrada_10")
        Me.fr_fichas_entrada_10.Name = "fr_fichas_entrada_10"
        Me.fr_fichas_entrada_10.ReadOnly = True
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Silver
        Me.Label58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Fr_entrada_10
        '
        resources.ApplyResources(Me.Fr_entrada_10, "Fr_entrada_10")
        Me.Fr_entrada_10.Name = "Fr_entrada_10"
        Me.Fr_entrada_10.UseVisualStyleBackColor = True
        '
        'fr_fichas_rebuy_10
        '
        Me.fr_fichas_rebuy_10.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_fichas_rebuy_10, "fr_fichas_rebuy_10")
        Me.fr_fichas_rebuy_10.Name = "fr_fichas_rebuy_10"
        Me.fr_fichas_rebuy_10.ReadOnly = True
        '
        'fr_fichas_addon_10
        '
        Me.fr_fichas_addon_10.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_fichas_addon_10, "fr_fichas_addon_10")
        Me.fr_fichas_addon_10.Name = "fr_fichas_addon_10"
        Me.fr_fichas_addon_10.ReadOnly = True
        '
        'fr_rebuy_10
        '
        resources.ApplyResources(Me.fr_rebuy_10, "fr_rebuy_10")
        Me.fr_rebuy_10.Name = "fr_rebuy_10"
        Me.fr_rebuy_10.UseVisualStyleBackColor = True
        '
        'fr_addon_10
        '
        resources.ApplyResources(Me.fr_addon_10, "fr_addon_10")
        Me.fr_addon_10.Name = "fr_addon_10"
        Me.fr_addon_10.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Txt_Jack_pote_dinhero
        '
        Me.Txt_Jack_pote_dinhero.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_Jack_pote_dinhero, "Txt_Jack_pote_dinhero")
        Me.Txt_Jack_pote_dinhero.Name = "Txt_Jack_pote_dinhero"
        '
        'Cbo_id_ranking
        '
        Me.Cbo_id_ranking.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Cbo_id_ranking, "Cbo_id_ranking")
        Me.Cbo_id_ranking.FormattingEnabled = True
        Me.Cbo_id_ranking.Name = "Cbo_id_ranking"
        '
        'Label93
        '
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.Name = "Label93"
        '
        'fr_pote_10
        '
        Me.fr_pote_10.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_pote_10, "fr_pote_10")
        Me.fr_pote_10.Name = "fr_pote_10"
        '
        'fr_garantidos_10
        '
        Me.fr_garantidos_10.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_garantidos_10, "fr_garantidos_10")
        Me.fr_garantidos_10.Name = "fr_garantidos_10"
        '
        'fr_data_10
        '
        resources.ApplyResources(Me.fr_data_10, "fr_data_10")
        Me.fr_data_10.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fr_data_10.Name = "fr_data_10"
        '
        'fr_nome_10
        '
        Me.fr_nome_10.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.fr_nome_10, "fr_nome_10")
        Me.fr_nome_10.Name = "fr_nome_10"
        '
        'Timer1
        '
        Me.Timer1.Interval = 100000
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        resources.ApplyResources(Me.ContextMenuStrip3, "ContextMenuStrip3")
        '
        'FechaToolStripMenuItem
        '
        resources.ApplyResources(Me.FechaToolStripMenuItem, "FechaToolStripMenuItem")
        Me.FechaToolStripMenuItem.Name = "FechaToolStripMenuItem"
        '
        'BloquearToolStripMenuItem
        '
        Me.BloquearToolStripMenuItem.Name = "BloquearToolStripMenuItem"
        resources.ApplyResources(Me.BloquearToolStripMenuItem, "BloquearToolStripMenuItem")
        '
        'Panel_titulo
        '
        resources.ApplyResources(Me.Panel_titulo, "Panel_titulo")
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Name = "Panel_titulo"
        '
        'Lbl_Tititulo
        '
        resources.ApplyResources(Me.Lbl_Tititulo, "Lbl_Tititulo")
        Me.Lbl_Tititulo.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Tititulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.White
        Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.Panel28)
        Me.Panel1.Controls.Add(Me.BtnProcurar_Logo_evento)
        Me.Panel1.Controls.Add(Me.Panel27)
        Me.Panel1.Controls.Add(Me.Panel21)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.LblFichasBonusDealer)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.Label81)
        Me.Panel1.Controls.Add(Me.Panel13)
        Me.Panel1.Controls.Add(Me.Panel20)
        Me.Panel1.Controls.Add(Me.Panel14)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ChkRakeDinheiro)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Silver
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.LightCyan
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.RdbRandomica)
        Me.Panel28.Controls.Add(Me.Label35)
        Me.Panel28.Controls.Add(Me.RdbSequencia)
        Me.Panel28.Controls.Add(Me.TxtMesaATE)
        Me.Panel28.Controls.Add(Me.Label30)
        Me.Panel28.Controls.Add(Me.TxtMesaDE)
        Me.Panel28.Controls.Add(Me.Label29)
        Me.Panel28.Controls.Add(Me.ChkSorteioReentrada)
        Me.Panel28.Controls.Add(Me.ChkSorteioAutomatico)
        Me.Panel28.Controls.Add(Me.Txt_quantidade_mesas)
        Me.Panel28.Controls.Add(Me.Label28)
        Me.Panel28.Controls.Add(Me.Txt_qtd_jog_por_mesa)
        Me.Panel28.Controls.Add(Me.Label26)
        resources.ApplyResources(Me.Panel28, "Panel28")
        Me.Panel28.Name = "Panel28"
        '
        'RdbRandomica
        '
        resources.ApplyResources(Me.RdbRandomica, "RdbRandomica")
        Me.RdbRandomica.BackColor = System.Drawing.Color.Transparent
        Me.RdbRandomica.Checked = True
        Me.RdbRandomica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RdbRandomica.Name = "RdbRandomica"
        Me.RdbRandomica.TabStop = True
        Me.RdbRandomica.UseVisualStyleBackColor = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Name = "Label35"
        '
        'RdbSequencia
        '
        resources.ApplyResources(Me.RdbSequencia, "RdbSequencia")
        Me.RdbSequencia.BackColor = System.Drawing.Color.Transparent
        Me.RdbSequencia.ForeColor = System.Drawing.Color.Navy
        Me.RdbSequencia.Name = "RdbSequencia"
        Me.RdbSequencia.UseVisualStyleBackColor = False
        '
        'TxtMesaATE
        '
        Me.TxtMesaATE.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtMesaATE, "TxtMesaATE")
        Me.TxtMesaATE.ForeColor = System.Drawing.Color.Black
        Me.TxtMesaATE.Name = "TxtMesaATE"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Name = "Label30"
        '
        'TxtMesaDE
        '
        Me.TxtMesaDE.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtMesaDE, "TxtMesaDE")
        Me.TxtMesaDE.ForeColor = System.Drawing.Color.Black
        Me.TxtMesaDE.Name = "TxtMesaDE"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Name = "Label29"
        '
        'ChkSorteioReentrada
        '
        resources.ApplyResources(Me.ChkSorteioReentrada, "ChkSorteioReentrada")
        Me.ChkSorteioReentrada.ForeColor = System.Drawing.Color.DarkGreen
        Me.ChkSorteioReentrada.Name = "ChkSorteioReentrada"
        Me.ChkSorteioReentrada.UseVisualStyleBackColor = True
        '
        'ChkSorteioAutomatico
        '
        resources.ApplyResources(Me.ChkSorteioAutomatico, "ChkSorteioAutomatico")
        Me.ChkSorteioAutomatico.ForeColor = System.Drawing.Color.DarkGreen
        Me.ChkSorteioAutomatico.Name = "ChkSorteioAutomatico"
        Me.ChkSorteioAutomatico.UseVisualStyleBackColor = True
        '
        'Txt_quantidade_mesas
        '
        Me.Txt_quantidade_mesas.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_quantidade_mesas, "Txt_quantidade_mesas")
        Me.Txt_quantidade_mesas.ForeColor = System.Drawing.Color.Black
        Me.Txt_quantidade_mesas.Name = "Txt_quantidade_mesas"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Name = "Label28"
        '
        'Txt_qtd_jog_por_mesa
        '
        Me.Txt_qtd_jog_por_mesa.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_qtd_jog_por_mesa, "Txt_qtd_jog_por_mesa")
        Me.Txt_qtd_jog_por_mesa.ForeColor = System.Drawing.Color.Black
        Me.Txt_qtd_jog_por_mesa.Name = "Txt_qtd_jog_por_mesa"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Name = "Label26"
        '
        'BtnProcurar_Logo_evento
        '
        Me.BtnProcurar_Logo_evento.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnProcurar_Logo_evento.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnProcurar_Logo_evento.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnProcurar_Logo_evento.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.BtnProcurar_Logo_evento, "BtnProcurar_Logo_evento")
        Me.BtnProcurar_Logo_evento.Name = "BtnProcurar_Logo_evento"
        Me.ToolTip1.SetToolTip(Me.BtnProcurar_Logo_evento, resources.GetString("BtnProcurar_Logo_evento.ToolTip"))
        Me.BtnProcurar_Logo_evento.UseVisualStyleBackColor = False
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Controls.Add(Me.PicLogo_evento)
        Me.Panel27.Controls.Add(Me.Label21)
        resources.ApplyResources(Me.Panel27, "Panel27")
        Me.Panel27.Name = "Panel27"
        '
        'PicLogo_evento
        '
        Me.PicLogo_evento.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PicLogo_evento, "PicLogo_evento")
        Me.PicLogo_evento.Name = "PicLogo_evento"
        Me.PicLogo_evento.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PicLogo_evento, resources.GetString("PicLogo_evento.ToolTip"))
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Name = "Label21"
        '
        'Panel21
        '
        resources.ApplyResources(Me.Panel21, "Panel21")
        Me.Panel21.BackColor = System.Drawing.Color.Moccasin
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.dgv_torneio_ranking)
        Me.Panel21.Controls.Add(Me.Label20)
        Me.Panel21.Name = "Panel21"
        '
        'dgv_torneio_ranking
        '
        Me.dgv_torneio_ranking.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.dgv_torneio_ranking, "dgv_torneio_ranking")
        Me.dgv_torneio_ranking.BackgroundColor = System.Drawing.Color.White
        Me.dgv_torneio_ranking.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgv_torneio_ranking.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.dgv_torneio_ranking.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.dgv_torneio_ranking.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_torneio_ranking.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ranking, Me.DgvBtn_Deletar})
        Me.dgv_torneio_ranking.GridColor = System.Drawing.Color.Black
        Me.dgv_torneio_ranking.Name = "dgv_torneio_ranking"
        Me.dgv_torneio_ranking.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.dgv_torneio_ranking.RowHeadersVisible = False
        '
        'Ranking
        '
        Me.Ranking.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.Ranking, "Ranking")
        Me.Ranking.Name = "Ranking"
        '
        'DgvBtn_Deletar
        '
        Me.DgvBtn_Deletar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        resources.ApplyResources(Me.DgvBtn_Deletar, "DgvBtn_Deletar")
        Me.DgvBtn_Deletar.Name = "DgvBtn_Deletar"
        Me.DgvBtn_Deletar.Text = "Deletar"
        Me.DgvBtn_Deletar.UseColumnTextForButtonValue = True
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Transparent
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Btn_novo)
        Me.Panel13.Controls.Add(Me.Btn_confimar)
        Me.Panel13.Controls.Add(Me.Btn_duplicate)
        Me.Panel13.Controls.Add(Me.Btn_Deletar)
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.Name = "Panel13"
        '
        'Btn_novo
        '
        Me.Btn_novo.BackColor = System.Drawing.Color.White
        Me.Btn_novo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_novo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_novo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Btn_novo, "Btn_novo")
        Me.Btn_novo.Name = "Btn_novo"
        Me.Btn_novo.UseVisualStyleBackColor = False
        '
        'Btn_confimar
        '
        Me.Btn_confimar.BackColor = System.Drawing.Color.White
        Me.Btn_confimar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_confimar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_confimar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Btn_confimar, "Btn_confimar")
        Me.Btn_confimar.Name = "Btn_confimar"
        Me.Btn_confimar.UseVisualStyleBackColor = False
        '
        'Btn_duplicate
        '
        Me.Btn_duplicate.BackColor = System.Drawing.Color.White
        Me.Btn_duplicate.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_duplicate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_duplicate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Btn_duplicate, "Btn_duplicate")
        Me.Btn_duplicate.Name = "Btn_duplicate"
        Me.Btn_duplicate.UseVisualStyleBackColor = False
        '
        'Btn_Deletar
        '
        Me.Btn_Deletar.BackColor = System.Drawing.Color.White
        Me.Btn_Deletar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Deletar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Deletar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Btn_Deletar, "Btn_Deletar")
        Me.Btn_Deletar.Name = "Btn_Deletar"
        Me.Btn_Deletar.UseVisualStyleBackColor = False
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.Transparent
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.Panel17)
        Me.Panel20.Controls.Add(Me.Panel19)
        Me.Panel20.Controls.Add(Me.Panel16)
        Me.Panel20.Controls.Add(Me.Panel18)
        Me.Panel20.Controls.Add(Me.chkRebyProgresSemDealer)
        Me.Panel20.Controls.Add(Me.Panel15)
        resources.ApplyResources(Me.Panel20, "Panel20")
        Me.Panel20.Name = "Panel20"
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.LBL_Valor_Dealer)
        Me.Panel17.Controls.Add(Me.fr_taxa_dealer_10)
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.Name = "Panel17"
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.Label37)
        Me.Panel19.Controls.Add(Me.txtRebuyDuploProgresFichas)
        Me.Panel19.Controls.Add(Me.Txt_rebuy_duplo_Factor_Soma)
        Me.Panel19.Controls.Add(Me.Label10)
        Me.Panel19.Controls.Add(Me.Label11)
        Me.Panel19.Controls.Add(Me.Txt_Rebuy_duplo_prog)
        resources.ApplyResources(Me.Panel19, "Panel19")
        Me.Panel19.Name = "Panel19"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'txtRebuyDuploProgresFichas
        '
        Me.txtRebuyDuploProgresFichas.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.txtRebuyDuploProgresFichas, "txtRebuyDuploProgresFichas")
        Me.txtRebuyDuploProgresFichas.HideSelection = False
        Me.txtRebuyDuploProgresFichas.Name = "txtRebuyDuploProgresFichas"
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Txt_Rake)
        Me.Panel16.Controls.Add(Me.Label59)
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.Name = "Panel16"
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.Txt_per_acres_rank)
        Me.Panel18.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.Panel18, "Panel18")
        Me.Panel18.Name = "Panel18"
        '
        'chkRebyProgresSemDealer
        '
        resources.ApplyResources(Me.chkRebyProgresSemDealer, "chkRebyProgresSemDealer")
        Me.chkRebyProgresSemDealer.Name = "chkRebyProgresSemDealer"
        Me.chkRebyProgresSemDealer.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.fr_valdesc)
        Me.Panel15.Controls.Add(Me.Label2)
        Me.Panel15.Controls.Add(Me.fr_datadesc)
        Me.Panel15.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.Name = "Panel15"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Transparent
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.MskFinalBonusHora)
        Me.Panel14.Controls.Add(Me.MskFinalBonusAtenivel)
        Me.Panel14.Controls.Add(Me.LblFinalBonusAtenivel)
        Me.Panel14.Controls.Add(Me.Label31)
        Me.Panel14.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.Name = "Panel14"
        '
        'MskFinalBonusHora
        '
        resources.ApplyResources(Me.MskFinalBonusHora, "MskFinalBonusHora")
        Me.MskFinalBonusHora.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.MskFinalBonusHora.Name = "MskFinalBonusHora"
        '
        'MskFinalBonusAtenivel
        '
        Me.MskFinalBonusAtenivel.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.MskFinalBonusAtenivel, "MskFinalBonusAtenivel")
        Me.MskFinalBonusAtenivel.Name = "MskFinalBonusAtenivel"
        '
        'LblFinalBonusAtenivel
        '
        Me.LblFinalBonusAtenivel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblFinalBonusAtenivel, "LblFinalBonusAtenivel")
        Me.LblFinalBonusAtenivel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblFinalBonusAtenivel.Name = "LblFinalBonusAtenivel"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Name = "Label31"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Panel12)
        Me.Panel7.Controls.Add(Me.Panel11)
        Me.Panel7.Controls.Add(Me.Panel10)
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Controls.Add(Me.Panel8)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.TxtRakeAddon)
        Me.Panel12.Controls.Add(Me.Label34)
        Me.Panel12.Controls.Add(Me.TxtSuperAddOnPerValor)
        Me.Panel12.Controls.Add(Me.Label33)
        Me.Panel12.Controls.Add(Me.TxtSuperAddOnPerFichas)
        Me.Panel12.Controls.Add(Me.Label8)
        Me.Panel12.Controls.Add(Me.fr_addon_10)
        Me.Panel12.Controls.Add(Me.fr_fichas_addon_10)
        Me.Panel12.Controls.Add(Me.fr_valor_addon_10)
        Me.Panel12.Controls.Add(Me.Txt_bonus_associado_AddOn)
        Me.Panel12.Controls.Add(Me.fr_time_chip_10_Addon)
        Me.Panel12.Controls.Add(Me.Txt_bonus_fichas_cortesia_addon)
        Me.Panel12.Controls.Add(Me.Txt_bonus_fichas_dealer_AddOn)
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Name = "Panel12"
        '
        'TxtRakeAddon
        '
        Me.TxtRakeAddon.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtRakeAddon, "TxtRakeAddon")
        Me.TxtRakeAddon.Name = "TxtRakeAddon"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'TxtSuperAddOnPerValor
        '
        Me.TxtSuperAddOnPerValor.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtSuperAddOnPerValor, "TxtSuperAddOnPerValor")
        Me.TxtSuperAddOnPerValor.Name = "TxtSuperAddOnPerValor"
        Me.TxtSuperAddOnPerValor.ReadOnly = True
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'TxtSuperAddOnPerFichas
        '
        Me.TxtSuperAddOnPerFichas.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtSuperAddOnPerFichas, "TxtSuperAddOnPerFichas")
        Me.TxtSuperAddOnPerFichas.Name = "TxtSuperAddOnPerFichas"
        Me.TxtSuperAddOnPerFichas.ReadOnly = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.TxtRakeRebuy)
        Me.Panel11.Controls.Add(Me.NUP_qtd_rebuy)
        Me.Panel11.Controls.Add(Me.Label24)
        Me.Panel11.Controls.Add(Me.fr_rebuy_10)
        Me.Panel11.Controls.Add(Me.fr_fichas_rebuy_10)
        Me.Panel11.Controls.Add(Me.fr_valor_rebuy_10)
        Me.Panel11.Controls.Add(Me.Txt_bonus_associado_Rebuy)
        Me.Panel11.Controls.Add(Me.fr_time_chip_10_Rebuy)
        Me.Panel11.Controls.Add(Me.Txt_bonus_fichas_cortesia_Rebuy)
        Me.Panel11.Controls.Add(Me.Txt_bonus_fichas_dealer_Rebuy)
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Name = "Panel11"
        '
        'TxtRakeRebuy
        '
        Me.TxtRakeRebuy.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtRakeRebuy, "TxtRakeRebuy")
        Me.TxtRakeRebuy.Name = "TxtRakeRebuy"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Name = "Label24"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.DtpReEntradaAteHora)
        Me.Panel10.Controls.Add(Me.TxtRakeReentrada)
        Me.Panel10.Controls.Add(Me.Txt_Qtd_fichas_Reentrada)
        Me.Panel10.Controls.Add(Me.Msk_qtd_reentrada)
        Me.Panel10.Controls.Add(Me.Label25)
        Me.Panel10.Controls.Add(Me.Label22)
        Me.Panel10.Controls.Add(Me.Chk_Reentrada)
        Me.Panel10.Controls.Add(Me.Txt_valor_Reentrada)
        Me.Panel10.Controls.Add(Me.Txt_bonus_associado_Reentrada)
        Me.Panel10.Controls.Add(Me.fr_time_chip_10_Reentrada)
        Me.Panel10.Controls.Add(Me.Txt_bonus_fichas_dealer_Reentrada)
        Me.Panel10.Controls.Add(Me.Txt_bonus_fichas_cortesia_reentrada)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'DtpReEntradaAteHora
        '
        resources.ApplyResources(Me.DtpReEntradaAteHora, "DtpReEntradaAteHora")
        Me.DtpReEntradaAteHora.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpReEntradaAteHora.Name = "DtpReEntradaAteHora"
        '
        'TxtRakeReentrada
        '
        Me.TxtRakeReentrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtRakeReentrada, "TxtRakeReentrada")
        Me.TxtRakeReentrada.Name = "TxtRakeReentrada"
        '
        'Msk_qtd_reentrada
        '
        Me.Msk_qtd_reentrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Msk_qtd_reentrada, "Msk_qtd_reentrada")
        Me.Msk_qtd_reentrada.Name = "Msk_qtd_reentrada"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Name = "Label25"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Name = "Label22"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.TxtRakeStartBy)
        Me.Panel9.Controls.Add(Me.Chk_Start_By)
        Me.Panel9.Controls.Add(Me.Txt_Qtd_fichas_Start_by)
        Me.Panel9.Controls.Add(Me.Txt_valor_Start_by)
        Me.Panel9.Controls.Add(Me.Txt_bonus_associado_Start_by)
        Me.Panel9.Controls.Add(Me.Txt_bonus_fichas_dealer_Start_by)
        Me.Panel9.Controls.Add(Me.fr_time_chip_10_Start_by)
        Me.Panel9.Controls.Add(Me.Txt_bonus_fichas_cortesia_start_by)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'TxtRakeStartBy
        '
        Me.TxtRakeStartBy.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtRakeStartBy, "TxtRakeStartBy")
        Me.TxtRakeStartBy.Name = "TxtRakeStartBy"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.DtpEntradaAteHora)
        Me.Panel8.Controls.Add(Me.TxtRakeEntrada)
        Me.Panel8.Controls.Add(Me.Label23)
        Me.Panel8.Controls.Add(Me.Txt_bonus_associado_entrada)
        Me.Panel8.Controls.Add(Me.Fr_entrada_10)
        Me.Panel8.Controls.Add(Me.fr_fichas_entrada_10)
        Me.Panel8.Controls.Add(Me.fr_valor_entrada_10)
        Me.Panel8.Controls.Add(Me.Txt_bonus_fichas_dealer_entrada)
        Me.Panel8.Controls.Add(Me.Txt_bonus_fichas_cortesia_entrada)
        Me.Panel8.Controls.Add(Me.fr_time_chip_10_entrada)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'DtpEntradaAteHora
        '
        resources.ApplyResources(Me.DtpEntradaAteHora, "DtpEntradaAteHora")
        Me.DtpEntradaAteHora.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpEntradaAteHora.Name = "DtpEntradaAteHora"
        '
        'TxtRakeEntrada
        '
        Me.TxtRakeEntrada.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.TxtRakeEntrada, "TxtRakeEntrada")
        Me.TxtRakeEntrada.Name = "TxtRakeEntrada"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Name = "Label23"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Txt_Valor_da_entarad_ranking)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Controls.Add(Me.Cbo_id_ranking)
        Me.Panel6.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'Txt_Valor_da_entarad_ranking
        '
        Me.Txt_Valor_da_entarad_ranking.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_Valor_da_entarad_ranking, "Txt_Valor_da_entarad_ranking")
        Me.Txt_Valor_da_entarad_ranking.Name = "Txt_Valor_da_entarad_ranking"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Name = "Label19"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Name = "Label15"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.PnlPerDealer)
        Me.Panel5.Controls.Add(Me.PnlJackPoDinheiro)
        Me.Panel5.Controls.Add(Me.fr_pote_10)
        Me.Panel5.Controls.Add(Me.Label93)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'PnlPerDealer
        '
        Me.PnlPerDealer.Controls.Add(Me.Txt_perceDealer)
        Me.PnlPerDealer.Controls.Add(Me.Label32)
        resources.ApplyResources(Me.PnlPerDealer, "PnlPerDealer")
        Me.PnlPerDealer.Name = "PnlPerDealer"
        '
        'Txt_perceDealer
        '
        Me.Txt_perceDealer.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Txt_perceDealer, "Txt_perceDealer")
        Me.Txt_perceDealer.Name = "Txt_perceDealer"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'PnlJackPoDinheiro
        '
        Me.PnlJackPoDinheiro.Controls.Add(Me.Txt_Jack_pote_dinhero)
        Me.PnlJackPoDinheiro.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.PnlJackPoDinheiro, "PnlJackPoDinheiro")
        Me.PnlJackPoDinheiro.Name = "PnlJackPoDinheiro"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.fr_garantidos_10)
        Me.Panel4.Controls.Add(Me.Label13)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Name = "Label13"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Ck_fechado)
        Me.Panel3.Controls.Add(Me.fr_data_10)
        Me.Panel3.Controls.Add(Me.Label12)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Ck_fechado
        '
        resources.ApplyResources(Me.Ck_fechado, "Ck_fechado")
        Me.Ck_fechado.ForeColor = System.Drawing.Color.Red
        Me.Ck_fechado.Name = "Ck_fechado"
        Me.Ck_fechado.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Name = "Label12"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.fr_nome_10)
        Me.Panel2.Controls.Add(Me.Label14)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label14.Name = "Label14"
        '
        'ChkRakeDinheiro
        '
        Me.ChkRakeDinheiro.BackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.ChkRakeDinheiro, "ChkRakeDinheiro")
        Me.ChkRakeDinheiro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ChkRakeDinheiro.Name = "ChkRakeDinheiro"
        Me.ChkRakeDinheiro.UseVisualStyleBackColor = False
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.White
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.Fr_torneio_10)
        Me.Panel22.Controls.Add(Me.Label16)
        resources.ApplyResources(Me.Panel22, "Panel22")
        Me.Panel22.Name = "Panel22"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Name = "Label16"
        '
        'Panel23
        '
        resources.ApplyResources(Me.Panel23, "Panel23")
        Me.Panel23.BackColor = System.Drawing.Color.White
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.Btn_deletar_todos)
        Me.Panel23.Controls.Add(Me.DataGridView18)
        Me.Panel23.Name = "Panel23"
        '
        'Btn_deletar_todos
        '
        resources.ApplyResources(Me.Btn_deletar_todos, "Btn_deletar_todos")
        Me.Btn_deletar_todos.Name = "Btn_deletar_todos"
        Me.Btn_deletar_todos.UseVisualStyleBackColor = True
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.Transparent
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.Label17)
        resources.ApplyResources(Me.Panel24, "Panel24")
        Me.Panel24.Name = "Panel24"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.Transparent
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.Label18)
        resources.ApplyResources(Me.Panel25, "Panel25")
        Me.Panel25.Name = "Panel25"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Name = "Label18"
        '
        'Panel26
        '
        resources.ApplyResources(Me.Panel26, "Panel26")
        Me.Panel26.BackColor = System.Drawing.Color.White
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Controls.Add(Me.DataGridView17)
        Me.Panel26.Name = "Panel26"
        '
        'Panel_documento
        '
        Me.Panel_documento.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_documento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_documento.Controls.Add(Me.Btn_Tutorial)
        Me.Panel_documento.Controls.Add(Me.Btn_Relatorios)
        Me.Panel_documento.Controls.Add(Me.Btn_Fichas)
        Me.Panel_documento.Controls.Add(Me.Btn_torneios)
        Me.Panel_documento.Controls.Add(Me.Btn_ranking)
        Me.Panel_documento.Controls.Add(Me.Btn_Produtos)
        Me.Panel_documento.Controls.Add(Me.Btn_Cliente)
        Me.Panel_documento.Controls.Add(Me.Btn_Vincular_cartao)
        Me.Panel_documento.Controls.Add(Me.Btn_Bar)
        Me.Panel_documento.Controls.Add(Me.Btn_Cartaoes_abertos)
        Me.Panel_documento.Controls.Add(Me.Btn_trocar_caixa)
        Me.Panel_documento.Controls.Add(Me.Btn_atualizar)
        resources.ApplyResources(Me.Panel_documento, "Panel_documento")
        Me.Panel_documento.Name = "Panel_documento"
        '
        'Btn_Tutorial
        '
        Me.Btn_Tutorial.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Tutorial.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Tutorial.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        resources.ApplyResources(Me.Btn_Tutorial, "Btn_Tutorial")
        Me.Btn_Tutorial.Name = "Btn_Tutorial"
        Me.Btn_Tutorial.UseVisualStyleBackColor = True
        '
        'Btn_Relatorios
        '
        Me.Btn_Relatorios.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Btn_Relatorios, "Btn_Relatorios")
        Me.Btn_Relatorios.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Relatorios.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Relatorios.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Relatorios.ForeColor = System.Drawing.Color.Black
        Me.Btn_Relatorios.Name = "Btn_Relatorios"
        Me.Btn_Relatorios.UseVisualStyleBackColor = False
        '
        'Btn_Fichas
        '
        resources.ApplyResources(Me.Btn_Fichas, "Btn_Fichas")
        Me.Btn_Fichas.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Fichas.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Fichas.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Fichas.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Fichas.Name = "Btn_Fichas"
        Me.Btn_Fichas.UseVisualStyleBackColor = True
        '
        'Btn_torneios
        '
        Me.Btn_torneios.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Btn_torneios, "Btn_torneios")
        Me.Btn_torneios.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_torneios.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_torneios.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_torneios.ForeColor = System.Drawing.Color.Black
        Me.Btn_torneios.Name = "Btn_torneios"
        Me.Btn_torneios.UseVisualStyleBackColor = False
        '
        'Btn_ranking
        '
        Me.Btn_ranking.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Btn_ranking, "Btn_ranking")
        Me.Btn_ranking.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_ranking.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_ranking.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_ranking.ForeColor = System.Drawing.Color.Black
        Me.Btn_ranking.Name = "Btn_ranking"
        Me.Btn_ranking.UseVisualStyleBackColor = False
        '
        'Btn_Produtos
        '
        resources.ApplyResources(Me.Btn_Produtos, "Btn_Produtos")
        Me.Btn_Produtos.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Produtos.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Produtos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Produtos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Produtos.Name = "Btn_Produtos"
        Me.Btn_Produtos.UseVisualStyleBackColor = True
        '
        'Btn_Cliente
        '
        resources.ApplyResources(Me.Btn_Cliente, "Btn_Cliente")
        Me.Btn_Cliente.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Cliente.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Cliente.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Cliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Cliente.Name = "Btn_Cliente"
        Me.Btn_Cliente.UseVisualStyleBackColor = True
        '
        'Btn_Vincular_cartao
        '
        resources.ApplyResources(Me.Btn_Vincular_cartao, "Btn_Vincular_cartao")
        Me.Btn_Vincular_cartao.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Vincular_cartao.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Vincular_cartao.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Vincular_cartao.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Vincular_cartao.Name = "Btn_Vincular_cartao"
        Me.Btn_Vincular_cartao.UseVisualStyleBackColor = True
        '
        'Btn_Bar
        '
        resources.ApplyResources(Me.Btn_Bar, "Btn_Bar")
        Me.Btn_Bar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Bar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Bar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Bar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Bar.Name = "Btn_Bar"
        Me.Btn_Bar.UseVisualStyleBackColor = True
        '
        'Btn_Cartaoes_abertos
        '
        resources.ApplyResources(Me.Btn_Cartaoes_abertos, "Btn_Cartaoes_abertos")
        Me.Btn_Cartaoes_abertos.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Cartaoes_abertos.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Cartaoes_abertos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Cartaoes_abertos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Cartaoes_abertos.Name = "Btn_Cartaoes_abertos"
        Me.Btn_Cartaoes_abertos.UseVisualStyleBackColor = True
        '
        'Btn_trocar_caixa
        '
        Me.Btn_trocar_caixa.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Btn_trocar_caixa, "Btn_trocar_caixa")
        Me.Btn_trocar_caixa.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_trocar_caixa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_trocar_caixa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_trocar_caixa.ForeColor = System.Drawing.Color.Black
        Me.Btn_trocar_caixa.Name = "Btn_trocar_caixa"
        Me.Btn_trocar_caixa.UseVisualStyleBackColor = False
        '
        'Btn_atualizar
        '
        Me.Btn_atualizar.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Btn_atualizar, "Btn_atualizar")
        Me.Btn_atualizar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_atualizar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_atualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_atualizar.ForeColor = System.Drawing.Color.Black
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.UseVisualStyleBackColor = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PictureBox17, "PictureBox17")
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel32
        '
        resources.ApplyResources(Me.Panel32, "Panel32")
        Me.Panel32.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel32.Controls.Add(Me.Label27)
        Me.Panel32.Name = "Panel32"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Name = "Label27"
        '
        'FrmIncluirTorneio
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel32)
        Me.Controls.Add(Me.Panel_documento)
        Me.Controls.Add(Me.Panel25)
        Me.Controls.Add(Me.Panel26)
        Me.Controls.Add(Me.Panel24)
        Me.Controls.Add(Me.Panel23)
        Me.Controls.Add(Me.Panel22)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.DataGridView13)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FrmIncluirTorneio"
        Me.ShowInTaskbar = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.DataGridView17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUP_qtd_rebuy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        CType(Me.PicLogo_evento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel21.ResumeLayout(False)
        CType(Me.dgv_torneio_ranking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.PnlPerDealer.ResumeLayout(False)
        Me.PnlPerDealer.PerformLayout()
        Me.PnlJackPoDinheiro.ResumeLayout(False)
        Me.PnlJackPoDinheiro.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel_documento.ResumeLayout(False)
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel32.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
