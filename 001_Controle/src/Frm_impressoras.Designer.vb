<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_impressoras
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_impressoras))
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel_codigo = New System.Windows.Forms.Panel()
        Me.Txt_Codigo = New System.Windows.Forms.TextBox()
        Me.Lbl_codigo = New System.Windows.Forms.Label()
        Me.Panel_nome = New System.Windows.Forms.Panel()
        Me.Txt_nome = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel_endere_re = New System.Windows.Forms.Panel()
        Me.Lbl_endere_redes = New System.Windows.Forms.Label()
        Me.CboImpresora = New System.Windows.Forms.ComboBox()
        Me.Panel_Dgv_impressoras = New System.Windows.Forms.Panel()
        Me.Dgv_Impressoras = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnDeletar = New System.Windows.Forms.Button()
        Me.BtnEditar = New System.Windows.Forms.Button()
        Me.BtnNovo = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn_Grupos = New System.Windows.Forms.Button()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel_titulo.SuspendLayout()
        Me.Panel_codigo.SuspendLayout()
        Me.Panel_nome.SuspendLayout()
        Me.Panel_endere_re.SuspendLayout()
        Me.Panel_Dgv_impressoras.SuspendLayout()
        CType(Me.Dgv_Impressoras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(8, 52)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(40, 435)
        Me.Panel_titulo.TabIndex = 10059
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
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(26, 420)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "IMPRESSORAS"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_codigo
        '
        Me.Panel_codigo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_codigo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_codigo.Controls.Add(Me.Txt_Codigo)
        Me.Panel_codigo.Controls.Add(Me.Lbl_codigo)
        Me.Panel_codigo.Location = New System.Drawing.Point(63, 3)
        Me.Panel_codigo.Name = "Panel_codigo"
        Me.Panel_codigo.Size = New System.Drawing.Size(241, 40)
        Me.Panel_codigo.TabIndex = 0
        '
        'Txt_Codigo
        '
        Me.Txt_Codigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Codigo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Codigo.Location = New System.Drawing.Point(79, 4)
        Me.Txt_Codigo.Name = "Txt_Codigo"
        Me.Txt_Codigo.Size = New System.Drawing.Size(150, 29)
        Me.Txt_Codigo.TabIndex = 0
        Me.Txt_Codigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_codigo
        '
        Me.Lbl_codigo.AutoSize = True
        Me.Lbl_codigo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_codigo.Location = New System.Drawing.Point(0, 8)
        Me.Lbl_codigo.Name = "Lbl_codigo"
        Me.Lbl_codigo.Size = New System.Drawing.Size(76, 24)
        Me.Lbl_codigo.TabIndex = 1
        Me.Lbl_codigo.Text = "Código :"
        '
        'Panel_nome
        '
        Me.Panel_nome.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_nome.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_nome.Controls.Add(Me.Txt_nome)
        Me.Panel_nome.Controls.Add(Me.Label1)
        Me.Panel_nome.Location = New System.Drawing.Point(308, 3)
        Me.Panel_nome.Name = "Panel_nome"
        Me.Panel_nome.Size = New System.Drawing.Size(421, 40)
        Me.Panel_nome.TabIndex = 1
        '
        'Txt_nome
        '
        Me.Txt_nome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_nome.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_nome.Location = New System.Drawing.Point(79, 4)
        Me.Txt_nome.Name = "Txt_nome"
        Me.Txt_nome.Size = New System.Drawing.Size(335, 29)
        Me.Txt_nome.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nome :"
        '
        'Panel_endere_re
        '
        Me.Panel_endere_re.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_endere_re.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_endere_re.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_endere_re.Controls.Add(Me.Lbl_endere_redes)
        Me.Panel_endere_re.Controls.Add(Me.CboImpresora)
        Me.Panel_endere_re.Location = New System.Drawing.Point(735, 3)
        Me.Panel_endere_re.Name = "Panel_endere_re"
        Me.Panel_endere_re.Size = New System.Drawing.Size(386, 40)
        Me.Panel_endere_re.TabIndex = 2
        '
        'Lbl_endere_redes
        '
        Me.Lbl_endere_redes.AutoSize = True
        Me.Lbl_endere_redes.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_endere_redes.Location = New System.Drawing.Point(0, 8)
        Me.Lbl_endere_redes.Name = "Lbl_endere_redes"
        Me.Lbl_endere_redes.Size = New System.Drawing.Size(170, 24)
        Me.Lbl_endere_redes.TabIndex = 3
        Me.Lbl_endere_redes.Text = "Endereço de redes :"
        '
        'CboImpresora
        '
        Me.CboImpresora.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CboImpresora.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.CboImpresora.FormattingEnabled = True
        Me.CboImpresora.Location = New System.Drawing.Point(171, 4)
        Me.CboImpresora.Name = "CboImpresora"
        Me.CboImpresora.Size = New System.Drawing.Size(208, 32)
        Me.CboImpresora.TabIndex = 101569
        '
        'Panel_Dgv_impressoras
        '
        Me.Panel_Dgv_impressoras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Dgv_impressoras.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Dgv_impressoras.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Dgv_impressoras.Controls.Add(Me.Dgv_Impressoras)
        Me.Panel_Dgv_impressoras.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel_Dgv_impressoras.Location = New System.Drawing.Point(50, 97)
        Me.Panel_Dgv_impressoras.Name = "Panel_Dgv_impressoras"
        Me.Panel_Dgv_impressoras.Size = New System.Drawing.Size(1071, 359)
        Me.Panel_Dgv_impressoras.TabIndex = 10067
        '
        'Dgv_Impressoras
        '
        Me.Dgv_Impressoras.AllowUserToAddRows = False
        Me.Dgv_Impressoras.AllowUserToDeleteRows = False
        Me.Dgv_Impressoras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_Impressoras.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.Dgv_Impressoras.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.Dgv_Impressoras.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.Dgv_Impressoras.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_Impressoras.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_Impressoras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Impressoras.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Dgv_Impressoras.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Dgv_Impressoras.GridColor = System.Drawing.Color.Black
        Me.Dgv_Impressoras.Location = New System.Drawing.Point(4, 4)
        Me.Dgv_Impressoras.MultiSelect = False
        Me.Dgv_Impressoras.Name = "Dgv_Impressoras"
        Me.Dgv_Impressoras.ReadOnly = True
        Me.Dgv_Impressoras.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_Impressoras.RowHeadersVisible = False
        Me.Dgv_Impressoras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_Impressoras.Size = New System.Drawing.Size(1062, 349)
        Me.Dgv_Impressoras.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(154, 26)
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'BtnDeletar
        '
        Me.BtnDeletar.BackColor = System.Drawing.Color.White
        Me.BtnDeletar.Enabled = False
        Me.BtnDeletar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnDeletar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnDeletar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnDeletar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnDeletar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDeletar.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDeletar.Image = CType(resources.GetObject("BtnDeletar.Image"), System.Drawing.Image)
        Me.BtnDeletar.Location = New System.Drawing.Point(1073, 48)
        Me.BtnDeletar.Name = "BtnDeletar"
        Me.BtnDeletar.Size = New System.Drawing.Size(48, 43)
        Me.BtnDeletar.TabIndex = 4
        Me.BtnDeletar.UseVisualStyleBackColor = False
        '
        'BtnEditar
        '
        Me.BtnEditar.BackColor = System.Drawing.Color.White
        Me.BtnEditar.Enabled = False
        Me.BtnEditar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnEditar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnEditar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnEditar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnEditar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEditar.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEditar.Image = CType(resources.GetObject("BtnEditar.Image"), System.Drawing.Image)
        Me.BtnEditar.Location = New System.Drawing.Point(1023, 48)
        Me.BtnEditar.Name = "BtnEditar"
        Me.BtnEditar.Size = New System.Drawing.Size(48, 43)
        Me.BtnEditar.TabIndex = 3
        Me.BtnEditar.UseVisualStyleBackColor = False
        '
        'BtnNovo
        '
        Me.BtnNovo.BackColor = System.Drawing.Color.White
        Me.BtnNovo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnNovo.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnNovo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnNovo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnNovo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNovo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNovo.Image = CType(resources.GetObject("BtnNovo.Image"), System.Drawing.Image)
        Me.BtnNovo.Location = New System.Drawing.Point(973, 48)
        Me.BtnNovo.Name = "BtnNovo"
        Me.BtnNovo.Size = New System.Drawing.Size(48, 43)
        Me.BtnNovo.TabIndex = 5
        Me.BtnNovo.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(2, 1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 51)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 10060
        Me.PictureBox2.TabStop = False
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(159, 48)
        '
        'FechaToolStripMenuItem
        '
        Me.FechaToolStripMenuItem.Image = CType(resources.GetObject("FechaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FechaToolStripMenuItem.Name = "FechaToolStripMenuItem"
        Me.FechaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FechaToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.FechaToolStripMenuItem.Text = "&Fechar"
        '
        'BloquearToolStripMenuItem
        '
        Me.BloquearToolStripMenuItem.Name = "BloquearToolStripMenuItem"
        Me.BloquearToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BloquearToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.BloquearToolStripMenuItem.Text = "&Bloquear"
        '
        'Btn_Grupos
        '
        Me.Btn_Grupos.BackColor = System.Drawing.Color.White
        Me.Btn_Grupos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Grupos.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Grupos.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Grupos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Grupos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Grupos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Grupos.Font = New System.Drawing.Font("Franklin Gothic Demi", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Grupos.Location = New System.Drawing.Point(922, 48)
        Me.Btn_Grupos.Name = "Btn_Grupos"
        Me.Btn_Grupos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Grupos.TabIndex = 101568
        Me.Btn_Grupos.Text = "Grup."
        Me.ToolTip2.SetToolTip(Me.Btn_Grupos, "Grupos & Subrupos")
        Me.Btn_Grupos.UseVisualStyleBackColor = False
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel17.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.Label15)
        Me.Panel17.Location = New System.Drawing.Point(50, 462)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(1071, 25)
        Me.Panel17.TabIndex = 101576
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
        Me.Label15.Size = New System.Drawing.Size(1059, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frm_impressoras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1124, 490)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Btn_Grupos)
        Me.Controls.Add(Me.Panel_Dgv_impressoras)
        Me.Controls.Add(Me.BtnDeletar)
        Me.Controls.Add(Me.BtnEditar)
        Me.Controls.Add(Me.BtnNovo)
        Me.Controls.Add(Me.Panel_endere_re)
        Me.Controls.Add(Me.Panel_nome)
        Me.Controls.Add(Me.Panel_codigo)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.PictureBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_impressoras"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel_codigo.ResumeLayout(False)
        Me.Panel_codigo.PerformLayout()
        Me.Panel_nome.ResumeLayout(False)
        Me.Panel_nome.PerformLayout()
        Me.Panel_endere_re.ResumeLayout(False)
        Me.Panel_endere_re.PerformLayout()
        Me.Panel_Dgv_impressoras.ResumeLayout(False)
        CType(Me.Dgv_Impressoras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel_titulo As Panel
    Friend WithEvents Lbl_Tititulo As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Panel_codigo As Panel
    Friend WithEvents Txt_Codigo As TextBox
    Friend WithEvents Lbl_codigo As Label
    Friend WithEvents Panel_nome As Panel
    Friend WithEvents Txt_nome As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel_endere_re As Panel
    Friend WithEvents Lbl_endere_redes As Label
    Friend WithEvents BtnDeletar As Button
    Friend WithEvents BtnEditar As Button
    Friend WithEvents BtnNovo As Button
    Friend WithEvents Panel_Dgv_impressoras As Panel
    Friend WithEvents Dgv_Impressoras As DataGridView
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DeletarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As ContextMenuStrip
    Friend WithEvents FechaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BloquearToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Btn_Grupos As Button
    Friend WithEvents CboImpresora As ComboBox
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents ToolTip2 As ToolTip
End Class
