<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Controle_Estoque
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
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Controle_Estoque))
        Me.Lbl_ce_documento = New System.Windows.Forms.Label()
        Me.RDb_entrada = New System.Windows.Forms.RadioButton()
        Me.RDB_saida = New System.Windows.Forms.RadioButton()
        Me.Lbl_Data = New System.Windows.Forms.Label()
        Me.DTP_Data = New System.Windows.Forms.DateTimePicker()
        Me.Txt_Valor_total = New System.Windows.Forms.TextBox()
        Me.Lbl_Valor_total = New System.Windows.Forms.Label()
        Me.CBO_ce_documento = New System.Windows.Forms.ComboBox()
        Me.DGV_items = New System.Windows.Forms.DataGridView()
        Me.DGV_CBO_Codigo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Clm_ce_items = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_dce_quantidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_dce_valor_unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_dce_imposto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clm_dgv_Valor_Estoque = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn_Confirmar = New System.Windows.Forms.Button()
        Me.lbl_Count_registros = New System.Windows.Forms.Label()
        Me.Btn_deletar = New System.Windows.Forms.Button()
        Me.BtnNovo = New System.Windows.Forms.Button()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FechaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloquearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Btn_Tutorial = New System.Windows.Forms.Button()
        Me.Btn_Produtos = New System.Windows.Forms.Button()
        Me.Btn_torneios = New System.Windows.Forms.Button()
        Me.Btn_ranking = New System.Windows.Forms.Button()
        Me.Btn_incluir_torneio = New System.Windows.Forms.Button()
        Me.Btn_Cliente = New System.Windows.Forms.Button()
        Me.Btn_Bar = New System.Windows.Forms.Button()
        Me.Btn_Vincular_cartao = New System.Windows.Forms.Button()
        Me.Btn_Fichas = New System.Windows.Forms.Button()
        Me.Btn_Cartaoes_abertos = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.dtAte = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtDE = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.DGV_items, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lbl_ce_documento
        '
        Me.Lbl_ce_documento.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_ce_documento.Location = New System.Drawing.Point(2, 2)
        Me.Lbl_ce_documento.Name = "Lbl_ce_documento"
        Me.Lbl_ce_documento.Size = New System.Drawing.Size(144, 23)
        Me.Lbl_ce_documento.TabIndex = 0
        Me.Lbl_ce_documento.Text = "Documento"
        Me.Lbl_ce_documento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RDb_entrada
        '
        Me.RDb_entrada.AutoSize = True
        Me.RDb_entrada.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.RDb_entrada.Location = New System.Drawing.Point(3, 3)
        Me.RDb_entrada.Name = "RDb_entrada"
        Me.RDb_entrada.Size = New System.Drawing.Size(90, 28)
        Me.RDb_entrada.TabIndex = 1
        Me.RDb_entrada.TabStop = True
        Me.RDb_entrada.Text = "Entrada"
        Me.RDb_entrada.UseVisualStyleBackColor = True
        '
        'RDB_saida
        '
        Me.RDB_saida.AutoSize = True
        Me.RDB_saida.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.RDB_saida.Location = New System.Drawing.Point(3, 40)
        Me.RDB_saida.Name = "RDB_saida"
        Me.RDB_saida.Size = New System.Drawing.Size(74, 28)
        Me.RDB_saida.TabIndex = 2
        Me.RDB_saida.TabStop = True
        Me.RDB_saida.Text = "Saída"
        Me.RDB_saida.UseVisualStyleBackColor = True
        '
        'Lbl_Data
        '
        Me.Lbl_Data.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Data.Location = New System.Drawing.Point(2, 5)
        Me.Lbl_Data.Name = "Lbl_Data"
        Me.Lbl_Data.Size = New System.Drawing.Size(125, 23)
        Me.Lbl_Data.TabIndex = 5
        Me.Lbl_Data.Text = "Data"
        Me.Lbl_Data.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DTP_Data
        '
        Me.DTP_Data.CustomFormat = "dd-MM-yyyy"
        Me.DTP_Data.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.DTP_Data.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Data.Location = New System.Drawing.Point(4, 35)
        Me.DTP_Data.Name = "DTP_Data"
        Me.DTP_Data.Size = New System.Drawing.Size(125, 29)
        Me.DTP_Data.TabIndex = 3
        '
        'Txt_Valor_total
        '
        Me.Txt_Valor_total.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Valor_total.Location = New System.Drawing.Point(3, 35)
        Me.Txt_Valor_total.Name = "Txt_Valor_total"
        Me.Txt_Valor_total.Size = New System.Drawing.Size(168, 29)
        Me.Txt_Valor_total.TabIndex = 4
        Me.Txt_Valor_total.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_Valor_total
        '
        Me.Lbl_Valor_total.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Valor_total.Location = New System.Drawing.Point(3, 10)
        Me.Lbl_Valor_total.Name = "Lbl_Valor_total"
        Me.Lbl_Valor_total.Size = New System.Drawing.Size(168, 23)
        Me.Lbl_Valor_total.TabIndex = 10079
        Me.Lbl_Valor_total.Text = "Valor total R$"
        Me.Lbl_Valor_total.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CBO_ce_documento
        '
        Me.CBO_ce_documento.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.CBO_ce_documento.FormattingEnabled = True
        Me.CBO_ce_documento.Items.AddRange(New Object() {""})
        Me.CBO_ce_documento.Location = New System.Drawing.Point(3, 32)
        Me.CBO_ce_documento.Name = "CBO_ce_documento"
        Me.CBO_ce_documento.Size = New System.Drawing.Size(144, 32)
        Me.CBO_ce_documento.TabIndex = 0
        '
        'DGV_items
        '
        Me.DGV_items.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV_items.BackgroundColor = System.Drawing.Color.White
        Me.DGV_items.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DGV_items.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DGV_items.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_items.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_CBO_Codigo, Me.Clm_ce_items, Me.Clm_dce_quantidade, Me.Clm_dce_valor_unit, Me.Clm_dce_imposto, Me.Clm_Total, Me.Clm_documento, Me.Clm_dgv_Valor_Estoque})
        Me.DGV_items.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DGV_items.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DGV_items.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV_items.Location = New System.Drawing.Point(0, 0)
        Me.DGV_items.MultiSelect = False
        Me.DGV_items.Name = "DGV_items"
        Me.DGV_items.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DGV_items.RowHeadersVisible = False
        Me.DGV_items.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_items.Size = New System.Drawing.Size(853, 226)
        Me.DGV_items.TabIndex = 8
        '
        'DGV_CBO_Codigo
        '
        Me.DGV_CBO_Codigo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_CBO_Codigo.HeaderText = "Codigo"
        Me.DGV_CBO_Codigo.Name = "DGV_CBO_Codigo"
        Me.DGV_CBO_Codigo.Width = 72
        '
        'Clm_ce_items
        '
        Me.Clm_ce_items.HeaderText = "Items"
        Me.Clm_ce_items.Name = "Clm_ce_items"
        Me.Clm_ce_items.Visible = False
        Me.Clm_ce_items.Width = 82
        '
        'Clm_dce_quantidade
        '
        Me.Clm_dce_quantidade.HeaderText = "Quantidade"
        Me.Clm_dce_quantidade.Name = "Clm_dce_quantidade"
        Me.Clm_dce_quantidade.Width = 128
        '
        'Clm_dce_valor_unit
        '
        Me.Clm_dce_valor_unit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.Format = "C2"
        Me.Clm_dce_valor_unit.DefaultCellStyle = DataGridViewCellStyle1
        Me.Clm_dce_valor_unit.HeaderText = "Valor/Unit R$"
        Me.Clm_dce_valor_unit.Name = "Clm_dce_valor_unit"
        Me.Clm_dce_valor_unit.Width = 145
        '
        'Clm_dce_imposto
        '
        Me.Clm_dce_imposto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Format = "C2"
        Me.Clm_dce_imposto.DefaultCellStyle = DataGridViewCellStyle2
        Me.Clm_dce_imposto.HeaderText = "Impostos R$"
        Me.Clm_dce_imposto.Name = "Clm_dce_imposto"
        Me.Clm_dce_imposto.Width = 139
        '
        'Clm_Total
        '
        Me.Clm_Total.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Format = "C2"
        Me.Clm_Total.DefaultCellStyle = DataGridViewCellStyle3
        Me.Clm_Total.HeaderText = "Total R$"
        Me.Clm_Total.Name = "Clm_Total"
        Me.Clm_Total.ReadOnly = True
        Me.Clm_Total.Width = 103
        '
        'Clm_documento
        '
        Me.Clm_documento.HeaderText = "Documento"
        Me.Clm_documento.Name = "Clm_documento"
        Me.Clm_documento.ReadOnly = True
        Me.Clm_documento.Visible = False
        Me.Clm_documento.Width = 129
        '
        'Clm_dgv_Valor_Estoque
        '
        Me.Clm_dgv_Valor_Estoque.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Clm_dgv_Valor_Estoque.HeaderText = "Estoque"
        Me.Clm_dgv_Valor_Estoque.Name = "Clm_dgv_Valor_Estoque"
        Me.Clm_dgv_Valor_Estoque.ReadOnly = True
        Me.Clm_dgv_Valor_Estoque.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(112, 26)
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'Btn_Confirmar
        '
        Me.Btn_Confirmar.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Confirmar.Enabled = False
        Me.Btn_Confirmar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Confirmar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.Btn_Confirmar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Confirmar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Confirmar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Confirmar.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Confirmar.Image = CType(resources.GetObject("Btn_Confirmar.Image"), System.Drawing.Image)
        Me.Btn_Confirmar.Location = New System.Drawing.Point(55, 4)
        Me.Btn_Confirmar.Name = "Btn_Confirmar"
        Me.Btn_Confirmar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Confirmar.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.Btn_Confirmar, "Confirmar")
        Me.Btn_Confirmar.UseVisualStyleBackColor = True
        '
        'lbl_Count_registros
        '
        Me.lbl_Count_registros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Count_registros.AutoSize = True
        Me.lbl_Count_registros.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Count_registros.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.lbl_Count_registros.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_Count_registros.Location = New System.Drawing.Point(134, 8)
        Me.lbl_Count_registros.Name = "lbl_Count_registros"
        Me.lbl_Count_registros.Size = New System.Drawing.Size(21, 24)
        Me.lbl_Count_registros.TabIndex = 10103
        Me.lbl_Count_registros.Text = "0"
        '
        'Btn_deletar
        '
        Me.Btn_deletar.Enabled = False
        Me.Btn_deletar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_deletar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_deletar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_deletar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_deletar.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_deletar.Image = CType(resources.GetObject("Btn_deletar.Image"), System.Drawing.Image)
        Me.Btn_deletar.Location = New System.Drawing.Point(109, 3)
        Me.Btn_deletar.Name = "Btn_deletar"
        Me.Btn_deletar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_deletar.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.Btn_deletar, "Deletar")
        Me.Btn_deletar.UseVisualStyleBackColor = True
        '
        'BtnNovo
        '
        Me.BtnNovo.BackColor = System.Drawing.Color.Transparent
        Me.BtnNovo.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnNovo.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnNovo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnNovo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnNovo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNovo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNovo.Image = CType(resources.GetObject("BtnNovo.Image"), System.Drawing.Image)
        Me.BtnNovo.Location = New System.Drawing.Point(3, 3)
        Me.BtnNovo.Name = "BtnNovo"
        Me.BtnNovo.Size = New System.Drawing.Size(48, 43)
        Me.BtnNovo.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.BtnNovo, "Novo")
        Me.BtnNovo.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechaToolStripMenuItem, Me.BloquearToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(159, 48)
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
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(10, 53)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(33, 436)
        Me.Panel_titulo.TabIndex = 101573
        '
        'Lbl_Tititulo
        '
        Me.Lbl_Tititulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Tititulo.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Tititulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Tititulo.Font = New System.Drawing.Font("Impact", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Tititulo.Location = New System.Drawing.Point(7, 7)
        Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(19, 422)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "ESTOQUE"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(2, 1)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(52, 51)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 101574
        Me.PictureBox17.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(57, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(587, 80)
        Me.Panel1.TabIndex = 101575
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Txt_Valor_total)
        Me.Panel5.Controls.Add(Me.Lbl_Valor_total)
        Me.Panel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel5.Location = New System.Drawing.Point(403, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(179, 72)
        Me.Panel5.TabIndex = 10199
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.DTP_Data)
        Me.Panel4.Controls.Add(Me.Lbl_Data)
        Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel4.Location = New System.Drawing.Point(260, 2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(138, 72)
        Me.Panel4.TabIndex = 10198
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.RDb_entrada)
        Me.Panel3.Controls.Add(Me.RDB_saida)
        Me.Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel3.Location = New System.Drawing.Point(160, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(95, 72)
        Me.Panel3.TabIndex = 10197
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.CBO_ce_documento)
        Me.Panel2.Controls.Add(Me.Lbl_ce_documento)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(155, 72)
        Me.Panel2.TabIndex = 10196
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.DGV_items)
        Me.Panel6.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel6.Location = New System.Drawing.Point(57, 228)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(857, 230)
        Me.Panel6.TabIndex = 101576
        '
        'Panel20
        '
        Me.Panel20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel20.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.lbl_Count_registros)
        Me.Panel20.Controls.Add(Me.Label6)
        Me.Panel20.Location = New System.Drawing.Point(58, 187)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(856, 39)
        Me.Panel20.TabIndex = 10089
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
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.Btn_atualizar)
        Me.Panel7.Controls.Add(Me.Btn_Confirmar)
        Me.Panel7.Controls.Add(Me.Btn_deletar)
        Me.Panel7.Controls.Add(Me.BtnNovo)
        Me.Panel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel7.Location = New System.Drawing.Point(650, 84)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(218, 53)
        Me.Panel7.TabIndex = 101577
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
        Me.Btn_atualizar.Location = New System.Drawing.Point(161, 3)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_atualizar.TabIndex = 101579
        Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Btn_atualizar, "Atualizar")
        Me.Btn_atualizar.UseVisualStyleBackColor = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel12.Controls.Add(Me.Btn_Tutorial)
        Me.Panel12.Controls.Add(Me.Btn_Produtos)
        Me.Panel12.Controls.Add(Me.Btn_torneios)
        Me.Panel12.Controls.Add(Me.Btn_ranking)
        Me.Panel12.Controls.Add(Me.Btn_incluir_torneio)
        Me.Panel12.Controls.Add(Me.Btn_Cliente)
        Me.Panel12.Controls.Add(Me.Btn_Bar)
        Me.Panel12.Controls.Add(Me.Btn_Vincular_cartao)
        Me.Panel12.Controls.Add(Me.Btn_Fichas)
        Me.Panel12.Controls.Add(Me.Btn_Cartaoes_abertos)
        Me.Panel12.Location = New System.Drawing.Point(59, 4)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(855, 51)
        Me.Panel12.TabIndex = 101578
        '
        'Btn_Tutorial
        '
        Me.Btn_Tutorial.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Tutorial.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Tutorial.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Tutorial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Tutorial.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Tutorial.Location = New System.Drawing.Point(294, 3)
        Me.Btn_Tutorial.Name = "Btn_Tutorial"
        Me.Btn_Tutorial.Size = New System.Drawing.Size(101, 43)
        Me.Btn_Tutorial.TabIndex = 101581
        Me.Btn_Tutorial.Text = "AJUDA"
        Me.Btn_Tutorial.UseVisualStyleBackColor = True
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
        Me.Btn_Produtos.Location = New System.Drawing.Point(449, 3)
        Me.Btn_Produtos.Name = "Btn_Produtos"
        Me.Btn_Produtos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Produtos.TabIndex = 10182
        Me.Btn_Produtos.UseVisualStyleBackColor = True
        '
        'Btn_torneios
        '
        Me.Btn_torneios.BackColor = System.Drawing.Color.Transparent
        Me.Btn_torneios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_torneios.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_torneios.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_torneios.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_torneios.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_torneios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_torneios.ForeColor = System.Drawing.Color.Black
        Me.Btn_torneios.Image = CType(resources.GetObject("Btn_torneios.Image"), System.Drawing.Image)
        Me.Btn_torneios.Location = New System.Drawing.Point(700, 3)
        Me.Btn_torneios.Name = "Btn_torneios"
        Me.Btn_torneios.Size = New System.Drawing.Size(48, 43)
        Me.Btn_torneios.TabIndex = 10181
        Me.Btn_torneios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_torneios.UseVisualStyleBackColor = False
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
        Me.Btn_ranking.Location = New System.Drawing.Point(500, 3)
        Me.Btn_ranking.Name = "Btn_ranking"
        Me.Btn_ranking.Size = New System.Drawing.Size(48, 43)
        Me.Btn_ranking.TabIndex = 10179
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
        Me.Btn_incluir_torneio.Location = New System.Drawing.Point(650, 3)
        Me.Btn_incluir_torneio.Name = "Btn_incluir_torneio"
        Me.Btn_incluir_torneio.Size = New System.Drawing.Size(48, 43)
        Me.Btn_incluir_torneio.TabIndex = 10178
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
        Me.Btn_Cliente.Location = New System.Drawing.Point(398, 3)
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
        Me.Btn_Bar.Location = New System.Drawing.Point(600, 3)
        Me.Btn_Bar.Name = "Btn_Bar"
        Me.Btn_Bar.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Bar.TabIndex = 10133
        Me.Btn_Bar.UseVisualStyleBackColor = True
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
        Me.Btn_Vincular_cartao.Location = New System.Drawing.Point(550, 3)
        Me.Btn_Vincular_cartao.Name = "Btn_Vincular_cartao"
        Me.Btn_Vincular_cartao.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Vincular_cartao.TabIndex = 10134
        Me.Btn_Vincular_cartao.UseVisualStyleBackColor = True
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
        Me.Btn_Fichas.Location = New System.Drawing.Point(750, 3)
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
        Me.Btn_Cartaoes_abertos.Location = New System.Drawing.Point(800, 3)
        Me.Btn_Cartaoes_abertos.Name = "Btn_Cartaoes_abertos"
        Me.Btn_Cartaoes_abertos.Size = New System.Drawing.Size(48, 43)
        Me.Btn_Cartaoes_abertos.TabIndex = 10136
        Me.Btn_Cartaoes_abertos.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.btnConsultar)
        Me.Panel8.Controls.Add(Me.dtAte)
        Me.Panel8.Controls.Add(Me.Label2)
        Me.Panel8.Controls.Add(Me.dtDE)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel8.Location = New System.Drawing.Point(57, 141)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(464, 43)
        Me.Panel8.TabIndex = 101579
        '
        'btnConsultar
        '
        Me.btnConsultar.BackColor = System.Drawing.Color.Transparent
        Me.btnConsultar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnConsultar.FlatAppearance.CheckedBackColor = System.Drawing.Color.Transparent
        Me.btnConsultar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.btnConsultar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnConsultar.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Location = New System.Drawing.Point(364, 6)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(90, 29)
        Me.btnConsultar.TabIndex = 8
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'dtAte
        '
        Me.dtAte.CustomFormat = "dd-MM-yyyy"
        Me.dtAte.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.dtAte.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtAte.Location = New System.Drawing.Point(233, 6)
        Me.dtAte.Name = "dtAte"
        Me.dtAte.Size = New System.Drawing.Size(125, 29)
        Me.dtAte.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label2.Location = New System.Drawing.Point(179, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 23)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Até :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtDE
        '
        Me.dtDE.CustomFormat = "dd-MM-yyyy"
        Me.dtDE.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.dtDE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDE.Location = New System.Drawing.Point(47, 6)
        Me.dtDE.Name = "dtDE"
        Me.dtDE.Size = New System.Drawing.Size(125, 29)
        Me.dtDE.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label1.Location = New System.Drawing.Point(5, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 23)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "De :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel17.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.Label15)
        Me.Panel17.Location = New System.Drawing.Point(57, 464)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(857, 25)
        Me.Panel17.TabIndex = 101580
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
        Me.Label15.Size = New System.Drawing.Size(845, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frm_Controle_Estoque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(917, 495)
        Me.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.PictureBox17)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_Controle_Estoque"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Controle estoque"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DGV_items, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.Panel_titulo.ResumeLayout(False)
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lbl_ce_documento As System.Windows.Forms.Label
    Friend WithEvents RDb_entrada As System.Windows.Forms.RadioButton
    Friend WithEvents RDB_saida As System.Windows.Forms.RadioButton
    Friend WithEvents Lbl_Data As System.Windows.Forms.Label
    Friend WithEvents DTP_Data As System.Windows.Forms.DateTimePicker
    Friend WithEvents Txt_Valor_total As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Valor_total As System.Windows.Forms.Label
    Friend WithEvents DGV_items As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_Confirmar As System.Windows.Forms.Button
    Friend WithEvents lbl_Count_registros As System.Windows.Forms.Label
    Friend WithEvents Btn_deletar As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeletarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnNovo As System.Windows.Forms.Button
    Friend WithEvents CBO_ce_documento As System.Windows.Forms.ComboBox
    Friend WithEvents DGV_CBO_Codigo As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Clm_ce_items As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_dce_quantidade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_dce_valor_unit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_dce_imposto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_Total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Clm_dgv_Valor_Estoque As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloquearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel_titulo As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Tititulo As System.Windows.Forms.Label
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Btn_torneios As System.Windows.Forms.Button
    Friend WithEvents Btn_ranking As System.Windows.Forms.Button
    Friend WithEvents Btn_incluir_torneio As System.Windows.Forms.Button
    Friend WithEvents Btn_Cliente As System.Windows.Forms.Button
    Friend WithEvents Btn_Bar As System.Windows.Forms.Button
    Friend WithEvents Btn_Vincular_cartao As System.Windows.Forms.Button
    Friend WithEvents Btn_Fichas As System.Windows.Forms.Button
    Friend WithEvents Btn_Cartaoes_abertos As System.Windows.Forms.Button
    Friend WithEvents Btn_Produtos As System.Windows.Forms.Button
    Friend WithEvents Btn_atualizar As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents dtDE As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtAte As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents Btn_Tutorial As System.Windows.Forms.Button
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
