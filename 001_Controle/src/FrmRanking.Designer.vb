Partial Class FrmRanking
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRanking))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Btn_duplicate = New System.Windows.Forms.Button()
        Me.lblCOunt_DGV_FMJ = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Dgv_FMP = New System.Windows.Forms.DataGridView()
        Me.fmp1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fmp_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fmp_p = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_fjpj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dgv_FMP_eliminar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Dgv_FMJ = New System.Windows.Forms.DataGridView()
        Me.Txt_Pontos_pres = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_perc_max = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt_perc_col9 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt_perc_col8 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt_perc_col7 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_perc_col6 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_perc_col5 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_perc_col4 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_perc_col3 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_perc_col2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_perc_col1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BtnNovo = New System.Windows.Forms.Button()
        Me.Btn_confirmar = New System.Windows.Forms.Button()
        Me.Btn_deletar = New System.Windows.Forms.Button()
        Me.txt_nome_ranking = New System.Windows.Forms.TextBox()
        Me.txt_id_ranking = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ChkB_Factores_Manualmente = New System.Windows.Forms.CheckBox()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.dgv_ranking = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ImportarRankingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_Count_ranking = New System.Windows.Forms.Label()
        Me.Dgv_torneio_ranking = New System.Windows.Forms.DataGridView()
        Me.Dgv_Clm1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DgvBtn_Deletar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lbl_Count_tr_rk = New System.Windows.Forms.Label()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ChkRankingGeral = New System.Windows.Forms.CheckBox()
        Me.BtnDuplicar = New System.Windows.Forms.Button()
        Me.Panel_Valor_da_Entrada = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PanelFatores = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel_valor_brutos = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DGV_VPB = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ContextMenuStrip_deletar_VPB = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.PanelTorneioranking = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Btn_Relatorios = New System.Windows.Forms.Button()
        Me.Btn_torneios = New System.Windows.Forms.Button()
        Me.Btn_incluir_torneio = New System.Windows.Forms.Button()
        Me.Btn_Cliente = New System.Windows.Forms.Button()
        Me.Btn_Bar = New System.Windows.Forms.Button()
        Me.Btn_Vincular_cartao = New System.Windows.Forms.Button()
        Me.Btn_Fichas = New System.Windows.Forms.Button()
        Me.Btn_Cartaoes_abertos = New System.Windows.Forms.Button()
        Me.Lbl_ti = New System.Windows.Forms.Label()
        Me.Rdb_Usar_Nao = New System.Windows.Forms.RadioButton()
        Me.Rdb_Usar_Sim = New System.Windows.Forms.RadioButton()
        Me.PanelUsar = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelRankinranking = New System.Windows.Forms.Panel()
        Me.Dgv_ranking_ranking = New System.Windows.Forms.DataGridView()
        Me.DgvCboRanking = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.BtnDeletarRanking = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.fmj1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fmj_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fmj_p = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_fjmj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Btn_Elimina_J = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.Dgv_FMP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_FMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_ranking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.Dgv_torneio_ranking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.PanelFatores.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel_valor_brutos.SuspendLayout()
        Me.Panel18.SuspendLayout()
        CType(Me.DGV_VPB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_deletar_VPB.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel19.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTorneioranking.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.PanelUsar.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.PanelRankinranking.SuspendLayout()
        CType(Me.Dgv_ranking_ranking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel21.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn_duplicate
        '
        Me.Btn_duplicate.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_duplicate.FlatAppearance.BorderSize = 3
        Me.Btn_duplicate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_duplicate.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_duplicate.Location = New System.Drawing.Point(1154, 441)
        Me.Btn_duplicate.Name = "Btn_duplicate"
        Me.Btn_duplicate.Size = New System.Drawing.Size(99, 50)
        Me.Btn_duplicate.TabIndex = 10180
        Me.Btn_duplicate.UseVisualStyleBackColor = True
        Me.Btn_duplicate.Visible = False
        '
        'lblCOunt_DGV_FMJ
        '
        Me.lblCOunt_DGV_FMJ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCOunt_DGV_FMJ.AutoSize = True
        Me.lblCOunt_DGV_FMJ.BackColor = System.Drawing.Color.White
        Me.lblCOunt_DGV_FMJ.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOunt_DGV_FMJ.ForeColor = System.Drawing.Color.Maroon
        Me.lblCOunt_DGV_FMJ.Location = New System.Drawing.Point(3, 2)
        Me.lblCOunt_DGV_FMJ.Name = "lblCOunt_DGV_FMJ"
        Me.lblCOunt_DGV_FMJ.Size = New System.Drawing.Size(15, 15)
        Me.lblCOunt_DGV_FMJ.TabIndex = 10177
        Me.lblCOunt_DGV_FMJ.Text = "0"
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(91, 2)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(95, 15)
        Me.Label26.TabIndex = 10176
        Me.Label26.Text = "Registrado(s)"
        '
        'Dgv_FMP
        '
        Me.Dgv_FMP.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.Dgv_FMP.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_FMP.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_FMP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv_FMP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_FMP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fmp1, Me.fmp_2, Me.fmp_p, Me.id_fjpj, Me.Dgv_FMP_eliminar})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv_FMP.DefaultCellStyle = DataGridViewCellStyle2
        Me.Dgv_FMP.GridColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Dgv_FMP.Location = New System.Drawing.Point(303, 73)
        Me.Dgv_FMP.Name = "Dgv_FMP"
        Me.Dgv_FMP.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_FMP.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Dgv_FMP.RowHeadersVisible = False
        Me.Dgv_FMP.Size = New System.Drawing.Size(489, 51)
        Me.Dgv_FMP.TabIndex = 10065
        '
        'fmp1
        '
        Me.fmp1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.fmp1.HeaderText = "FM Pote DE"
        Me.fmp1.Name = "fmp1"
        Me.fmp1.Width = 90
        '
        'fmp_2
        '
        Me.fmp_2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.fmp_2.HeaderText = "F M Pote ATÉ"
        Me.fmp_2.Name = "fmp_2"
        '
        'fmp_p
        '
        Me.fmp_p.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.fmp_p.HeaderText = "Fator de Multiplicação do Pote"
        Me.fmp_p.Name = "fmp_p"
        Me.fmp_p.Width = 164
        '
        'id_fjpj
        '
        Me.id_fjpj.HeaderText = "ID"
        Me.id_fjpj.Name = "id_fjpj"
        Me.id_fjpj.ReadOnly = True
        Me.id_fjpj.Visible = False
        '
        'Dgv_FMP_eliminar
        '
        Me.Dgv_FMP_eliminar.HeaderText = "Deletar"
        Me.Dgv_FMP_eliminar.Name = "Dgv_FMP_eliminar"
        Me.Dgv_FMP_eliminar.UseColumnTextForButtonValue = True
        Me.Dgv_FMP_eliminar.Visible = False
        '
        'Dgv_FMJ
        '
        Me.Dgv_FMJ.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.Dgv_FMJ.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_FMJ.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_FMJ.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Dgv_FMJ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_FMJ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fmj1, Me.fmj_2, Me.fmj_p, Me.id_fjmj, Me.DGV_Btn_Elimina_J})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv_FMJ.DefaultCellStyle = DataGridViewCellStyle5
        Me.Dgv_FMJ.GridColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Dgv_FMJ.Location = New System.Drawing.Point(-2, 27)
        Me.Dgv_FMJ.Name = "Dgv_FMJ"
        Me.Dgv_FMJ.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_FMJ.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.Dgv_FMJ.RowHeadersVisible = False
        Me.Dgv_FMJ.Size = New System.Drawing.Size(504, 234)
        Me.Dgv_FMJ.TabIndex = 10063
        '
        'Txt_Pontos_pres
        '
        Me.Txt_Pontos_pres.BackColor = System.Drawing.Color.Silver
        Me.Txt_Pontos_pres.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Pontos_pres.Location = New System.Drawing.Point(187, 3)
        Me.Txt_Pontos_pres.Name = "Txt_Pontos_pres"
        Me.Txt_Pontos_pres.Size = New System.Drawing.Size(104, 29)
        Me.Txt_Pontos_pres.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label20.Location = New System.Drawing.Point(1, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(186, 24)
        Me.Label20.TabIndex = 10072
        Me.Label20.Text = "Pontos por presença :"
        '
        'txt_perc_max
        '
        Me.txt_perc_max.BackColor = System.Drawing.Color.Silver
        Me.txt_perc_max.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_perc_max.Location = New System.Drawing.Point(498, 58)
        Me.txt_perc_max.Name = "txt_perc_max"
        Me.txt_perc_max.ReadOnly = True
        Me.txt_perc_max.Size = New System.Drawing.Size(65, 29)
        Me.txt_perc_max.TabIndex = 19
        Me.txt_perc_max.Text = "0"
        Me.txt_perc_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Moccasin
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(498, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 29)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "%"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_perc_col9
        '
        Me.txt_perc_col9.BackColor = System.Drawing.Color.Silver
        Me.txt_perc_col9.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_perc_col9.Location = New System.Drawing.Point(442, 58)
        Me.txt_perc_col9.Name = "txt_perc_col9"
        Me.txt_perc_col9.Size = New System.Drawing.Size(53, 29)
        Me.txt_perc_col9.TabIndex = 15
        Me.txt_perc_col9.Text = "0"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Moccasin
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(442, 28)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 29)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "9º"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_perc_col8
        '
        Me.txt_perc_col8.BackColor = System.Drawing.Color.Silver
        Me.txt_perc_col8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_perc_col8.Location = New System.Drawing.Point(387, 58)
        Me.txt_perc_col8.Name = "txt_perc_col8"
        Me.txt_perc_col8.Size = New System.Drawing.Size(53, 29)
        Me.txt_perc_col8.TabIndex = 14
        Me.txt_perc_col8.Text = "0"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Moccasin
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(387, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 29)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "8º"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_perc_col7
        '
        Me.txt_perc_col7.BackColor = System.Drawing.Color.Silver
        Me.txt_perc_col7.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_perc_col7.Location = New System.Drawing.Point(332, 58)
        Me.txt_perc_col7.Name = "txt_perc_col7"
        Me.txt_perc_col7.Size = New System.Drawing.Size(53, 29)
        Me.txt_perc_col7.TabIndex = 12
        Me.txt_perc_col7.Text = "0"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Moccasin
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(332, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 29)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "7º"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_perc_col6
        '
        Me.txt_perc_col6.BackColor = System.Drawing.Color.Silver
        Me.txt_perc_col6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_perc_col6.Location = New System.Drawing.Point(277, 58)
        Me.txt_perc_col6.Name = "txt_perc_col6"
        Me.txt_perc_col6.Size = New System.Drawing.Size(53, 29)
        Me.txt_perc_col6.TabIndex = 10
        Me.txt_perc_col6.Text = "0"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Moccasin
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(277, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 29)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "6º"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_perc_col5
        '
        Me.txt_perc_col5.BackColor = System.Drawing.Color.Silver
        Me.txt_perc_col5.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_perc_col5.Location = New System.Drawing.Point(222, 58)
        Me.txt_perc_col5.Name = "txt_perc_col5"
        Me.txt_perc_col5.Size = New System.Drawing.Size(53, 29)
        Me.txt_perc_col5.TabIndex = 9
        Me.txt_perc_col5.Text = "0"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Moccasin
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(222, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 29)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "5º"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_perc_col4
        '
        Me.txt_perc_col4.BackColor = System.Drawing.Color.Silver
        Me.txt_perc_col4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_perc_col4.Location = New System.Drawing.Point(167, 58)
        Me.txt_perc_col4.Name = "txt_perc_col4"
        Me.txt_perc_col4.Size = New System.Drawing.Size(53, 29)
        Me.txt_perc_col4.TabIndex = 8
        Me.txt_perc_col4.Text = "0"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Moccasin
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(167, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 29)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "4º"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_perc_col3
        '
        Me.txt_perc_col3.BackColor = System.Drawing.Color.Silver
        Me.txt_perc_col3.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_perc_col3.Location = New System.Drawing.Point(112, 58)
        Me.txt_perc_col3.Name = "txt_perc_col3"
        Me.txt_perc_col3.Size = New System.Drawing.Size(53, 29)
        Me.txt_perc_col3.TabIndex = 7
        Me.txt_perc_col3.Text = "0"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Moccasin
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(112, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 29)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "3º"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_perc_col2
        '
        Me.txt_perc_col2.BackColor = System.Drawing.Color.Silver
        Me.txt_perc_col2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_perc_col2.Location = New System.Drawing.Point(57, 58)
        Me.txt_perc_col2.Name = "txt_perc_col2"
        Me.txt_perc_col2.Size = New System.Drawing.Size(53, 29)
        Me.txt_perc_col2.TabIndex = 6
        Me.txt_perc_col2.Text = "0"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Moccasin
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(57, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 29)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "2º"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_perc_col1
        '
        Me.txt_perc_col1.BackColor = System.Drawing.Color.Silver
        Me.txt_perc_col1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_perc_col1.Location = New System.Drawing.Point(2, 58)
        Me.txt_perc_col1.Name = "txt_perc_col1"
        Me.txt_perc_col1.Size = New System.Drawing.Size(53, 29)
        Me.txt_perc_col1.TabIndex = 5
        Me.txt_perc_col1.Text = "0"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Moccasin
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(2, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 29)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "1º"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BtnNovo
        '
        Me.BtnNovo.BackColor = System.Drawing.Color.Transparent
        Me.BtnNovo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnNovo.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnNovo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnNovo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnNovo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNovo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNovo.Image = CType(resources.GetObject("BtnNovo.Image"), System.Drawing.Image)
        Me.BtnNovo.Location = New System.Drawing.Point(469, 229)
        Me.BtnNovo.Name = "BtnNovo"
        Me.BtnNovo.Size = New System.Drawing.Size(48, 43)
        Me.BtnNovo.TabIndex = 10062
        Me.ToolTip1.SetToolTip(Me.BtnNovo, "Novo")
        Me.BtnNovo.UseVisualStyleBackColor = False
        '
        'Btn_confirmar
        '
        Me.Btn_confirmar.BackColor = System.Drawing.Color.Transparent
        Me.Btn_confirmar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_confirmar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_confirmar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_confirmar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_confirmar.Image = CType(resources.GetObject("Btn_confirmar.Image"), System.Drawing.Image)
        Me.Btn_confirmar.Location = New System.Drawing.Point(418, 229)
        Me.Btn_confirmar.Name = "Btn_confirmar"
        Me.Btn_confirmar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_confirmar.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.Btn_confirmar, "Confirmar")
        Me.Btn_confirmar.UseVisualStyleBackColor = False
        '
        'Btn_deletar
        '
        Me.Btn_deletar.BackColor = System.Drawing.Color.Transparent
        Me.Btn_deletar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_deletar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_deletar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_deletar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_deletar.Image = CType(resources.GetObject("Btn_deletar.Image"), System.Drawing.Image)
        Me.Btn_deletar.Location = New System.Drawing.Point(520, 229)
        Me.Btn_deletar.Name = "Btn_deletar"
        Me.Btn_deletar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_deletar.TabIndex = 10061
        Me.ToolTip1.SetToolTip(Me.Btn_deletar, "Deletar")
        Me.Btn_deletar.UseVisualStyleBackColor = False
        '
        'txt_nome_ranking
        '
        Me.txt_nome_ranking.BackColor = System.Drawing.Color.Silver
        Me.txt_nome_ranking.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_nome_ranking.Location = New System.Drawing.Point(187, 4)
        Me.txt_nome_ranking.Name = "txt_nome_ranking"
        Me.txt_nome_ranking.Size = New System.Drawing.Size(373, 29)
        Me.txt_nome_ranking.TabIndex = 2
        '
        'txt_id_ranking
        '
        Me.txt_id_ranking.BackColor = System.Drawing.Color.Silver
        Me.txt_id_ranking.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txt_id_ranking.Location = New System.Drawing.Point(187, 3)
        Me.txt_id_ranking.Name = "txt_id_ranking"
        Me.txt_id_ranking.Size = New System.Drawing.Size(104, 29)
        Me.txt_id_ranking.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label3.Location = New System.Drawing.Point(2, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(186, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Nome Ranking          :"
        '
        'ChkB_Factores_Manualmente
        '
        Me.ChkB_Factores_Manualmente.BackColor = System.Drawing.Color.Transparent
        Me.ChkB_Factores_Manualmente.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkB_Factores_Manualmente.Location = New System.Drawing.Point(4, 1)
        Me.ChkB_Factores_Manualmente.Name = "ChkB_Factores_Manualmente"
        Me.ChkB_Factores_Manualmente.Size = New System.Drawing.Size(259, 37)
        Me.ChkB_Factores_Manualmente.TabIndex = 4
        Me.ChkB_Factores_Manualmente.Text = "Fatores de multiplicação manual"
        Me.ChkB_Factores_Manualmente.UseVisualStyleBackColor = False
        '
        'Btn_atualizar
        '
        Me.Btn_atualizar.BackColor = System.Drawing.Color.Transparent
        Me.Btn_atualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_atualizar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_atualizar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_atualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_atualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_atualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_atualizar.ForeColor = System.Drawing.Color.Black
        Me.Btn_atualizar.Image = CType(resources.GetObject("Btn_atualizar.Image"), System.Drawing.Image)
        Me.Btn_atualizar.Location = New System.Drawing.Point(629, 3)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_atualizar.TabIndex = 10175
        Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_atualizar.UseVisualStyleBackColor = False
        '
        'dgv_ranking
        '
        Me.dgv_ranking.AllowUserToAddRows = False
        Me.dgv_ranking.AllowUserToDeleteRows = False
        Me.dgv_ranking.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_ranking.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgv_ranking.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_ranking.BackgroundColor = System.Drawing.Color.White
        Me.dgv_ranking.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.dgv_ranking.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.dgv_ranking.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_ranking.ContextMenuStrip = Me.ContextMenuStrip1
        Me.dgv_ranking.GridColor = System.Drawing.Color.Black
        Me.dgv_ranking.Location = New System.Drawing.Point(3, 53)
        Me.dgv_ranking.Name = "dgv_ranking"
        Me.dgv_ranking.ReadOnly = True
        Me.dgv_ranking.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.dgv_ranking.RowHeadersVisible = False
        Me.dgv_ranking.Size = New System.Drawing.Size(568, 79)
        Me.dgv_ranking.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportarRankingToolStripMenuItem, Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(173, 48)
        '
        'ImportarRankingToolStripMenuItem
        '
        Me.ImportarRankingToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!)
        Me.ImportarRankingToolStripMenuItem.Name = "ImportarRankingToolStripMenuItem"
        Me.ImportarRankingToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ImportarRankingToolStripMenuItem.Text = "Importar Ranking"
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!)
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'lbl_Count_ranking
        '
        Me.lbl_Count_ranking.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Count_ranking.AutoSize = True
        Me.lbl_Count_ranking.BackColor = System.Drawing.Color.White
        Me.lbl_Count_ranking.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.lbl_Count_ranking.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Count_ranking.Location = New System.Drawing.Point(133, 14)
        Me.lbl_Count_ranking.Name = "lbl_Count_ranking"
        Me.lbl_Count_ranking.Size = New System.Drawing.Size(21, 24)
        Me.lbl_Count_ranking.TabIndex = 10100
        Me.lbl_Count_ranking.Text = "0"
        '
        'Dgv_torneio_ranking
        '
        Me.Dgv_torneio_ranking.AllowUserToDeleteRows = False
        Me.Dgv_torneio_ranking.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_torneio_ranking.BackgroundColor = System.Drawing.Color.White
        Me.Dgv_torneio_ranking.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_torneio_ranking.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_torneio_ranking.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_torneio_ranking.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Dgv_Clm1, Me.DgvBtn_Deletar})
        Me.Dgv_torneio_ranking.GridColor = System.Drawing.Color.Black
        Me.Dgv_torneio_ranking.Location = New System.Drawing.Point(3, 53)
        Me.Dgv_torneio_ranking.Name = "Dgv_torneio_ranking"
        Me.Dgv_torneio_ranking.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_torneio_ranking.RowHeadersVisible = False
        Me.Dgv_torneio_ranking.Size = New System.Drawing.Size(505, 77)
        Me.Dgv_torneio_ranking.TabIndex = 2
        '
        'Dgv_Clm1
        '
        Me.Dgv_Clm1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Dgv_Clm1.HeaderText = "Torneios"
        Me.Dgv_Clm1.Name = "Dgv_Clm1"
        Me.Dgv_Clm1.Width = 85
        '
        'DgvBtn_Deletar
        '
        Me.DgvBtn_Deletar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DgvBtn_Deletar.HeaderText = ""
        Me.DgvBtn_Deletar.Name = "DgvBtn_Deletar"
        Me.DgvBtn_Deletar.Text = "Deletar"
        Me.DgvBtn_Deletar.UseColumnTextForButtonValue = True
        Me.DgvBtn_Deletar.Width = 27
        '
        'lbl_Count_tr_rk
        '
        Me.lbl_Count_tr_rk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Count_tr_rk.AutoSize = True
        Me.lbl_Count_tr_rk.BackColor = System.Drawing.Color.White
        Me.lbl_Count_tr_rk.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.lbl_Count_tr_rk.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Count_tr_rk.Location = New System.Drawing.Point(130, 14)
        Me.lbl_Count_tr_rk.Name = "lbl_Count_tr_rk"
        Me.lbl_Count_tr_rk.Size = New System.Drawing.Size(21, 24)
        Me.lbl_Count_tr_rk.TabIndex = 10105
        Me.lbl_Count_tr_rk.Text = "0"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.BloquearToolStripMenuItem, Me.ToolStripMenuItem3})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(278, 70)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(277, 22)
        Me.ToolStripMenuItem1.Text = "&Fechar"
        '
        'BloquearToolStripMenuItem
        '
        Me.BloquearToolStripMenuItem.Name = "BloquearToolStripMenuItem"
        Me.BloquearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BloquearToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.BloquearToolStripMenuItem.Text = "&Bloquear"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.ShortcutKeys = CType((((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(277, 22)
        Me.ToolStripMenuItem3.Text = "Rankings Modelos"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ChkRankingGeral)
        Me.Panel2.Controls.Add(Me.BtnDuplicar)
        Me.Panel2.Controls.Add(Me.Panel_Valor_da_Entrada)
        Me.Panel2.Controls.Add(Me.Btn_confirmar)
        Me.Panel2.Controls.Add(Me.BtnNovo)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.Btn_deletar)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(57, 58)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(576, 297)
        Me.Panel2.TabIndex = 10195
        '
        'ChkRankingGeral
        '
        Me.ChkRankingGeral.AutoSize = True
        Me.ChkRankingGeral.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkRankingGeral.ForeColor = System.Drawing.Color.Green
        Me.ChkRankingGeral.Location = New System.Drawing.Point(306, 11)
        Me.ChkRankingGeral.Name = "ChkRankingGeral"
        Me.ChkRankingGeral.Size = New System.Drawing.Size(131, 25)
        Me.ChkRankingGeral.TabIndex = 10202
        Me.ChkRankingGeral.Text = "Ranking Geral"
        Me.ChkRankingGeral.UseVisualStyleBackColor = True
        Me.ChkRankingGeral.Visible = False
        '
        'BtnDuplicar
        '
        Me.BtnDuplicar.BackColor = System.Drawing.Color.White
        Me.BtnDuplicar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnDuplicar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnDuplicar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnDuplicar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDuplicar.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDuplicar.Image = CType(resources.GetObject("BtnDuplicar.Image"), System.Drawing.Image)
        Me.BtnDuplicar.Location = New System.Drawing.Point(366, 229)
        Me.BtnDuplicar.Name = "BtnDuplicar"
        Me.BtnDuplicar.Size = New System.Drawing.Size(48, 43)
        Me.BtnDuplicar.TabIndex = 10201
        Me.ToolTip1.SetToolTip(Me.BtnDuplicar, "Duplicar")
        Me.BtnDuplicar.UseVisualStyleBackColor = False
        Me.BtnDuplicar.Visible = False
        '
        'Panel_Valor_da_Entrada
        '
        Me.Panel_Valor_da_Entrada.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_Valor_da_Entrada.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Valor_da_Entrada.Location = New System.Drawing.Point(307, 89)
        Me.Panel_Valor_da_Entrada.Name = "Panel_Valor_da_Entrada"
        Me.Panel_Valor_da_Entrada.Size = New System.Drawing.Size(262, 39)
        Me.Panel_Valor_da_Entrada.TabIndex = 10200
        Me.Panel_Valor_da_Entrada.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.txt_perc_max)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.txt_perc_col1)
        Me.Panel6.Controls.Add(Me.txt_perc_col9)
        Me.Panel6.Controls.Add(Me.Label18)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.txt_perc_col2)
        Me.Panel6.Controls.Add(Me.txt_perc_col8)
        Me.Panel6.Controls.Add(Me.Label17)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.txt_perc_col3)
        Me.Panel6.Controls.Add(Me.txt_perc_col7)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Controls.Add(Me.Label12)
        Me.Panel6.Controls.Add(Me.txt_perc_col4)
        Me.Panel6.Controls.Add(Me.txt_perc_col6)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.txt_perc_col5)
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Location = New System.Drawing.Point(3, 130)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(567, 93)
        Me.Panel6.TabIndex = 10199
        Me.Panel6.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Moccasin
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(565, 26)
        Me.Label1.TabIndex = 10072
        Me.Label1.Text = "Porcentagem"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.ChkB_Factores_Manualmente)
        Me.Panel5.Location = New System.Drawing.Point(306, 88)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(264, 40)
        Me.Panel5.TabIndex = 10198
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Txt_Pontos_pres)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Location = New System.Drawing.Point(3, 88)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(298, 40)
        Me.Panel4.TabIndex = 10197
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txt_nome_ranking)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(3, 47)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(567, 40)
        Me.Panel3.TabIndex = 10196
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txt_id_ranking)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(298, 40)
        Me.Panel1.TabIndex = 10195
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), 64, CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(197, 26)
        Me.Label2.TabIndex = 10072
        Me.Label2.Text = "Código                       :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(10, 55)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(33, 475)
        Me.Panel_titulo.TabIndex = 101571
        '
        'Lbl_Tititulo
        '
        Me.Lbl_Tititulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Tititulo.BackColor = System.Drawing.Color.Moccasin
        Me.Lbl_Tititulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Tititulo.Font = New System.Drawing.Font("Impact", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Tititulo.Location = New System.Drawing.Point(7, 7)
        Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(19, 461)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "RANKINGS"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(52, 51)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 101572
        Me.PictureBox17.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Panel12)
        Me.Panel8.Controls.Add(Me.dgv_ranking)
        Me.Panel8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel8.Location = New System.Drawing.Point(57, 361)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(576, 136)
        Me.Panel8.TabIndex = 101573
        '
        'Panel12
        '
        Me.Panel12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.lbl_Count_ranking)
        Me.Panel12.Controls.Add(Me.Label11)
        Me.Panel12.Location = New System.Drawing.Point(3, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(568, 44)
        Me.Panel12.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label11.Location = New System.Drawing.Point(6, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(124, 24)
        Me.Label11.TabIndex = 10081
        Me.Label11.Text = "Registrado(s):"
        '
        'PanelFatores
        '
        Me.PanelFatores.BackColor = System.Drawing.Color.AliceBlue
        Me.PanelFatores.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelFatores.Controls.Add(Me.Panel11)
        Me.PanelFatores.Controls.Add(Me.Panel10)
        Me.PanelFatores.Location = New System.Drawing.Point(635, 56)
        Me.PanelFatores.Name = "PanelFatores"
        Me.PanelFatores.Size = New System.Drawing.Size(513, 299)
        Me.PanelFatores.TabIndex = 101574
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.Dgv_FMP)
        Me.Panel11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel11.Location = New System.Drawing.Point(505, 132)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(503, 136)
        Me.Panel11.TabIndex = 10201
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.Dgv_FMJ)
        Me.Panel10.Controls.Add(Me.Panel13)
        Me.Panel10.Controls.Add(Me.Label27)
        Me.Panel10.Controls.Add(Me.Panel_valor_brutos)
        Me.Panel10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel10.Location = New System.Drawing.Point(3, 5)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(503, 265)
        Me.Panel10.TabIndex = 10200
        '
        'Panel13
        '
        Me.Panel13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel13.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel13.Controls.Add(Me.lblCOunt_DGV_FMJ)
        Me.Panel13.Controls.Add(Me.Label26)
        Me.Panel13.Location = New System.Drawing.Point(303, 1)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(193, 24)
        Me.Panel13.TabIndex = 10073
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Moccasin
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label27.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(0, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(499, 26)
        Me.Label27.TabIndex = 10072
        Me.Label27.Text = "Pesos por colocação"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_valor_brutos
        '
        Me.Panel_valor_brutos.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_valor_brutos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_valor_brutos.Controls.Add(Me.Panel18)
        Me.Panel_valor_brutos.Controls.Add(Me.Label9)
        Me.Panel_valor_brutos.Controls.Add(Me.DGV_VPB)
        Me.Panel_valor_brutos.Controls.Add(Me.Panel9)
        Me.Panel_valor_brutos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel_valor_brutos.Location = New System.Drawing.Point(385, 68)
        Me.Panel_valor_brutos.Name = "Panel_valor_brutos"
        Me.Panel_valor_brutos.Size = New System.Drawing.Size(512, 297)
        Me.Panel_valor_brutos.TabIndex = 101577
        Me.Panel_valor_brutos.Visible = False
        '
        'Panel18
        '
        Me.Panel18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel18.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.Label6)
        Me.Panel18.Controls.Add(Me.Label8)
        Me.Panel18.Location = New System.Drawing.Point(321, 1)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(186, 24)
        Me.Panel18.TabIndex = 10073
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(3, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 15)
        Me.Label6.TabIndex = 10177
        Me.Label6.Text = "0"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(74, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 15)
        Me.Label8.TabIndex = 10176
        Me.Label8.Text = "Registrado(s)"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Moccasin
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(510, 26)
        Me.Label9.TabIndex = 10072
        Me.Label9.Text = " Fatores multiplicação (VPB)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGV_VPB
        '
        Me.DGV_VPB.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DGV_VPB.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DGV_VPB.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_VPB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_VPB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_VPB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewButtonColumn1})
        Me.DGV_VPB.ContextMenuStrip = Me.ContextMenuStrip_deletar_VPB
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_VPB.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGV_VPB.GridColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DGV_VPB.Location = New System.Drawing.Point(5, 29)
        Me.DGV_VPB.Name = "DGV_VPB"
        Me.DGV_VPB.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_VPB.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DGV_VPB.RowHeadersVisible = False
        Me.DGV_VPB.Size = New System.Drawing.Size(500, 228)
        Me.DGV_VPB.TabIndex = 10063
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "VPB DE"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "VPB ATÉ"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn3.HeaderText = "Fator do VPB"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 164
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewButtonColumn1
        '
        Me.DataGridViewButtonColumn1.HeaderText = "Deletar"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.Text = "Deletar"
        Me.DataGridViewButtonColumn1.UseColumnTextForButtonValue = True
        Me.DataGridViewButtonColumn1.Visible = False
        '
        'ContextMenuStrip_deletar_VPB
        '
        Me.ContextMenuStrip_deletar_VPB.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip_deletar_VPB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2})
        Me.ContextMenuStrip_deletar_VPB.Name = "ContextMenuStrip_deletar_Novo_pedio_itens"
        Me.ContextMenuStrip_deletar_VPB.Size = New System.Drawing.Size(145, 26)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem2.Text = "Deletar"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Panel19)
        Me.Panel9.Controls.Add(Me.Label24)
        Me.Panel9.Controls.Add(Me.DataGridView1)
        Me.Panel9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Panel9.Location = New System.Drawing.Point(356, 88)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(512, 297)
        Me.Panel9.TabIndex = 101579
        Me.Panel9.Visible = False
        '
        'Panel19
        '
        Me.Panel19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel19.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.Label21)
        Me.Panel19.Controls.Add(Me.Label23)
        Me.Panel19.Location = New System.Drawing.Point(321, 1)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(186, 24)
        Me.Panel19.TabIndex = 10073
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Maroon
        Me.Label21.Location = New System.Drawing.Point(3, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(15, 15)
        Me.Label21.TabIndex = 10177
        Me.Label21.Text = "0"
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(74, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(95, 15)
        Me.Label23.TabIndex = 10176
        Me.Label23.Text = "Registrado(s)"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Moccasin
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(510, 26)
        Me.Label24.TabIndex = 10072
        Me.Label24.Text = " Fatores"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewButtonColumn2})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip_deletar_VPB
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView1.GridColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DataGridView1.Location = New System.Drawing.Point(5, 29)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial Rounded MT Bold", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(500, 228)
        Me.DataGridView1.TabIndex = 10063
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Posição"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Pontos"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewButtonColumn2
        '
        Me.DataGridViewButtonColumn2.HeaderText = "Deletar"
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.Text = "Deletar"
        Me.DataGridViewButtonColumn2.UseColumnTextForButtonValue = True
        Me.DataGridViewButtonColumn2.Visible = False
        '
        'PanelTorneioranking
        '
        Me.PanelTorneioranking.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelTorneioranking.BackColor = System.Drawing.Color.AliceBlue
        Me.PanelTorneioranking.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTorneioranking.Controls.Add(Me.Dgv_torneio_ranking)
        Me.PanelTorneioranking.Controls.Add(Me.Panel16)
        Me.PanelTorneioranking.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.PanelTorneioranking.Location = New System.Drawing.Point(635, 361)
        Me.PanelTorneioranking.Name = "PanelTorneioranking"
        Me.PanelTorneioranking.Size = New System.Drawing.Size(513, 136)
        Me.PanelTorneioranking.TabIndex = 101575
        '
        'Panel16
        '
        Me.Panel16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel16.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Label5)
        Me.Panel16.Controls.Add(Me.lbl_Count_tr_rk)
        Me.Panel16.Location = New System.Drawing.Point(3, 3)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(505, 44)
        Me.Panel16.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label5.Location = New System.Drawing.Point(6, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 24)
        Me.Label5.TabIndex = 10081
        Me.Label5.Text = "Registrado(s):"
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.Btn_Relatorios)
        Me.Panel17.Controls.Add(Me.Btn_torneios)
        Me.Panel17.Controls.Add(Me.Btn_incluir_torneio)
        Me.Panel17.Controls.Add(Me.Btn_Cliente)
        Me.Panel17.Controls.Add(Me.Btn_Bar)
        Me.Panel17.Controls.Add(Me.Btn_Vincular_cartao)
        Me.Panel17.Controls.Add(Me.Btn_Fichas)
        Me.Panel17.Controls.Add(Me.Btn_Cartaoes_abertos)
        Me.Panel17.Controls.Add(Me.Btn_atualizar)
        Me.Panel17.Location = New System.Drawing.Point(57, 3)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(1091, 51)
        Me.Panel17.TabIndex = 101576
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
        Me.Btn_Relatorios.Location = New System.Drawing.Point(1037, 3)
        Me.Btn_Relatorios.Name = "Btn_Relatorios"
        Me.Btn_Relatorios.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Relatorios.TabIndex = 10182
        Me.Btn_Relatorios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_Relatorios.UseVisualStyleBackColor = False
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
        Me.Btn_torneios.Location = New System.Drawing.Point(884, 3)
        Me.Btn_torneios.Name = "Btn_torneios"
        Me.Btn_torneios.Size = New System.Drawing.Size(48, 43)
        Me.Btn_torneios.TabIndex = 10181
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
        Me.Btn_incluir_torneio.Location = New System.Drawing.Point(833, 3)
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
        Me.Btn_Cliente.Location = New System.Drawing.Point(680, 3)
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
        Me.Btn_Bar.Location = New System.Drawing.Point(782, 3)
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
        Me.Btn_Vincular_cartao.Location = New System.Drawing.Point(731, 3)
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
        Me.Btn_Fichas.Location = New System.Drawing.Point(935, 3)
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
        Me.Btn_Cartaoes_abertos.Location = New System.Drawing.Point(986, 3)
        Me.Btn_Cartaoes_abertos.Name = "Btn_Cartaoes_abertos"
        Me.Btn_Cartaoes_abertos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cartaoes_abertos.TabIndex = 10136
        Me.Btn_Cartaoes_abertos.UseVisualStyleBackColor = True
        '
        'Lbl_ti
        '
        Me.Lbl_ti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_ti.BackColor = System.Drawing.Color.Moccasin
        Me.Lbl_ti.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_ti.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Lbl_ti.Location = New System.Drawing.Point(4, 3)
        Me.Lbl_ti.Name = "Lbl_ti"
        Me.Lbl_ti.Size = New System.Drawing.Size(312, 23)
        Me.Lbl_ti.TabIndex = 0
        Me.Lbl_ti.Text = "Copiar Fatores para outro Ranking?"
        Me.Lbl_ti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Rdb_Usar_Nao
        '
        Me.Rdb_Usar_Nao.AutoSize = True
        Me.Rdb_Usar_Nao.Checked = True
        Me.Rdb_Usar_Nao.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Rdb_Usar_Nao.Location = New System.Drawing.Point(382, 1)
        Me.Rdb_Usar_Nao.Name = "Rdb_Usar_Nao"
        Me.Rdb_Usar_Nao.Size = New System.Drawing.Size(60, 28)
        Me.Rdb_Usar_Nao.TabIndex = 10075
        Me.Rdb_Usar_Nao.TabStop = True
        Me.Rdb_Usar_Nao.Text = "Não"
        Me.Rdb_Usar_Nao.UseVisualStyleBackColor = True
        '
        'Rdb_Usar_Sim
        '
        Me.Rdb_Usar_Sim.AutoSize = True
        Me.Rdb_Usar_Sim.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Rdb_Usar_Sim.Location = New System.Drawing.Point(318, 2)
        Me.Rdb_Usar_Sim.Name = "Rdb_Usar_Sim"
        Me.Rdb_Usar_Sim.Size = New System.Drawing.Size(61, 28)
        Me.Rdb_Usar_Sim.TabIndex = 10074
        Me.Rdb_Usar_Sim.Text = "Sim"
        Me.Rdb_Usar_Sim.UseVisualStyleBackColor = True
        '
        'PanelUsar
        '
        Me.PanelUsar.Controls.Add(Me.Rdb_Usar_Nao)
        Me.PanelUsar.Controls.Add(Me.Lbl_ti)
        Me.PanelUsar.Controls.Add(Me.Rdb_Usar_Sim)
        Me.PanelUsar.Location = New System.Drawing.Point(705, 328)
        Me.PanelUsar.Name = "PanelUsar"
        Me.PanelUsar.Size = New System.Drawing.Size(442, 29)
        Me.PanelUsar.TabIndex = 10076
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Location = New System.Drawing.Point(57, 505)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1091, 25)
        Me.Panel7.TabIndex = 101578
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(6, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1079, 14)
        Me.Label4.TabIndex = 0
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PanelRankinranking
        '
        Me.PanelRankinranking.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelRankinranking.BackColor = System.Drawing.Color.AliceBlue
        Me.PanelRankinranking.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRankinranking.Controls.Add(Me.Dgv_ranking_ranking)
        Me.PanelRankinranking.Controls.Add(Me.Panel21)
        Me.PanelRankinranking.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.PanelRankinranking.Location = New System.Drawing.Point(635, 361)
        Me.PanelRankinranking.Name = "PanelRankinranking"
        Me.PanelRankinranking.Size = New System.Drawing.Size(513, 136)
        Me.PanelRankinranking.TabIndex = 101580
        Me.PanelRankinranking.Visible = False
        '
        'Dgv_ranking_ranking
        '
        Me.Dgv_ranking_ranking.AllowUserToDeleteRows = False
        Me.Dgv_ranking_ranking.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_ranking_ranking.BackgroundColor = System.Drawing.Color.White
        Me.Dgv_ranking_ranking.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_ranking_ranking.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_ranking_ranking.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_ranking_ranking.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgvCboRanking, Me.BtnDeletarRanking})
        Me.Dgv_ranking_ranking.GridColor = System.Drawing.Color.Black
        Me.Dgv_ranking_ranking.Location = New System.Drawing.Point(3, 53)
        Me.Dgv_ranking_ranking.Name = "Dgv_ranking_ranking"
        Me.Dgv_ranking_ranking.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_ranking_ranking.RowHeadersVisible = False
        Me.Dgv_ranking_ranking.Size = New System.Drawing.Size(505, 77)
        Me.Dgv_ranking_ranking.TabIndex = 2
        '
        'DgvCboRanking
        '
        Me.DgvCboRanking.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DgvCboRanking.HeaderText = "Rankings"
        Me.DgvCboRanking.Name = "DgvCboRanking"
        Me.DgvCboRanking.Width = 92
        '
        'BtnDeletarRanking
        '
        Me.BtnDeletarRanking.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BtnDeletarRanking.HeaderText = ""
        Me.BtnDeletarRanking.Name = "BtnDeletarRanking"
        Me.BtnDeletarRanking.Text = "Deletar"
        Me.BtnDeletarRanking.UseColumnTextForButtonValue = True
        Me.BtnDeletarRanking.Width = 27
        '
        'Panel21
        '
        Me.Panel21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel21.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.Label25)
        Me.Panel21.Controls.Add(Me.Label28)
        Me.Panel21.Location = New System.Drawing.Point(3, 3)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(505, 44)
        Me.Panel21.TabIndex = 15
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label25.Location = New System.Drawing.Point(6, 10)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(124, 24)
        Me.Label25.TabIndex = 10081
        Me.Label25.Text = "Registrado(s):"
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label28.ForeColor = System.Drawing.Color.Maroon
        Me.Label28.Location = New System.Drawing.Point(130, 14)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(21, 24)
        Me.Label28.TabIndex = 10105
        Me.Label28.Text = "0"
        '
        'fmj1
        '
        Me.fmj1.HeaderText = "Colocação"
        Me.fmj1.Name = "fmj1"
        '
        'fmj_2
        '
        Me.fmj_2.HeaderText = "Colocação 2"
        Me.fmj_2.Name = "fmj_2"
        Me.fmj_2.Visible = False
        '
        'fmj_p
        '
        Me.fmj_p.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.fmj_p.HeaderText = "Pesos"
        Me.fmj_p.Name = "fmj_p"
        Me.fmj_p.Width = 164
        '
        'id_fjmj
        '
        Me.id_fjmj.HeaderText = "ID"
        Me.id_fjmj.Name = "id_fjmj"
        Me.id_fjmj.ReadOnly = True
        Me.id_fjmj.Visible = False
        '
        'DGV_Btn_Elimina_J
        '
        Me.DGV_Btn_Elimina_J.HeaderText = "Deletar"
        Me.DGV_Btn_Elimina_J.Name = "DGV_Btn_Elimina_J"
        Me.DGV_Btn_Elimina_J.Text = "Deletar"
        Me.DGV_Btn_Elimina_J.UseColumnTextForButtonValue = True
        Me.DGV_Btn_Elimina_J.Visible = False
        '
        'FrmRanking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1151, 533)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.PanelRankinranking)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.PanelUsar)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.PanelTorneioranking)
        Me.Controls.Add(Me.PanelFatores)
        Me.Controls.Add(Me.Btn_duplicate)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmRanking"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ".:RANKING:."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Dgv_FMP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_FMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_ranking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.Dgv_torneio_ranking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_titulo.ResumeLayout(False)
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.PanelFatores.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel_valor_brutos.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        CType(Me.DGV_VPB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_deletar_VPB.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTorneioranking.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.PanelUsar.ResumeLayout(False)
        Me.PanelUsar.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.PanelRankinranking.ResumeLayout(False)
        CType(Me.Dgv_ranking_ranking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
