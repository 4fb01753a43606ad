<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCaixa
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCaixa))
		Me.DataGridView100 = New System.Windows.Forms.DataGridView()
		Me.fr_caixa3 = New System.Windows.Forms.TextBox()
		Me.Btn_atualizar = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Panel_titulo = New System.Windows.Forms.Panel()
		Me.Lbl_Tititulo = New System.Windows.Forms.Label()
		Me.PictureBox17 = New System.Windows.Forms.PictureBox()
		Me.Panel5 = New System.Windows.Forms.Panel()
		Me.Btn_Fechar = New System.Windows.Forms.Button()
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.Panel4 = New System.Windows.Forms.Panel()
		Me.TxtSomme = New System.Windows.Forms.TextBox()
		Me.BtnExcel = New System.Windows.Forms.Button()
		Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.DeletarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ChkLiquido = New System.Windows.Forms.CheckBox()
		CType(Me.DataGridView100, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel_titulo.SuspendLayout()
		CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel5.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.Panel4.SuspendLayout()
		Me.ContextMenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'DataGridView100
		'
		Me.DataGridView100.AllowDrop = True
		Me.DataGridView100.AllowUserToDeleteRows = False
		Me.DataGridView100.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
		Me.DataGridView100.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
		Me.DataGridView100.BackgroundColor = System.Drawing.Color.White
		Me.DataGridView100.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView100.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DataGridView100.Enabled = False
		Me.DataGridView100.GridColor = System.Drawing.Color.Black
		Me.DataGridView100.Location = New System.Drawing.Point(0, 0)
		Me.DataGridView100.MultiSelect = False
		Me.DataGridView100.Name = "DataGridView100"
		Me.DataGridView100.ReadOnly = True
		Me.DataGridView100.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
		Me.DataGridView100.RowHeadersVisible = False
		Me.DataGridView100.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.DataGridView100.Size = New System.Drawing.Size(450, 281)
		Me.DataGridView100.TabIndex = 10048
		'
		'fr_caixa3
		'
		Me.fr_caixa3.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fr_caixa3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.fr_caixa3.Location = New System.Drawing.Point(4, 4)
		Me.fr_caixa3.Name = "fr_caixa3"
		Me.fr_caixa3.ReadOnly = True
		Me.fr_caixa3.Size = New System.Drawing.Size(120, 32)
		Me.fr_caixa3.TabIndex = 10049
		Me.fr_caixa3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Btn_atualizar
		'
		Me.Btn_atualizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Btn_atualizar.FlatAppearance.BorderColor = System.Drawing.Color.Black
		Me.Btn_atualizar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
		Me.Btn_atualizar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
		Me.Btn_atualizar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Btn_atualizar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
		Me.Btn_atualizar.Image = CType(resources.GetObject("Btn_atualizar.Image"), System.Drawing.Image)
		Me.Btn_atualizar.Location = New System.Drawing.Point(363, 3)
		Me.Btn_atualizar.Name = "Btn_atualizar"
		Me.Btn_atualizar.Size = New System.Drawing.Size(38, 32)
		Me.Btn_atualizar.TabIndex = 10120
		Me.Btn_atualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.Btn_atualizar.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(4, 6)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(102, 30)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "TOTAL   :"
		'
		'Panel_titulo
		'
		Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
		Me.Panel_titulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
		Me.Panel_titulo.Location = New System.Drawing.Point(2, 54)
		Me.Panel_titulo.Name = "Panel_titulo"
		Me.Panel_titulo.Size = New System.Drawing.Size(52, 322)
		Me.Panel_titulo.TabIndex = 101577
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
		Me.Lbl_Tititulo.Size = New System.Drawing.Size(28, 308)
		Me.Lbl_Tititulo.TabIndex = 0
		Me.Lbl_Tititulo.Text = "CAIXA"
		Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'PictureBox17
		'
		Me.PictureBox17.BackColor = System.Drawing.Color.White
		Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
		Me.PictureBox17.Location = New System.Drawing.Point(2, 2)
		Me.PictureBox17.Name = "PictureBox17"
		Me.PictureBox17.Size = New System.Drawing.Size(52, 51)
		Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox17.TabIndex = 101578
		Me.PictureBox17.TabStop = False
		'
		'Panel5
		'
		Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
		Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel5.Controls.Add(Me.fr_caixa3)
		Me.Panel5.Controls.Add(Me.Btn_Fechar)
		Me.Panel5.Controls.Add(Me.Btn_atualizar)
		Me.Panel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Panel5.Location = New System.Drawing.Point(56, 2)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Size = New System.Drawing.Size(449, 41)
		Me.Panel5.TabIndex = 101579
		'
		'Btn_Fechar
		'
		Me.Btn_Fechar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Btn_Fechar.FlatAppearance.BorderColor = System.Drawing.Color.Black
		Me.Btn_Fechar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
		Me.Btn_Fechar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
		Me.Btn_Fechar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Btn_Fechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
		Me.Btn_Fechar.Image = CType(resources.GetObject("Btn_Fechar.Image"), System.Drawing.Image)
		Me.Btn_Fechar.Location = New System.Drawing.Point(405, 3)
		Me.Btn_Fechar.Name = "Btn_Fechar"
		Me.Btn_Fechar.Size = New System.Drawing.Size(38, 32)
		Me.Btn_Fechar.TabIndex = 10121
		Me.Btn_Fechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.Btn_Fechar.UseVisualStyleBackColor = True
		'
		'Panel3
		'
		Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
		Me.Panel3.Controls.Add(Me.DataGridView100)
		Me.Panel3.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
		Me.Panel3.Location = New System.Drawing.Point(57, 47)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(450, 281)
		Me.Panel3.TabIndex = 101581
		'
		'Panel4
		'
		Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
		Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel4.Controls.Add(Me.ChkLiquido)
		Me.Panel4.Controls.Add(Me.TxtSomme)
		Me.Panel4.Controls.Add(Me.BtnExcel)
		Me.Panel4.Controls.Add(Me.Label1)
		Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Panel4.Location = New System.Drawing.Point(55, 330)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(450, 46)
		Me.Panel4.TabIndex = 101582
		'
		'TxtSomme
		'
		Me.TxtSomme.BackColor = System.Drawing.Color.White
		Me.TxtSomme.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TxtSomme.Enabled = False
		Me.TxtSomme.Font = New System.Drawing.Font("Franklin Gothic Medium", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtSomme.Location = New System.Drawing.Point(112, 4)
		Me.TxtSomme.Name = "TxtSomme"
		Me.TxtSomme.ReadOnly = True
		Me.TxtSomme.Size = New System.Drawing.Size(187, 35)
		Me.TxtSomme.TabIndex = 10049
		'
		'BtnExcel
		'
		Me.BtnExcel.FlatAppearance.BorderColor = System.Drawing.Color.Black
		Me.BtnExcel.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnExcel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
		Me.BtnExcel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
		Me.BtnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.BtnExcel.Image = CType(resources.GetObject("BtnExcel.Image"), System.Drawing.Image)
		Me.BtnExcel.Location = New System.Drawing.Point(392, 5)
		Me.BtnExcel.Name = "BtnExcel"
		Me.BtnExcel.Size = New System.Drawing.Size(48, 35)
		Me.BtnExcel.TabIndex = 10202
		Me.BtnExcel.UseVisualStyleBackColor = True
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
		'ChkLiquido
		'
		Me.ChkLiquido.AutoSize = True
		Me.ChkLiquido.Font = New System.Drawing.Font("Franklin Gothic Demi", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ChkLiquido.ForeColor = System.Drawing.Color.Green
		Me.ChkLiquido.Location = New System.Drawing.Point(310, 11)
		Me.ChkLiquido.Name = "ChkLiquido"
		Me.ChkLiquido.Size = New System.Drawing.Size(65, 20)
		Me.ChkLiquido.TabIndex = 10203
		Me.ChkLiquido.Text = "Líquido"
		Me.ChkLiquido.UseVisualStyleBackColor = True
		'
		'FrmCaixa
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.ClientSize = New System.Drawing.Size(505, 377)
		Me.ControlBox = False
		Me.Controls.Add(Me.Panel4)
		Me.Controls.Add(Me.Panel3)
		Me.Controls.Add(Me.Panel5)
		Me.Controls.Add(Me.Panel_titulo)
		Me.Controls.Add(Me.PictureBox17)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmCaixa"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Caixa"
		CType(Me.DataGridView100, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel_titulo.ResumeLayout(False)
		CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel5.ResumeLayout(False)
		Me.Panel5.PerformLayout()
		Me.Panel3.ResumeLayout(False)
		Me.Panel4.ResumeLayout(False)
		Me.Panel4.PerformLayout()
		Me.ContextMenuStrip1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents DataGridView100 As DataGridView
	Friend WithEvents fr_caixa3 As TextBox
	Friend WithEvents Btn_atualizar As Button
	Friend WithEvents Label1 As Label
	Friend WithEvents Panel_titulo As Panel
	Friend WithEvents Lbl_Tititulo As Label
	Friend WithEvents PictureBox17 As PictureBox
	Friend WithEvents Panel5 As Panel
	Friend WithEvents Panel3 As Panel
	Friend WithEvents Panel4 As Panel
	Friend WithEvents Btn_Fechar As Button
	Friend WithEvents BtnExcel As Button
	Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
	Friend WithEvents DeletarToolStripMenuItem As ToolStripMenuItem
	Friend WithEvents TxtSomme As TextBox
	Friend WithEvents ChkLiquido As CheckBox
End Class
