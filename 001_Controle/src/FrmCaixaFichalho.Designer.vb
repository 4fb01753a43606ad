<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmCaixaFichalho
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCaixaFichalho))
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DgvListado = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qtd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sair = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Devolver = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmDgDelBtnDeletar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LBL_QTD = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PnlValorDev = New System.Windows.Forms.Panel()
        Me.LBL_VALOR = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PanelDEVOL = New System.Windows.Forms.Panel()
        Me.LBL_DEVOLVER = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Btn_atualizar = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.DgvDevolucaoDealer = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGVTxtCDealer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxtDelDevol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxtDealDif = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Detalhes = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ClmBtnDeletar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.LblTotDelear = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.LblValTot = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cb_fichario = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DgvListado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PnlValorDev.SuspendLayout()
        Me.PanelDEVOL.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.DgvDevolucaoDealer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'DeletarToolStripMenuItem
        '
        Me.DeletarToolStripMenuItem.Image = CType(resources.GetObject("DeletarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeletarToolStripMenuItem.Name = "DeletarToolStripMenuItem"
        Me.DeletarToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.DeletarToolStripMenuItem.Text = "Deletar"
        '
        'PictureBox17
        '
        Me.PictureBox17.BackColor = System.Drawing.Color.White
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(52, 51)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 101590
        Me.PictureBox17.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeletarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(112, 26)
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(5, 62)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(52, 491)
        Me.Panel_titulo.TabIndex = 101589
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
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(28, 477)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "Fichário"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.Controls.Add(Me.DgvListado)
        Me.Panel3.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel3.Location = New System.Drawing.Point(62, 62)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(590, 376)
        Me.Panel3.TabIndex = 101592
        '
        'DgvListado
        '
        Me.DgvListado.AllowDrop = True
        Me.DgvListado.AllowUserToOrderColumns = True
        Me.DgvListado.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvListado.BackgroundColor = System.Drawing.Color.White
        Me.DgvListado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvListado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Nome, Me.Valor, Me.Qtd, Me.Total, Me.Sair, Me.Devolver, Me.ClmDgDelBtnDeletar})
        Me.DgvListado.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvListado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvListado.Enabled = False
        Me.DgvListado.GridColor = System.Drawing.Color.Black
        Me.DgvListado.Location = New System.Drawing.Point(0, 0)
        Me.DgvListado.MultiSelect = False
        Me.DgvListado.Name = "DgvListado"
        Me.DgvListado.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DgvListado.RowHeadersVisible = False
        Me.DgvListado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvListado.Size = New System.Drawing.Size(590, 376)
        Me.DgvListado.TabIndex = 10048
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        Me.ID.Width = 31
        '
        'Nome
        '
        DataGridViewCellStyle16.NullValue = "FICHAS"
        Me.Nome.DefaultCellStyle = DataGridViewCellStyle16
        Me.Nome.HeaderText = "Nome"
        Me.Nome.Name = "Nome"
        Me.Nome.Width = 82
        '
        'Valor
        '
        Me.Valor.HeaderText = "Valor Ficha"
        Me.Valor.Name = "Valor"
        Me.Valor.Width = 123
        '
        'Qtd
        '
        Me.Qtd.HeaderText = "Qtd."
        Me.Qtd.Name = "Qtd"
        Me.Qtd.Width = 66
        '
        'Total
        '
        Me.Total.HeaderText = "Total"
        Me.Total.Name = "Total"
        Me.Total.ReadOnly = True
        Me.Total.Width = 73
        '
        'Sair
        '
        Me.Sair.HeaderText = "Sair"
        Me.Sair.Name = "Sair"
        Me.Sair.Visible = False
        Me.Sair.Width = 65
        '
        'Devolver
        '
        Me.Devolver.HeaderText = "Devolvidos"
        Me.Devolver.Name = "Devolver"
        Me.Devolver.Width = 120
        '
        'ClmDgDelBtnDeletar
        '
        Me.ClmDgDelBtnDeletar.HeaderText = " "
        Me.ClmDgDelBtnDeletar.Name = "ClmDgDelBtnDeletar"
        Me.ClmDgDelBtnDeletar.Text = "Deletar"
        Me.ClmDgDelBtnDeletar.UseColumnTextForButtonValue = True
        Me.ClmDgDelBtnDeletar.Width = 26
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 37)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "TOTAIS "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel4.Location = New System.Drawing.Point(62, 443)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(187, 39)
        Me.Panel4.TabIndex = 101593
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LBL_QTD)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel1.Location = New System.Drawing.Point(62, 486)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(91, 68)
        Me.Panel1.TabIndex = 101594
        '
        'LBL_QTD
        '
        Me.LBL_QTD.Dock = System.Windows.Forms.DockStyle.Top
        Me.LBL_QTD.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_QTD.Location = New System.Drawing.Point(0, 30)
        Me.LBL_QTD.Name = "LBL_QTD"
        Me.LBL_QTD.Size = New System.Drawing.Size(89, 37)
        Me.LBL_QTD.TabIndex = 1
        Me.LBL_QTD.Text = "0"
        Me.LBL_QTD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 30)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "QTD."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PnlValorDev
        '
        Me.PnlValorDev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PnlValorDev.BackColor = System.Drawing.Color.AliceBlue
        Me.PnlValorDev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlValorDev.Controls.Add(Me.LBL_VALOR)
        Me.PnlValorDev.Controls.Add(Me.Label7)
        Me.PnlValorDev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.PnlValorDev.Location = New System.Drawing.Point(352, 487)
        Me.PnlValorDev.Name = "PnlValorDev"
        Me.PnlValorDev.Size = New System.Drawing.Size(91, 68)
        Me.PnlValorDev.TabIndex = 101596
        '
        'LBL_VALOR
        '
        Me.LBL_VALOR.Dock = System.Windows.Forms.DockStyle.Top
        Me.LBL_VALOR.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_VALOR.Location = New System.Drawing.Point(0, 30)
        Me.LBL_VALOR.Name = "LBL_VALOR"
        Me.LBL_VALOR.Size = New System.Drawing.Size(89, 37)
        Me.LBL_VALOR.TabIndex = 1
        Me.LBL_VALOR.Text = "0"
        Me.LBL_VALOR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 30)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "QTDADE"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelDEVOL
        '
        Me.PanelDEVOL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelDEVOL.BackColor = System.Drawing.Color.AliceBlue
        Me.PanelDEVOL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDEVOL.Controls.Add(Me.LBL_DEVOLVER)
        Me.PanelDEVOL.Controls.Add(Me.Label11)
        Me.PanelDEVOL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.PanelDEVOL.Location = New System.Drawing.Point(255, 487)
        Me.PanelDEVOL.Name = "PanelDEVOL"
        Me.PanelDEVOL.Size = New System.Drawing.Size(91, 68)
        Me.PanelDEVOL.TabIndex = 101598
        '
        'LBL_DEVOLVER
        '
        Me.LBL_DEVOLVER.Dock = System.Windows.Forms.DockStyle.Top
        Me.LBL_DEVOLVER.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_DEVOLVER.Location = New System.Drawing.Point(0, 30)
        Me.LBL_DEVOLVER.Name = "LBL_DEVOLVER"
        Me.LBL_DEVOLVER.Size = New System.Drawing.Size(89, 30)
        Me.LBL_DEVOLVER.TabIndex = 1
        Me.LBL_DEVOLVER.Text = "0"
        Me.LBL_DEVOLVER.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 30)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "QTD."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Btn_atualizar.Location = New System.Drawing.Point(1069, 4)
        Me.Btn_atualizar.Name = "Btn_atualizar"
        Me.Btn_atualizar.Size = New System.Drawing.Size(38, 35)
        Me.Btn_atualizar.TabIndex = 101599
        Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_atualizar.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel7.Controls.Add(Me.DgvDevolucaoDealer)
        Me.Panel7.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.Location = New System.Drawing.Point(658, 62)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(449, 492)
        Me.Panel7.TabIndex = 101600
        '
        'DgvDevolucaoDealer
        '
        Me.DgvDevolucaoDealer.AllowDrop = True
        Me.DgvDevolucaoDealer.AllowUserToOrderColumns = True
        Me.DgvDevolucaoDealer.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvDevolucaoDealer.BackgroundColor = System.Drawing.Color.White
        Me.DgvDevolucaoDealer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvDevolucaoDealer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DGVTxtCDealer, Me.DataGridViewTextBoxColumn3, Me.TxtDelDevol, Me.TxtDealDif, Me.Detalhes, Me.ClmBtnDeletar})
        Me.DgvDevolucaoDealer.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DgvDevolucaoDealer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvDevolucaoDealer.GridColor = System.Drawing.Color.Black
        Me.DgvDevolucaoDealer.Location = New System.Drawing.Point(0, 0)
        Me.DgvDevolucaoDealer.MultiSelect = False
        Me.DgvDevolucaoDealer.Name = "DgvDevolucaoDealer"
        Me.DgvDevolucaoDealer.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.DgvDevolucaoDealer.RowHeadersVisible = False
        Me.DgvDevolucaoDealer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DgvDevolucaoDealer.Size = New System.Drawing.Size(449, 492)
        Me.DgvDevolucaoDealer.TabIndex = 10048
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 28
        '
        'DGVTxtCDealer
        '
        Me.DGVTxtCDealer.HeaderText = "Dealer"
        Me.DGVTxtCDealer.Name = "DGVTxtCDealer"
        Me.DGVTxtCDealer.Width = 77
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Valor Ficha"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 109
        '
        'TxtDelDevol
        '
        Me.TxtDelDevol.HeaderText = "Devol"
        Me.TxtDelDevol.Name = "TxtDelDevol"
        Me.TxtDelDevol.Width = 70
        '
        'TxtDealDif
        '
        Me.TxtDealDif.HeaderText = "Dif"
        Me.TxtDealDif.Name = "TxtDealDif"
        Me.TxtDealDif.Width = 52
        '
        'Detalhes
        '
        Me.Detalhes.HeaderText = ""
        Me.Detalhes.Name = "Detalhes"
        Me.Detalhes.Text = "+"
        Me.Detalhes.UseColumnTextForButtonValue = True
        Me.Detalhes.Width = 25
        '
        'ClmBtnDeletar
        '
        Me.ClmBtnDeletar.HeaderText = " "
        Me.ClmBtnDeletar.Name = "ClmBtnDeletar"
        Me.ClmBtnDeletar.Text = "Deletar"
        Me.ClmBtnDeletar.ToolTipText = "Deletar"
        Me.ClmBtnDeletar.UseColumnTextForButtonValue = True
        Me.ClmBtnDeletar.Width = 25
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.LblTotDelear)
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel8.Location = New System.Drawing.Point(945, 485)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(162, 68)
        Me.Panel8.TabIndex = 101602
        Me.Panel8.Visible = False
        '
        'LblTotDelear
        '
        Me.LblTotDelear.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblTotDelear.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTotDelear.Location = New System.Drawing.Point(0, 30)
        Me.LblTotDelear.Name = "LblTotDelear"
        Me.LblTotDelear.Size = New System.Drawing.Size(160, 37)
        Me.LblTotDelear.TabIndex = 1
        Me.LblTotDelear.Text = "0"
        Me.LblTotDelear.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 30)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "DEALER TOTAL"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label6)
        Me.Panel9.Controls.Add(Me.Label8)
        Me.Panel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel9.Location = New System.Drawing.Point(945, 485)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(162, 68)
        Me.Panel9.TabIndex = 101601
        Me.Panel9.Visible = False
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 37)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "0"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 30)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "VALOR"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Controls.Add(Me.Label2)
        Me.Panel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel10.Location = New System.Drawing.Point(255, 444)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(188, 37)
        Me.Panel10.TabIndex = 101603
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(186, 35)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "DEVOLVIDOS"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(186, 35)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "DEVOLVIDOS"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(186, 35)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "DEVOLVIDOS"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.LblValTot)
        Me.Panel11.Controls.Add(Me.Label12)
        Me.Panel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel11.Location = New System.Drawing.Point(159, 488)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(91, 68)
        Me.Panel11.TabIndex = 101605
        '
        'LblValTot
        '
        Me.LblValTot.Dock = System.Windows.Forms.DockStyle.Top
        Me.LblValTot.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValTot.Location = New System.Drawing.Point(0, 30)
        Me.LblValTot.Name = "LblValTot"
        Me.LblValTot.Size = New System.Drawing.Size(89, 30)
        Me.LblValTot.TabIndex = 1
        Me.LblValTot.Text = "0"
        Me.LblValTot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(89, 30)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "QTDADE"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(64, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(423, 20)
        Me.Label5.TabIndex = 101606
        Me.Label5.Text = "*OBS* Favor usar Tab ou Enter para preencher as tabelas."
        '
        'cb_fichario
        '
        Me.cb_fichario.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_fichario.ForeColor = System.Drawing.Color.Red
        Me.cb_fichario.FormattingEnabled = True
        Me.cb_fichario.Location = New System.Drawing.Point(68, 28)
        Me.cb_fichario.Name = "cb_fichario"
        Me.cb_fichario.Size = New System.Drawing.Size(584, 26)
        Me.cb_fichario.TabIndex = 101607
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(658, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(156, 24)
        Me.Label13.TabIndex = 101608
        Me.Label13.Text = "Alterando Dealer:"
        '
        'FrmCaixaFichalho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1113, 558)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cb_fichario)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Btn_atualizar)
        Me.Controls.Add(Me.PanelDEVOL)
        Me.Controls.Add(Me.PnlValorDev)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Controls.Add(Me.Panel3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCaixaFichalho"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.DgvListado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PnlValorDev.ResumeLayout(False)
        Me.PanelDEVOL.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        CType(Me.DgvDevolucaoDealer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DeletarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox17 As PictureBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents Panel_titulo As Panel
    Friend WithEvents Lbl_Tititulo As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents DgvListado As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LBL_QTD As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents PnlValorDev As Panel
    Friend WithEvents LBL_VALOR As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents PanelDEVOL As Panel
    Friend WithEvents LBL_DEVOLVER As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Btn_atualizar As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents DgvDevolucaoDealer As DataGridView
    Friend WithEvents Panel8 As Panel
    Friend WithEvents LblTotDelear As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents LblValTot As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Nome As DataGridViewTextBoxColumn
    Friend WithEvents Valor As DataGridViewTextBoxColumn
    Friend WithEvents Qtd As DataGridViewTextBoxColumn
    Friend WithEvents Total As DataGridViewTextBoxColumn
    Friend WithEvents Sair As DataGridViewTextBoxColumn
    Friend WithEvents Devolver As DataGridViewTextBoxColumn
    Friend WithEvents ClmDgDelBtnDeletar As DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DGVTxtCDealer As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents TxtDelDevol As DataGridViewTextBoxColumn
    Friend WithEvents TxtDealDif As DataGridViewTextBoxColumn
    Friend WithEvents Detalhes As DataGridViewButtonColumn
    Friend WithEvents ClmBtnDeletar As DataGridViewButtonColumn
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents cb_fichario As ComboBox
    Friend WithEvents Label13 As Label
End Class
