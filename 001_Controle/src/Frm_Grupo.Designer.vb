<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Grupo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Grupo))
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel_Dgv_grupos = New System.Windows.Forms.Panel()
        Me.Dgv_Grupos = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnDeletar_grupo = New System.Windows.Forms.Button()
        Me.BtnEditar_grupo = New System.Windows.Forms.Button()
        Me.BtnNovo_grupo = New System.Windows.Forms.Button()
        Me.Panel_endere_re = New System.Windows.Forms.Panel()
        Me.Cbo_gr_imp_codigo = New System.Windows.Forms.ComboBox()
        Me.Lbl_endere_redes = New System.Windows.Forms.Label()
        Me.Panel_nome = New System.Windows.Forms.Panel()
        Me.Txt_nome = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel_codigo = New System.Windows.Forms.Panel()
        Me.Txt_Codigo = New System.Windows.Forms.TextBox()
        Me.Lbl_codigo = New System.Windows.Forms.Label()
        Me.Panel_titulo_subgrupo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo_Subgrupos = New System.Windows.Forms.Label()
        Me.Panel_subgrupo = New System.Windows.Forms.Panel()
        Me.Txt_Codigo_subgrupo = New System.Windows.Forms.TextBox()
        Me.Lbl_codigo_sup_grupo = New System.Windows.Forms.Label()
        Me.Panel_nome_subgrupo = New System.Windows.Forms.Panel()
        Me.Txt_nome_subgrupo = New System.Windows.Forms.TextBox()
        Me.Llb_nome_subgrupo = New System.Windows.Forms.Label()
        Me.BtnDeletar_subgrupo = New System.Windows.Forms.Button()
        Me.BtnEditar_subgrupo = New System.Windows.Forms.Button()
        Me.BtnNovo_subgrupo = New System.Windows.Forms.Button()
        Me.Panel_subgrupos = New System.Windows.Forms.Panel()
        Me.Dgv_subgrupo = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_nome_grupo = New System.Windows.Forms.Panel()
        Me.Txt_Nome_grupo = New System.Windows.Forms.TextBox()
        Me.Lbl_Nome_grupo = New System.Windows.Forms.Label()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.BtnImprimir = New System.Windows.Forms.Button()
        Me.Btn_controle_estoque = New System.Windows.Forms.Button()
        Me.Btn_Produtos = New System.Windows.Forms.Button()
        Me.Btn_Bar = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel_Dgv_grupos.SuspendLayout()
        CType(Me.Dgv_Grupos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel_endere_re.SuspendLayout()
        Me.Panel_nome.SuspendLayout()
        Me.Panel_codigo.SuspendLayout()
        Me.Panel_titulo_subgrupo.SuspendLayout()
        Me.Panel_subgrupo.SuspendLayout()
        Me.Panel_nome_subgrupo.SuspendLayout()
        Me.Panel_subgrupos.SuspendLayout()
        CType(Me.Dgv_subgrupo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.Panel_nome_grupo.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(2, 1)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(40, 486)
        Me.Panel_titulo.TabIndex = 10061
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
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(26, 471)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "GRUPOS"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Dgv_grupos
        '
        Me.Panel_Dgv_grupos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_Dgv_grupos.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Dgv_grupos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Dgv_grupos.Controls.Add(Me.Dgv_Grupos)
        Me.Panel_Dgv_grupos.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel_Dgv_grupos.Location = New System.Drawing.Point(46, 147)
        Me.Panel_Dgv_grupos.Name = "Panel_Dgv_grupos"
        Me.Panel_Dgv_grupos.Size = New System.Drawing.Size(624, 309)
        Me.Panel_Dgv_grupos.TabIndex = 10074
        '
        'Dgv_Grupos
        '
        Me.Dgv_Grupos.AllowUserToAddRows = False
        Me.Dgv_Grupos.AllowUserToDeleteRows = False
        Me.Dgv_Grupos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_Grupos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.Dgv_Grupos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.Dgv_Grupos.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.Dgv_Grupos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_Grupos.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_Grupos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Grupos.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Dgv_Grupos.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Dgv_Grupos.GridColor = System.Drawing.Color.Black
        Me.Dgv_Grupos.Location = New System.Drawing.Point(4, 3)
        Me.Dgv_Grupos.Name = "Dgv_Grupos"
        Me.Dgv_Grupos.ReadOnly = True
        Me.Dgv_Grupos.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_Grupos.RowHeadersVisible = False
        Me.Dgv_Grupos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_Grupos.Size = New System.Drawing.Size(610, 297)
        Me.Dgv_Grupos.TabIndex = 1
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
        'BtnDeletar_grupo
        '
        Me.BtnDeletar_grupo.BackColor = System.Drawing.Color.White
        Me.BtnDeletar_grupo.Enabled = False
        Me.BtnDeletar_grupo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnDeletar_grupo.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnDeletar_grupo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnDeletar_grupo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnDeletar_grupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDeletar_grupo.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDeletar_grupo.Image = CType(resources.GetObject("BtnDeletar_grupo.Image"), System.Drawing.Image)
        Me.BtnDeletar_grupo.Location = New System.Drawing.Point(622, 94)
        Me.BtnDeletar_grupo.Name = "BtnDeletar_grupo"
        Me.BtnDeletar_grupo.Size = New System.Drawing.Size(48, 43)
        Me.BtnDeletar_grupo.TabIndex = 4
        Me.BtnDeletar_grupo.UseVisualStyleBackColor = False
        '
        'BtnEditar_grupo
        '
        Me.BtnEditar_grupo.BackColor = System.Drawing.Color.White
        Me.BtnEditar_grupo.Enabled = False
        Me.BtnEditar_grupo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnEditar_grupo.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnEditar_grupo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnEditar_grupo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnEditar_grupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEditar_grupo.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEditar_grupo.Image = CType(resources.GetObject("BtnEditar_grupo.Image"), System.Drawing.Image)
        Me.BtnEditar_grupo.Location = New System.Drawing.Point(572, 94)
        Me.BtnEditar_grupo.Name = "BtnEditar_grupo"
        Me.BtnEditar_grupo.Size = New System.Drawing.Size(48, 43)
        Me.BtnEditar_grupo.TabIndex = 3
        Me.BtnEditar_grupo.UseVisualStyleBackColor = False
        '
        'BtnNovo_grupo
        '
        Me.BtnNovo_grupo.BackColor = System.Drawing.Color.White
        Me.BtnNovo_grupo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnNovo_grupo.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnNovo_grupo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnNovo_grupo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnNovo_grupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNovo_grupo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNovo_grupo.Image = CType(resources.GetObject("BtnNovo_grupo.Image"), System.Drawing.Image)
        Me.BtnNovo_grupo.Location = New System.Drawing.Point(522, 94)
        Me.BtnNovo_grupo.Name = "BtnNovo_grupo"
        Me.BtnNovo_grupo.Size = New System.Drawing.Size(48, 43)
        Me.BtnNovo_grupo.TabIndex = 5
        Me.BtnNovo_grupo.UseVisualStyleBackColor = False
        '
        'Panel_endere_re
        '
        Me.Panel_endere_re.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_endere_re.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_endere_re.Controls.Add(Me.Cbo_gr_imp_codigo)
        Me.Panel_endere_re.Controls.Add(Me.Lbl_endere_redes)
        Me.Panel_endere_re.Location = New System.Drawing.Point(46, 51)
        Me.Panel_endere_re.Name = "Panel_endere_re"
        Me.Panel_endere_re.Size = New System.Drawing.Size(624, 40)
        Me.Panel_endere_re.TabIndex = 2
        '
        'Cbo_gr_imp_codigo
        '
        Me.Cbo_gr_imp_codigo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Cbo_gr_imp_codigo.FormattingEnabled = True
        Me.Cbo_gr_imp_codigo.Location = New System.Drawing.Point(121, 3)
        Me.Cbo_gr_imp_codigo.Name = "Cbo_gr_imp_codigo"
        Me.Cbo_gr_imp_codigo.Size = New System.Drawing.Size(496, 32)
        Me.Cbo_gr_imp_codigo.TabIndex = 0
        '
        'Lbl_endere_redes
        '
        Me.Lbl_endere_redes.AutoSize = True
        Me.Lbl_endere_redes.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_endere_redes.Location = New System.Drawing.Point(-2, 8)
        Me.Lbl_endere_redes.Name = "Lbl_endere_redes"
        Me.Lbl_endere_redes.Size = New System.Drawing.Size(112, 24)
        Me.Lbl_endere_redes.TabIndex = 3
        Me.Lbl_endere_redes.Text = "Impressora :"
        '
        'Panel_nome
        '
        Me.Panel_nome.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_nome.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_nome.Controls.Add(Me.Txt_nome)
        Me.Panel_nome.Controls.Add(Me.Label1)
        Me.Panel_nome.Location = New System.Drawing.Point(266, 3)
        Me.Panel_nome.Name = "Panel_nome"
        Me.Panel_nome.Size = New System.Drawing.Size(404, 40)
        Me.Panel_nome.TabIndex = 1
        '
        'Txt_nome
        '
        Me.Txt_nome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_nome.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_nome.Location = New System.Drawing.Point(75, 4)
        Me.Txt_nome.Name = "Txt_nome"
        Me.Txt_nome.Size = New System.Drawing.Size(322, 29)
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
        'Panel_codigo
        '
        Me.Panel_codigo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_codigo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_codigo.Controls.Add(Me.Txt_Codigo)
        Me.Panel_codigo.Controls.Add(Me.Lbl_codigo)
        Me.Panel_codigo.Location = New System.Drawing.Point(46, 3)
        Me.Panel_codigo.Name = "Panel_codigo"
        Me.Panel_codigo.Size = New System.Drawing.Size(214, 40)
        Me.Panel_codigo.TabIndex = 0
        '
        'Txt_Codigo
        '
        Me.Txt_Codigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Codigo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Codigo.Location = New System.Drawing.Point(118, 4)
        Me.Txt_Codigo.Name = "Txt_Codigo"
        Me.Txt_Codigo.Size = New System.Drawing.Size(88, 29)
        Me.Txt_Codigo.TabIndex = 0
        Me.Txt_Codigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_codigo
        '
        Me.Lbl_codigo.AutoSize = True
        Me.Lbl_codigo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_codigo.Location = New System.Drawing.Point(0, 8)
        Me.Lbl_codigo.Name = "Lbl_codigo"
        Me.Lbl_codigo.Size = New System.Drawing.Size(111, 24)
        Me.Lbl_codigo.TabIndex = 1
        Me.Lbl_codigo.Text = "Código        :"
        '
        'Panel_titulo_subgrupo
        '
        Me.Panel_titulo_subgrupo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo_subgrupo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo_subgrupo.Controls.Add(Me.Lbl_Tititulo_Subgrupos)
        Me.Panel_titulo_subgrupo.Location = New System.Drawing.Point(676, 3)
        Me.Panel_titulo_subgrupo.Name = "Panel_titulo_subgrupo"
        Me.Panel_titulo_subgrupo.Size = New System.Drawing.Size(40, 455)
        Me.Panel_titulo_subgrupo.TabIndex = 10075
        '
        'Lbl_Tititulo_Subgrupos
        '
        Me.Lbl_Tititulo_Subgrupos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Tititulo_Subgrupos.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Tititulo_Subgrupos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Tititulo_Subgrupos.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tititulo_Subgrupos.ForeColor = System.Drawing.Color.White
        Me.Lbl_Tititulo_Subgrupos.Location = New System.Drawing.Point(7, 8)
        Me.Lbl_Tititulo_Subgrupos.Name = "Lbl_Tititulo_Subgrupos"
        Me.Lbl_Tititulo_Subgrupos.Size = New System.Drawing.Size(26, 440)
        Me.Lbl_Tititulo_Subgrupos.TabIndex = 0
        Me.Lbl_Tititulo_Subgrupos.Text = "SUB-GRUPOS"
        Me.Lbl_Tititulo_Subgrupos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_subgrupo
        '
        Me.Panel_subgrupo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_subgrupo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_subgrupo.Controls.Add(Me.Txt_Codigo_subgrupo)
        Me.Panel_subgrupo.Controls.Add(Me.Lbl_codigo_sup_grupo)
        Me.Panel_subgrupo.Location = New System.Drawing.Point(719, 58)
        Me.Panel_subgrupo.Name = "Panel_subgrupo"
        Me.Panel_subgrupo.Size = New System.Drawing.Size(151, 40)
        Me.Panel_subgrupo.TabIndex = 6
        '
        'Txt_Codigo_subgrupo
        '
        Me.Txt_Codigo_subgrupo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Codigo_subgrupo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Codigo_subgrupo.Location = New System.Drawing.Point(80, 4)
        Me.Txt_Codigo_subgrupo.Name = "Txt_Codigo_subgrupo"
        Me.Txt_Codigo_subgrupo.Size = New System.Drawing.Size(63, 29)
        Me.Txt_Codigo_subgrupo.TabIndex = 0
        Me.Txt_Codigo_subgrupo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_codigo_sup_grupo
        '
        Me.Lbl_codigo_sup_grupo.AutoSize = True
        Me.Lbl_codigo_sup_grupo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_codigo_sup_grupo.Location = New System.Drawing.Point(0, 8)
        Me.Lbl_codigo_sup_grupo.Name = "Lbl_codigo_sup_grupo"
        Me.Lbl_codigo_sup_grupo.Size = New System.Drawing.Size(76, 24)
        Me.Lbl_codigo_sup_grupo.TabIndex = 1
        Me.Lbl_codigo_sup_grupo.Text = "Código :"
        '
        'Panel_nome_subgrupo
        '
        Me.Panel_nome_subgrupo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_nome_subgrupo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_nome_subgrupo.Controls.Add(Me.Txt_nome_subgrupo)
        Me.Panel_nome_subgrupo.Controls.Add(Me.Llb_nome_subgrupo)
        Me.Panel_nome_subgrupo.Location = New System.Drawing.Point(874, 58)
        Me.Panel_nome_subgrupo.Name = "Panel_nome_subgrupo"
        Me.Panel_nome_subgrupo.Size = New System.Drawing.Size(254, 40)
        Me.Panel_nome_subgrupo.TabIndex = 7
        '
        'Txt_nome_subgrupo
        '
        Me.Txt_nome_subgrupo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_nome_subgrupo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_nome_subgrupo.Location = New System.Drawing.Point(67, 4)
        Me.Txt_nome_subgrupo.Name = "Txt_nome_subgrupo"
        Me.Txt_nome_subgrupo.Size = New System.Drawing.Size(178, 29)
        Me.Txt_nome_subgrupo.TabIndex = 0
        '
        'Llb_nome_subgrupo
        '
        Me.Llb_nome_subgrupo.AutoSize = True
        Me.Llb_nome_subgrupo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Llb_nome_subgrupo.Location = New System.Drawing.Point(0, 7)
        Me.Llb_nome_subgrupo.Name = "Llb_nome_subgrupo"
        Me.Llb_nome_subgrupo.Size = New System.Drawing.Size(69, 24)
        Me.Llb_nome_subgrupo.TabIndex = 1
        Me.Llb_nome_subgrupo.Text = "Nome :"
        '
        'BtnDeletar_subgrupo
        '
        Me.BtnDeletar_subgrupo.BackColor = System.Drawing.Color.White
        Me.BtnDeletar_subgrupo.Enabled = False
        Me.BtnDeletar_subgrupo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnDeletar_subgrupo.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnDeletar_subgrupo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnDeletar_subgrupo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnDeletar_subgrupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDeletar_subgrupo.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDeletar_subgrupo.Image = CType(resources.GetObject("BtnDeletar_subgrupo.Image"), System.Drawing.Image)
        Me.BtnDeletar_subgrupo.Location = New System.Drawing.Point(1077, 146)
        Me.BtnDeletar_subgrupo.Name = "BtnDeletar_subgrupo"
        Me.BtnDeletar_subgrupo.Size = New System.Drawing.Size(48, 43)
        Me.BtnDeletar_subgrupo.TabIndex = 10
        Me.BtnDeletar_subgrupo.UseVisualStyleBackColor = False
        '
        'BtnEditar_subgrupo
        '
        Me.BtnEditar_subgrupo.BackColor = System.Drawing.Color.White
        Me.BtnEditar_subgrupo.Enabled = False
        Me.BtnEditar_subgrupo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnEditar_subgrupo.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnEditar_subgrupo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnEditar_subgrupo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnEditar_subgrupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnEditar_subgrupo.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnEditar_subgrupo.Image = CType(resources.GetObject("BtnEditar_subgrupo.Image"), System.Drawing.Image)
        Me.BtnEditar_subgrupo.Location = New System.Drawing.Point(1026, 146)
        Me.BtnEditar_subgrupo.Name = "BtnEditar_subgrupo"
        Me.BtnEditar_subgrupo.Size = New System.Drawing.Size(48, 43)
        Me.BtnEditar_subgrupo.TabIndex = 9
        Me.BtnEditar_subgrupo.UseVisualStyleBackColor = False
        '
        'BtnNovo_subgrupo
        '
        Me.BtnNovo_subgrupo.BackColor = System.Drawing.Color.White
        Me.BtnNovo_subgrupo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnNovo_subgrupo.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.BtnNovo_subgrupo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnNovo_subgrupo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnNovo_subgrupo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNovo_subgrupo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNovo_subgrupo.Image = CType(resources.GetObject("BtnNovo_subgrupo.Image"), System.Drawing.Image)
        Me.BtnNovo_subgrupo.Location = New System.Drawing.Point(975, 146)
        Me.BtnNovo_subgrupo.Name = "BtnNovo_subgrupo"
        Me.BtnNovo_subgrupo.Size = New System.Drawing.Size(48, 43)
        Me.BtnNovo_subgrupo.TabIndex = 11
        Me.BtnNovo_subgrupo.UseVisualStyleBackColor = False
        '
        'Panel_subgrupos
        '
        Me.Panel_subgrupos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_subgrupos.BackColor = System.Drawing.Color.Transparent
        Me.Panel_subgrupos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_subgrupos.Controls.Add(Me.Dgv_subgrupo)
        Me.Panel_subgrupos.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel_subgrupos.Location = New System.Drawing.Point(719, 195)
        Me.Panel_subgrupos.Name = "Panel_subgrupos"
        Me.Panel_subgrupos.Size = New System.Drawing.Size(409, 261)
        Me.Panel_subgrupos.TabIndex = 10081
        '
        'Dgv_subgrupo
        '
        Me.Dgv_subgrupo.AllowUserToAddRows = False
        Me.Dgv_subgrupo.AllowUserToDeleteRows = False
        Me.Dgv_subgrupo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_subgrupo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.Dgv_subgrupo.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.Dgv_subgrupo.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.Dgv_subgrupo.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_subgrupo.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_subgrupo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_subgrupo.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Dgv_subgrupo.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Dgv_subgrupo.GridColor = System.Drawing.Color.Black
        Me.Dgv_subgrupo.Location = New System.Drawing.Point(4, 3)
        Me.Dgv_subgrupo.Name = "Dgv_subgrupo"
        Me.Dgv_subgrupo.ReadOnly = True
        Me.Dgv_subgrupo.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_subgrupo.RowHeadersVisible = False
        Me.Dgv_subgrupo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_subgrupo.Size = New System.Drawing.Size(398, 249)
        Me.Dgv_subgrupo.TabIndex = 1
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(154, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripMenuItem1.Text = "Deletar"
        '
        'Panel_nome_grupo
        '
        Me.Panel_nome_grupo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_nome_grupo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_nome_grupo.Controls.Add(Me.Txt_Nome_grupo)
        Me.Panel_nome_grupo.Controls.Add(Me.Lbl_Nome_grupo)
        Me.Panel_nome_grupo.Location = New System.Drawing.Point(719, 103)
        Me.Panel_nome_grupo.Name = "Panel_nome_grupo"
        Me.Panel_nome_grupo.Size = New System.Drawing.Size(409, 40)
        Me.Panel_nome_grupo.TabIndex = 8
        '
        'Txt_Nome_grupo
        '
        Me.Txt_Nome_grupo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Nome_grupo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Nome_grupo.Location = New System.Drawing.Point(75, 4)
        Me.Txt_Nome_grupo.Name = "Txt_Nome_grupo"
        Me.Txt_Nome_grupo.ReadOnly = True
        Me.Txt_Nome_grupo.Size = New System.Drawing.Size(325, 29)
        Me.Txt_Nome_grupo.TabIndex = 1
        '
        'Lbl_Nome_grupo
        '
        Me.Lbl_Nome_grupo.AutoSize = True
        Me.Lbl_Nome_grupo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Nome_grupo.Location = New System.Drawing.Point(0, 6)
        Me.Lbl_Nome_grupo.Name = "Lbl_Nome_grupo"
        Me.Lbl_Nome_grupo.Size = New System.Drawing.Size(68, 24)
        Me.Lbl_Nome_grupo.TabIndex = 0
        Me.Lbl_Nome_grupo.Text = "Grupo :"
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
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel12.Controls.Add(Me.BtnImprimir)
        Me.Panel12.Controls.Add(Me.Btn_controle_estoque)
        Me.Panel12.Controls.Add(Me.Btn_Produtos)
        Me.Panel12.Controls.Add(Me.Btn_Bar)
        Me.Panel12.Location = New System.Drawing.Point(719, 2)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(410, 51)
        Me.Panel12.TabIndex = 101579
        '
        'BtnImprimir
        '
        Me.BtnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnImprimir.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnImprimir.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.BtnImprimir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnImprimir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImprimir.Image = CType(resources.GetObject("BtnImprimir.Image"), System.Drawing.Image)
        Me.BtnImprimir.Location = New System.Drawing.Point(201, 3)
        Me.BtnImprimir.Name = "BtnImprimir"
        Me.BtnImprimir.Size = New System.Drawing.Size(48, 43)
        Me.BtnImprimir.TabIndex = 101568
        Me.ToolTip1.SetToolTip(Me.BtnImprimir, "Impressoras")
        Me.BtnImprimir.UseVisualStyleBackColor = True
        '
        'Btn_controle_estoque
        '
        Me.Btn_controle_estoque.BackColor = System.Drawing.Color.Transparent
        Me.Btn_controle_estoque.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_controle_estoque.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_controle_estoque.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_controle_estoque.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_controle_estoque.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_controle_estoque.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_controle_estoque.ForeColor = System.Drawing.Color.Black
        Me.Btn_controle_estoque.Image = CType(resources.GetObject("Btn_controle_estoque.Image"), System.Drawing.Image)
        Me.Btn_controle_estoque.Location = New System.Drawing.Point(355, 3)
        Me.Btn_controle_estoque.Name = "Btn_controle_estoque"
        Me.Btn_controle_estoque.Size = New System.Drawing.Size(48, 43)
        Me.Btn_controle_estoque.TabIndex = 101567
        Me.Btn_controle_estoque.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_controle_estoque.UseVisualStyleBackColor = False
        '
        'Btn_Produtos
        '
        Me.Btn_Produtos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Produtos.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Produtos.FlatAppearance.CheckedBackColor = System.Drawing.Color.Silver
        Me.Btn_Produtos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Produtos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Produtos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Produtos.Image = CType(resources.GetObject("Btn_Produtos.Image"), System.Drawing.Image)
        Me.Btn_Produtos.Location = New System.Drawing.Point(253, 3)
        Me.Btn_Produtos.Name = "Btn_Produtos"
        Me.Btn_Produtos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Produtos.TabIndex = 10182
        Me.Btn_Produtos.UseVisualStyleBackColor = True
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
        Me.Btn_Bar.Location = New System.Drawing.Point(304, 3)
        Me.Btn_Bar.Name = "Btn_Bar"
        Me.Btn_Bar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Bar.TabIndex = 10133
        Me.Btn_Bar.UseVisualStyleBackColor = True
        '
        'Panel20
        '
        Me.Panel20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel20.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.Label15)
        Me.Panel20.Location = New System.Drawing.Point(46, 462)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(1083, 25)
        Me.Panel20.TabIndex = 101580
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
        Me.Label15.Size = New System.Drawing.Size(1071, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frm_Grupo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1131, 490)
        Me.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.BtnEditar_grupo)
        Me.Controls.Add(Me.BtnNovo_grupo)
        Me.Controls.Add(Me.BtnDeletar_grupo)
        Me.Controls.Add(Me.Panel_nome_grupo)
        Me.Controls.Add(Me.Panel_subgrupos)
        Me.Controls.Add(Me.BtnDeletar_subgrupo)
        Me.Controls.Add(Me.BtnEditar_subgrupo)
        Me.Controls.Add(Me.BtnNovo_subgrupo)
        Me.Controls.Add(Me.Panel_nome_subgrupo)
        Me.Controls.Add(Me.Panel_subgrupo)
        Me.Controls.Add(Me.Panel_titulo_subgrupo)
        Me.Controls.Add(Me.Panel_Dgv_grupos)
        Me.Controls.Add(Me.Panel_endere_re)
        Me.Controls.Add(Me.Panel_nome)
        Me.Controls.Add(Me.Panel_codigo)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_Grupo"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel_Dgv_grupos.ResumeLayout(False)
        CType(Me.Dgv_Grupos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel_endere_re.ResumeLayout(False)
        Me.Panel_endere_re.PerformLayout()
        Me.Panel_nome.ResumeLayout(False)
        Me.Panel_nome.PerformLayout()
        Me.Panel_codigo.ResumeLayout(False)
        Me.Panel_codigo.PerformLayout()
        Me.Panel_titulo_subgrupo.ResumeLayout(False)
        Me.Panel_subgrupo.ResumeLayout(False)
        Me.Panel_subgrupo.PerformLayout()
        Me.Panel_nome_subgrupo.ResumeLayout(False)
        Me.Panel_nome_subgrupo.PerformLayout()
        Me.Panel_subgrupos.ResumeLayout(False)
        CType(Me.Dgv_subgrupo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.Panel_nome_grupo.ResumeLayout(False)
        Me.Panel_nome_grupo.PerformLayout()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_titulo As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Tititulo As System.Windows.Forms.Label
    Friend WithEvents Panel_Dgv_grupos As System.Windows.Forms.Panel
    Friend WithEvents Dgv_Grupos As System.Windows.Forms.DataGridView
    Friend WithEvents BtnDeletar_grupo As System.Windows.Forms.Button
    Friend WithEvents BtnEditar_grupo As System.Windows.Forms.Button
    Friend WithEvents BtnNovo_grupo As System.Windows.Forms.Button
    Friend WithEvents Panel_endere_re As System.Windows.Forms.Panel
    Friend WithEvents Lbl_endere_redes As System.Windows.Forms.Label
    Friend WithEvents Panel_nome As System.Windows.Forms.Panel
    Friend WithEvents Txt_nome As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel_codigo As System.Windows.Forms.Panel
    Friend WithEvents Txt_Codigo As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_codigo As System.Windows.Forms.Label
    Friend WithEvents Cbo_gr_imp_codigo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel_titulo_subgrupo As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Tititulo_Subgrupos As System.Windows.Forms.Label
    Friend WithEvents Panel_subgrupo As System.Windows.Forms.Panel
    Friend WithEvents Txt_Codigo_subgrupo As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_codigo_sup_grupo As System.Windows.Forms.Label
    Friend WithEvents Panel_nome_subgrupo As System.Windows.Forms.Panel
    Friend WithEvents Txt_nome_subgrupo As System.Windows.Forms.TextBox
    Friend WithEvents Llb_nome_subgrupo As System.Windows.Forms.Label
    Friend WithEvents BtnDeletar_subgrupo As System.Windows.Forms.Button
    Friend WithEvents BtnEditar_subgrupo As System.Windows.Forms.Button
    Friend WithEvents BtnNovo_subgrupo As System.Windows.Forms.Button
    Friend WithEvents Panel_subgrupos As System.Windows.Forms.Panel
    Friend WithEvents Dgv_subgrupo As System.Windows.Forms.DataGridView
    Friend WithEvents Panel_nome_grupo As System.Windows.Forms.Panel
    Friend WithEvents Txt_Nome_grupo As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Nome_grupo As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeletarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloquearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Btn_Produtos As System.Windows.Forms.Button
    Friend WithEvents Btn_Bar As System.Windows.Forms.Button
    Friend WithEvents Btn_controle_estoque As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
