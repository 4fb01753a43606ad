Partial Class FrmUsuarios
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUsuarios))
        Me.fr_inclui_torneio_8 = New System.Windows.Forms.CheckBox()
        Me.fr_relatorio_8 = New System.Windows.Forms.CheckBox()
        Me.fr_usuario_8_1 = New System.Windows.Forms.CheckBox()
        Me.fr_fechamento_8 = New System.Windows.Forms.CheckBox()
        Me.fr_ficha_8 = New System.Windows.Forms.CheckBox()
        Me.fr_torneio_8 = New System.Windows.Forms.CheckBox()
        Me.fr_bar_8 = New System.Windows.Forms.CheckBox()
        Me.fr_cartao_8 = New System.Windows.Forms.CheckBox()
        Me.fr_produto_8 = New System.Windows.Forms.CheckBox()
        Me.fr_cliente_8 = New System.Windows.Forms.CheckBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.fr_senha_8 = New System.Windows.Forms.TextBox()
        Me.fr_usuario_8 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.DataGridView11 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtCount = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Chk_garcom = New System.Windows.Forms.CheckBox()
        Me.fr_Ranking = New System.Windows.Forms.CheckBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblfr_senha = New System.Windows.Forms.Label()
        Me.LblMenuPrincipaltxtSenha = New System.Windows.Forms.Label()
        Me.Txt_Nome_empresa = New System.Windows.Forms.TextBox()
        Me.Txt_codigo_empresa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlteraçãoDeSenhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarPasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_documento = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Chk_Controle_estoque = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chk_master = New System.Windows.Forms.CheckBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.CHK_TipoPagamento = New System.Windows.Forms.CheckBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Chk_FazerFechamento = New System.Windows.Forms.CheckBox()
        Me.ChkAbrirFecharTrocarCaixa = New System.Windows.Forms.CheckBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.bt_bkp_ftp = New System.Windows.Forms.Button()
        Me.Btn_Deletar = New System.Windows.Forms.Button()
        Me.BtnNovo = New System.Windows.Forms.Button()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.Btn_confirmar = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Rdb_Imprimir_Nao = New System.Windows.Forms.RadioButton()
        Me.Rdb_Imprimir_Sim = New System.Windows.Forms.RadioButton()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Lbl_imprimir = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Btn_torneios = New System.Windows.Forms.Button()
        Me.Btn_ranking = New System.Windows.Forms.Button()
        Me.Btn_desconnetar = New System.Windows.Forms.Button()
        Me.Btn_incluir_torneio = New System.Windows.Forms.Button()
        Me.Btn_Cliente = New System.Windows.Forms.Button()
        Me.Btn_Bar = New System.Windows.Forms.Button()
        Me.Btn_Vincular_cartao = New System.Windows.Forms.Button()
        Me.Btn_Fichas = New System.Windows.Forms.Button()
        Me.Btn_Cartaoes_abertos = New System.Windows.Forms.Button()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Lbl_Touch = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Rdb_Touch_Nao = New System.Windows.Forms.RadioButton()
        Me.Rdb_Touch_Sim = New System.Windows.Forms.RadioButton()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.CkTelao = New System.Windows.Forms.CheckBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.txtPercentagemTaxa = New System.Windows.Forms.TextBox()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.TxtTaxaCartaoDebito = New System.Windows.Forms.TextBox()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.TxtTaxaCartaoCredito = New System.Windows.Forms.TextBox()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.RdbVinCliAutNAO = New System.Windows.Forms.RadioButton()
        Me.RdbVinCliAutSIM = New System.Windows.Forms.RadioButton()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.RdbSistemaSocioNAO = New System.Windows.Forms.RadioButton()
        Me.RdbSistemaSocioSIM = New System.Windows.Forms.RadioButton()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.RdbTrazerCliComCartoNAO = New System.Windows.Forms.RadioButton()
        Me.RdbTrazerCliComCartoSIM = New System.Windows.Forms.RadioButton()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.RdbSugesDocNAO = New System.Windows.Forms.RadioButton()
        Me.RdbSugesDocSIM = New System.Windows.Forms.RadioButton()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.Rdb_ImprimirComprovante_NAO = New System.Windows.Forms.RadioButton()
        Me.Rdb_ImprimirComprovante_SIM = New System.Windows.Forms.RadioButton()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.RdbPemaneciaJogNAO = New System.Windows.Forms.RadioButton()
        Me.RdbPemaneciaJogSIM = New System.Windows.Forms.RadioButton()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.RdbLimiteCredJogNAO = New System.Windows.Forms.RadioButton()
        Me.RdbLimiteCredJogSIM = New System.Windows.Forms.RadioButton()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.RdbSugesCartaoNAO = New System.Windows.Forms.RadioButton()
        Me.RdbSugesCartaoSIM = New System.Windows.Forms.RadioButton()
        Me.TxtPastaFotosCliente = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.BtnProcurarFotos = New System.Windows.Forms.Button()
        Me.sfdpastafotocliente = New System.Windows.Forms.SaveFileDialog()
        Me.ChkCaixaConsolidada = New System.Windows.Forms.CheckBox()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        CType(Me.DataGridView11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel_documento.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_titulo.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel39.SuspendLayout()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fr_inclui_torneio_8
        '
        Me.fr_inclui_torneio_8.AutoSize = True
        Me.fr_inclui_torneio_8.BackColor = System.Drawing.Color.Transparent
        Me.fr_inclui_torneio_8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_inclui_torneio_8.Location = New System.Drawing.Point(48, 50)
        Me.fr_inclui_torneio_8.Name = "fr_inclui_torneio_8"
        Me.fr_inclui_torneio_8.Size = New System.Drawing.Size(153, 28)
        Me.fr_inclui_torneio_8.TabIndex = 5
        Me.fr_inclui_torneio_8.Text = "Incluir Torneios"
        Me.fr_inclui_torneio_8.UseVisualStyleBackColor = False
        '
        'fr_relatorio_8
        '
        Me.fr_relatorio_8.AutoSize = True
        Me.fr_relatorio_8.BackColor = System.Drawing.Color.Transparent
        Me.fr_relatorio_8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_relatorio_8.Location = New System.Drawing.Point(48, 8)
        Me.fr_relatorio_8.Name = "fr_relatorio_8"
        Me.fr_relatorio_8.Size = New System.Drawing.Size(112, 28)
        Me.fr_relatorio_8.TabIndex = 16
        Me.fr_relatorio_8.Text = "Relatórios"
        Me.fr_relatorio_8.UseVisualStyleBackColor = False
        '
        'fr_usuario_8_1
        '
        Me.fr_usuario_8_1.AutoSize = True
        Me.fr_usuario_8_1.BackColor = System.Drawing.Color.Transparent
        Me.fr_usuario_8_1.Font = New System.Drawing.Font("Franklin Gothic Demi Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_usuario_8_1.Location = New System.Drawing.Point(247, 50)
        Me.fr_usuario_8_1.Name = "fr_usuario_8_1"
        Me.fr_usuario_8_1.Size = New System.Drawing.Size(173, 25)
        Me.fr_usuario_8_1.TabIndex = 8
        Me.fr_usuario_8_1.Text = "Usuários && Parâmetros"
        Me.fr_usuario_8_1.UseVisualStyleBackColor = False
        '
        'fr_fechamento_8
        '
        Me.fr_fechamento_8.AutoSize = True
        Me.fr_fechamento_8.BackColor = System.Drawing.Color.Transparent
        Me.fr_fechamento_8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_fechamento_8.Location = New System.Drawing.Point(293, 92)
        Me.fr_fechamento_8.Name = "fr_fechamento_8"
        Me.fr_fechamento_8.Size = New System.Drawing.Size(157, 28)
        Me.fr_fechamento_8.TabIndex = 15
        Me.fr_fechamento_8.Text = "Cartões abertos"
        Me.fr_fechamento_8.UseVisualStyleBackColor = False
        '
        'fr_ficha_8
        '
        Me.fr_ficha_8.AutoSize = True
        Me.fr_ficha_8.BackColor = System.Drawing.Color.Transparent
        Me.fr_ficha_8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_ficha_8.Location = New System.Drawing.Point(293, 7)
        Me.fr_ficha_8.Name = "fr_ficha_8"
        Me.fr_ficha_8.Size = New System.Drawing.Size(82, 28)
        Me.fr_ficha_8.TabIndex = 13
        Me.fr_ficha_8.Text = "Fichas"
        Me.fr_ficha_8.UseVisualStyleBackColor = False
        '
        'fr_torneio_8
        '
        Me.fr_torneio_8.AutoSize = True
        Me.fr_torneio_8.BackColor = System.Drawing.Color.Transparent
        Me.fr_torneio_8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_torneio_8.Location = New System.Drawing.Point(293, 50)
        Me.fr_torneio_8.Name = "fr_torneio_8"
        Me.fr_torneio_8.Size = New System.Drawing.Size(98, 28)
        Me.fr_torneio_8.TabIndex = 14
        Me.fr_torneio_8.Text = "Torneios"
        Me.fr_torneio_8.UseVisualStyleBackColor = False
        '
        'fr_bar_8
        '
        Me.fr_bar_8.AutoSize = True
        Me.fr_bar_8.BackColor = System.Drawing.Color.Transparent
        Me.fr_bar_8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_bar_8.Location = New System.Drawing.Point(48, 48)
        Me.fr_bar_8.Name = "fr_bar_8"
        Me.fr_bar_8.Size = New System.Drawing.Size(121, 28)
        Me.fr_bar_8.TabIndex = 11
        Me.fr_bar_8.Text = "Vendas Bar"
        Me.fr_bar_8.UseVisualStyleBackColor = False
        '
        'fr_cartao_8
        '
        Me.fr_cartao_8.AutoSize = True
        Me.fr_cartao_8.BackColor = System.Drawing.Color.Transparent
        Me.fr_cartao_8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_cartao_8.Location = New System.Drawing.Point(48, 91)
        Me.fr_cartao_8.Name = "fr_cartao_8"
        Me.fr_cartao_8.Size = New System.Drawing.Size(152, 28)
        Me.fr_cartao_8.TabIndex = 12
        Me.fr_cartao_8.Text = "Vincular Cartão"
        Me.fr_cartao_8.UseVisualStyleBackColor = False
        '
        'fr_produto_8
        '
        Me.fr_produto_8.AutoSize = True
        Me.fr_produto_8.BackColor = System.Drawing.Color.Transparent
        Me.fr_produto_8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_produto_8.Location = New System.Drawing.Point(247, 9)
        Me.fr_produto_8.Name = "fr_produto_8"
        Me.fr_produto_8.Size = New System.Drawing.Size(92, 28)
        Me.fr_produto_8.TabIndex = 7
        Me.fr_produto_8.Text = "Produto"
        Me.fr_produto_8.UseVisualStyleBackColor = False
        '
        'fr_cliente_8
        '
        Me.fr_cliente_8.AutoSize = True
        Me.fr_cliente_8.BackColor = System.Drawing.Color.Transparent
        Me.fr_cliente_8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_cliente_8.Location = New System.Drawing.Point(48, 8)
        Me.fr_cliente_8.Name = "fr_cliente_8"
        Me.fr_cliente_8.Size = New System.Drawing.Size(86, 28)
        Me.fr_cliente_8.TabIndex = 4
        Me.fr_cliente_8.Text = "Cliente"
        Me.fr_cliente_8.UseVisualStyleBackColor = False
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(6, 11)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(103, 26)
        Me.Label45.TabIndex = 10073
        Me.Label45.Text = "Senha     :"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fr_senha_8
        '
        Me.fr_senha_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_senha_8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_senha_8.Location = New System.Drawing.Point(100, 9)
        Me.fr_senha_8.MaxLength = 10
        Me.fr_senha_8.Name = "fr_senha_8"
        Me.fr_senha_8.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.fr_senha_8.Size = New System.Drawing.Size(141, 29)
        Me.fr_senha_8.TabIndex = 2
        Me.fr_senha_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.fr_senha_8.UseSystemPasswordChar = True
        Me.fr_senha_8.WordWrap = False
        '
        'fr_usuario_8
        '
        Me.fr_usuario_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_usuario_8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_usuario_8.Location = New System.Drawing.Point(103, 8)
        Me.fr_usuario_8.MaxLength = 50
        Me.fr_usuario_8.Name = "fr_usuario_8"
        Me.fr_usuario_8.Size = New System.Drawing.Size(150, 29)
        Me.fr_usuario_8.TabIndex = 1
        Me.fr_usuario_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(5, 10)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(107, 26)
        Me.Label44.TabIndex = 10072
        Me.Label44.Text = "Nome      :"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridView11
        '
        Me.DataGridView11.AllowDrop = True
        Me.DataGridView11.AllowUserToAddRows = False
        Me.DataGridView11.AllowUserToDeleteRows = False
        Me.DataGridView11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView11.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView11.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView11.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView11.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView11.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView11.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView11.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView11.GridColor = System.Drawing.Color.Black
        Me.DataGridView11.Location = New System.Drawing.Point(4, 49)
        Me.DataGridView11.MultiSelect = False
        Me.DataGridView11.Name = "DataGridView11"
        Me.DataGridView11.ReadOnly = True
        Me.DataGridView11.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView11.RowHeadersVisible = False
        Me.DataGridView11.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView11.Size = New System.Drawing.Size(1091, 69)
        Me.DataGridView11.TabIndex = 10085
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(112, 26)
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'txtCount
        '
        Me.txtCount.AutoSize = True
        Me.txtCount.BackColor = System.Drawing.Color.Transparent
        Me.txtCount.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtCount.ForeColor = System.Drawing.Color.Maroon
        Me.txtCount.Location = New System.Drawing.Point(135, 8)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(21, 24)
        Me.txtCount.TabIndex = 10082
        Me.txtCount.Text = "0"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label104.Location = New System.Drawing.Point(10, 7)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(124, 24)
        Me.Label104.TabIndex = 10081
        Me.Label104.Text = "Registrado(s):"
        '
        'Chk_garcom
        '
        Me.Chk_garcom.AutoSize = True
        Me.Chk_garcom.BackColor = System.Drawing.Color.Transparent
        Me.Chk_garcom.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Chk_garcom.Location = New System.Drawing.Point(247, 91)
        Me.Chk_garcom.Name = "Chk_garcom"
        Me.Chk_garcom.Size = New System.Drawing.Size(179, 28)
        Me.Chk_garcom.TabIndex = 9
        Me.Chk_garcom.Text = "Func./Bar Garçom"
        Me.Chk_garcom.UseVisualStyleBackColor = False
        '
        'fr_Ranking
        '
        Me.fr_Ranking.AutoSize = True
        Me.fr_Ranking.BackColor = System.Drawing.Color.Transparent
        Me.fr_Ranking.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_Ranking.Location = New System.Drawing.Point(48, 91)
        Me.fr_Ranking.Name = "fr_Ranking"
        Me.fr_Ranking.Size = New System.Drawing.Size(96, 28)
        Me.fr_Ranking.TabIndex = 6
        Me.fr_Ranking.Text = "Ranking"
        Me.fr_Ranking.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 60000
        '
        'lblfr_senha
        '
        Me.lblfr_senha.AutoSize = True
        Me.lblfr_senha.Location = New System.Drawing.Point(886, 172)
        Me.lblfr_senha.Name = "lblfr_senha"
        Me.lblfr_senha.Size = New System.Drawing.Size(39, 13)
        Me.lblfr_senha.TabIndex = 10086
        Me.lblfr_senha.Text = "Label1"
        Me.lblfr_senha.Visible = False
        '
        'LblMenuPrincipaltxtSenha
        '
        Me.LblMenuPrincipaltxtSenha.AutoSize = True
        Me.LblMenuPrincipaltxtSenha.Location = New System.Drawing.Point(870, 171)
        Me.LblMenuPrincipaltxtSenha.Name = "LblMenuPrincipaltxtSenha"
        Me.LblMenuPrincipaltxtSenha.Size = New System.Drawing.Size(39, 13)
        Me.LblMenuPrincipaltxtSenha.TabIndex = 10087
        Me.LblMenuPrincipaltxtSenha.Text = "Label3"
        Me.LblMenuPrincipaltxtSenha.Visible = False
        '
        'Txt_Nome_empresa
        '
        Me.Txt_Nome_empresa.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_Nome_empresa.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Nome_empresa.Location = New System.Drawing.Point(284, 27)
        Me.Txt_Nome_empresa.Name = "Txt_Nome_empresa"
        Me.Txt_Nome_empresa.Size = New System.Drawing.Size(295, 26)
        Me.Txt_Nome_empresa.TabIndex = 10110
        Me.Txt_Nome_empresa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Txt_Nome_empresa.WordWrap = False
        '
        'Txt_codigo_empresa
        '
        Me.Txt_codigo_empresa.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_codigo_empresa.Enabled = False
        Me.Txt_codigo_empresa.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_codigo_empresa.Location = New System.Drawing.Point(62, 27)
        Me.Txt_codigo_empresa.Name = "Txt_codigo_empresa"
        Me.Txt_codigo_empresa.Size = New System.Drawing.Size(98, 26)
        Me.Txt_codigo_empresa.TabIndex = 10109
        Me.Txt_codigo_empresa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 26)
        Me.Label1.TabIndex = 10107
        Me.Label1.Text = "Código:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(167, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 25)
        Me.Label2.TabIndex = 10108
        Me.Label2.Text = "Nome da empresa:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.Txt_Nome_empresa)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Txt_codigo_empresa)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(52, 437)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(585, 57)
        Me.GroupBox3.TabIndex = 10111
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Dados da empresa"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem, Me.AlteraçãoDeSenhaToolStripMenuItem, Me.MostrarPasswordToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(175, 92)
        '
        'FechaToolStripMenuItem
        '
        Me.FechaToolStripMenuItem.Image = CType(resources.GetObject("FechaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FechaToolStripMenuItem.Name = "FechaToolStripMenuItem"
        Me.FechaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FechaToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.FechaToolStripMenuItem.Text = "&Fechar"
        '
        'BloquearToolStripMenuItem
        '
        Me.BloquearToolStripMenuItem.Name = "BloquearToolStripMenuItem"
        Me.BloquearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BloquearToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.BloquearToolStripMenuItem.Text = "&Bloquear"
        '
        'AlteraçãoDeSenhaToolStripMenuItem
        '
        Me.AlteraçãoDeSenhaToolStripMenuItem.Name = "AlteraçãoDeSenhaToolStripMenuItem"
        Me.AlteraçãoDeSenhaToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.AlteraçãoDeSenhaToolStripMenuItem.Text = "Alteração de senha"
        '
        'MostrarPasswordToolStripMenuItem
        '
        Me.MostrarPasswordToolStripMenuItem.Name = "MostrarPasswordToolStripMenuItem"
        Me.MostrarPasswordToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.MostrarPasswordToolStripMenuItem.Text = "Mostrar Senha"
        '
        'Panel_documento
        '
        Me.Panel_documento.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_documento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_documento.Controls.Add(Me.fr_usuario_8)
        Me.Panel_documento.Controls.Add(Me.Label44)
        Me.Panel_documento.Location = New System.Drawing.Point(61, 3)
        Me.Panel_documento.Name = "Panel_documento"
        Me.Panel_documento.Size = New System.Drawing.Size(262, 51)
        Me.Panel_documento.TabIndex = 10113
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.fr_senha_8)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Location = New System.Drawing.Point(325, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(251, 51)
        Me.Panel1.TabIndex = 10114
        '
        'Chk_Controle_estoque
        '
        Me.Chk_Controle_estoque.AutoSize = True
        Me.Chk_Controle_estoque.BackColor = System.Drawing.Color.Transparent
        Me.Chk_Controle_estoque.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Chk_Controle_estoque.Location = New System.Drawing.Point(48, 8)
        Me.Chk_Controle_estoque.Name = "Chk_Controle_estoque"
        Me.Chk_Controle_estoque.Size = New System.Drawing.Size(94, 28)
        Me.Chk_Controle_estoque.TabIndex = 10
        Me.Chk_Controle_estoque.Text = "Estoque"
        Me.Chk_Controle_estoque.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.chk_master)
        Me.Panel2.Controls.Add(Me.PictureBox19)
        Me.Panel2.Controls.Add(Me.CHK_TipoPagamento)
        Me.Panel2.Controls.Add(Me.PictureBox6)
        Me.Panel2.Controls.Add(Me.PictureBox5)
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Controls.Add(Me.fr_cliente_8)
        Me.Panel2.Controls.Add(Me.Chk_garcom)
        Me.Panel2.Controls.Add(Me.fr_produto_8)
        Me.Panel2.Controls.Add(Me.fr_Ranking)
        Me.Panel2.Controls.Add(Me.fr_inclui_torneio_8)
        Me.Panel2.Controls.Add(Me.fr_usuario_8_1)
        Me.Panel2.Location = New System.Drawing.Point(51, 105)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(424, 167)
        Me.Panel2.TabIndex = 10134
        '
        'chk_master
        '
        Me.chk_master.AutoSize = True
        Me.chk_master.BackColor = System.Drawing.Color.Transparent
        Me.chk_master.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.chk_master.Location = New System.Drawing.Point(260, 130)
        Me.chk_master.Name = "chk_master"
        Me.chk_master.Size = New System.Drawing.Size(151, 28)
        Me.chk_master.TabIndex = 10099
        Me.chk_master.Text = "Usuário Master"
        Me.chk_master.UseVisualStyleBackColor = False
        '
        'PictureBox19
        '
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(3, 126)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 10098
        Me.PictureBox19.TabStop = False
        '
        'CHK_TipoPagamento
        '
        Me.CHK_TipoPagamento.AutoSize = True
        Me.CHK_TipoPagamento.BackColor = System.Drawing.Color.Transparent
        Me.CHK_TipoPagamento.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.CHK_TipoPagamento.Location = New System.Drawing.Point(48, 130)
        Me.CHK_TipoPagamento.Name = "CHK_TipoPagamento"
        Me.CHK_TipoPagamento.Size = New System.Drawing.Size(204, 28)
        Me.CHK_TipoPagamento.TabIndex = 10097
        Me.CHK_TipoPagamento.Text = "Tipos de pagamentos"
        Me.CHK_TipoPagamento.UseVisualStyleBackColor = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(199, 87)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 10096
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(3, 87)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 10095
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(199, 45)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 10094
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(3, 45)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 10093
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(201, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10092
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10091
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Chk_FazerFechamento)
        Me.Panel3.Controls.Add(Me.ChkAbrirFecharTrocarCaixa)
        Me.Panel3.Controls.Add(Me.PictureBox14)
        Me.Panel3.Controls.Add(Me.PictureBox13)
        Me.Panel3.Controls.Add(Me.PictureBox12)
        Me.Panel3.Controls.Add(Me.PictureBox11)
        Me.Panel3.Controls.Add(Me.PictureBox10)
        Me.Panel3.Controls.Add(Me.PictureBox9)
        Me.Panel3.Controls.Add(Me.Chk_Controle_estoque)
        Me.Panel3.Controls.Add(Me.fr_fechamento_8)
        Me.Panel3.Controls.Add(Me.fr_cartao_8)
        Me.Panel3.Controls.Add(Me.fr_ficha_8)
        Me.Panel3.Controls.Add(Me.fr_bar_8)
        Me.Panel3.Controls.Add(Me.fr_torneio_8)
        Me.Panel3.Location = New System.Drawing.Point(481, 105)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(448, 167)
        Me.Panel3.TabIndex = 10135
        '
        'Chk_FazerFechamento
        '
        Me.Chk_FazerFechamento.BackColor = System.Drawing.Color.Transparent
        Me.Chk_FazerFechamento.Font = New System.Drawing.Font("Franklin Gothic Book", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_FazerFechamento.ForeColor = System.Drawing.Color.Red
        Me.Chk_FazerFechamento.Location = New System.Drawing.Point(294, 116)
        Me.Chk_FazerFechamento.Name = "Chk_FazerFechamento"
        Me.Chk_FazerFechamento.Size = New System.Drawing.Size(145, 46)
        Me.Chk_FazerFechamento.TabIndex = 10099
        Me.Chk_FazerFechamento.Text = "Fazer Fechamento"
        Me.Chk_FazerFechamento.UseVisualStyleBackColor = False
        '
        'ChkAbrirFecharTrocarCaixa
        '
        Me.ChkAbrirFecharTrocarCaixa.BackColor = System.Drawing.Color.Transparent
        Me.ChkAbrirFecharTrocarCaixa.Font = New System.Drawing.Font("Franklin Gothic Book", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAbrirFecharTrocarCaixa.ForeColor = System.Drawing.Color.Red
        Me.ChkAbrirFecharTrocarCaixa.Location = New System.Drawing.Point(48, 116)
        Me.ChkAbrirFecharTrocarCaixa.Name = "ChkAbrirFecharTrocarCaixa"
        Me.ChkAbrirFecharTrocarCaixa.Size = New System.Drawing.Size(173, 46)
        Me.ChkAbrirFecharTrocarCaixa.TabIndex = 10098
        Me.ChkAbrirFecharTrocarCaixa.Text = "Abrir/Fechar/Trocar Caixa"
        Me.ChkAbrirFecharTrocarCaixa.UseVisualStyleBackColor = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(247, 87)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 10097
        Me.PictureBox14.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(247, 45)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 10096
        Me.PictureBox13.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(247, 3)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 10095
        Me.PictureBox12.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(4, 88)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 10094
        Me.PictureBox11.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(3, 45)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 10093
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 10092
        Me.PictureBox9.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.PictureBox7)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Location = New System.Drawing.Point(51, 57)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(425, 45)
        Me.Panel5.TabIndex = 10136
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(5, 3)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(52, 36)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 10137
        Me.PictureBox7.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Franklin Gothic Medium", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(-2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(430, 43)
        Me.Label3.TabIndex = 10074
        Me.Label3.Text = "CADASTROS"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.PictureBox8)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Location = New System.Drawing.Point(481, 57)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(448, 45)
        Me.Panel6.TabIndex = 10137
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(5, 3)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(48, 36)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 10137
        Me.PictureBox8.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(-2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(448, 43)
        Me.Label4.TabIndex = 10074
        Me.Label4.Text = "MOVIMENTOS"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bt_bkp_ftp
        '
        Me.bt_bkp_ftp.BackColor = System.Drawing.Color.Transparent
        Me.bt_bkp_ftp.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.bt_bkp_ftp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.bt_bkp_ftp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.bt_bkp_ftp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_bkp_ftp.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_bkp_ftp.Image = CType(resources.GetObject("bt_bkp_ftp.Image"), System.Drawing.Image)
        Me.bt_bkp_ftp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bt_bkp_ftp.Location = New System.Drawing.Point(11, 3)
        Me.bt_bkp_ftp.Name = "bt_bkp_ftp"
        Me.bt_bkp_ftp.Size = New System.Drawing.Size(48, 43)
        Me.bt_bkp_ftp.TabIndex = 10089
        Me.bt_bkp_ftp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_bkp_ftp.UseVisualStyleBackColor = False
        '
        'Btn_Deletar
        '
        Me.Btn_Deletar.BackColor = System.Drawing.Color.White
        Me.Btn_Deletar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Deletar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Deletar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Deletar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Deletar.Image = CType(resources.GetObject("Btn_Deletar.Image"), System.Drawing.Image)
        Me.Btn_Deletar.Location = New System.Drawing.Point(1101, 261)
        Me.Btn_Deletar.Name = "Btn_Deletar"
        Me.Btn_Deletar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Deletar.TabIndex = 10086
        Me.Btn_Deletar.UseVisualStyleBackColor = False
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
        Me.BtnNovo.Location = New System.Drawing.Point(1049, 261)
        Me.BtnNovo.Name = "BtnNovo"
        Me.BtnNovo.Size = New System.Drawing.Size(48, 43)
        Me.BtnNovo.TabIndex = 10112
        Me.BtnNovo.UseVisualStyleBackColor = False
        '
        'Btn_atualizar
        '
        Me.Btn_atualizar.BackColor = System.Drawing.Color.Transparent
        Me.Btn_atualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_atualizar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_atualizar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.Btn_atualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_atualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_atualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_atualizar.Image = CType(resources.GetObject("Btn_atualizar.Image"), System.Drawing.Image)
        Me.Btn_atualizar.Location = New System.Drawing.Point(65, 3)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_atualizar.TabIndex = 10133
        Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_atualizar.UseVisualStyleBackColor = False
        '
        'Btn_confirmar
        '
        Me.Btn_confirmar.BackColor = System.Drawing.Color.White
        Me.Btn_confirmar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_confirmar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_confirmar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_confirmar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_confirmar.Image = CType(resources.GetObject("Btn_confirmar.Image"), System.Drawing.Image)
        Me.Btn_confirmar.Location = New System.Drawing.Point(997, 261)
        Me.Btn_confirmar.Name = "Btn_confirmar"
        Me.Btn_confirmar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_confirmar.TabIndex = 3
        Me.Btn_confirmar.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.PictureBox15)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Location = New System.Drawing.Point(932, 57)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(219, 45)
        Me.Panel4.TabIndex = 10138
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(5, 4)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(48, 36)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox15.TabIndex = 10137
        Me.PictureBox15.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(46, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(164, 43)
        Me.Label5.TabIndex = 10074
        Me.Label5.Text = "RELATÓRIOS"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.PictureBox16)
        Me.Panel7.Controls.Add(Me.fr_relatorio_8)
        Me.Panel7.Location = New System.Drawing.Point(932, 105)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(219, 44)
        Me.Panel7.TabIndex = 10139
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(41, 36)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 10093
        Me.PictureBox16.TabStop = False
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.White
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(8, 57)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(40, 585)
        Me.Panel_titulo.TabIndex = 10094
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
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(26, 568)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "USUARIOS"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(55, 51)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 10095
        Me.PictureBox17.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Controls.Add(Me.DataGridView11)
        Me.Panel8.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel8.Location = New System.Drawing.Point(51, 306)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1100, 123)
        Me.Panel8.TabIndex = 10140
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.txtCount)
        Me.Panel9.Controls.Add(Me.Label104)
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(237, 40)
        Me.Panel9.TabIndex = 10140
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.Rdb_Imprimir_Nao)
        Me.Panel10.Controls.Add(Me.Rdb_Imprimir_Sim)
        Me.Panel10.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel10.Location = New System.Drawing.Point(643, 458)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(95, 38)
        Me.Panel10.TabIndex = 10141
        '
        'Rdb_Imprimir_Nao
        '
        Me.Rdb_Imprimir_Nao.AutoSize = True
        Me.Rdb_Imprimir_Nao.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rdb_Imprimir_Nao.Location = New System.Drawing.Point(51, 10)
        Me.Rdb_Imprimir_Nao.Name = "Rdb_Imprimir_Nao"
        Me.Rdb_Imprimir_Nao.Size = New System.Drawing.Size(45, 21)
        Me.Rdb_Imprimir_Nao.TabIndex = 1
        Me.Rdb_Imprimir_Nao.Text = "Não"
        Me.Rdb_Imprimir_Nao.UseVisualStyleBackColor = True
        '
        'Rdb_Imprimir_Sim
        '
        Me.Rdb_Imprimir_Sim.AutoSize = True
        Me.Rdb_Imprimir_Sim.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rdb_Imprimir_Sim.Location = New System.Drawing.Point(3, 10)
        Me.Rdb_Imprimir_Sim.Name = "Rdb_Imprimir_Sim"
        Me.Rdb_Imprimir_Sim.Size = New System.Drawing.Size(45, 21)
        Me.Rdb_Imprimir_Sim.TabIndex = 0
        Me.Rdb_Imprimir_Sim.Text = "Sim"
        Me.Rdb_Imprimir_Sim.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.Lbl_imprimir)
        Me.Panel11.Location = New System.Drawing.Point(647, 436)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(88, 33)
        Me.Panel11.TabIndex = 10142
        '
        'Lbl_imprimir
        '
        Me.Lbl_imprimir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_imprimir.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_imprimir.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_imprimir.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_imprimir.ForeColor = System.Drawing.Color.Black
        Me.Lbl_imprimir.Location = New System.Drawing.Point(4, 2)
        Me.Lbl_imprimir.Name = "Lbl_imprimir"
        Me.Lbl_imprimir.Size = New System.Drawing.Size(77, 26)
        Me.Lbl_imprimir.TabIndex = 0
        Me.Lbl_imprimir.Text = "Imprimir"
        Me.Lbl_imprimir.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Btn_torneios)
        Me.Panel12.Controls.Add(Me.Btn_ranking)
        Me.Panel12.Controls.Add(Me.Btn_desconnetar)
        Me.Panel12.Controls.Add(Me.Btn_incluir_torneio)
        Me.Panel12.Controls.Add(Me.Btn_Cliente)
        Me.Panel12.Controls.Add(Me.Btn_Bar)
        Me.Panel12.Controls.Add(Me.Btn_Vincular_cartao)
        Me.Panel12.Controls.Add(Me.Btn_Fichas)
        Me.Panel12.Controls.Add(Me.Btn_Cartaoes_abertos)
        Me.Panel12.Controls.Add(Me.Btn_atualizar)
        Me.Panel12.Controls.Add(Me.bt_bkp_ftp)
        Me.Panel12.Location = New System.Drawing.Point(582, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(569, 51)
        Me.Panel12.TabIndex = 10184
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
        Me.Btn_torneios.Location = New System.Drawing.Point(365, 3)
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
        Me.Btn_ranking.Location = New System.Drawing.Point(165, 3)
        Me.Btn_ranking.Name = "Btn_ranking"
        Me.Btn_ranking.Size = New System.Drawing.Size(48, 43)
        Me.Btn_ranking.TabIndex = 10179
        Me.Btn_ranking.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_ranking.UseVisualStyleBackColor = False
        '
        'Btn_desconnetar
        '
        Me.Btn_desconnetar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_desconnetar.BackColor = System.Drawing.Color.Transparent
        Me.Btn_desconnetar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_desconnetar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_desconnetar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Black
        Me.Btn_desconnetar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_desconnetar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_desconnetar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_desconnetar.Image = CType(resources.GetObject("Btn_desconnetar.Image"), System.Drawing.Image)
        Me.Btn_desconnetar.Location = New System.Drawing.Point(517, 5)
        Me.Btn_desconnetar.Name = "Btn_desconnetar"
        Me.Btn_desconnetar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_desconnetar.TabIndex = 10185
        Me.Btn_desconnetar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_desconnetar.UseVisualStyleBackColor = False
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
        Me.Btn_incluir_torneio.Location = New System.Drawing.Point(315, 3)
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
        Me.Btn_Cliente.Location = New System.Drawing.Point(115, 3)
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
        Me.Btn_Bar.Location = New System.Drawing.Point(265, 3)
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
        Me.Btn_Vincular_cartao.Location = New System.Drawing.Point(215, 3)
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
        Me.Btn_Fichas.Location = New System.Drawing.Point(415, 3)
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
        Me.Btn_Cartaoes_abertos.Location = New System.Drawing.Point(465, 3)
        Me.Btn_Cartaoes_abertos.Name = "Btn_Cartaoes_abertos"
        Me.Btn_Cartaoes_abertos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cartaoes_abertos.TabIndex = 10136
        Me.Btn_Cartaoes_abertos.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel13.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel13.Controls.Add(Me.Lbl_Touch)
        Me.Panel13.Location = New System.Drawing.Point(748, 436)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(92, 33)
        Me.Panel13.TabIndex = 10186
        '
        'Lbl_Touch
        '
        Me.Lbl_Touch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Touch.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Touch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Touch.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Touch.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Touch.Location = New System.Drawing.Point(4, 3)
        Me.Lbl_Touch.Name = "Lbl_Touch"
        Me.Lbl_Touch.Size = New System.Drawing.Size(81, 26)
        Me.Lbl_Touch.TabIndex = 0
        Me.Lbl_Touch.Text = "Touch"
        Me.Lbl_Touch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel14
        '
        Me.Panel14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel14.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Controls.Add(Me.Rdb_Touch_Nao)
        Me.Panel14.Controls.Add(Me.Rdb_Touch_Sim)
        Me.Panel14.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel14.Location = New System.Drawing.Point(743, 458)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(102, 38)
        Me.Panel14.TabIndex = 10185
        '
        'Rdb_Touch_Nao
        '
        Me.Rdb_Touch_Nao.AutoSize = True
        Me.Rdb_Touch_Nao.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rdb_Touch_Nao.Location = New System.Drawing.Point(53, 11)
        Me.Rdb_Touch_Nao.Name = "Rdb_Touch_Nao"
        Me.Rdb_Touch_Nao.Size = New System.Drawing.Size(45, 21)
        Me.Rdb_Touch_Nao.TabIndex = 1
        Me.Rdb_Touch_Nao.Text = "Não"
        Me.Rdb_Touch_Nao.UseVisualStyleBackColor = True
        '
        'Rdb_Touch_Sim
        '
        Me.Rdb_Touch_Sim.AutoSize = True
        Me.Rdb_Touch_Sim.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rdb_Touch_Sim.Location = New System.Drawing.Point(4, 11)
        Me.Rdb_Touch_Sim.Name = "Rdb_Touch_Sim"
        Me.Rdb_Touch_Sim.Size = New System.Drawing.Size(45, 21)
        Me.Rdb_Touch_Sim.TabIndex = 0
        Me.Rdb_Touch_Sim.Text = "Sim"
        Me.Rdb_Touch_Sim.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.PictureBox18)
        Me.Panel15.Controls.Add(Me.CkTelao)
        Me.Panel15.Location = New System.Drawing.Point(932, 152)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(219, 52)
        Me.Panel15.TabIndex = 10187
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(41, 41)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.TabIndex = 10093
        Me.PictureBox18.TabStop = False
        '
        'CkTelao
        '
        Me.CkTelao.AutoSize = True
        Me.CkTelao.BackColor = System.Drawing.Color.Transparent
        Me.CkTelao.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.CkTelao.Location = New System.Drawing.Point(48, 12)
        Me.CkTelao.Name = "CkTelao"
        Me.CkTelao.Size = New System.Drawing.Size(73, 28)
        Me.CkTelao.TabIndex = 16
        Me.CkTelao.Text = "Telão"
        Me.CkTelao.UseVisualStyleBackColor = False
        '
        'Panel16
        '
        Me.Panel16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel16.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel16.Controls.Add(Me.Label6)
        Me.Panel16.Location = New System.Drawing.Point(851, 436)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(80, 31)
        Me.Panel16.TabIndex = 10189
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(4, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 22)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "% Taxa Bar"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel17.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel17.Controls.Add(Me.txtPercentagemTaxa)
        Me.Panel17.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel17.Location = New System.Drawing.Point(848, 458)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(87, 38)
        Me.Panel17.TabIndex = 10188
        '
        'txtPercentagemTaxa
        '
        Me.txtPercentagemTaxa.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtPercentagemTaxa.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPercentagemTaxa.Location = New System.Drawing.Point(3, 7)
        Me.txtPercentagemTaxa.Name = "txtPercentagemTaxa"
        Me.txtPercentagemTaxa.Size = New System.Drawing.Size(73, 22)
        Me.txtPercentagemTaxa.TabIndex = 2
        Me.txtPercentagemTaxa.Text = "0.00"
        Me.txtPercentagemTaxa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel18
        '
        Me.Panel18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel18.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel18.Controls.Add(Me.Label7)
        Me.Panel18.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.Panel18.Location = New System.Drawing.Point(944, 432)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(108, 33)
        Me.Panel18.TabIndex = 10191
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 26)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Tax. C. déb."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel19
        '
        Me.Panel19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel19.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel19.Controls.Add(Me.TxtTaxaCartaoDebito)
        Me.Panel19.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.Panel19.Location = New System.Drawing.Point(940, 453)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(117, 44)
        Me.Panel19.TabIndex = 10190
        '
        'TxtTaxaCartaoDebito
        '
        Me.TxtTaxaCartaoDebito.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtTaxaCartaoDebito.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTaxaCartaoDebito.Location = New System.Drawing.Point(7, 14)
        Me.TxtTaxaCartaoDebito.Name = "TxtTaxaCartaoDebito"
        Me.TxtTaxaCartaoDebito.Size = New System.Drawing.Size(97, 22)
        Me.TxtTaxaCartaoDebito.TabIndex = 2
        Me.TxtTaxaCartaoDebito.Text = "0.00"
        Me.TxtTaxaCartaoDebito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel32.Controls.Add(Me.Label13)
        Me.Panel32.Location = New System.Drawing.Point(51, 617)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(1100, 25)
        Me.Panel32.TabIndex = 101574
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
        Me.Label13.Size = New System.Drawing.Size(1088, 14)
        Me.Label13.TabIndex = 0
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel20
        '
        Me.Panel20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel20.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel20.Controls.Add(Me.Label8)
        Me.Panel20.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.Panel20.Location = New System.Drawing.Point(1066, 430)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(81, 37)
        Me.Panel20.TabIndex = 101576
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(4, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 30)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Tax. C. Créd."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel21
        '
        Me.Panel21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel21.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel21.Controls.Add(Me.TxtTaxaCartaoCredito)
        Me.Panel21.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!)
        Me.Panel21.Location = New System.Drawing.Point(1061, 450)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(90, 48)
        Me.Panel21.TabIndex = 101575
        '
        'TxtTaxaCartaoCredito
        '
        Me.TxtTaxaCartaoCredito.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtTaxaCartaoCredito.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTaxaCartaoCredito.Location = New System.Drawing.Point(6, 17)
        Me.TxtTaxaCartaoCredito.Name = "TxtTaxaCartaoCredito"
        Me.TxtTaxaCartaoCredito.Size = New System.Drawing.Size(75, 22)
        Me.TxtTaxaCartaoCredito.TabIndex = 2
        Me.TxtTaxaCartaoCredito.Text = "0.00"
        Me.TxtTaxaCartaoCredito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel22
        '
        Me.Panel22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel22.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel22.Controls.Add(Me.Label9)
        Me.Panel22.Location = New System.Drawing.Point(312, 501)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(135, 60)
        Me.Panel22.TabIndex = 101578
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(4, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 53)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Vincular os cartões automaticamente após o cadastro"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel23
        '
        Me.Panel23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel23.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel23.Controls.Add(Me.RdbVinCliAutNAO)
        Me.Panel23.Controls.Add(Me.RdbVinCliAutSIM)
        Me.Panel23.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel23.Location = New System.Drawing.Point(306, 523)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(147, 58)
        Me.Panel23.TabIndex = 101577
        '
        'RdbVinCliAutNAO
        '
        Me.RdbVinCliAutNAO.AutoSize = True
        Me.RdbVinCliAutNAO.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbVinCliAutNAO.Location = New System.Drawing.Point(92, 33)
        Me.RdbVinCliAutNAO.Name = "RdbVinCliAutNAO"
        Me.RdbVinCliAutNAO.Size = New System.Drawing.Size(45, 21)
        Me.RdbVinCliAutNAO.TabIndex = 1
        Me.RdbVinCliAutNAO.Text = "Não"
        Me.RdbVinCliAutNAO.UseVisualStyleBackColor = True
        '
        'RdbVinCliAutSIM
        '
        Me.RdbVinCliAutSIM.AutoSize = True
        Me.RdbVinCliAutSIM.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbVinCliAutSIM.Location = New System.Drawing.Point(17, 33)
        Me.RdbVinCliAutSIM.Name = "RdbVinCliAutSIM"
        Me.RdbVinCliAutSIM.Size = New System.Drawing.Size(45, 21)
        Me.RdbVinCliAutSIM.TabIndex = 0
        Me.RdbVinCliAutSIM.Text = "Sim"
        Me.RdbVinCliAutSIM.UseVisualStyleBackColor = True
        '
        'Panel24
        '
        Me.Panel24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel24.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel24.Controls.Add(Me.Label10)
        Me.Panel24.Location = New System.Drawing.Point(808, 499)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(108, 52)
        Me.Panel24.TabIndex = 101580
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 2)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 45)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Sistema de sócios"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel25
        '
        Me.Panel25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel25.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel25.Controls.Add(Me.RdbSistemaSocioNAO)
        Me.Panel25.Controls.Add(Me.RdbSistemaSocioSIM)
        Me.Panel25.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel25.Location = New System.Drawing.Point(803, 527)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(118, 53)
        Me.Panel25.TabIndex = 101579
        '
        'RdbSistemaSocioNAO
        '
        Me.RdbSistemaSocioNAO.AutoSize = True
        Me.RdbSistemaSocioNAO.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSistemaSocioNAO.Location = New System.Drawing.Point(63, 26)
        Me.RdbSistemaSocioNAO.Name = "RdbSistemaSocioNAO"
        Me.RdbSistemaSocioNAO.Size = New System.Drawing.Size(45, 21)
        Me.RdbSistemaSocioNAO.TabIndex = 1
        Me.RdbSistemaSocioNAO.Text = "Não"
        Me.RdbSistemaSocioNAO.UseVisualStyleBackColor = True
        '
        'RdbSistemaSocioSIM
        '
        Me.RdbSistemaSocioSIM.AutoSize = True
        Me.RdbSistemaSocioSIM.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSistemaSocioSIM.Location = New System.Drawing.Point(3, 25)
        Me.RdbSistemaSocioSIM.Name = "RdbSistemaSocioSIM"
        Me.RdbSistemaSocioSIM.Size = New System.Drawing.Size(45, 21)
        Me.RdbSistemaSocioSIM.TabIndex = 0
        Me.RdbSistemaSocioSIM.Text = "Sim"
        Me.RdbSistemaSocioSIM.UseVisualStyleBackColor = True
        '
        'Panel26
        '
        Me.Panel26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel26.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel26.Controls.Add(Me.Label11)
        Me.Panel26.Location = New System.Drawing.Point(463, 499)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(108, 61)
        Me.Panel26.TabIndex = 101582
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(2, 1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 58)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Abrir o caixa com os cliente cadastrados?"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel27
        '
        Me.Panel27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel27.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel27.Controls.Add(Me.RdbTrazerCliComCartoNAO)
        Me.Panel27.Controls.Add(Me.RdbTrazerCliComCartoSIM)
        Me.Panel27.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel27.Location = New System.Drawing.Point(458, 522)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(118, 58)
        Me.Panel27.TabIndex = 101581
        '
        'RdbTrazerCliComCartoNAO
        '
        Me.RdbTrazerCliComCartoNAO.AutoSize = True
        Me.RdbTrazerCliComCartoNAO.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbTrazerCliComCartoNAO.Location = New System.Drawing.Point(57, 34)
        Me.RdbTrazerCliComCartoNAO.Name = "RdbTrazerCliComCartoNAO"
        Me.RdbTrazerCliComCartoNAO.Size = New System.Drawing.Size(45, 21)
        Me.RdbTrazerCliComCartoNAO.TabIndex = 1
        Me.RdbTrazerCliComCartoNAO.Text = "Não"
        Me.RdbTrazerCliComCartoNAO.UseVisualStyleBackColor = True
        '
        'RdbTrazerCliComCartoSIM
        '
        Me.RdbTrazerCliComCartoSIM.AutoSize = True
        Me.RdbTrazerCliComCartoSIM.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbTrazerCliComCartoSIM.Location = New System.Drawing.Point(4, 34)
        Me.RdbTrazerCliComCartoSIM.Name = "RdbTrazerCliComCartoSIM"
        Me.RdbTrazerCliComCartoSIM.Size = New System.Drawing.Size(45, 21)
        Me.RdbTrazerCliComCartoSIM.TabIndex = 0
        Me.RdbTrazerCliComCartoSIM.Text = "Sim"
        Me.RdbTrazerCliComCartoSIM.UseVisualStyleBackColor = True
        '
        'Panel28
        '
        Me.Panel28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel28.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel28.Controls.Add(Me.Label12)
        Me.Panel28.Location = New System.Drawing.Point(54, 500)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(121, 61)
        Me.Panel28.TabIndex = 101584
        '
        'Label12
        '
        Me.Label12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(2, 2)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 63)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Sugestão de número documento no cadastro de cliente"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel29
        '
        Me.Panel29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel29.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel29.Controls.Add(Me.RdbSugesDocNAO)
        Me.Panel29.Controls.Add(Me.RdbSugesDocSIM)
        Me.Panel29.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel29.Location = New System.Drawing.Point(51, 533)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(126, 48)
        Me.Panel29.TabIndex = 101583
        '
        'RdbSugesDocNAO
        '
        Me.RdbSugesDocNAO.AutoSize = True
        Me.RdbSugesDocNAO.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSugesDocNAO.Location = New System.Drawing.Point(68, 24)
        Me.RdbSugesDocNAO.Name = "RdbSugesDocNAO"
        Me.RdbSugesDocNAO.Size = New System.Drawing.Size(45, 21)
        Me.RdbSugesDocNAO.TabIndex = 1
        Me.RdbSugesDocNAO.Text = "Não"
        Me.RdbSugesDocNAO.UseVisualStyleBackColor = True
        '
        'RdbSugesDocSIM
        '
        Me.RdbSugesDocSIM.AutoSize = True
        Me.RdbSugesDocSIM.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbSugesDocSIM.Location = New System.Drawing.Point(5, 24)
        Me.RdbSugesDocSIM.Name = "RdbSugesDocSIM"
        Me.RdbSugesDocSIM.Size = New System.Drawing.Size(45, 21)
        Me.RdbSugesDocSIM.TabIndex = 0
        Me.RdbSugesDocSIM.Text = "Sim"
        Me.RdbSugesDocSIM.UseVisualStyleBackColor = True
        '
        'Panel30
        '
        Me.Panel30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel30.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel30.Controls.Add(Me.Label14)
        Me.Panel30.Location = New System.Drawing.Point(586, 499)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(210, 59)
        Me.Panel30.TabIndex = 101586
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(3, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(202, 49)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Imprimir Comprovante de classificação com a quantidade de fichas"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel31
        '
        Me.Panel31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel31.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel31.Controls.Add(Me.Rdb_ImprimirComprovante_NAO)
        Me.Panel31.Controls.Add(Me.Rdb_ImprimirComprovante_SIM)
        Me.Panel31.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel31.Location = New System.Drawing.Point(581, 532)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(219, 48)
        Me.Panel31.TabIndex = 101585
        '
        'Rdb_ImprimirComprovante_NAO
        '
        Me.Rdb_ImprimirComprovante_NAO.AutoSize = True
        Me.Rdb_ImprimirComprovante_NAO.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rdb_ImprimirComprovante_NAO.Location = New System.Drawing.Point(120, 20)
        Me.Rdb_ImprimirComprovante_NAO.Name = "Rdb_ImprimirComprovante_NAO"
        Me.Rdb_ImprimirComprovante_NAO.Size = New System.Drawing.Size(45, 21)
        Me.Rdb_ImprimirComprovante_NAO.TabIndex = 1
        Me.Rdb_ImprimirComprovante_NAO.Text = "Não"
        Me.Rdb_ImprimirComprovante_NAO.UseVisualStyleBackColor = True
        '
        'Rdb_ImprimirComprovante_SIM
        '
        Me.Rdb_ImprimirComprovante_SIM.AutoSize = True
        Me.Rdb_ImprimirComprovante_SIM.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rdb_ImprimirComprovante_SIM.Location = New System.Drawing.Point(37, 20)
        Me.Rdb_ImprimirComprovante_SIM.Name = "Rdb_ImprimirComprovante_SIM"
        Me.Rdb_ImprimirComprovante_SIM.Size = New System.Drawing.Size(45, 21)
        Me.Rdb_ImprimirComprovante_SIM.TabIndex = 0
        Me.Rdb_ImprimirComprovante_SIM.Text = "Sim"
        Me.Rdb_ImprimirComprovante_SIM.UseVisualStyleBackColor = True
        '
        'Panel33
        '
        Me.Panel33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel33.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel33.Controls.Add(Me.Label15)
        Me.Panel33.Location = New System.Drawing.Point(929, 499)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(115, 59)
        Me.Panel33.TabIndex = 101588
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 59)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Alterar o tempo de permanência dos jogadores"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel34
        '
        Me.Panel34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel34.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel34.Controls.Add(Me.RdbPemaneciaJogNAO)
        Me.Panel34.Controls.Add(Me.RdbPemaneciaJogSIM)
        Me.Panel34.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel34.Location = New System.Drawing.Point(924, 528)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(123, 53)
        Me.Panel34.TabIndex = 101587
        '
        'RdbPemaneciaJogNAO
        '
        Me.RdbPemaneciaJogNAO.AutoSize = True
        Me.RdbPemaneciaJogNAO.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbPemaneciaJogNAO.Location = New System.Drawing.Point(63, 28)
        Me.RdbPemaneciaJogNAO.Name = "RdbPemaneciaJogNAO"
        Me.RdbPemaneciaJogNAO.Size = New System.Drawing.Size(45, 21)
        Me.RdbPemaneciaJogNAO.TabIndex = 1
        Me.RdbPemaneciaJogNAO.Text = "Não"
        Me.RdbPemaneciaJogNAO.UseVisualStyleBackColor = True
        '
        'RdbPemaneciaJogSIM
        '
        Me.RdbPemaneciaJogSIM.AutoSize = True
        Me.RdbPemaneciaJogSIM.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbPemaneciaJogSIM.Location = New System.Drawing.Point(5, 28)
        Me.RdbPemaneciaJogSIM.Name = "RdbPemaneciaJogSIM"
        Me.RdbPemaneciaJogSIM.Size = New System.Drawing.Size(45, 21)
        Me.RdbPemaneciaJogSIM.TabIndex = 0
        Me.RdbPemaneciaJogSIM.Text = "Sim"
        Me.RdbPemaneciaJogSIM.UseVisualStyleBackColor = True
        '
        'Panel35
        '
        Me.Panel35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel35.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel35.Controls.Add(Me.Label16)
        Me.Panel35.Location = New System.Drawing.Point(1053, 499)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(96, 62)
        Me.Panel35.TabIndex = 101590
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(2, 2)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(92, 62)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Limite de Créd. cliente"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel36
        '
        Me.Panel36.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel36.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel36.Controls.Add(Me.RdbLimiteCredJogNAO)
        Me.Panel36.Controls.Add(Me.RdbLimiteCredJogSIM)
        Me.Panel36.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel36.Location = New System.Drawing.Point(1050, 531)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(101, 53)
        Me.Panel36.TabIndex = 101589
        '
        'RdbLimiteCredJogNAO
        '
        Me.RdbLimiteCredJogNAO.AutoSize = True
        Me.RdbLimiteCredJogNAO.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbLimiteCredJogNAO.Location = New System.Drawing.Point(52, 28)
        Me.RdbLimiteCredJogNAO.Name = "RdbLimiteCredJogNAO"
        Me.RdbLimiteCredJogNAO.Size = New System.Drawing.Size(45, 21)
        Me.RdbLimiteCredJogNAO.TabIndex = 1
        Me.RdbLimiteCredJogNAO.Text = "Não"
        Me.RdbLimiteCredJogNAO.UseVisualStyleBackColor = True
        '
        'RdbLimiteCredJogSIM
        '
        Me.RdbLimiteCredJogSIM.AutoSize = True
        Me.RdbLimiteCredJogSIM.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbLimiteCredJogSIM.Location = New System.Drawing.Point(4, 28)
        Me.RdbLimiteCredJogSIM.Name = "RdbLimiteCredJogSIM"
        Me.RdbLimiteCredJogSIM.Size = New System.Drawing.Size(45, 21)
        Me.RdbLimiteCredJogSIM.TabIndex = 0
        Me.RdbLimiteCredJogSIM.Text = "Sim"
        Me.RdbLimiteCredJogSIM.UseVisualStyleBackColor = True
        '
        'Panel37
        '
        Me.Panel37.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel37.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel37.Controls.Add(Me.Label17)
        Me.Panel37.Location = New System.Drawing.Point(184, 501)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(121, 61)
        Me.Panel37.TabIndex = 101594
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(2, 2)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(114, 63)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Sugestão de número de cartão no cadastro do cliente"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel38
        '
        Me.Panel38.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel38.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel38.Controls.Add(Me.RdbSugesCartaoNAO)
        Me.Panel38.Controls.Add(Me.RdbSugesCartaoSIM)
        Me.Panel38.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel38.Location = New System.Drawing.Point(181, 534)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(126, 48)
        Me.Panel38.TabIndex = 101593
        '
        'RdbSugesCartaoNAO
        '
        Me.RdbSugesCartaoNAO.AutoSize = True
        Me.RdbSugesCartaoNAO.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!)
        Me.RdbSugesCartaoNAO.Location = New System.Drawing.Point(68, 23)
        Me.RdbSugesCartaoNAO.Name = "RdbSugesCartaoNAO"
        Me.RdbSugesCartaoNAO.Size = New System.Drawing.Size(45, 21)
        Me.RdbSugesCartaoNAO.TabIndex = 1
        Me.RdbSugesCartaoNAO.Text = "Não"
        Me.RdbSugesCartaoNAO.UseVisualStyleBackColor = True
        '
        'RdbSugesCartaoSIM
        '
        Me.RdbSugesCartaoSIM.AutoSize = True
        Me.RdbSugesCartaoSIM.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.75!)
        Me.RdbSugesCartaoSIM.Location = New System.Drawing.Point(5, 23)
        Me.RdbSugesCartaoSIM.Name = "RdbSugesCartaoSIM"
        Me.RdbSugesCartaoSIM.Size = New System.Drawing.Size(45, 21)
        Me.RdbSugesCartaoSIM.TabIndex = 0
        Me.RdbSugesCartaoSIM.Text = "Sim"
        Me.RdbSugesCartaoSIM.UseVisualStyleBackColor = True
        '
        'TxtPastaFotosCliente
        '
        Me.TxtPastaFotosCliente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TxtPastaFotosCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtPastaFotosCliente.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPastaFotosCliente.Location = New System.Drawing.Point(224, 588)
        Me.TxtPastaFotosCliente.Name = "TxtPastaFotosCliente"
        Me.TxtPastaFotosCliente.Size = New System.Drawing.Size(781, 26)
        Me.TxtPastaFotosCliente.TabIndex = 10110
        Me.TxtPastaFotosCliente.WordWrap = False
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(51, 588)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(170, 25)
        Me.Label19.TabIndex = 10108
        Me.Label19.Text = "Pasta das fotos de cliente :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnProcurarFotos
        '
        Me.BtnProcurarFotos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnProcurarFotos.BackColor = System.Drawing.Color.White
        Me.BtnProcurarFotos.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnProcurarFotos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnProcurarFotos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnProcurarFotos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnProcurarFotos.Font = New System.Drawing.Font("Franklin Gothic Demi", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnProcurarFotos.Location = New System.Drawing.Point(1008, 588)
        Me.BtnProcurarFotos.Name = "BtnProcurarFotos"
        Me.BtnProcurarFotos.Size = New System.Drawing.Size(143, 26)
        Me.BtnProcurarFotos.TabIndex = 101595
        Me.BtnProcurarFotos.Text = "Procurar pasta fotos..."
        Me.BtnProcurarFotos.UseVisualStyleBackColor = False
        '
        'sfdpastafotocliente
        '
        Me.sfdpastafotocliente.FileName = "_"
        '
        'ChkCaixaConsolidada
        '
        Me.ChkCaixaConsolidada.BackColor = System.Drawing.Color.Transparent
        Me.ChkCaixaConsolidada.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkCaixaConsolidada.ForeColor = System.Drawing.Color.Green
        Me.ChkCaixaConsolidada.Location = New System.Drawing.Point(51, 2)
        Me.ChkCaixaConsolidada.Name = "ChkCaixaConsolidada"
        Me.ChkCaixaConsolidada.Size = New System.Drawing.Size(145, 46)
        Me.ChkCaixaConsolidada.TabIndex = 10100
        Me.ChkCaixaConsolidada.Text = "Caixa geral"
        Me.ChkCaixaConsolidada.UseVisualStyleBackColor = False
        '
        'Panel39
        '
        Me.Panel39.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel39.Controls.Add(Me.ChkCaixaConsolidada)
        Me.Panel39.Controls.Add(Me.PictureBox20)
        Me.Panel39.Location = New System.Drawing.Point(931, 207)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(219, 52)
        Me.Panel39.TabIndex = 101596
        '
        'PictureBox20
        '
        Me.PictureBox20.Image = My.Resources.Resources.fechamento_caixa
        Me.PictureBox20.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(41, 41)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 10093
        Me.PictureBox20.TabStop = False
        '
        'FrmUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1155, 645)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.Panel39)
        Me.Controls.Add(Me.BtnProcurarFotos)
        Me.Controls.Add(Me.TxtPastaFotosCliente)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Panel37)
        Me.Controls.Add(Me.Panel38)
        Me.Controls.Add(Me.Panel35)
        Me.Controls.Add(Me.Panel36)
        Me.Controls.Add(Me.Panel33)
        Me.Controls.Add(Me.Panel34)
        Me.Controls.Add(Me.Panel30)
        Me.Controls.Add(Me.Panel31)
        Me.Controls.Add(Me.Panel28)
        Me.Controls.Add(Me.Panel29)
        Me.Controls.Add(Me.Panel26)
        Me.Controls.Add(Me.Panel27)
        Me.Controls.Add(Me.Panel24)
        Me.Controls.Add(Me.Panel25)
        Me.Controls.Add(Me.Panel22)
        Me.Controls.Add(Me.Panel23)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel21)
        Me.Controls.Add(Me.Panel32)
        Me.Controls.Add(Me.Panel18)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Btn_Deletar)
        Me.Controls.Add(Me.Btn_confirmar)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.BtnNovo)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_documento)
        Me.Controls.Add(Me.LblMenuPrincipaltxtSenha)
        Me.Controls.Add(Me.lblfr_senha)
        Me.Controls.Add(Me.GroupBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmUsuarios"
        Me.Text = ".:USUARIOS:."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel_documento.ResumeLayout(False)
        Me.Panel_documento.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_titulo.ResumeLayout(False)
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel33.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        Me.Panel35.ResumeLayout(False)
        Me.Panel36.ResumeLayout(False)
        Me.Panel36.PerformLayout()
        Me.Panel37.ResumeLayout(False)
        Me.Panel38.ResumeLayout(False)
        Me.Panel38.PerformLayout()
        Me.Panel39.ResumeLayout(False)
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
