<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Message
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
        Me.Lbl_msg = New System.Windows.Forms.Label()
        Me.BtnAdicionar = New System.Windows.Forms.Button()
        Me.BtnSubstituir = New System.Windows.Forms.Button()
        Me.BtnNaoAceitar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lbl_msg
        '
        Me.Lbl_msg.BackColor = System.Drawing.Color.White
        Me.Lbl_msg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_msg.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!)
        Me.Lbl_msg.Location = New System.Drawing.Point(12, 12)
        Me.Lbl_msg.Name = "Lbl_msg"
        Me.Lbl_msg.Size = New System.Drawing.Size(450, 110)
        Me.Lbl_msg.TabIndex = 0
        Me.Lbl_msg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnAdicionar
        '
        Me.BtnAdicionar.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!)
        Me.BtnAdicionar.Location = New System.Drawing.Point(12, 135)
        Me.BtnAdicionar.Name = "BtnAdicionar"
        Me.BtnAdicionar.Size = New System.Drawing.Size(140, 35)
        Me.BtnAdicionar.TabIndex = 1
        Me.BtnAdicionar.Text = "Adicionar"
        Me.BtnAdicionar.UseVisualStyleBackColor = True
        '
        'BtnSubstituir
        '
        Me.BtnSubstituir.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!)
        Me.BtnSubstituir.Location = New System.Drawing.Point(167, 135)
        Me.BtnSubstituir.Name = "BtnSubstituir"
        Me.BtnSubstituir.Size = New System.Drawing.Size(140, 35)
        Me.BtnSubstituir.TabIndex = 2
        Me.BtnSubstituir.Text = "Substituir"
        Me.BtnSubstituir.UseVisualStyleBackColor = True
        '
        'BtnNaoAceitar
        '
        Me.BtnNaoAceitar.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!)
        Me.BtnNaoAceitar.Location = New System.Drawing.Point(322, 135)
        Me.BtnNaoAceitar.Name = "BtnNaoAceitar"
        Me.BtnNaoAceitar.Size = New System.Drawing.Size(140, 35)
        Me.BtnNaoAceitar.TabIndex = 3
        Me.BtnNaoAceitar.Text = "Não aceitar"
        Me.BtnNaoAceitar.UseVisualStyleBackColor = True
        '
        'Frm_Message
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 182)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnNaoAceitar)
        Me.Controls.Add(Me.BtnSubstituir)
        Me.Controls.Add(Me.BtnAdicionar)
        Me.Controls.Add(Me.Lbl_msg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Frm_Message"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AVISO"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lbl_msg As System.Windows.Forms.Label
    Friend WithEvents BtnAdicionar As System.Windows.Forms.Button
    Friend WithEvents BtnSubstituir As System.Windows.Forms.Button
    Friend WithEvents BtnNaoAceitar As System.Windows.Forms.Button
End Class
