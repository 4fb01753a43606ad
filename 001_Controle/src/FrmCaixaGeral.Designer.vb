<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCaixaGeral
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCaixaGeral))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn_Fechar = New System.Windows.Forms.Button()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.LblValCaixa = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblTranscaoFichas = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelFichas = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LblSomme = New System.Windows.Forms.Label()
        Me.BtnExcel = New System.Windows.Forms.Button()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ChkPorModulo = New System.Windows.Forms.CheckBox()
        Me.TXT_IDCAIXA = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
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
        Me.ClmTxtUsuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmTxtMudolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblValReceber = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PanelFichas.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DgvListado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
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
        Me.Panel1.Location = New System.Drawing.Point(60, 553)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(833, 46)
        Me.Panel1.TabIndex = 101594
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(112, 26)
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
        Me.Lbl_Tititulo.Text = "CAIXA GERAL"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.White
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(5, 62)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(52, 538)
        Me.Panel_titulo.TabIndex = 101589
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.ChkPorModulo)
        Me.Panel5.Controls.Add(Me.TXT_IDCAIXA)
        Me.Panel5.Controls.Add(Me.Btn_Fechar)
        Me.Panel5.Controls.Add(Me.Btn_atualizar)
        Me.Panel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel5.Location = New System.Drawing.Point(61, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(832, 41)
        Me.Panel5.TabIndex = 101591
        '
        'ChkPorModulo
        '
        Me.ChkPorModulo.AutoSize = True
        Me.ChkPorModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPorModulo.Location = New System.Drawing.Point(129, 7)
        Me.ChkPorModulo.Name = "ChkPorModulo"
        Me.ChkPorModulo.Size = New System.Drawing.Size(136, 28)
        Me.ChkPorModulo.TabIndex = 10122
        Me.ChkPorModulo.Text = "Por Módulos"
        Me.ChkPorModulo.UseVisualStyleBackColor = True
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
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.LblValReceber)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.LblSomme)
        Me.Panel4.Controls.Add(Me.BtnExcel)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel4.Location = New System.Drawing.Point(60, 505)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(834, 46)
        Me.Panel4.TabIndex = 101593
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
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.Controls.Add(Me.DgvListado)
        Me.Panel3.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel3.Location = New System.Drawing.Point(62, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(832, 449)
        Me.Panel3.TabIndex = 101592
        '
        'DgvListado
        '
        Me.DgvListado.AllowDrop = True
        Me.DgvListado.AllowUserToAddRows = False
        Me.DgvListado.AllowUserToDeleteRows = False
        Me.DgvListado.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvListado.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvListado.BackgroundColor = System.Drawing.Color.White
        Me.DgvListado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvListado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Descrição, Me.Valor, Me.ID, Me.Documento, Me.Torneio, Me.Cartao, Me.manual, Me.TipoPag, Me.Data, Me.Compensado, Me.ClmTxtUsuario, Me.ClmTxtMudolo})
        Me.DgvListado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvListado.Enabled = False
        Me.DgvListado.GridColor = System.Drawing.Color.Black
        Me.DgvListado.Location = New System.Drawing.Point(0, 0)
        Me.DgvListado.MultiSelect = False
        Me.DgvListado.Name = "DgvListado"
        Me.DgvListado.ReadOnly = True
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
        Me.Descrição.ReadOnly = True
        Me.Descrição.Width = 115
        '
        'Valor
        '
        Me.Valor.HeaderText = "Valor"
        Me.Valor.Name = "Valor"
        Me.Valor.ReadOnly = True
        Me.Valor.Width = 76
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        Me.ID.Width = 52
        '
        'Documento
        '
        Me.Documento.HeaderText = "Documento"
        Me.Documento.Name = "Documento"
        Me.Documento.ReadOnly = True
        Me.Documento.Width = 129
        '
        'Torneio
        '
        Me.Torneio.HeaderText = "Torneio"
        Me.Torneio.Name = "Torneio"
        Me.Torneio.ReadOnly = True
        Me.Torneio.Visible = False
        Me.Torneio.Width = 95
        '
        'Cartao
        '
        Me.Cartao.HeaderText = "Cartao"
        Me.Cartao.Name = "Cartao"
        Me.Cartao.ReadOnly = True
        Me.Cartao.Visible = False
        Me.Cartao.Width = 88
        '
        'manual
        '
        Me.manual.HeaderText = "manual"
        Me.manual.Name = "manual"
        Me.manual.ReadOnly = True
        Me.manual.Visible = False
        Me.manual.Width = 97
        '
        'TipoPag
        '
        Me.TipoPag.HeaderText = "TipoPag"
        Me.TipoPag.Name = "TipoPag"
        Me.TipoPag.ReadOnly = True
        Me.TipoPag.Visible = False
        '
        'Data
        '
        DataGridViewCellStyle1.Format = "d"
        Me.Data.DefaultCellStyle = DataGridViewCellStyle1
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.Width = 73
        '
        'Compensado
        '
        Me.Compensado.HeaderText = "Compensado"
        Me.Compensado.Name = "Compensado"
        Me.Compensado.ReadOnly = True
        Me.Compensado.Width = 123
        '
        'ClmTxtUsuario
        '
        Me.ClmTxtUsuario.HeaderText = "Usuário"
        Me.ClmTxtUsuario.Name = "ClmTxtUsuario"
        Me.ClmTxtUsuario.ReadOnly = True
        Me.ClmTxtUsuario.Width = 96
        '
        'ClmTxtMudolo
        '
        Me.ClmTxtMudolo.HeaderText = "Módulo"
        Me.ClmTxtMudolo.Name = "ClmTxtMudolo"
        Me.ClmTxtMudolo.ReadOnly = True
        Me.ClmTxtMudolo.Width = 95
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = My.Resources.Resources.fechamento_caixa
        Me.PictureBox17.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(52, 51)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 101590
        Me.PictureBox17.TabStop = False
        '
        'ToolTip1
        '
        '
        'LblValReceber
        '
        Me.LblValReceber.Dock = System.Windows.Forms.DockStyle.Left
        Me.LblValReceber.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValReceber.Location = New System.Drawing.Point(476, 0)
        Me.LblValReceber.Name = "LblValReceber"
        Me.LblValReceber.Size = New System.Drawing.Size(202, 44)
        Me.LblValReceber.TabIndex = 10207
        Me.LblValReceber.Text = "0,00"
        Me.LblValReceber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(327, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 44)
        Me.Label5.TabIndex = 10206
        Me.Label5.Text = "A RECEBER  :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmCaixaGeral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(899, 605)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox17)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCaixaGeral"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caixa Geral"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelFichas.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.DgvListado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DeletarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn_Fechar As System.Windows.Forms.Button
    Friend WithEvents Btn_atualizar As System.Windows.Forms.Button
    Friend WithEvents LblValCaixa As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblTranscaoFichas As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelFichas As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LblSomme As System.Windows.Forms.Label
    Friend WithEvents BtnExcel As System.Windows.Forms.Button
    Friend WithEvents Lbl_Tititulo As System.Windows.Forms.Label
    Friend WithEvents Panel_titulo As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TXT_IDCAIXA As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DgvListado As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents ChkPorModulo As System.Windows.Forms.CheckBox
    Friend WithEvents Descrição As DataGridViewTextBoxColumn
    Friend WithEvents Valor As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Documento As DataGridViewTextBoxColumn
    Friend WithEvents Torneio As DataGridViewTextBoxColumn
    Friend WithEvents Cartao As DataGridViewTextBoxColumn
    Friend WithEvents manual As DataGridViewTextBoxColumn
    Friend WithEvents TipoPag As DataGridViewTextBoxColumn
    Friend WithEvents Data As DataGridViewTextBoxColumn
    Friend WithEvents Compensado As DataGridViewCheckBoxColumn
    Friend WithEvents ClmTxtUsuario As DataGridViewTextBoxColumn
    Friend WithEvents ClmTxtMudolo As DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents LblValReceber As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
