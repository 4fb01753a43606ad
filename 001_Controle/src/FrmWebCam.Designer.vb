<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWebCam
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
        Me.components = New System.ComponentModel.Container()
        Me.PicCamera = New System.Windows.Forms.PictureBox()
        Me.BtnCapturar = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PicCamera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicCamera
        '
        Me.PicCamera.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicCamera.Location = New System.Drawing.Point(12, 12)
        Me.PicCamera.Name = "PicCamera"
        Me.PicCamera.Size = New System.Drawing.Size(320, 240)
        Me.PicCamera.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicCamera.TabIndex = 0
        Me.PicCamera.TabStop = False
        '
        'BtnCapturar
        '
        Me.BtnCapturar.Font = New System.Drawing.Font("Franklin Gothic Demi", 12.0!)
        Me.BtnCapturar.Location = New System.Drawing.Point(192, 262)
        Me.BtnCapturar.Name = "BtnCapturar"
        Me.BtnCapturar.Size = New System.Drawing.Size(140, 32)
        Me.BtnCapturar.TabIndex = 1
        Me.BtnCapturar.Text = "CAPTURAR"
        Me.BtnCapturar.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 100
        '
        'FrmWebCam
        '
        Me.AcceptButton = Me.BtnCapturar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 306)
        Me.Controls.Add(Me.BtnCapturar)
        Me.Controls.Add(Me.PicCamera)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmWebCam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FOTO DO CLIENTE"
        CType(Me.PicCamera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicCamera As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCapturar As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
