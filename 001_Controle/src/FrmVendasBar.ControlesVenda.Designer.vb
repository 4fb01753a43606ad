Partial Class FrmVendasBar
    Inherits System.Windows.Forms.Form

    Friend WithEvents fr_dinheiro_4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents fr_troco_4 As System.Windows.Forms.TextBox
    Friend WithEvents br_fechar_4 As Button
    Friend WithEvents DataGridView5 As DataGridView
    Protected Friend WithEvents fr_nome_mat_cartao As System.Windows.Forms.ComboBox
    Friend WithEvents fr_quantidade_cartao As MaskedTextBox
    Friend WithEvents fr_cartao_cliente As TextBox
    Friend WithEvents Dgvmovimento As DataGridView
    Friend WithEvents PrintVendasBar As Printing.PrintDocument
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents fr_tot_pag_4 As System.Windows.Forms.TextBox
    Friend WithEvents BtnConfirmar As System.Windows.Forms.Button
    Friend WithEvents Timer1 As Timer
    Friend WithEvents CbxPagoFech As ComboBox
    Friend WithEvents Timer2 As Timer
    Friend WithEvents fr_imprimir As Button
    Friend WithEvents Txt_Total_producto As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Btn_atualizar As Button
    Friend WithEvents txtCount As Label
    Friend WithEvents txtCount1 As Label
    Friend WithEvents fr_tot_ger_4 As TextBox
    Friend WithEvents Btn_trocar_caixa As Button
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents DeletarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents fr_venda_cartao As TextBox
    Friend WithEvents Txt_desc As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents DTP_Data As DateTimePicker
    Friend WithEvents Timer3 As Timer
    Friend WithEvents ContextMenuStrip3 As ContextMenuStrip
    Friend WithEvents FechaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BloquearToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel_titulo As Panel
    Friend WithEvents Lbl_Tititulo As Label
    Friend WithEvents PictureBox17 As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label14 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label11 As Label
End Class
