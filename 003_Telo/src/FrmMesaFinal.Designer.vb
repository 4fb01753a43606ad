<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMesaFinal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMesaFinal))
        Me.Lbl_Texto = New System.Windows.Forms.Label()
        Me.cbMesaFinal = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_cancelar = New System.Windows.Forms.Button()
        Me.Btn_confirma = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lbl_Texto
        '
        Me.Lbl_Texto.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Texto.Location = New System.Drawing.Point(124, 3)
        Me.Lbl_Texto.Name = "Lbl_Texto"
        Me.Lbl_Texto.Size = New System.Drawing.Size(194, 81)
        Me.Lbl_Texto.TabIndex = 15
        Me.Lbl_Texto.Text = "Escolhe o número da mesa que deseja como mesa final :"
        '
        'cbMesaFinal
        '
        Me.cbMesaFinal.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!)
        Me.cbMesaFinal.FormattingEnabled = True
        Me.cbMesaFinal.Location = New System.Drawing.Point(218, 54)
        Me.cbMesaFinal.Name = "cbMesaFinal"
        Me.cbMesaFinal.Size = New System.Drawing.Size(78, 32)
        Me.cbMesaFinal.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(124, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 81)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Os jogadores dessa mesa o das outras mesas serão sorteados aleatoriamente nas pos" & _
    "ições disponíveis nesta mesa.  "
        '
        'Btn_cancelar
        '
        Me.Btn_cancelar.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_cancelar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_cancelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_cancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_cancelar.Image = CType(resources.GetObject("Btn_cancelar.Image"), System.Drawing.Image)
        Me.Btn_cancelar.Location = New System.Drawing.Point(258, 173)
        Me.Btn_cancelar.Name = "Btn_cancelar"
        Me.Btn_cancelar.Size = New System.Drawing.Size(44, 39)
        Me.Btn_cancelar.TabIndex = 20
        Me.Btn_cancelar.UseVisualStyleBackColor = True
        '
        'Btn_confirma
        '
        Me.Btn_confirma.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_confirma.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_confirma.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_confirma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_confirma.Image = CType(resources.GetObject("Btn_confirma.Image"), System.Drawing.Image)
        Me.Btn_confirma.Location = New System.Drawing.Point(210, 173)
        Me.Btn_confirma.Name = "Btn_confirma"
        Me.Btn_confirma.Size = New System.Drawing.Size(44, 39)
        Me.Btn_confirma.TabIndex = 19
        Me.Btn_confirma.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(5, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(107, 152)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'FrmMesaFinal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(309, 216)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btn_cancelar)
        Me.Controls.Add(Me.Btn_confirma)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbMesaFinal)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Lbl_Texto)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMesaFinal"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "  "
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_Texto As System.Windows.Forms.Label
    Friend WithEvents cbMesaFinal As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn_cancelar As System.Windows.Forms.Button
    Friend WithEvents Btn_confirma As System.Windows.Forms.Button
End Class
