<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCaixaDia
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCaixaDia))
        Me.DgvListado = New System.Windows.Forms.DataGridView()
        Me.Descrição = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Torneio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cartao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.manual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TipoPag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Compensado = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TXT_IDCAIXA = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Btn_Fechar = New System.Windows.Forms.Button()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LblValReceber = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblSomme = New System.Windows.Forms.Label()
        Me.BtnExcel = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanelFichas = New System.Windows.Forms.Panel()
        Me.LblTranscaoFichas = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LblValCaixa = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelAReceber = New System.Windows.Forms.Panel()
        CType(Me.DgvListado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelFichas.SuspendLayout()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAReceber.SuspendLayout()
        Me.SuspendLayout()
        '
        'DgvListado
        '
        Me.DgvListado.AllowDrop = True
        Me.DgvListado.AllowUserToOrderColumns = True
        Me.DgvListado.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvListado.BackgroundColor = System.Drawing.Color.White
        Me.DgvListado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvListado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Descrição, Me.Valor, Me.ID, Me.Documento, Me.Torneio, Me.Cartao, Me.manual, Me.TipoPag, Me.Data, Me.Compensado})
        Me.DgvListado.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvListado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvListado.Enabled = False
        Me.DgvListado.GridColor = System.Drawing.Color.Black
        Me.DgvListado.Location = New System.Drawing.Point(0, 0)
        Me.DgvListado.MultiSelect = False
        Me.DgvListado.Name = "DgvListado"
        Me.DgvListado.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DgvListado.RowHeadersVisible = False
        Me.DgvListado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvListado.Size = New System.Drawing.Size(832, 449)
        Me.DgvListado.TabIndex = 10048
        '
        'Descrição
        '
        Me.Descrição.HeaderText = "Descrição"
        Me.Descrição.Name = "Descrição"
        Me.Descrição.Width = 115
        '
        'Valor
        '
        Me.Valor.HeaderText = "Valor"
        Me.Valor.Name = "Valor"
        Me.Valor.Width = 76
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        Me.ID.Width = 52
        '
        'Documento
        '
        Me.Documento.HeaderText = "Documento"
        Me.Documento.Name = "Documento"
        Me.Documento.Width = 129
        '
        'Torneio
        '
        Me.Torneio.HeaderText = "Torneio"
        Me.Torneio.Name = "Torneio"
        Me.Torneio.Visible = False
        Me.Torneio.Width = 95
        '
        'Cartao
        '
        Me.Cartao.HeaderText = "Cartao"
        Me.Cartao.Name = "Cartao"
        Me.Cartao.Visible = False
        Me.Cartao.Width = 88
        '
        'manual
        '
        Me.manual.HeaderText = "manual"
        Me.manual.Name = "manual"
        Me.manual.Visible = False
        Me.manual.Width = 97
        '
        'TipoPag
        '
        Me.TipoPag.HeaderText = "TipoPag"
        Me.TipoPag.Name = "TipoPag"
        Me.TipoPag.Visible = False
        '
        'Data
        '
        DataGridViewCellStyle1.Format = "d"
        Me.Data.DefaultCellStyle = DataGridViewCellStyle1
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.Width = 73
        '
        'Compensado
        '
        Me.Compensado.HeaderText = "Compensado"
        Me.Compensado.Name = "Compensado"
        Me.Compensado.ReadOnly = True
        Me.Compensado.Width = 123
        '
        'TXT_IDCAIXA
        '
        Me.TXT_IDCAIXA.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXT_IDCAIXA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TXT_IDCAIXA.Location = New System.Drawing.Point(4, 4)
        Me.TXT_IDCAIXA.Name = "TXT_IDCAIXA"
        Me.TXT_IDCAIXA.ReadOnly = True
        Me.TXT_IDCAIXA.Size = New System.Drawing.Size(120, 32)
        Me.TXT_IDCAIXA.TabIndex = 10049
        Me.TXT_IDCAIXA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 44)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "TOTAL     :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(5, 60)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(52, 538)
        Me.Panel_titulo.TabIndex = 101583
        '
        'Lbl_Tititulo
        '
        Me.Lbl_Tititulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Tititulo.BackColor = System.Drawing.Color.White
        Me.Lbl_Tititulo.Font = New System.Drawing.Font("Impact", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Tititulo.Location = New System.Drawing.Point(10, 6)
        Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(28, 524)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "CAIXA"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.TXT_IDCAIXA)
        Me.Panel5.Controls.Add(Me.Btn_Fechar)
        Me.Panel5.Controls.Add(Me.Btn_atualizar)
        Me.Panel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel5.Location = New System.Drawing.Point(61, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(832, 41)
        Me.Panel5.TabIndex = 101585
        '
        'Btn_Fechar
        '
        Me.Btn_Fechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Fechar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Fechar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Fechar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Fechar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Fechar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Fechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Btn_Fechar.Image = CType(resources.GetObject("Btn_Fechar.Image"), System.Drawing.Image)
        Me.Btn_Fechar.Location = New System.Drawing.Point(789, 3)
        Me.Btn_Fechar.Name = "Btn_Fechar"
        Me.Btn_Fechar.Size = New System.Drawing.Size(38, 32)
        Me.Btn_Fechar.TabIndex = 10121
        Me.Btn_Fechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Btn_Fechar, "Fechar")
        Me.Btn_Fechar.UseVisualStyleBackColor = True
        '
        'Btn_atualizar
        '
        Me.Btn_atualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_atualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_atualizar.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_atualizar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_atualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_atualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_atualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Btn_atualizar.Image = CType(resources.GetObject("Btn_atualizar.Image"), System.Drawing.Image)
        Me.Btn_atualizar.Location = New System.Drawing.Point(747, 3)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(38, 32)
        Me.Btn_atualizar.TabIndex = 10120
        Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Btn_atualizar, "Atualizar")
        Me.Btn_atualizar.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.PanelAReceber)
        Me.Panel4.Controls.Add(Me.LblSomme)
        Me.Panel4.Controls.Add(Me.BtnExcel)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel4.Location = New System.Drawing.Point(60, 503)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(834, 46)
        Me.Panel4.TabIndex = 101587
        '
        'LblValReceber
        '
        Me.LblValReceber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblValReceber.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValReceber.Location = New System.Drawing.Point(149, 0)
        Me.LblValReceber.Name = "LblValReceber"
        Me.LblValReceber.Size = New System.Drawing.Size(205, 44)
        Me.LblValReceber.TabIndex = 10205
        Me.LblValReceber.Text = "0,00"
        Me.LblValReceber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 44)
        Me.Label5.TabIndex = 10204
        Me.Label5.Text = "A RECEBER  :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblSomme
        '
        Me.LblSomme.Dock = System.Windows.Forms.DockStyle.Left
        Me.LblSomme.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSomme.Location = New System.Drawing.Point(125, 0)
        Me.LblSomme.Name = "LblSomme"
        Me.LblSomme.Size = New System.Drawing.Size(202, 44)
        Me.LblSomme.TabIndex = 10203
        Me.LblSomme.Text = "0,00"
        Me.LblSomme.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnExcel
        '
        Me.BtnExcel.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnExcel.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BtnExcel.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnExcel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnExcel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnExcel.Image = CType(resources.GetObject("BtnExcel.Image"), System.Drawing.Image)
        Me.BtnExcel.Location = New System.Drawing.Point(784, 0)
        Me.BtnExcel.Name = "BtnExcel"
        Me.BtnExcel.Size = New System.Drawing.Size(48, 44)
        Me.BtnExcel.TabIndex = 10202
        Me.ToolTip1.SetToolTip(Me.BtnExcel, "Gerar Excel")
        Me.BtnExcel.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.Controls.Add(Me.DgvListado)
        Me.Panel3.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel3.Location = New System.Drawing.Point(62, 48)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(832, 449)
        Me.Panel3.TabIndex = 101586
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
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PanelFichas)
        Me.Panel1.Controls.Add(Me.LblValCaixa)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel1.Location = New System.Drawing.Point(60, 551)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(833, 46)
        Me.Panel1.TabIndex = 101588
        '
        'PanelFichas
        '
        Me.PanelFichas.Controls.Add(Me.LblTranscaoFichas)
        Me.PanelFichas.Controls.Add(Me.Label4)
        Me.PanelFichas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFichas.Location = New System.Drawing.Point(327, 0)
        Me.PanelFichas.Name = "PanelFichas"
        Me.PanelFichas.Size = New System.Drawing.Size(504, 44)
        Me.PanelFichas.TabIndex = 10204
        '
        'LblTranscaoFichas
        '
        Me.LblTranscaoFichas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTranscaoFichas.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTranscaoFichas.Location = New System.Drawing.Point(149, 0)
        Me.LblTranscaoFichas.Name = "LblTranscaoFichas"
        Me.LblTranscaoFichas.Size = New System.Drawing.Size(355, 44)
        Me.LblTranscaoFichas.TabIndex = 10205
        Me.LblTranscaoFichas.Text = "0 / 0"
        Me.LblTranscaoFichas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(149, 44)
        Me.Label4.TabIndex = 10204
        Me.Label4.Text = "FICHAS         :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblValCaixa
        '
        Me.LblValCaixa.Dock = System.Windows.Forms.DockStyle.Left
        Me.LblValCaixa.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValCaixa.Location = New System.Drawing.Point(125, 0)
        Me.LblValCaixa.Name = "LblValCaixa"
        Me.LblValCaixa.Size = New System.Drawing.Size(202, 44)
        Me.LblValCaixa.TabIndex = 10203
        Me.LblValCaixa.Text = "0,00"
        Me.LblValCaixa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 44)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "LÍQUIDO  :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(5, 3)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(52, 51)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 101584
        Me.PictureBox17.TabStop = False
        '
        'PanelAReceber
        '
        Me.PanelAReceber.Controls.Add(Me.LblValReceber)
        Me.PanelAReceber.Controls.Add(Me.Label5)
        Me.PanelAReceber.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelAReceber.Location = New System.Drawing.Point(327, 0)
        Me.PanelAReceber.Name = "PanelAReceber"
        Me.PanelAReceber.Size = New System.Drawing.Size(354, 44)
        Me.PanelAReceber.TabIndex = 10204
        '
        'FrmCaixaDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(899, 605)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCaixaDia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        CType(Me.DgvListado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelFichas.ResumeLayout(False)
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAReceber.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DgvListado As System.Windows.Forms.DataGridView
    Friend WithEvents TXT_IDCAIXA As System.Windows.Forms.TextBox
    Friend WithEvents Btn_atualizar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel_titulo As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Tititulo As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Btn_Fechar As System.Windows.Forms.Button
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents BtnExcel As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DeletarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LblSomme As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LblValCaixa As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelFichas As System.Windows.Forms.Panel
    Friend WithEvents LblTranscaoFichas As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Descrição As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Torneio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cartao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents manual As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TipoPag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Compensado As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LblValReceber As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PanelAReceber As System.Windows.Forms.Panel
End Class
