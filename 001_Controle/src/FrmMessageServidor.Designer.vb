<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMessageServidor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMessageServidor))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.rdbSERVIDOR = New System.Windows.Forms.RadioButton()
        Me.rdbESTACAO = New System.Windows.Forms.RadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rdbExistenteLicenca = New System.Windows.Forms.RadioButton()
        Me.rdbNovoLicenca = New System.Windows.Forms.RadioButton()
        Me.grbLicenca = New System.Windows.Forms.GroupBox()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbLicenca.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(223, 168)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(108, 32)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "CONFIRMAR"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(337, 168)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(108, 32)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "CANCELAR"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(53, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 26)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Como deseja configurar este conputador?"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(48, 73)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(63, 62)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        '
        'rdbSERVIDOR
        '
        Me.rdbSERVIDOR.AutoSize = True
        Me.rdbSERVIDOR.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbSERVIDOR.Location = New System.Drawing.Point(117, 75)
        Me.rdbSERVIDOR.Name = "rdbSERVIDOR"
        Me.rdbSERVIDOR.Size = New System.Drawing.Size(102, 25)
        Me.rdbSERVIDOR.TabIndex = 10
        Me.rdbSERVIDOR.Text = "SERVIDOR"
        Me.rdbSERVIDOR.UseVisualStyleBackColor = True
        '
        'rdbESTACAO
        '
        Me.rdbESTACAO.AutoSize = True
        Me.rdbESTACAO.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbESTACAO.Location = New System.Drawing.Point(364, 90)
        Me.rdbESTACAO.Name = "rdbESTACAO"
        Me.rdbESTACAO.Size = New System.Drawing.Size(94, 25)
        Me.rdbESTACAO.TabIndex = 11
        Me.rdbESTACAO.Text = "ESTAÇÃO"
        Me.rdbESTACAO.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(295, 70)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(63, 62)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(27, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 15)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(274, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 15)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "2"
        '
        'rdbExistenteLicenca
        '
        Me.rdbExistenteLicenca.AutoSize = True
        Me.rdbExistenteLicenca.Font = New System.Drawing.Font("Franklin Gothic Demi", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbExistenteLicenca.ForeColor = System.Drawing.Color.Red
        Me.rdbExistenteLicenca.Location = New System.Drawing.Point(6, 37)
        Me.rdbExistenteLicenca.Name = "rdbExistenteLicenca"
        Me.rdbExistenteLicenca.Size = New System.Drawing.Size(118, 19)
        Me.rdbExistenteLicenca.TabIndex = 15
        Me.rdbExistenteLicenca.Text = "Existente licença ?"
        Me.rdbExistenteLicenca.UseVisualStyleBackColor = True
        '
        'rdbNovoLicenca
        '
        Me.rdbNovoLicenca.AutoSize = True
        Me.rdbNovoLicenca.Font = New System.Drawing.Font("Franklin Gothic Demi", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbNovoLicenca.ForeColor = System.Drawing.Color.Red
        Me.rdbNovoLicenca.Location = New System.Drawing.Point(6, 14)
        Me.rdbNovoLicenca.Name = "rdbNovoLicenca"
        Me.rdbNovoLicenca.Size = New System.Drawing.Size(97, 19)
        Me.rdbNovoLicenca.TabIndex = 16
        Me.rdbNovoLicenca.Text = "Nova licença ?"
        Me.rdbNovoLicenca.UseVisualStyleBackColor = True
        '
        'grbLicenca
        '
        Me.grbLicenca.Controls.Add(Me.rdbNovoLicenca)
        Me.grbLicenca.Controls.Add(Me.rdbExistenteLicenca)
        Me.grbLicenca.Location = New System.Drawing.Point(117, 96)
        Me.grbLicenca.Name = "grbLicenca"
        Me.grbLicenca.Size = New System.Drawing.Size(162, 62)
        Me.grbLicenca.TabIndex = 17
        Me.grbLicenca.TabStop = False
        Me.grbLicenca.Visible = False
        '
        'FrmMessageServidor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(470, 212)
        Me.ControlBox = False
        Me.Controls.Add(Me.grbLicenca)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.rdbESTACAO)
        Me.Controls.Add(Me.rdbSERVIDOR)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMessageServidor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " "
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbLicenca.ResumeLayout(False)
        Me.grbLicenca.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents rdbSERVIDOR As System.Windows.Forms.RadioButton
    Friend WithEvents rdbESTACAO As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rdbExistenteLicenca As System.Windows.Forms.RadioButton
    Friend WithEvents rdbNovoLicenca As System.Windows.Forms.RadioButton
    Friend WithEvents grbLicenca As System.Windows.Forms.GroupBox
End Class
