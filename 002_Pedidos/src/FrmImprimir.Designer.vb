<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImprimir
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImprimir))
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Dgv_Imprimir = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmProdutos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmQuantidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmPreco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClmCboImpresora = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ClmBtnImprimir = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.PrintPedido = New System.Drawing.Printing.PrintDocument()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnImpressao = New System.Windows.Forms.Button()
        Me.DgvLancaPrint = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblQtdRegistro = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.Dgv_Imprimir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgvLancaPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnClose
        '
        Me.BtnClose.BackColor = System.Drawing.Color.White
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.BtnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.BtnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnClose.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClose.ForeColor = System.Drawing.Color.Red
        Me.BtnClose.Image = CType(resources.GetObject("BtnClose.Image"), System.Drawing.Image)
        Me.BtnClose.Location = New System.Drawing.Point(786, 441)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(56, 47)
        Me.BtnClose.TabIndex = 10145
        Me.ToolTip1.SetToolTip(Me.BtnClose, "Fechar")
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Dgv_Imprimir)
        Me.Panel1.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(5, 21)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(840, 414)
        Me.Panel1.TabIndex = 10146
        '
        'Dgv_Imprimir
        '
        Me.Dgv_Imprimir.AllowDrop = True
        Me.Dgv_Imprimir.AllowUserToAddRows = False
        Me.Dgv_Imprimir.AllowUserToDeleteRows = False
        Me.Dgv_Imprimir.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Dgv_Imprimir.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Dgv_Imprimir.BackgroundColor = System.Drawing.Color.White
        Me.Dgv_Imprimir.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_Imprimir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Imprimir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.ClmProdutos, Me.ClmQuantidade, Me.ClmPreco, Me.ClmTotal, Me.ClmCboImpresora, Me.ClmBtnImprimir})
        Me.Dgv_Imprimir.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv_Imprimir.GridColor = System.Drawing.Color.Black
        Me.Dgv_Imprimir.Location = New System.Drawing.Point(0, 0)
        Me.Dgv_Imprimir.MultiSelect = False
        Me.Dgv_Imprimir.Name = "Dgv_Imprimir"
        Me.Dgv_Imprimir.ReadOnly = True
        Me.Dgv_Imprimir.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_Imprimir.RowHeadersVisible = False
        Me.Dgv_Imprimir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_Imprimir.Size = New System.Drawing.Size(840, 414)
        Me.Dgv_Imprimir.TabIndex = 10039
        '
        'Column1
        '
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "Codigo"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        Me.Column1.Width = 54
        '
        'ClmProdutos
        '
        Me.ClmProdutos.HeaderText = "Produto(s)"
        Me.ClmProdutos.Name = "ClmProdutos"
        Me.ClmProdutos.ReadOnly = True
        Me.ClmProdutos.Width = 91
        '
        'ClmQuantidade
        '
        Me.ClmQuantidade.HeaderText = "Qtd."
        Me.ClmQuantidade.Name = "ClmQuantidade"
        Me.ClmQuantidade.ReadOnly = True
        Me.ClmQuantidade.Width = 57
        '
        'ClmPreco
        '
        Me.ClmPreco.HeaderText = "Preço R$"
        Me.ClmPreco.Name = "ClmPreco"
        Me.ClmPreco.ReadOnly = True
        Me.ClmPreco.Width = 84
        '
        'ClmTotal
        '
        Me.ClmTotal.HeaderText = "Total R$"
        Me.ClmTotal.Name = "ClmTotal"
        Me.ClmTotal.ReadOnly = True
        Me.ClmTotal.Width = 80
        '
        'ClmCboImpresora
        '
        Me.ClmCboImpresora.HeaderText = "Impressora"
        Me.ClmCboImpresora.Name = "ClmCboImpresora"
        Me.ClmCboImpresora.ReadOnly = True
        Me.ClmCboImpresora.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ClmCboImpresora.Width = 96
        '
        'ClmBtnImprimir
        '
        Me.ClmBtnImprimir.HeaderText = "Imprimir"
        Me.ClmBtnImprimir.Name = "ClmBtnImprimir"
        Me.ClmBtnImprimir.ReadOnly = True
        Me.ClmBtnImprimir.Text = "Imprimir"
        Me.ClmBtnImprimir.ToolTipText = "Imprimir Item"
        Me.ClmBtnImprimir.UseColumnTextForButtonValue = True
        Me.ClmBtnImprimir.Width = 60
        '
        'BtnImpressao
        '
        Me.BtnImpressao.BackColor = System.Drawing.Color.White
        Me.BtnImpressao.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.BtnImpressao.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.BtnImpressao.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.BtnImpressao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnImpressao.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImpressao.Image = CType(resources.GetObject("BtnImpressao.Image"), System.Drawing.Image)
        Me.BtnImpressao.Location = New System.Drawing.Point(719, 441)
        Me.BtnImpressao.Name = "BtnImpressao"
        Me.BtnImpressao.Size = New System.Drawing.Size(61, 47)
        Me.BtnImpressao.TabIndex = 10147
        Me.BtnImpressao.Text = "Todos"
        Me.BtnImpressao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.BtnImpressao, "Imprimir Todos")
        Me.BtnImpressao.UseVisualStyleBackColor = False
        '
        'DgvLancaPrint
        '
        Me.DgvLancaPrint.AllowUserToAddRows = False
        Me.DgvLancaPrint.AllowUserToDeleteRows = False
        Me.DgvLancaPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DgvLancaPrint.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DgvLancaPrint.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DgvLancaPrint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvLancaPrint.ColumnHeadersVisible = False
        Me.DgvLancaPrint.Location = New System.Drawing.Point(4, 441)
        Me.DgvLancaPrint.Name = "DgvLancaPrint"
        Me.DgvLancaPrint.ReadOnly = True
        Me.DgvLancaPrint.RowHeadersVisible = False
        Me.DgvLancaPrint.Size = New System.Drawing.Size(709, 47)
        Me.DgvLancaPrint.TabIndex = 10148
        Me.DgvLancaPrint.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.LblQtdRegistro)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(848, 20)
        Me.Panel2.TabIndex = 10150
        '
        'LblQtdRegistro
        '
        Me.LblQtdRegistro.AutoSize = True
        Me.LblQtdRegistro.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblQtdRegistro.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblQtdRegistro.ForeColor = System.Drawing.Color.Transparent
        Me.LblQtdRegistro.Location = New System.Drawing.Point(761, 0)
        Me.LblQtdRegistro.Name = "LblQtdRegistro"
        Me.LblQtdRegistro.Size = New System.Drawing.Size(18, 21)
        Me.LblQtdRegistro.TabIndex = 10151
        Me.LblQtdRegistro.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(779, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 20)
        Me.Label1.TabIndex = 10150
        Me.Label1.Text = "Registro(s)"
        '
        'FrmImprimir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(848, 494)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.DgvLancaPrint)
        Me.Controls.Add(Me.BtnImpressao)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BtnClose)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImprimir"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        Me.Panel1.ResumeLayout(False)
        CType(Me.Dgv_Imprimir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgvLancaPrint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Dgv_Imprimir As System.Windows.Forms.DataGridView
    Friend WithEvents PrintPedido As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnImpressao As System.Windows.Forms.Button
    Friend WithEvents DgvLancaPrint As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblQtdRegistro As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClmProdutos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClmQuantidade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClmPreco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClmTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClmCboImpresora As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ClmBtnImprimir As System.Windows.Forms.DataGridViewButtonColumn
End Class
