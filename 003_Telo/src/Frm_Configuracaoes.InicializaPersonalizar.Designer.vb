Partial Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Configuracaoes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel12.Size = New System.Drawing.Size(371, 309)
        Me.Panel12.TabIndex = 10203
        '
        'Chk_Modificar_manualmente
        '
        Me.Chk_Modificar_manualmente.AutoSize = True
        Me.Chk_Modificar_manualmente.Enabled = False
        Me.Chk_Modificar_manualmente.Font = New System.Drawing.Font("Franklin Gothic Medium", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Modificar_manualmente.ForeColor = System.Drawing.Color.Yellow
        Me.Chk_Modificar_manualmente.Location = New System.Drawing.Point(239, 2)
        Me.Chk_Modificar_manualmente.Margin = New System.Windows.Forms.Padding(4)
        Me.Chk_Modificar_manualmente.Name = "Chk_Modificar_manualmente"
        Me.Chk_Modificar_manualmente.Size = New System.Drawing.Size(86, 25)
        Me.Chk_Modificar_manualmente.TabIndex = 10189
        Me.Chk_Modificar_manualmente.Text = "Manual"
        Me.Chk_Modificar_manualmente.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Black
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(367, 31)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "OPÇÕES"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl_MENU
        '
        Me.TabControl_MENU.Controls.Add(Me.TabPage_Estrutura)
        Me.TabControl_MENU.Controls.Add(Me.TabPage_Pesonalizar)
        Me.TabControl_MENU.Controls.Add(Me.TabPage_Sorteio_mesas)
        Me.TabControl_MENU.Controls.Add(Me.TabPage_Lista_de_colocacao)
        Me.TabControl_MENU.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl_MENU.Location = New System.Drawing.Point(1, 23)
        Me.TabControl_MENU.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl_MENU.Name = "TabControl_MENU"
        Me.TabControl_MENU.SelectedIndex = 0
        Me.TabControl_MENU.Size = New System.Drawing.Size(1336, 540)
        Me.TabControl_MENU.TabIndex = 10204
        '
        'TabPage_Estrutura
        '
        Me.TabPage_Estrutura.Controls.Add(Me.Panel4)
        Me.TabPage_Estrutura.Controls.Add(Me.Panel40)
        Me.TabPage_Estrutura.Controls.Add(Me.Panel13)
        Me.TabPage_Estrutura.Controls.Add(Me.Panel_titulo)
        Me.TabPage_Estrutura.Controls.Add(Me.Panel3)
        Me.TabPage_Estrutura.Controls.Add(Me.Panel11)
        Me.TabPage_Estrutura.Controls.Add(Me.Panel1)
        Me.TabPage_Estrutura.Controls.Add(Me.Panel12)
        Me.TabPage_Estrutura.Controls.Add(Me.Panel9)
        Me.TabPage_Estrutura.Controls.Add(Me.Panel10)
        Me.TabPage_Estrutura.Controls.Add(Me.Txt_Hora)
        Me.TabPage_Estrutura.Controls.Add(Me.Panel5)
        Me.TabPage_Estrutura.Controls.Add(Me.DateTimePicker1)
        Me.TabPage_Estrutura.Controls.Add(Me.Label10)
        Me.TabPage_Estrutura.Controls.Add(Me.Panel2)
        Me.TabPage_Estrutura.Controls.Add(Me.Txt_segundo_prox_break)
        Me.TabPage_Estrutura.Controls.Add(Me.Txt_min_prox_break)
        Me.TabPage_Estrutura.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_Estrutura.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage_Estrutura.Name = "TabPage_Estrutura"
        Me.TabPage_Estrutura.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage_Estrutura.Size = New System.Drawing.Size(1328, 494)
        Me.TabPage_Estrutura.TabIndex = 0
        Me.TabPage_Estrutura.Text = "Estrutura"
        Me.TabPage_Estrutura.UseVisualStyleBackColor = True
        '
        'Panel40
        '
        Me.Panel40.BackColor = System.Drawing.Color.Transparent
        Me.Panel40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel40.Controls.Add(Me.LimpaParametros)
        Me.Panel40.Controls.Add(Me.txtNiveisParametroBB)
        Me.Panel40.Controls.Add(Me.txtNiveisParametroSB)
        Me.Panel40.Controls.Add(Me.Label66)
        Me.Panel40.Controls.Add(Me.RdbNiveisMultipli)
        Me.Panel40.Controls.Add(Me.RdbNiveisSoma)
        Me.Panel40.Controls.Add(Me.txtNiveisParametroAnte)
        Me.Panel40.Controls.Add(Me.Label65)
        Me.Panel40.Controls.Add(Me.Label67)
        Me.Panel40.Location = New System.Drawing.Point(7, 80)
        Me.Panel40.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(921, 42)
        Me.Panel40.TabIndex = 10212
        '
        'LimpaParametros
        '
        Me.LimpaParametros.BackColor = System.Drawing.Color.Transparent
        Me.LimpaParametros.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LimpaParametros.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.LimpaParametros.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LimpaParametros.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LimpaParametros.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LimpaParametros.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimpaParametros.Image = CType(resources.GetObject("LimpaParametros.Image"), System.Drawing.Image)
        Me.LimpaParametros.Location = New System.Drawing.Point(607, 1)
        Me.LimpaParametros.Margin = New System.Windows.Forms.Padding(4)
        Me.LimpaParametros.Name = "LimpaParametros"
        Me.LimpaParametros.Size = New System.Drawing.Size(41, 36)
        Me.LimpaParametros.TabIndex = 10213
        Me.LimpaParametros.UseVisualStyleBackColor = False
        '
        'txtNiveisParametroBB
        '
        Me.txtNiveisParametroBB.Enabled = False
        Me.txtNiveisParametroBB.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNiveisParametroBB.ForeColor = System.Drawing.Color.Black
        Me.txtNiveisParametroBB.Location = New System.Drawing.Point(511, 5)
        Me.txtNiveisParametroBB.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNiveisParametroBB.Name = "txtNiveisParametroBB"
        Me.txtNiveisParametroBB.Size = New System.Drawing.Size(67, 29)
        Me.txtNiveisParametroBB.TabIndex = 10212
        Me.txtNiveisParametroBB.Text = "0"
        '
        'txtNiveisParametroSB
        '
        Me.txtNiveisParametroSB.Enabled = False
        Me.txtNiveisParametroSB.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNiveisParametroSB.ForeColor = System.Drawing.Color.Black
        Me.txtNiveisParametroSB.Location = New System.Drawing.Point(364, 5)
        Me.txtNiveisParametroSB.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNiveisParametroSB.Name = "txtNiveisParametroSB"
        Me.txtNiveisParametroSB.Size = New System.Drawing.Size(67, 29)
        Me.txtNiveisParametroSB.TabIndex = 10208
        Me.txtNiveisParametroSB.Text = "0"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(475, 7)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(39, 25)
        Me.Label66.TabIndex = 10210
        Me.Label66.Text = "BB:"
        '
        'RdbNiveisMultipli
        '
        Me.RdbNiveisMultipli.AutoSize = True
        Me.RdbNiveisMultipli.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbNiveisMultipli.ForeColor = System.Drawing.Color.Black
        Me.RdbNiveisMultipli.Location = New System.Drawing.Point(4, 5)
        Me.RdbNiveisMultipli.Margin = New System.Windows.Forms.Padding(4)
        Me.RdbNiveisMultipli.Name = "RdbNiveisMultipli"
        Me.RdbNiveisMultipli.Size = New System.Drawing.Size(130, 29)
        Me.RdbNiveisMultipli.TabIndex = 10205
        Me.RdbNiveisMultipli.TabStop = True
        Me.RdbNiveisMultipli.Text = "Multiplicação"
        Me.RdbNiveisMultipli.UseVisualStyleBackColor = True
        '
        'RdbNiveisSoma
        '
        Me.RdbNiveisSoma.AutoSize = True
        Me.RdbNiveisSoma.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdbNiveisSoma.ForeColor = System.Drawing.Color.Black
        Me.RdbNiveisSoma.Location = New System.Drawing.Point(161, 5)
        Me.RdbNiveisSoma.Margin = New System.Windows.Forms.Padding(4)
        Me.RdbNiveisSoma.Name = "RdbNiveisSoma"
        Me.RdbNiveisSoma.Size = New System.Drawing.Size(75, 29)
        Me.RdbNiveisSoma.TabIndex = 10206
        Me.RdbNiveisSoma.TabStop = True
        Me.RdbNiveisSoma.Text = "Soma"
        Me.RdbNiveisSoma.UseVisualStyleBackColor = True
        '
        'txtNiveisParametroAnte
        '
        Me.txtNiveisParametroAnte.Enabled = False
        Me.txtNiveisParametroAnte.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNiveisParametroAnte.ForeColor = System.Drawing.Color.Black
        Me.txtNiveisParametroAnte.Location = New System.Drawing.Point(839, 4)
        Me.txtNiveisParametroAnte.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNiveisParametroAnte.Name = "txtNiveisParametroAnte"
        Me.txtNiveisParametroAnte.Size = New System.Drawing.Size(67, 29)
        Me.txtNiveisParametroAnte.TabIndex = 10207
        Me.txtNiveisParametroAnte.Text = "0"
        Me.txtNiveisParametroAnte.Visible = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(319, 7)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(38, 25)
        Me.Label65.TabIndex = 10209
        Me.Label65.Text = "SB:"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Black
        Me.Label67.Location = New System.Drawing.Point(789, 6)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(50, 25)
        Me.Label67.TabIndex = 10211
        Me.Label67.Text = "Ante:"
        Me.Label67.Visible = False
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Black
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel13.Controls.Add(Me.Label20)
        Me.Panel13.Controls.Add(Me.PictureBox1)
        Me.Panel13.Controls.Add(Me.Label2)
        Me.Panel13.Controls.Add(Me.Label7)
        Me.Panel13.Controls.Add(Me.Label11)
        Me.Panel13.Controls.Add(Me.Txt_SBlind_prox_nível)
        Me.Panel13.Controls.Add(Me.Txt_BBlind_prox_nível)
        Me.Panel13.Controls.Add(Me.txt_ante_prox)
        Me.Panel13.Location = New System.Drawing.Point(931, 321)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(369, 160)
        Me.Panel13.TabIndex = 10204
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 38)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(80, 115)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 10092
        Me.PictureBox1.TabStop = False
        '
        'TabPage_Pesonalizar
        '
        Me.TabPage_Pesonalizar.Controls.Add(Me.chKFixarPremios)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel39)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel38)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Label32)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel37)
        Me.TabPage_Pesonalizar.Controls.Add(Me.PanelFotosPub)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel23)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel22)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel21)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel20)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel19)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel18)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel17)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel16)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel15)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel14)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel8)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Btn_acha_nivel)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Panel7)
        Me.TabPage_Pesonalizar.Controls.Add(Me.Button7)
        Me.TabPage_Pesonalizar.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_Pesonalizar.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage_Pesonalizar.Name = "TabPage_Pesonalizar"
        Me.TabPage_Pesonalizar.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage_Pesonalizar.Size = New System.Drawing.Size(1309, 494)
        Me.TabPage_Pesonalizar.TabIndex = 1
        Me.TabPage_Pesonalizar.Text = "Personalizar"
        Me.TabPage_Pesonalizar.UseVisualStyleBackColor = True
        '
        'chKFixarPremios
        '
        Me.chKFixarPremios.AutoSize = True
        Me.chKFixarPremios.BackColor = System.Drawing.Color.Black
        Me.chKFixarPremios.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chKFixarPremios.ForeColor = System.Drawing.Color.Red
        Me.chKFixarPremios.Location = New System.Drawing.Point(852, 17)
        Me.chKFixarPremios.Margin = New System.Windows.Forms.Padding(4)
        Me.chKFixarPremios.Name = "chKFixarPremios"
        Me.chKFixarPremios.Size = New System.Drawing.Size(69, 29)
        Me.chKFixarPremios.TabIndex = 10219
        Me.chKFixarPremios.Text = "Fixo"
        Me.chKFixarPremios.UseVisualStyleBackColor = False
        '
        'Panel39
        '
        Me.Panel39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel39.BackColor = System.Drawing.Color.Black
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel39.Controls.Add(Me.btnFontePremio)
        Me.Panel39.Controls.Add(Me.btLimparFontePremio)
        Me.Panel39.Controls.Add(Me.btn_CorFontePremio)
        Me.Panel39.Location = New System.Drawing.Point(1075, 4)
        Me.Panel39.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(227, 56)
        Me.Panel39.TabIndex = 10218
        '
        'btnFontePremio
        '
        Me.btnFontePremio.BackColor = System.Drawing.Color.White
        Me.btnFontePremio.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnFontePremio.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.btnFontePremio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.btnFontePremio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.btnFontePremio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFontePremio.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFontePremio.ForeColor = System.Drawing.Color.Black
        Me.btnFontePremio.Location = New System.Drawing.Point(4, 4)
        Me.btnFontePremio.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFontePremio.Name = "btnFontePremio"
        Me.btnFontePremio.Size = New System.Drawing.Size(99, 44)
        Me.btnFontePremio.TabIndex = 10172
        Me.btnFontePremio.Text = "FONTE"
        Me.btnFontePremio.UseVisualStyleBackColor = False
        '
        'btLimparFontePremio
        '
        Me.btLimparFontePremio.BackColor = System.Drawing.Color.White
        Me.btLimparFontePremio.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btLimparFontePremio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.btLimparFontePremio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.btLimparFontePremio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btLimparFontePremio.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.btLimparFontePremio.ForeColor = System.Drawing.Color.Black
        Me.btLimparFontePremio.Image = CType(resources.GetObject("btLimparFontePremio.Image"), System.Drawing.Image)
        Me.btLimparFontePremio.Location = New System.Drawing.Point(164, 4)
        Me.btLimparFontePremio.Margin = New System.Windows.Forms.Padding(4)
        Me.btLimparFontePremio.Name = "btLimparFontePremio"
        Me.btLimparFontePremio.Size = New System.Drawing.Size(56, 44)
        Me.btLimparFontePremio.TabIndex = 10126
        Me.btLimparFontePremio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btLimparFontePremio.UseVisualStyleBackColor = False
        '
        'btn_CorFontePremio
        '
        Me.btn_CorFontePremio.BackColor = System.Drawing.Color.White
        Me.btn_CorFontePremio.BackgroundImage = CType(resources.GetObject("btn_CorFontePremio.BackgroundImage"), System.Drawing.Image)
        Me.btn_CorFontePremio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_CorFontePremio.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_CorFontePremio.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.btn_CorFontePremio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Silver
        Me.btn_CorFontePremio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DimGray
        Me.btn_CorFontePremio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_CorFontePremio.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.btn_CorFontePremio.ForeColor = System.Drawing.Color.White
        Me.btn_CorFontePremio.Location = New System.Drawing.Point(105, 4)
        Me.btn_CorFontePremio.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_CorFontePremio.Name = "btn_CorFontePremio"
        Me.btn_CorFontePremio.Size = New System.Drawing.Size(56, 44)
        Me.btn_CorFontePremio.TabIndex = 16
        Me.btn_CorFontePremio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_CorFontePremio.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btn_CorFontePremio.UseVisualStyleBackColor = False
        '
        'Panel38
        '
        Me.Panel38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel38.BackColor = System.Drawing.Color.Black
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel38.Controls.Add(Me.Lbl_my_pub)
        Me.Panel38.Location = New System.Drawing.Point(283, 452)
        Me.Panel38.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(1017, 35)
        Me.Panel38.TabIndex = 10216
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Black
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Font = New System.Drawing.Font("Impact", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(684, 4)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(388, 57)
        Me.Label32.TabIndex = 10215
        Me.Label32.Text = "Prêmio(s)"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel37
        '
        Me.Panel37.BackColor = System.Drawing.Color.Black
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel37.Controls.Add(Me.DgvPremio)
        Me.Panel37.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel37.Location = New System.Drawing.Point(684, 60)
        Me.Panel37.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(617, 390)
        Me.Panel37.TabIndex = 10214
        '
        'DgvPremio
        '
        Me.DgvPremio.AllowUserToAddRows = False
        Me.DgvPremio.AllowUserToDeleteRows = False
        Me.DgvPremio.AllowUserToOrderColumns = True
        Me.DgvPremio.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvPremio.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvPremio.BackgroundColor = System.Drawing.Color.White
        Me.DgvPremio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgvPremio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvPremio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Clpre_colocacao, Me.Clpre_valor, Me.ClmTxtTexo})
        Me.DgvPremio.ContextMenuStrip = Me.ContextMenuPremio
        Me.DgvPremio.Location = New System.Drawing.Point(5, 5)
        Me.DgvPremio.Margin = New System.Windows.Forms.Padding(4)
        Me.DgvPremio.Name = "DgvPremio"
        Me.DgvPremio.RowHeadersVisible = False
        Me.DgvPremio.RowHeadersWidth = 51
        Me.DgvPremio.Size = New System.Drawing.Size(604, 374)
        Me.DgvPremio.TabIndex = 10213
        '
        'Clpre_colocacao
        '
        Me.Clpre_colocacao.HeaderText = "Colocação"
        Me.Clpre_colocacao.MinimumWidth = 6
        Me.Clpre_colocacao.Name = "Clpre_colocacao"
        Me.Clpre_colocacao.ReadOnly = True
        Me.Clpre_colocacao.Width = 168
        '
        'Clpre_valor
        '
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Clpre_valor.DefaultCellStyle = DataGridViewCellStyle1
        Me.Clpre_valor.HeaderText = "Valor"
        Me.Clpre_valor.MinimumWidth = 6
        Me.Clpre_valor.Name = "Clpre_valor"
        Me.Clpre_valor.Width = 104
        '
        'ClmTxtTexo
        '
        Me.ClmTxtTexo.HeaderText = "Texto"
        Me.ClmTxtTexo.MinimumWidth = 6
        Me.ClmTxtTexo.Name = "ClmTxtTexo"
        Me.ClmTxtTexo.Width = 108
        '
        'ContextMenuPremio
        '
        Me.ContextMenuPremio.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuPremio.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuPremio.Name = "ContextMenuStrip1"
        Me.ContextMenuPremio.Size = New System.Drawing.Size(161, 64)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(160, 30)
        Me.ToolStripMenuItem1.Text = "&Nova linha"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(160, 30)
        Me.ToolStripMenuItem2.Text = "&Deletar"
        '
        'PanelFotosPub
        '
        Me.PanelFotosPub.BackColor = System.Drawing.Color.Transparent
        Me.PanelFotosPub.Controls.Add(Me.PicBoxPub9)
        Me.PanelFotosPub.Controls.Add(Me.PicBoxPub8)
        Me.PanelFotosPub.Controls.Add(Me.PicBoxPub7)
        Me.PanelFotosPub.Controls.Add(Me.PicBoxPub6)
        Me.PanelFotosPub.Controls.Add(Me.PicBoxPub5)
        Me.PanelFotosPub.Controls.Add(Me.PicBoxPub4)
        Me.PanelFotosPub.Controls.Add(Me.PicBoxPub3)
        Me.PanelFotosPub.Controls.Add(Me.PicBoxPub2)
        Me.PanelFotosPub.Controls.Add(Me.PicBoxPub1)
        Me.PanelFotosPub.Location = New System.Drawing.Point(283, 295)
        Me.PanelFotosPub.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelFotosPub.Name = "PanelFotosPub"
        Me.PanelFotosPub.Size = New System.Drawing.Size(372, 118)
        Me.PanelFotosPub.TabIndex = 10212
        '
        'PicBoxPub9
        '
        Me.PicBoxPub9.BackColor = System.Drawing.Color.Black
        Me.PicBoxPub9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBoxPub9.Location = New System.Drawing.Point(231, 63)
        Me.PicBoxPub9.Margin = New System.Windows.Forms.Padding(4)
        Me.PicBoxPub9.Name = "PicBoxPub9"
        Me.PicBoxPub9.Size = New System.Drawing.Size(61, 43)
        Me.PicBoxPub9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxPub9.TabIndex = 8
        Me.PicBoxPub9.TabStop = False
        Me.PicBoxPub9.WaitOnLoad = True
        '
        'PicBoxPub8
        '
        Me.PicBoxPub8.BackColor = System.Drawing.Color.Black
        Me.PicBoxPub8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBoxPub8.Location = New System.Drawing.Point(156, 63)
        Me.PicBoxPub8.Margin = New System.Windows.Forms.Padding(4)
        Me.PicBoxPub8.Name = "PicBoxPub8"
        Me.PicBoxPub8.Size = New System.Drawing.Size(61, 43)
        Me.PicBoxPub8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxPub8.TabIndex = 7
        Me.PicBoxPub8.TabStop = False
        Me.PicBoxPub8.WaitOnLoad = True
        '
        'PicBoxPub7
        '
        Me.PicBoxPub7.BackColor = System.Drawing.Color.Black
        Me.PicBoxPub7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBoxPub7.Location = New System.Drawing.Point(83, 63)
        Me.PicBoxPub7.Margin = New System.Windows.Forms.Padding(4)
        Me.PicBoxPub7.Name = "PicBoxPub7"
        Me.PicBoxPub7.Size = New System.Drawing.Size(61, 43)
        Me.PicBoxPub7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxPub7.TabIndex = 6
        Me.PicBoxPub7.TabStop = False
        Me.PicBoxPub7.WaitOnLoad = True
        '
        'PicBoxPub6
        '
        Me.PicBoxPub6.BackColor = System.Drawing.Color.Black
        Me.PicBoxPub6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBoxPub6.Location = New System.Drawing.Point(8, 63)
        Me.PicBoxPub6.Margin = New System.Windows.Forms.Padding(4)
        Me.PicBoxPub6.Name = "PicBoxPub6"
        Me.PicBoxPub6.Size = New System.Drawing.Size(61, 43)
        Me.PicBoxPub6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxPub6.TabIndex = 5
        Me.PicBoxPub6.TabStop = False
        Me.PicBoxPub6.WaitOnLoad = True
        '
        'PicBoxPub5
        '
        Me.PicBoxPub5.BackColor = System.Drawing.Color.Black
        Me.PicBoxPub5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBoxPub5.Location = New System.Drawing.Point(304, 11)
        Me.PicBoxPub5.Margin = New System.Windows.Forms.Padding(4)
        Me.PicBoxPub5.Name = "PicBoxPub5"
        Me.PicBoxPub5.Size = New System.Drawing.Size(61, 43)
        Me.PicBoxPub5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxPub5.TabIndex = 4
        Me.PicBoxPub5.TabStop = False
        Me.PicBoxPub5.WaitOnLoad = True
        '
        'PicBoxPub4
        '
        Me.PicBoxPub4.BackColor = System.Drawing.Color.Black
        Me.PicBoxPub4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBoxPub4.Location = New System.Drawing.Point(231, 11)
        Me.PicBoxPub4.Margin = New System.Windows.Forms.Padding(4)
        Me.PicBoxPub4.Name = "PicBoxPub4"
        Me.PicBoxPub4.Size = New System.Drawing.Size(61, 43)
        Me.PicBoxPub4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxPub4.TabIndex = 3
        Me.PicBoxPub4.TabStop = False
        Me.PicBoxPub4.WaitOnLoad = True
        '
        'PicBoxPub3
        '
        Me.PicBoxPub3.BackColor = System.Drawing.Color.Black
        Me.PicBoxPub3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBoxPub3.Location = New System.Drawing.Point(159, 11)
        Me.PicBoxPub3.Margin = New System.Windows.Forms.Padding(4)
        Me.PicBoxPub3.Name = "PicBoxPub3"
        Me.PicBoxPub3.Size = New System.Drawing.Size(61, 43)
        Me.PicBoxPub3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxPub3.TabIndex = 2
        Me.PicBoxPub3.TabStop = False
        Me.PicBoxPub3.WaitOnLoad = True
        '
        'PicBoxPub2
        '
        Me.PicBoxPub2.BackColor = System.Drawing.Color.Black
        Me.PicBoxPub2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBoxPub2.Location = New System.Drawing.Point(84, 11)
        Me.PicBoxPub2.Margin = New System.Windows.Forms.Padding(4)
        Me.PicBoxPub2.Name = "PicBoxPub2"
        Me.PicBoxPub2.Size = New System.Drawing.Size(61, 43)
        Me.PicBoxPub2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxPub2.TabIndex = 1
        Me.PicBoxPub2.TabStop = False
        Me.PicBoxPub2.WaitOnLoad = True
        '
        'PicBoxPub1
        '
        Me.PicBoxPub1.BackColor = System.Drawing.Color.Black
        Me.PicBoxPub1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicBoxPub1.Location = New System.Drawing.Point(11, 11)
        Me.PicBoxPub1.Margin = New System.Windows.Forms.Padding(4)
        Me.PicBoxPub1.Name = "PicBoxPub1"
        Me.PicBoxPub1.Size = New System.Drawing.Size(61, 43)
        Me.PicBoxPub1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBoxPub1.TabIndex = 0
        Me.PicBoxPub1.TabStop = False
        '
        'Panel23
        '
        Me.Panel23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel23.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel23.Controls.Add(Me.Label25)
        Me.Panel23.Location = New System.Drawing.Point(11, 422)
        Me.Panel23.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(193, 64)
        Me.Panel23.TabIndex = 10211
        '
        'Label25
        '
        Me.Label25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.BackColor = System.Drawing.Color.Black
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Font = New System.Drawing.Font("Impact", 15.75!)
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(4, 5)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(181, 52)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "SONS                  :"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel22
        '
        Me.Panel22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel22.BackColor = System.Drawing.Color.White
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel22.Controls.Add(Me.Btn_Texto_pub)
        Me.Panel22.Controls.Add(Me.Btn_imagen_pub)
        Me.Panel22.Location = New System.Drawing.Point(211, 295)
        Me.Panel22.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(69, 117)
        Me.Panel22.TabIndex = 10210
        '
        'Btn_Texto_pub
        '
        Me.Btn_Texto_pub.BackColor = System.Drawing.Color.White
        Me.Btn_Texto_pub.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Texto_pub.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_Texto_pub.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Texto_pub.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_Texto_pub.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Texto_pub.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Btn_Texto_pub.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Btn_Texto_pub.Image = CType(resources.GetObject("Btn_Texto_pub.Image"), System.Drawing.Image)
        Me.Btn_Texto_pub.Location = New System.Drawing.Point(5, 5)
        Me.Btn_Texto_pub.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Texto_pub.Name = "Btn_Texto_pub"
        Me.Btn_Texto_pub.Size = New System.Drawing.Size(56, 52)
        Me.Btn_Texto_pub.TabIndex = 11
        Me.Btn_Texto_pub.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Texto_pub.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_Texto_pub.UseVisualStyleBackColor = False
        '
        'Btn_imagen_pub
        '
        Me.Btn_imagen_pub.BackColor = System.Drawing.Color.Transparent
        Me.Btn_imagen_pub.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_imagen_pub.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_imagen_pub.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_imagen_pub.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_imagen_pub.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_imagen_pub.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Btn_imagen_pub.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Btn_imagen_pub.Image = CType(resources.GetObject("Btn_imagen_pub.Image"), System.Drawing.Image)
        Me.Btn_imagen_pub.Location = New System.Drawing.Point(5, 62)
        Me.Btn_imagen_pub.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_imagen_pub.Name = "Btn_imagen_pub"
        Me.Btn_imagen_pub.Size = New System.Drawing.Size(56, 52)
        Me.Btn_imagen_pub.TabIndex = 13
        Me.Btn_imagen_pub.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_imagen_pub.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_imagen_pub.UseVisualStyleBackColor = False
        '
        'Panel21
        '
        Me.Panel21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel21.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel21.Controls.Add(Me.Label24)
        Me.Panel21.Location = New System.Drawing.Point(11, 295)
        Me.Panel21.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(193, 117)
        Me.Panel21.TabIndex = 10209
        '
        'Label24
        '
        Me.Label24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.BackColor = System.Drawing.Color.Black
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("Impact", 15.75!)
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(4, 5)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(181, 102)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "PUBLICIDADE  :"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel20
        '
        Me.Panel20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel20.BackColor = System.Drawing.Color.White
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel20.Controls.Add(Me.Btn_Sons)
        Me.Panel20.Location = New System.Drawing.Point(209, 422)
        Me.Panel20.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(71, 64)
        Me.Panel20.TabIndex = 10208
        '
        'Btn_Sons
        '
        Me.Btn_Sons.BackColor = System.Drawing.Color.White
        Me.Btn_Sons.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Sons.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_Sons.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Sons.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_Sons.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Sons.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Btn_Sons.ForeColor = System.Drawing.Color.White
        Me.Btn_Sons.Image = CType(resources.GetObject("Btn_Sons.Image"), System.Drawing.Image)
        Me.Btn_Sons.Location = New System.Drawing.Point(5, 5)
        Me.Btn_Sons.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Sons.Name = "Btn_Sons"
        Me.Btn_Sons.Size = New System.Drawing.Size(56, 52)
        Me.Btn_Sons.TabIndex = 12
        Me.Btn_Sons.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Sons.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_Sons.UseVisualStyleBackColor = False
        '
        'Panel19
        '
        Me.Panel19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel19.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel19.Controls.Add(Me.Label23)
        Me.Panel19.Location = New System.Drawing.Point(11, 218)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(193, 69)
        Me.Panel19.TabIndex = 10207
        '
        'Label23
        '
        Me.Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.BackColor = System.Drawing.Color.Black
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("Impact", 15.75!)
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(4, 6)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(181, 52)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "MONITOR          :"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel18
        '
        Me.Panel18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel18.BackColor = System.Drawing.Color.White
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel18.Controls.Add(Me.Btn_monitor1)
        Me.Panel18.Controls.Add(Me.Btn_monitor2)
        Me.Panel18.Controls.Add(Me.Btn_monitor3)
        Me.Panel18.Controls.Add(Me.Btn_monitor4)
        Me.Panel18.Location = New System.Drawing.Point(211, 219)
        Me.Panel18.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(255, 64)
        Me.Panel18.TabIndex = 10206
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel17.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel17.Controls.Add(Me.Label22)
        Me.Panel17.Location = New System.Drawing.Point(11, 148)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(193, 64)
        Me.Panel17.TabIndex = 10205
        '
        'Label22
        '
        Me.Label22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.BackColor = System.Drawing.Color.Black
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Font = New System.Drawing.Font("Impact", 15.75!)
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(4, 5)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(181, 52)
        Me.Label22.TabIndex = 0
        Me.Label22.Tag = " "
        Me.Label22.Text = "FONTE                :"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel16
        '
        Me.Panel16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel16.BackColor = System.Drawing.Color.White
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel16.Controls.Add(Me.Btn_fonte1)
        Me.Panel16.Controls.Add(Me.Btn_Fonte2)
        Me.Panel16.Controls.Add(Me.Btn_Fonte3)
        Me.Panel16.Controls.Add(Me.Btn_Fonte4)
        Me.Panel16.Controls.Add(Me.Btn_limpa_fonte)
        Me.Panel16.Controls.Add(Me.Btn_cor_Fonte)
        Me.Panel16.Location = New System.Drawing.Point(211, 148)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(377, 64)
        Me.Panel16.TabIndex = 10204
        '
        'Btn_limpa_fonte
        '
        Me.Btn_limpa_fonte.BackColor = System.Drawing.Color.White
        Me.Btn_limpa_fonte.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_limpa_fonte.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_limpa_fonte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_limpa_fonte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_limpa_fonte.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!)
        Me.Btn_limpa_fonte.ForeColor = System.Drawing.Color.Black
        Me.Btn_limpa_fonte.Image = CType(resources.GetObject("Btn_limpa_fonte.Image"), System.Drawing.Image)
        Me.Btn_limpa_fonte.Location = New System.Drawing.Point(309, 5)
        Me.Btn_limpa_fonte.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_limpa_fonte.Name = "Btn_limpa_fonte"
        Me.Btn_limpa_fonte.Size = New System.Drawing.Size(56, 52)
        Me.Btn_limpa_fonte.TabIndex = 10126
        Me.Btn_limpa_fonte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_limpa_fonte.UseVisualStyleBackColor = False
        '
        'Btn_cor_Fonte
        '
        Me.Btn_cor_Fonte.BackColor = System.Drawing.Color.White
        Me.Btn_cor_Fonte.BackgroundImage = CType(resources.GetObject("Btn_cor_Fonte.BackgroundImage"), System.Drawing.Image)
        Me.Btn_cor_Fonte.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_cor_Fonte.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_cor_Fonte.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_cor_Fonte.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_cor_Fonte.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_cor_Fonte.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_cor_Fonte.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Btn_cor_Fonte.ForeColor = System.Drawing.Color.White
        Me.Btn_cor_Fonte.Location = New System.Drawing.Point(248, 5)
        Me.Btn_cor_Fonte.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_cor_Fonte.Name = "Btn_cor_Fonte"
        Me.Btn_cor_Fonte.Size = New System.Drawing.Size(56, 52)
        Me.Btn_cor_Fonte.TabIndex = 16
        Me.Btn_cor_Fonte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_cor_Fonte.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_cor_Fonte.UseVisualStyleBackColor = False
        '
        'Panel15
        '
        Me.Panel15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel15.BackColor = System.Drawing.Color.White
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel15.Controls.Add(Me.Btn_Cor_Fondo)
        Me.Panel15.Controls.Add(Me.Btn_Imagen_fundo)
        Me.Panel15.Location = New System.Drawing.Point(211, 78)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(133, 64)
        Me.Panel15.TabIndex = 10203
        '
        'Btn_Cor_Fondo
        '
        Me.Btn_Cor_Fondo.BackColor = System.Drawing.Color.White
        Me.Btn_Cor_Fondo.BackgroundImage = CType(resources.GetObject("Btn_Cor_Fondo.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Cor_Fondo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Cor_Fondo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Cor_Fondo.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_Cor_Fondo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Cor_Fondo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_Cor_Fondo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Cor_Fondo.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Btn_Cor_Fondo.ForeColor = System.Drawing.Color.White
        Me.Btn_Cor_Fondo.Location = New System.Drawing.Point(67, 5)
        Me.Btn_Cor_Fondo.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Cor_Fondo.Name = "Btn_Cor_Fondo"
        Me.Btn_Cor_Fondo.Size = New System.Drawing.Size(56, 52)
        Me.Btn_Cor_Fondo.TabIndex = 14
        Me.Btn_Cor_Fondo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Cor_Fondo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_Cor_Fondo.UseVisualStyleBackColor = False
        '
        'Btn_Imagen_fundo
        '
        Me.Btn_Imagen_fundo.BackColor = System.Drawing.Color.White
        Me.Btn_Imagen_fundo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Imagen_fundo.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_Imagen_fundo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Imagen_fundo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_Imagen_fundo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Imagen_fundo.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Btn_Imagen_fundo.ForeColor = System.Drawing.Color.White
        Me.Btn_Imagen_fundo.Image = CType(resources.GetObject("Btn_Imagen_fundo.Image"), System.Drawing.Image)
        Me.Btn_Imagen_fundo.Location = New System.Drawing.Point(5, 5)
        Me.Btn_Imagen_fundo.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Imagen_fundo.Name = "Btn_Imagen_fundo"
        Me.Btn_Imagen_fundo.Size = New System.Drawing.Size(56, 52)
        Me.Btn_Imagen_fundo.TabIndex = 15
        Me.Btn_Imagen_fundo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Imagen_fundo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_Imagen_fundo.UseVisualStyleBackColor = False
        '
        'Panel14
        '
        Me.Panel14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel14.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Controls.Add(Me.Label21)
        Me.Panel14.Location = New System.Drawing.Point(11, 78)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(193, 66)
        Me.Panel14.TabIndex = 10202
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.Color.Black
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Font = New System.Drawing.Font("Impact", 15.75!)
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(4, 5)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(181, 52)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "FUNDO               :"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.Btn_novo_conf)
        Me.Panel8.Controls.Add(Me.Btn_Deletar_config)
        Me.Panel8.Controls.Add(Me.Btn_gravar_config)
        Me.Panel8.Location = New System.Drawing.Point(467, 10)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(188, 64)
        Me.Panel8.TabIndex = 10201
        '
        'Btn_novo_conf
        '
        Me.Btn_novo_conf.BackColor = System.Drawing.Color.Transparent
        Me.Btn_novo_conf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_novo_conf.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_novo_conf.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_novo_conf.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_novo_conf.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_novo_conf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_novo_conf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_novo_conf.Image = CType(resources.GetObject("Btn_novo_conf.Image"), System.Drawing.Image)
        Me.Btn_novo_conf.Location = New System.Drawing.Point(4, 2)
        Me.Btn_novo_conf.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_novo_conf.Name = "Btn_novo_conf"
        Me.Btn_novo_conf.Size = New System.Drawing.Size(56, 52)
        Me.Btn_novo_conf.TabIndex = 10163
        Me.Btn_novo_conf.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_novo_conf.UseVisualStyleBackColor = False
        '
        'Btn_Deletar_config
        '
        Me.Btn_Deletar_config.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Deletar_config.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Deletar_config.Enabled = False
        Me.Btn_Deletar_config.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Deletar_config.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_Deletar_config.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Deletar_config.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_Deletar_config.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Deletar_config.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Deletar_config.Image = CType(resources.GetObject("Btn_Deletar_config.Image"), System.Drawing.Image)
        Me.Btn_Deletar_config.Location = New System.Drawing.Point(124, 2)
        Me.Btn_Deletar_config.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Deletar_config.Name = "Btn_Deletar_config"
        Me.Btn_Deletar_config.Size = New System.Drawing.Size(56, 52)
        Me.Btn_Deletar_config.TabIndex = 10164
        Me.Btn_Deletar_config.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_Deletar_config.UseVisualStyleBackColor = False
        '
        'Btn_gravar_config
        '
        Me.Btn_gravar_config.BackColor = System.Drawing.Color.Transparent
        Me.Btn_gravar_config.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_gravar_config.Enabled = False
        Me.Btn_gravar_config.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_gravar_config.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.Btn_gravar_config.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_gravar_config.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_gravar_config.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_gravar_config.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_gravar_config.ForeColor = System.Drawing.Color.White
        Me.Btn_gravar_config.Image = CType(resources.GetObject("Btn_gravar_config.Image"), System.Drawing.Image)
        Me.Btn_gravar_config.Location = New System.Drawing.Point(64, 2)
        Me.Btn_gravar_config.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_gravar_config.Name = "Btn_gravar_config"
        Me.Btn_gravar_config.Size = New System.Drawing.Size(56, 52)
        Me.Btn_gravar_config.TabIndex = 2
    End Sub

End Class
