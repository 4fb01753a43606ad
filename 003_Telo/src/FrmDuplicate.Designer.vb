<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDuplicate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDuplicate))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Btn_cancelar = New System.Windows.Forms.Button()
        Me.Btn_confirma = New System.Windows.Forms.Button()
        Me.Txt_Nome = New System.Windows.Forms.TextBox()
        Me.Lbl_Texto = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(144, 140)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'Btn_cancelar
        '
        Me.Btn_cancelar.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_cancelar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_cancelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_cancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_cancelar.Image = CType(resources.GetObject("Btn_cancelar.Image"), System.Drawing.Image)
        Me.Btn_cancelar.Location = New System.Drawing.Point(363, 111)
        Me.Btn_cancelar.Name = "Btn_cancelar"
        Me.Btn_cancelar.Size = New System.Drawing.Size(112, 39)
        Me.Btn_cancelar.TabIndex = 8
        Me.Btn_cancelar.UseVisualStyleBackColor = True
        '
        'Btn_confirma
        '
        Me.Btn_confirma.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_confirma.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_confirma.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_confirma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_confirma.Image = CType(resources.GetObject("Btn_confirma.Image"), System.Drawing.Image)
        Me.Btn_confirma.Location = New System.Drawing.Point(242, 111)
        Me.Btn_confirma.Name = "Btn_confirma"
        Me.Btn_confirma.Size = New System.Drawing.Size(112, 39)
        Me.Btn_confirma.TabIndex = 7
        Me.Btn_confirma.UseVisualStyleBackColor = True
        '
        'Txt_Nome
        '
        Me.Txt_Nome.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Nome.Location = New System.Drawing.Point(153, 70)
        Me.Txt_Nome.Multiline = False
        Me.Txt_Nome.Name = "Txt_Nome"
        Me.Txt_Nome.Size = New System.Drawing.Size(415, 34)
        Me.Txt_Nome.TabIndex = 5
        '
        'Lbl_Texto
        '
        Me.Lbl_Texto.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 18.0!)
        Me.Lbl_Texto.Location = New System.Drawing.Point(145, 5)
        Me.Lbl_Texto.Name = "Lbl_Texto"
        Me.Lbl_Texto.Size = New System.Drawing.Size(434, 110)
        Me.Lbl_Texto.TabIndex = 6
        Me.Lbl_Texto.Text = "Você irá duplicar este torneio para o dia de hoje. Insira um nome para este torneio" &
    "."
        '
        'FrmDuplicate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 155)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Btn_cancelar)
        Me.Controls.Add(Me.Btn_confirma)
        Me.Controls.Add(Me.Txt_Nome)
        Me.Controls.Add(Me.Lbl_Texto)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmDuplicate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  "
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Btn_cancelar As Button
    Friend WithEvents Btn_confirma As Button
    Friend WithEvents Txt_Nome As TextBox
    Friend WithEvents Lbl_Texto As Label
End Class
