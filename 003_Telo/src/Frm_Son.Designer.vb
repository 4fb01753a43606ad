<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Son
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
        Me.Lst_sons = New System.Windows.Forms.ListBox()
        Me.Btn_ouvir = New System.Windows.Forms.Button()
        Me.Btn_confirma = New System.Windows.Forms.Button()
        Me.Btn_cancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lst_sons
        '
        Me.Lst_sons.Location = New System.Drawing.Point(12, 12)
        Me.Lst_sons.Name = "Lst_sons"
        Me.Lst_sons.Size = New System.Drawing.Size(260, 160)
        Me.Lst_sons.TabIndex = 0
        '
        'Btn_ouvir
        '
        Me.Btn_ouvir.Location = New System.Drawing.Point(12, 182)
        Me.Btn_ouvir.Name = "Btn_ouvir"
        Me.Btn_ouvir.Size = New System.Drawing.Size(80, 30)
        Me.Btn_ouvir.TabIndex = 1
        Me.Btn_ouvir.Text = "Ouvir"
        '
        'Btn_confirma
        '
        Me.Btn_confirma.Location = New System.Drawing.Point(102, 182)
        Me.Btn_confirma.Name = "Btn_confirma"
        Me.Btn_confirma.Size = New System.Drawing.Size(80, 30)
        Me.Btn_confirma.TabIndex = 2
        Me.Btn_confirma.Text = "OK"
        '
        'Btn_cancelar
        '
        Me.Btn_cancelar.Location = New System.Drawing.Point(192, 182)
        Me.Btn_cancelar.Name = "Btn_cancelar"
        Me.Btn_cancelar.Size = New System.Drawing.Size(80, 30)
        Me.Btn_cancelar.TabIndex = 3
        Me.Btn_cancelar.Text = "Cancelar"
        '
        'Frm_Son
        '
        Me.AcceptButton = Me.Btn_confirma
        Me.CancelButton = Me.Btn_cancelar
        Me.ClientSize = New System.Drawing.Size(284, 224)
        Me.Controls.Add(Me.Lst_sons)
        Me.Controls.Add(Me.Btn_ouvir)
        Me.Controls.Add(Me.Btn_confirma)
        Me.Controls.Add(Me.Btn_cancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Frm_Son"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Som de troca de nível"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Lst_sons As ListBox
    Friend WithEvents Btn_ouvir As Button
    Friend WithEvents Btn_confirma As Button
    Friend WithEvents Btn_cancelar As Button
End Class
