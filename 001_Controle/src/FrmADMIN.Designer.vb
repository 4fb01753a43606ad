<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmADMIN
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmADMIN))
        Me.TabControlADMIN = New System.Windows.Forms.TabControl()
        Me.TabPageConfigServer = New System.Windows.Forms.TabPage()
        Me.BtnTestarConexao = New System.Windows.Forms.Button()
        Me.chk_Manual = New System.Windows.Forms.CheckBox()
        Me.chk_nome = New System.Windows.Forms.CheckBox()
        Me.chk_ip = New System.Windows.Forms.CheckBox()
        Me.ChkDefinirComoServidor = New System.Windows.Forms.CheckBox()
        Me.btnSalvarConfigServidor = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtBancoDados = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtHost = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.txtPaginaMaps = New System.Windows.Forms.TextBox()
        Me.txtPaginaInicial = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BtnEntrar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSenhaLog = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCodEmp = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.SetErro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControlADMIN.SuspendLayout()
        Me.TabPageConfigServer.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SetErro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlADMIN
        '
        Me.TabControlADMIN.Controls.Add(Me.TabPageConfigServer)
        Me.TabControlADMIN.Controls.Add(Me.TabPage1)
        Me.TabControlADMIN.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 15.75!)
        Me.TabControlADMIN.Location = New System.Drawing.Point(6, 6)
        Me.TabControlADMIN.Name = "TabControlADMIN"
        Me.TabControlADMIN.SelectedIndex = 0
        Me.TabControlADMIN.Size = New System.Drawing.Size(652, 330)
        Me.TabControlADMIN.TabIndex = 74
        Me.TabControlADMIN.Visible = False
        '
        'TabPageConfigServer
        '
        Me.TabPageConfigServer.Controls.Add(Me.BtnTestarConexao)
        Me.TabPageConfigServer.Controls.Add(Me.chk_Manual)
        Me.TabPageConfigServer.Controls.Add(Me.chk_nome)
        Me.TabPageConfigServer.Controls.Add(Me.chk_ip)
        Me.TabPageConfigServer.Controls.Add(Me.ChkDefinirComoServidor)
        Me.TabPageConfigServer.Controls.Add(Me.btnSalvarConfigServidor)
        Me.TabPageConfigServer.Controls.Add(Me.PictureBox4)
        Me.TabPageConfigServer.Controls.Add(Me.PictureBox3)
        Me.TabPageConfigServer.Controls.Add(Me.PictureBox2)
        Me.TabPageConfigServer.Controls.Add(Me.txtBancoDados)
        Me.TabPageConfigServer.Controls.Add(Me.Label6)
        Me.TabPageConfigServer.Controls.Add(Me.txtSenha)
        Me.TabPageConfigServer.Controls.Add(Me.Label5)
        Me.TabPageConfigServer.Controls.Add(Me.txtUsuario)
        Me.TabPageConfigServer.Controls.Add(Me.Label4)
        Me.TabPageConfigServer.Controls.Add(Me.txtHost)
        Me.TabPageConfigServer.Controls.Add(Me.Label3)
        Me.TabPageConfigServer.Location = New System.Drawing.Point(4, 35)
        Me.TabPageConfigServer.Name = "TabPageConfigServer"
        Me.TabPageConfigServer.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageConfigServer.Size = New System.Drawing.Size(644, 291)
        Me.TabPageConfigServer.TabIndex = 0
        Me.TabPageConfigServer.Text = "Servidor"
        Me.TabPageConfigServer.UseVisualStyleBackColor = True
        '
        'BtnTestarConexao
        '
        Me.BtnTestarConexao.BackColor = System.Drawing.Color.White
        Me.BtnTestarConexao.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnTestarConexao.ForeColor = System.Drawing.Color.Black
        Me.BtnTestarConexao.Location = New System.Drawing.Point(412, 251)
        Me.BtnTestarConexao.Name = "BtnTestarConexao"
        Me.BtnTestarConexao.Size = New System.Drawing.Size(141, 33)
        Me.BtnTestarConexao.TabIndex = 76
        Me.BtnTestarConexao.Text = "Testar conexão"
        Me.BtnTestarConexao.UseVisualStyleBackColor = False
        '
        'chk_Manual
        '
        Me.chk_Manual.AutoSize = True
        Me.chk_Manual.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chk_Manual.Location = New System.Drawing.Point(522, 27)
        Me.chk_Manual.Name = "chk_Manual"
        Me.chk_Manual.Size = New System.Drawing.Size(91, 30)
        Me.chk_Manual.TabIndex = 15
        Me.chk_Manual.Text = "Manual"
        Me.chk_Manual.UseVisualStyleBackColor = True
        '
        'chk_nome
        '
        Me.chk_nome.AutoSize = True
        Me.chk_nome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chk_nome.Location = New System.Drawing.Point(439, 26)
        Me.chk_nome.Name = "chk_nome"
        Me.chk_nome.Size = New System.Drawing.Size(77, 30)
        Me.chk_nome.TabIndex = 14
        Me.chk_nome.Text = "Nome"
        Me.chk_nome.UseVisualStyleBackColor = True
        '
        'chk_ip
        '
        Me.chk_ip.AutoSize = True
        Me.chk_ip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chk_ip.Location = New System.Drawing.Point(390, 26)
        Me.chk_ip.Name = "chk_ip"
        Me.chk_ip.Size = New System.Drawing.Size(46, 30)
        Me.chk_ip.TabIndex = 13
        Me.chk_ip.Text = "IP"
        Me.chk_ip.UseVisualStyleBackColor = True
        '
        'ChkDefinirComoServidor
        '
        Me.ChkDefinirComoServidor.AutoSize = True
        Me.ChkDefinirComoServidor.ForeColor = System.Drawing.Color.Black
        Me.ChkDefinirComoServidor.Location = New System.Drawing.Point(17, 257)
        Me.ChkDefinirComoServidor.Name = "ChkDefinirComoServidor"
        Me.ChkDefinirComoServidor.Size = New System.Drawing.Size(206, 30)
        Me.ChkDefinirComoServidor.TabIndex = 12
        Me.ChkDefinirComoServidor.Text = "Definir Como Servidor "
        Me.ChkDefinirComoServidor.UseVisualStyleBackColor = True
        '
        'btnSalvarConfigServidor
        '
        Me.btnSalvarConfigServidor.BackColor = System.Drawing.Color.White
        Me.btnSalvarConfigServidor.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSalvarConfigServidor.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.btnSalvarConfigServidor.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnSalvarConfigServidor.ForeColor = System.Drawing.Color.Black
        Me.btnSalvarConfigServidor.Location = New System.Drawing.Point(559, 251)
        Me.btnSalvarConfigServidor.Name = "btnSalvarConfigServidor"
        Me.btnSalvarConfigServidor.Size = New System.Drawing.Size(79, 33)
        Me.btnSalvarConfigServidor.TabIndex = 11
        Me.btnSalvarConfigServidor.Text = "Gravar"
        Me.btnSalvarConfigServidor.UseVisualStyleBackColor = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(17, 175)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(64, 79)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 10
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(17, 87)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(64, 79)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 9
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(18, 13)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(63, 62)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 8
        Me.PictureBox2.TabStop = False
        '
        'txtBancoDados
        '
        Me.txtBancoDados.BackColor = System.Drawing.Color.Black
        Me.txtBancoDados.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBancoDados.ForeColor = System.Drawing.Color.White
        Me.txtBancoDados.Location = New System.Drawing.Point(221, 211)
        Me.txtBancoDados.Name = "txtBancoDados"
        Me.txtBancoDados.Size = New System.Drawing.Size(205, 29)
        Me.txtBancoDados.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(88, 182)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 58)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Caminho Banco Dados :"
        '
        'txtSenha
        '
        Me.txtSenha.BackColor = System.Drawing.Color.Black
        Me.txtSenha.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSenha.ForeColor = System.Drawing.Color.White
        Me.txtSenha.Location = New System.Drawing.Point(221, 133)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.Size = New System.Drawing.Size(205, 29)
        Me.txtSenha.TabIndex = 5
        Me.txtSenha.UseSystemPasswordChar = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(87, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 26)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Senha               :"
        '
        'txtUsuario
        '
        Me.txtUsuario.BackColor = System.Drawing.Color.Black
        Me.txtUsuario.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsuario.ForeColor = System.Drawing.Color.White
        Me.txtUsuario.Location = New System.Drawing.Point(221, 91)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(205, 29)
        Me.txtUsuario.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(85, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 26)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Usuarío             :"
        '
        'txtHost
        '
        Me.txtHost.BackColor = System.Drawing.Color.Black
        Me.txtHost.Enabled = False
        Me.txtHost.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHost.ForeColor = System.Drawing.Color.White
        Me.txtHost.Location = New System.Drawing.Point(221, 29)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(163, 29)
        Me.txtHost.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(87, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 26)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Nome                 :"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.PictureBox5)
        Me.TabPage1.Controls.Add(Me.txtPaginaMaps)
        Me.TabPage1.Controls.Add(Me.txtPaginaInicial)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 35)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(644, 291)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Página Web"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(73, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 26)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Página Maps  :"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(6, 15)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(64, 79)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 14
        Me.PictureBox5.TabStop = False
        '
        'txtPaginaMaps
        '
        Me.txtPaginaMaps.BackColor = System.Drawing.Color.Black
        Me.txtPaginaMaps.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaginaMaps.ForeColor = System.Drawing.Color.White
        Me.txtPaginaMaps.Location = New System.Drawing.Point(210, 61)
        Me.txtPaginaMaps.Name = "txtPaginaMaps"
        Me.txtPaginaMaps.Size = New System.Drawing.Size(205, 29)
        Me.txtPaginaMaps.TabIndex = 13
        '
        'txtPaginaInicial
        '
        Me.txtPaginaInicial.BackColor = System.Drawing.Color.Black
        Me.txtPaginaInicial.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaginaInicial.ForeColor = System.Drawing.Color.White
        Me.txtPaginaInicial.Location = New System.Drawing.Point(210, 19)
        Me.txtPaginaInicial.Name = "txtPaginaInicial"
        Me.txtPaginaInicial.Size = New System.Drawing.Size(205, 29)
        Me.txtPaginaInicial.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(74, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 26)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Página inicial   :"
        '
        'BtnEntrar
        '
        Me.BtnEntrar.BackColor = System.Drawing.Color.Black
        Me.BtnEntrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnEntrar.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.BtnEntrar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnEntrar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.BtnEntrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEntrar.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEntrar.ForeColor = System.Drawing.Color.Green
        Me.BtnEntrar.Location = New System.Drawing.Point(341, 98)
        Me.BtnEntrar.Name = "BtnEntrar"
        Me.BtnEntrar.Size = New System.Drawing.Size(47, 34)
        Me.BtnEntrar.TabIndex = 69
        Me.BtnEntrar.Text = "OK"
        Me.BtnEntrar.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(159, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 26)
        Me.Label2.TabIndex = 10073
        Me.Label2.Text = "Senha       :"
        '
        'txtSenhaLog
        '
        Me.txtSenhaLog.BackColor = System.Drawing.Color.Black
        Me.txtSenhaLog.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.txtSenhaLog.ForeColor = System.Drawing.Color.White
        Me.txtSenhaLog.Location = New System.Drawing.Point(281, 61)
        Me.txtSenhaLog.Name = "txtSenhaLog"
        Me.txtSenhaLog.Size = New System.Drawing.Size(107, 31)
        Me.txtSenhaLog.TabIndex = 1
        Me.txtSenhaLog.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSenhaLog.UseSystemPasswordChar = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtCodEmp)
        Me.Panel2.Controls.Add(Me.txtSenhaLog)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.BtnEntrar)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Location = New System.Drawing.Point(156, 103)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(416, 154)
        Me.Panel2.TabIndex = 73
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(158, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 26)
        Me.Label8.TabIndex = 10077
        Me.Label8.Text = "Empresa   :"
        '
        'txtCodEmp
        '
        Me.txtCodEmp.BackColor = System.Drawing.Color.Black
        Me.txtCodEmp.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!)
        Me.txtCodEmp.ForeColor = System.Drawing.Color.White
        Me.txtCodEmp.Location = New System.Drawing.Point(281, 23)
        Me.txtCodEmp.Name = "txtCodEmp"
        Me.txtCodEmp.Size = New System.Drawing.Size(107, 31)
        Me.txtCodEmp.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(136, 133)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10071
        Me.PictureBox1.TabStop = False
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.Transparent
        Me.btnFechar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnFechar.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnFechar.FlatAppearance.BorderSize = 0
        Me.btnFechar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.btnFechar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.btnFechar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFechar.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.ForeColor = System.Drawing.Color.Red
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.Location = New System.Drawing.Point(623, 9)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(29, 28)
        Me.btnFechar.TabIndex = 75
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'SetErro
        '
        Me.SetErro.ContainerControl = Me
        '
        'FrmADMIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Green
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(661, 340)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TabControlADMIN)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmADMIN"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabControlADMIN.ResumeLayout(False)
        Me.TabPageConfigServer.ResumeLayout(False)
        Me.TabPageConfigServer.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SetErro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControlADMIN As System.Windows.Forms.TabControl
    Friend WithEvents TabPageConfigServer As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBancoDados As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSalvarConfigServidor As System.Windows.Forms.Button
    Friend WithEvents BtnEntrar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSenhaLog As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents txtPaginaMaps As System.Windows.Forms.TextBox
    Friend WithEvents txtPaginaInicial As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkDefinirComoServidor As System.Windows.Forms.CheckBox
    Friend WithEvents txtCodEmp As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chk_ip As System.Windows.Forms.CheckBox
    Friend WithEvents chk_nome As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Manual As System.Windows.Forms.CheckBox
    Friend WithEvents SetErro As System.Windows.Forms.ErrorProvider
    Friend WithEvents BtnTestarConexao As Button
End Class
