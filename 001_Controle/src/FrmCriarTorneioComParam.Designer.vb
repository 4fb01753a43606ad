<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCriarTorneioComParam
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
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.fr_torneio_10 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NUP_Dias = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DtpDateFinal = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.BtnProcessar = New System.Windows.Forms.Button()
        Me.Panel22.SuspendLayout()
        CType(Me.NUP_Dias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.White
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.fr_torneio_10)
        Me.Panel22.Controls.Add(Me.Label16)
        Me.Panel22.Location = New System.Drawing.Point(12, 12)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(591, 49)
        Me.Panel22.TabIndex = 101574
        '
        'fr_torneio_10
        '
        Me.fr_torneio_10.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.fr_torneio_10.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.fr_torneio_10.BackColor = System.Drawing.Color.Silver
        Me.fr_torneio_10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fr_torneio_10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fr_torneio_10.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.fr_torneio_10.FormattingEnabled = True
        Me.fr_torneio_10.ImeMode = System.Windows.Forms.ImeMode.On
        Me.fr_torneio_10.Location = New System.Drawing.Point(133, 7)
        Me.fr_torneio_10.Name = "fr_torneio_10"
        Me.fr_torneio_10.Size = New System.Drawing.Size(451, 32)
        Me.fr_torneio_10.TabIndex = 10003
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label16.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(138, 47)
        Me.Label16.TabIndex = 10073
        Me.Label16.Text = "TORNEIO         :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUP_Dias
        '
        Me.NUP_Dias.BackColor = System.Drawing.Color.Silver
        Me.NUP_Dias.Font = New System.Drawing.Font("Franklin Gothic Medium Cond", 11.25!)
        Me.NUP_Dias.Location = New System.Drawing.Point(691, 22)
        Me.NUP_Dias.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUP_Dias.Name = "NUP_Dias"
        Me.NUP_Dias.ReadOnly = True
        Me.NUP_Dias.Size = New System.Drawing.Size(51, 25)
        Me.NUP_Dias.TabIndex = 101576
        Me.NUP_Dias.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(605, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 25)
        Me.Label1.TabIndex = 101577
        Me.Label1.Text = "+ Dia(s)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.DtpDateFinal)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(753, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(283, 49)
        Me.Panel1.TabIndex = 101579
        '
        'DtpDateFinal
        '
        Me.DtpDateFinal.CustomFormat = "dd-MM-yyyy  - HH:mm"
        Me.DtpDateFinal.Font = New System.Drawing.Font("Franklin Gothic Medium", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpDateFinal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpDateFinal.Location = New System.Drawing.Point(90, 10)
        Me.DtpDateFinal.Name = "DtpDateFinal"
        Me.DtpDateFinal.Size = New System.Drawing.Size(182, 26)
        Me.DtpDateFinal.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 47)
        Me.Label3.TabIndex = 10072
        Me.Label3.Text = "Data final"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnProcessar
        '
        Me.BtnProcessar.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.BtnProcessar.Location = New System.Drawing.Point(1042, 11)
        Me.BtnProcessar.Name = "BtnProcessar"
        Me.BtnProcessar.Size = New System.Drawing.Size(127, 49)
        Me.BtnProcessar.TabIndex = 101580
        Me.BtnProcessar.Text = "Processar"
        Me.BtnProcessar.UseVisualStyleBackColor = True
        '
        'FrmCriarTorneioComParam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1176, 608)
        Me.Controls.Add(Me.BtnProcessar)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NUP_Dias)
        Me.Controls.Add(Me.Panel22)
        Me.Name = "FrmCriarTorneioComParam"
        Me.Text = "FrmCriarTorneioComParam"
        Me.Panel22.ResumeLayout(False)
        CType(Me.NUP_Dias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel22 As Panel
    Protected WithEvents fr_torneio_10 As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents NUP_Dias As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents DtpDateFinal As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents BtnProcessar As Button
End Class
