<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTelaTrava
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTelaTrava))
        Me.PanelBloqueio = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LblValidacaoLicenca = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.AtualizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LICENCAMANUALToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelBloqueio.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBloqueio
        '
        Me.PanelBloqueio.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PanelBloqueio.BackColor = System.Drawing.Color.Transparent
        Me.PanelBloqueio.Controls.Add(Me.PictureBox2)
        Me.PanelBloqueio.Controls.Add(Me.Label8)
        Me.PanelBloqueio.Controls.Add(Me.Label5)
        Me.PanelBloqueio.Controls.Add(Me.PictureBox3)
        Me.PanelBloqueio.Controls.Add(Me.Label4)
        Me.PanelBloqueio.Controls.Add(Me.Label6)
        Me.PanelBloqueio.Location = New System.Drawing.Point(98, 152)
        Me.PanelBloqueio.Name = "PanelBloqueio"
        Me.PanelBloqueio.Size = New System.Drawing.Size(1050, 481)
        Me.PanelBloqueio.TabIndex = 10095
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(169, 149)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(148, 157)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 84
        Me.PictureBox2.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Demi", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label8.Location = New System.Drawing.Point(372, 383)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(269, 20)
        Me.Label8.TabIndex = 81
        Me.Label8.Text = "Direitos autorais  2016 DALNELIO SISTEMAS"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Demi", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(323, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(407, 216)
        Me.Label5.TabIndex = 80
        Me.Label5.Text = "Contatos: marketing@empresa.example Telefone: +55 00 0000-0000   00 0-0000-0000" & _
    "0."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(173, 6)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(678, 100)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 79
        Me.PictureBox3.TabStop = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Franklin Gothic Demi", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(400, 318)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(235, 27)
        Me.Label4.TabIndex = 83
        Me.Label4.Text = "Horário de atendimento: "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Franklin Gothic Demi", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(399, 334)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(235, 32)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "de seg à sex (das 08:00 às 18:00)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblValidacaoLicenca
        '
        Me.LblValidacaoLicenca.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblValidacaoLicenca.BackColor = System.Drawing.Color.Transparent
        Me.LblValidacaoLicenca.Font = New System.Drawing.Font("Franklin Gothic Demi", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblValidacaoLicenca.ForeColor = System.Drawing.Color.Goldenrod
        Me.LblValidacaoLicenca.Location = New System.Drawing.Point(477, 636)
        Me.LblValidacaoLicenca.Name = "LblValidacaoLicenca"
        Me.LblValidacaoLicenca.Size = New System.Drawing.Size(284, 24)
        Me.LblValidacaoLicenca.TabIndex = 10096
        Me.LblValidacaoLicenca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Georgia", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Red
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(1241, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(34, 33)
        Me.Button1.TabIndex = 10097
        Me.Button1.UseVisualStyleBackColor = False
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AtualizarToolStripMenuItem, Me.LICENCAMANUALToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(1280, 24)
        Me.MenuStrip2.TabIndex = 10098
        Me.MenuStrip2.Text = "MenuStrip2"
        Me.MenuStrip2.Visible = False
        '
        'AtualizarToolStripMenuItem
        '
        Me.AtualizarToolStripMenuItem.Name = "AtualizarToolStripMenuItem"
        Me.AtualizarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.AtualizarToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.AtualizarToolStripMenuItem.Text = "Atualizar"
        '
        'LICENCAMANUALToolStripMenuItem
        '
        Me.LICENCAMANUALToolStripMenuItem.Name = "LICENCAMANUALToolStripMenuItem"
        Me.LICENCAMANUALToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LICENCAMANUALToolStripMenuItem.Size = New System.Drawing.Size(120, 20)
        Me.LICENCAMANUALToolStripMenuItem.Text = "LICENCA MANUAL"
        '
        'FrmTelaTrava
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1280, 776)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LblValidacaoLicenca)
        Me.Controls.Add(Me.PanelBloqueio)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTelaTrava"
        Me.Text = "FrmTelaTrava"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelBloqueio.ResumeLayout(False)
        Me.PanelBloqueio.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelBloqueio As Panel
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents LblValidacaoLicenca As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents MenuStrip2 As MenuStrip
    Friend WithEvents AtualizarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LICENCAMANUALToolStripMenuItem As ToolStripMenuItem
End Class
