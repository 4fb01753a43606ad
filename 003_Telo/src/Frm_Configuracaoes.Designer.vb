Partial Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Configuracaoes))
        Me.Dgv_Niveis = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dgv_Txt_Small_Bling = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dgv_Txt_Big_Bling = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dgv_Estado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dgv_Coluna_nivel_visual_usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dgv_Btn_deletar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LinhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn_Fonte3 = New System.Windows.Forms.Button()
        Me.Btn_Fonte4 = New System.Windows.Forms.Button()
        Me.Btn_fonte1 = New System.Windows.Forms.Button()
        Me.Btn_monitor4 = New System.Windows.Forms.Button()
        Me.Btn_monitor2 = New System.Windows.Forms.Button()
        Me.Btn_monitor3 = New System.Windows.Forms.Button()
        Me.Btn_Fonte2 = New System.Windows.Forms.Button()
        Me.Btn_monitor1 = New System.Windows.Forms.Button()
        Me.Cbo_id_config = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.fr_ficha_13 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.fr_ficha_12 = New System.Windows.Forms.ComboBox()
        Me.fr_ficha_11 = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.fr_ficha_10 = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Lbl_my_pub = New System.Windows.Forms.Label()
        Me.Chk_Data_e_Hora_telao = New System.Windows.Forms.CheckBox()
        Me.fr_end_logo_13 = New System.Windows.Forms.TextBox()
        Me.fr_end_logo_12 = New System.Windows.Forms.TextBox()
        Me.fr_end_logo_11 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.fr_end_logo_10 = New System.Windows.Forms.TextBox()
        Me.Txt_Entradas = New System.Windows.Forms.TextBox()
        Me.Cbo_torneios = New System.Windows.Forms.ComboBox()
        Me.Lbl_encabe_entradas = New System.Windows.Forms.Label()
        Me.txt_Segundos = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txt_SBlind = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Txt_Bblind = New System.Windows.Forms.TextBox()
        Me.txt_niv_id = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_SBlind_prox_nível = New System.Windows.Forms.TextBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Lbl_Anim_pausa2 = New System.Windows.Forms.Label()
        Me.Txt_BBlind_prox_nível = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Cbo_manual = New System.Windows.Forms.ComboBox()
        Me.Rdb_torneios = New System.Windows.Forms.RadioButton()
        Me.Rdb_Manual = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt_ante_ac = New System.Windows.Forms.TextBox()
        Me.LbL_niv = New System.Windows.Forms.Label()
        Me.txt_ante_prox = New System.Windows.Forms.TextBox()
        Me.Lbl_encabe_jogadores = New System.Windows.Forms.Label()
        Me.Txt_jog_eliminado = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txt_media = New System.Windows.Forms.TextBox()
        Me.Lbl_encabe_rebuy = New System.Windows.Forms.Label()
        Me.Txt_rebuy = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Txt_AddOn = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_tot_fichas = New System.Windows.Forms.TextBox()
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Txt_Tempo_proximo_pausa = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Txt_min_prox_break = New System.Windows.Forms.TextBox()
        Me.Txt_segundo_prox_break = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txt_Hora = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Txt_tot_premio = New System.Windows.Forms.TextBox()
        Me.Lbl_Nivel_visual_cliente = New System.Windows.Forms.Label()
        Me.Chk_premio_telao = New System.Windows.Forms.CheckBox()
        Me.Chk_tot_fichas_telao = New System.Windows.Forms.CheckBox()
        Me.Chk_jogadores_telao = New System.Windows.Forms.CheckBox()
        Me.Chk_media_telao = New System.Windows.Forms.CheckBox()
        Me.Chk_entrada_telao = New System.Windows.Forms.CheckBox()
        Me.Chk_rebuy_telao = New System.Windows.Forms.CheckBox()
        Me.Chk_addon_telao = New System.Windows.Forms.CheckBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btn_Duplicar = New System.Windows.Forms.Button()
        Me.Btn_delete_manual = New System.Windows.Forms.Button()
        Me.Btn_novo_manual = New System.Windows.Forms.Button()
        Me.Btn_guardar = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Btn_Tutorial = New System.Windows.Forms.Button()
        Me.Btn_escondi = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Btn_maximizar = New System.Windows.Forms.Button()
        Me.Btn_full_tela = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Btn_down = New System.Windows.Forms.Button()
        Me.Btn_Up = New System.Windows.Forms.Button()
        Me.Txt_Minutos = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Lbl_Anim_pausa = New System.Windows.Forms.Label()
        Me.Lbl_encabe_pedido_anter = New System.Windows.Forms.Label()
        Me.Btn_Play = New System.Windows.Forms.Button()
        Me.Btn_pausa = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Btn_prox_nivel = New System.Windows.Forms.Button()
        Me.Btn_Ant_nivel = New System.Windows.Forms.Button()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Txt_focus = New System.Windows.Forms.TextBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Chk_Modificar_manualmente = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabControl_MENU = New System.Windows.Forms.TabControl()
        Me.TabPage_Estrutura = New System.Windows.Forms.TabPage()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.LimpaParametros = New System.Windows.Forms.Button()
        Me.txtNiveisParametroBB = New System.Windows.Forms.TextBox()
        Me.txtNiveisParametroSB = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.RdbNiveisMultipli = New System.Windows.Forms.RadioButton()
        Me.RdbNiveisSoma = New System.Windows.Forms.RadioButton()
        Me.txtNiveisParametroAnte = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPage_Pesonalizar = New System.Windows.Forms.TabPage()
        Me.chKFixarPremios = New System.Windows.Forms.CheckBox()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.btnFontePremio = New System.Windows.Forms.Button()
        Me.btLimparFontePremio = New System.Windows.Forms.Button()
        Me.btn_CorFontePremio = New System.Windows.Forms.Button()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.DgvPremio = New System.Windows.Forms.DataGridView()
        Me.Clpre_colocacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clpre_valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmTxtTexo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuPremio = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelFotosPub = New System.Windows.Forms.Panel()
        Me.PicBoxPub9 = New System.Windows.Forms.PictureBox()
        Me.PicBoxPub8 = New System.Windows.Forms.PictureBox()
        Me.PicBoxPub7 = New System.Windows.Forms.PictureBox()
        Me.PicBoxPub6 = New System.Windows.Forms.PictureBox()
        Me.PicBoxPub5 = New System.Windows.Forms.PictureBox()
        Me.PicBoxPub4 = New System.Windows.Forms.PictureBox()
        Me.PicBoxPub3 = New System.Windows.Forms.PictureBox()
        Me.PicBoxPub2 = New System.Windows.Forms.PictureBox()
        Me.PicBoxPub1 = New System.Windows.Forms.PictureBox()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Btn_Texto_pub = New System.Windows.Forms.Button()
        Me.Btn_imagen_pub = New System.Windows.Forms.Button()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Btn_Sons = New System.Windows.Forms.Button()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Btn_limpa_fonte = New System.Windows.Forms.Button()
        Me.Btn_cor_Fonte = New System.Windows.Forms.Button()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Btn_Cor_Fondo = New System.Windows.Forms.Button()
        Me.Btn_Imagen_fundo = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Btn_novo_conf = New System.Windows.Forms.Button()
        Me.Btn_Deletar_config = New System.Windows.Forms.Button()
        Me.Btn_gravar_config = New System.Windows.Forms.Button()
        Me.Btn_acha_nivel = New System.Windows.Forms.Button()
        Me.TabPage_Sorteio_mesas = New System.Windows.Forms.TabPage()
        Me.chk_eliminacoes = New System.Windows.Forms.CheckBox()
        Me.btnFechaMesa = New System.Windows.Forms.Button()
        Me.BtnSorteioMesaFinal = New System.Windows.Forms.Button()
        Me.Btn_Ver_no_telao = New System.Windows.Forms.Button()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.Btn_jog_sorteio = New System.Windows.Forms.Button()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Btn_Qtd_mesa = New System.Windows.Forms.Button()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.Dgv_sorteio_jog_ja = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip_Eliminacao = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UltimaColocaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemZera_mesa_e_posicao = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_zerar_tudo_mesas_e_posicoes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn_sortear = New System.Windows.Forms.Button()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.Txt_qtd_jog_por_mesa = New System.Windows.Forms.TextBox()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.Txt_qtd_Mesas = New System.Windows.Forms.TextBox()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.txtCount = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Btn_Monitor_Sorteio4 = New System.Windows.Forms.Button()
        Me.Btn_Monitor_Sorteio1 = New System.Windows.Forms.Button()
        Me.Btn_Monitor_Sorteio3 = New System.Windows.Forms.Button()
        Me.Btn_Monitor_Sorteio2 = New System.Windows.Forms.Button()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Dgv_Jogadores = New System.Windows.Forms.DataGridView()
        Me.TabPage_Lista_de_colocacao = New System.Windows.Forms.TabPage()
        Me.DataGridView_Lista_de_colocacoes = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip_Cancelar_colocacao = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZeraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZeraTudoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer7 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer8 = New System.Windows.Forms.Timer(Me.components)
        Me.Btn_proc_Logo_ficha4 = New System.Windows.Forms.Button()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Btn_proc_Logo_ficha3 = New System.Windows.Forms.Button()
        Me.Btn_proc_Logo_ficha2 = New System.Windows.Forms.Button()
        Me.Btn_proc_Logo_ficha1 = New System.Windows.Forms.Button()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        CType(Me.Dgv_Niveis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.TabControl_MENU.SuspendLayout()
        Me.TabPage_Estrutura.SuspendLayout()
        Me.Panel40.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Pesonalizar.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel37.SuspendLayout()
        CType(Me.DgvPremio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuPremio.SuspendLayout()
        Me.PanelFotosPub.SuspendLayout()
        CType(Me.PicBoxPub9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPub8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPub7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPub6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPub5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPub4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPub3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPub2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBoxPub1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabPage_Sorteio_mesas.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel33.SuspendLayout()
        CType(Me.Dgv_sorteio_jog_ja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Eliminacao.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel24.SuspendLayout()
        CType(Me.Dgv_Jogadores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Lista_de_colocacao.SuspendLayout()
        CType(Me.DataGridView_Lista_de_colocacoes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Cancelar_colocacao.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Dgv_Niveis
        '
        Me.Dgv_Niveis.AllowDrop = True
        Me.Dgv_Niveis.AllowUserToOrderColumns = True
        Me.Dgv_Niveis.BackgroundColor = System.Drawing.Color.White
        Me.Dgv_Niveis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Niveis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column4, Me.Column3, Me.Dgv_Txt_Small_Bling, Me.Dgv_Txt_Big_Bling, Me.Dgv_Estado, Me.Dgv_Coluna_nivel_visual_usuario, Me.Dgv_Btn_deletar})
        Me.Dgv_Niveis.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Dgv_Niveis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv_Niveis.GridColor = System.Drawing.Color.Black
        Me.Dgv_Niveis.Location = New System.Drawing.Point(0, 0)
        Me.Dgv_Niveis.Margin = New System.Windows.Forms.Padding(4)
        Me.Dgv_Niveis.MultiSelect = False
        Me.Dgv_Niveis.Name = "Dgv_Niveis"
        Me.Dgv_Niveis.RowHeadersVisible = False
        Me.Dgv_Niveis.RowHeadersWidth = 51
        Me.Dgv_Niveis.Size = New System.Drawing.Size(916, 242)
        Me.Dgv_Niveis.TabIndex = 10004
        Me.Dgv_Niveis.TabStop = False
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "Id"
        Me.Column1.MinimumWidth = 6
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        Me.Column1.Width = 125
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = "Nome"
        Me.Column2.Items.AddRange(New Object() {"Nivel", "Pausa", "Fim do Dia"})
        Me.Column2.MinimumWidth = 6
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.Width = 69
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column4.HeaderText = "Ante"
        Me.Column4.MinimumWidth = 6
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 80
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Column3.HeaderText = "Tempo Min"
        Me.Column3.MinimumWidth = 6
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 136
        '
        'Dgv_Txt_Small_Bling
        '
        Me.Dgv_Txt_Small_Bling.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Dgv_Txt_Small_Bling.HeaderText = "Small Blind"
        Me.Dgv_Txt_Small_Bling.MinimumWidth = 6
        Me.Dgv_Txt_Small_Bling.Name = "Dgv_Txt_Small_Bling"
        Me.Dgv_Txt_Small_Bling.Width = 139
        '
        'Dgv_Txt_Big_Bling
        '
        Me.Dgv_Txt_Big_Bling.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Dgv_Txt_Big_Bling.HeaderText = "Big Blind"
        Me.Dgv_Txt_Big_Bling.MinimumWidth = 6
        Me.Dgv_Txt_Big_Bling.Name = "Dgv_Txt_Big_Bling"
        Me.Dgv_Txt_Big_Bling.Width = 117
        '
        'Dgv_Estado
        '
        Me.Dgv_Estado.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Dgv_Estado.HeaderText = "Estado"
        Me.Dgv_Estado.MinimumWidth = 6
        Me.Dgv_Estado.Name = "Dgv_Estado"
        Me.Dgv_Estado.ReadOnly = True
        Me.Dgv_Estado.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Estado.Visible = False
        Me.Dgv_Estado.Width = 125
        '
        'Dgv_Coluna_nivel_visual_usuario
        '
        Me.Dgv_Coluna_nivel_visual_usuario.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Dgv_Coluna_nivel_visual_usuario.HeaderText = "Nível"
        Me.Dgv_Coluna_nivel_visual_usuario.MinimumWidth = 6
        Me.Dgv_Coluna_nivel_visual_usuario.Name = "Dgv_Coluna_nivel_visual_usuario"
        Me.Dgv_Coluna_nivel_visual_usuario.ReadOnly = True
        Me.Dgv_Coluna_nivel_visual_usuario.Width = 83
        '
        'Dgv_Btn_deletar
        '
        Me.Dgv_Btn_deletar.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.Dgv_Btn_deletar.HeaderText = "Deletar"
        Me.Dgv_Btn_deletar.MinimumWidth = 6
        Me.Dgv_Btn_deletar.Name = "Dgv_Btn_deletar"
        Me.Dgv_Btn_deletar.Text = "Deletar"
        Me.Dgv_Btn_deletar.UseColumnTextForButtonValue = True
        Me.Dgv_Btn_deletar.Visible = False
        Me.Dgv_Btn_deletar.Width = 125
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LinhaToolStripMenuItem, Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(161, 64)
        '
        'LinhaToolStripMenuItem
        '
        Me.LinhaToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinhaToolStripMenuItem.Image = CType(resources.GetObject("LinhaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LinhaToolStripMenuItem.Name = "LinhaToolStripMenuItem"
        Me.LinhaToolStripMenuItem.Size = New System.Drawing.Size(160, 30)
        Me.LinhaToolStripMenuItem.Text = "&Nova linha"
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(160, 30)
        Me.DeletarToolStripMenuItem.Text = "&Deletar"
        '
        'Btn_Fonte3
        '
        Me.Btn_Fonte3.BackColor = System.Drawing.Color.White
        Me.Btn_Fonte3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Fonte3.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_Fonte3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Fonte3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_Fonte3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Fonte3.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Fonte3.ForeColor = System.Drawing.Color.Black
        Me.Btn_Fonte3.Location = New System.Drawing.Point(125, 5)
        Me.Btn_Fonte3.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Fonte3.Name = "Btn_Fonte3"
        Me.Btn_Fonte3.Size = New System.Drawing.Size(56, 52)
        Me.Btn_Fonte3.TabIndex = 10186
        Me.Btn_Fonte3.Text = "3"
        Me.Btn_Fonte3.UseVisualStyleBackColor = False
        '
        'Btn_Fonte4
        '
        Me.Btn_Fonte4.BackColor = System.Drawing.Color.White
        Me.Btn_Fonte4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Fonte4.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_Fonte4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Fonte4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_Fonte4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Fonte4.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Fonte4.ForeColor = System.Drawing.Color.Black
        Me.Btn_Fonte4.Location = New System.Drawing.Point(187, 5)
        Me.Btn_Fonte4.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Fonte4.Name = "Btn_Fonte4"
        Me.Btn_Fonte4.Size = New System.Drawing.Size(56, 52)
        Me.Btn_Fonte4.TabIndex = 10185
        Me.Btn_Fonte4.Text = "4"
        Me.Btn_Fonte4.UseVisualStyleBackColor = False
        '
        'Btn_fonte1
        '
        Me.Btn_fonte1.BackColor = System.Drawing.Color.White
        Me.Btn_fonte1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_fonte1.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_fonte1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_fonte1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_fonte1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_fonte1.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_fonte1.ForeColor = System.Drawing.Color.Black
        Me.Btn_fonte1.Location = New System.Drawing.Point(5, 5)
        Me.Btn_fonte1.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_fonte1.Name = "Btn_fonte1"
        Me.Btn_fonte1.Size = New System.Drawing.Size(56, 52)
        Me.Btn_fonte1.TabIndex = 10177
        Me.Btn_fonte1.Text = "1"
        Me.Btn_fonte1.UseVisualStyleBackColor = False
        '
        'Btn_monitor4
        '
        Me.Btn_monitor4.BackColor = System.Drawing.Color.White
        Me.Btn_monitor4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_monitor4.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_monitor4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_monitor4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_monitor4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_monitor4.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!)
        Me.Btn_monitor4.ForeColor = System.Drawing.Color.Black
        Me.Btn_monitor4.Location = New System.Drawing.Point(189, 5)
        Me.Btn_monitor4.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_monitor4.Name = "Btn_monitor4"
        Me.Btn_monitor4.Size = New System.Drawing.Size(56, 52)
        Me.Btn_monitor4.TabIndex = 10176
        Me.Btn_monitor4.Text = "4"
        Me.Btn_monitor4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_monitor4.UseVisualStyleBackColor = False
        '
        'Btn_monitor2
        '
        Me.Btn_monitor2.BackColor = System.Drawing.Color.White
        Me.Btn_monitor2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_monitor2.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_monitor2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_monitor2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_monitor2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_monitor2.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!)
        Me.Btn_monitor2.ForeColor = System.Drawing.Color.Black
        Me.Btn_monitor2.Location = New System.Drawing.Point(67, 5)
        Me.Btn_monitor2.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_monitor2.Name = "Btn_monitor2"
        Me.Btn_monitor2.Size = New System.Drawing.Size(56, 52)
        Me.Btn_monitor2.TabIndex = 10173
        Me.Btn_monitor2.Text = "2"
        Me.Btn_monitor2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_monitor2.UseVisualStyleBackColor = False
        '
        'Btn_monitor3
        '
        Me.Btn_monitor3.BackColor = System.Drawing.Color.White
        Me.Btn_monitor3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_monitor3.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_monitor3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_monitor3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_monitor3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_monitor3.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!)
        Me.Btn_monitor3.ForeColor = System.Drawing.Color.Black
        Me.Btn_monitor3.Location = New System.Drawing.Point(128, 5)
        Me.Btn_monitor3.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_monitor3.Name = "Btn_monitor3"
        Me.Btn_monitor3.Size = New System.Drawing.Size(56, 52)
        Me.Btn_monitor3.TabIndex = 10175
        Me.Btn_monitor3.Text = "3"
        Me.Btn_monitor3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_monitor3.UseVisualStyleBackColor = False
        '
        'Btn_Fonte2
        '
        Me.Btn_Fonte2.BackColor = System.Drawing.Color.White
        Me.Btn_Fonte2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Fonte2.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_Fonte2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Fonte2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_Fonte2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Fonte2.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Fonte2.ForeColor = System.Drawing.Color.Black
        Me.Btn_Fonte2.Location = New System.Drawing.Point(65, 5)
        Me.Btn_Fonte2.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Fonte2.Name = "Btn_Fonte2"
        Me.Btn_Fonte2.Size = New System.Drawing.Size(56, 52)
        Me.Btn_Fonte2.TabIndex = 10172
        Me.Btn_Fonte2.Text = "2"
        Me.Btn_Fonte2.UseVisualStyleBackColor = False
        '
        'Btn_monitor1
        '
        Me.Btn_monitor1.BackColor = System.Drawing.Color.White
        Me.Btn_monitor1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_monitor1.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_monitor1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_monitor1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_monitor1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_monitor1.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!)
        Me.Btn_monitor1.ForeColor = System.Drawing.Color.Black
        Me.Btn_monitor1.Location = New System.Drawing.Point(5, 5)
        Me.Btn_monitor1.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_monitor1.Name = "Btn_monitor1"
        Me.Btn_monitor1.Size = New System.Drawing.Size(56, 52)
        Me.Btn_monitor1.TabIndex = 10170
        Me.Btn_monitor1.Text = "1"
        Me.Btn_monitor1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_monitor1.UseVisualStyleBackColor = False
        '
        'Cbo_id_config
        '
        Me.Cbo_id_config.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Cbo_id_config.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cbo_id_config.BackColor = System.Drawing.Color.Black
        Me.Cbo_id_config.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_id_config.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbo_id_config.ForeColor = System.Drawing.Color.Red
        Me.Cbo_id_config.FormattingEnabled = True
        Me.Cbo_id_config.Items.AddRange(New Object() {""})
        Me.Cbo_id_config.Location = New System.Drawing.Point(319, 5)
        Me.Cbo_id_config.Margin = New System.Windows.Forms.Padding(4)
        Me.Cbo_id_config.Name = "Cbo_id_config"
        Me.Cbo_id_config.Size = New System.Drawing.Size(119, 46)
        Me.Cbo_id_config.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Black
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Impact", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(4, 5)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(309, 47)
        Me.Label18.TabIndex = 10161
        Me.Label18.Text = "Configurações da tela"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_ficha_13
        '
        Me.fr_ficha_13.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.fr_ficha_13.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.fr_ficha_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_ficha_13.Enabled = False
        Me.fr_ficha_13.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_ficha_13.FormattingEnabled = True
        Me.fr_ficha_13.Location = New System.Drawing.Point(2308, 262)
        Me.fr_ficha_13.Margin = New System.Windows.Forms.Padding(4)
        Me.fr_ficha_13.Name = "fr_ficha_13"
        Me.fr_ficha_13.Size = New System.Drawing.Size(87, 30)
        Me.fr_ficha_13.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(2473, 49)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(147, 52)
        Me.Label9.TabIndex = 10142
        Me.Label9.Text = "Procurar logo..."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_ficha_12
        '
        Me.fr_ficha_12.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.fr_ficha_12.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.fr_ficha_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_ficha_12.Enabled = False
        Me.fr_ficha_12.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_ficha_12.FormattingEnabled = True
        Me.fr_ficha_12.Location = New System.Drawing.Point(2308, 201)
        Me.fr_ficha_12.Margin = New System.Windows.Forms.Padding(4)
        Me.fr_ficha_12.Name = "fr_ficha_12"
        Me.fr_ficha_12.Size = New System.Drawing.Size(87, 30)
        Me.fr_ficha_12.TabIndex = 7
        '
        'fr_ficha_11
        '
        Me.fr_ficha_11.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.fr_ficha_11.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.fr_ficha_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_ficha_11.Enabled = False
        Me.fr_ficha_11.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_ficha_11.FormattingEnabled = True
        Me.fr_ficha_11.Location = New System.Drawing.Point(2308, 142)
        Me.fr_ficha_11.Margin = New System.Windows.Forms.Padding(4)
        Me.fr_ficha_11.Name = "fr_ficha_11"
        Me.fr_ficha_11.Size = New System.Drawing.Size(87, 30)
        Me.fr_ficha_11.TabIndex = 5
        '
        'Label47
        '
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label47.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(2308, 49)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(88, 30)
        Me.Label47.TabIndex = 10080
        Me.Label47.Text = "Valor Ficha:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fr_ficha_10
        '
        Me.fr_ficha_10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.fr_ficha_10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.fr_ficha_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_ficha_10.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_ficha_10.FormattingEnabled = True
        Me.fr_ficha_10.Items.AddRange(New Object() {""})
        Me.fr_ficha_10.Location = New System.Drawing.Point(2308, 85)
        Me.fr_ficha_10.Margin = New System.Windows.Forms.Padding(4)
        Me.fr_ficha_10.Name = "fr_ficha_10"
        Me.fr_ficha_10.Size = New System.Drawing.Size(87, 30)
        Me.fr_ficha_10.TabIndex = 3
        '
        'Label48
        '
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label48.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(2351, 49)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(115, 30)
        Me.Label48.TabIndex = 10081
        Me.Label48.Text = "Logo Ficha"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_my_pub
        '
        Me.Lbl_my_pub.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_my_pub.AutoSize = True
        Me.Lbl_my_pub.BackColor = System.Drawing.Color.Black
        Me.Lbl_my_pub.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_my_pub.ForeColor = System.Drawing.Color.White
        Me.Lbl_my_pub.Location = New System.Drawing.Point(1017, 1)
        Me.Lbl_my_pub.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_my_pub.Name = "Lbl_my_pub"
        Me.Lbl_my_pub.Size = New System.Drawing.Size(0, 30)
        Me.Lbl_my_pub.TabIndex = 10130
        Me.Lbl_my_pub.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Chk_Data_e_Hora_telao
        '
        Me.Chk_Data_e_Hora_telao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chk_Data_e_Hora_telao.AutoSize = True
        Me.Chk_Data_e_Hora_telao.Checked = True
        Me.Chk_Data_e_Hora_telao.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Data_e_Hora_telao.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Chk_Data_e_Hora_telao.ForeColor = System.Drawing.Color.White
        Me.Chk_Data_e_Hora_telao.Location = New System.Drawing.Point(24, 253)
        Me.Chk_Data_e_Hora_telao.Margin = New System.Windows.Forms.Padding(4)
        Me.Chk_Data_e_Hora_telao.Name = "Chk_Data_e_Hora_telao"
        Me.Chk_Data_e_Hora_telao.Size = New System.Drawing.Size(157, 34)
        Me.Chk_Data_e_Hora_telao.TabIndex = 10184
        Me.Chk_Data_e_Hora_telao.Text = "Data e hora"
        Me.Chk_Data_e_Hora_telao.UseVisualStyleBackColor = True
        '
        'fr_end_logo_13
        '
        Me.fr_end_logo_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_end_logo_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_end_logo_13.Location = New System.Drawing.Point(2351, 538)
        Me.fr_end_logo_13.Margin = New System.Windows.Forms.Padding(4)
        Me.fr_end_logo_13.Name = "fr_end_logo_13"
        Me.fr_end_logo_13.Size = New System.Drawing.Size(117, 30)
        Me.fr_end_logo_13.TabIndex = 10146
        Me.fr_end_logo_13.Visible = False
        '
        'fr_end_logo_12
        '
        Me.fr_end_logo_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_end_logo_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_end_logo_12.Location = New System.Drawing.Point(2351, 479)
        Me.fr_end_logo_12.Margin = New System.Windows.Forms.Padding(4)
        Me.fr_end_logo_12.Name = "fr_end_logo_12"
        Me.fr_end_logo_12.Size = New System.Drawing.Size(117, 30)
        Me.fr_end_logo_12.TabIndex = 10138
        Me.fr_end_logo_12.Visible = False
        '
        'fr_end_logo_11
        '
        Me.fr_end_logo_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_end_logo_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_end_logo_11.Location = New System.Drawing.Point(2351, 420)
        Me.fr_end_logo_11.Margin = New System.Windows.Forms.Padding(4)
        Me.fr_end_logo_11.Name = "fr_end_logo_11"
        Me.fr_end_logo_11.Size = New System.Drawing.Size(117, 30)
        Me.fr_end_logo_11.TabIndex = 10136
        Me.fr_end_logo_11.Visible = False
        '
        'Label49
        '
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(2351, 318)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(119, 30)
        Me.Label49.TabIndex = 10082
        Me.Label49.Text = "Nome Logo:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label49.Visible = False
        '
        'fr_end_logo_10
        '
        Me.fr_end_logo_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_end_logo_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_end_logo_10.Location = New System.Drawing.Point(2351, 364)
        Me.fr_end_logo_10.Margin = New System.Windows.Forms.Padding(4)
        Me.fr_end_logo_10.Name = "fr_end_logo_10"
        Me.fr_end_logo_10.Size = New System.Drawing.Size(117, 30)
        Me.fr_end_logo_10.TabIndex = 10085
        Me.fr_end_logo_10.Visible = False
        '
        'Txt_Entradas
        '
        Me.Txt_Entradas.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Txt_Entradas.Location = New System.Drawing.Point(191, 68)
        Me.Txt_Entradas.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt_Entradas.Name = "Txt_Entradas"
        Me.Txt_Entradas.ReadOnly = True
        Me.Txt_Entradas.Size = New System.Drawing.Size(156, 30)
        Me.Txt_Entradas.TabIndex = 1
        Me.Txt_Entradas.Text = "0 - 0 - 0"
        Me.Txt_Entradas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Cbo_torneios
        '
        Me.Cbo_torneios.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Cbo_torneios.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cbo_torneios.BackColor = System.Drawing.Color.Black
        Me.Cbo_torneios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbo_torneios.Enabled = False
        Me.Cbo_torneios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbo_torneios.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbo_torneios.ForeColor = System.Drawing.Color.White
        Me.Cbo_torneios.FormattingEnabled = True
        Me.Cbo_torneios.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.Cbo_torneios.Location = New System.Drawing.Point(5, 7)
        Me.Cbo_torneios.Margin = New System.Windows.Forms.Padding(4)
        Me.Cbo_torneios.Name = "Cbo_torneios"
        Me.Cbo_torneios.Size = New System.Drawing.Size(348, 33)
        Me.Cbo_torneios.TabIndex = 10085
        '
        'Lbl_encabe_entradas
        '
        Me.Lbl_encabe_entradas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_encabe_entradas.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_encabe_entradas.ForeColor = System.Drawing.Color.White
        Me.Lbl_encabe_entradas.Location = New System.Drawing.Point(191, 36)
        Me.Lbl_encabe_entradas.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_encabe_entradas.Name = "Lbl_encabe_entradas"
        Me.Lbl_encabe_entradas.Size = New System.Drawing.Size(168, 30)
        Me.Lbl_encabe_entradas.TabIndex = 10092
        Me.Lbl_encabe_entradas.Text = "En-Re-Ed"
        Me.Lbl_encabe_entradas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_Segundos
        '
        Me.txt_Segundos.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Segundos.Location = New System.Drawing.Point(183, 46)
        Me.txt_Segundos.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_Segundos.Name = "txt_Segundos"
        Me.txt_Segundos.ReadOnly = True
        Me.txt_Segundos.Size = New System.Drawing.Size(57, 42)
        Me.txt_Segundos.TabIndex = 10095
        Me.txt_Segundos.Text = "00"
        Me.txt_Segundos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(164, 41)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 48)
        Me.Label3.TabIndex = 10096
        Me.Label3.Text = ":"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(87, 37)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 42)
        Me.Label4.TabIndex = 10098
        Me.Label4.Text = "SMALL"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Txt_SBlind
        '
        Me.Txt_SBlind.Enabled = False
        Me.Txt_SBlind.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Txt_SBlind.Location = New System.Drawing.Point(87, 82)
        Me.Txt_SBlind.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt_SBlind.Name = "Txt_SBlind"
        Me.Txt_SBlind.ReadOnly = True
        Me.Txt_SBlind.Size = New System.Drawing.Size(132, 30)
        Me.Txt_SBlind.TabIndex = 10097
        Me.Txt_SBlind.Text = "0"
        Me.Txt_SBlind.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(224, 37)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 42)
        Me.Label6.TabIndex = 10102
        Me.Label6.Text = "BIG"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Txt_Bblind
        '
        Me.Txt_Bblind.Enabled = False
        Me.Txt_Bblind.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Txt_Bblind.Location = New System.Drawing.Point(224, 82)
        Me.Txt_Bblind.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt_Bblind.Name = "Txt_Bblind"
        Me.Txt_Bblind.ReadOnly = True
        Me.Txt_Bblind.Size = New System.Drawing.Size(132, 30)
        Me.Txt_Bblind.TabIndex = 10101
        Me.Txt_Bblind.Text = "0"
        Me.Txt_Bblind.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_niv_id
        '
        Me.txt_niv_id.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_niv_id.Location = New System.Drawing.Point(201, 9)
        Me.txt_niv_id.Margin = New System.Windows.Forms.Padding(4)
        Me.txt_niv_id.Name = "txt_niv_id"
        Me.txt_niv_id.ReadOnly = True
        Me.txt_niv_id.Size = New System.Drawing.Size(47, 30)
        Me.txt_niv_id.TabIndex = 10103
        Me.txt_niv_id.Text = "0"
        Me.txt_niv_id.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(184, 12)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBar1.Maximum = 60000
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(169, 22)
        Me.ProgressBar1.TabIndex = 10105
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Black
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(365, 34)
        Me.Label7.TabIndex = 10118
        Me.Label7.Text = "PRÓX. BLINDS :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Txt_SBlind_prox_nível
        '
        Me.Txt_SBlind_prox_nível.Enabled = False
        Me.Txt_SBlind_prox_nível.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Txt_SBlind_prox_nível.Location = New System.Drawing.Point(89, 82)
        Me.Txt_SBlind_prox_nível.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt_SBlind_prox_nível.Name = "Txt_SBlind_prox_nível"
        Me.Txt_SBlind_prox_nível.ReadOnly = True
        Me.Txt_SBlind_prox_nível.Size = New System.Drawing.Size(132, 30)
        Me.Txt_SBlind_prox_nível.TabIndex = 10117
        Me.Txt_SBlind_prox_nível.Text = "0"
        Me.Txt_SBlind_prox_nível.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Timer3
        '
        Me.Timer3.Interval = 1000
        '
        'Lbl_Anim_pausa2
        '
        Me.Lbl_Anim_pausa2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Lbl_Anim_pausa2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Anim_pausa2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Anim_pausa2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Anim_pausa2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Anim_pausa2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Lbl_Anim_pausa2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Anim_pausa2.Location = New System.Drawing.Point(184, 5)
        Me.Lbl_Anim_pausa2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbl_Anim_pausa2.Name = "Lbl_Anim_pausa2"
        Me.Lbl_Anim_pausa2.Size = New System.Drawing.Size(171, 36)
        Me.Lbl_Anim_pausa2.TabIndex = 10120
        Me.Lbl_Anim_pausa2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Anim_pausa2.Visible = False
        '
        'Txt_BBlind_prox_nível
        '
        Me.Txt_BBlind_prox_nível.Enabled = False
        Me.Txt_BBlind_prox_nível.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Txt_BBlind_prox_nível.Location = New System.Drawing.Point(228, 82)
        Me.Txt_BBlind_prox_nível.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt_BBlind_prox_nível.Name = "Txt_BBlind_prox_nível"
        Me.Txt_BBlind_prox_nível.ReadOnly = True
        Me.Txt_BBlind_prox_nível.Size = New System.Drawing.Size(132, 30)
        Me.Txt_BBlind_prox_nível.TabIndex = 10121
        Me.Txt_BBlind_prox_nível.Text = "0"
        Me.Txt_BBlind_prox_nível.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer4
        '
        Me.Timer4.Interval = 10
        '
        'Cbo_manual
        '
        Me.Cbo_manual.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Cbo_manual.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cbo_manual.BackColor = System.Drawing.Color.Black
        Me.Cbo_manual.Enabled = False
        Me.Cbo_manual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cbo_manual.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbo_manual.ForeColor = System.Drawing.Color.White
        Me.Cbo_manual.Location = New System.Drawing.Point(5, 6)
        Me.Cbo_manual.Margin = New System.Windows.Forms.Padding(4)
        Me.Cbo_manual.Name = "Cbo_manual"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()

    End Sub
End Class
