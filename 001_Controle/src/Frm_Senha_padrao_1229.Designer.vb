<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Senha_padrao_1229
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
        Me.Lbl_senha = New System.Windows.Forms.Label()
        Me.Txt_senha_padrao = New System.Windows.Forms.TextBox()
        Me.BtnConfirmar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lbl_senha
        '
        Me.Lbl_senha.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_senha.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_senha.Location = New System.Drawing.Point(12, 15)
        Me.Lbl_senha.Name = "Lbl_senha"
        Me.Lbl_senha.Size = New System.Drawing.Size(150, 29)
        Me.Lbl_senha.TabIndex = 0
        Me.Lbl_senha.Text = "Senha padrão :"
        Me.Lbl_senha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Txt_senha_padrao
        '
        Me.Txt_senha_padrao.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Txt_senha_padrao.Location = New System.Drawing.Point(165, 15)
        Me.Txt_senha_padrao.MaxLength = 10
        Me.Txt_senha_padrao.Name = "Txt_senha_padrao"
        Me.Txt_senha_padrao.Size = New System.Drawing.Size(140, 29)
        Me.Txt_senha_padrao.TabIndex = 1
        Me.Txt_senha_padrao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Txt_senha_padrao.UseSystemPasswordChar = True
        '
        'BtnConfirmar
        '
        Me.BtnConfirmar.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!)
        Me.BtnConfirmar.Location = New System.Drawing.Point(165, 55)
        Me.BtnConfirmar.Name = "BtnConfirmar"
        Me.BtnConfirmar.Size = New System.Drawing.Size(140, 32)
        Me.BtnConfirmar.TabIndex = 2
        Me.BtnConfirmar.Text = "CONFIRMAR"
        Me.BtnConfirmar.UseVisualStyleBackColor = True
        '
        'Frm_Senha_padrao_1229
        '
        Me.AcceptButton = Me.BtnConfirmar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 100)
        Me.Controls.Add(Me.BtnConfirmar)
        Me.Controls.Add(Me.Txt_senha_padrao)
        Me.Controls.Add(Me.Lbl_senha)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Frm_Senha_padrao_1229"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SENHA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_senha As System.Windows.Forms.Label
    Friend WithEvents Txt_senha_padrao As System.Windows.Forms.TextBox
    Friend WithEvents BtnConfirmar As System.Windows.Forms.Button
End Class
