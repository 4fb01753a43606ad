<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fichario_cliente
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
        Me.cb_fichario_cliente = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dgv_filhasusuario = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgv_filhasusuario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cb_fichario_cliente
        '
        Me.cb_fichario_cliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_fichario_cliente.ForeColor = System.Drawing.Color.Red
        Me.cb_fichario_cliente.FormattingEnabled = True
        Me.cb_fichario_cliente.Location = New System.Drawing.Point(3, 12)
        Me.cb_fichario_cliente.Name = "cb_fichario_cliente"
        Me.cb_fichario_cliente.Size = New System.Drawing.Size(386, 26)
        Me.cb_fichario_cliente.TabIndex = 101608
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(-1, 41)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(151, 24)
        Me.Label13.TabIndex = 101609
        Me.Label13.Text = "Fichario Cliente: "
        '
        'dgv_filhasusuario
        '
        Me.dgv_filhasusuario.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgv_filhasusuario.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.dgv_filhasusuario.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgv_filhasusuario.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgv_filhasusuario.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_filhasusuario.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.dgv_filhasusuario.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgv_filhasusuario.Location = New System.Drawing.Point(3, 79)
        Me.dgv_filhasusuario.Name = "dgv_filhasusuario"
        Me.dgv_filhasusuario.RowHeadersVisible = False
        Me.dgv_filhasusuario.Size = New System.Drawing.Size(386, 225)
        Me.dgv_filhasusuario.TabIndex = 101610
        '
        'Column1
        '
        Me.Column1.HeaderText = "Fichas"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 61
        '
        'Column2
        '
        Me.Column2.HeaderText = "FICHAS VALOR"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 98
        '
        'Column3
        '
        Me.Column3.HeaderText = "DEVOL"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 66
        '
        'Fichario_cliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(401, 316)
        Me.Controls.Add(Me.dgv_filhasusuario)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cb_fichario_cliente)
        Me.Name = "Fichario_cliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Devolução Fichario Cliente"
        CType(Me.dgv_filhasusuario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cb_fichario_cliente As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dgv_filhasusuario As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
