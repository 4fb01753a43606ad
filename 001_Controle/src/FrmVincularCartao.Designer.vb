Partial Class FrmVincularCartao
    Inherits System.Windows.Forms.Form

    'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    'IT CAN BE MODIFIED USING THE WINDOWS FORM DESIGNER.  
    'DO NOT MODIFY IT USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVincularCartao))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditarCartãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Txt_Cliente = New System.Windows.Forms.ComboBox()
        Me.TxtCartao = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtCount1 = New System.Windows.Forms.Label()
        Me.DTP_Data_Assiado = New System.Windows.Forms.DateTimePicker()
        Me.Fr_cx_id_3 = New System.Windows.Forms.TextBox()
        Me.fr_cx_status_3 = New System.Windows.Forms.CheckBox()
        Me.fr_cx_data_3 = New System.Windows.Forms.DateTimePicker()
        Me.TxtCount = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_documento = New System.Windows.Forms.Panel()
        Me.Btn_ranking = New System.Windows.Forms.Button()
        Me.Btn_incluir_torneio = New System.Windows.Forms.Button()
        Me.Btn_Cliente = New System.Windows.Forms.Button()
        Me.Btn_Bar = New System.Windows.Forms.Button()
        Me.Btn_torneios = New System.Windows.Forms.Button()
        Me.Btn_Fichas = New System.Windows.Forms.Button()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.Btn_Cartaoes_abertos = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnNovo = New System.Windows.Forms.Button()
        Me.bt_excluir_3 = New System.Windows.Forms.Button()
        Me.bt_confirmar_3 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Lbl_Documento = New System.Windows.Forms.Label()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Lbl_encabe_caixa = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.DgvCaixa = New System.Windows.Forms.DataGridView()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.BtnRegistrar = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.BtnAtualizarCliente = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TxtBuscar = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PnlCaixa = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PnlVincularCartao = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DgvCartao = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel_documento.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.DgvCaixa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel20.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.PnlCaixa.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlVincularCartao.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvCartao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditarCartãoToolStripMenuItem, Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(170, 56)
        '
        'EditarCartãoToolStripMenuItem
        '
        Me.EditarCartãoToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditarCartãoToolStripMenuItem.Name = "EditarCartãoToolStripMenuItem"
        Me.EditarCartãoToolStripMenuItem.Size = New System.Drawing.Size(169, 26)
        Me.EditarCartãoToolStripMenuItem.Text = "Editar cartão"
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(169, 26)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'Txt_Cliente
        '
        Me.Txt_Cliente.AccessibleRole = System.Windows.Forms.AccessibleRole.ScrollBar
        Me.Txt_Cliente.AllowDrop = True
        Me.Txt_Cliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Txt_Cliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Txt_Cliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.Txt_Cliente.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Cliente.FormattingEnabled = True
        Me.Txt_Cliente.Items.AddRange(New Object() {""})
        Me.Txt_Cliente.Location = New System.Drawing.Point(78, 3)
        Me.Txt_Cliente.Name = "Txt_Cliente"
        Me.Txt_Cliente.Size = New System.Drawing.Size(418, 29)
        Me.Txt_Cliente.TabIndex = 2
        '
        'TxtCartao
        '
        Me.TxtCartao.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtCartao.Location = New System.Drawing.Point(78, 4)
        Me.TxtCartao.Name = "TxtCartao"
        Me.TxtCartao.Size = New System.Drawing.Size(210, 29)
        Me.TxtCartao.TabIndex = 1
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(163, 30)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(162, 26)
        Me.ToolStripMenuItem1.Text = "Deletar"
        '
        'txtCount1
        '
        Me.txtCount1.AutoSize = True
        Me.txtCount1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.txtCount1.ForeColor = System.Drawing.Color.Maroon
        Me.txtCount1.Location = New System.Drawing.Point(131, 7)
        Me.txtCount1.Name = "txtCount1"
        Me.txtCount1.Size = New System.Drawing.Size(21, 24)
        Me.txtCount1.TabIndex = 10082
        Me.txtCount1.Text = "0"
        '
        'DTP_Data_Assiado
        '
        Me.DTP_Data_Assiado.CustomFormat = "dd-MM-yyyy  - HH:mm"
        Me.DTP_Data_Assiado.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.DTP_Data_Assiado.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Data_Assiado.Location = New System.Drawing.Point(11, 258)
        Me.DTP_Data_Assiado.Name = "DTP_Data_Assiado"
        Me.DTP_Data_Assiado.Size = New System.Drawing.Size(188, 26)
        Me.DTP_Data_Assiado.TabIndex = 10085
        '
        'Fr_cx_id_3
        '
        Me.Fr_cx_id_3.Enabled = False
        Me.Fr_cx_id_3.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Fr_cx_id_3.Location = New System.Drawing.Point(82, 4)
        Me.Fr_cx_id_3.Name = "Fr_cx_id_3"
        Me.Fr_cx_id_3.Size = New System.Drawing.Size(63, 29)
        Me.Fr_cx_id_3.TabIndex = 308
        '
        'fr_cx_status_3
        '
        Me.fr_cx_status_3.AutoSize = True
        Me.fr_cx_status_3.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_cx_status_3.Location = New System.Drawing.Point(8, 46)
        Me.fr_cx_status_3.Name = "fr_cx_status_3"
        Me.fr_cx_status_3.Size = New System.Drawing.Size(15, 14)
        Me.fr_cx_status_3.TabIndex = 2
        Me.fr_cx_status_3.UseVisualStyleBackColor = True
        '
        'fr_cx_data_3
        '
        Me.fr_cx_data_3.CustomFormat = "dd-MM-yyyy"
        Me.fr_cx_data_3.Enabled = False
        Me.fr_cx_data_3.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_cx_data_3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fr_cx_data_3.Location = New System.Drawing.Point(151, 5)
        Me.fr_cx_data_3.Name = "fr_cx_data_3"
        Me.fr_cx_data_3.Size = New System.Drawing.Size(144, 29)
        Me.fr_cx_data_3.TabIndex = 1
        '
        'TxtCount
        '
        Me.TxtCount.AutoSize = True
        Me.TxtCount.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtCount.ForeColor = System.Drawing.Color.Maroon
        Me.TxtCount.Location = New System.Drawing.Point(416, 6)
        Me.TxtCount.Name = "TxtCount"
        Me.TxtCount.Size = New System.Drawing.Size(21, 24)
        Me.TxtCount.TabIndex = 10082
        Me.TxtCount.Text = "0"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(192, 56)
        '
        'FechaToolStripMenuItem
        '
        Me.FechaToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaToolStripMenuItem.Image = CType(resources.GetObject("FechaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FechaToolStripMenuItem.Name = "FechaToolStripMenuItem"
        Me.FechaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FechaToolStripMenuItem.Size = New System.Drawing.Size(191, 26)
        Me.FechaToolStripMenuItem.Text = "&Fechar"
        '
        'BloquearToolStripMenuItem
        '
        Me.BloquearToolStripMenuItem.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BloquearToolStripMenuItem.Name = "BloquearToolStripMenuItem"
        Me.BloquearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BloquearToolStripMenuItem.Size = New System.Drawing.Size(191, 26)
        Me.BloquearToolStripMenuItem.Text = "&Bloquear"
        '
        'Panel_documento
        '
        Me.Panel_documento.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_documento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_documento.Controls.Add(Me.Btn_ranking)
        Me.Panel_documento.Controls.Add(Me.Btn_incluir_torneio)
        Me.Panel_documento.Controls.Add(Me.Btn_Cliente)
        Me.Panel_documento.Controls.Add(Me.Btn_Bar)
        Me.Panel_documento.Controls.Add(Me.Btn_torneios)
        Me.Panel_documento.Controls.Add(Me.Btn_Fichas)
        Me.Panel_documento.Controls.Add(Me.Btn_atualizar)
        Me.Panel_documento.Controls.Add(Me.Btn_Cartaoes_abertos)
        Me.Panel_documento.Location = New System.Drawing.Point(308, 6)
        Me.Panel_documento.Name = "Panel_documento"
        Me.Panel_documento.Size = New System.Drawing.Size(414, 51)
        Me.Panel_documento.TabIndex = 10181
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
        Me.Btn_ranking.Location = New System.Drawing.Point(104, 3)
        Me.Btn_ranking.Name = "Btn_ranking"
        Me.Btn_ranking.Size = New System.Drawing.Size(48, 43)
        Me.Btn_ranking.TabIndex = 10181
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
        Me.Btn_incluir_torneio.Location = New System.Drawing.Point(206, 3)
        Me.Btn_incluir_torneio.Name = "Btn_incluir_torneio"
        Me.Btn_incluir_torneio.Size = New System.Drawing.Size(48, 43)
        Me.Btn_incluir_torneio.TabIndex = 10180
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
        Me.Btn_Cliente.Location = New System.Drawing.Point(53, 3)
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
        Me.Btn_Bar.Location = New System.Drawing.Point(155, 3)
        Me.Btn_Bar.Name = "Btn_Bar"
        Me.Btn_Bar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Bar.TabIndex = 10133
        Me.Btn_Bar.UseVisualStyleBackColor = True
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
        Me.Btn_torneios.Location = New System.Drawing.Point(257, 3)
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
        Me.Btn_Fichas.Location = New System.Drawing.Point(309, 3)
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
        Me.Btn_atualizar.Location = New System.Drawing.Point(3, 3)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_atualizar.TabIndex = 10179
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
        Me.Btn_Cartaoes_abertos.Location = New System.Drawing.Point(360, 3)
        Me.Btn_Cartaoes_abertos.Name = "Btn_Cartaoes_abertos"
        Me.Btn_Cartaoes_abertos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cartaoes_abertos.TabIndex = 10136
        Me.Btn_Cartaoes_abertos.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.BtnNovo)
        Me.Panel2.Controls.Add(Me.bt_excluir_3)
        Me.Panel2.Controls.Add(Me.fr_cx_status_3)
        Me.Panel2.Controls.Add(Me.bt_confirmar_3)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(61, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(312, 94)
        Me.Panel2.TabIndex = 10182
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
        Me.BtnNovo.Location = New System.Drawing.Point(153, 45)
        Me.BtnNovo.Name = "BtnNovo"
        Me.BtnNovo.Size = New System.Drawing.Size(48, 43)
        Me.BtnNovo.TabIndex = 10116
        Me.BtnNovo.UseVisualStyleBackColor = False
        '
        'bt_excluir_3
        '
        Me.bt_excluir_3.Enabled = False
        Me.bt_excluir_3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.bt_excluir_3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.bt_excluir_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.bt_excluir_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_excluir_3.Image = CType(resources.GetObject("bt_excluir_3.Image"), System.Drawing.Image)
        Me.bt_excluir_3.Location = New System.Drawing.Point(256, 45)
        Me.bt_excluir_3.Name = "bt_excluir_3"
        Me.bt_excluir_3.Size = New System.Drawing.Size(48, 43)
        Me.bt_excluir_3.TabIndex = 808
        Me.bt_excluir_3.UseVisualStyleBackColor = True
        '
        'bt_confirmar_3
        '
        Me.bt_confirmar_3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.bt_confirmar_3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.bt_confirmar_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.bt_confirmar_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_confirmar_3.Image = CType(resources.GetObject("bt_confirmar_3.Image"), System.Drawing.Image)
        Me.bt_confirmar_3.Location = New System.Drawing.Point(205, 45)
        Me.bt_confirmar_3.Name = "bt_confirmar_3"
        Me.bt_confirmar_3.Size = New System.Drawing.Size(48, 43)
        Me.bt_confirmar_3.TabIndex = 3
        Me.bt_confirmar_3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.fr_cx_data_3)
        Me.Panel1.Controls.Add(Me.Fr_cx_id_3)
        Me.Panel1.Controls.Add(Me.Lbl_Documento)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(302, 40)
        Me.Panel1.TabIndex = 10115
        '
        'Lbl_Documento
        '
        Me.Lbl_Documento.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Documento.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Documento.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), 64, CType(CType(0, Byte), Integer))
        Me.Lbl_Documento.Location = New System.Drawing.Point(-1, 6)
        Me.Lbl_Documento.Name = "Lbl_Documento"
        Me.Lbl_Documento.Size = New System.Drawing.Size(96, 26)
        Me.Lbl_Documento.TabIndex = 10072
        Me.Lbl_Documento.Text = "Número : "
        Me.Lbl_Documento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(11, 57)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(33, 418)
        Me.Panel_titulo.TabIndex = 10183
        '
        'Lbl_Tititulo
        '
        Me.Lbl_Tititulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Tititulo.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Tititulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Tititulo.Font = New System.Drawing.Font("Impact", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.White
        Me.Lbl_Tititulo.Location = New System.Drawing.Point(7, 7)
        Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(19, 404)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "ABRIR/TROCAR CAIXA"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.White
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel22.Controls.Add(Me.Lbl_encabe_caixa)
        Me.Panel22.Location = New System.Drawing.Point(61, 3)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(312, 51)
        Me.Panel22.TabIndex = 10185
        '
        'Lbl_encabe_caixa
        '
        Me.Lbl_encabe_caixa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_encabe_caixa.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_encabe_caixa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_encabe_caixa.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_encabe_caixa.ForeColor = System.Drawing.Color.White
        Me.Lbl_encabe_caixa.Location = New System.Drawing.Point(3, 3)
        Me.Lbl_encabe_caixa.Name = "Lbl_encabe_caixa"
        Me.Lbl_encabe_caixa.Size = New System.Drawing.Size(301, 44)
        Me.Lbl_encabe_caixa.TabIndex = 0
        Me.Lbl_encabe_caixa.Text = "CAIXA"
        Me.Lbl_encabe_caixa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.DgvCaixa)
        Me.Panel5.Controls.Add(Me.Panel20)
        Me.Panel5.Controls.Add(Me.DTP_Data_Assiado)
        Me.Panel5.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel5.Location = New System.Drawing.Point(61, 153)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(312, 319)
        Me.Panel5.TabIndex = 10186
        '
        'DgvCaixa
        '
        Me.DgvCaixa.AccessibleDescription = ""
        Me.DgvCaixa.AccessibleName = ""
        Me.DgvCaixa.AllowDrop = True
        Me.DgvCaixa.AllowUserToAddRows = False
        Me.DgvCaixa.AllowUserToDeleteRows = False
        Me.DgvCaixa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvCaixa.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvCaixa.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvCaixa.BackgroundColor = System.Drawing.Color.White
        Me.DgvCaixa.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DgvCaixa.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DgvCaixa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvCaixa.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DgvCaixa.GridColor = System.Drawing.Color.Black
        Me.DgvCaixa.Location = New System.Drawing.Point(4, 47)
        Me.DgvCaixa.MultiSelect = False
        Me.DgvCaixa.Name = "DgvCaixa"
        Me.DgvCaixa.ReadOnly = True
        Me.DgvCaixa.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DgvCaixa.RowHeadersVisible = False
        Me.DgvCaixa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvCaixa.Size = New System.Drawing.Size(301, 267)
        Me.DgvCaixa.TabIndex = 10133
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.txtCount1)
        Me.Panel20.Controls.Add(Me.Label6)
        Me.Panel20.Location = New System.Drawing.Point(4, 3)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(301, 39)
        Me.Panel20.TabIndex = 10088
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label6.Location = New System.Drawing.Point(3, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 24)
        Me.Label6.TabIndex = 10081
        Me.Label6.Text = "Registrado(s):"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(57, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(245, 51)
        Me.Panel3.TabIndex = 10187
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(4, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 44)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "VINCULAR CARTÃO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.BtnEliminar)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Location = New System.Drawing.Point(57, 60)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(666, 98)
        Me.Panel4.TabIndex = 10188
        '
        'BtnEliminar
        '
        Me.BtnEliminar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnEliminar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnEliminar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnEliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEliminar.Image = CType(resources.GetObject("BtnEliminar.Image"), System.Drawing.Image)
        Me.BtnEliminar.Location = New System.Drawing.Point(609, 48)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Size = New System.Drawing.Size(48, 43)
        Me.BtnEliminar.TabIndex = 817
        Me.BtnEliminar.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.BtnRegistrar)
        Me.Panel9.Location = New System.Drawing.Point(552, 44)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(58, 50)
        Me.Panel9.TabIndex = 10193
        '
        'BtnRegistrar
        '
        Me.BtnRegistrar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnRegistrar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnRegistrar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnRegistrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRegistrar.Image = CType(resources.GetObject("BtnRegistrar.Image"), System.Drawing.Image)
        Me.BtnRegistrar.Location = New System.Drawing.Point(6, 4)
        Me.BtnRegistrar.Name = "BtnRegistrar"
        Me.BtnRegistrar.Size = New System.Drawing.Size(48, 43)
        Me.BtnRegistrar.TabIndex = 3
        Me.BtnRegistrar.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.BtnAtualizarCliente)
        Me.Panel8.Controls.Add(Me.Txt_Cliente)
        Me.Panel8.Controls.Add(Me.Label5)
        Me.Panel8.Location = New System.Drawing.Point(5, 51)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(533, 40)
        Me.Panel8.TabIndex = 10192
        '
        'BtnAtualizarCliente
        '
        Me.BtnAtualizarCliente.BackColor = System.Drawing.Color.LightGray
        Me.BtnAtualizarCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnAtualizarCliente.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnAtualizarCliente.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnAtualizarCliente.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnAtualizarCliente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAtualizarCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAtualizarCliente.ForeColor = System.Drawing.Color.Black
        Me.BtnAtualizarCliente.Location = New System.Drawing.Point(497, 3)
        Me.BtnAtualizarCliente.Name = "BtnAtualizarCliente"
        Me.BtnAtualizarCliente.Size = New System.Drawing.Size(30, 29)
        Me.BtnAtualizarCliente.TabIndex = 10180
        Me.BtnAtualizarCliente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnAtualizarCliente.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), 64, CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(0, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 26)
        Me.Label5.TabIndex = 10072
        Me.Label5.Text = "Cliente :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.TxtCartao)
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Location = New System.Drawing.Point(5, 7)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(297, 40)
        Me.Panel7.TabIndex = 10191
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), 64, CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(0, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 26)
        Me.Label4.TabIndex = 10072
        Me.Label4.Text = "Cartão  :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Location = New System.Drawing.Point(13, 57)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(33, 417)
        Me.Panel6.TabIndex = 10189
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Impact", 12.0!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(7, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 403)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "VINCULAR CARTÃO"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.DgvCartao)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel10.Location = New System.Drawing.Point(57, 161)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(666, 319)
        Me.Panel10.TabIndex = 10192
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.TxtBuscar)
        Me.Panel11.Controls.Add(Me.Label7)
        Me.Panel11.Controls.Add(Me.TxtCount)
        Me.Panel11.Controls.Add(Me.Label8)
        Me.Panel11.Location = New System.Drawing.Point(5, 4)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(655, 39)
        Me.Panel11.TabIndex = 10089
        '
        'TxtBuscar
        '
        Me.TxtBuscar.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtBuscar.Location = New System.Drawing.Point(79, 4)
        Me.TxtBuscar.Name = "TxtBuscar"
        Me.TxtBuscar.Size = New System.Drawing.Size(209, 29)
        Me.TxtBuscar.TabIndex = 10083
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), 64, CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(2, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 29)
        Me.Label7.TabIndex = 10084
        Me.Label7.Text = "Buscar :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label8.Location = New System.Drawing.Point(294, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(124, 24)
        Me.Label8.TabIndex = 10081
        Me.Label8.Text = "Registrado(s):"
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel32.Controls.Add(Me.Label13)
        Me.Panel32.Location = New System.Drawing.Point(6, 480)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(1201, 22)
        Me.Panel32.TabIndex = 101574
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(6, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(1189, 14)
        Me.Label13.TabIndex = 0
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PnlCaixa
        '
        Me.PnlCaixa.BackColor = System.Drawing.Color.Transparent
        Me.PnlCaixa.Controls.Add(Me.Panel13)
        Me.PnlCaixa.Controls.Add(Me.Panel22)
        Me.PnlCaixa.Controls.Add(Me.Panel2)
        Me.PnlCaixa.Controls.Add(Me.Panel5)
        Me.PnlCaixa.Controls.Add(Me.PictureBox17)
        Me.PnlCaixa.Controls.Add(Me.Panel_titulo)
        Me.PnlCaixa.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlCaixa.Location = New System.Drawing.Point(0, 0)
        Me.PnlCaixa.Name = "PnlCaixa"
        Me.PnlCaixa.Size = New System.Drawing.Size(380, 505)
        Me.PnlCaixa.TabIndex = 101575
        '
        'Panel13
        '
        Me.Panel13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel13.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Label3)
        Me.Panel13.Location = New System.Drawing.Point(11, 478)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(362, 22)
        Me.Panel13.TabIndex = 101575
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(6, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(350, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(3, 4)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(52, 51)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 10184
        Me.PictureBox17.TabStop = False
        '
        'PnlVincularCartao
        '
        Me.PnlVincularCartao.Controls.Add(Me.PictureBox1)
        Me.PnlVincularCartao.Controls.Add(Me.Panel6)
        Me.PnlVincularCartao.Controls.Add(Me.Panel32)
        Me.PnlVincularCartao.Controls.Add(Me.Panel3)
        Me.PnlVincularCartao.Controls.Add(Me.Panel_documento)
        Me.PnlVincularCartao.Controls.Add(Me.Panel10)
        Me.PnlVincularCartao.Controls.Add(Me.Panel4)
        Me.PnlVincularCartao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlVincularCartao.Location = New System.Drawing.Point(380, 0)
        Me.PnlVincularCartao.Name = "PnlVincularCartao"
        Me.PnlVincularCartao.Size = New System.Drawing.Size(726, 505)
        Me.PnlVincularCartao.TabIndex = 101576
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(52, 51)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10190
        Me.PictureBox1.TabStop = False
        '
        'DgvCartao
        '
        Me.DgvCartao.AccessibleDescription = ""
        Me.DgvCartao.AccessibleName = ""
        Me.DgvCartao.AllowDrop = True
        Me.DgvCartao.AllowUserToAddRows = False
        Me.DgvCartao.AllowUserToDeleteRows = False
        Me.DgvCartao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvCartao.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvCartao.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvCartao.BackgroundColor = System.Drawing.Color.White
        Me.DgvCartao.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DgvCartao.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DgvCartao.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvCartao.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DgvCartao.GridColor = System.Drawing.Color.Black
        Me.DgvCartao.Location = New System.Drawing.Point(5, 45)
        Me.DgvCartao.MultiSelect = False
        Me.DgvCartao.Name = "DgvCartao"
        Me.DgvCartao.ReadOnly = True
        Me.DgvCartao.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DgvCartao.RowHeadersVisible = False
        Me.DgvCartao.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvCartao.Size = New System.Drawing.Size(655, 267)
        Me.DgvCartao.TabIndex = 10134
        '
        'FrmVincularCartao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1106, 505)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.PnlVincularCartao)
        Me.Controls.Add(Me.PnlCaixa)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(900, 300)
        Me.Name = "FrmVincularCartao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ".:Vincular Cartão:."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel_documento.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.DgvCaixa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.PnlCaixa.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlVincularCartao.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvCartao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
