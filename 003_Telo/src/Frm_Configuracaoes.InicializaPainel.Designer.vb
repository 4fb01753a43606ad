Partial Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Frm_Configuracaoes))
        Cbo_manual.Size = New Size(348, 33)
        Cbo_manual.TabIndex = 10137
        Rdb_torneios.AutoSize = True
        Rdb_torneios.BackColor = Color.White
        Rdb_torneios.Font = New Font("Impact", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Rdb_torneios.ForeColor = Color.IndianRed
        Rdb_torneios.Location = New Point(56, -4)
        Rdb_torneios.Margin = New Padding(4)
        Rdb_torneios.Name = "Rdb_torneios"
        Rdb_torneios.Size = New Size(113, 33)
        Rdb_torneios.TabIndex = 10139
        Rdb_torneios.Text = "Sistema"
        Rdb_torneios.UseVisualStyleBackColor = False
        Rdb_Manual.AutoSize = True
        Rdb_Manual.BackColor = Color.White
        Rdb_Manual.Font = New Font("Impact", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Rdb_Manual.ForeColor = Color.IndianRed
        Rdb_Manual.Location = New Point(56, 21)
        Rdb_Manual.Margin = New Padding(4)
        Rdb_Manual.Name = "Rdb_Manual"
        Rdb_Manual.Size = New Size(107, 33)
        Rdb_Manual.TabIndex = 10140
        Rdb_Manual.Text = "Manual"
        Rdb_Manual.UseVisualStyleBackColor = False
        Panel1.BackColor = Color.White
        Panel1.BorderStyle = BorderStyle.Fixed3D
        Panel1.Controls.Add(Btn_atualizar)
        Panel1.Controls.Add(Rdb_torneios)
        Panel1.Controls.Add(Rdb_Manual)
        Panel1.Location = New Point(124, 6)
        Panel1.Margin = New Padding(4)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(181, 54)
        Panel1.TabIndex = 10165
        Btn_atualizar.BackColor = Color.Transparent
        Btn_atualizar.BackgroundImageLayout = ImageLayout.Stretch
        Btn_atualizar.FlatAppearance.BorderColor = Color.Black
        Btn_atualizar.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Btn_atualizar.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_atualizar.FlatStyle = FlatStyle.Flat
        Btn_atualizar.Font = New Font("Microsoft Sans Serif", 11.25F)
        Btn_atualizar.ForeColor = Color.IndianRed
        Btn_atualizar.Image = CType(resources.GetObject("Btn_atualizar.Image"), Image)
        Btn_atualizar.Location = New Point(3, 2)
        Btn_atualizar.Margin = New Padding(4)
        Btn_atualizar.Name = "Btn_atualizar"
        Btn_atualizar.Size = New Size(49, 46)
        Btn_atualizar.TabIndex = 10169
        Btn_atualizar.TextImageRelation = TextImageRelation.ImageBeforeText
        Btn_atualizar.UseVisualStyleBackColor = False
        DateTimePicker1.CustomFormat = "MM-dd-Y"
        DateTimePicker1.Format = DateTimePickerFormat.[Short]
        DateTimePicker1.Location = New Point(16, 160)
        DateTimePicker1.Margin = New Padding(4)
        DateTimePicker1.Name = "DateTimePicker1"
        DateTimePicker1.Size = New Size(131, 37)
        DateTimePicker1.TabIndex = 10143
        DateTimePicker1.Visible = False
        Label5.BorderStyle = BorderStyle.Fixed3D
        Label5.Font = New Font("Franklin Gothic Medium", 14.25F)
        Label5.ForeColor = Color.White
        Label5.Location = New Point(85, 121)
        Label5.Margin = New Padding(4, 0, 4, 0)
        Label5.Name = "Label5"
        Label5.Size = New Size(135, 32)
        Label5.TabIndex = 10145
        Label5.Text = "ANTE"
        Label5.TextAlign = ContentAlignment.MiddleCenter
        Txt_ante_ac.Enabled = False
        Txt_ante_ac.Font = New Font("Franklin Gothic Medium", 12.0!)
        Txt_ante_ac.Location = New Point(224, 121)
        Txt_ante_ac.Margin = New Padding(4)
        Txt_ante_ac.Name = "Txt_ante_ac"
        Txt_ante_ac.ReadOnly = True
        Txt_ante_ac.Size = New Size(132, 30)
        Txt_ante_ac.TabIndex = 10144
        Txt_ante_ac.Text = "0"
        Txt_ante_ac.TextAlign = HorizontalAlignment.Center
        LbL_niv.BackColor = Color.Black
        LbL_niv.BorderStyle = BorderStyle.Fixed3D
        LbL_niv.Font = New Font("Franklin Gothic Medium", 14.25F)
        LbL_niv.ForeColor = Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        LbL_niv.Location = New Point(88, 5)
        LbL_niv.Margin = New Padding(4, 0, 4, 0)
        LbL_niv.Name = "LbL_niv"
        LbL_niv.Size = New Size(108, 50)
        LbL_niv.TabIndex = 10146
        LbL_niv.Text = "NÍVEL"
        LbL_niv.TextAlign = ContentAlignment.MiddleCenter
        txt_ante_prox.Enabled = False
        txt_ante_prox.Font = New Font("Franklin Gothic Medium", 12.0!)
        txt_ante_prox.Location = New Point(228, 119)
        txt_ante_prox.Margin = New Padding(4)
        txt_ante_prox.Name = "txt_ante_prox"
        txt_ante_prox.ReadOnly = True
        txt_ante_prox.Size = New Size(132, 30)
        txt_ante_prox.TabIndex = 10147
        txt_ante_prox.Text = "0"
        txt_ante_prox.TextAlign = HorizontalAlignment.Center
        Lbl_encabe_jogadores.BorderStyle = BorderStyle.Fixed3D
        Lbl_encabe_jogadores.Font = New Font("Franklin Gothic Medium", 14.25F)
        Lbl_encabe_jogadores.ForeColor = Color.White
        Lbl_encabe_jogadores.Location = New Point(8, 36)
        Lbl_encabe_jogadores.Margin = New Padding(4, 0, 4, 0)
        Lbl_encabe_jogadores.Name = "Lbl_encabe_jogadores"
        Lbl_encabe_jogadores.Size = New Size(165, 28)
        Lbl_encabe_jogadores.TabIndex = 10150
        Lbl_encabe_jogadores.Text = "Jogadores"
        Lbl_encabe_jogadores.TextAlign = ContentAlignment.MiddleCenter
        Txt_jog_eliminado.Font = New Font("Franklin Gothic Medium", 12.0!)
        Txt_jog_eliminado.Location = New Point(8, 66)
        Txt_jog_eliminado.Margin = New Padding(4)
        Txt_jog_eliminado.Name = "Txt_jog_eliminado"
        Txt_jog_eliminado.ReadOnly = True
        Txt_jog_eliminado.Size = New Size(172, 30)
        Txt_jog_eliminado.TabIndex = 5
        Txt_jog_eliminado.Text = "0"
        Txt_jog_eliminado.TextAlign = HorizontalAlignment.Center
        Label12.BorderStyle = BorderStyle.Fixed3D
        Label12.Font = New Font("Franklin Gothic Medium", 14.25F)
        Label12.ForeColor = Color.White
        Label12.Location = New Point(8, 170)
        Label12.Margin = New Padding(4, 0, 4, 0)
        Label12.Name = "Label12"
        Label12.Size = New Size(165, 28)
        Label12.TabIndex = 10152
        Label12.Text = "Média"
        Label12.TextAlign = ContentAlignment.MiddleCenter
        Txt_media.Font = New Font("Franklin Gothic Medium", 12.0!)
        Txt_media.Location = New Point(8, 201)
        Txt_media.Margin = New Padding(4)
        Txt_media.Name = "Txt_media"
        Txt_media.ReadOnly = True
        Txt_media.Size = New Size(171, 30)
        Txt_media.TabIndex = 6
        Txt_media.Text = "0"
        Txt_media.TextAlign = HorizontalAlignment.Center
        Lbl_encabe_rebuy.BorderStyle = BorderStyle.Fixed3D
        Lbl_encabe_rebuy.Font = New Font("Franklin Gothic Medium", 14.25F)
        Lbl_encabe_rebuy.ForeColor = Color.White
        Lbl_encabe_rebuy.Location = New Point(192, 103)
        Lbl_encabe_rebuy.Margin = New Padding(4, 0, 4, 0)
        Lbl_encabe_rebuy.Name = "Lbl_encabe_rebuy"
        Lbl_encabe_rebuy.Size = New Size(167, 27)
        Lbl_encabe_rebuy.TabIndex = 10159
        Lbl_encabe_rebuy.Text = "Rebuy-Duplo"
        Lbl_encabe_rebuy.TextAlign = ContentAlignment.MiddleCenter
        Txt_rebuy.Font = New Font("Franklin Gothic Medium", 12.0!)
        Txt_rebuy.Location = New Point(191, 133)
        Txt_rebuy.Margin = New Padding(4)
        Txt_rebuy.Name = "Txt_rebuy"
        Txt_rebuy.ReadOnly = True
        Txt_rebuy.Size = New Size(155, 30)
        Txt_rebuy.TabIndex = 2
        Txt_rebuy.Text = "0"
        Txt_rebuy.TextAlign = HorizontalAlignment.Center
        Label16.BorderStyle = BorderStyle.Fixed3D
        Label16.Font = New Font("Franklin Gothic Medium", 14.25F)
        Label16.ForeColor = Color.White
        Label16.Location = New Point(191, 169)
        Label16.Margin = New Padding(4, 0, 4, 0)
        Label16.Name = "Label16"
        Label16.Size = New Size(168, 28)
        Label16.TabIndex = 10161
        Label16.Text = "AddOn"
        Label16.TextAlign = ContentAlignment.MiddleCenter
        Txt_AddOn.Font = New Font("Franklin Gothic Medium", 12.0!)
        Txt_AddOn.Location = New Point(191, 199)
        Txt_AddOn.Margin = New Padding(4)
        Txt_AddOn.Name = "Txt_AddOn"
        Txt_AddOn.ReadOnly = True
        Txt_AddOn.Size = New Size(156, 30)
        Txt_AddOn.TabIndex = 7
        Txt_AddOn.Text = "0"
        Txt_AddOn.TextAlign = HorizontalAlignment.Center
        Label13.BorderStyle = BorderStyle.Fixed3D
        Label13.Font = New Font("Franklin Gothic Medium", 14.25F)
        Label13.ForeColor = Color.White
        Label13.Location = New Point(9, 102)
        Label13.Margin = New Padding(4, 0, 4, 0)
        Label13.Name = "Label13"
        Label13.Size = New Size(164, 28)
        Label13.TabIndex = 10163
        Label13.Text = "Tot. fichas"
        Label13.TextAlign = ContentAlignment.MiddleCenter
        txt_tot_fichas.Font = New Font("Microsoft Sans Serif", 12.0!)
        txt_tot_fichas.Location = New Point(8, 133)
        txt_tot_fichas.Margin = New Padding(4)
        txt_tot_fichas.Name = "txt_tot_fichas"
        txt_tot_fichas.ReadOnly = True
        txt_tot_fichas.Size = New Size(171, 30)
        txt_tot_fichas.TabIndex = 4
        txt_tot_fichas.Text = "0"
        txt_tot_fichas.TextAlign = HorizontalAlignment.Center
        Timer5.Interval = 1000
        ImageList1.ColorDepth = ColorDepth.Depth8Bit
        ImageList1.ImageSize = New Size(16, 16)
        ImageList1.TransparentColor = Color.Transparent
        Label14.BorderStyle = BorderStyle.Fixed3D
        Label14.Font = New Font("Franklin Gothic Medium", 14.25F)
        Label14.ForeColor = Color.White
        Label14.Location = New Point(4, 2)
        Label14.Margin = New Padding(4, 0, 4, 0)
        Label14.Name = "Label14"
        Label14.Size = New Size(172, 43)
        Label14.TabIndex = 10164
        Label14.Text = "INTERVALO"
        Label14.TextAlign = ContentAlignment.MiddleCenter
        Txt_Tempo_proximo_pausa.BackColor = SystemColors.HotTrack
        Txt_Tempo_proximo_pausa.Font = New Font("Franklin Gothic Medium", 18.0!)
        Txt_Tempo_proximo_pausa.Location = New Point(4, 49)
        Txt_Tempo_proximo_pausa.Margin = New Padding(4)
        Txt_Tempo_proximo_pausa.Name = "Txt_Tempo_proximo_pausa"
        Txt_Tempo_proximo_pausa.Size = New Size(171, 42)
        Txt_Tempo_proximo_pausa.TabIndex = 10172
        Txt_Tempo_proximo_pausa.Text = "00:00:00"
        Txt_Tempo_proximo_pausa.TextAlign = HorizontalAlignment.Center
        Label17.Font = New Font("Microsoft Sans Serif", 15.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label17.ForeColor = Color.White
        Label17.Location = New Point(141, 535)
        Label17.Margin = New Padding(4, 0, 4, 0)
        Label17.Name = "Label17"
        Label17.Size = New Size(13, 28)
        Label17.TabIndex = 10167
        Label17.Text = ":"
        Label17.TextAlign = ContentAlignment.MiddleCenter
        Txt_min_prox_break.Font = New Font("Microsoft Sans Serif", 12.0!)
        Txt_min_prox_break.Location = New Point(477, 565)
        Txt_min_prox_break.Margin = New Padding(4)
        Txt_min_prox_break.Name = "Txt_min_prox_break"
        Txt_min_prox_break.ReadOnly = True
        Txt_min_prox_break.Size = New Size(53, 30)
        Txt_min_prox_break.TabIndex = 10165
        Txt_min_prox_break.Text = "00"
        Txt_min_prox_break.TextAlign = HorizontalAlignment.Center
        Txt_segundo_prox_break.Font = New Font("Microsoft Sans Serif", 12.0!)
        Txt_segundo_prox_break.Location = New Point(504, 565)
        Txt_segundo_prox_break.Margin = New Padding(4)
        Txt_segundo_prox_break.Name = "Txt_segundo_prox_break"
        Txt_segundo_prox_break.ReadOnly = True
        Txt_segundo_prox_break.Size = New Size(12, 30)
        Txt_segundo_prox_break.TabIndex = 10166
        Txt_segundo_prox_break.Text = "00"
        Txt_segundo_prox_break.TextAlign = HorizontalAlignment.Center
        Label10.Font = New Font("Microsoft Sans Serif", 15.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label10.ForeColor = Color.White
        Label10.Location = New Point(84, 551)
        Label10.Margin = New Padding(4, 0, 4, 0)
        Label10.Name = "Label10"
        Label10.Size = New Size(17, 28)
        Label10.TabIndex = 10171
        Label10.Text = ":"
        Label10.TextAlign = ContentAlignment.MiddleCenter
        Txt_Hora.Font = New Font("Microsoft Sans Serif", 12.0!)
        Txt_Hora.Location = New Point(25, 551)
        Txt_Hora.Margin = New Padding(4)
        Txt_Hora.Name = "Txt_Hora"
        Txt_Hora.ReadOnly = True
        Txt_Hora.Size = New Size(53, 30)
        Txt_Hora.TabIndex = 10170
        Txt_Hora.Text = "00"
        Txt_Hora.TextAlign = HorizontalAlignment.Center
        Label19.BorderStyle = BorderStyle.Fixed3D
        Label19.Font = New Font("Franklin Gothic Medium", 14.25F)
        Label19.ForeColor = Color.White
        Label19.Location = New Point(189, 236)
        Label19.Margin = New Padding(4, 0, 4, 0)
        Label19.Name = "Label19"
        Label19.Size = New Size(169, 28)
        Label19.TabIndex = 10174
        Label19.Text = "Prêmio R$"
        Label19.TextAlign = ContentAlignment.MiddleCenter
        Txt_tot_premio.Font = New Font("Franklin Gothic Medium", 12.0!)
        Txt_tot_premio.Location = New Point(189, 268)
        Txt_tot_premio.Margin = New Padding(4)
        Txt_tot_premio.Name = "Txt_tot_premio"
        Txt_tot_premio.ReadOnly = True
        Txt_tot_premio.Size = New Size(157, 30)
        Txt_tot_premio.TabIndex = 3
        Txt_tot_premio.TextAlign = HorizontalAlignment.Center
        Lbl_Nivel_visual_cliente.BorderStyle = BorderStyle.Fixed3D
        Lbl_Nivel_visual_cliente.Font = New Font("Franklin Gothic Medium", 18.0!)
        Lbl_Nivel_visual_cliente.ForeColor = Color.White
        Lbl_Nivel_visual_cliente.Location = New Point(196, 5)
        Lbl_Nivel_visual_cliente.Margin = New Padding(4, 0, 4, 0)
        Lbl_Nivel_visual_cliente.Name = "Lbl_Nivel_visual_cliente"
        Lbl_Nivel_visual_cliente.Size = New Size(71, 50)
        Lbl_Nivel_visual_cliente.TabIndex = 10175
        Lbl_Nivel_visual_cliente.TextAlign = ContentAlignment.MiddleCenter
        Chk_premio_telao.AutoSize = True
        Chk_premio_telao.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Chk_premio_telao.Location = New Point(347, 242)
        Chk_premio_telao.Margin = New Padding(4)
        Chk_premio_telao.Name = "Chk_premio_telao"
        Chk_premio_telao.Size = New Size(18, 17)
        Chk_premio_telao.TabIndex = 10180
        Chk_premio_telao.UseVisualStyleBackColor = True
        Chk_tot_fichas_telao.AutoSize = True
        Chk_tot_fichas_telao.Font = New Font("Microsoft Sans Serif", 24.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Chk_tot_fichas_telao.Location = New Point(164, 108)
        Chk_tot_fichas_telao.Margin = New Padding(4)
        Chk_tot_fichas_telao.Name = "Chk_tot_fichas_telao"
        Chk_tot_fichas_telao.Size = New Size(18, 17)
        Chk_tot_fichas_telao.TabIndex = 10182
        Chk_tot_fichas_telao.UseVisualStyleBackColor = True
        Chk_jogadores_telao.AutoSize = True
        Chk_jogadores_telao.Font = New Font("Microsoft Sans Serif", 24.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Chk_jogadores_telao.Location = New Point(164, 42)
        Chk_jogadores_telao.Margin = New Padding(4)
        Chk_jogadores_telao.Name = "Chk_jogadores_telao"
        Chk_jogadores_telao.Size = New Size(18, 17)
        Chk_jogadores_telao.TabIndex = 10183
        Chk_jogadores_telao.UseVisualStyleBackColor = True
        Chk_media_telao.AutoSize = True
        Chk_media_telao.Font = New Font("Microsoft Sans Serif", 24.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Chk_media_telao.Location = New Point(164, 176)
        Chk_media_telao.Margin = New Padding(4)
        Chk_media_telao.Name = "Chk_media_telao"
        Chk_media_telao.Size = New Size(18, 17)
        Chk_media_telao.TabIndex = 10184
        Chk_media_telao.UseVisualStyleBackColor = True
        Chk_entrada_telao.AutoSize = True
        Chk_entrada_telao.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Chk_entrada_telao.Location = New Point(347, 42)
        Chk_entrada_telao.Margin = New Padding(4)
        Chk_entrada_telao.Name = "Chk_entrada_telao"
        Chk_entrada_telao.Size = New Size(18, 17)
        Chk_entrada_telao.TabIndex = 10185
        Chk_entrada_telao.UseVisualStyleBackColor = True
        Chk_rebuy_telao.AutoSize = True
        Chk_rebuy_telao.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Chk_rebuy_telao.Location = New Point(347, 107)
        Chk_rebuy_telao.Margin = New Padding(4)
        Chk_rebuy_telao.Name = "Chk_rebuy_telao"
        Chk_rebuy_telao.Size = New Size(18, 17)
        Chk_rebuy_telao.TabIndex = 10186
        Chk_rebuy_telao.UseVisualStyleBackColor = True
        Chk_addon_telao.AutoSize = True
        Chk_addon_telao.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Chk_addon_telao.Location = New Point(347, 175)
        Chk_addon_telao.Margin = New Padding(4)
        Chk_addon_telao.Name = "Chk_addon_telao"
        Chk_addon_telao.Size = New Size(18, 17)
        Chk_addon_telao.TabIndex = 10187
        Chk_addon_telao.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip2
        '
        ContextMenuStrip2.ImageScalingSize = New Size(20, 20)
        ContextMenuStrip2.Name = "ContextMenuStrip1"
        ContextMenuStrip2.Size = New Size(61, 4)
        '
        'Panel2
        '
        Panel2.BackColor = Color.Transparent
        Panel2.BorderStyle = BorderStyle.Fixed3D
        Panel2.Controls.Add(Btn_Duplicar)
        Panel2.Controls.Add(Btn_delete_manual)
        Panel2.Controls.Add(Btn_novo_manual)
        Panel2.Controls.Add(Btn_guardar)
        Panel2.Location = New Point(676, 6)
        Panel2.Margin = New Padding(4)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(251, 54)
        Panel2.TabIndex = 10189
        '
        'Btn_Duplicar
        '
        Btn_Duplicar.BackColor = Color.White
        Btn_Duplicar.Enabled = False
        Btn_Duplicar.FlatAppearance.BorderColor = Color.Black
        Btn_Duplicar.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Btn_Duplicar.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_Duplicar.FlatStyle = FlatStyle.Flat
        Btn_Duplicar.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Btn_Duplicar.Image = CType(resources.GetObject("Btn_Duplicar.Image"), Image)
        Btn_Duplicar.Location = New Point(187, 4)
        Btn_Duplicar.Margin = New Padding(4)
        Btn_Duplicar.Name = "Btn_Duplicar"
        Btn_Duplicar.Size = New Size(56, 44)
        Btn_Duplicar.TabIndex = 10145
        Btn_Duplicar.TextImageRelation = TextImageRelation.ImageBeforeText
        Btn_Duplicar.UseVisualStyleBackColor = False
        Btn_delete_manual.BackColor = Color.Transparent
        Btn_delete_manual.Enabled = False
        Btn_delete_manual.FlatAppearance.BorderColor = Color.Black
        Btn_delete_manual.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Btn_delete_manual.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_delete_manual.FlatStyle = FlatStyle.Flat
        Btn_delete_manual.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Btn_delete_manual.Image = CType(resources.GetObject("Btn_delete_manual.Image"), Image)
        Btn_delete_manual.Location = New Point(127, 4)
        Btn_delete_manual.Margin = New Padding(4)
        Btn_delete_manual.Name = "Btn_delete_manual"
        Btn_delete_manual.Size = New Size(56, 44)
        Btn_delete_manual.TabIndex = 10144
        Btn_delete_manual.TextImageRelation = TextImageRelation.ImageBeforeText
        Btn_delete_manual.UseVisualStyleBackColor = False
        Btn_novo_manual.BackColor = Color.Transparent
        Btn_novo_manual.Enabled = False
        Btn_novo_manual.FlatAppearance.BorderColor = Color.Black
        Btn_novo_manual.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Btn_novo_manual.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_novo_manual.FlatStyle = FlatStyle.Flat
        Btn_novo_manual.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Btn_novo_manual.Image = CType(resources.GetObject("Btn_novo_manual.Image"), Image)
        Btn_novo_manual.Location = New Point(4, 4)
        Btn_novo_manual.Margin = New Padding(4)
        Btn_novo_manual.Name = "Btn_novo_manual"
        Btn_novo_manual.Size = New Size(56, 44)
        Btn_novo_manual.TabIndex = 10143
        Btn_novo_manual.TextImageRelation = TextImageRelation.ImageBeforeText
        Btn_novo_manual.UseVisualStyleBackColor = False
        Btn_guardar.BackColor = Color.Transparent
        Btn_guardar.Enabled = False
        Btn_guardar.FlatAppearance.BorderColor = Color.Black
        Btn_guardar.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Btn_guardar.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_guardar.FlatStyle = FlatStyle.Flat
        Btn_guardar.Font = New Font("Microsoft Sans Serif", 11.25F)
        Btn_guardar.ForeColor = Color.White
        Btn_guardar.Image = CType(resources.GetObject("Btn_guardar.Image"), Image)
        Btn_guardar.Location = New Point(65, 4)
        Btn_guardar.Margin = New Padding(4)
        Btn_guardar.Name = "Btn_guardar"
        Btn_guardar.Size = New Size(56, 44)
        Btn_guardar.TabIndex = 10090
        Btn_guardar.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Panel3.BackColor = Color.White
        Panel3.BorderStyle = BorderStyle.Fixed3D
        Panel3.Controls.Add(Cbo_manual)
        Panel3.Controls.Add(Cbo_torneios)
        Panel3.Location = New Point(311, 6)
        Panel3.Margin = New Padding(4)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(363, 54)
        Panel3.TabIndex = 10166
        '
        'Panel_titulo
        '
        Panel_titulo.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left), AnchorStyles)
        Panel_titulo.BackColor = Color.AliceBlue
        Panel_titulo.BorderStyle = BorderStyle.Fixed3D
        Panel_titulo.Controls.Add(Lbl_Tititulo)
        Panel_titulo.Location = New Point(5, 5)
        Panel_titulo.Margin = New Padding(4)
        Panel_titulo.Name = "Panel_titulo"
        Panel_titulo.Size = New Size(115, 56)
        Panel_titulo.TabIndex = 10190
        '
        'Lbl_Tititulo
        '
        Lbl_Tititulo.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left), AnchorStyles)
        Lbl_Tititulo.BackColor = Color.Black
        Lbl_Tititulo.BorderStyle = BorderStyle.Fixed3D
        Lbl_Tititulo.Font = New Font("Impact", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Lbl_Tititulo.ForeColor = Color.White
        Lbl_Tititulo.Location = New Point(4, 5)
        Lbl_Tititulo.Margin = New Padding(4, 0, 4, 0)
        Lbl_Tititulo.Name = "Lbl_Tititulo"
        Lbl_Tititulo.Size = New Size(101, 52)
        Lbl_Tititulo.TabIndex = 0
        Lbl_Tititulo.Text = "TORNEIO"
        Lbl_Tititulo.TextAlign = ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Panel4.BackColor = Color.White
        Panel4.BorderStyle = BorderStyle.Fixed3D
        Panel4.Controls.Add(Dgv_Niveis)
        Panel4.Font = New Font("Franklin Gothic Medium", 12.0!)
        Panel4.Location = New Point(7, 70)
        Panel4.Margin = New Padding(4)
        Panel4.Name = "Panel4"
        Panel4.Size = New Size(920, 246)
        Panel4.TabIndex = 10191
        '
        'Panel6
        '
        Panel6.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left), AnchorStyles)
        Panel6.BackColor = Color.White
        Panel6.BorderStyle = BorderStyle.Fixed3D
        Panel6.Controls.Add(Btn_Tutorial)
        Panel6.Controls.Add(Btn_escondi)
        Panel6.Controls.Add(Button1)
        Panel6.Controls.Add(Btn_maximizar)
        Panel6.Controls.Add(Btn_full_tela)
        Panel6.Location = New Point(955, 1)
        Panel6.Margin = New Padding(4)
        Panel6.Name = "Panel6"
        Panel6.Size = New Size(363, 66)
        Panel6.TabIndex = 10194
        '
        'Btn_Tutorial
        '
        Btn_Tutorial.FlatAppearance.BorderColor = Color.Black
        Btn_Tutorial.FlatAppearance.MouseDownBackColor = Color.Gray
        Btn_Tutorial.FlatAppearance.MouseOverBackColor = Color.Silver
        Btn_Tutorial.FlatStyle = FlatStyle.Flat
        Btn_Tutorial.Font = New Font("Franklin Gothic Demi", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Btn_Tutorial.Location = New Point(7, 4)
        Btn_Tutorial.Margin = New Padding(4)
        Btn_Tutorial.Name = "Btn_Tutorial"
        Btn_Tutorial.Size = New Size(121, 46)
        Btn_Tutorial.TabIndex = 10205
        Btn_Tutorial.Text = "AJUDA"
        Btn_Tutorial.UseVisualStyleBackColor = True
        Btn_escondi.BackColor = Color.Transparent
        Btn_escondi.FlatAppearance.BorderColor = Color.Black
        Btn_escondi.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Btn_escondi.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_escondi.FlatStyle = FlatStyle.Flat
        Btn_escondi.Font = New Font("Microsoft Sans Serif", 11.25F)
        Btn_escondi.Image = CType(resources.GetObject("Btn_escondi.Image"), Image)
        Btn_escondi.Location = New Point(299, 4)
        Btn_escondi.Margin = New Padding(4)
        Btn_escondi.Name = "Btn_escondi"
        Btn_escondi.Size = New Size(56, 46)
        Btn_escondi.TabIndex = 10177
        Btn_escondi.TextImageRelation = TextImageRelation.ImageBeforeText
        Btn_escondi.UseVisualStyleBackColor = False
        Button1.BackColor = Color.Transparent
        Button1.BackgroundImageLayout = ImageLayout.Stretch
        Button1.FlatAppearance.BorderColor = Color.Black
        Button1.FlatAppearance.MouseDownBackColor = Color.DimGray
        Button1.FlatAppearance.MouseOverBackColor = Color.Silver
        Button1.FlatStyle = FlatStyle.Flat
        Button1.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Button1.ForeColor = Color.Black
        Button1.Image = CType(resources.GetObject("Button1.Image"), Image)
        Button1.Location = New Point(127, 4)
        Button1.Margin = New Padding(4)
        Button1.Name = "Button1"
        Button1.Size = New Size(64, 46)
        Button1.TabIndex = 10206
        Button1.TextImageRelation = TextImageRelation.ImageBeforeText
        Button1.UseVisualStyleBackColor = False
        Btn_maximizar.BackColor = Color.Transparent
        Btn_maximizar.FlatAppearance.BorderColor = Color.Black
        Btn_maximizar.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Btn_maximizar.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_maximizar.FlatStyle = FlatStyle.Flat
        Btn_maximizar.Font = New Font("Microsoft Sans Serif", 11.25F)
        Btn_maximizar.Image = CType(resources.GetObject("Btn_maximizar.Image"), Image)
        Btn_maximizar.Location = New Point(241, 4)
        Btn_maximizar.Margin = New Padding(4)
        Btn_maximizar.Name = "Btn_maximizar"
        Btn_maximizar.Size = New Size(56, 46)
        Btn_maximizar.TabIndex = 10188
        Btn_maximizar.TextImageRelation = TextImageRelation.ImageBeforeText
        Btn_maximizar.UseVisualStyleBackColor = False
        Btn_full_tela.BackColor = Color.Transparent
        Btn_full_tela.BackgroundImage = CType(resources.GetObject("Btn_full_tela.BackgroundImage"), Image)
        Btn_full_tela.BackgroundImageLayout = ImageLayout.Stretch
        Btn_full_tela.FlatAppearance.BorderColor = Color.Black
        Btn_full_tela.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Btn_full_tela.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_full_tela.FlatStyle = FlatStyle.Flat
        Btn_full_tela.Font = New Font("Microsoft Sans Serif", 11.25F)
        Btn_full_tela.Location = New Point(187, 4)
        Btn_full_tela.Margin = New Padding(4)
        Btn_full_tela.Name = "Btn_full_tela"
        Btn_full_tela.Size = New Size(56, 46)
        Btn_full_tela.TabIndex = 10168
        Btn_full_tela.TextImageRelation = TextImageRelation.ImageBeforeText
        Btn_full_tela.UseVisualStyleBackColor = False
        Button7.Location = New Point(827, 553)
        Button7.Margin = New Padding(4)
        Button7.Name = "Button7"
        Button7.Size = New Size(133, 37)
        Button7.TabIndex = 10199
        Button7.Text = "Button7"
        Button7.UseVisualStyleBackColor = True
        Button7.Visible = False
        '
        'Panel7
        '
        Panel7.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left), AnchorStyles)
        Panel7.BackColor = Color.White
        Panel7.BorderStyle = BorderStyle.Fixed3D
        Panel7.Controls.Add(Label18)
        Panel7.Controls.Add(Cbo_id_config)
        Panel7.Location = New Point(12, 10)
        Panel7.Margin = New Padding(4)
        Panel7.Name = "Panel7"
        Panel7.Size = New Size(449, 62)
        Panel7.TabIndex = 10197
        '
        'Panel5
        '
        Panel5.BackColor = Color.Black
        Panel5.BorderStyle = BorderStyle.Fixed3D
        Panel5.Controls.Add(Btn_down)
        Panel5.Controls.Add(Btn_Up)
        Panel5.Controls.Add(Txt_Minutos)
        Panel5.Controls.Add(ProgressBar1)
        Panel5.Controls.Add(Lbl_Anim_pausa2)
        Panel5.Controls.Add(PictureBox2)
        Panel5.Controls.Add(Lbl_Anim_pausa)
        Panel5.Controls.Add(Lbl_encabe_pedido_anter)
        Panel5.Controls.Add(txt_Segundos)
        Panel5.Controls.Add(Btn_Play)
        Panel5.Controls.Add(Btn_pausa)
        Panel5.Controls.Add(Label3)
        Panel5.Location = New Point(7, 386)
        Panel5.Margin = New Padding(4)
        Panel5.Name = "Panel5"
        Panel5.Size = New Size(364, 95)
        Panel5.TabIndex = 10198
        '
        'Btn_down
        '
        Btn_down.FlatAppearance.BorderColor = Color.White
        Btn_down.FlatAppearance.CheckedBackColor = Color.White
        Btn_down.FlatAppearance.MouseDownBackColor = Color.Silver
        Btn_down.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_down.FlatStyle = FlatStyle.Flat
        Btn_down.Image = CType(resources.GetObject("Btn_down.Image"), Image)
        Btn_down.Location = New Point(140, 65)
        Btn_down.Margin = New Padding(4)
        Btn_down.Name = "Btn_down"
        Btn_down.Size = New Size(29, 23)
        Btn_down.TabIndex = 10122
        Btn_down.UseVisualStyleBackColor = True
        '
        'Btn_Up
        '
        Btn_Up.FlatAppearance.BorderColor = Color.White
        Btn_Up.FlatAppearance.CheckedBackColor = Color.White
        Btn_Up.FlatAppearance.MouseDownBackColor = Color.Silver
        Btn_Up.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_Up.FlatStyle = FlatStyle.Flat
        Btn_Up.Image = CType(resources.GetObject("Btn_Up.Image"), Image)
        Btn_Up.Location = New Point(140, 44)
        Btn_Up.Margin = New Padding(4)
        Btn_Up.Name = "Btn_Up"
        Btn_Up.Size = New Size(29, 23)
        Btn_Up.TabIndex = 10121
        Btn_Up.UseVisualStyleBackColor = True
        '
        'Txt_Minutos
        '
        Txt_Minutos.Font = New Font("Franklin Gothic Medium", 18.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Txt_Minutos.Location = New Point(85, 44)
        Txt_Minutos.Margin = New Padding(4)
        Txt_Minutos.Name = "Txt_Minutos"
        Txt_Minutos.ReadOnly = True
        Txt_Minutos.Size = New Size(52, 42)
        Txt_Minutos.TabIndex = 10093
        Txt_Minutos.Text = "00"
        Txt_Minutos.TextAlign = HorizontalAlignment.Center
        '
        'PictureBox2
        '
        PictureBox2.BackColor = Color.White
        PictureBox2.BorderStyle = BorderStyle.Fixed3D
        PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), Image)
        PictureBox2.Location = New Point(3, 2)
        PictureBox2.Margin = New Padding(4)
        PictureBox2.Name = "PictureBox2"
        PictureBox2.Size = New Size(80, 84)
        PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox2.TabIndex = 10092
        PictureBox2.TabStop = False
        '
        'Lbl_Anim_pausa
        '
        Lbl_Anim_pausa.BackColor = Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Lbl_Anim_pausa.BorderStyle = BorderStyle.Fixed3D
        Lbl_Anim_pausa.Cursor = Cursors.Default
        Lbl_Anim_pausa.FlatStyle = FlatStyle.Flat
        Lbl_Anim_pausa.Font = New Font("Microsoft Sans Serif", 15.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Lbl_Anim_pausa.ForeColor = Color.Lime
        Lbl_Anim_pausa.Image = CType(resources.GetObject("Lbl_Anim_pausa.Image"), Image)
        Lbl_Anim_pausa.ImageAlign = ContentAlignment.MiddleRight
        Lbl_Anim_pausa.Location = New Point(184, 5)
        Lbl_Anim_pausa.Margin = New Padding(4, 0, 4, 0)
        Lbl_Anim_pausa.Name = "Lbl_Anim_pausa"
        Lbl_Anim_pausa.Size = New Size(171, 36)
        Lbl_Anim_pausa.TabIndex = 10119
        Lbl_Anim_pausa.TextAlign = ContentAlignment.MiddleCenter
        Lbl_Anim_pausa.Visible = False
        '
        'Lbl_encabe_pedido_anter
        '
        Lbl_encabe_pedido_anter.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left), AnchorStyles)
        Lbl_encabe_pedido_anter.BackColor = Color.White
        Lbl_encabe_pedido_anter.BorderStyle = BorderStyle.Fixed3D
        Lbl_encabe_pedido_anter.Font = New Font("Franklin Gothic Medium", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Lbl_encabe_pedido_anter.ForeColor = Color.Black
        Lbl_encabe_pedido_anter.Location = New Point(85, 2)
        Lbl_encabe_pedido_anter.Margin = New Padding(4, 0, 4, 0)
        Lbl_encabe_pedido_anter.Name = "Lbl_encabe_pedido_anter"
        Lbl_encabe_pedido_anter.Size = New Size(272, 39)
        Lbl_encabe_pedido_anter.TabIndex = 0
        Lbl_encabe_pedido_anter.Text = "TEMPO"
        Lbl_encabe_pedido_anter.TextAlign = ContentAlignment.MiddleLeft
        '
        'Btn_Play
        '
        Btn_Play.BackgroundImageLayout = ImageLayout.Stretch
        Btn_Play.Enabled = False
        Btn_Play.FlatAppearance.BorderColor = Color.White
        Btn_Play.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Btn_Play.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_Play.FlatStyle = FlatStyle.Flat
        Btn_Play.Font = New Font("Microsoft Sans Serif", 11.25F)
        Btn_Play.Image = CType(resources.GetObject("Btn_Play.Image"), Image)
        Btn_Play.Location = New Point(301, 46)
        Btn_Play.Margin = New Padding(4)
        Btn_Play.Name = "Btn_Play"
        Btn_Play.Size = New Size(56, 43)
        Btn_Play.TabIndex = 10114
        Btn_Play.TextImageRelation = TextImageRelation.ImageBeforeText
        Btn_Play.UseVisualStyleBackColor = True
        '
        'Btn_pausa
        '
        Btn_pausa.BackgroundImageLayout = ImageLayout.Stretch
        Btn_pausa.Enabled = False
        Btn_pausa.FlatAppearance.BorderColor = Color.White
        Btn_pausa.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Btn_pausa.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_pausa.FlatStyle = FlatStyle.Flat
        Btn_pausa.Font = New Font("Microsoft Sans Serif", 11.25F)
        Btn_pausa.Image = CType(resources.GetObject("Btn_pausa.Image"), Image)
        Btn_pausa.Location = New Point(245, 46)
        Btn_pausa.Margin = New Padding(4)
        Btn_pausa.Name = "Btn_pausa"
        Btn_pausa.Size = New Size(52, 43)
        Btn_pausa.TabIndex = 10113
        Btn_pausa.TextImageRelation = TextImageRelation.ImageBeforeText
        Btn_pausa.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Panel10.BackColor = Color.Black
        Panel10.BorderStyle = BorderStyle.Fixed3D
        Panel10.Controls.Add(Btn_prox_nivel)
        Panel10.Controls.Add(Btn_Ant_nivel)
        Panel10.Controls.Add(Lbl_Nivel_visual_cliente)
        Panel10.Controls.Add(txt_niv_id)
        Panel10.Controls.Add(LbL_niv)
        Panel10.Controls.Add(PictureBox9)
        Panel10.Controls.Add(Label1)
        Panel10.Location = New Point(7, 321)
        Panel10.Margin = New Padding(4)
        Panel10.Name = "Panel10"
        Panel10.Size = New Size(364, 63)
        Panel10.TabIndex = 10200
        '
        'Btn_prox_nivel
        '
        Btn_prox_nivel.Enabled = False
        Btn_prox_nivel.FlatAppearance.BorderColor = Color.White
        Btn_prox_nivel.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Btn_prox_nivel.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_prox_nivel.FlatStyle = FlatStyle.Flat
        Btn_prox_nivel.Image = CType(resources.GetObject("Btn_prox_nivel.Image"), Image)
        Btn_prox_nivel.Location = New Point(313, 5)
        Btn_prox_nivel.Margin = New Padding(4)
        Btn_prox_nivel.Name = "Btn_prox_nivel"
        Btn_prox_nivel.Size = New Size(43, 50)
        Btn_prox_nivel.TabIndex = 10115
        Btn_prox_nivel.UseVisualStyleBackColor = True
        '
        'Btn_Ant_nivel
        '
        Btn_Ant_nivel.Enabled = False
        Btn_Ant_nivel.FlatAppearance.BorderColor = Color.White
        Btn_Ant_nivel.FlatAppearance.MouseDownBackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Btn_Ant_nivel.FlatAppearance.MouseOverBackColor = Color.Gray
        Btn_Ant_nivel.FlatStyle = FlatStyle.Flat
        Btn_Ant_nivel.Image = CType(resources.GetObject("Btn_Ant_nivel.Image"), Image)
        Btn_Ant_nivel.Location = New Point(269, 5)
        Btn_Ant_nivel.Margin = New Padding(4)
        Btn_Ant_nivel.Name = "Btn_Ant_nivel"
        Btn_Ant_nivel.Size = New Size(43, 50)
        Btn_Ant_nivel.TabIndex = 10116
        Btn_Ant_nivel.UseVisualStyleBackColor = True
        '
        'PictureBox9
        '
        PictureBox9.BackColor = Color.Transparent
        PictureBox9.BorderStyle = BorderStyle.Fixed3D
        PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), Image)
        PictureBox9.Location = New Point(3, 2)
        PictureBox9.Margin = New Padding(4)
        PictureBox9.Name = "PictureBox9"
        PictureBox9.Size = New Size(80, 52)
        PictureBox9.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox9.TabIndex = 10092
        PictureBox9.TabStop = False
        '
        'Label1
        '
        Label1.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) Or AnchorStyles.Left), AnchorStyles)
        Label1.BackColor = Color.White
        Label1.BorderStyle = BorderStyle.Fixed3D
        Label1.Font = New Font("Franklin Gothic Medium", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label1.ForeColor = Color.Black
        Label1.Location = New Point(85, 2)
        Label1.Margin = New Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(273, 54)
        Label1.TabIndex = 0
        Label1.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel9
        '
        Panel9.BackColor = Color.Black
        Panel9.BorderStyle = BorderStyle.Fixed3D
        Panel9.Controls.Add(Txt_SBlind)
        Panel9.Controls.Add(Label4)
        Panel9.Controls.Add(PictureBox8)
        Panel9.Controls.Add(Label15)
        Panel9.Controls.Add(Label6)
        Panel9.Controls.Add(Txt_Bblind)
        Panel9.Controls.Add(Txt_ante_ac)
        Panel9.Controls.Add(Label5)
        Panel9.Location = New Point(377, 321)
        Panel9.Margin = New Padding(4)
        Panel9.Name = "Panel9"
        Panel9.Size = New Size(364, 160)
        Panel9.TabIndex = 10201
        '
        'PictureBox8
        '
        PictureBox8.BackColor = Color.White
        PictureBox8.BorderStyle = BorderStyle.Fixed3D
        PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), Image)
        PictureBox8.Location = New Point(3, 37)
        PictureBox8.Margin = New Padding(4)
        PictureBox8.Name = "PictureBox8"
        PictureBox8.Size = New Size(80, 116)
        PictureBox8.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox8.TabIndex = 10092
        PictureBox8.TabStop = False
        '
        'Label15
        '
        Label15.BackColor = Color.Black
        Label15.BorderStyle = BorderStyle.Fixed3D
        Label15.Dock = DockStyle.Top
        Label15.Font = New Font("Franklin Gothic Medium", 14.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label15.ForeColor = Color.White
        Label15.Location = New Point(0, 0)
        Label15.Margin = New Padding(4, 0, 4, 0)
        Label15.Name = "Label15"
        Label15.Size = New Size(360, 34)
        Label15.TabIndex = 0
        Label15.Text = "ATUAL BLINDS"
        Label15.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Label20.BorderStyle = BorderStyle.Fixed3D
        Label20.Font = New Font("Franklin Gothic Medium", 14.25F)
        Label20.ForeColor = Color.White
        Label20.Location = New Point(89, 119)
        Label20.Margin = New Padding(4, 0, 4, 0)
        Label20.Name = "Label20"
        Label20.Size = New Size(133, 32)
        Label20.TabIndex = 10150
        Label20.Text = "ANTE"
        Label20.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Label2.BorderStyle = BorderStyle.Fixed3D
        Label2.Font = New Font("Franklin Gothic Medium", 14.25F)
        Label2.ForeColor = Color.White
        Label2.Location = New Point(89, 38)
        Label2.Margin = New Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(133, 41)
        Label2.TabIndex = 10148
        Label2.Text = "SMALL"
        Label2.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Label11.BorderStyle = BorderStyle.Fixed3D
        Label11.Font = New Font("Franklin Gothic Medium", 14.25F)
        Label11.ForeColor = Color.White
        Label11.Location = New Point(228, 38)
        Label11.Margin = New Padding(4, 0, 4, 0)
        Label11.Name = "Label11"
        Label11.Size = New Size(133, 41)
        Label11.TabIndex = 10149
        Label11.Text = "BIG"
        Label11.TextAlign = ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Panel11.BackColor = Color.Black
        Panel11.BorderStyle = BorderStyle.Fixed3D
        Panel11.Controls.Add(Txt_focus)
        Panel11.Controls.Add(Label14)
        Panel11.Controls.Add(Txt_Tempo_proximo_pausa)
        Panel11.Location = New Point(744, 353)
        Panel11.Margin = New Padding(4)
        Panel11.Name = "Panel11"
        Panel11.Size = New Size(184, 101)
        Panel11.TabIndex = 10202
        '
        'Txt_focus
        '
        Txt_focus.Location = New Point(-4, 148)
        Txt_focus.Margin = New Padding(4)
        Txt_focus.Name = "Txt_focus"
        Txt_focus.Size = New Size(132, 37)
        Txt_focus.TabIndex = 10199
        '
        'Panel12
        '
        Panel12.BackColor = Color.Black
        Panel12.BorderStyle = BorderStyle.Fixed3D
        Panel12.Controls.Add(Chk_tot_fichas_telao)
        Panel12.Controls.Add(Chk_jogadores_telao)
        Panel12.Controls.Add(Chk_media_telao)
        Panel12.Controls.Add(Chk_Modificar_manualmente)
        Panel12.Controls.Add(Label8)
        Panel12.Controls.Add(Lbl_encabe_jogadores)
        Panel12.Controls.Add(Txt_jog_eliminado)
        Panel12.Controls.Add(Txt_media)
        Panel12.Controls.Add(Label12)
        Panel12.Controls.Add(txt_tot_fichas)
        Panel12.Controls.Add(Label13)
        Panel12.Controls.Add(Chk_entrada_telao)
        Panel12.Controls.Add(Txt_Entradas)
        Panel12.Controls.Add(Lbl_encabe_entradas)
        Panel12.Controls.Add(Txt_rebuy)
        Panel12.Controls.Add(Chk_Data_e_Hora_telao)
        Panel12.Controls.Add(Chk_addon_telao)
        Panel12.Controls.Add(Txt_AddOn)
        Panel12.Controls.Add(Chk_rebuy_telao)
        Panel12.Controls.Add(Txt_tot_premio)
        Panel12.Controls.Add(Chk_premio_telao)
        Panel12.Controls.Add(Lbl_encabe_rebuy)
        Panel12.Controls.Add(Label16)
        Panel12.Controls.Add(Label19)
        Panel12.Location = New Point(931, 7)
        Panel12.Margin = New Padding(4)
        Panel12.Name = "Panel12"
    End Sub

End Class
