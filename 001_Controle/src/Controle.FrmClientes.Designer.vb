Partial Class FrmClientes
    Inherits System.Windows.Forms.Form

    Friend WithEvents BtnDeletar As System.Windows.Forms.Button
    Friend WithEvents BtnNovo As System.Windows.Forms.Button
    Friend WithEvents BtnEditar As System.Windows.Forms.Button
    Friend WithEvents fr_nome As System.Windows.Forms.TextBox
    Friend WithEvents fr_endereco As System.Windows.Forms.TextBox
    Friend WithEvents fr_numero As System.Windows.Forms.TextBox
    Friend WithEvents fr_bairro As System.Windows.Forms.TextBox
    Friend WithEvents fr_complemento As System.Windows.Forms.TextBox
    Friend WithEvents fr_email As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents fr_apelido As System.Windows.Forms.TextBox
    Friend WithEvents fr_UF As System.Windows.Forms.ComboBox
    Friend WithEvents Fr_cidade As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents txtCount As System.Windows.Forms.Label
    Friend WithEvents DgvUF As System.Windows.Forms.DataGridView
    Friend WithEvents Btn_EnviaEmail As System.Windows.Forms.Button
    Friend WithEvents fr_email_de As System.Windows.Forms.MaskedTextBox
    Friend WithEvents fr_email_assunto As System.Windows.Forms.MaskedTextBox
    Friend WithEvents fr_email_msg As System.Windows.Forms.RichTextBox
    Friend WithEvents fr_enviando As System.Windows.Forms.MaskedTextBox
    Friend WithEvents fr_email_arquivo As System.Windows.Forms.ListBox
    Friend WithEvents txtnomuf As System.Windows.Forms.TextBox
    Friend WithEvents fr_nome_cli As System.Windows.Forms.ComboBox
    Friend WithEvents DgvCidade As System.Windows.Forms.DataGridView
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtnArquivo As System.Windows.Forms.Button
    Friend WithEvents Btn_atualizar As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lbl_data_cadast As System.Windows.Forms.Label
    Friend WithEvents Chk_estado As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeletarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chk_WhatsApp As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents DTP_Data_Assiado As System.Windows.Forms.DateTimePicker
    Friend WithEvents fr_telefone As System.Windows.Forms.TextBox
    Friend WithEvents MTxtBx_Nivel As System.Windows.Forms.NumericUpDown
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloquearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
