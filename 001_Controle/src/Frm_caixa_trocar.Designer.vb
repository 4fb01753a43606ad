<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Caixa_trocar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Caixa_trocar))
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.fr_caixa_11 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.fr_datacaixa_11 = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(4, 3)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(1, 167)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(101, 19)
        Me.Label28.TabIndex = 311
        Me.Label28.Text = "Numero Caixa:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fr_caixa_11
        '
        Me.fr_caixa_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fr_caixa_11.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_caixa_11.Location = New System.Drawing.Point(3, 188)
        Me.fr_caixa_11.Name = "fr_caixa_11"
        Me.fr_caixa_11.Size = New System.Drawing.Size(99, 26)
        Me.fr_caixa_11.TabIndex = 312
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(108, 167)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(80, 19)
        Me.Label72.TabIndex = 313
        Me.Label72.Text = "Data Caixa:"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fr_datacaixa_11
        '
        Me.fr_datacaixa_11.CustomFormat = "dd-MM-yyyy"
        Me.fr_datacaixa_11.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fr_datacaixa_11.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fr_datacaixa_11.Location = New System.Drawing.Point(108, 188)
        Me.fr_datacaixa_11.Name = "fr_datacaixa_11"
        Me.fr_datacaixa_11.Size = New System.Drawing.Size(117, 26)
        Me.fr_datacaixa_11.TabIndex = 314
        '
        'Frm_Caixa_trocar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(234, 219)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.fr_caixa_11)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.fr_datacaixa_11)
        Me.Controls.Add(Me.MonthCalendar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_Caixa_trocar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trocar Caixa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MonthCalendar1 As MonthCalendar
    Friend WithEvents Label28 As Label
    Friend WithEvents fr_caixa_11 As TextBox
    Friend WithEvents Label72 As Label
    Friend WithEvents fr_datacaixa_11 As DateTimePicker
End Class
