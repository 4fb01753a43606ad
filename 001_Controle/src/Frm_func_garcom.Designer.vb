<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_func_garcom
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_func_garcom))
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Txt_Documento = New System.Windows.Forms.TextBox()
        Me.Txt_Nome = New System.Windows.Forms.TextBox()
        Me.Label_nome = New System.Windows.Forms.Label()
        Me.Txt_Apelido = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DTP_Data_Nasc = New System.Windows.Forms.DateTimePicker()
        Me.Lbl_Data_nasc = New System.Windows.Forms.Label()
        Me.Txt_Cep = New System.Windows.Forms.TextBox()
        Me.Lbl_Cep = New System.Windows.Forms.Label()
        Me.Lbl_Uf = New System.Windows.Forms.Label()
        Me.Cbo_UF = New System.Windows.Forms.ComboBox()
        Me.Cbo_Cidade = New System.Windows.Forms.ComboBox()
        Me.Lbl_Cidade = New System.Windows.Forms.Label()
        Me.Txt_Endereco = New System.Windows.Forms.TextBox()
        Me.Lbl_Endereco = New System.Windows.Forms.Label()
        Me.Txt_Numero = New System.Windows.Forms.TextBox()
        Me.Lbl_Numero = New System.Windows.Forms.Label()
        Me.Txt_Bairro = New System.Windows.Forms.TextBox()
        Me.Lbl_barrio = New System.Windows.Forms.Label()
        Me.Txt_complemento = New System.Windows.Forms.TextBox()
        Me.Lbl_Complemento = New System.Windows.Forms.Label()
        Me.Txt_email = New System.Windows.Forms.TextBox()
        Me.Lbl_email = New System.Windows.Forms.Label()
        Me.Txt_Telefone = New System.Windows.Forms.TextBox()
        Me.Lbl_Telefone = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Chk_WhatsApp = New System.Windows.Forms.CheckBox()
        Me.DTP_data_cadastrada = New System.Windows.Forms.DateTimePicker()
        Me.Lbl_data_cadastrada = New System.Windows.Forms.Label()
        Me.BtnDeletar = New System.Windows.Forms.Button()
        Me.BtnEditar = New System.Windows.Forms.Button()
        Me.BtnNovo = New System.Windows.Forms.Button()
        Me.txtCount = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Txt_Buscar = New System.Windows.Forms.TextBox()
        Me.Lbl_Buscar = New System.Windows.Forms.Label()
        Me.Dgv_Funcionarios = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Fr_cidade = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lbl_Garcom_senha = New System.Windows.Forms.Label()
        Me.Txt_fc_senha = New System.Windows.Forms.TextBox()
        Me.CMSMostraSenha = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MostrarSenhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Lbl_Documento = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel_titulo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Funcionarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.CMSMostraSenha.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(26, 489)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "GARÇÔM/BAR FUNCIONARIO"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(7, 55)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(40, 506)
        Me.Panel_titulo.TabIndex = 2
        '
        'Txt_Documento
        '
        Me.Txt_Documento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Documento.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Documento.Location = New System.Drawing.Point(136, 4)
        Me.Txt_Documento.Name = "Txt_Documento"
        Me.Txt_Documento.Size = New System.Drawing.Size(132, 29)
        Me.Txt_Documento.TabIndex = 0
        Me.Txt_Documento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Txt_Nome
        '
        Me.Txt_Nome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Nome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Nome.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Nome.Location = New System.Drawing.Point(90, 4)
        Me.Txt_Nome.Name = "Txt_Nome"
        Me.Txt_Nome.Size = New System.Drawing.Size(326, 29)
        Me.Txt_Nome.TabIndex = 1
        '
        'Label_nome
        '
        Me.Label_nome.AutoSize = True
        Me.Label_nome.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label_nome.Location = New System.Drawing.Point(6, 7)
        Me.Label_nome.Name = "Label_nome"
        Me.Label_nome.Size = New System.Drawing.Size(79, 24)
        Me.Label_nome.TabIndex = 1
        Me.Label_nome.Text = "&Nome   :"
        '
        'Txt_Apelido
        '
        Me.Txt_Apelido.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Apelido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Apelido.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Apelido.Location = New System.Drawing.Point(109, 4)
        Me.Txt_Apelido.Name = "Txt_Apelido"
        Me.Txt_Apelido.Size = New System.Drawing.Size(162, 29)
        Me.Txt_Apelido.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "&Apelido     :"
        '
        'DTP_Data_Nasc
        '
        Me.DTP_Data_Nasc.CustomFormat = "dd-MM-yyyy"
        Me.DTP_Data_Nasc.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.DTP_Data_Nasc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_Data_Nasc.Location = New System.Drawing.Point(136, 5)
        Me.DTP_Data_Nasc.Name = "DTP_Data_Nasc"
        Me.DTP_Data_Nasc.Size = New System.Drawing.Size(132, 29)
        Me.DTP_Data_Nasc.TabIndex = 3
        '
        'Lbl_Data_nasc
        '
        Me.Lbl_Data_nasc.AutoSize = True
        Me.Lbl_Data_nasc.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Data_nasc.Location = New System.Drawing.Point(4, 8)
        Me.Lbl_Data_nasc.Name = "Lbl_Data_nasc"
        Me.Lbl_Data_nasc.Size = New System.Drawing.Size(123, 24)
        Me.Lbl_Data_nasc.TabIndex = 1
        Me.Lbl_Data_nasc.Text = "&Data Nasc.    :"
        '
        'Txt_Cep
        '
        Me.Txt_Cep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Cep.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Cep.Location = New System.Drawing.Point(94, 4)
        Me.Txt_Cep.Name = "Txt_Cep"
        Me.Txt_Cep.Size = New System.Drawing.Size(178, 29)
        Me.Txt_Cep.TabIndex = 4
        Me.Txt_Cep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Cep
        '
        Me.Lbl_Cep.AutoSize = True
        Me.Lbl_Cep.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Cep.Location = New System.Drawing.Point(5, 7)
        Me.Lbl_Cep.Name = "Lbl_Cep"
        Me.Lbl_Cep.Size = New System.Drawing.Size(82, 24)
        Me.Lbl_Cep.TabIndex = 1
        Me.Lbl_Cep.Text = "&CEP       :"
        '
        'Lbl_Uf
        '
        Me.Lbl_Uf.AutoSize = True
        Me.Lbl_Uf.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Uf.Location = New System.Drawing.Point(3, 7)
        Me.Lbl_Uf.Name = "Lbl_Uf"
        Me.Lbl_Uf.Size = New System.Drawing.Size(56, 24)
        Me.Lbl_Uf.TabIndex = 1
        Me.Lbl_Uf.Text = "&UF    :"
        '
        'Cbo_UF
        '
        Me.Cbo_UF.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Cbo_UF.FormattingEnabled = True
        Me.Cbo_UF.Location = New System.Drawing.Point(61, 3)
        Me.Cbo_UF.Name = "Cbo_UF"
        Me.Cbo_UF.Size = New System.Drawing.Size(73, 32)
        Me.Cbo_UF.TabIndex = 5
        '
        'Cbo_Cidade
        '
        Me.Cbo_Cidade.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbo_Cidade.FormattingEnabled = True
        Me.Cbo_Cidade.Location = New System.Drawing.Point(111, 4)
        Me.Cbo_Cidade.Name = "Cbo_Cidade"
        Me.Cbo_Cidade.Size = New System.Drawing.Size(161, 28)
        Me.Cbo_Cidade.TabIndex = 6
        '
        'Lbl_Cidade
        '
        Me.Lbl_Cidade.AutoSize = True
        Me.Lbl_Cidade.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Cidade.Location = New System.Drawing.Point(4, 7)
        Me.Lbl_Cidade.Name = "Lbl_Cidade"
        Me.Lbl_Cidade.Size = New System.Drawing.Size(101, 24)
        Me.Lbl_Cidade.TabIndex = 1
        Me.Lbl_Cidade.Text = "&Cidade      :"
        '
        'Txt_Endereco
        '
        Me.Txt_Endereco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Endereco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Endereco.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Endereco.Location = New System.Drawing.Point(136, 5)
        Me.Txt_Endereco.Name = "Txt_Endereco"
        Me.Txt_Endereco.Size = New System.Drawing.Size(558, 29)
        Me.Txt_Endereco.TabIndex = 7
        '
        'Lbl_Endereco
        '
        Me.Lbl_Endereco.AutoSize = True
        Me.Lbl_Endereco.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Endereco.Location = New System.Drawing.Point(1, 7)
        Me.Lbl_Endereco.Name = "Lbl_Endereco"
        Me.Lbl_Endereco.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Endereco.Size = New System.Drawing.Size(125, 24)
        Me.Lbl_Endereco.TabIndex = 1
        Me.Lbl_Endereco.Text = "&Endereço       :"
        '
        'Txt_Numero
        '
        Me.Txt_Numero.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Numero.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Numero.Location = New System.Drawing.Point(109, 4)
        Me.Txt_Numero.Name = "Txt_Numero"
        Me.Txt_Numero.Size = New System.Drawing.Size(162, 29)
        Me.Txt_Numero.TabIndex = 8
        Me.Txt_Numero.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Numero
        '
        Me.Lbl_Numero.AutoSize = True
        Me.Lbl_Numero.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Numero.Location = New System.Drawing.Point(5, 5)
        Me.Lbl_Numero.Name = "Lbl_Numero"
        Me.Lbl_Numero.Size = New System.Drawing.Size(100, 24)
        Me.Lbl_Numero.TabIndex = 1
        Me.Lbl_Numero.Text = "&Número    :"
        '
        'Txt_Bairro
        '
        Me.Txt_Bairro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Bairro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Bairro.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Bairro.Location = New System.Drawing.Point(136, 4)
        Me.Txt_Bairro.Name = "Txt_Bairro"
        Me.Txt_Bairro.Size = New System.Drawing.Size(558, 29)
        Me.Txt_Bairro.TabIndex = 9
        '
        'Lbl_barrio
        '
        Me.Lbl_barrio.AutoSize = True
        Me.Lbl_barrio.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_barrio.Location = New System.Drawing.Point(1, 6)
        Me.Lbl_barrio.Name = "Lbl_barrio"
        Me.Lbl_barrio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_barrio.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_barrio.TabIndex = 1
        Me.Lbl_barrio.Text = "&Bairro            :"
        '
        'Txt_complemento
        '
        Me.Txt_complemento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_complemento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_complemento.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_complemento.Location = New System.Drawing.Point(109, 5)
        Me.Txt_complemento.Name = "Txt_complemento"
        Me.Txt_complemento.Size = New System.Drawing.Size(162, 29)
        Me.Txt_complemento.TabIndex = 10
        '
        'Lbl_Complemento
        '
        Me.Lbl_Complemento.AutoSize = True
        Me.Lbl_Complemento.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Complemento.Location = New System.Drawing.Point(5, 8)
        Me.Lbl_Complemento.Name = "Lbl_Complemento"
        Me.Lbl_Complemento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Complemento.Size = New System.Drawing.Size(98, 24)
        Me.Lbl_Complemento.TabIndex = 1
        Me.Lbl_Complemento.Text = "&Compl.     :"
        '
        'Txt_email
        '
        Me.Txt_email.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_email.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.Txt_email.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_email.Location = New System.Drawing.Point(136, 4)
        Me.Txt_email.Name = "Txt_email"
        Me.Txt_email.Size = New System.Drawing.Size(301, 29)
        Me.Txt_email.TabIndex = 11
        '
        'Lbl_email
        '
        Me.Lbl_email.AutoSize = True
        Me.Lbl_email.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_email.Location = New System.Drawing.Point(1, 7)
        Me.Lbl_email.Name = "Lbl_email"
        Me.Lbl_email.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_email.Size = New System.Drawing.Size(122, 24)
        Me.Lbl_email.TabIndex = 1
        Me.Lbl_email.Text = "&E-mail           :"
        '
        'Txt_Telefone
        '
        Me.Txt_Telefone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Telefone.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Telefone.Location = New System.Drawing.Point(82, 6)
        Me.Txt_Telefone.Name = "Txt_Telefone"
        Me.Txt_Telefone.Size = New System.Drawing.Size(129, 29)
        Me.Txt_Telefone.TabIndex = 12
        '
        'Lbl_Telefone
        '
        Me.Lbl_Telefone.AutoSize = True
        Me.Lbl_Telefone.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Telefone.Location = New System.Drawing.Point(6, 8)
        Me.Lbl_Telefone.Name = "Lbl_Telefone"
        Me.Lbl_Telefone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Telefone.Size = New System.Drawing.Size(70, 24)
        Me.Lbl_Telefone.TabIndex = 1
        Me.Lbl_Telefone.Text = "&Fone   :"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(235, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(37, 35)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10047
        Me.PictureBox1.TabStop = False
        '
        'Chk_WhatsApp
        '
        Me.Chk_WhatsApp.AutoSize = True
        Me.Chk_WhatsApp.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Chk_WhatsApp.Location = New System.Drawing.Point(217, 13)
        Me.Chk_WhatsApp.Name = "Chk_WhatsApp"
        Me.Chk_WhatsApp.Size = New System.Drawing.Size(15, 14)
        Me.Chk_WhatsApp.TabIndex = 13
        Me.Chk_WhatsApp.UseVisualStyleBackColor = True
        '
        'DTP_data_cadastrada
        '
        Me.DTP_data_cadastrada.CustomFormat = "dd-MM-yyyy"
        Me.DTP_data_cadastrada.Enabled = False
        Me.DTP_data_cadastrada.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.DTP_data_cadastrada.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTP_data_cadastrada.Location = New System.Drawing.Point(136, 4)
        Me.DTP_data_cadastrada.Name = "DTP_data_cadastrada"
        Me.DTP_data_cadastrada.Size = New System.Drawing.Size(132, 29)
        Me.DTP_data_cadastrada.TabIndex = 15
        '
        'Lbl_data_cadastrada
        '
        Me.Lbl_data_cadastrada.AutoSize = True
        Me.Lbl_data_cadastrada.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_data_cadastrada.Location = New System.Drawing.Point(0, 7)
        Me.Lbl_data_cadastrada.Name = "Lbl_data_cadastrada"
        Me.Lbl_data_cadastrada.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_data_cadastrada.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_data_cadastrada.TabIndex = 1
        Me.Lbl_data_cadastrada.Text = "&Dt. Cadast.    :"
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
        Me.BtnDeletar.Location = New System.Drawing.Point(102, 2)
        Me.BtnDeletar.Name = "BtnDeletar"
        Me.BtnDeletar.Size = New System.Drawing.Size(48, 43)
        Me.BtnDeletar.TabIndex = 17
        Me.BtnDeletar.UseVisualStyleBackColor = False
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
        Me.BtnEditar.Location = New System.Drawing.Point(52, 2)
        Me.BtnEditar.Name = "BtnEditar"
        Me.BtnEditar.Size = New System.Drawing.Size(48, 43)
        Me.BtnEditar.TabIndex = 16
        Me.BtnEditar.UseVisualStyleBackColor = False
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
        Me.BtnNovo.Location = New System.Drawing.Point(2, 2)
        Me.BtnNovo.Name = "BtnNovo"
        Me.BtnNovo.Size = New System.Drawing.Size(48, 43)
        Me.BtnNovo.TabIndex = 18
        Me.BtnNovo.UseVisualStyleBackColor = False
        '
        'txtCount
        '
        Me.txtCount.AutoSize = True
        Me.txtCount.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtCount.ForeColor = System.Drawing.Color.Maroon
        Me.txtCount.Location = New System.Drawing.Point(132, 7)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(21, 24)
        Me.txtCount.TabIndex = 20
        Me.txtCount.Text = "0"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label104.Location = New System.Drawing.Point(4, 7)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(124, 24)
        Me.Label104.TabIndex = 10081
        Me.Label104.Text = "Registrado(s):"
        '
        'Txt_Buscar
        '
        Me.Txt_Buscar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Buscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txt_Buscar.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Buscar.Location = New System.Drawing.Point(133, 4)
        Me.Txt_Buscar.Name = "Txt_Buscar"
        Me.Txt_Buscar.Size = New System.Drawing.Size(127, 29)
        Me.Txt_Buscar.TabIndex = 19
        '
        'Lbl_Buscar
        '
        Me.Lbl_Buscar.AutoSize = True
        Me.Lbl_Buscar.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Buscar.Location = New System.Drawing.Point(-1, 6)
        Me.Lbl_Buscar.Name = "Lbl_Buscar"
        Me.Lbl_Buscar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Buscar.Size = New System.Drawing.Size(121, 24)
        Me.Lbl_Buscar.TabIndex = 1
        Me.Lbl_Buscar.Text = "&Buscar          :"
        '
        'Dgv_Funcionarios
        '
        Me.Dgv_Funcionarios.AllowUserToAddRows = False
        Me.Dgv_Funcionarios.AllowUserToDeleteRows = False
        Me.Dgv_Funcionarios.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_Funcionarios.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.Dgv_Funcionarios.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.Dgv_Funcionarios.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.Dgv_Funcionarios.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_Funcionarios.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_Funcionarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Funcionarios.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Dgv_Funcionarios.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Dgv_Funcionarios.GridColor = System.Drawing.Color.Black
        Me.Dgv_Funcionarios.Location = New System.Drawing.Point(3, 51)
        Me.Dgv_Funcionarios.Name = "Dgv_Funcionarios"
        Me.Dgv_Funcionarios.ReadOnly = True
        Me.Dgv_Funcionarios.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_Funcionarios.RowHeadersVisible = False
        Me.Dgv_Funcionarios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_Funcionarios.Size = New System.Drawing.Size(974, 202)
        Me.Dgv_Funcionarios.TabIndex = 21
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(140, 32)
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(139, 28)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TextBox2.Location = New System.Drawing.Point(135, 501)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(37, 29)
        Me.TextBox2.TabIndex = 10056
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Fr_cidade
        '
        Me.Fr_cidade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Fr_cidade.Enabled = False
        Me.Fr_cidade.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Fr_cidade.Location = New System.Drawing.Point(86, 501)
        Me.Fr_cidade.Name = "Fr_cidade"
        Me.Fr_cidade.Size = New System.Drawing.Size(43, 29)
        Me.Fr_cidade.TabIndex = 10057
        Me.Fr_cidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(2, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(52, 51)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10058
        Me.PictureBox2.TabStop = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(209, 60)
        '
        'FechaToolStripMenuItem
        '
        Me.FechaToolStripMenuItem.Image = CType(resources.GetObject("FechaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FechaToolStripMenuItem.Name = "FechaToolStripMenuItem"
        Me.FechaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FechaToolStripMenuItem.Size = New System.Drawing.Size(208, 28)
        Me.FechaToolStripMenuItem.Text = "&Fechar"
        '
        'BloquearToolStripMenuItem
        '
        Me.BloquearToolStripMenuItem.Name = "BloquearToolStripMenuItem"
        Me.BloquearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BloquearToolStripMenuItem.Size = New System.Drawing.Size(208, 28)
        Me.BloquearToolStripMenuItem.Text = "&Bloquear"
        '
        'Lbl_Garcom_senha
        '
        Me.Lbl_Garcom_senha.AutoSize = True
        Me.Lbl_Garcom_senha.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Garcom_senha.Location = New System.Drawing.Point(4, 6)
        Me.Lbl_Garcom_senha.Name = "Lbl_Garcom_senha"
        Me.Lbl_Garcom_senha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl_Garcom_senha.Size = New System.Drawing.Size(81, 24)
        Me.Lbl_Garcom_senha.TabIndex = 1
        Me.Lbl_Garcom_senha.Text = "&Senha   :"
        '
        'Txt_fc_senha
        '
        Me.Txt_fc_senha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_fc_senha.ContextMenuStrip = Me.CMSMostraSenha
        Me.Txt_fc_senha.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_fc_senha.Location = New System.Drawing.Point(84, 4)
        Me.Txt_fc_senha.MaxLength = 8
        Me.Txt_fc_senha.Name = "Txt_fc_senha"
        Me.Txt_fc_senha.Size = New System.Drawing.Size(162, 29)
        Me.Txt_fc_senha.TabIndex = 14
        Me.Txt_fc_senha.UseSystemPasswordChar = True
        '
        'CMSMostraSenha
        '
        Me.CMSMostraSenha.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.CMSMostraSenha.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MostrarSenhaToolStripMenuItem})
        Me.CMSMostraSenha.Name = "CMSMostraSenha"
        Me.CMSMostraSenha.Size = New System.Drawing.Size(197, 32)
        '
        'MostrarSenhaToolStripMenuItem
        '
        Me.MostrarSenhaToolStripMenuItem.Image = CType(resources.GetObject("MostrarSenhaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MostrarSenhaToolStripMenuItem.Name = "MostrarSenhaToolStripMenuItem"
        Me.MostrarSenhaToolStripMenuItem.Size = New System.Drawing.Size(196, 28)
        Me.MostrarSenhaToolStripMenuItem.Text = "Mostrar senha"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Lbl_Documento)
        Me.Panel2.Controls.Add(Me.Txt_Documento)
        Me.Panel2.Location = New System.Drawing.Point(58, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(277, 40)
        Me.Panel2.TabIndex = 10115
        '
        'Lbl_Documento
        '
        Me.Lbl_Documento.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Documento.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Documento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Lbl_Documento.Location = New System.Drawing.Point(5, 6)
        Me.Lbl_Documento.Name = "Lbl_Documento"
        Me.Lbl_Documento.Size = New System.Drawing.Size(129, 26)
        Me.Lbl_Documento.TabIndex = 10072
        Me.Lbl_Documento.Text = "Documento   :"
        Me.Lbl_Documento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Txt_Nome)
        Me.Panel1.Controls.Add(Me.Label_nome)
        Me.Panel1.Location = New System.Drawing.Point(337, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(423, 40)
        Me.Panel1.TabIndex = 10116
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Txt_Apelido)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Location = New System.Drawing.Point(762, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(279, 40)
        Me.Panel3.TabIndex = 10117
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.DTP_Data_Nasc)
        Me.Panel4.Controls.Add(Me.Lbl_Data_nasc)
        Me.Panel4.Location = New System.Drawing.Point(58, 44)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(277, 40)
        Me.Panel4.TabIndex = 10118
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Txt_Cep)
        Me.Panel5.Controls.Add(Me.Lbl_Cep)
        Me.Panel5.Location = New System.Drawing.Point(337, 44)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(279, 40)
        Me.Panel5.TabIndex = 10119
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.Cbo_UF)
        Me.Panel6.Controls.Add(Me.Lbl_Uf)
        Me.Panel6.Location = New System.Drawing.Point(618, 44)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(142, 40)
        Me.Panel6.TabIndex = 10120
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.Cbo_Cidade)
        Me.Panel7.Controls.Add(Me.Lbl_Cidade)
        Me.Panel7.Location = New System.Drawing.Point(762, 44)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(279, 40)
        Me.Panel7.TabIndex = 10121
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.Txt_Endereco)
        Me.Panel8.Controls.Add(Me.Lbl_Endereco)
        Me.Panel8.Location = New System.Drawing.Point(58, 87)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(702, 40)
        Me.Panel8.TabIndex = 10122
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.Txt_Numero)
        Me.Panel9.Controls.Add(Me.Lbl_Numero)
        Me.Panel9.Location = New System.Drawing.Point(762, 87)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(279, 40)
        Me.Panel9.TabIndex = 10123
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.Txt_Bairro)
        Me.Panel10.Controls.Add(Me.Lbl_barrio)
        Me.Panel10.Location = New System.Drawing.Point(58, 130)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(702, 40)
        Me.Panel10.TabIndex = 10124
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.Txt_complemento)
        Me.Panel11.Controls.Add(Me.Lbl_Complemento)
        Me.Panel11.Location = New System.Drawing.Point(762, 130)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(279, 40)
        Me.Panel11.TabIndex = 10125
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel12.Controls.Add(Me.Txt_email)
        Me.Panel12.Controls.Add(Me.Lbl_email)
        Me.Panel12.Location = New System.Drawing.Point(58, 172)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(445, 40)
        Me.Panel12.TabIndex = 10126
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel13.Controls.Add(Me.PictureBox1)
        Me.Panel13.Controls.Add(Me.Chk_WhatsApp)
        Me.Panel13.Controls.Add(Me.Lbl_Telefone)
        Me.Panel13.Controls.Add(Me.Txt_Telefone)
        Me.Panel13.Location = New System.Drawing.Point(506, 172)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(279, 40)
        Me.Panel13.TabIndex = 10127
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Controls.Add(Me.Txt_fc_senha)
        Me.Panel14.Controls.Add(Me.Lbl_Garcom_senha)
        Me.Panel14.Location = New System.Drawing.Point(787, 172)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(254, 40)
        Me.Panel14.TabIndex = 10128
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel15.Controls.Add(Me.BtnEditar)
        Me.Panel15.Controls.Add(Me.BtnNovo)
        Me.Panel15.Controls.Add(Me.BtnDeletar)
        Me.Panel15.Location = New System.Drawing.Point(885, 214)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(156, 50)
        Me.Panel15.TabIndex = 10129
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel16.Controls.Add(Me.DTP_data_cadastrada)
        Me.Panel16.Controls.Add(Me.Lbl_data_cadastrada)
        Me.Panel16.Location = New System.Drawing.Point(58, 214)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(277, 40)
        Me.Panel16.TabIndex = 10130
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel17.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel17.Controls.Add(Me.Panel19)
        Me.Panel17.Controls.Add(Me.Panel18)
        Me.Panel17.Controls.Add(Me.Dgv_Funcionarios)
        Me.Panel17.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel17.Location = New System.Drawing.Point(57, 268)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(984, 262)
        Me.Panel17.TabIndex = 10131
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel19.Controls.Add(Me.Label104)
        Me.Panel19.Controls.Add(Me.txtCount)
        Me.Panel19.Location = New System.Drawing.Point(277, 5)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(699, 40)
        Me.Panel19.TabIndex = 10132
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel18.Controls.Add(Me.Txt_Buscar)
        Me.Panel18.Controls.Add(Me.Lbl_Buscar)
        Me.Panel18.Location = New System.Drawing.Point(2, 5)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(269, 40)
        Me.Panel18.TabIndex = 10131
        '
        'Panel20
        '
        Me.Panel20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel20.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.Label15)
        Me.Panel20.Location = New System.Drawing.Point(57, 536)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(984, 25)
        Me.Panel20.TabIndex = 101576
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
        'Frm_func_garcom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1043, 566)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Fr_cidade)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_func_garcom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel_titulo.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Funcionarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.CMSMostraSenha.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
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
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_Tititulo As System.Windows.Forms.Label
    Friend WithEvents Panel_titulo As System.Windows.Forms.Panel
    Friend WithEvents Txt_Documento As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Nome As System.Windows.Forms.TextBox
    Friend WithEvents Label_nome As System.Windows.Forms.Label
    Friend WithEvents Txt_Apelido As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Data_nasc As System.Windows.Forms.Label
    Friend WithEvents DTP_Data_Nasc As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Cep As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Cep As System.Windows.Forms.Label
    Friend WithEvents Lbl_Uf As System.Windows.Forms.Label
    Friend WithEvents Cbo_UF As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cidade As System.Windows.Forms.Label
    Friend WithEvents Cbo_Cidade As System.Windows.Forms.ComboBox
    Friend WithEvents Txt_Endereco As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Endereco As System.Windows.Forms.Label
    Friend WithEvents Txt_Numero As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Numero As System.Windows.Forms.Label
    Friend WithEvents Txt_Bairro As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_barrio As System.Windows.Forms.Label
    Friend WithEvents Txt_complemento As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Complemento As System.Windows.Forms.Label
    Friend WithEvents Txt_email As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_email As System.Windows.Forms.Label
    Friend WithEvents Txt_Telefone As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Telefone As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Chk_WhatsApp As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_data_cadastrada As System.Windows.Forms.Label
    Friend WithEvents DTP_data_cadastrada As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnDeletar As System.Windows.Forms.Button
    Friend WithEvents BtnEditar As System.Windows.Forms.Button
    Friend WithEvents BtnNovo As System.Windows.Forms.Button
    Friend WithEvents Dgv_Funcionarios As System.Windows.Forms.DataGridView
    Friend WithEvents Lbl_Buscar As System.Windows.Forms.Label
    Friend WithEvents Txt_Buscar As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Fr_cidade As System.Windows.Forms.TextBox
    Friend WithEvents txtCount As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeletarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloquearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lbl_Garcom_senha As System.Windows.Forms.Label
    Friend WithEvents Txt_fc_senha As System.Windows.Forms.TextBox
    Friend WithEvents CMSMostraSenha As ContextMenuStrip
    Friend WithEvents MostrarSenhaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Lbl_Documento As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Panel19 As Panel
    Friend WithEvents Panel20 As Panel
    Friend WithEvents Label15 As Label
End Class
