<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Excel_Ranking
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Excel_Ranking))
    Me.Txt_Linhas = New System.Windows.Forms.TextBox()
    Me.Panel_titulo = New System.Windows.Forms.Panel()
    Me.Lbl_Tititulo = New System.Windows.Forms.Label()
    Me.Rdb_Excel_Sintetico = New System.Windows.Forms.RadioButton()
    Me.Rdb_Excel_Analitico = New System.Windows.Forms.RadioButton()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Btn_Fechar = New System.Windows.Forms.Button()
    Me.PictureBox2 = New System.Windows.Forms.PictureBox()
    Me.Panel_titulo.SuspendLayout()
    Me.Panel1.SuspendLayout()
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Txt_Linhas
    '
    Me.Txt_Linhas.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Txt_Linhas.Location = New System.Drawing.Point(79, 6)
    Me.Txt_Linhas.Name = "Txt_Linhas"
    Me.Txt_Linhas.ReadOnly = True
    Me.Txt_Linhas.Size = New System.Drawing.Size(147, 26)
    Me.Txt_Linhas.TabIndex = 0
    '
    'Panel_titulo
    '
    Me.Panel_titulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Panel_titulo.BackColor = System.Drawing.Color.AliceBlue
    Me.Panel_titulo.Controls.Add(Me.Lbl_Tititulo)
    Me.Panel_titulo.Location = New System.Drawing.Point(65, 0)
    Me.Panel_titulo.Name = "Panel_titulo"
    Me.Panel_titulo.Size = New System.Drawing.Size(287, 51)
    Me.Panel_titulo.TabIndex = 10065
    '
    'Lbl_Tititulo
    '
    Me.Lbl_Tititulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Lbl_Tititulo.BackColor = System.Drawing.Color.SeaGreen
    Me.Lbl_Tititulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Lbl_Tititulo.Font = New System.Drawing.Font("Impact", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Lbl_Tititulo.ForeColor = System.Drawing.Color.White
    Me.Lbl_Tititulo.Location = New System.Drawing.Point(11, 8)
    Me.Lbl_Tititulo.Name = "Lbl_Tititulo"
    Me.Lbl_Tititulo.Size = New System.Drawing.Size(266, 35)
    Me.Lbl_Tititulo.TabIndex = 0
    Me.Lbl_Tititulo.Text = "RELATÓRIO RANKING"
    Me.Lbl_Tititulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Rdb_Excel_Sintetico
    '
    Me.Rdb_Excel_Sintetico.AutoSize = True
    Me.Rdb_Excel_Sintetico.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
    Me.Rdb_Excel_Sintetico.Location = New System.Drawing.Point(200, 59)
    Me.Rdb_Excel_Sintetico.Name = "Rdb_Excel_Sintetico"
    Me.Rdb_Excel_Sintetico.Size = New System.Drawing.Size(147, 28)
    Me.Rdb_Excel_Sintetico.TabIndex = 10064
    Me.Rdb_Excel_Sintetico.Text = "Rank Sintetico"
    Me.Rdb_Excel_Sintetico.UseVisualStyleBackColor = True
    '
    'Rdb_Excel_Analitico
    '
    Me.Rdb_Excel_Analitico.AutoSize = True
    Me.Rdb_Excel_Analitico.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
    Me.Rdb_Excel_Analitico.Location = New System.Drawing.Point(16, 58)
    Me.Rdb_Excel_Analitico.Name = "Rdb_Excel_Analitico"
    Me.Rdb_Excel_Analitico.Size = New System.Drawing.Size(146, 28)
    Me.Rdb_Excel_Analitico.TabIndex = 10063
    Me.Rdb_Excel_Analitico.Text = "Rank Analitico"
    Me.Rdb_Excel_Analitico.UseVisualStyleBackColor = True
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel1.Controls.Add(Me.Txt_Linhas)
    Me.Panel1.Controls.Add(Me.Label1)
    Me.Panel1.Location = New System.Drawing.Point(4, 93)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(234, 40)
    Me.Panel1.TabIndex = 10068
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
    Me.Label1.Location = New System.Drawing.Point(0, 7)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(78, 24)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "&Linhas  :"
    '
    'Btn_Fechar
    '
    Me.Btn_Fechar.FlatAppearance.BorderColor = System.Drawing.Color.White
    Me.Btn_Fechar.FlatAppearance.BorderSize = 0
    Me.Btn_Fechar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
    Me.Btn_Fechar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
    Me.Btn_Fechar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Btn_Fechar.Image = CType(resources.GetObject("Btn_Fechar.Image"), System.Drawing.Image)
    Me.Btn_Fechar.Location = New System.Drawing.Point(236, 92)
    Me.Btn_Fechar.Name = "Btn_Fechar"
    Me.Btn_Fechar.Size = New System.Drawing.Size(119, 44)
    Me.Btn_Fechar.TabIndex = 10067
    Me.Btn_Fechar.UseVisualStyleBackColor = True
    '
    'PictureBox2
    '
    Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
    Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
    Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
    Me.PictureBox2.Name = "PictureBox2"
    Me.PictureBox2.Size = New System.Drawing.Size(55, 51)
    Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.PictureBox2.TabIndex = 10066
    Me.PictureBox2.TabStop = False
    '
    'Frm_Excel_Ranking
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(352, 137)
    Me.Controls.Add(Me.Panel_titulo)
    Me.Controls.Add(Me.Rdb_Excel_Sintetico)
    Me.Controls.Add(Me.Rdb_Excel_Analitico)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.Btn_Fechar)
    Me.Controls.Add(Me.PictureBox2)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "Frm_Excel_Ranking"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Panel_titulo.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Txt_Linhas As System.Windows.Forms.TextBox
  Friend WithEvents Panel_titulo As System.Windows.Forms.Panel
  Friend WithEvents Lbl_Tititulo As System.Windows.Forms.Label
  Friend WithEvents Rdb_Excel_Sintetico As System.Windows.Forms.RadioButton
  Friend WithEvents Rdb_Excel_Analitico As System.Windows.Forms.RadioButton
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Btn_Fechar As System.Windows.Forms.Button
  Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
