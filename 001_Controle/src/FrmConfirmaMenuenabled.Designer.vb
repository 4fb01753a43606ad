<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConfirmaMenuenabled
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
        Me.Lbl_senha_digite = New System.Windows.Forms.Label()
        Me.Fr_senha_2 = New System.Windows.Forms.TextBox()
        Me.BtnConfirmar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lbl_senha_digite
        '
        Me.Lbl_senha_digite.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_senha_digite.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Lbl_senha_digite.Location = New System.Drawing.Point(12, 15)
        Me.Lbl_senha_digite.Name = "Lbl_senha_digite"
        Me.Lbl_senha_digite.Size = New System.Drawing.Size(150, 29)
        Me.Lbl_senha_digite.TabIndex = 0
        Me.Lbl_senha_digite.Text = "Digite a senha :"
        Me.Lbl_senha_digite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Fr_senha_2
        '
        Me.Fr_senha_2.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Fr_senha_2.Location = New System.Drawing.Point(165, 15)
        Me.Fr_senha_2.Name = "Fr_senha_2"
        Me.Fr_senha_2.Size = New System.Drawing.Size(172, 29)
        Me.Fr_senha_2.TabIndex = 1
        Me.Fr_senha_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Fr_senha_2.UseSystemPasswordChar = True
        '
        'BtnConfirmar
        '
        Me.BtnConfirmar.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!)
        Me.BtnConfirmar.Location = New System.Drawing.Point(197, 55)
        Me.BtnConfirmar.Name = "BtnConfirmar"
        Me.BtnConfirmar.Size = New System.Drawing.Size(140, 32)
        Me.BtnConfirmar.TabIndex = 2
        Me.BtnConfirmar.Text = "CONFIRMAR"
        Me.BtnConfirmar.UseVisualStyleBackColor = True
        '
        'FrmConfirmaMenuenabled
        '
        Me.AcceptButton = Me.BtnConfirmar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 100)
        Me.Controls.Add(Me.BtnConfirmar)
        Me.Controls.Add(Me.Fr_senha_2)
        Me.Controls.Add(Me.Lbl_senha_digite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmConfirmaMenuenabled"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SENHA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_senha_digite As System.Windows.Forms.Label
    Friend WithEvents Fr_senha_2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnConfirmar As System.Windows.Forms.Button
End Class
