<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Logim_garcom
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CboGarcons = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSenha = New System.Windows.Forms.TextBox()
        Me.BtnEntrar = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.LblDataHora = New System.Windows.Forms.Label()
        Me.LblValidacaoLicenca = New System.Windows.Forms.Label()
        Me.PanelBloqueio = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.PanelBloqueio.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Demi", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(430, 250)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 34)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Garçom :"
        '
        'CboGarcons
        '
        Me.CboGarcons.Enabled = False
        Me.CboGarcons.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboGarcons.FormattingEnabled = True
        Me.CboGarcons.Location = New System.Drawing.Point(590, 250)
        Me.CboGarcons.Name = "CboGarcons"
        Me.CboGarcons.Size = New System.Drawing.Size(260, 34)
        Me.CboGarcons.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Demi", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(430, 310)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 34)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Senha :"
        '
        'TxtSenha
        '
        Me.TxtSenha.Enabled = False
        Me.TxtSenha.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSenha.Location = New System.Drawing.Point(590, 310)
        Me.TxtSenha.MaxLength = 8
        Me.TxtSenha.Name = "TxtSenha"
        Me.TxtSenha.Size = New System.Drawing.Size(260, 32)
        Me.TxtSenha.TabIndex = 3
        Me.TxtSenha.UseSystemPasswordChar = True
        '
        'BtnEntrar
        '
        Me.BtnEntrar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtnEntrar.Enabled = False
        Me.BtnEntrar.Font = New System.Drawing.Font("Franklin Gothic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnEntrar.Location = New System.Drawing.Point(590, 370)
        Me.BtnEntrar.Name = "BtnEntrar"
        Me.BtnEntrar.Size = New System.Drawing.Size(125, 50)
        Me.BtnEntrar.TabIndex = 4
        Me.BtnEntrar.Text = "Entrar"
        Me.BtnEntrar.UseVisualStyleBackColor = False
        '
        'BtnClose
        '
        Me.BtnClose.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtnClose.Font = New System.Drawing.Font("Franklin Gothic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.BtnClose.ForeColor = System.Drawing.Color.Red
        Me.BtnClose.Location = New System.Drawing.Point(725, 370)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(125, 50)
        Me.BtnClose.TabIndex = 5
        Me.BtnClose.Text = "Fechar"
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'LblDataHora
        '
        Me.LblDataHora.AutoSize = True
        Me.LblDataHora.BackColor = System.Drawing.Color.Transparent
        Me.LblDataHora.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.LblDataHora.Location = New System.Drawing.Point(12, 9)
        Me.LblDataHora.Name = "LblDataHora"
        Me.LblDataHora.Size = New System.Drawing.Size(250, 24)
        Me.LblDataHora.TabIndex = 6
        '
        'LblValidacaoLicenca
        '
        Me.LblValidacaoLicenca.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblValidacaoLicenca.BackColor = System.Drawing.Color.Transparent
        Me.LblValidacaoLicenca.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValidacaoLicenca.ForeColor = System.Drawing.Color.Goldenrod
        Me.LblValidacaoLicenca.Location = New System.Drawing.Point(498, 627)
        Me.LblValidacaoLicenca.Name = "LblValidacaoLicenca"
        Me.LblValidacaoLicenca.Size = New System.Drawing.Size(284, 24)
        Me.LblValidacaoLicenca.TabIndex = 7
        Me.LblValidacaoLicenca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelBloqueio
        '
        Me.PanelBloqueio.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PanelBloqueio.BackColor = System.Drawing.Color.Transparent
        Me.PanelBloqueio.Controls.Add(Me.Label5)
        Me.PanelBloqueio.Location = New System.Drawing.Point(115, 133)
        Me.PanelBloqueio.Name = "PanelBloqueio"
        Me.PanelBloqueio.Size = New System.Drawing.Size(1050, 480)
        Me.PanelBloqueio.TabIndex = 8
        Me.PanelBloqueio.Visible = False
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Demi", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Sistema bloqueado. Licença não validada."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Frm_Logim_garcom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleGreen
        Me.ClientSize = New System.Drawing.Size(1280, 720)
        Me.Controls.Add(Me.PanelBloqueio)
        Me.Controls.Add(Me.LblValidacaoLicenca)
        Me.Controls.Add(Me.LblDataHora)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnEntrar)
        Me.Controls.Add(Me.TxtSenha)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CboGarcons)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm_Logim_garcom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Entrada do Garçom"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelBloqueio.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CboGarcons As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSenha As System.Windows.Forms.TextBox
    Friend WithEvents BtnEntrar As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblDataHora As System.Windows.Forms.Label
    Friend WithEvents LblValidacaoLicenca As System.Windows.Forms.Label
    Friend WithEvents PanelBloqueio As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
