Imports System.Media
Partial Public Class Frm_Configuracaoes
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Configuracaoes))
        '
        'Btn_gravar_config
        '
        Me.Btn_gravar_config.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_gravar_config.UseVisualStyleBackColor = False
        '
        'Btn_acha_nivel
        '
        Me.Btn_acha_nivel.BackColor = System.Drawing.Color.Black
        Me.Btn_acha_nivel.Location = New System.Drawing.Point(1485, 315)
        Me.Btn_acha_nivel.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_acha_nivel.Name = "Btn_acha_nivel"
        Me.Btn_acha_nivel.Size = New System.Drawing.Size(244, 37)
        Me.Btn_acha_nivel.TabIndex = 10200
        Me.Btn_acha_nivel.Text = " Btn_prox_nivel_Click(sender,e)"
        Me.Btn_acha_nivel.UseVisualStyleBackColor = False
        Me.Btn_acha_nivel.Visible = False
        '
        'TabPage_Sorteio_mesas
        '
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.chk_eliminacoes)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.btnFechaMesa)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.BtnSorteioMesaFinal)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Btn_Ver_no_telao)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Panel36)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Panel33)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Btn_sortear)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Panel31)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Panel32)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Panel30)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Panel29)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Panel28)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Panel27)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Panel25)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Panel26)
        Me.TabPage_Sorteio_mesas.Controls.Add(Me.Panel24)
        Me.TabPage_Sorteio_mesas.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_Sorteio_mesas.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage_Sorteio_mesas.Name = "TabPage_Sorteio_mesas"
        Me.TabPage_Sorteio_mesas.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage_Sorteio_mesas.Size = New System.Drawing.Size(1309, 494)
        Me.TabPage_Sorteio_mesas.TabIndex = 2
        Me.TabPage_Sorteio_mesas.Text = "Sorteio mesas"
        Me.TabPage_Sorteio_mesas.UseVisualStyleBackColor = True
        '
        'chk_eliminacoes
        '
        Me.chk_eliminacoes.AutoSize = True
        Me.chk_eliminacoes.Font = New System.Drawing.Font("Franklin Gothic Demi", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_eliminacoes.Location = New System.Drawing.Point(445, 402)
        Me.chk_eliminacoes.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_eliminacoes.Name = "chk_eliminacoes"
        Me.chk_eliminacoes.Size = New System.Drawing.Size(174, 25)
        Me.chk_eliminacoes.TabIndex = 10233
        Me.chk_eliminacoes.Text = "Limpa Eliminações"
        Me.chk_eliminacoes.UseVisualStyleBackColor = True
        '
        'btnFechaMesa
        '
        Me.btnFechaMesa.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnFechaMesa.BackColor = System.Drawing.Color.Silver
        Me.btnFechaMesa.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnFechaMesa.FlatAppearance.BorderSize = 2
        Me.btnFechaMesa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFechaMesa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFechaMesa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFechaMesa.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!)
        Me.btnFechaMesa.ForeColor = System.Drawing.Color.Black
        Me.btnFechaMesa.Image = CType(resources.GetObject("btnFechaMesa.Image"), System.Drawing.Image)
        Me.btnFechaMesa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFechaMesa.Location = New System.Drawing.Point(387, 436)
        Me.btnFechaMesa.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFechaMesa.Name = "btnFechaMesa"
        Me.btnFechaMesa.Size = New System.Drawing.Size(225, 50)
        Me.btnFechaMesa.TabIndex = 10231
        Me.btnFechaMesa.Text = "Fechar Mesa"
        Me.btnFechaMesa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFechaMesa.UseVisualStyleBackColor = False
        '
        'BtnSorteioMesaFinal
        '
        Me.BtnSorteioMesaFinal.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.BtnSorteioMesaFinal.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnSorteioMesaFinal.Enabled = False
        Me.BtnSorteioMesaFinal.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnSorteioMesaFinal.FlatAppearance.BorderSize = 2
        Me.BtnSorteioMesaFinal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Green
        Me.BtnSorteioMesaFinal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnSorteioMesaFinal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSorteioMesaFinal.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!)
        Me.BtnSorteioMesaFinal.ForeColor = System.Drawing.Color.Black
        Me.BtnSorteioMesaFinal.Image = CType(resources.GetObject("BtnSorteioMesaFinal.Image"), System.Drawing.Image)
        Me.BtnSorteioMesaFinal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSorteioMesaFinal.Location = New System.Drawing.Point(619, 436)
        Me.BtnSorteioMesaFinal.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSorteioMesaFinal.Name = "BtnSorteioMesaFinal"
        Me.BtnSorteioMesaFinal.Size = New System.Drawing.Size(189, 50)
        Me.BtnSorteioMesaFinal.TabIndex = 10230
        Me.BtnSorteioMesaFinal.Text = "Mesa final"
        Me.BtnSorteioMesaFinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSorteioMesaFinal.UseVisualStyleBackColor = False
        '
        'Btn_Ver_no_telao
        '
        Me.Btn_Ver_no_telao.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Btn_Ver_no_telao.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Ver_no_telao.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Ver_no_telao.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Ver_no_telao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Ver_no_telao.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!)
        Me.Btn_Ver_no_telao.ForeColor = System.Drawing.Color.Black
        Me.Btn_Ver_no_telao.Image = CType(resources.GetObject("Btn_Ver_no_telao.Image"), System.Drawing.Image)
        Me.Btn_Ver_no_telao.Location = New System.Drawing.Point(1156, 336)
        Me.Btn_Ver_no_telao.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Ver_no_telao.Name = "Btn_Ver_no_telao"
        Me.Btn_Ver_no_telao.Size = New System.Drawing.Size(143, 68)
        Me.Btn_Ver_no_telao.TabIndex = 10228
        Me.Btn_Ver_no_telao.Text = "Ver no "
        Me.Btn_Ver_no_telao.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_Ver_no_telao.UseVisualStyleBackColor = True
        '
        'Panel36
        '
        Me.Panel36.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel36.BackColor = System.Drawing.Color.Black
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel36.Controls.Add(Me.Btn_jog_sorteio)
        Me.Panel36.Controls.Add(Me.Panel35)
        Me.Panel36.Controls.Add(Me.Btn_Qtd_mesa)
        Me.Panel36.Controls.Add(Me.Panel34)
        Me.Panel36.Location = New System.Drawing.Point(569, 336)
        Me.Panel36.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(584, 67)
        Me.Panel36.TabIndex = 10227
        '
        'Btn_jog_sorteio
        '
        Me.Btn_jog_sorteio.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Btn_jog_sorteio.BackColor = System.Drawing.Color.Black
        Me.Btn_jog_sorteio.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_jog_sorteio.FlatAppearance.BorderSize = 3
        Me.Btn_jog_sorteio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_jog_sorteio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_jog_sorteio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_jog_sorteio.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_jog_sorteio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Btn_jog_sorteio.Location = New System.Drawing.Point(4, 5)
        Me.Btn_jog_sorteio.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_jog_sorteio.Name = "Btn_jog_sorteio"
        Me.Btn_jog_sorteio.Size = New System.Drawing.Size(131, 53)
        Me.Btn_jog_sorteio.TabIndex = 10224
        Me.Btn_jog_sorteio.Text = "0"
        Me.Btn_jog_sorteio.UseVisualStyleBackColor = False
        '
        'Panel35
        '
        Me.Panel35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel35.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel35.Controls.Add(Me.Label31)
        Me.Panel35.Location = New System.Drawing.Point(447, 5)
        Me.Panel35.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(128, 53)
        Me.Panel35.TabIndex = 10226
        '
        'Label31
        '
        Me.Label31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label31.BackColor = System.Drawing.Color.Black
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(3, 2)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(123, 47)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "mesa(s)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Qtd_mesa
        '
        Me.Btn_Qtd_mesa.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Btn_Qtd_mesa.BackColor = System.Drawing.Color.Black
        Me.Btn_Qtd_mesa.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_Qtd_mesa.FlatAppearance.BorderSize = 3
        Me.Btn_Qtd_mesa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Qtd_mesa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_Qtd_mesa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Qtd_mesa.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Qtd_mesa.ForeColor = System.Drawing.Color.FromArgb(0, 64, 0)
        Me.Btn_Qtd_mesa.Location = New System.Drawing.Point(316, 5)
        Me.Btn_Qtd_mesa.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Qtd_mesa.Name = "Btn_Qtd_mesa"
        Me.Btn_Qtd_mesa.Size = New System.Drawing.Size(125, 54)
        Me.Btn_Qtd_mesa.TabIndex = 10223
        Me.Btn_Qtd_mesa.UseVisualStyleBackColor = False
        '
        'Panel34
        '
        Me.Panel34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel34.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel34.Controls.Add(Me.Label27)
        Me.Panel34.Location = New System.Drawing.Point(140, 5)
        Me.Panel34.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(168, 53)
        Me.Panel34.TabIndex = 10225
        '
        'Label27
        '
        Me.Label27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.BackColor = System.Drawing.Color.Black
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label27.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(3, 2)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(161, 47)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Jog. em "
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel33
        '
        Me.Panel33.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel33.BackColor = System.Drawing.Color.White
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel33.Controls.Add(Me.Dgv_sorteio_jog_ja)
        Me.Panel33.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel33.Location = New System.Drawing.Point(451, 9)
        Me.Panel33.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(851, 324)
        Me.Panel33.TabIndex = 10220
        '
        'Dgv_sorteio_jog_ja
        '
        Me.Dgv_sorteio_jog_ja.AllowUserToAddRows = False
        Me.Dgv_sorteio_jog_ja.AllowUserToDeleteRows = False
        Me.Dgv_sorteio_jog_ja.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.Dgv_sorteio_jog_ja.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Dgv_sorteio_jog_ja.BackgroundColor = System.Drawing.Color.White
        Me.Dgv_sorteio_jog_ja.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Dgv_sorteio_jog_ja.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_sorteio_jog_ja.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_sorteio_jog_ja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_sorteio_jog_ja.ContextMenuStrip = Me.ContextMenuStrip_Eliminacao
        Me.Dgv_sorteio_jog_ja.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv_sorteio_jog_ja.Location = New System.Drawing.Point(0, 0)
        Me.Dgv_sorteio_jog_ja.Margin = New System.Windows.Forms.Padding(4)
        Me.Dgv_sorteio_jog_ja.Name = "Dgv_sorteio_jog_ja"
        Me.Dgv_sorteio_jog_ja.ReadOnly = True
        Me.Dgv_sorteio_jog_ja.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_sorteio_jog_ja.RowHeadersVisible = False
        Me.Dgv_sorteio_jog_ja.RowHeadersWidth = 51
        Me.Dgv_sorteio_jog_ja.Size = New System.Drawing.Size(847, 320)
        Me.Dgv_sorteio_jog_ja.TabIndex = 10185
        '
        'ContextMenuStrip_Eliminacao
        '
        Me.ContextMenuStrip_Eliminacao.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_Eliminacao.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UltimaColocaçãoToolStripMenuItem, Me.ToolStripMenuItemZera_mesa_e_posicao, Me.ToolStripMenuItem_zerar_tudo_mesas_e_posicoes})
        Me.ContextMenuStrip_Eliminacao.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip_Eliminacao.Size = New System.Drawing.Size(278, 82)
        '
        'UltimaColocaçãoToolStripMenuItem
        '
        Me.UltimaColocaçãoToolStripMenuItem.Image = CType(resources.GetObject("UltimaColocaçãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UltimaColocaçãoToolStripMenuItem.Name = "UltimaColocaçãoToolStripMenuItem"
        Me.UltimaColocaçãoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.UltimaColocaçãoToolStripMenuItem.Size = New System.Drawing.Size(277, 26)
        Me.UltimaColocaçãoToolStripMenuItem.Text = "Eliminação"
        '
        'ToolStripMenuItemZera_mesa_e_posicao
        '
        Me.ToolStripMenuItemZera_mesa_e_posicao.Image = CType(resources.GetObject("ToolStripMenuItemZera_mesa_e_posicao.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemZera_mesa_e_posicao.Name = "ToolStripMenuItemZera_mesa_e_posicao"
        Me.ToolStripMenuItemZera_mesa_e_posicao.Size = New System.Drawing.Size(277, 26)
        Me.ToolStripMenuItemZera_mesa_e_posicao.Text = "Zerar mesa e posição"
        '
        'ToolStripMenuItem_zerar_tudo_mesas_e_posicoes
        '
        Me.ToolStripMenuItem_zerar_tudo_mesas_e_posicoes.Image = CType(resources.GetObject("ToolStripMenuItem_zerar_tudo_mesas_e_posicoes.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem_zerar_tudo_mesas_e_posicoes.Name = "ToolStripMenuItem_zerar_tudo_mesas_e_posicoes"
        Me.ToolStripMenuItem_zerar_tudo_mesas_e_posicoes.Size = New System.Drawing.Size(277, 26)
        Me.ToolStripMenuItem_zerar_tudo_mesas_e_posicoes.Text = "Zerar todas mesas e posições"
        '
        'Btn_sortear
        '
        Me.Btn_sortear.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Btn_sortear.BackColor = System.Drawing.Color.Green
        Me.Btn_sortear.Enabled = False
        Me.Btn_sortear.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_sortear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_sortear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_sortear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_sortear.ForeColor = System.Drawing.Color.White
        Me.Btn_sortear.Image = CType(resources.GetObject("Btn_sortear.Image"), System.Drawing.Image)
        Me.Btn_sortear.Location = New System.Drawing.Point(312, 436)
        Me.Btn_sortear.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_sortear.Name = "Btn_sortear"
        Me.Btn_sortear.Size = New System.Drawing.Size(68, 52)
        Me.Btn_sortear.TabIndex = 10218
        Me.Btn_sortear.UseVisualStyleBackColor = False
        '
        'Panel31
        '
        Me.Panel31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel31.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel31.Controls.Add(Me.Txt_qtd_jog_por_mesa)
        Me.Panel31.Location = New System.Drawing.Point(304, 385)
        Me.Panel31.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(133, 51)
        Me.Panel31.TabIndex = 10217
        '
        'Txt_qtd_jog_por_mesa
        '
        Me.Txt_qtd_jog_por_mesa.BackColor = System.Drawing.Color.Black
        Me.Txt_qtd_jog_por_mesa.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!)
        Me.Txt_qtd_jog_por_mesa.ForeColor = System.Drawing.Color.White
        Me.Txt_qtd_jog_por_mesa.Location = New System.Drawing.Point(4, 5)
        Me.Txt_qtd_jog_por_mesa.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt_qtd_jog_por_mesa.Name = "Txt_qtd_jog_por_mesa"
        Me.Txt_qtd_jog_por_mesa.Size = New System.Drawing.Size(120, 34)
        Me.Txt_qtd_jog_por_mesa.TabIndex = 2
        Me.Txt_qtd_jog_por_mesa.Text = "9"
        Me.Txt_qtd_jog_por_mesa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel32
        '
        Me.Panel32.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel32.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel32.Controls.Add(Me.Label26)
        Me.Panel32.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel32.Location = New System.Drawing.Point(7, 385)
        Me.Panel32.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(300, 48)
        Me.Panel32.TabIndex = 10216
        '
        'Label26
        '
        Me.Label26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.BackColor = System.Drawing.Color.Black
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!)
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(4, 4)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(288, 39)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Qtd. Jog.  por mesa      :"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel30
        '
        Me.Panel30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel30.BackColor = System.Drawing.Color.Black
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel30.Controls.Add(Me.Txt_qtd_Mesas)
        Me.Panel30.Location = New System.Drawing.Point(173, 436)
        Me.Panel30.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(133, 51)
        Me.Panel30.TabIndex = 10215
        '
        'Txt_qtd_Mesas
        '
        Me.Txt_qtd_Mesas.BackColor = System.Drawing.Color.Green
        Me.Txt_qtd_Mesas.ForeColor = System.Drawing.Color.White
        Me.Txt_qtd_Mesas.Location = New System.Drawing.Point(4, 5)
        Me.Txt_qtd_Mesas.Margin = New System.Windows.Forms.Padding(4)
        Me.Txt_qtd_Mesas.Name = "Txt_qtd_Mesas"
        Me.Txt_qtd_Mesas.Size = New System.Drawing.Size(120, 37)
        Me.Txt_qtd_Mesas.TabIndex = 1
        Me.Txt_qtd_Mesas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel29
        '
        Me.Panel29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel29.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel29.Controls.Add(Me.Label28)
        Me.Panel29.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel29.Location = New System.Drawing.Point(7, 437)
        Me.Panel29.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(161, 48)
        Me.Panel29.TabIndex = 10214
        '
        'Label28
        '
        Me.Label28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label28.BackColor = System.Drawing.Color.Black
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!)
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(4, 2)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(151, 39)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Qtd. Mesa :"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel28
        '
        Me.Panel28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel28.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel28.Controls.Add(Me.txtCount)
        Me.Panel28.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel28.Location = New System.Drawing.Point(304, 336)
        Me.Panel28.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(135, 47)
        Me.Panel28.TabIndex = 10213
        '
        'txtCount
        '
        Me.txtCount.BackColor = System.Drawing.Color.Black
        Me.txtCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCount.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!)
        Me.txtCount.ForeColor = System.Drawing.Color.White
        Me.txtCount.Location = New System.Drawing.Point(4, 4)
        Me.txtCount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(121, 38)
        Me.txtCount.TabIndex = 10082
        Me.txtCount.Text = "0"
        Me.txtCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel27
        '
        Me.Panel27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel27.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel27.Controls.Add(Me.Label30)
        Me.Panel27.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel27.Location = New System.Drawing.Point(7, 336)
        Me.Panel27.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(300, 47)
        Me.Panel27.TabIndex = 10212
        '
        'Label30
        '
        Me.Label30.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label30.BackColor = System.Drawing.Color.Black
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label30.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!)
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(5, 4)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(287, 38)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Qtd. jog. para sortear  :"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel25
        '
        Me.Panel25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel25.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel25.Controls.Add(Me.Label29)
        Me.Panel25.Location = New System.Drawing.Point(907, 436)
        Me.Panel25.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(193, 50)
        Me.Panel25.TabIndex = 10211
        '
        'Label29
        '
        Me.Label29.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label29.BackColor = System.Drawing.Color.Black
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label29.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!)
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(4, 4)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(181, 38)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "MONITOR     :"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel26
        '
        Me.Panel26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel26.BackColor = System.Drawing.Color.White
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel26.Controls.Add(Me.Btn_Monitor_Sorteio4)
        Me.Panel26.Controls.Add(Me.Btn_Monitor_Sorteio1)
        Me.Panel26.Controls.Add(Me.Btn_Monitor_Sorteio3)
        Me.Panel26.Controls.Add(Me.Btn_Monitor_Sorteio2)
        Me.Panel26.Location = New System.Drawing.Point(1105, 436)
        Me.Panel26.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(189, 48)
        Me.Panel26.TabIndex = 10210
        '
        'Btn_Monitor_Sorteio4
        '
        Me.Btn_Monitor_Sorteio4.BackColor = System.Drawing.Color.White
        Me.Btn_Monitor_Sorteio4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Monitor_Sorteio4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Monitor_Sorteio4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Monitor_Sorteio4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Monitor_Sorteio4.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Monitor_Sorteio4.ForeColor = System.Drawing.Color.Black
        Me.Btn_Monitor_Sorteio4.Location = New System.Drawing.Point(141, 2)
        Me.Btn_Monitor_Sorteio4.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Monitor_Sorteio4.Name = "Btn_Monitor_Sorteio4"
        Me.Btn_Monitor_Sorteio4.Size = New System.Drawing.Size(41, 38)
        Me.Btn_Monitor_Sorteio4.TabIndex = 10183
        Me.Btn_Monitor_Sorteio4.Text = "4"
        Me.Btn_Monitor_Sorteio4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_Monitor_Sorteio4.UseVisualStyleBackColor = False
        '
        'Btn_Monitor_Sorteio1
        '
        Me.Btn_Monitor_Sorteio1.BackColor = System.Drawing.Color.White
        Me.Btn_Monitor_Sorteio1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Monitor_Sorteio1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Monitor_Sorteio1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Monitor_Sorteio1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Monitor_Sorteio1.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Monitor_Sorteio1.ForeColor = System.Drawing.Color.Black
        Me.Btn_Monitor_Sorteio1.Location = New System.Drawing.Point(4, 2)
        Me.Btn_Monitor_Sorteio1.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Monitor_Sorteio1.Name = "Btn_Monitor_Sorteio1"
        Me.Btn_Monitor_Sorteio1.Size = New System.Drawing.Size(41, 38)
        Me.Btn_Monitor_Sorteio1.TabIndex = 10180
        Me.Btn_Monitor_Sorteio1.Text = "1"
        Me.Btn_Monitor_Sorteio1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_Monitor_Sorteio1.UseVisualStyleBackColor = False
        '
        'Btn_Monitor_Sorteio3
        '
        Me.Btn_Monitor_Sorteio3.BackColor = System.Drawing.Color.White
        Me.Btn_Monitor_Sorteio3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Monitor_Sorteio3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Monitor_Sorteio3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Monitor_Sorteio3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Monitor_Sorteio3.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Monitor_Sorteio3.ForeColor = System.Drawing.Color.Black
        Me.Btn_Monitor_Sorteio3.Location = New System.Drawing.Point(96, 2)
        Me.Btn_Monitor_Sorteio3.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Monitor_Sorteio3.Name = "Btn_Monitor_Sorteio3"
        Me.Btn_Monitor_Sorteio3.Size = New System.Drawing.Size(41, 38)
        Me.Btn_Monitor_Sorteio3.TabIndex = 10182
        Me.Btn_Monitor_Sorteio3.Text = "3"
        Me.Btn_Monitor_Sorteio3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_Monitor_Sorteio3.UseVisualStyleBackColor = False
        '
        'Btn_Monitor_Sorteio2
        '
        Me.Btn_Monitor_Sorteio2.BackColor = System.Drawing.Color.White
        Me.Btn_Monitor_Sorteio2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Monitor_Sorteio2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Monitor_Sorteio2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Monitor_Sorteio2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Monitor_Sorteio2.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Monitor_Sorteio2.ForeColor = System.Drawing.Color.Black
        Me.Btn_Monitor_Sorteio2.Location = New System.Drawing.Point(49, 2)
        Me.Btn_Monitor_Sorteio2.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_Monitor_Sorteio2.Name = "Btn_Monitor_Sorteio2"
        Me.Btn_Monitor_Sorteio2.Size = New System.Drawing.Size(41, 38)
        Me.Btn_Monitor_Sorteio2.TabIndex = 10181
        Me.Btn_Monitor_Sorteio2.Text = "2"
        Me.Btn_Monitor_Sorteio2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_Monitor_Sorteio2.UseVisualStyleBackColor = False
        '
        'Panel24
        '
        Me.Panel24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel24.BackColor = System.Drawing.Color.White
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel24.Controls.Add(Me.Dgv_Jogadores)
        Me.Panel24.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel24.Location = New System.Drawing.Point(8, 7)
        Me.Panel24.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(432, 325)
        Me.Panel24.TabIndex = 10209
        '
        'Dgv_Jogadores
        '
        Me.Dgv_Jogadores.AllowUserToAddRows = False
        Me.Dgv_Jogadores.AllowUserToDeleteRows = False
        Me.Dgv_Jogadores.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Dgv_Jogadores.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Dgv_Jogadores.BackgroundColor = System.Drawing.Color.White
        Me.Dgv_Jogadores.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Dgv_Jogadores.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_Jogadores.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_Jogadores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Jogadores.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv_Jogadores.Location = New System.Drawing.Point(0, 0)
        Me.Dgv_Jogadores.Margin = New System.Windows.Forms.Padding(4)
        Me.Dgv_Jogadores.Name = "Dgv_Jogadores"
        Me.Dgv_Jogadores.ReadOnly = True
        Me.Dgv_Jogadores.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_Jogadores.RowHeadersVisible = False
        Me.Dgv_Jogadores.RowHeadersWidth = 51
        Me.Dgv_Jogadores.Size = New System.Drawing.Size(428, 321)
        Me.Dgv_Jogadores.TabIndex = 0
        '
        'TabPage_Lista_de_colocacao
        '
        Me.TabPage_Lista_de_colocacao.Controls.Add(Me.DataGridView_Lista_de_colocacoes)
        Me.TabPage_Lista_de_colocacao.Location = New System.Drawing.Point(4, 42)
        Me.TabPage_Lista_de_colocacao.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage_Lista_de_colocacao.Name = "TabPage_Lista_de_colocacao"
        Me.TabPage_Lista_de_colocacao.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage_Lista_de_colocacao.Size = New System.Drawing.Size(1309, 494)
        Me.TabPage_Lista_de_colocacao.TabIndex = 3
        Me.TabPage_Lista_de_colocacao.Text = "Lista de colocações"
        Me.TabPage_Lista_de_colocacao.UseVisualStyleBackColor = True
        '
        'DataGridView_Lista_de_colocacoes
        '
        Me.DataGridView_Lista_de_colocacoes.AllowUserToAddRows = False
        Me.DataGridView_Lista_de_colocacoes.AllowUserToDeleteRows = False
        Me.DataGridView_Lista_de_colocacoes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DataGridView_Lista_de_colocacoes.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView_Lista_de_colocacoes.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView_Lista_de_colocacoes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView_Lista_de_colocacoes.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView_Lista_de_colocacoes.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView_Lista_de_colocacoes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Lista_de_colocacoes.ContextMenuStrip = Me.ContextMenuStrip_Cancelar_colocacao
        Me.DataGridView_Lista_de_colocacoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Lista_de_colocacoes.Location = New System.Drawing.Point(4, 4)
        Me.DataGridView_Lista_de_colocacoes.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView_Lista_de_colocacoes.Name = "DataGridView_Lista_de_colocacoes"
        Me.DataGridView_Lista_de_colocacoes.ReadOnly = True
        Me.DataGridView_Lista_de_colocacoes.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DataGridView_Lista_de_colocacoes.RowHeadersVisible = False
        Me.DataGridView_Lista_de_colocacoes.RowHeadersWidth = 51
        Me.DataGridView_Lista_de_colocacoes.Size = New System.Drawing.Size(1301, 486)
        Me.DataGridView_Lista_de_colocacoes.TabIndex = 10186
        '
        'ContextMenuStrip_Cancelar_colocacao
        '
        Me.ContextMenuStrip_Cancelar_colocacao.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_Cancelar_colocacao.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZeraToolStripMenuItem, Me.ZeraTudoToolStripMenuItem})
        Me.ContextMenuStrip_Cancelar_colocacao.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip_Cancelar_colocacao.Size = New System.Drawing.Size(153, 56)
        '
        'ZeraToolStripMenuItem
        '
        Me.ZeraToolStripMenuItem.Image = CType(resources.GetObject("ZeraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZeraToolStripMenuItem.Name = "ZeraToolStripMenuItem"
        Me.ZeraToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.ZeraToolStripMenuItem.Text = "Zerar"
        Me.ZeraToolStripMenuItem.Visible = False
        '
        'ZeraTudoToolStripMenuItem
        '
        Me.ZeraTudoToolStripMenuItem.Image = CType(resources.GetObject("ZeraTudoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZeraTudoToolStripMenuItem.Name = "ZeraTudoToolStripMenuItem"
        Me.ZeraTudoToolStripMenuItem.Size = New System.Drawing.Size(152, 26)
        Me.ZeraTudoToolStripMenuItem.Text = "Zerar tudo"
        '
        'Timer7
        '
        Me.Timer7.Interval = 1000
        '
        'Timer8
        '
        Me.Timer8.Interval = 500
        '
        'Btn_proc_Logo_ficha4
        '
        Me.Btn_proc_Logo_ficha4.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_proc_Logo_ficha4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_proc_Logo_ficha4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_proc_Logo_ficha4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_proc_Logo_ficha4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_proc_Logo_ficha4.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Btn_proc_Logo_ficha4.Image = My.Resources.Resources.Picture
        Me.Btn_proc_Logo_ficha4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_proc_Logo_ficha4.Location = New System.Drawing.Point(2473, 279)
        Me.Btn_proc_Logo_ficha4.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_proc_Logo_ficha4.Name = "Btn_proc_Logo_ficha4"
        Me.Btn_proc_Logo_ficha4.Size = New System.Drawing.Size(147, 32)
        Me.Btn_proc_Logo_ficha4.TabIndex = 10
        Me.Btn_proc_Logo_ficha4.Text = "..."
        Me.Btn_proc_Logo_ficha4.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_proc_Logo_ficha4.UseVisualStyleBackColor = True
        '
        'PictureBox7
        '
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox7.InitialImage = CType(resources.GetObject("PictureBox7.InitialImage"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(2351, 260)
        Me.PictureBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(113, 51)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 10147
        Me.PictureBox7.TabStop = False
        '
        'Btn_proc_Logo_ficha3
        '
        Me.Btn_proc_Logo_ficha3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_proc_Logo_ficha3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_proc_Logo_ficha3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_proc_Logo_ficha3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_proc_Logo_ficha3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_proc_Logo_ficha3.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Btn_proc_Logo_ficha3.Image = My.Resources.Resources.Picture
        Me.Btn_proc_Logo_ficha3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_proc_Logo_ficha3.Location = New System.Drawing.Point(2473, 219)
        Me.Btn_proc_Logo_ficha3.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_proc_Logo_ficha3.Name = "Btn_proc_Logo_ficha3"
        Me.Btn_proc_Logo_ficha3.Size = New System.Drawing.Size(147, 32)
        Me.Btn_proc_Logo_ficha3.TabIndex = 8
        Me.Btn_proc_Logo_ficha3.Text = "..."
        Me.Btn_proc_Logo_ficha3.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_proc_Logo_ficha3.UseVisualStyleBackColor = True
        '
        'Btn_proc_Logo_ficha2
        '
        Me.Btn_proc_Logo_ficha2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_proc_Logo_ficha2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_proc_Logo_ficha2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_proc_Logo_ficha2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_proc_Logo_ficha2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_proc_Logo_ficha2.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Btn_proc_Logo_ficha2.Image = My.Resources.Resources.Picture
        Me.Btn_proc_Logo_ficha2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_proc_Logo_ficha2.Location = New System.Drawing.Point(2473, 161)
        Me.Btn_proc_Logo_ficha2.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_proc_Logo_ficha2.Name = "Btn_proc_Logo_ficha2"
        Me.Btn_proc_Logo_ficha2.Size = New System.Drawing.Size(147, 32)
        Me.Btn_proc_Logo_ficha2.TabIndex = 6
        Me.Btn_proc_Logo_ficha2.Text = "..."
        Me.Btn_proc_Logo_ficha2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_proc_Logo_ficha2.UseVisualStyleBackColor = True
        '
        'Btn_proc_Logo_ficha1
        '
        Me.Btn_proc_Logo_ficha1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_proc_Logo_ficha1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_proc_Logo_ficha1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Btn_proc_Logo_ficha1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_proc_Logo_ficha1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_proc_Logo_ficha1.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Btn_proc_Logo_ficha1.Image = My.Resources.Resources.Picture
        Me.Btn_proc_Logo_ficha1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_proc_Logo_ficha1.Location = New System.Drawing.Point(2473, 105)
        Me.Btn_proc_Logo_ficha1.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_proc_Logo_ficha1.Name = "Btn_proc_Logo_ficha1"
        Me.Btn_proc_Logo_ficha1.Size = New System.Drawing.Size(145, 32)
        Me.Btn_proc_Logo_ficha1.TabIndex = 4
        Me.Btn_proc_Logo_ficha1.Text = "..."
        Me.Btn_proc_Logo_ficha1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Btn_proc_Logo_ficha1.UseVisualStyleBackColor = True
        '
        'PictureBox6
        '
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox6.InitialImage = CType(resources.GetObject("PictureBox6.InitialImage"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(2351, 201)
        Me.PictureBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(113, 50)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 10140
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox5.InitialImage = CType(resources.GetObject("PictureBox5.InitialImage"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(2351, 142)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(113, 51)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 10139
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox4.InitialImage = CType(resources.GetObject("PictureBox4.InitialImage"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(2351, 82)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(113, 53)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 105
        Me.PictureBox4.TabStop = False
        '
        'Frm_Configuracaoes
        '
        Me.AcceptButton = Me.Btn_Play
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1392, 612)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.TabControl_MENU)
        Me.Controls.Add(Me.Btn_proc_Logo_ficha4)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.fr_ficha_13)
        Me.Controls.Add(Me.Btn_proc_Logo_ficha3)
        Me.Controls.Add(Me.Btn_proc_Logo_ficha2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Btn_proc_Logo_ficha1)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.fr_ficha_12)
        Me.Controls.Add(Me.fr_ficha_11)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.fr_ficha_10)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.fr_end_logo_13)
        Me.Controls.Add(Me.fr_end_logo_10)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.fr_end_logo_12)
        Me.Controls.Add(Me.fr_end_logo_11)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(1400, 300)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Configuracaoes"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuraçãoes"
        CType(Me.Dgv_Niveis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.TabControl_MENU.ResumeLayout(False)
        Me.TabPage_Estrutura.ResumeLayout(False)
        Me.TabPage_Estrutura.PerformLayout()
        Me.Panel40.ResumeLayout(False)
        Me.Panel40.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Pesonalizar.ResumeLayout(False)
        Me.TabPage_Pesonalizar.PerformLayout()
        Me.Panel39.ResumeLayout(False)
        Me.Panel38.ResumeLayout(False)
        Me.Panel38.PerformLayout()
        Me.Panel37.ResumeLayout(False)
        CType(Me.DgvPremio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuPremio.ResumeLayout(False)
        Me.PanelFotosPub.ResumeLayout(False)
        CType(Me.PicBoxPub9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPub8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPub7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPub6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPub5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPub4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPub3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPub2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBoxPub1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel23.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.TabPage_Sorteio_mesas.ResumeLayout(False)
        Me.TabPage_Sorteio_mesas.PerformLayout()
        Me.Panel36.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        CType(Me.Dgv_sorteio_jog_ja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Eliminacao.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        CType(Me.Dgv_Jogadores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Lista_de_colocacao.ResumeLayout(False)
        CType(Me.DataGridView_Lista_de_colocacoes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Cancelar_colocacao.ResumeLayout(False)
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
