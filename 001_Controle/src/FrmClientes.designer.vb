Partial Class FrmClientes
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClientes))
        Me.fr_enviando = New System.Windows.Forms.MaskedTextBox()
        Me.fr_email_arquivo = New System.Windows.Forms.ListBox()
        Me.fr_email_msg = New System.Windows.Forms.RichTextBox()
        Me.fr_email_assunto = New System.Windows.Forms.MaskedTextBox()
        Me.fr_email_de = New System.Windows.Forms.MaskedTextBox()
        Me.fr_nome = New System.Windows.Forms.TextBox()
        Me.fr_endereco = New System.Windows.Forms.TextBox()
        Me.fr_numero = New System.Windows.Forms.TextBox()
        Me.fr_bairro = New System.Windows.Forms.TextBox()
        Me.fr_complemento = New System.Windows.Forms.TextBox()
        Me.fr_email = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.fr_apelido = New System.Windows.Forms.TextBox()
        Me.fr_UF = New System.Windows.Forms.ComboBox()
        Me.Fr_cidade = New System.Windows.Forms.ComboBox()
        Me.TxtDocumento = New System.Windows.Forms.MaskedTextBox()
        Me.Txt_Patota = New System.Windows.Forms.TextBox()
        Me.MTxtBx_Nivel = New System.Windows.Forms.NumericUpDown()
        Me.fr_telefone = New System.Windows.Forms.TextBox()
        Me.DTP_Data_Assiado = New System.Windows.Forms.DateTimePicker()
        Me.Chk_WhatsApp = New System.Windows.Forms.CheckBox()
        Me.Chk_estado = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Lbl_data_cadast = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatorioSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.txtCount = New System.Windows.Forms.Label()
        Me.DgvUF = New System.Windows.Forms.DataGridView()
        Me.txtnomuf = New System.Windows.Forms.TextBox()
        Me.fr_nome_cli = New System.Windows.Forms.ComboBox()
        Me.DgvCidade = New System.Windows.Forms.DataGridView()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel_documento = New System.Windows.Forms.Panel()
        Me.Btn_Vincular_cartao = New System.Windows.Forms.Button()
        Me.Btn_Bar = New System.Windows.Forms.Button()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.Btn_torneios = New System.Windows.Forms.Button()
        Me.Btn_Fichas = New System.Windows.Forms.Button()
        Me.Btn_Cartaoes_abertos = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Btn_LimpaFoto = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Btn_Foto = New System.Windows.Forms.Button()
        Me.Btn_BuscarFoto = New System.Windows.Forms.Button()
        Me.PicFoto = New System.Windows.Forms.PictureBox()
        Me.TXT_Limite_credito = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtCartaoCliente = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.TxtValorAssoc = New System.Windows.Forms.TextBox()
        Me.LblValorAssoc = New System.Windows.Forms.Label()
        Me.chkPagoAssociado = New System.Windows.Forms.CheckBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.TxtCep = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Lbl_nome = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Lbl_Documento = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.BtnDeletar = New System.Windows.Forms.Button()
        Me.BtnNovo = New System.Windows.Forms.Button()
        Me.BtnEditar = New System.Windows.Forms.Button()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.DgvClientes = New System.Windows.Forms.DataGridView()
        Me.PnlClienteAcceso = New System.Windows.Forms.Panel()
        Me.ChkNaoPodeEntrar = New System.Windows.Forms.CheckBox()
        Me.ChkNaoPodeSair = New System.Windows.Forms.CheckBox()
        Me.BtnRelatorioAssoc = New System.Windows.Forms.Button()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.btn_todos = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel_Buscar = New System.Windows.Forms.Panel()
        Me.Lbl_Buscar = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Btn_EnviaEmail = New System.Windows.Forms.Button()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.BtnArquivo = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.BtnConfiguracoes = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Lbl_encabe_enivio_de_email = New System.Windows.Forms.Label()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnManual = New System.Windows.Forms.Button()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.dgvDados = New System.Windows.Forms.DataGridView()
        CType(Me.MTxtBx_Nivel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DgvUF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvCidade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel_documento.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        CType(Me.DgvClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlClienteAcceso.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel_Buscar.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel22.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel32.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fr_enviando
        '
        Me.fr_enviando.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_enviando.Location = New System.Drawing.Point(85, 3)
        Me.fr_enviando.Name = "fr_enviando"
        Me.fr_enviando.ReadOnly = True
        Me.fr_enviando.Size = New System.Drawing.Size(153, 29)
        Me.fr_enviando.TabIndex = 130
        '
        'fr_email_arquivo
        '
        Me.fr_email_arquivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_email_arquivo.FormattingEnabled = True
        Me.fr_email_arquivo.Location = New System.Drawing.Point(86, 5)
        Me.fr_email_arquivo.Name = "fr_email_arquivo"
        Me.fr_email_arquivo.Size = New System.Drawing.Size(153, 17)
        Me.fr_email_arquivo.TabIndex = 121
        '
        'fr_email_msg
        '
        Me.fr_email_msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_email_msg.Location = New System.Drawing.Point(3, 50)
        Me.fr_email_msg.Name = "fr_email_msg"
        Me.fr_email_msg.Size = New System.Drawing.Size(291, 85)
        Me.fr_email_msg.TabIndex = 120
        Me.fr_email_msg.Text = ""
        '
        'fr_email_assunto
        '
        Me.fr_email_assunto.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_email_assunto.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_email_assunto.Location = New System.Drawing.Point(90, 3)
        Me.fr_email_assunto.Name = "fr_email_assunto"
        Me.fr_email_assunto.Size = New System.Drawing.Size(205, 29)
        Me.fr_email_assunto.TabIndex = 119
        '
        'fr_email_de
        '
        Me.fr_email_de.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_email_de.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_email_de.Location = New System.Drawing.Point(90, 3)
        Me.fr_email_de.Name = "fr_email_de"
        Me.fr_email_de.Size = New System.Drawing.Size(205, 29)
        Me.fr_email_de.TabIndex = 118
        '
        'fr_nome
        '
        Me.fr_nome.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_nome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.fr_nome.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_nome.Location = New System.Drawing.Point(79, 6)
        Me.fr_nome.Name = "fr_nome"
        Me.fr_nome.Size = New System.Drawing.Size(330, 26)
        Me.fr_nome.TabIndex = 10017
        '
        'fr_endereco
        '
        Me.fr_endereco.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_endereco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.fr_endereco.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_endereco.Location = New System.Drawing.Point(93, 6)
        Me.fr_endereco.Name = "fr_endereco"
        Me.fr_endereco.Size = New System.Drawing.Size(333, 26)
        Me.fr_endereco.TabIndex = 10024
        '
        'fr_numero
        '
        Me.fr_numero.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_numero.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_numero.Location = New System.Drawing.Point(76, 5)
        Me.fr_numero.Name = "fr_numero"
        Me.fr_numero.Size = New System.Drawing.Size(120, 29)
        Me.fr_numero.TabIndex = 10025
        '
        'fr_bairro
        '
        Me.fr_bairro.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_bairro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.fr_bairro.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_bairro.Location = New System.Drawing.Point(119, 3)
        Me.fr_bairro.Name = "fr_bairro"
        Me.fr_bairro.Size = New System.Drawing.Size(434, 29)
        Me.fr_bairro.TabIndex = 10026
        '
        'fr_complemento
        '
        Me.fr_complemento.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_complemento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.fr_complemento.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_complemento.Location = New System.Drawing.Point(76, 4)
        Me.fr_complemento.Name = "fr_complemento"
        Me.fr_complemento.Size = New System.Drawing.Size(120, 29)
        Me.fr_complemento.TabIndex = 10027
        '
        'fr_email
        '
        Me.fr_email.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_email.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.fr_email.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_email.Location = New System.Drawing.Point(119, 4)
        Me.fr_email.Name = "fr_email"
        Me.fr_email.Size = New System.Drawing.Size(320, 29)
        Me.fr_email.TabIndex = 10028
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd-MM-yyyy"
        Me.DateTimePicker1.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(94, 5)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(127, 26)
        Me.DateTimePicker1.TabIndex = 10020
        '
        'fr_apelido
        '
        Me.fr_apelido.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_apelido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.fr_apelido.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_apelido.Location = New System.Drawing.Point(92, 6)
        Me.fr_apelido.Name = "fr_apelido"
        Me.fr_apelido.Size = New System.Drawing.Size(120, 26)
        Me.fr_apelido.TabIndex = 10018
        '
        'fr_UF
        '
        Me.fr_UF.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.fr_UF.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_UF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_UF.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_UF.FormattingEnabled = True
        Me.fr_UF.Location = New System.Drawing.Point(72, 5)
        Me.fr_UF.Name = "fr_UF"
        Me.fr_UF.Size = New System.Drawing.Size(140, 29)
        Me.fr_UF.TabIndex = 10022
        '
        'Fr_cidade
        '
        Me.Fr_cidade.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Fr_cidade.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Fr_cidade.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Fr_cidade.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fr_cidade.FormattingEnabled = True
        Me.Fr_cidade.Location = New System.Drawing.Point(83, 5)
        Me.Fr_cidade.Name = "Fr_cidade"
        Me.Fr_cidade.Size = New System.Drawing.Size(320, 29)
        Me.Fr_cidade.TabIndex = 10023
        '
        'TxtDocumento
        '
        Me.TxtDocumento.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtDocumento.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDocumento.Location = New System.Drawing.Point(54, 6)
        Me.TxtDocumento.Name = "TxtDocumento"
        Me.TxtDocumento.Size = New System.Drawing.Size(163, 26)
        Me.TxtDocumento.TabIndex = 10016
        Me.TxtDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Txt_Patota
        '
        Me.Txt_Patota.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txt_Patota.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Patota.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Patota.Location = New System.Drawing.Point(119, 5)
        Me.Txt_Patota.Name = "Txt_Patota"
        Me.Txt_Patota.Size = New System.Drawing.Size(163, 29)
        Me.Txt_Patota.TabIndex = 10030
        '
        'MTxtBx_Nivel
        '
        Me.MTxtBx_Nivel.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.MTxtBx_Nivel.Location = New System.Drawing.Point(62, 4)
        Me.MTxtBx_Nivel.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.MTxtBx_Nivel.Name = "MTxtBx_Nivel"
        Me.MTxtBx_Nivel.Size = New System.Drawing.Size(44, 29)
        Me.MTxtBx_Nivel.TabIndex = 10031
        '
        'fr_telefone
        '
        Me.fr_telefone.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_telefone.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_telefone.Location = New System.Drawing.Point(75, 4)
        Me.fr_telefone.MaxLength = 15
        Me.fr_telefone.Name = "fr_telefone"
        Me.fr_telefone.Size = New System.Drawing.Size(167, 29)
        Me.fr_telefone.TabIndex = 10029
        '
        'DTP_Data_Assiado
        '
        Me.DTP_Data_Assiado.CustomFormat = "dd-MM-yyyy  - HH:mm"
        Me.DTP_Data_Assiado.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.DTP_Data_Assiado.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Data_Assiado.Location = New System.Drawing.Point(158, 5)
        Me.DTP_Data_Assiado.Name = "DTP_Data_Assiado"
        Me.DTP_Data_Assiado.Size = New System.Drawing.Size(205, 29)
        Me.DTP_Data_Assiado.TabIndex = 10049
        '
        'Chk_WhatsApp
        '
        Me.Chk_WhatsApp.AutoSize = True
        Me.Chk_WhatsApp.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Chk_WhatsApp.Location = New System.Drawing.Point(248, 11)
        Me.Chk_WhatsApp.Name = "Chk_WhatsApp"
        Me.Chk_WhatsApp.Size = New System.Drawing.Size(15, 14)
        Me.Chk_WhatsApp.TabIndex = 10032
        Me.Chk_WhatsApp.UseVisualStyleBackColor = True
        '
        'Chk_estado
        '
        Me.Chk_estado.AutoSize = True
        Me.Chk_estado.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Chk_estado.Location = New System.Drawing.Point(6, 6)
        Me.Chk_estado.Name = "Chk_estado"
        Me.Chk_estado.Size = New System.Drawing.Size(122, 28)
        Me.Chk_estado.TabIndex = 10033
        Me.Chk_estado.Text = "Associado :"
        Me.Chk_estado.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd-MM-yyyy  - HH:mm"
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(124, 305)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(209, 25)
        Me.DateTimePicker2.TabIndex = 10036
        Me.DateTimePicker2.Visible = False
        '
        'Lbl_data_cadast
        '
        Me.Lbl_data_cadast.Font = New System.Drawing.Font("Franklin Gothic Medium", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_data_cadast.Location = New System.Drawing.Point(5, 307)
        Me.Lbl_data_cadast.Name = "Lbl_data_cadast"
        Me.Lbl_data_cadast.Size = New System.Drawing.Size(121, 23)
        Me.Lbl_data_cadast.TabIndex = 10037
        Me.Lbl_data_cadast.Text = "Dt. Cadast. :"
        Me.Lbl_data_cadast.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem, Me.RelatorioSToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(177, 56)
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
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
        'txtSearch
        '
        Me.txtSearch.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtSearch.Location = New System.Drawing.Point(122, 4)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(158, 29)
        Me.txtSearch.TabIndex = 10086
        '
        'txtCount
        '
        Me.txtCount.AutoSize = True
        Me.txtCount.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtCount.ForeColor = System.Drawing.Color.Maroon
        Me.txtCount.Location = New System.Drawing.Point(133, 10)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(17, 19)
        Me.txtCount.TabIndex = 10082
        Me.txtCount.Text = "0"
        '
        'DgvUF
        '
        Me.DgvUF.BackgroundColor = System.Drawing.Color.CornflowerBlue
        Me.DgvUF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvUF.GridColor = System.Drawing.Color.CornflowerBlue
        Me.DgvUF.Location = New System.Drawing.Point(682, 75)
        Me.DgvUF.Name = "DgvUF"
        Me.DgvUF.Size = New System.Drawing.Size(10, 52)
        Me.DgvUF.TabIndex = 10083
        Me.DgvUF.Visible = False
        '
        'txtnomuf
        '
        Me.txtnomuf.Location = New System.Drawing.Point(527, 84)
        Me.txtnomuf.Name = "txtnomuf"
        Me.txtnomuf.Size = New System.Drawing.Size(152, 20)
        Me.txtnomuf.TabIndex = 10086
        Me.txtnomuf.Visible = False
        '
        'fr_nome_cli
        '
        Me.fr_nome_cli.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me.fr_nome_cli.AllowDrop = True
        Me.fr_nome_cli.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.fr_nome_cli.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.fr_nome_cli.FormattingEnabled = True
        Me.fr_nome_cli.Location = New System.Drawing.Point(465, 83)
        Me.fr_nome_cli.Name = "fr_nome_cli"
        Me.fr_nome_cli.Size = New System.Drawing.Size(211, 21)
        Me.fr_nome_cli.TabIndex = 10084
        Me.fr_nome_cli.Visible = False
        '
        'DgvCidade
        '
        Me.DgvCidade.BackgroundColor = System.Drawing.Color.White
        Me.DgvCidade.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvCidade.GridColor = System.Drawing.Color.Black
        Me.DgvCidade.Location = New System.Drawing.Point(581, 73)
        Me.DgvCidade.Name = "DgvCidade"
        Me.DgvCidade.Size = New System.Drawing.Size(10, 29)
        Me.DgvCidade.TabIndex = 10085
        Me.DgvCidade.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(163, 56)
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
        Me.Panel_titulo.Location = New System.Drawing.Point(11, 98)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(33, 464)
        Me.Panel_titulo.TabIndex = 10137
        '
        'Lbl_Tititulo
        '
        Me.Lbl_Tititulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Tititulo.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Tititulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Tititulo.Font = New System.Drawing.Font("Impact", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.White
        Me.Lbl_Tititulo.Location = New System.Drawing.Point(7, 7)
        Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(19, 450)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "CLIENTES"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_documento
        '
        Me.Panel_documento.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_documento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_documento.Controls.Add(Me.Btn_Vincular_cartao)
        Me.Panel_documento.Controls.Add(Me.Btn_Bar)
        Me.Panel_documento.Controls.Add(Me.Btn_atualizar)
        Me.Panel_documento.Controls.Add(Me.Btn_torneios)
        Me.Panel_documento.Controls.Add(Me.Btn_Fichas)
        Me.Panel_documento.Controls.Add(Me.Btn_Cartaoes_abertos)
        Me.Panel_documento.Location = New System.Drawing.Point(839, 3)
        Me.Panel_documento.Name = "Panel_documento"
        Me.Panel_documento.Size = New System.Drawing.Size(311, 51)
        Me.Panel_documento.TabIndex = 10139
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
        Me.Btn_Vincular_cartao.Location = New System.Drawing.Point(53, 3)
        Me.Btn_Vincular_cartao.Name = "Btn_Vincular_cartao"
        Me.Btn_Vincular_cartao.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Vincular_cartao.TabIndex = 10137
        Me.Btn_Vincular_cartao.UseVisualStyleBackColor = True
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
        Me.Btn_Bar.Location = New System.Drawing.Point(103, 3)
        Me.Btn_Bar.Name = "Btn_Bar"
        Me.Btn_Bar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Bar.TabIndex = 10133
        Me.Btn_Bar.UseVisualStyleBackColor = True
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
        Me.Btn_atualizar.Location = New System.Drawing.Point(3, 3)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_atualizar.TabIndex = 10132
        Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_atualizar.UseVisualStyleBackColor = False
        '
        'Btn_torneios
        '
        Me.Btn_torneios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_torneios.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_torneios.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_torneios.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_torneios.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_torneios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_torneios.Image = CType(resources.GetObject("Btn_torneios.Image"), System.Drawing.Image)
        Me.Btn_torneios.Location = New System.Drawing.Point(154, 3)
        Me.Btn_torneios.Name = "Btn_torneios"
        Me.Btn_torneios.Size = New System.Drawing.Size(48, 43)
        Me.Btn_torneios.TabIndex = 10134
        Me.Btn_torneios.UseVisualStyleBackColor = True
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
        Me.Btn_Fichas.Location = New System.Drawing.Point(206, 3)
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
        Me.Btn_Cartaoes_abertos.Location = New System.Drawing.Point(257, 3)
        Me.Btn_Cartaoes_abertos.Name = "Btn_Cartaoes_abertos"
        Me.Btn_Cartaoes_abertos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cartaoes_abertos.TabIndex = 10136
        Me.Btn_Cartaoes_abertos.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Btn_LimpaFoto)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Btn_Foto)
        Me.Panel1.Controls.Add(Me.Btn_BuscarFoto)
        Me.Panel1.Controls.Add(Me.PicFoto)
        Me.Panel1.Controls.Add(Me.TXT_Limite_credito)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.TxtCartaoCliente)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.Panel1.Controls.Add(Me.Panel17)
        Me.Panel1.Controls.Add(Me.Panel16)
        Me.Panel1.Controls.Add(Me.Panel15)
        Me.Panel1.Controls.Add(Me.Lbl_data_cadast)
        Me.Panel1.Controls.Add(Me.Panel14)
        Me.Panel1.Controls.Add(Me.Panel13)
        Me.Panel1.Controls.Add(Me.Panel12)
        Me.Panel1.Controls.Add(Me.Panel11)
        Me.Panel1.Controls.Add(Me.Panel10)
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(57, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(779, 376)
        Me.Panel1.TabIndex = 10140
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(753, 276)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(17, 23)
        Me.Button1.TabIndex = 10136
        Me.Button1.Text = "Imp"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Btn_LimpaFoto
        '
        Me.Btn_LimpaFoto.BackColor = System.Drawing.Color.Transparent
        Me.Btn_LimpaFoto.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_LimpaFoto.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.Btn_LimpaFoto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_LimpaFoto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_LimpaFoto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_LimpaFoto.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_LimpaFoto.Image = CType(resources.GetObject("Btn_LimpaFoto.Image"), System.Drawing.Image)
        Me.Btn_LimpaFoto.Location = New System.Drawing.Point(86, 136)
        Me.Btn_LimpaFoto.Name = "Btn_LimpaFoto"
        Me.Btn_LimpaFoto.Size = New System.Drawing.Size(37, 43)
        Me.Btn_LimpaFoto.TabIndex = 10135
        Me.ToolTip2.SetToolTip(Me.Btn_LimpaFoto, "Deletar imagem")
        Me.Btn_LimpaFoto.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(729, 225)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(39, 33)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10045
        Me.PictureBox1.TabStop = False
        '
        'Btn_Foto
        '
        Me.Btn_Foto.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Foto.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Foto.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_Foto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Btn_Foto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_Foto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Foto.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Btn_Foto.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Btn_Foto.Image = CType(resources.GetObject("Btn_Foto.Image"), System.Drawing.Image)
        Me.Btn_Foto.Location = New System.Drawing.Point(7, 136)
        Me.Btn_Foto.Name = "Btn_Foto"
        Me.Btn_Foto.Size = New System.Drawing.Size(37, 43)
        Me.Btn_Foto.TabIndex = 10134
        Me.Btn_Foto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Foto.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolTip2.SetToolTip(Me.Btn_Foto, "Câmera")
        Me.Btn_Foto.UseVisualStyleBackColor = False
        '
        'Btn_BuscarFoto
        '
        Me.Btn_BuscarFoto.BackColor = System.Drawing.Color.Transparent
        Me.Btn_BuscarFoto.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_BuscarFoto.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.Btn_BuscarFoto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_BuscarFoto.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_BuscarFoto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_BuscarFoto.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_BuscarFoto.Image = CType(resources.GetObject("Btn_BuscarFoto.Image"), System.Drawing.Image)
        Me.Btn_BuscarFoto.Location = New System.Drawing.Point(47, 136)
        Me.Btn_BuscarFoto.Name = "Btn_BuscarFoto"
        Me.Btn_BuscarFoto.Size = New System.Drawing.Size(37, 43)
        Me.Btn_BuscarFoto.TabIndex = 10133
        Me.ToolTip2.SetToolTip(Me.Btn_BuscarFoto, "Pasta imagens")
        Me.Btn_BuscarFoto.UseVisualStyleBackColor = False
        '
        'PicFoto
        '
        Me.PicFoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicFoto.Location = New System.Drawing.Point(5, 5)
        Me.PicFoto.Name = "PicFoto"
        Me.PicFoto.Size = New System.Drawing.Size(121, 128)
        Me.PicFoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicFoto.TabIndex = 10132
        Me.PicFoto.TabStop = False
        '
        'TXT_Limite_credito
        '
        Me.TXT_Limite_credito.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TXT_Limite_credito.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TXT_Limite_credito.Location = New System.Drawing.Point(297, 337)
        Me.TXT_Limite_credito.Name = "TXT_Limite_credito"
        Me.TXT_Limite_credito.Size = New System.Drawing.Size(109, 29)
        Me.TXT_Limite_credito.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(186, 338)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(122, 27)
        Me.Label21.TabIndex = 10131
        Me.Label21.Text = "Limite de Créd."
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtCartaoCliente
        '
        Me.TxtCartaoCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtCartaoCliente.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtCartaoCliente.Location = New System.Drawing.Point(81, 337)
        Me.TxtCartaoCliente.Name = "TxtCartaoCliente"
        Me.TxtCartaoCliente.Size = New System.Drawing.Size(97, 29)
        Me.TxtCartaoCliente.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(6, 337)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(72, 26)
        Me.Label19.TabIndex = 10072
        Me.Label19.Text = "CARTÃO"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel17.Controls.Add(Me.TxtValorAssoc)
        Me.Panel17.Controls.Add(Me.DTP_Data_Assiado)
        Me.Panel17.Controls.Add(Me.Chk_estado)
        Me.Panel17.Controls.Add(Me.LblValorAssoc)
        Me.Panel17.Controls.Add(Me.chkPagoAssociado)
        Me.Panel17.Location = New System.Drawing.Point(409, 267)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(336, 105)
        Me.Panel17.TabIndex = 10129
        '
        'TxtValorAssoc
        '
        Me.TxtValorAssoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtValorAssoc.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtValorAssoc.Location = New System.Drawing.Point(5, 69)
        Me.TxtValorAssoc.Name = "TxtValorAssoc"
        Me.TxtValorAssoc.Size = New System.Drawing.Size(103, 26)
        Me.TxtValorAssoc.TabIndex = 10075
        Me.TxtValorAssoc.Text = "0,00"
        Me.TxtValorAssoc.Visible = False
        '
        'LblValorAssoc
        '
        Me.LblValorAssoc.BackColor = System.Drawing.Color.Transparent
        Me.LblValorAssoc.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.LblValorAssoc.ForeColor = System.Drawing.Color.Black
        Me.LblValorAssoc.Location = New System.Drawing.Point(5, 39)
        Me.LblValorAssoc.Name = "LblValorAssoc"
        Me.LblValorAssoc.Size = New System.Drawing.Size(129, 27)
        Me.LblValorAssoc.TabIndex = 10074
        Me.LblValorAssoc.Text = "Valor R$ "
        Me.LblValorAssoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblValorAssoc.Visible = False
        '
        'chkPagoAssociado
        '
        Me.chkPagoAssociado.AutoSize = True
        Me.chkPagoAssociado.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.chkPagoAssociado.Location = New System.Drawing.Point(190, 68)
        Me.chkPagoAssociado.Name = "chkPagoAssociado"
        Me.chkPagoAssociado.Size = New System.Drawing.Size(70, 28)
        Me.chkPagoAssociado.TabIndex = 10076
        Me.chkPagoAssociado.Text = "Pago"
        Me.chkPagoAssociado.UseVisualStyleBackColor = True
        Me.chkPagoAssociado.Visible = False
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel16.Controls.Add(Me.MTxtBx_Nivel)
        Me.Panel16.Controls.Add(Me.Label11)
        Me.Panel16.Location = New System.Drawing.Point(295, 267)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(111, 40)
        Me.Panel16.TabIndex = 10128
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(1, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 26)
        Me.Label11.TabIndex = 10072
        Me.Label11.Text = "Nível :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel15.Controls.Add(Me.Txt_Patota)
        Me.Panel15.Controls.Add(Me.Label10)
        Me.Panel15.Location = New System.Drawing.Point(4, 267)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(289, 40)
        Me.Panel15.TabIndex = 10127
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(1, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(111, 26)
        Me.Label10.TabIndex = 10072
        Me.Label10.Text = "Patota        :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Controls.Add(Me.fr_telefone)
        Me.Panel14.Controls.Add(Me.Label8)
        Me.Panel14.Controls.Add(Me.Chk_WhatsApp)
        Me.Panel14.Location = New System.Drawing.Point(455, 223)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(290, 40)
        Me.Panel14.TabIndex = 10126
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 26)
        Me.Label8.TabIndex = 10072
        Me.Label8.Text = "Fone    :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel13.Controls.Add(Me.Label7)
        Me.Panel13.Controls.Add(Me.fr_email)
        Me.Panel13.Location = New System.Drawing.Point(4, 224)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(448, 40)
        Me.Panel13.TabIndex = 10125
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(2, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 26)
        Me.Label7.TabIndex = 10072
        Me.Label7.Text = "Email         :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel12.Controls.Add(Me.fr_complemento)
        Me.Panel12.Controls.Add(Me.Label6)
        Me.Panel12.Location = New System.Drawing.Point(569, 181)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(202, 40)
        Me.Panel12.TabIndex = 10124
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(1, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 26)
        Me.Label6.TabIndex = 10072
        Me.Label6.Text = "Compl. :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Controls.Add(Me.fr_bairro)
        Me.Panel11.Location = New System.Drawing.Point(3, 181)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(561, 40)
        Me.Panel11.TabIndex = 10123
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(2, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 26)
        Me.Label5.TabIndex = 10072
        Me.Label5.Text = "Bairro         :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.fr_numero)
        Me.Panel10.Controls.Add(Me.Label4)
        Me.Panel10.Location = New System.Drawing.Point(569, 136)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(202, 40)
        Me.Panel10.TabIndex = 10122
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 26)
        Me.Label4.TabIndex = 10072
        Me.Label4.Text = "Num.    :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.fr_endereco)
        Me.Panel9.Controls.Add(Me.Label13)
        Me.Panel9.Location = New System.Drawing.Point(131, 136)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(433, 40)
        Me.Panel9.TabIndex = 10121
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(3, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(98, 26)
        Me.Label13.TabIndex = 10072
        Me.Label13.Text = "Endereç. :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.Fr_cidade)
        Me.Panel8.Controls.Add(Me.Label12)
        Me.Panel8.Location = New System.Drawing.Point(358, 93)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(410, 40)
        Me.Panel8.TabIndex = 10120
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(93, 26)
        Me.Label12.TabIndex = 10072
        Me.Label12.Text = "Cidade  :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.fr_UF)
        Me.Panel7.Location = New System.Drawing.Point(131, 93)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(219, 40)
        Me.Panel7.TabIndex = 10119
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 26)
        Me.Label9.TabIndex = 10072
        Me.Label9.Text = "UF  :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.TxtCep)
        Me.Panel6.Controls.Add(Me.Label14)
        Me.Panel6.Location = New System.Drawing.Point(594, 49)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(175, 40)
        Me.Panel6.TabIndex = 10118
        '
        'TxtCep
        '
        Me.TxtCep.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtCep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCep.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtCep.Location = New System.Drawing.Point(46, 7)
        Me.TxtCep.MaxLength = 9
        Me.TxtCep.Name = "TxtCep"
        Me.TxtCep.Size = New System.Drawing.Size(120, 26)
        Me.TxtCep.TabIndex = 10073
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(-2, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 26)
        Me.Label14.TabIndex = 10072
        Me.Label14.Text = "CEP :"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.DateTimePicker1)
        Me.Panel5.Location = New System.Drawing.Point(358, 49)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(230, 40)
        Me.Panel5.TabIndex = 10117
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(2, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 26)
        Me.Label3.TabIndex = 10072
        Me.Label3.Text = "Dt.Nasc. :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.fr_apelido)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Location = New System.Drawing.Point(131, 50)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(219, 40)
        Me.Panel4.TabIndex = 10116
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 26)
        Me.Label1.TabIndex = 10072
        Me.Label1.Text = "Apelido :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Lbl_nome)
        Me.Panel3.Controls.Add(Me.fr_nome)
        Me.Panel3.Location = New System.Drawing.Point(358, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(416, 40)
        Me.Panel3.TabIndex = 10115
        '
        'Lbl_nome
        '
        Me.Lbl_nome.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_nome.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_nome.ForeColor = System.Drawing.Color.Black
        Me.Lbl_nome.Location = New System.Drawing.Point(2, 6)
        Me.Lbl_nome.Name = "Lbl_nome"
        Me.Lbl_nome.Size = New System.Drawing.Size(76, 26)
        Me.Lbl_nome.TabIndex = 10072
        Me.Lbl_nome.Text = "Nome :"
        Me.Lbl_nome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.TxtDocumento)
        Me.Panel2.Controls.Add(Me.Lbl_Documento)
        Me.Panel2.Location = New System.Drawing.Point(131, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(223, 40)
        Me.Panel2.TabIndex = 10114
        '
        'Lbl_Documento
        '
        Me.Lbl_Documento.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Documento.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Documento.ForeColor = System.Drawing.Color.FromArgb(0, 64, 0)
        Me.Lbl_Documento.Location = New System.Drawing.Point(3, 6)
        Me.Lbl_Documento.Name = "Lbl_Documento"
        Me.Lbl_Documento.Size = New System.Drawing.Size(56, 26)
        Me.Lbl_Documento.TabIndex = 10072
        Me.Lbl_Documento.Text = "Doc.:"
        Me.Lbl_Documento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel18.Controls.Add(Me.BtnDeletar)
        Me.Panel18.Controls.Add(Me.BtnNovo)
        Me.Panel18.Controls.Add(Me.BtnEditar)
        Me.Panel18.Location = New System.Drawing.Point(644, 321)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(162, 51)
        Me.Panel18.TabIndex = 10130
        '
        'BtnDeletar
        '
        Me.BtnDeletar.BackColor = System.Drawing.Color.Transparent
        Me.BtnDeletar.Enabled = False
        Me.BtnDeletar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnDeletar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnDeletar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnDeletar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnDeletar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDeletar.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDeletar.Image = CType(resources.GetObject("BtnDeletar.Image"), System.Drawing.Image)
        Me.BtnDeletar.Location = New System.Drawing.Point(109, 5)
        Me.BtnDeletar.Name = "BtnDeletar"
        Me.BtnDeletar.Size = New System.Drawing.Size(48, 43)
        Me.BtnDeletar.TabIndex = 3
        Me.BtnDeletar.UseVisualStyleBackColor = False
        '
        'BtnNovo
        '
        Me.BtnNovo.BackColor = System.Drawing.Color.Transparent
        Me.BtnNovo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnNovo.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnNovo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnNovo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnNovo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNovo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNovo.Image = CType(resources.GetObject("BtnNovo.Image"), System.Drawing.Image)
        Me.BtnNovo.Location = New System.Drawing.Point(5, 5)
        Me.BtnNovo.Name = "BtnNovo"
        Me.BtnNovo.Size = New System.Drawing.Size(48, 43)
        Me.BtnNovo.TabIndex = 10039
        Me.BtnNovo.UseVisualStyleBackColor = False
        '
        'BtnEditar
        '
        Me.BtnEditar.BackColor = System.Drawing.Color.Transparent
        Me.BtnEditar.Enabled = False
        Me.BtnEditar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnEditar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnEditar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnEditar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnEditar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEditar.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEditar.Image = CType(resources.GetObject("BtnEditar.Image"), System.Drawing.Image)
        Me.BtnEditar.Location = New System.Drawing.Point(57, 5)
        Me.BtnEditar.Name = "BtnEditar"
        Me.BtnEditar.Size = New System.Drawing.Size(48, 43)
        Me.BtnEditar.TabIndex = 10034
        Me.BtnEditar.UseVisualStyleBackColor = False
        '
        'Panel19
        '
        Me.Panel19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel19.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel19.Controls.Add(Me.DgvClientes)
        Me.Panel19.Controls.Add(Me.PnlClienteAcceso)
        Me.Panel19.Controls.Add(Me.BtnRelatorioAssoc)
        Me.Panel19.Controls.Add(Me.Panel20)
        Me.Panel19.Controls.Add(Me.Panel_Buscar)
        Me.Panel19.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel19.Location = New System.Drawing.Point(57, 385)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(1093, 151)
        Me.Panel19.TabIndex = 10141
        '
        'DgvClientes
        '
        Me.DgvClientes.AccessibleDescription = ""
        Me.DgvClientes.AccessibleName = ""
        Me.DgvClientes.AllowDrop = True
        Me.DgvClientes.AllowUserToAddRows = False
        Me.DgvClientes.AllowUserToDeleteRows = False
        Me.DgvClientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvClientes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvClientes.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvClientes.BackgroundColor = System.Drawing.Color.White
        Me.DgvClientes.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DgvClientes.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DgvClientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvClientes.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DgvClientes.GridColor = System.Drawing.Color.Black
        Me.DgvClientes.Location = New System.Drawing.Point(3, 44)
        Me.DgvClientes.MultiSelect = False
        Me.DgvClientes.Name = "DgvClientes"
        Me.DgvClientes.ReadOnly = True
        Me.DgvClientes.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DgvClientes.RowHeadersVisible = False
        Me.DgvClientes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvClientes.Size = New System.Drawing.Size(1086, 100)
        Me.DgvClientes.TabIndex = 10132
        '
        'PnlClienteAcceso
        '
        Me.PnlClienteAcceso.BackColor = System.Drawing.Color.AliceBlue
        Me.PnlClienteAcceso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlClienteAcceso.Controls.Add(Me.ChkNaoPodeEntrar)
        Me.PnlClienteAcceso.Controls.Add(Me.ChkNaoPodeSair)
        Me.PnlClienteAcceso.Location = New System.Drawing.Point(587, 3)
        Me.PnlClienteAcceso.Name = "PnlClienteAcceso"
        Me.PnlClienteAcceso.Size = New System.Drawing.Size(385, 40)
        Me.PnlClienteAcceso.TabIndex = 10089
        Me.PnlClienteAcceso.Visible = False
        '
        'ChkNaoPodeEntrar
        '
        Me.ChkNaoPodeEntrar.AutoSize = True
        Me.ChkNaoPodeEntrar.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.ChkNaoPodeEntrar.ForeColor = System.Drawing.Color.FromArgb(64, 0, 0)
        Me.ChkNaoPodeEntrar.Location = New System.Drawing.Point(165, 7)
        Me.ChkNaoPodeEntrar.Name = "ChkNaoPodeEntrar"
        Me.ChkNaoPodeEntrar.Size = New System.Drawing.Size(139, 25)
        Me.ChkNaoPodeEntrar.TabIndex = 101585
        Me.ChkNaoPodeEntrar.Text = "Não pode entrar"
        Me.ChkNaoPodeEntrar.UseVisualStyleBackColor = True
        '
        'ChkNaoPodeSair
        '
        Me.ChkNaoPodeSair.AutoSize = True
        Me.ChkNaoPodeSair.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.ChkNaoPodeSair.ForeColor = System.Drawing.Color.Black
        Me.ChkNaoPodeSair.Location = New System.Drawing.Point(8, 7)
        Me.ChkNaoPodeSair.Name = "ChkNaoPodeSair"
        Me.ChkNaoPodeSair.Size = New System.Drawing.Size(123, 25)
        Me.ChkNaoPodeSair.TabIndex = 101584
        Me.ChkNaoPodeSair.Text = "Não pode sair"
        Me.ChkNaoPodeSair.UseVisualStyleBackColor = True
        '
        'BtnRelatorioAssoc
        '
        Me.BtnRelatorioAssoc.BackColor = System.Drawing.Color.Transparent
        Me.BtnRelatorioAssoc.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnRelatorioAssoc.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnRelatorioAssoc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnRelatorioAssoc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnRelatorioAssoc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRelatorioAssoc.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRelatorioAssoc.Image = CType(resources.GetObject("BtnRelatorioAssoc.Image"), System.Drawing.Image)
        Me.BtnRelatorioAssoc.Location = New System.Drawing.Point(533, 3)
        Me.BtnRelatorioAssoc.Name = "BtnRelatorioAssoc"
        Me.BtnRelatorioAssoc.Size = New System.Drawing.Size(48, 40)
        Me.BtnRelatorioAssoc.TabIndex = 10088
        Me.BtnRelatorioAssoc.UseVisualStyleBackColor = False
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.btn_todos)
        Me.Panel20.Controls.Add(Me.txtCount)
        Me.Panel20.Controls.Add(Me.Label15)
        Me.Panel20.Location = New System.Drawing.Point(293, 3)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(238, 40)
        Me.Panel20.TabIndex = 10087
        '
        'btn_todos
        '
        Me.btn_todos.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_todos.Location = New System.Drawing.Point(183, 7)
        Me.btn_todos.Name = "btn_todos"
        Me.btn_todos.Size = New System.Drawing.Size(50, 23)
        Me.btn_todos.TabIndex = 10083
        Me.btn_todos.Text = "Todos"
        Me.btn_todos.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label15.Location = New System.Drawing.Point(3, 7)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 24)
        Me.Label15.TabIndex = 10081
        Me.Label15.Text = "Registrado(s):"
        '
        'Panel_Buscar
        '
        Me.Panel_Buscar.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_Buscar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Buscar.Controls.Add(Me.txtSearch)
        Me.Panel_Buscar.Controls.Add(Me.Lbl_Buscar)
        Me.Panel_Buscar.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Buscar.Name = "Panel_Buscar"
        Me.Panel_Buscar.Size = New System.Drawing.Size(287, 40)
        Me.Panel_Buscar.TabIndex = 10086
        '
        'Lbl_Buscar
        '
        Me.Lbl_Buscar.AutoSize = True
        Me.Lbl_Buscar.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Buscar.Location = New System.Drawing.Point(2, 10)
        Me.Lbl_Buscar.Name = "Lbl_Buscar"
        Me.Lbl_Buscar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Buscar.Size = New System.Drawing.Size(106, 24)
        Me.Lbl_Buscar.TabIndex = 1
        Me.Lbl_Buscar.Text = "&Buscar       :"
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel21.Controls.Add(Me.Panel25)
        Me.Panel21.Controls.Add(Me.Panel24)
        Me.Panel21.Controls.Add(Me.Panel23)
        Me.Panel21.Location = New System.Drawing.Point(838, 109)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(312, 270)
        Me.Panel21.TabIndex = 10142
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel25.Controls.Add(Me.Panel27)
        Me.Panel25.Controls.Add(Me.Panel26)
        Me.Panel25.Controls.Add(Me.fr_email_msg)
        Me.Panel25.Location = New System.Drawing.Point(3, 85)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(302, 182)
        Me.Panel25.TabIndex = 10117
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel27.Controls.Add(Me.fr_enviando)
        Me.Panel27.Controls.Add(Me.Label17)
        Me.Panel27.Controls.Add(Me.Btn_EnviaEmail)
        Me.Panel27.Location = New System.Drawing.Point(3, 139)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(291, 37)
        Me.Panel27.TabIndex = 10117
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(0, 64, 0)
        Me.Label17.Location = New System.Drawing.Point(-3, 2)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 32)
        Me.Label17.TabIndex = 10072
        Me.Label17.Text = "Enviando:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_EnviaEmail
        '
        Me.Btn_EnviaEmail.BackColor = System.Drawing.Color.Transparent
        Me.Btn_EnviaEmail.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_EnviaEmail.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_EnviaEmail.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_EnviaEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_EnviaEmail.Image = CType(resources.GetObject("Btn_EnviaEmail.Image"), System.Drawing.Image)
        Me.Btn_EnviaEmail.Location = New System.Drawing.Point(242, 3)
        Me.Btn_EnviaEmail.Name = "Btn_EnviaEmail"
        Me.Btn_EnviaEmail.Size = New System.Drawing.Size(42, 29)
        Me.Btn_EnviaEmail.TabIndex = 122
        Me.Btn_EnviaEmail.UseVisualStyleBackColor = False
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel26.Controls.Add(Me.BtnArquivo)
        Me.Panel26.Controls.Add(Me.fr_email_arquivo)
        Me.Panel26.Controls.Add(Me.Label18)
        Me.Panel26.Location = New System.Drawing.Point(2, 3)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(293, 43)
        Me.Panel26.TabIndex = 10116
        '
        'BtnArquivo
        '
        Me.BtnArquivo.FlatAppearance.BorderColor = System.Drawing.Color.RoyalBlue
        Me.BtnArquivo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnArquivo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnArquivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnArquivo.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnArquivo.Image = CType(resources.GetObject("BtnArquivo.Image"), System.Drawing.Image)
        Me.BtnArquivo.Location = New System.Drawing.Point(243, 3)
        Me.BtnArquivo.Name = "BtnArquivo"
        Me.BtnArquivo.Size = New System.Drawing.Size(42, 33)
        Me.BtnArquivo.TabIndex = 131
        Me.BtnArquivo.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(0, 64, 0)
        Me.Label18.Location = New System.Drawing.Point(0, 2)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 32)
        Me.Label18.TabIndex = 10072
        Me.Label18.Text = "Arquivo  :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel24.Controls.Add(Me.fr_email_assunto)
        Me.Panel24.Controls.Add(Me.Label16)
        Me.Panel24.Location = New System.Drawing.Point(3, 45)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(302, 40)
        Me.Panel24.TabIndex = 10116
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(0, 64, 0)
        Me.Label16.Location = New System.Drawing.Point(0, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(115, 26)
        Me.Label16.TabIndex = 10072
        Me.Label16.Text = "Assunto  :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel23.Controls.Add(Me.fr_email_de)
        Me.Panel23.Controls.Add(Me.Label2)
        Me.Panel23.Location = New System.Drawing.Point(3, 5)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(302, 40)
        Me.Panel23.TabIndex = 10115
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(0, 64, 0)
        Me.Label2.Location = New System.Drawing.Point(-1, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 26)
        Me.Label2.TabIndex = 10072
        Me.Label2.Text = "De           :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel22.Controls.Add(Me.BtnConfiguracoes)
        Me.Panel22.Controls.Add(Me.PictureBox2)
        Me.Panel22.Controls.Add(Me.Lbl_encabe_enivio_de_email)
        Me.Panel22.Location = New System.Drawing.Point(838, 57)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(312, 50)
        Me.Panel22.TabIndex = 10143
        '
        'BtnConfiguracoes
        '
        Me.BtnConfiguracoes.BackColor = System.Drawing.Color.Navy
        Me.BtnConfiguracoes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnConfiguracoes.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnConfiguracoes.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.BtnConfiguracoes.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnConfiguracoes.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnConfiguracoes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnConfiguracoes.Font = New System.Drawing.Font("Franklin Gothic Heavy", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnConfiguracoes.ForeColor = System.Drawing.Color.White
        Me.BtnConfiguracoes.Location = New System.Drawing.Point(224, 2)
        Me.BtnConfiguracoes.Name = "BtnConfiguracoes"
        Me.BtnConfiguracoes.Size = New System.Drawing.Size(83, 43)
        Me.BtnConfiguracoes.TabIndex = 10138
        Me.BtnConfiguracoes.Text = "Config."
        Me.BtnConfiguracoes.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(2, 1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 42)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10092
        Me.PictureBox2.TabStop = False
        '
        'Lbl_encabe_enivio_de_email
        '
        Me.Lbl_encabe_enivio_de_email.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_encabe_enivio_de_email.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_encabe_enivio_de_email.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_encabe_enivio_de_email.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_encabe_enivio_de_email.ForeColor = System.Drawing.Color.White
        Me.Lbl_encabe_enivio_de_email.Location = New System.Drawing.Point(60, 2)
        Me.Lbl_encabe_enivio_de_email.Name = "Lbl_encabe_enivio_de_email"
        Me.Lbl_encabe_enivio_de_email.Size = New System.Drawing.Size(160, 43)
        Me.Lbl_encabe_enivio_de_email.TabIndex = 0
        Me.Lbl_encabe_enivio_de_email.Text = "Envio de E-mail"
        Me.Lbl_encabe_enivio_de_email.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel32.Controls.Add(Me.Label20)
        Me.Panel32.Location = New System.Drawing.Point(57, 540)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(1093, 25)
        Me.Panel32.TabIndex = 101575
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(6, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(1081, 14)
        Me.Label20.TabIndex = 0
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BtnManual
        '
        Me.BtnManual.BackColor = System.Drawing.Color.Transparent
        Me.BtnManual.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnManual.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.BtnManual.FlatAppearance.BorderSize = 0
        Me.BtnManual.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnManual.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnManual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnManual.ForeColor = System.Drawing.Color.Black
        Me.BtnManual.Image = CType(resources.GetObject("BtnManual.Image"), System.Drawing.Image)
        Me.BtnManual.Location = New System.Drawing.Point(7, 59)
        Me.BtnManual.Name = "BtnManual"
        Me.BtnManual.Size = New System.Drawing.Size(43, 35)
        Me.BtnManual.TabIndex = 101579
        Me.BtnManual.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip2.SetToolTip(Me.BtnManual, "Manual de usuário (ECPMCliente)")
        Me.BtnManual.UseVisualStyleBackColor = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(2, 4)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(52, 51)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 10138
        Me.PictureBox17.TabStop = False
        '
        'dgvDados
        '
        Me.dgvDados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDados.Location = New System.Drawing.Point(1194, 245)
        Me.dgvDados.Name = "dgvDados"
        Me.dgvDados.Size = New System.Drawing.Size(136, 138)
        Me.dgvDados.TabIndex = 101580
        Me.dgvDados.Visible = False
        '
        'FrmClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1152, 570)
        Me.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Controls.Add(Me.dgvDados)
        Me.Controls.Add(Me.BtnManual)
        Me.Controls.Add(Me.Panel32)
        Me.Controls.Add(Me.Panel18)
        Me.Controls.Add(Me.Panel22)
        Me.Controls.Add(Me.Panel21)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_documento)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.DgvCidade)
        Me.Controls.Add(Me.fr_nome_cli)
        Me.Controls.Add(Me.txtnomuf)
        Me.Controls.Add(Me.DgvUF)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ".:CLIENTES:."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.MTxtBx_Nivel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DgvUF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvCidade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel_documento.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel16.ResumeLayout(False)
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
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        CType(Me.DgvClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlClienteAcceso.ResumeLayout(False)
        Me.PnlClienteAcceso.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel_Buscar.ResumeLayout(False)
        Me.Panel_Buscar.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel32.ResumeLayout(False)
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
