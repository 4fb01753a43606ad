<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmZerarDividas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmZerarDividas))
        Me.ChkCxTodos = New System.Windows.Forms.CheckBox()
        Me.ChkCxT = New System.Windows.Forms.CheckBox()
        Me.ChkCxF = New System.Windows.Forms.CheckBox()
        Me.ChkCxM = New System.Windows.Forms.CheckBox()
        Me.br_fechar_4 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ChkCxTodos
        '
        Me.ChkCxTodos.BackColor = System.Drawing.Color.Transparent
        Me.ChkCxTodos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ChkCxTodos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ChkCxTodos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkCxTodos.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkCxTodos.ForeColor = System.Drawing.Color.Black
        Me.ChkCxTodos.Location = New System.Drawing.Point(17, 14)
        Me.ChkCxTodos.Name = "ChkCxTodos"
        Me.ChkCxTodos.Size = New System.Drawing.Size(76, 36)
        Me.ChkCxTodos.TabIndex = 101588
        Me.ChkCxTodos.Text = "Todos"
        Me.ChkCxTodos.UseVisualStyleBackColor = False
        '
        'ChkCxT
        '
        Me.ChkCxT.BackColor = System.Drawing.Color.Transparent
        Me.ChkCxT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ChkCxT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ChkCxT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkCxT.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkCxT.ForeColor = System.Drawing.Color.Black
        Me.ChkCxT.Image = CType(resources.GetObject("ChkCxT.Image"), System.Drawing.Image)
        Me.ChkCxT.Location = New System.Drawing.Point(164, 14)
        Me.ChkCxT.Name = "ChkCxT"
        Me.ChkCxT.Size = New System.Drawing.Size(53, 36)
        Me.ChkCxT.TabIndex = 101586
        Me.ChkCxT.UseVisualStyleBackColor = False
        '
        'ChkCxF
        '
        Me.ChkCxF.BackColor = System.Drawing.Color.Transparent
        Me.ChkCxF.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ChkCxF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ChkCxF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkCxF.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkCxF.ForeColor = System.Drawing.Color.Black
        Me.ChkCxF.Image = CType(resources.GetObject("ChkCxF.Image"), System.Drawing.Image)
        Me.ChkCxF.Location = New System.Drawing.Point(222, 12)
        Me.ChkCxF.Name = "ChkCxF"
        Me.ChkCxF.Size = New System.Drawing.Size(53, 36)
        Me.ChkCxF.TabIndex = 101585
        Me.ChkCxF.UseVisualStyleBackColor = False
        '
        'ChkCxM
        '
        Me.ChkCxM.BackColor = System.Drawing.Color.Transparent
        Me.ChkCxM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ChkCxM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ChkCxM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ChkCxM.Font = New System.Drawing.Font("Franklin Gothic Medium", 14.25!)
        Me.ChkCxM.ForeColor = System.Drawing.Color.Black
        Me.ChkCxM.Image = CType(resources.GetObject("ChkCxM.Image"), System.Drawing.Image)
        Me.ChkCxM.Location = New System.Drawing.Point(106, 14)
        Me.ChkCxM.Name = "ChkCxM"
        Me.ChkCxM.Size = New System.Drawing.Size(53, 36)
        Me.ChkCxM.TabIndex = 101584
        Me.ChkCxM.UseVisualStyleBackColor = False
        '
        'br_fechar_4
        '
        Me.br_fechar_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.br_fechar_4.BackColor = System.Drawing.Color.White
        Me.br_fechar_4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.br_fechar_4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.br_fechar_4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DimGray
        Me.br_fechar_4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.br_fechar_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.br_fechar_4.Image = CType(resources.GetObject("br_fechar_4.Image"), System.Drawing.Image)
        Me.br_fechar_4.Location = New System.Drawing.Point(288, 9)
        Me.br_fechar_4.Name = "br_fechar_4"
        Me.br_fechar_4.Size = New System.Drawing.Size(48, 43)
        Me.br_fechar_4.TabIndex = 4
        Me.br_fechar_4.UseVisualStyleBackColor = False
        '
        'FrmZerarDividas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 64)
        Me.Controls.Add(Me.br_fechar_4)
        Me.Controls.Add(Me.ChkCxTodos)
        Me.Controls.Add(Me.ChkCxT)
        Me.Controls.Add(Me.ChkCxF)
        Me.Controls.Add(Me.ChkCxM)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmZerarDividas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zerar as Dividas"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ChkCxTodos As CheckBox
    Friend WithEvents ChkCxT As CheckBox
    Friend WithEvents ChkCxF As CheckBox
    Friend WithEvents ChkCxM As CheckBox
    Friend WithEvents br_fechar_4 As Button
End Class
