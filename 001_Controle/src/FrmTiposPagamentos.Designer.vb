<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTiposPagamentos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTiposPagamentos))
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BtnEditar = New System.Windows.Forms.Button()
        Me.BtnNovo = New System.Windows.Forms.Button()
        Me.BtnDeletar = New System.Windows.Forms.Button()
        Me.Panel_Dgv_grupos = New System.Windows.Forms.Panel()
        Me.Dgv_listado = New System.Windows.Forms.DataGridView()
        Me.Panel_nome = New System.Windows.Forms.Panel()
        Me.Txt_nome = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel_codigo = New System.Windows.Forms.Panel()
        Me.Txt_Codigo = New System.Windows.Forms.TextBox()
        Me.Lbl_codigo = New System.Windows.Forms.Label()
        Me.Panel_titulo = New System.Windows.Forms.Panel()
        Me.Lbl_Tititulo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TxtAbreviacao = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Chk_Ativo = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Lbl_Activo = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RdbSaida = New System.Windows.Forms.RadioButton()
        Me.RdbEntrada = New System.Windows.Forms.RadioButton()
        Me.Panel20.SuspendLayout()
        Me.Panel_Dgv_grupos.SuspendLayout()
        CType(Me.Dgv_listado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_nome.SuspendLayout()
        Me.Panel_codigo.SuspendLayout()
        Me.Panel_titulo.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel20
        '
        Me.Panel20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel20.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.Label15)
        Me.Panel20.Location = New System.Drawing.Point(47, 533)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(720, 25)
        Me.Panel20.TabIndex = 101589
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
        Me.Label15.Size = New System.Drawing.Size(708, 14)
        Me.Label15.TabIndex = 0
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        Me.BtnEditar.Location = New System.Drawing.Point(671, 58)
        Me.BtnEditar.Name = "BtnEditar"
        Me.BtnEditar.Size = New System.Drawing.Size(48, 43)
        Me.BtnEditar.TabIndex = 6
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
        Me.BtnNovo.Location = New System.Drawing.Point(621, 58)
        Me.BtnNovo.Name = "BtnNovo"
        Me.BtnNovo.Size = New System.Drawing.Size(48, 43)
        Me.BtnNovo.TabIndex = 7
        Me.BtnNovo.UseVisualStyleBackColor = False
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
        Me.BtnDeletar.Location = New System.Drawing.Point(721, 58)
        Me.BtnDeletar.Name = "BtnDeletar"
        Me.BtnDeletar.Size = New System.Drawing.Size(48, 43)
        Me.BtnDeletar.TabIndex = 8
        Me.BtnDeletar.UseVisualStyleBackColor = False
        '
        'Panel_Dgv_grupos
        '
        Me.Panel_Dgv_grupos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_Dgv_grupos.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Dgv_grupos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Dgv_grupos.Controls.Add(Me.Dgv_listado)
        Me.Panel_Dgv_grupos.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Panel_Dgv_grupos.Location = New System.Drawing.Point(47, 107)
        Me.Panel_Dgv_grupos.Name = "Panel_Dgv_grupos"
        Me.Panel_Dgv_grupos.Size = New System.Drawing.Size(720, 420)
        Me.Panel_Dgv_grupos.TabIndex = 9
        '
        'Dgv_listado
        '
        Me.Dgv_listado.AllowUserToAddRows = False
        Me.Dgv_listado.AllowUserToDeleteRows = False
        Me.Dgv_listado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv_listado.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.Dgv_listado.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.Dgv_listado.BackgroundColor = System.Drawing.Color.AliceBlue
        Me.Dgv_listado.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.Dgv_listado.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_listado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_listado.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Dgv_listado.GridColor = System.Drawing.Color.Black
        Me.Dgv_listado.Location = New System.Drawing.Point(4, 3)
        Me.Dgv_listado.Name = "Dgv_listado"
        Me.Dgv_listado.ReadOnly = True
        Me.Dgv_listado.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        Me.Dgv_listado.RowHeadersVisible = False
        Me.Dgv_listado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv_listado.Size = New System.Drawing.Size(706, 408)
        Me.Dgv_listado.TabIndex = 1
        '
        'Panel_nome
        '
        Me.Panel_nome.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_nome.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_nome.Controls.Add(Me.Txt_nome)
        Me.Panel_nome.Controls.Add(Me.Label1)
        Me.Panel_nome.Location = New System.Drawing.Point(233, 12)
        Me.Panel_nome.Name = "Panel_nome"
        Me.Panel_nome.Size = New System.Drawing.Size(304, 40)
        Me.Panel_nome.TabIndex = 2
        '
        'Txt_nome
        '
        Me.Txt_nome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_nome.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_nome.Location = New System.Drawing.Point(106, 4)
        Me.Txt_nome.Name = "Txt_nome"
        Me.Txt_nome.Size = New System.Drawing.Size(191, 29)
        Me.Txt_nome.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Descrição :"
        '
        'Panel_codigo
        '
        Me.Panel_codigo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_codigo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_codigo.Controls.Add(Me.Txt_Codigo)
        Me.Panel_codigo.Controls.Add(Me.Lbl_codigo)
        Me.Panel_codigo.Location = New System.Drawing.Point(47, 12)
        Me.Panel_codigo.Name = "Panel_codigo"
        Me.Panel_codigo.Size = New System.Drawing.Size(181, 40)
        Me.Panel_codigo.TabIndex = 1
        '
        'Txt_Codigo
        '
        Me.Txt_Codigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_Codigo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_Codigo.Location = New System.Drawing.Point(87, 4)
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
        Me.Lbl_codigo.Size = New System.Drawing.Size(81, 24)
        Me.Lbl_codigo.TabIndex = 1
        Me.Lbl_codigo.Text = "Código  :"
        '
        'Panel_titulo
        '
        Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
        Me.Panel_titulo.Location = New System.Drawing.Point(3, 10)
        Me.Panel_titulo.Name = "Panel_titulo"
        Me.Panel_titulo.Size = New System.Drawing.Size(40, 548)
        Me.Panel_titulo.TabIndex = 101587
        '
        'Lbl_Tititulo
        '
        Me.Lbl_Tititulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Tititulo.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Tititulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbl_Tititulo.Font = New System.Drawing.Font("Impact", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.White
        Me.Lbl_Tititulo.Location = New System.Drawing.Point(9, 8)
        Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
        Me.Lbl_Tititulo.Size = New System.Drawing.Size(22, 533)
        Me.Lbl_Tititulo.TabIndex = 0
        Me.Lbl_Tititulo.Text = "TIPOS     DE      PAGAMENTOS"
        Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TxtAbreviacao)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(543, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(226, 40)
        Me.Panel1.TabIndex = 3
        '
        'TxtAbreviacao
        '
        Me.TxtAbreviacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAbreviacao.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.TxtAbreviacao.Location = New System.Drawing.Point(106, 4)
        Me.TxtAbreviacao.Name = "TxtAbreviacao"
        Me.TxtAbreviacao.Size = New System.Drawing.Size(112, 29)
        Me.TxtAbreviacao.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label2.Location = New System.Drawing.Point(0, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Abreviação :"
        '
        'Chk_Ativo
        '
        Me.Chk_Ativo.AutoSize = True
        Me.Chk_Ativo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Chk_Ativo.Location = New System.Drawing.Point(87, 15)
        Me.Chk_Ativo.Name = "Chk_Ativo"
        Me.Chk_Ativo.Size = New System.Drawing.Size(15, 14)
        Me.Chk_Ativo.TabIndex = 0
        Me.Chk_Ativo.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Lbl_Activo)
        Me.Panel2.Controls.Add(Me.Chk_Ativo)
        Me.Panel2.Location = New System.Drawing.Point(233, 58)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(119, 40)
        Me.Panel2.TabIndex = 5
        '
        'Lbl_Activo
        '
        Me.Lbl_Activo.AutoSize = True
        Me.Lbl_Activo.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_Activo.Location = New System.Drawing.Point(1, 8)
        Me.Lbl_Activo.Name = "Lbl_Activo"
        Me.Lbl_Activo.Size = New System.Drawing.Size(75, 24)
        Me.Lbl_Activo.TabIndex = 1
        Me.Lbl_Activo.Text = "Ativo    :"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.RdbSaida)
        Me.Panel3.Controls.Add(Me.RdbEntrada)
        Me.Panel3.Location = New System.Drawing.Point(47, 58)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(181, 40)
        Me.Panel3.TabIndex = 4
        '
        'RdbSaida
        '
        Me.RdbSaida.AutoSize = True
        Me.RdbSaida.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.RdbSaida.Location = New System.Drawing.Point(101, 5)
        Me.RdbSaida.Name = "RdbSaida"
        Me.RdbSaida.Size = New System.Drawing.Size(74, 28)
        Me.RdbSaida.TabIndex = 101591
        Me.RdbSaida.TabStop = True
        Me.RdbSaida.Text = "Saída"
        Me.RdbSaida.UseVisualStyleBackColor = True
        '
        'RdbEntrada
        '
        Me.RdbEntrada.AutoSize = True
        Me.RdbEntrada.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.RdbEntrada.Location = New System.Drawing.Point(5, 5)
        Me.RdbEntrada.Name = "RdbEntrada"
        Me.RdbEntrada.Size = New System.Drawing.Size(90, 28)
        Me.RdbEntrada.TabIndex = 101590
        Me.RdbEntrada.TabStop = True
        Me.RdbEntrada.Text = "Entrada"
        Me.RdbEntrada.UseVisualStyleBackColor = True
        '
        'FrmTiposPagamentos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(775, 570)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.BtnEditar)
        Me.Controls.Add(Me.BtnNovo)
        Me.Controls.Add(Me.BtnDeletar)
        Me.Controls.Add(Me.Panel_Dgv_grupos)
        Me.Controls.Add(Me.Panel_nome)
        Me.Controls.Add(Me.Panel_codigo)
        Me.Controls.Add(Me.Panel_titulo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTiposPagamentos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel20.ResumeLayout(False)
        Me.Panel_Dgv_grupos.ResumeLayout(False)
        CType(Me.Dgv_listado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_nome.ResumeLayout(False)
        Me.Panel_nome.PerformLayout()
        Me.Panel_codigo.ResumeLayout(False)
        Me.Panel_codigo.PerformLayout()
        Me.Panel_titulo.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents BtnEditar As System.Windows.Forms.Button
    Friend WithEvents BtnNovo As System.Windows.Forms.Button
    Friend WithEvents BtnDeletar As System.Windows.Forms.Button
    Friend WithEvents Panel_Dgv_grupos As System.Windows.Forms.Panel
    Friend WithEvents Dgv_listado As System.Windows.Forms.DataGridView
    Friend WithEvents Panel_nome As System.Windows.Forms.Panel
    Friend WithEvents Txt_nome As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel_codigo As System.Windows.Forms.Panel
    Friend WithEvents Txt_Codigo As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_codigo As System.Windows.Forms.Label
    Friend WithEvents Panel_titulo As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Tititulo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TxtAbreviacao As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Chk_Ativo As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Activo As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RdbSaida As System.Windows.Forms.RadioButton
    Friend WithEvents RdbEntrada As System.Windows.Forms.RadioButton
End Class
