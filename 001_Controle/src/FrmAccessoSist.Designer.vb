<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAccessoSist
    Inherits System.Windows.Forms.Form

    'Inheritance Form overrides dispose to clean up the component list.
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

    'Required by the Inheritance Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Inheritance Form Designer
    'It can be modified using the Inheritance Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAccessoSist))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Erroriconos = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ttmensagen = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.BtnEntrar = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Btn_Cor = New System.Windows.Forms.Button()
        Me.Version = New System.Windows.Forms.Label()
        Me.Copyright = New System.Windows.Forms.Label()
        Me.Fr_senha_2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DTP_Data_Atual = New System.Windows.Forms.DateTimePicker()
        Me.Lbl_ti = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CboUsuarios = New System.Windows.Forms.ComboBox()
        Me.Lbl_Encabe_cliente = New System.Windows.Forms.Label()
        Me.LblDataHora = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SERVIDORToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LICENCAMANUALToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblValidacaoLicenca = New System.Windows.Forms.Label()
        Me.PanelBloqueio = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ProgressBarAtualizacao = New System.Windows.Forms.ProgressBar()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.AtualizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblTipoComputador = New System.Windows.Forms.Label()
        Me.BtnManual = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.Erroriconos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.PanelBloqueio.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 60
        '
        'Erroriconos
        '
        Me.Erroriconos.ContainerControl = Me
        '
        'ttmensagen
        '
        Me.ttmensagen.IsBalloon = True
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.BackColor = System.Drawing.Color.Transparent
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.BtnClose.FlatAppearance.BorderSize = 0
        Me.BtnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BtnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClose.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClose.ForeColor = System.Drawing.Color.Red
        Me.BtnClose.Image = CType(resources.GetObject("BtnClose.Image"), System.Drawing.Image)
        Me.BtnClose.Location = New System.Drawing.Point(441, 148)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(44, 44)
        Me.BtnClose.TabIndex = 3
        Me.ttmensagen.SetToolTip(Me.BtnClose, "Sair")
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'BtnEntrar
        '
        Me.BtnEntrar.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BtnEntrar.BackColor = System.Drawing.Color.Transparent
        Me.BtnEntrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnEntrar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnEntrar.FlatAppearance.BorderSize = 0
        Me.BtnEntrar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.BtnEntrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEntrar.Font = New System.Drawing.Font("Georgia", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEntrar.Image = CType(resources.GetObject("BtnEntrar.Image"), System.Drawing.Image)
        Me.BtnEntrar.Location = New System.Drawing.Point(327, 151)
        Me.BtnEntrar.Name = "BtnEntrar"
        Me.BtnEntrar.Size = New System.Drawing.Size(111, 38)
        Me.BtnEntrar.TabIndex = 2
        Me.ttmensagen.SetToolTip(Me.BtnEntrar, "Entrar")
        Me.BtnEntrar.UseVisualStyleBackColor = False
        '
        'Timer2
        '
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Impact", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.Location = New System.Drawing.Point(428, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(490, 77)
        Me.Label3.TabIndex = 10037
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Cor
        '
        Me.Btn_Cor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Cor.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Cor.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Cor.FlatAppearance.BorderSize = 0
        Me.Btn_Cor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Cor.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Cor.ForeColor = System.Drawing.Color.Black
        Me.Btn_Cor.Image = CType(resources.GetObject("Btn_Cor.Image"), System.Drawing.Image)
        Me.Btn_Cor.Location = New System.Drawing.Point(1129, 728)
        Me.Btn_Cor.Name = "Btn_Cor"
        Me.Btn_Cor.Size = New System.Drawing.Size(145, 35)
        Me.Btn_Cor.TabIndex = 10055
        Me.Btn_Cor.Text = "Alterar fundo"
        Me.Btn_Cor.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_Cor.UseVisualStyleBackColor = False
        '
        'Version
        '
        Me.Version.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Version.BackColor = System.Drawing.Color.Transparent
        Me.Version.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Version.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Version.Location = New System.Drawing.Point(513, 556)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(289, 31)
        Me.Version.TabIndex = 10053
        Me.Version.Text = "Versão {0}"
        Me.Version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Copyright
        '
        Me.Copyright.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Copyright.BackColor = System.Drawing.Color.Transparent
        Me.Copyright.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copyright.ForeColor = System.Drawing.Color.Green
        Me.Copyright.Location = New System.Drawing.Point(513, 593)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(289, 34)
        Me.Copyright.TabIndex = 10054
        Me.Copyright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Fr_senha_2
        '
        Me.Fr_senha_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Fr_senha_2.BackColor = System.Drawing.Color.White
        Me.Fr_senha_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Fr_senha_2.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fr_senha_2.ForeColor = System.Drawing.Color.Black
        Me.Fr_senha_2.Location = New System.Drawing.Point(167, 151)
        Me.Fr_senha_2.Name = "Fr_senha_2"
        Me.Fr_senha_2.Size = New System.Drawing.Size(156, 38)
        Me.Fr_senha_2.TabIndex = 1
        Me.Fr_senha_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Fr_senha_2.UseSystemPasswordChar = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(161, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 34)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "&Senha"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(161, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 34)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "&Usuário"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(22, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(136, 164)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10071
        Me.PictureBox1.TabStop = False
        '
        'DTP_Data_Atual
        '
        Me.DTP_Data_Atual.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.DTP_Data_Atual.CustomFormat = "dd-MM-yyyy  - HH:mm"
        Me.DTP_Data_Atual.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.DTP_Data_Atual.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Data_Atual.Location = New System.Drawing.Point(12, 754)
        Me.DTP_Data_Atual.Name = "DTP_Data_Atual"
        Me.DTP_Data_Atual.Size = New System.Drawing.Size(188, 26)
        Me.DTP_Data_Atual.TabIndex = 10056
        Me.DTP_Data_Atual.Visible = False
        '
        'Lbl_ti
        '
        Me.Lbl_ti.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_ti.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ti.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_ti.Location = New System.Drawing.Point(21, 197)
        Me.Lbl_ti.Name = "Lbl_ti"
        Me.Lbl_ti.Size = New System.Drawing.Size(457, 25)
        Me.Lbl_ti.TabIndex = 0
        Me.Lbl_ti.Text = "Por favor digite seu Usuário e Senha para acessar o sistema"
        Me.Lbl_ti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BackgroundImage = CType(resources.GetObject("Panel4.BackgroundImage"), System.Drawing.Image)
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.Controls.Add(Me.CboUsuarios)
        Me.Panel4.Controls.Add(Me.BtnEntrar)
        Me.Panel4.Controls.Add(Me.Lbl_ti)
        Me.Panel4.Controls.Add(Me.PictureBox1)
        Me.Panel4.Controls.Add(Me.Lbl_Encabe_cliente)
        Me.Panel4.Controls.Add(Me.BtnClose)
        Me.Panel4.Controls.Add(Me.Fr_senha_2)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Location = New System.Drawing.Point(426, 190)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(490, 240)
        Me.Panel4.TabIndex = 10089
        '
        'CboUsuarios
        '
        Me.CboUsuarios.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboUsuarios.FormattingEnabled = True
        Me.CboUsuarios.Location = New System.Drawing.Point(167, 84)
        Me.CboUsuarios.Name = "CboUsuarios"
        Me.CboUsuarios.Size = New System.Drawing.Size(156, 38)
        Me.CboUsuarios.TabIndex = 0
        '
        'Lbl_Encabe_cliente
        '
        Me.Lbl_Encabe_cliente.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Lbl_Encabe_cliente.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Encabe_cliente.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Encabe_cliente.ForeColor = System.Drawing.Color.White
        Me.Lbl_Encabe_cliente.Location = New System.Drawing.Point(154, 14)
        Me.Lbl_Encabe_cliente.Name = "Lbl_Encabe_cliente"
        Me.Lbl_Encabe_cliente.Size = New System.Drawing.Size(248, 35)
        Me.Lbl_Encabe_cliente.TabIndex = 10072
        Me.Lbl_Encabe_cliente.Text = "ACESSO AO SISTEMA"
        Me.Lbl_Encabe_cliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblDataHora
        '
        Me.LblDataHora.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblDataHora.BackColor = System.Drawing.Color.Transparent
        Me.LblDataHora.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDataHora.ForeColor = System.Drawing.Color.Silver
        Me.LblDataHora.Location = New System.Drawing.Point(429, 442)
        Me.LblDataHora.Name = "LblDataHora"
        Me.LblDataHora.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblDataHora.Size = New System.Drawing.Size(489, 45)
        Me.LblDataHora.TabIndex = 10137
        Me.LblDataHora.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SERVIDORToolStripMenuItem, Me.LICENCAMANUALToolStripMenuItem, Me.DesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1284, 24)
        Me.MenuStrip1.TabIndex = 10092
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'SERVIDORToolStripMenuItem
        '
        Me.SERVIDORToolStripMenuItem.Name = "SERVIDORToolStripMenuItem"
        Me.SERVIDORToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.SERVIDORToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.SERVIDORToolStripMenuItem.Text = "SERVIDOR"
        '
        'LICENCAMANUALToolStripMenuItem
        '
        Me.LICENCAMANUALToolStripMenuItem.Name = "LICENCAMANUALToolStripMenuItem"
        Me.LICENCAMANUALToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LICENCAMANUALToolStripMenuItem.Size = New System.Drawing.Size(120, 20)
        Me.LICENCAMANUALToolStripMenuItem.Text = "LICENCA MANUAL"
        '
        'DesToolStripMenuItem
        '
        Me.DesToolStripMenuItem.Name = "DesToolStripMenuItem"
        Me.DesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DesToolStripMenuItem.Size = New System.Drawing.Size(91, 20)
        Me.DesToolStripMenuItem.Text = "Desconnectar"
        '
        'LblValidacaoLicenca
        '
        Me.LblValidacaoLicenca.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblValidacaoLicenca.BackColor = System.Drawing.Color.Transparent
        Me.LblValidacaoLicenca.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValidacaoLicenca.ForeColor = System.Drawing.Color.Goldenrod
        Me.LblValidacaoLicenca.Location = New System.Drawing.Point(518, 627)
        Me.LblValidacaoLicenca.Name = "LblValidacaoLicenca"
        Me.LblValidacaoLicenca.Size = New System.Drawing.Size(284, 24)
        Me.LblValidacaoLicenca.TabIndex = 10093
        Me.LblValidacaoLicenca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelBloqueio
        '
        Me.PanelBloqueio.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PanelBloqueio.BackColor = System.Drawing.Color.Transparent
        Me.PanelBloqueio.Controls.Add(Me.PictureBox2)
        Me.PanelBloqueio.Controls.Add(Me.Label8)
        Me.PanelBloqueio.Controls.Add(Me.Label5)
        Me.PanelBloqueio.Controls.Add(Me.PictureBox3)
        Me.PanelBloqueio.Controls.Add(Me.Label4)
        Me.PanelBloqueio.Controls.Add(Me.Label6)
        Me.PanelBloqueio.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelBloqueio.Location = New System.Drawing.Point(141, 133)
        Me.PanelBloqueio.Name = "PanelBloqueio"
        Me.PanelBloqueio.Size = New System.Drawing.Size(1050, 530)
        Me.PanelBloqueio.TabIndex = 10094
        Me.PanelBloqueio.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(169, 149)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(148, 157)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 84
        Me.PictureBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Demi", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label8.Location = New System.Drawing.Point(372, 383)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(269, 20)
        Me.Label8.TabIndex = 81
        Me.Label8.Text = "Direitos autorais  2017 DALNELIO SISTEMAS"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Demi", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(323, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(407, 216)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "Contatos: contato@empresa.example Telefone: +55 00 0000-0000."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(173, 6)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(678, 100)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 79
        Me.PictureBox3.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Demi", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(400, 318)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(235, 27)
        Me.Label4.TabIndex = 83
        Me.Label4.Text = "Horário de atendimento: "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Demi", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(399, 334)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(235, 32)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "de seg à sex (das 08:00 às 18:00)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Red
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(1237, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 40)
        Me.Button1.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.Button1, "Sair")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ProgressBarAtualizacao
        '
        Me.ProgressBarAtualizacao.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ProgressBarAtualizacao.Location = New System.Drawing.Point(578, 535)
        Me.ProgressBarAtualizacao.Name = "ProgressBarAtualizacao"
        Me.ProgressBarAtualizacao.Size = New System.Drawing.Size(181, 16)
        Me.ProgressBarAtualizacao.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBarAtualizacao.TabIndex = 10095
        Me.ProgressBarAtualizacao.Visible = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "EconomiC Poker Clube"
        Me.NotifyIcon1.Visible = True
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AtualizarToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1284, 24)
        Me.MenuStrip2.TabIndex = 10096
        Me.MenuStrip2.Text = "MenuStrip2"
        Me.MenuStrip2.Visible = False
        '
        'AtualizarToolStripMenuItem
        '
        Me.AtualizarToolStripMenuItem.Name = "AtualizarToolStripMenuItem"
        Me.AtualizarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.AtualizarToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.AtualizarToolStripMenuItem.Text = "Atualizar"
        '
        'lblTipoComputador
        '
        Me.lblTipoComputador.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblTipoComputador.BackColor = System.Drawing.Color.Transparent
        Me.lblTipoComputador.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoComputador.ForeColor = System.Drawing.Color.Black
        Me.lblTipoComputador.Location = New System.Drawing.Point(518, 666)
        Me.lblTipoComputador.Name = "lblTipoComputador"
        Me.lblTipoComputador.Size = New System.Drawing.Size(284, 24)
        Me.lblTipoComputador.TabIndex = 10097
        Me.lblTipoComputador.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnManual
        '
        Me.BtnManual.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.BtnManual.Location = New System.Drawing.Point(1083, 729)
        Me.BtnManual.Name = "BtnManual"
        Me.BtnManual.Size = New System.Drawing.Size(43, 35)
        Me.BtnManual.TabIndex = 101578
        Me.BtnManual.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.BtnManual, "Manual de usuário (ECPMLogin)")
        Me.BtnManual.UseVisualStyleBackColor = False
        '
        'FrmAccessoSist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1284, 772)
        Me.Controls.Add(Me.BtnManual)
        Me.Controls.Add(Me.LblDataHora)
        Me.Controls.Add(Me.lblTipoComputador)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LblValidacaoLicenca)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Btn_Cor)
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.Copyright)
        Me.Controls.Add(Me.DTP_Data_Atual)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ProgressBarAtualizacao)
        Me.Controls.Add(Me.PanelBloqueio)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip2
        Me.Name = "FrmAccessoSist"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Entrada do Sistema Controle"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Erroriconos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanelBloqueio.ResumeLayout(False)
        Me.PanelBloqueio.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Erroriconos As ErrorProvider
    Friend WithEvents ttmensagen As ToolTip
    Friend WithEvents Timer2 As Timer
    Friend WithEvents Label3 As Label
    Friend WithEvents Btn_Cor As Button
    Friend WithEvents Version As Label
    Friend WithEvents Copyright As Label
    Friend WithEvents Fr_senha_2 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents BtnClose As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents DTP_Data_Atual As DateTimePicker
    Friend WithEvents Lbl_ti As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SERVIDORToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LblValidacaoLicenca As Label
    Friend WithEvents PanelBloqueio As Panel
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents ProgressBarAtualizacao As ProgressBar
    Public WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents MenuStrip2 As MenuStrip
    Friend WithEvents AtualizarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblTipoComputador As Label
    Friend WithEvents LICENCAMANUALToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LblDataHora As Label
    Friend WithEvents Lbl_Encabe_cliente As Label
    Friend WithEvents BtnEntrar As Button
    Friend WithEvents CboUsuarios As ComboBox
    Friend WithEvents DesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BtnManual As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
