<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmTipoImpressao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTipoImpressao))
        Me.Btn_Excel = New System.Windows.Forms.Button()
        Me.Btn_Pdf = New System.Windows.Forms.Button()
        Me.Chk_ComFichas = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Btn_Excel
        '
        Me.Btn_Excel.BackColor = System.Drawing.Color.White
        Me.Btn_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Excel.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Excel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Excel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Excel.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Excel.Image = CType(resources.GetObject("Btn_Excel.Image"), System.Drawing.Image)
        Me.Btn_Excel.Location = New System.Drawing.Point(86, 30)
        Me.Btn_Excel.Name = "Btn_Excel"
        Me.Btn_Excel.Size = New System.Drawing.Size(74, 58)
        Me.Btn_Excel.TabIndex = 10211
        Me.Btn_Excel.Text = ".xls"
        Me.Btn_Excel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Btn_Excel.UseVisualStyleBackColor = False
        '
        'Btn_Pdf
        '
        Me.Btn_Pdf.BackColor = System.Drawing.Color.White
        Me.Btn_Pdf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Pdf.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_Pdf.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.Btn_Pdf.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.Btn_Pdf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Pdf.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Pdf.Image = CType(resources.GetObject("Btn_Pdf.Image"), System.Drawing.Image)
        Me.Btn_Pdf.Location = New System.Drawing.Point(6, 30)
        Me.Btn_Pdf.Name = "Btn_Pdf"
        Me.Btn_Pdf.Size = New System.Drawing.Size(74, 58)
        Me.Btn_Pdf.TabIndex = 10210
        Me.Btn_Pdf.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Btn_Pdf.UseVisualStyleBackColor = False
        '
        'Chk_ComFichas
        '
        Me.Chk_ComFichas.AutoSize = True
        Me.Chk_ComFichas.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_ComFichas.Location = New System.Drawing.Point(33, 2)
        Me.Chk_ComFichas.Name = "Chk_ComFichas"
        Me.Chk_ComFichas.Size = New System.Drawing.Size(105, 25)
        Me.Chk_ComFichas.TabIndex = 10212
        Me.Chk_ComFichas.Text = "Com fichas"
        Me.Chk_ComFichas.UseVisualStyleBackColor = True
        '
        'FrmTipoImpressao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(166, 93)
        Me.Controls.Add(Me.Chk_ComFichas)
        Me.Controls.Add(Me.Btn_Excel)
        Me.Controls.Add(Me.Btn_Pdf)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTipoImpressao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Btn_Pdf As System.Windows.Forms.Button
    Friend WithEvents Btn_Excel As System.Windows.Forms.Button
    Friend WithEvents Chk_ComFichas As System.Windows.Forms.CheckBox
End Class
