<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFechaMesa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFechaMesa))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Txt_Num_Mesa = New System.Windows.Forms.TextBox()
        Me.Lbl_Texto = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Btn_cancelar = New System.Windows.Forms.Button()
        Me.Btn_confirma = New System.Windows.Forms.Button()
        Me.PanelMesasFechadas = New System.Windows.Forms.Panel()
        Me.DGVListaMesasFechadas = New System.Windows.Forms.DataGridView()
        Me.NumMesa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClAbriMesa = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMesasFechadas.SuspendLayout()
        CType(Me.DGVListaMesasFechadas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Txt_Num_Mesa
        '
        Me.Txt_Num_Mesa.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Num_Mesa.Location = New System.Drawing.Point(135, 130)
        Me.Txt_Num_Mesa.Multiline = True
        Me.Txt_Num_Mesa.Name = "Txt_Num_Mesa"
        Me.Txt_Num_Mesa.Size = New System.Drawing.Size(82, 34)
        Me.Txt_Num_Mesa.TabIndex = 10
        '
        'Lbl_Texto
        '
        Me.Lbl_Texto.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Texto.Location = New System.Drawing.Point(111, 2)
        Me.Lbl_Texto.Name = "Lbl_Texto"
        Me.Lbl_Texto.Size = New System.Drawing.Size(229, 134)
        Me.Lbl_Texto.TabIndex = 11
        Me.Lbl_Texto.Text = "Indique o número da mesa que deseja fechar. Os jogadores desta mesa serão sorteado" &
    "s aleatoriamente nas posições disponíveis das outras mesas.  "
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(107, 118)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'Btn_cancelar
        '
        Me.Btn_cancelar.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_cancelar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_cancelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_cancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_cancelar.Image = CType(resources.GetObject("Btn_cancelar.Image"), System.Drawing.Image)
        Me.Btn_cancelar.Location = New System.Drawing.Point(271, 128)
        Me.Btn_cancelar.Name = "Btn_cancelar"
        Me.Btn_cancelar.Size = New System.Drawing.Size(44, 39)
        Me.Btn_cancelar.TabIndex = 13
        Me.Btn_cancelar.UseVisualStyleBackColor = True
        '
        'Btn_confirma
        '
        Me.Btn_confirma.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_confirma.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_confirma.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_confirma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_confirma.Image = CType(resources.GetObject("Btn_confirma.Image"), System.Drawing.Image)
        Me.Btn_confirma.Location = New System.Drawing.Point(223, 128)
        Me.Btn_confirma.Name = "Btn_confirma"
        Me.Btn_confirma.Size = New System.Drawing.Size(44, 39)
        Me.Btn_confirma.TabIndex = 12
        Me.Btn_confirma.UseVisualStyleBackColor = True
        '
        'PanelMesasFechadas
        '
        Me.PanelMesasFechadas.BackColor = System.Drawing.Color.Black
        Me.PanelMesasFechadas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelMesasFechadas.Controls.Add(Me.DGVListaMesasFechadas)
        Me.PanelMesasFechadas.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelMesasFechadas.Location = New System.Drawing.Point(2, 173)
        Me.PanelMesasFechadas.Name = "PanelMesasFechadas"
        Me.PanelMesasFechadas.Size = New System.Drawing.Size(337, 216)
        Me.PanelMesasFechadas.TabIndex = 15
        '
        'DGVListaMesasFechadas
        '
        Me.DGVListaMesasFechadas.AllowUserToAddRows = False
        Me.DGVListaMesasFechadas.AllowUserToDeleteRows = False
        Me.DGVListaMesasFechadas.BackgroundColor = System.Drawing.Color.White
        Me.DGVListaMesasFechadas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVListaMesasFechadas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NumMesa, Me.ClAbriMesa})
        Me.DGVListaMesasFechadas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVListaMesasFechadas.Location = New System.Drawing.Point(0, 0)
        Me.DGVListaMesasFechadas.Name = "DGVListaMesasFechadas"
        Me.DGVListaMesasFechadas.Size = New System.Drawing.Size(333, 212)
        Me.DGVListaMesasFechadas.TabIndex = 0
        '
        'NumMesa
        '
        Me.NumMesa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.NumMesa.HeaderText = "Mesa(s) fechada(s)"
        Me.NumMesa.Name = "NumMesa"
        Me.NumMesa.ReadOnly = True
        Me.NumMesa.Width = 176
        '
        'ClAbriMesa
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClAbriMesa.DefaultCellStyle = DataGridViewCellStyle1
        Me.ClAbriMesa.HeaderText = ""
        Me.ClAbriMesa.Name = "ClAbriMesa"
        Me.ClAbriMesa.Text = "Abrir"
        Me.ClAbriMesa.ToolTipText = "Abrir de novo a mesa"
        Me.ClAbriMesa.UseColumnTextForButtonValue = True
        '
        'FrmFechaMesa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(341, 388)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelMesasFechadas)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Btn_cancelar)
        Me.Controls.Add(Me.Btn_confirma)
        Me.Controls.Add(Me.Txt_Num_Mesa)
        Me.Controls.Add(Me.Lbl_Texto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmFechaMesa"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   "
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMesasFechadas.ResumeLayout(False)
        CType(Me.DGVListaMesasFechadas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Btn_cancelar As Button
    Friend WithEvents Btn_confirma As Button
    Friend WithEvents Txt_Num_Mesa As TextBox
    Friend WithEvents Lbl_Texto As Label
    Friend WithEvents PanelMesasFechadas As Panel
    Friend WithEvents DGVListaMesasFechadas As DataGridView
    Friend WithEvents NumMesa As DataGridViewTextBoxColumn
    Friend WithEvents ClAbriMesa As DataGridViewButtonColumn
End Class
