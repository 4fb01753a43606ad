Partial Class FrmTorneio
    Inherits System.Windows.Forms.Form

    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Txfechamcont As System.Windows.Forms.TextBox
    Friend WithEvents Btn_atualizar As System.Windows.Forms.Button
    Friend WithEvents txtCount As System.Windows.Forms.Label
    Friend WithEvents TxtCount1 As System.Windows.Forms.Label
    Friend WithEvents Btn_trocar_caixa As System.Windows.Forms.Button
    Friend WithEvents fr_data_10 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Chk_taxa_dealer As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeletarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Chk_estado As System.Windows.Forms.CheckBox
    Friend WithEvents fr_dinheiro_5 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_tr_start_by As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Txt_Reentrada As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Chk_cortesia As System.Windows.Forms.CheckBox
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UltimaColocaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZeraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZeraTudoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FechaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloquearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Panel_documento As System.Windows.Forms.Panel
    Friend WithEvents Btn_Cliente As System.Windows.Forms.Button
    Friend WithEvents Btn_Bar As System.Windows.Forms.Button
    Friend WithEvents Btn_Vincular_cartao As System.Windows.Forms.Button
    Friend WithEvents Btn_Fichas As System.Windows.Forms.Button
    Friend WithEvents Btn_Cartaoes_abertos As System.Windows.Forms.Button
    Friend WithEvents Panel_titulo As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Tititulo As System.Windows.Forms.Label
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Bt_confirma_5 As System.Windows.Forms.Button

End Class
